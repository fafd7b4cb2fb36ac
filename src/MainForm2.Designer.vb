Partial Class MainForm2
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm2))
        Me.Step1Panel = New System.Windows.Forms.Panel
        Me.Step2Panel = New System.Windows.Forms.Panel
        Me.Step3Panel = New System.Windows.Forms.Panel
        Me.Step4Panel = New System.Windows.Forms.Panel
        Me.Step5Panel = New System.Windows.Forms.Panel
        Me.Step6Panel = New System.Windows.Forms.Panel
        Me.TitleTextBox = New System.Windows.Forms.TextBox
        Me.Toolbar1 = New System.Windows.Forms.ToolStrip
        Me.ToolButton1 = New System.Windows.Forms.ToolStripButton
        Me.Toolbar2 = New System.Windows.Forms.ToolStrip
        Me.ToolButton2 = New System.Windows.Forms.ToolStripButton
        Me.ToolButton3 = New System.Windows.Forms.ToolStripButton
        Me.Toolbar3 = New System.Windows.Forms.ToolStrip
        Me.ToolButton4 = New System.Windows.Forms.ToolStripButton
        Me.ToolButton5 = New System.Windows.Forms.ToolStripButton
        Me.Toolbar4 = New System.Windows.Forms.ToolStrip
        Me.ToolButton6 = New System.Windows.Forms.ToolStripButton
        Me.ToolButton7 = New System.Windows.Forms.ToolStripButton
        Me.Toolbar5 = New System.Windows.Forms.ToolStrip
        Me.ToolButton8 = New System.Windows.Forms.ToolStripButton
        Me.ToolButton9 = New System.Windows.Forms.ToolStripButton
        Me.Toolbar6 = New System.Windows.Forms.ToolStrip
        Me.ToolButton10 = New System.Windows.Forms.ToolStripButton
        Me.ToolButton11 = New System.Windows.Forms.ToolStripButton
        Me.Toolbar7 = New System.Windows.Forms.ToolStrip
        Me.ToolButton12 = New System.Windows.Forms.ToolStripButton
        Me.ToolButton13 = New System.Windows.Forms.ToolStripButton
        Me.RowPanel1 = New System.Windows.Forms.Panel
        Me.CaptionLabel = New System.Windows.Forms.Label
        Me.RowPanel2 = New System.Windows.Forms.Panel
        Me.DetailLabel = New System.Windows.Forms.Label
        Me.RowPanel3 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.RowPanel4 = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.RowPanel5 = New System.Windows.Forms.Panel
        Me.Label3 = New System.Windows.Forms.Label
        Me.RowPanel6 = New System.Windows.Forms.Panel
        Me.Label4 = New System.Windows.Forms.Label
        Me.FirstOption = New System.Windows.Forms.RadioButton
        Me.SecondOption = New System.Windows.Forms.RadioButton
        Me.RowPanel7 = New System.Windows.Forms.Panel
        Me.OutputTextBox = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.ImageBox = New System.Windows.Forms.PictureBox
        Me.InputTextBox = New System.Windows.Forms.TextBox
        Me.HintToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.RefreshTimer = New System.Windows.Forms.Timer(Me.components)
        Me.Toolbar1.SuspendLayout()
        Me.Toolbar2.SuspendLayout()
        Me.Toolbar3.SuspendLayout()
        Me.Toolbar4.SuspendLayout()
        Me.Toolbar5.SuspendLayout()
        Me.Toolbar6.SuspendLayout()
        Me.Toolbar7.SuspendLayout()
        Me.RowPanel1.SuspendLayout()
        Me.RowPanel2.SuspendLayout()
        Me.RowPanel3.SuspendLayout()
        Me.RowPanel4.SuspendLayout()
        Me.RowPanel5.SuspendLayout()
        Me.RowPanel6.SuspendLayout()
        Me.RowPanel7.SuspendLayout()
        CType(Me.ImageBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelpHMin
        '
        Me.Step1Panel.AutoScroll = True
        Me.Step1Panel.BackColor = System.Drawing.Color.Bisque
        Me.Step1Panel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Step1Panel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Step1Panel.Location = New System.Drawing.Point(0, 69)
        Me.Step1Panel.Name = "PanelpHMin"
        Me.Step1Panel.Size = New System.Drawing.Size(992, 73)
        Me.Step1Panel.TabIndex = 1
        '
        'PanelpHPlus
        '
        Me.Step2Panel.AutoScroll = True
        Me.Step2Panel.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Step2Panel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Step2Panel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Step2Panel.Location = New System.Drawing.Point(0, 178)
        Me.Step2Panel.Name = "PanelpHPlus"
        Me.Step2Panel.Size = New System.Drawing.Size(992, 73)
        Me.Step2Panel.TabIndex = 8
        '
        'PanelTAMin
        '
        Me.Step3Panel.AutoScroll = True
        Me.Step3Panel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Step3Panel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Step3Panel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Step3Panel.Location = New System.Drawing.Point(0, 287)
        Me.Step3Panel.Name = "PanelTAMin"
        Me.Step3Panel.Size = New System.Drawing.Size(992, 73)
        Me.Step3Panel.TabIndex = 9
        '
        'PanelTAPlus
        '
        Me.Step4Panel.AutoScroll = True
        Me.Step4Panel.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Step4Panel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Step4Panel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Step4Panel.Location = New System.Drawing.Point(0, 396)
        Me.Step4Panel.Name = "PanelTAPlus"
        Me.Step4Panel.Size = New System.Drawing.Size(992, 73)
        Me.Step4Panel.TabIndex = 10
        '
        'PanelCaHPlus
        '
        Me.Step5Panel.AutoScroll = True
        Me.Step5Panel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Step5Panel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Step5Panel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Step5Panel.Location = New System.Drawing.Point(0, 505)
        Me.Step5Panel.Name = "PanelCaHPlus"
        Me.Step5Panel.Size = New System.Drawing.Size(992, 50)
        Me.Step5Panel.TabIndex = 11
        '
        'PanelICAPlus
        '
        Me.Step6Panel.AutoScroll = True
        Me.Step6Panel.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Step6Panel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Step6Panel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Step6Panel.Location = New System.Drawing.Point(0, 591)
        Me.Step6Panel.Name = "PanelICAPlus"
        Me.Step6Panel.Size = New System.Drawing.Size(992, 50)
        Me.Step6Panel.TabIndex = 12
        '
        'txtReference
        '
        Me.TitleTextBox.Location = New System.Drawing.Point(973, 38)
        Me.TitleTextBox.Name = "txtReference"
        Me.TitleTextBox.Size = New System.Drawing.Size(19, 18)
        Me.TitleTextBox.TabIndex = 19
        Me.TitleTextBox.Visible = False
        '
        'ToolStrip2
        '
        Me.Toolbar1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Toolbar1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Toolbar1.Dock = System.Windows.Forms.DockStyle.None
        Me.Toolbar1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.Toolbar1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolButton1})
        Me.Toolbar1.Location = New System.Drawing.Point(-1, -1)
        Me.Toolbar1.Name = "ToolStrip2"
        Me.Toolbar1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.Toolbar1.Size = New System.Drawing.Size(39, 39)
        Me.Toolbar1.TabIndex = 91
        Me.Toolbar1.Text = "ToolStrip2"
        '
        'ToolStripButton3
        '
        Me.ToolButton1.AutoSize = False
        Me.ToolButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButton1.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolButton1.Name = "ToolStripButton3"
        Me.ToolButton1.Size = New System.Drawing.Size(36, 36)
        '
        'ToolStrip1
        '
        Me.Toolbar2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Toolbar2.AutoSize = False
        Me.Toolbar2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Toolbar2.Dock = System.Windows.Forms.DockStyle.None
        Me.Toolbar2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.Toolbar2.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.Toolbar2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolButton2, Me.ToolButton3})
        Me.Toolbar2.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.Toolbar2.Location = New System.Drawing.Point(922, 39)
        Me.Toolbar2.Name = "ToolStrip1"
        Me.Toolbar2.Size = New System.Drawing.Size(77, 29)
        Me.Toolbar2.TabIndex = 92
        Me.Toolbar2.Text = "ToolStrip1"
        '
        'ToolStripButton1
        '
        Me.ToolButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButton2.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolButton2.ImageTransparentColor = System.Drawing.Color.White
        Me.ToolButton2.Name = "ToolStripButton1"
        Me.ToolButton2.Size = New System.Drawing.Size(28, 26)
        '
        'ToolStripButton2
        '
        Me.ToolButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButton3.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolButton3.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolButton3.Name = "ToolStripButton2"
        Me.ToolButton3.Size = New System.Drawing.Size(28, 26)
        Me.ToolButton3.Text = "ToolStripButton2"
        '
        'ToolStrip3
        '
        Me.Toolbar3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Toolbar3.AutoSize = False
        Me.Toolbar3.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Toolbar3.Dock = System.Windows.Forms.DockStyle.None
        Me.Toolbar3.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.Toolbar3.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.Toolbar3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolButton4, Me.ToolButton5})
        Me.Toolbar3.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.Toolbar3.Location = New System.Drawing.Point(922, 148)
        Me.Toolbar3.Name = "ToolStrip3"
        Me.Toolbar3.Size = New System.Drawing.Size(77, 29)
        Me.Toolbar3.TabIndex = 93
        Me.Toolbar3.Text = "ToolStrip3"
        '
        'ToolStripButton4
        '
        Me.ToolButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolButton4.ImageTransparentColor = System.Drawing.Color.White
        Me.ToolButton4.Name = "ToolStripButton4"
        Me.ToolButton4.Size = New System.Drawing.Size(28, 26)
        '
        'ToolStripButton5
        '
        Me.ToolButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButton5.Image = CType(resources.GetObject("ToolStripButton5.Image"), System.Drawing.Image)
        Me.ToolButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolButton5.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolButton5.Name = "ToolStripButton5"
        Me.ToolButton5.Size = New System.Drawing.Size(28, 26)
        Me.ToolButton5.Text = "ToolStripButton2"
        '
        'ToolStrip4
        '
        Me.Toolbar4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Toolbar4.AutoSize = False
        Me.Toolbar4.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Toolbar4.Dock = System.Windows.Forms.DockStyle.None
        Me.Toolbar4.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.Toolbar4.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.Toolbar4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolButton6, Me.ToolButton7})
        Me.Toolbar4.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.Toolbar4.Location = New System.Drawing.Point(922, 257)
        Me.Toolbar4.Name = "ToolStrip4"
        Me.Toolbar4.Size = New System.Drawing.Size(77, 29)
        Me.Toolbar4.TabIndex = 94
        Me.Toolbar4.Text = "ToolStrip4"
        '
        'ToolStripButton6
        '
        Me.ToolButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButton6.Image = CType(resources.GetObject("ToolStripButton6.Image"), System.Drawing.Image)
        Me.ToolButton6.ImageTransparentColor = System.Drawing.Color.White
        Me.ToolButton6.Name = "ToolStripButton6"
        Me.ToolButton6.Size = New System.Drawing.Size(28, 26)
        '
        'ToolStripButton7
        '
        Me.ToolButton7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButton7.Image = CType(resources.GetObject("ToolStripButton7.Image"), System.Drawing.Image)
        Me.ToolButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolButton7.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolButton7.Name = "ToolStripButton7"
        Me.ToolButton7.Size = New System.Drawing.Size(28, 26)
        Me.ToolButton7.Text = "ToolStripButton2"
        '
        'ToolStrip5
        '
        Me.Toolbar5.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Toolbar5.AutoSize = False
        Me.Toolbar5.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Toolbar5.Dock = System.Windows.Forms.DockStyle.None
        Me.Toolbar5.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.Toolbar5.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.Toolbar5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolButton8, Me.ToolButton9})
        Me.Toolbar5.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.Toolbar5.Location = New System.Drawing.Point(922, 366)
        Me.Toolbar5.Name = "ToolStrip5"
        Me.Toolbar5.Size = New System.Drawing.Size(77, 29)
        Me.Toolbar5.TabIndex = 95
        Me.Toolbar5.Text = "ToolStrip5"
        '
        'ToolStripButton8
        '
        Me.ToolButton8.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButton8.Image = CType(resources.GetObject("ToolStripButton8.Image"), System.Drawing.Image)
        Me.ToolButton8.ImageTransparentColor = System.Drawing.Color.White
        Me.ToolButton8.Name = "ToolStripButton8"
        Me.ToolButton8.Size = New System.Drawing.Size(28, 26)
        '
        'ToolStripButton9
        '
        Me.ToolButton9.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButton9.Image = CType(resources.GetObject("ToolStripButton9.Image"), System.Drawing.Image)
        Me.ToolButton9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolButton9.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolButton9.Name = "ToolStripButton9"
        Me.ToolButton9.Size = New System.Drawing.Size(28, 26)
        Me.ToolButton9.Text = "ToolStripButton2"
        '
        'ToolStrip6
        '
        Me.Toolbar6.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Toolbar6.AutoSize = False
        Me.Toolbar6.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Toolbar6.Dock = System.Windows.Forms.DockStyle.None
        Me.Toolbar6.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.Toolbar6.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.Toolbar6.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolButton10, Me.ToolButton11})
        Me.Toolbar6.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.Toolbar6.Location = New System.Drawing.Point(922, 475)
        Me.Toolbar6.Name = "ToolStrip6"
        Me.Toolbar6.Size = New System.Drawing.Size(77, 29)
        Me.Toolbar6.TabIndex = 96
        Me.Toolbar6.Text = "ToolStrip6"
        '
        'ToolStripButton10
        '
        Me.ToolButton10.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButton10.Image = CType(resources.GetObject("ToolStripButton10.Image"), System.Drawing.Image)
        Me.ToolButton10.ImageTransparentColor = System.Drawing.Color.White
        Me.ToolButton10.Name = "ToolStripButton10"
        Me.ToolButton10.Size = New System.Drawing.Size(28, 26)
        '
        'ToolStripButton11
        '
        Me.ToolButton11.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButton11.Image = CType(resources.GetObject("ToolStripButton11.Image"), System.Drawing.Image)
        Me.ToolButton11.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolButton11.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolButton11.Name = "ToolStripButton11"
        Me.ToolButton11.Size = New System.Drawing.Size(28, 26)
        Me.ToolButton11.Text = "ToolStripButton2"
        '
        'ToolStrip7
        '
        Me.Toolbar7.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Toolbar7.AutoSize = False
        Me.Toolbar7.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Toolbar7.Dock = System.Windows.Forms.DockStyle.None
        Me.Toolbar7.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.Toolbar7.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.Toolbar7.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolButton12, Me.ToolButton13})
        Me.Toolbar7.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.Toolbar7.Location = New System.Drawing.Point(922, 561)
        Me.Toolbar7.Name = "ToolStrip7"
        Me.Toolbar7.Size = New System.Drawing.Size(77, 29)
        Me.Toolbar7.TabIndex = 97
        Me.Toolbar7.Text = "ToolStrip7"
        '
        'ToolStripButton12
        '
        Me.ToolButton12.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButton12.Image = CType(resources.GetObject("ToolStripButton12.Image"), System.Drawing.Image)
        Me.ToolButton12.ImageTransparentColor = System.Drawing.Color.White
        Me.ToolButton12.Name = "ToolStripButton12"
        Me.ToolButton12.Size = New System.Drawing.Size(28, 26)
        '
        'ToolStripButton13
        '
        Me.ToolButton13.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButton13.Image = CType(resources.GetObject("ToolStripButton13.Image"), System.Drawing.Image)
        Me.ToolButton13.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolButton13.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolButton13.Name = "ToolStripButton13"
        Me.ToolButton13.Size = New System.Drawing.Size(28, 26)
        Me.ToolButton13.Text = "ToolStripButton2"
        '
        'Panel1
        '
        Me.RowPanel1.Controls.Add(Me.CaptionLabel)
        Me.RowPanel1.Location = New System.Drawing.Point(0, 41)
        Me.RowPanel1.Name = "Panel1"
        Me.RowPanel1.Size = New System.Drawing.Size(893, 28)
        Me.RowPanel1.TabIndex = 98
        '
        'Label1
        '
        Me.CaptionLabel.AutoSize = True
        Me.CaptionLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CaptionLabel.ForeColor = System.Drawing.Color.Red
        Me.CaptionLabel.Location = New System.Drawing.Point(4, 0)
        Me.CaptionLabel.Name = "Label1"
        Me.CaptionLabel.Size = New System.Drawing.Size(83, 16)
        Me.CaptionLabel.TabIndex = 0
        Me.CaptionLabel.Text = "Ph reducer"
        '
        'Panel2
        '
        Me.RowPanel2.Controls.Add(Me.DetailLabel)
        Me.RowPanel2.Location = New System.Drawing.Point(0, 150)
        Me.RowPanel2.Name = "Panel2"
        Me.RowPanel2.Size = New System.Drawing.Size(893, 28)
        Me.RowPanel2.TabIndex = 99
        '
        'Label2
        '
        Me.DetailLabel.AutoSize = True
        Me.DetailLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailLabel.ForeColor = System.Drawing.Color.Red
        Me.DetailLabel.Location = New System.Drawing.Point(4, 0)
        Me.DetailLabel.Name = "Label2"
        Me.DetailLabel.Size = New System.Drawing.Size(83, 16)
        Me.DetailLabel.TabIndex = 1
        Me.DetailLabel.Text = "Ph reducer"
        '
        'Panel3
        '
        Me.RowPanel3.Controls.Add(Me.Label1)
        Me.RowPanel3.Location = New System.Drawing.Point(0, 259)
        Me.RowPanel3.Name = "Panel3"
        Me.RowPanel3.Size = New System.Drawing.Size(893, 28)
        Me.RowPanel3.TabIndex = 100
        '
        'Label3
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(4, 0)
        Me.Label1.Name = "Label3"
        Me.Label1.Size = New System.Drawing.Size(83, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Ph reducer"
        '
        'Panel4
        '
        Me.RowPanel4.Controls.Add(Me.Label2)
        Me.RowPanel4.Location = New System.Drawing.Point(0, 368)
        Me.RowPanel4.Name = "Panel4"
        Me.RowPanel4.Size = New System.Drawing.Size(893, 28)
        Me.RowPanel4.TabIndex = 101
        '
        'Label4
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(4, -1)
        Me.Label2.Name = "Label4"
        Me.Label2.Size = New System.Drawing.Size(83, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Ph reducer"
        '
        'Panel5
        '
        Me.RowPanel5.Controls.Add(Me.Label3)
        Me.RowPanel5.Location = New System.Drawing.Point(0, 477)
        Me.RowPanel5.Name = "Panel5"
        Me.RowPanel5.Size = New System.Drawing.Size(893, 28)
        Me.RowPanel5.TabIndex = 102
        '
        'Label5
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(4, 0)
        Me.Label3.Name = "Label5"
        Me.Label3.Size = New System.Drawing.Size(83, 16)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Ph reducer"
        '
        'Panel6
        '
        Me.RowPanel6.Controls.Add(Me.Label4)
        Me.RowPanel6.Location = New System.Drawing.Point(0, 563)
        Me.RowPanel6.Name = "Panel6"
        Me.RowPanel6.Size = New System.Drawing.Size(893, 28)
        Me.RowPanel6.TabIndex = 103
        '
        'Label6
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Location = New System.Drawing.Point(4, -1)
        Me.Label4.Name = "Label6"
        Me.Label4.Size = New System.Drawing.Size(83, 16)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Ph reducer"
        '
        'RadioButton1
        '
        Me.FirstOption.AutoSize = True
        Me.FirstOption.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FirstOption.ForeColor = System.Drawing.Color.Navy
        Me.FirstOption.Location = New System.Drawing.Point(824, 2)
        Me.FirstOption.Name = "RadioButton1"
        Me.FirstOption.Size = New System.Drawing.Size(90, 17)
        Me.FirstOption.TabIndex = 104
        Me.FirstOption.TabStop = True
        Me.FirstOption.Text = "RadioButton1"
        Me.FirstOption.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.SecondOption.AutoSize = True
        Me.SecondOption.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondOption.ForeColor = System.Drawing.Color.Navy
        Me.SecondOption.Location = New System.Drawing.Point(824, 19)
        Me.SecondOption.Name = "RadioButton2"
        Me.SecondOption.Size = New System.Drawing.Size(90, 17)
        Me.SecondOption.TabIndex = 105
        Me.SecondOption.TabStop = True
        Me.SecondOption.Text = "RadioButton2"
        Me.SecondOption.UseVisualStyleBackColor = True
        '
        'Panel7
        '
        Me.RowPanel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RowPanel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RowPanel7.Controls.Add(Me.OutputTextBox)
        Me.RowPanel7.Controls.Add(Me.Label5)
        Me.RowPanel7.Controls.Add(Me.ImageBox)
        Me.RowPanel7.Controls.Add(Me.InputTextBox)
        Me.RowPanel7.Location = New System.Drawing.Point(5, 253)
        Me.RowPanel7.Name = "Panel7"
        Me.RowPanel7.Size = New System.Drawing.Size(82, 51)
        Me.RowPanel7.TabIndex = 106
        Me.RowPanel7.Visible = False
        '
        'TextBox2
        '
        Me.OutputTextBox.BackColor = System.Drawing.Color.Navy
        Me.OutputTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutputTextBox.ForeColor = System.Drawing.Color.White
        Me.OutputTextBox.Location = New System.Drawing.Point(4, 154)
        Me.OutputTextBox.Name = "TextBox2"
        Me.OutputTextBox.ReadOnly = True
        Me.OutputTextBox.Size = New System.Drawing.Size(324, 18)
        Me.OutputTextBox.TabIndex = 77
        Me.OutputTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(0, 4)
        Me.Label5.Name = "Label7"
        Me.Label5.Size = New System.Drawing.Size(286, 19)
        Me.Label5.TabIndex = 76
        '
        'PictureBox7
        '
        Me.ImageBox.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ImageBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ImageBox.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
        Me.ImageBox.Location = New System.Drawing.Point(187, -64)
        Me.ImageBox.Name = "PictureBox7"
        Me.ImageBox.Size = New System.Drawing.Size(16, 16)
        Me.ImageBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ImageBox.TabIndex = 75
        Me.ImageBox.TabStop = False
        '
        'TextBox1
        '
        Me.InputTextBox.BackColor = System.Drawing.Color.Navy
        Me.InputTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputTextBox.ForeColor = System.Drawing.Color.White
        Me.InputTextBox.Location = New System.Drawing.Point(3, 26)
        Me.InputTextBox.Multiline = True
        Me.InputTextBox.Name = "TextBox1"
        Me.InputTextBox.ReadOnly = True
        Me.InputTextBox.Size = New System.Drawing.Size(324, 123)
        Me.InputTextBox.TabIndex = 0
        '
        'Timer1
        '
        Me.RefreshTimer.Interval = 50
        '
        'frmProducts
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(994, 645)
        Me.Controls.Add(Me.RowPanel7)
        Me.Controls.Add(Me.SecondOption)
        Me.Controls.Add(Me.FirstOption)
        Me.Controls.Add(Me.RowPanel6)
        Me.Controls.Add(Me.RowPanel5)
        Me.Controls.Add(Me.RowPanel4)
        Me.Controls.Add(Me.RowPanel3)
        Me.Controls.Add(Me.RowPanel2)
        Me.Controls.Add(Me.RowPanel1)
        Me.Controls.Add(Me.Toolbar7)
        Me.Controls.Add(Me.Toolbar6)
        Me.Controls.Add(Me.Toolbar5)
        Me.Controls.Add(Me.Toolbar4)
        Me.Controls.Add(Me.Toolbar3)
        Me.Controls.Add(Me.Toolbar2)
        Me.Controls.Add(Me.Toolbar1)
        Me.Controls.Add(Me.TitleTextBox)
        Me.Controls.Add(Me.Step6Panel)
        Me.Controls.Add(Me.Step5Panel)
        Me.Controls.Add(Me.Step4Panel)
        Me.Controls.Add(Me.Step3Panel)
        Me.Controls.Add(Me.Step2Panel)
        Me.Controls.Add(Me.Step1Panel)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmProducts"
        Me.Text = "frmProducts"
        Me.Toolbar1.ResumeLayout(False)
        Me.Toolbar1.PerformLayout()
        Me.Toolbar2.ResumeLayout(False)
        Me.Toolbar2.PerformLayout()
        Me.Toolbar3.ResumeLayout(False)
        Me.Toolbar3.PerformLayout()
        Me.Toolbar4.ResumeLayout(False)
        Me.Toolbar4.PerformLayout()
        Me.Toolbar5.ResumeLayout(False)
        Me.Toolbar5.PerformLayout()
        Me.Toolbar6.ResumeLayout(False)
        Me.Toolbar6.PerformLayout()
        Me.Toolbar7.ResumeLayout(False)
        Me.Toolbar7.PerformLayout()
        Me.RowPanel1.ResumeLayout(False)
        Me.RowPanel1.PerformLayout()
        Me.RowPanel2.ResumeLayout(False)
        Me.RowPanel2.PerformLayout()
        Me.RowPanel3.ResumeLayout(False)
        Me.RowPanel3.PerformLayout()
        Me.RowPanel4.ResumeLayout(False)
        Me.RowPanel4.PerformLayout()
        Me.RowPanel5.ResumeLayout(False)
        Me.RowPanel5.PerformLayout()
        Me.RowPanel6.ResumeLayout(False)
        Me.RowPanel6.PerformLayout()
        Me.RowPanel7.ResumeLayout(False)
        Me.RowPanel7.PerformLayout()
        CType(Me.ImageBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
