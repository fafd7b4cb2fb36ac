<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    'NOTE: the following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.MainTextBox = New System.Windows.Forms.TextBox
        Me.MainToolStrip = New System.Windows.Forms.ToolStrip
        Me.FirstToolButton = New System.Windows.Forms.ToolStripButton
        Me.SecondToolButton = New System.Windows.Forms.ToolStripButton
        Me.ThirdToolButton = New System.Windows.Forms.ToolStripButton
        Me.FifthToolButton = New System.Windows.Forms.ToolStripButton
        Me.FirstLabel = New System.Windows.Forms.Label
        Me.FirstInputBox = New System.Windows.Forms.TextBox
        Me.SecondLabel2 = New System.Windows.Forms.Label
        Me.SecondInputBox = New System.Windows.Forms.TextBox
        Me.ThirdLabel2 = New System.Windows.Forms.Label
        Me.SelectionComboBox = New System.Windows.Forms.ComboBox
        Me.FourthLabel2 = New System.Windows.Forms.Label
        Me.ThirdTextBox = New System.Windows.Forms.TextBox
        Me.FifthLabel = New System.Windows.Forms.Label
        Me.FourthTextBox2 = New System.Windows.Forms.TextBox
        Me.SixthLabel = New System.Windows.Forms.Label
        Me.FifthTextBox2 = New System.Windows.Forms.TextBox
        Me.SeventhLabel = New System.Windows.Forms.Label
        Me.SixthTextBox = New System.Windows.Forms.TextBox
        Me.EighthLabel = New System.Windows.Forms.Label
        Me.NinthLabel = New System.Windows.Forms.Label
        Me.SeventhTextBox = New System.Windows.Forms.TextBox
        Me.TenthLabel = New System.Windows.Forms.Label
        Me.EleventhLabel = New System.Windows.Forms.Label
        Me.EighthTextBox = New System.Windows.Forms.TextBox
        Me.TwelfthLabel = New System.Windows.Forms.Label
        Me.NinthTextBox = New System.Windows.Forms.TextBox
        Me.ThirteenthLabel2 = New System.Windows.Forms.Label
        Me.FourteenthLabel = New System.Windows.Forms.Label
        Me.TenthTextBox = New System.Windows.Forms.TextBox
        Me.FifteenthLabel2 = New System.Windows.Forms.Label
        Me.EleventhTextBox = New System.Windows.Forms.TextBox
        Me.SixteenthLabel = New System.Windows.Forms.Label
        Me.TwelfthTextBox = New System.Windows.Forms.TextBox
        Me.SeventeenthLabel = New System.Windows.Forms.Label
        Me.ThirteenthTextBox = New System.Windows.Forms.TextBox
        Me.EighteenthLabel = New System.Windows.Forms.Label
        Me.NineteenthLabel = New System.Windows.Forms.Label
        Me.FourteenthTextBox = New System.Windows.Forms.TextBox
        Me.TwentiethLabel2 = New System.Windows.Forms.Label
        Me.TwentyFirstLabel2 = New System.Windows.Forms.Label
        Me.FifteenthTextBox = New System.Windows.Forms.TextBox
        Me.FirstNumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.SixteenthTextBox = New System.Windows.Forms.TextBox
        Me.SecondNumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.SeventeenthTextBox = New System.Windows.Forms.TextBox
        Me.ThirdNumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.EighteenthTextBox = New System.Windows.Forms.TextBox
        Me.FourthNumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.NineteenthTextBox = New System.Windows.Forms.TextBox
        Me.SecondToolStrip = New System.Windows.Forms.ToolStrip
        Me.FourthToolButton = New System.Windows.Forms.ToolStripButton
        Me.MainToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.OptionCheckBox = New System.Windows.Forms.CheckBox
        Me.TwentySecondLabel2 = New System.Windows.Forms.Label
        Me.RefreshTimer2 = New System.Windows.Forms.Timer(Me.components)
        Me.FirstTextBox = New System.Windows.Forms.TextBox
        Me.SecondTextBox = New System.Windows.Forms.TextBox
        Me.FirstLabel2 = New System.Windows.Forms.Label
        Me.SecondLabel = New System.Windows.Forms.Label
        Me.FirstNumericUpDown2 = New System.Windows.Forms.NumericUpDown
        Me.FirstGroupBox = New System.Windows.Forms.GroupBox
        Me.ThirdLabel = New System.Windows.Forms.Label
        Me.SecondGroupBox = New System.Windows.Forms.GroupBox
        Me.FourthLabel = New System.Windows.Forms.Label
        Me.ThirdGroupBox = New System.Windows.Forms.GroupBox
        Me.FifthLabel2 = New System.Windows.Forms.Label
        Me.FourthGroupBox = New System.Windows.Forms.GroupBox
        Me.SixthLabel2 = New System.Windows.Forms.Label
        Me.FifthGroupBox = New System.Windows.Forms.GroupBox
        Me.SeventhLabel2 = New System.Windows.Forms.Label
        Me.FirstComboBox = New System.Windows.Forms.ComboBox
        Me.SecondComboBox = New System.Windows.Forms.ComboBox
        Me.ThirdComboBox = New System.Windows.Forms.ComboBox
        Me.FourthComboBox = New System.Windows.Forms.ComboBox
        Me.FifthComboBox = New System.Windows.Forms.ComboBox
        Me.SixthComboBox = New System.Windows.Forms.ComboBox
        Me.SeventhComboBox = New System.Windows.Forms.ComboBox
        Me.EighthComboBox = New System.Windows.Forms.ComboBox
        Me.NinthComboBox = New System.Windows.Forms.ComboBox
        Me.ThirdTextBox2 = New System.Windows.Forms.TextBox
        Me.EighthLabel2 = New System.Windows.Forms.Label
        Me.NinthLabel2 = New System.Windows.Forms.Label
        Me.TenthLabel2 = New System.Windows.Forms.Label
        Me.EleventhLabel2 = New System.Windows.Forms.Label
        Me.TwelfthLabel2 = New System.Windows.Forms.Label
        Me.ThirteenthLabel = New System.Windows.Forms.Label
        Me.FourteenthLabel2 = New System.Windows.Forms.Label
        Me.FifteenthLabel = New System.Windows.Forms.Label
        Me.SixteenthLabel2 = New System.Windows.Forms.Label
        Me.SeventeenthLabel2 = New System.Windows.Forms.Label
        Me.EighteenthLabel2 = New System.Windows.Forms.Label
        Me.FourthTextBox = New System.Windows.Forms.TextBox
        Me.NineteenthLabel2 = New System.Windows.Forms.Label
        Me.FifthTextBox = New System.Windows.Forms.TextBox
        Me.TwentiethLabel = New System.Windows.Forms.Label
        Me.TwentyFirstLabel = New System.Windows.Forms.Label
        Me.ValueScrollBar2 = New System.Windows.Forms.HScrollBar
        Me.FirstRadioButton = New System.Windows.Forms.RadioButton
        Me.TwentySecondLabel = New System.Windows.Forms.Label
        Me.TwentyThirdLabel = New System.Windows.Forms.Label
        Me.SecondRadioButton = New System.Windows.Forms.RadioButton
        Me.SecondNumericUpDown2 = New System.Windows.Forms.NumericUpDown
        Me.TwentyFourthLabel = New System.Windows.Forms.Label
        Me.TwentyFifthLabel = New System.Windows.Forms.Label
        Me.TwentySixthLabel = New System.Windows.Forms.Label
        Me.ValueScrollBar = New System.Windows.Forms.HScrollBar
        Me.FirstOptionButton = New System.Windows.Forms.RadioButton
        Me.SecondOptionButton = New System.Windows.Forms.RadioButton
        Me.FirstPanel = New System.Windows.Forms.Panel
        Me.SecondPanel = New System.Windows.Forms.Panel
        Me.PageScrollBar = New System.Windows.Forms.HScrollBar
        Me.DetailScrollBar = New System.Windows.Forms.HScrollBar
        Me.NoteTextBox = New System.Windows.Forms.TextBox
        Me.NoteLabel = New System.Windows.Forms.Label
        Me.ValueLabel = New System.Windows.Forms.Label
        Me.ValueTextBox = New System.Windows.Forms.TextBox
        Me.MainToolStrip2 = New System.Windows.Forms.ToolStrip
        Me.SaveButton = New System.Windows.Forms.ToolStripButton
        Me.NavigationToolStrip = New System.Windows.Forms.ToolStrip
        Me.PreviousButton = New System.Windows.Forms.ToolStripButton
        Me.NextButton = New System.Windows.Forms.ToolStripButton
        Me.CloseButton = New System.Windows.Forms.ToolStripButton
        Me.StatusToolStrip = New System.Windows.Forms.ToolStrip
        Me.PageComboBox = New System.Windows.Forms.ComboBox
        Me.PageLabel = New System.Windows.Forms.Label
        Me.LogoPictureBox = New System.Windows.Forms.PictureBox
        Me.TitleLabel = New System.Windows.Forms.Label
        Me.RefreshTimer = New System.Windows.Forms.Timer(Me.components)
        Me.MainToolStrip.SuspendLayout()
        CType(Me.FirstNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SecondNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ThirdNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FourthNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SecondToolStrip.SuspendLayout()
        CType(Me.FirstNumericUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FirstGroupBox.SuspendLayout()
        Me.SecondGroupBox.SuspendLayout()
        Me.ThirdGroupBox.SuspendLayout()
        Me.FourthGroupBox.SuspendLayout()
        Me.FifthGroupBox.SuspendLayout()
        CType(Me.SecondNumericUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FirstPanel.SuspendLayout()
        Me.SecondPanel.SuspendLayout()
        Me.MainToolStrip2.SuspendLayout()
        Me.NavigationToolStrip.SuspendLayout()
        Me.StatusToolStrip.SuspendLayout()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtCompany
        '
        Me.MainTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MainTextBox.Location = New System.Drawing.Point(18, 58)
        Me.MainTextBox.MaxLength = 50
        Me.MainTextBox.Name = "txtCompany"
        Me.MainTextBox.Size = New System.Drawing.Size(270, 21)
        Me.MainTextBox.TabIndex = 0
        '
        'ToolStrip1
        '
        Me.MainToolStrip.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.MainToolStrip.BackColor = System.Drawing.SystemColors.Control
        Me.MainToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.MainToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.MainToolStrip.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.MainToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FirstToolButton, Me.SecondToolButton, Me.ThirdToolButton, Me.FifthToolButton})
        Me.MainToolStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.MainToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.MainToolStrip.Name = "ToolStrip1"
        Me.MainToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.MainToolStrip.Size = New System.Drawing.Size(247, 39)
        Me.MainToolStrip.TabIndex = 13
        Me.MainToolStrip.Text = "ToolStrip1"
        '
        'tsbSave
        '
        Me.FirstToolButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.FirstToolButton.Image = CType(resources.GetObject("tsbSave.Image"), System.Drawing.Image)
        Me.FirstToolButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.FirstToolButton.Name = "tsbSave"
        Me.FirstToolButton.Size = New System.Drawing.Size(36, 36)
        Me.FirstToolButton.Text = "ToolStripButton1"
        '
        'tsbDeleteCustomer
        '
        Me.SecondToolButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SecondToolButton.Image = CType(resources.GetObject("tsbDeleteCustomer.Image"), System.Drawing.Image)
        Me.SecondToolButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SecondToolButton.Margin = New System.Windows.Forms.Padding(50, 1, 0, 2)
        Me.SecondToolButton.Name = "tsbDeleteCustomer"
        Me.SecondToolButton.Size = New System.Drawing.Size(36, 36)
        Me.SecondToolButton.Text = "ToolStripButton2"
        '
        'tsbAddCustomer
        '
        Me.ThirdToolButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ThirdToolButton.Image = CType(resources.GetObject("tsbAddCustomer.Image"), System.Drawing.Image)
        Me.ThirdToolButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ThirdToolButton.Name = "tsbAddCustomer"
        Me.ThirdToolButton.Size = New System.Drawing.Size(36, 36)
        Me.ThirdToolButton.Text = "ToolStripButton3"
        '
        'tsbFindCustomer
        '
        Me.FifthToolButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.FifthToolButton.Image = CType(resources.GetObject("tsbFindCustomer.Image"), System.Drawing.Image)
        Me.FifthToolButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.FifthToolButton.Margin = New System.Windows.Forms.Padding(50, 1, 0, 2)
        Me.FifthToolButton.Name = "tsbFindCustomer"
        Me.FifthToolButton.Size = New System.Drawing.Size(36, 36)
        Me.FifthToolButton.Text = "ToolStripButton1"
        '
        'lblCompany
        '
        Me.FirstLabel.AutoSize = True
        Me.FirstLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FirstLabel.ForeColor = System.Drawing.Color.DarkBlue
        Me.FirstLabel.Location = New System.Drawing.Point(16, 44)
        Me.FirstLabel.Name = "lblCompany"
        Me.FirstLabel.Size = New System.Drawing.Size(38, 12)
        Me.FirstLabel.TabIndex = 14
        Me.FirstLabel.Text = "Label1"
        '
        'txtCustomerID
        '
        Me.FirstInputBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FirstInputBox.Location = New System.Drawing.Point(511, 58)
        Me.FirstInputBox.MaxLength = 4
        Me.FirstInputBox.Name = "txtCustomerID"
        Me.FirstInputBox.Size = New System.Drawing.Size(64, 21)
        Me.FirstInputBox.TabIndex = 2
        Me.FirstInputBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblCustomerID
        '
        Me.SecondLabel2.AutoSize = True
        Me.SecondLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondLabel2.ForeColor = System.Drawing.Color.DarkBlue
        Me.SecondLabel2.Location = New System.Drawing.Point(509, 44)
        Me.SecondLabel2.Name = "lblCustomerID"
        Me.SecondLabel2.Size = New System.Drawing.Size(38, 12)
        Me.SecondLabel2.TabIndex = 16
        Me.SecondLabel2.Text = "Label1"
        '
        'txtDateCreated
        '
        Me.SecondInputBox.BackColor = System.Drawing.SystemColors.Window
        Me.SecondInputBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondInputBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.SecondInputBox.Location = New System.Drawing.Point(591, 58)
        Me.SecondInputBox.MaxLength = 50
        Me.SecondInputBox.Name = "txtDateCreated"
        Me.SecondInputBox.ReadOnly = True
        Me.SecondInputBox.Size = New System.Drawing.Size(79, 21)
        Me.SecondInputBox.TabIndex = 17
        Me.SecondInputBox.TabStop = False
        Me.SecondInputBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblDateCreated
        '
        Me.ThirdLabel2.AutoSize = True
        Me.ThirdLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThirdLabel2.ForeColor = System.Drawing.Color.DarkBlue
        Me.ThirdLabel2.Location = New System.Drawing.Point(589, 44)
        Me.ThirdLabel2.Name = "lblDateCreated"
        Me.ThirdLabel2.Size = New System.Drawing.Size(38, 12)
        Me.ThirdLabel2.TabIndex = 18
        Me.ThirdLabel2.Text = "Label1"
        '
        'cboTitle
        '
        Me.SelectionComboBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SelectionComboBox.FormattingEnabled = True
        Me.SelectionComboBox.Location = New System.Drawing.Point(18, 97)
        Me.SelectionComboBox.MaxLength = 12
        Me.SelectionComboBox.Name = "cboTitle"
        Me.SelectionComboBox.Size = New System.Drawing.Size(85, 23)
        Me.SelectionComboBox.TabIndex = 3
        '
        'lblTitle
        '
        Me.FourthLabel2.AutoSize = True
        Me.FourthLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FourthLabel2.ForeColor = System.Drawing.Color.DarkBlue
        Me.FourthLabel2.Location = New System.Drawing.Point(16, 83)
        Me.FourthLabel2.Name = "lblTitle"
        Me.FourthLabel2.Size = New System.Drawing.Size(38, 12)
        Me.FourthLabel2.TabIndex = 20
        Me.FourthLabel2.Text = "Label1"
        '
        'txtFirstName
        '
        Me.ThirdTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThirdTextBox.Location = New System.Drawing.Point(109, 97)
        Me.ThirdTextBox.MaxLength = 50
        Me.ThirdTextBox.Name = "txtFirstName"
        Me.ThirdTextBox.Size = New System.Drawing.Size(179, 21)
        Me.ThirdTextBox.TabIndex = 4
        '
        'lblFirstName
        '
        Me.FifthLabel.AutoSize = True
        Me.FifthLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FifthLabel.ForeColor = System.Drawing.Color.DarkBlue
        Me.FifthLabel.Location = New System.Drawing.Point(107, 83)
        Me.FifthLabel.Name = "lblFirstName"
        Me.FifthLabel.Size = New System.Drawing.Size(38, 12)
        Me.FifthLabel.TabIndex = 22
        Me.FifthLabel.Text = "Label1"
        '
        'txtName
        '
        Me.FourthTextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FourthTextBox2.Location = New System.Drawing.Point(304, 97)
        Me.FourthTextBox2.MaxLength = 50
        Me.FourthTextBox2.Name = "txtName"
        Me.FourthTextBox2.Size = New System.Drawing.Size(191, 21)
        Me.FourthTextBox2.TabIndex = 5
        '
        'lblName
        '
        Me.SixthLabel.AutoSize = True
        Me.SixthLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SixthLabel.ForeColor = System.Drawing.Color.DarkBlue
        Me.SixthLabel.Location = New System.Drawing.Point(302, 83)
        Me.SixthLabel.Name = "lblName"
        Me.SixthLabel.Size = New System.Drawing.Size(38, 12)
        Me.SixthLabel.TabIndex = 24
        Me.SixthLabel.Text = "Label1"
        '
        'txtCompanyDepartment
        '
        Me.FifthTextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FifthTextBox2.Location = New System.Drawing.Point(304, 58)
        Me.FifthTextBox2.MaxLength = 30
        Me.FifthTextBox2.Name = "txtCompanyDepartment"
        Me.FifthTextBox2.Size = New System.Drawing.Size(191, 21)
        Me.FifthTextBox2.TabIndex = 1
        '
        'lblCompanyDepartment
        '
        Me.SeventhLabel.AutoSize = True
        Me.SeventhLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SeventhLabel.ForeColor = System.Drawing.Color.DarkBlue
        Me.SeventhLabel.Location = New System.Drawing.Point(302, 44)
        Me.SeventhLabel.Name = "lblCompanyDepartment"
        Me.SeventhLabel.Size = New System.Drawing.Size(38, 12)
        Me.SeventhLabel.TabIndex = 26
        Me.SeventhLabel.Text = "Label1"
        '
        'txtCellular
        '
        Me.SixthTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SixthTextBox.Location = New System.Drawing.Point(6, 67)
        Me.SixthTextBox.MaxLength = 25
        Me.SixthTextBox.Name = "txtCellular"
        Me.SixthTextBox.Size = New System.Drawing.Size(180, 21)
        Me.SixthTextBox.TabIndex = 15
        '
        'lblCellContact
        '
        Me.EighthLabel.AutoSize = True
        Me.EighthLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EighthLabel.ForeColor = System.Drawing.Color.DarkBlue
        Me.EighthLabel.Location = New System.Drawing.Point(5, 16)
        Me.EighthLabel.Name = "lblCellContact"
        Me.EighthLabel.Size = New System.Drawing.Size(38, 12)
        Me.EighthLabel.TabIndex = 36
        Me.EighthLabel.Text = "Label2"
        '
        'lblCellular
        '
        Me.NinthLabel.AutoSize = True
        Me.NinthLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NinthLabel.ForeColor = System.Drawing.Color.DarkBlue
        Me.NinthLabel.Location = New System.Drawing.Point(5, 53)
        Me.NinthLabel.Name = "lblCellular"
        Me.NinthLabel.Size = New System.Drawing.Size(38, 12)
        Me.NinthLabel.TabIndex = 34
        Me.NinthLabel.Text = "Label1"
        '
        'txtFax
        '
        Me.SeventhTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SeventhTextBox.Location = New System.Drawing.Point(6, 67)
        Me.SeventhTextBox.MaxLength = 25
        Me.SeventhTextBox.Name = "txtFax"
        Me.SeventhTextBox.Size = New System.Drawing.Size(180, 21)
        Me.SeventhTextBox.TabIndex = 17
        '
        'lblFaxContact
        '
        Me.TenthLabel.AutoSize = True
        Me.TenthLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TenthLabel.ForeColor = System.Drawing.Color.DarkBlue
        Me.TenthLabel.Location = New System.Drawing.Point(5, 16)
        Me.TenthLabel.Name = "lblFaxContact"
        Me.TenthLabel.Size = New System.Drawing.Size(38, 12)
        Me.TenthLabel.TabIndex = 42
        Me.TenthLabel.Text = "Label2"
        '
        'lblFax
        '
        Me.EleventhLabel.AutoSize = True
        Me.EleventhLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EleventhLabel.ForeColor = System.Drawing.Color.DarkBlue
        Me.EleventhLabel.Location = New System.Drawing.Point(5, 53)
        Me.EleventhLabel.Name = "lblFax"
        Me.EleventhLabel.Size = New System.Drawing.Size(38, 12)
        Me.EleventhLabel.TabIndex = 40
        Me.EleventhLabel.Text = "Label1"
        '
        'txtAddress
        '
        Me.EighthTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EighthTextBox.Location = New System.Drawing.Point(698, 58)
        Me.EighthTextBox.MaxLength = 100
        Me.EighthTextBox.Multiline = True
        Me.EighthTextBox.Name = "txtAddress"
        Me.EighthTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.EighthTextBox.Size = New System.Drawing.Size(278, 39)
        Me.EighthTextBox.TabIndex = 7
        '
        'lblAddress
        '
        Me.TwelfthLabel.AutoSize = True
        Me.TwelfthLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TwelfthLabel.ForeColor = System.Drawing.Color.DarkBlue
        Me.TwelfthLabel.Location = New System.Drawing.Point(696, 44)
        Me.TwelfthLabel.Name = "lblAddress"
        Me.TwelfthLabel.Size = New System.Drawing.Size(38, 12)
        Me.TwelfthLabel.TabIndex = 47
        Me.TwelfthLabel.Text = "Label1"
        '
        'txtZIPcode
        '
        Me.NinthTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NinthTextBox.Location = New System.Drawing.Point(698, 116)
        Me.NinthTextBox.MaxLength = 15
        Me.NinthTextBox.Name = "txtZIPcode"
        Me.NinthTextBox.Size = New System.Drawing.Size(73, 21)
        Me.NinthTextBox.TabIndex = 8
        '
        'lblZIPcode
        '
        Me.ThirteenthLabel2.AutoSize = True
        Me.ThirteenthLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThirteenthLabel2.ForeColor = System.Drawing.Color.DarkBlue
        Me.ThirteenthLabel2.Location = New System.Drawing.Point(696, 102)
        Me.ThirteenthLabel2.Name = "lblZIPcode"
        Me.ThirteenthLabel2.Size = New System.Drawing.Size(38, 12)
        Me.ThirteenthLabel2.TabIndex = 49
        Me.ThirteenthLabel2.Text = "Label1"
        '
        'lblCity
        '
        Me.FourteenthLabel.AutoSize = True
        Me.FourteenthLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FourteenthLabel.ForeColor = System.Drawing.Color.DarkBlue
        Me.FourteenthLabel.Location = New System.Drawing.Point(779, 102)
        Me.FourteenthLabel.Name = "lblCity"
        Me.FourteenthLabel.Size = New System.Drawing.Size(38, 12)
        Me.FourteenthLabel.TabIndex = 51
        Me.FourteenthLabel.Text = "Label1"
        '
        'txtCity
        '
        Me.TenthTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TenthTextBox.Location = New System.Drawing.Point(781, 116)
        Me.TenthTextBox.MaxLength = 50
        Me.TenthTextBox.Name = "txtCity"
        Me.TenthTextBox.Size = New System.Drawing.Size(195, 21)
        Me.TenthTextBox.TabIndex = 9
        '
        'lblState
        '
        Me.FifteenthLabel2.AutoSize = True
        Me.FifteenthLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FifteenthLabel2.ForeColor = System.Drawing.Color.DarkBlue
        Me.FifteenthLabel2.Location = New System.Drawing.Point(696, 141)
        Me.FifteenthLabel2.Name = "lblState"
        Me.FifteenthLabel2.Size = New System.Drawing.Size(38, 12)
        Me.FifteenthLabel2.TabIndex = 53
        Me.FifteenthLabel2.Text = "Label1"
        '
        'txtState
        '
        Me.EleventhTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EleventhTextBox.Location = New System.Drawing.Point(698, 155)
        Me.EleventhTextBox.MaxLength = 50
        Me.EleventhTextBox.Name = "txtState"
        Me.EleventhTextBox.Size = New System.Drawing.Size(125, 21)
        Me.EleventhTextBox.TabIndex = 10
        '
        'lblCountry
        '
        Me.SixteenthLabel.AutoSize = True
        Me.SixteenthLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SixteenthLabel.ForeColor = System.Drawing.Color.DarkBlue
        Me.SixteenthLabel.Location = New System.Drawing.Point(831, 141)
        Me.SixteenthLabel.Name = "lblCountry"
        Me.SixteenthLabel.Size = New System.Drawing.Size(38, 12)
        Me.SixteenthLabel.TabIndex = 55
        Me.SixteenthLabel.Text = "Label1"
        '
        'txtCountry
        '
        Me.TwelfthTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TwelfthTextBox.Location = New System.Drawing.Point(833, 155)
        Me.TwelfthTextBox.MaxLength = 50
        Me.TwelfthTextBox.Name = "txtCountry"
        Me.TwelfthTextBox.Size = New System.Drawing.Size(143, 21)
        Me.TwelfthTextBox.TabIndex = 11
        '
        'lblCompanyFunction
        '
        Me.SeventeenthLabel.AutoSize = True
        Me.SeventeenthLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SeventeenthLabel.ForeColor = System.Drawing.Color.DarkBlue
        Me.SeventeenthLabel.Location = New System.Drawing.Point(509, 83)
        Me.SeventeenthLabel.Name = "lblCompanyFunction"
        Me.SeventeenthLabel.Size = New System.Drawing.Size(38, 12)
        Me.SeventeenthLabel.TabIndex = 57
        Me.SeventeenthLabel.Text = "Label1"
        '
        'txtCompanyFunction
        '
        Me.ThirteenthTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThirteenthTextBox.Location = New System.Drawing.Point(511, 97)
        Me.ThirteenthTextBox.MaxLength = 30
        Me.ThirteenthTextBox.Name = "txtCompanyFunction"
        Me.ThirteenthTextBox.Size = New System.Drawing.Size(159, 21)
        Me.ThirteenthTextBox.TabIndex = 6
        '
        'lblEmailContact
        '
        Me.EighteenthLabel.AutoSize = True
        Me.EighteenthLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EighteenthLabel.ForeColor = System.Drawing.Color.DarkBlue
        Me.EighteenthLabel.Location = New System.Drawing.Point(5, 16)
        Me.EighteenthLabel.Name = "lblEmailContact"
        Me.EighteenthLabel.Size = New System.Drawing.Size(38, 12)
        Me.EighteenthLabel.TabIndex = 60
        Me.EighteenthLabel.Text = "Label2"
        '
        'lblEmail
        '
        Me.NineteenthLabel.AutoSize = True
        Me.NineteenthLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NineteenthLabel.ForeColor = System.Drawing.Color.DarkBlue
        Me.NineteenthLabel.Location = New System.Drawing.Point(193, 16)
        Me.NineteenthLabel.Name = "lblEmail"
        Me.NineteenthLabel.Size = New System.Drawing.Size(38, 12)
        Me.NineteenthLabel.TabIndex = 58
        Me.NineteenthLabel.Text = "Label1"
        '
        'txtEmail
        '
        Me.FourteenthTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FourteenthTextBox.Location = New System.Drawing.Point(194, 30)
        Me.FourteenthTextBox.MaxLength = 50
        Me.FourteenthTextBox.Name = "txtEmail"
        Me.FourteenthTextBox.Size = New System.Drawing.Size(221, 21)
        Me.FourteenthTextBox.TabIndex = 19
        '
        'lblWebDescription
        '
        Me.TwentiethLabel2.AutoSize = True
        Me.TwentiethLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TwentiethLabel2.ForeColor = System.Drawing.Color.DarkBlue
        Me.TwentiethLabel2.Location = New System.Drawing.Point(5, 16)
        Me.TwentiethLabel2.Name = "lblWebDescription"
        Me.TwentiethLabel2.Size = New System.Drawing.Size(38, 12)
        Me.TwentiethLabel2.TabIndex = 66
        Me.TwentiethLabel2.Text = "Label2"
        '
        'lblWebsite
        '
        Me.TwentyFirstLabel2.AutoSize = True
        Me.TwentyFirstLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TwentyFirstLabel2.ForeColor = System.Drawing.Color.DarkBlue
        Me.TwentyFirstLabel2.Location = New System.Drawing.Point(193, 16)
        Me.TwentyFirstLabel2.Name = "lblWebsite"
        Me.TwentyFirstLabel2.Size = New System.Drawing.Size(38, 12)
        Me.TwentyFirstLabel2.TabIndex = 64
        Me.TwentyFirstLabel2.Text = "Label1"
        '
        'txtWebsite
        '
        Me.FifteenthTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FifteenthTextBox.Location = New System.Drawing.Point(194, 30)
        Me.FifteenthTextBox.MaxLength = 100
        Me.FifteenthTextBox.Name = "txtWebsite"
        Me.FifteenthTextBox.Size = New System.Drawing.Size(304, 21)
        Me.FifteenthTextBox.TabIndex = 21
        '
        'nudCellularContact
        '
        Me.FirstNumericUpDown.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FirstNumericUpDown.ForeColor = System.Drawing.SystemColors.Window
        Me.FirstNumericUpDown.Location = New System.Drawing.Point(168, 30)
        Me.FirstNumericUpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.FirstNumericUpDown.Name = "nudCellularContact"
        Me.FirstNumericUpDown.Size = New System.Drawing.Size(19, 22)
        Me.FirstNumericUpDown.TabIndex = 42
        Me.FirstNumericUpDown.TabStop = False
        Me.FirstNumericUpDown.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtCellularContact
        '
        Me.SixteenthTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SixteenthTextBox.Location = New System.Drawing.Point(6, 30)
        Me.SixteenthTextBox.MaxLength = 25
        Me.SixteenthTextBox.Name = "txtCellularContact"
        Me.SixteenthTextBox.Size = New System.Drawing.Size(162, 21)
        Me.SixteenthTextBox.TabIndex = 14
        '
        'nudFaxContact
        '
        Me.SecondNumericUpDown.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondNumericUpDown.ForeColor = System.Drawing.SystemColors.Window
        Me.SecondNumericUpDown.Location = New System.Drawing.Point(168, 30)
        Me.SecondNumericUpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.SecondNumericUpDown.Name = "nudFaxContact"
        Me.SecondNumericUpDown.Size = New System.Drawing.Size(19, 22)
        Me.SecondNumericUpDown.TabIndex = 48
        Me.SecondNumericUpDown.TabStop = False
        Me.SecondNumericUpDown.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtFaxContact
        '
        Me.SeventeenthTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SeventeenthTextBox.Location = New System.Drawing.Point(6, 30)
        Me.SeventeenthTextBox.MaxLength = 25
        Me.SeventeenthTextBox.Name = "txtFaxContact"
        Me.SeventeenthTextBox.Size = New System.Drawing.Size(162, 21)
        Me.SeventeenthTextBox.TabIndex = 16
        '
        'nudEmailContact
        '
        Me.ThirdNumericUpDown.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThirdNumericUpDown.ForeColor = System.Drawing.SystemColors.Window
        Me.ThirdNumericUpDown.Location = New System.Drawing.Point(168, 30)
        Me.ThirdNumericUpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.ThirdNumericUpDown.Name = "nudEmailContact"
        Me.ThirdNumericUpDown.Size = New System.Drawing.Size(19, 22)
        Me.ThirdNumericUpDown.TabIndex = 66
        Me.ThirdNumericUpDown.TabStop = False
        Me.ThirdNumericUpDown.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtEmailContact
        '
        Me.EighteenthTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EighteenthTextBox.Location = New System.Drawing.Point(6, 30)
        Me.EighteenthTextBox.MaxLength = 25
        Me.EighteenthTextBox.Name = "txtEmailContact"
        Me.EighteenthTextBox.Size = New System.Drawing.Size(162, 21)
        Me.EighteenthTextBox.TabIndex = 18
        '
        'nudWebsiteContact
        '
        Me.FourthNumericUpDown.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FourthNumericUpDown.ForeColor = System.Drawing.SystemColors.Window
        Me.FourthNumericUpDown.Location = New System.Drawing.Point(168, 30)
        Me.FourthNumericUpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.FourthNumericUpDown.Name = "nudWebsiteContact"
        Me.FourthNumericUpDown.Size = New System.Drawing.Size(19, 22)
        Me.FourthNumericUpDown.TabIndex = 72
        Me.FourthNumericUpDown.TabStop = False
        Me.FourthNumericUpDown.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtWebsiteContact
        '
        Me.NineteenthTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NineteenthTextBox.Location = New System.Drawing.Point(6, 30)
        Me.NineteenthTextBox.MaxLength = 25
        Me.NineteenthTextBox.Name = "txtWebsiteContact"
        Me.NineteenthTextBox.Size = New System.Drawing.Size(162, 21)
        Me.NineteenthTextBox.TabIndex = 20
        '
        'ToolStrip2
        '
        Me.SecondToolStrip.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.SecondToolStrip.BackColor = System.Drawing.SystemColors.Control
        Me.SecondToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.SecondToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.SecondToolStrip.ImageScalingSize = New System.Drawing.Size(36, 36)
        Me.SecondToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FourthToolButton})
        Me.SecondToolStrip.Location = New System.Drawing.Point(932, 180)
        Me.SecondToolStrip.Name = "ToolStrip2"
        Me.SecondToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.SecondToolStrip.Size = New System.Drawing.Size(43, 43)
        Me.SecondToolStrip.TabIndex = 75
        Me.SecondToolStrip.Text = "ToolStrip2"
        '
        'tsbCustMemo
        '
        Me.FourthToolButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.FourthToolButton.Image = CType(resources.GetObject("tsbCustMemo.Image"), System.Drawing.Image)
        Me.FourthToolButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.FourthToolButton.Name = "tsbCustMemo"
        Me.FourthToolButton.Size = New System.Drawing.Size(40, 40)
        Me.FourthToolButton.Text = "ToolStripButton4"
        '
        'MainToolTip
        '
        Me.MainToolTip.ShowAlways = True
        '
        'chkAutomaticCustNumb
        '
        Me.OptionCheckBox.AutoSize = True
        Me.OptionCheckBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionCheckBox.Location = New System.Drawing.Point(698, 192)
        Me.OptionCheckBox.Name = "chkAutomaticCustNumb"
        Me.OptionCheckBox.Size = New System.Drawing.Size(81, 16)
        Me.OptionCheckBox.TabIndex = 22
        Me.OptionCheckBox.Text = "CheckBox1"
        Me.OptionCheckBox.UseVisualStyleBackColor = True
        '
        'lblStatus
        '
        Me.TwentySecondLabel2.AutoSize = True
        Me.TwentySecondLabel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TwentySecondLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TwentySecondLabel2.Location = New System.Drawing.Point(311, 10)
        Me.TwentySecondLabel2.Name = "lblStatus"
        Me.TwentySecondLabel2.Size = New System.Drawing.Size(63, 20)
        Me.TwentySecondLabel2.TabIndex = 77
        Me.TwentySecondLabel2.Text = "Label1"
        Me.TwentySecondLabel2.Visible = False
        '
        'Timer1
        '
        Me.RefreshTimer2.Interval = 335
        '
        'txtPhoneContact
        '
        Me.FirstTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FirstTextBox.Location = New System.Drawing.Point(6, 30)
        Me.FirstTextBox.MaxLength = 25
        Me.FirstTextBox.Name = "txtPhoneContact"
        Me.FirstTextBox.Size = New System.Drawing.Size(162, 21)
        Me.FirstTextBox.TabIndex = 12
        '
        'txtPhone
        '
        Me.SecondTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondTextBox.Location = New System.Drawing.Point(6, 67)
        Me.SecondTextBox.MaxLength = 25
        Me.SecondTextBox.Name = "txtPhone"
        Me.SecondTextBox.Size = New System.Drawing.Size(180, 21)
        Me.SecondTextBox.TabIndex = 13
        '
        'lblPhone
        '
        Me.FirstLabel2.AutoSize = True
        Me.FirstLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FirstLabel2.ForeColor = System.Drawing.Color.DarkBlue
        Me.FirstLabel2.Location = New System.Drawing.Point(5, 53)
        Me.FirstLabel2.Name = "lblPhone"
        Me.FirstLabel2.Size = New System.Drawing.Size(38, 12)
        Me.FirstLabel2.TabIndex = 80
        Me.FirstLabel2.Text = "Label1"
        '
        'lblPhoneContact
        '
        Me.SecondLabel.AutoSize = True
        Me.SecondLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondLabel.ForeColor = System.Drawing.Color.DarkBlue
        Me.SecondLabel.Location = New System.Drawing.Point(5, 16)
        Me.SecondLabel.Name = "lblPhoneContact"
        Me.SecondLabel.Size = New System.Drawing.Size(38, 12)
        Me.SecondLabel.TabIndex = 81
        Me.SecondLabel.Text = "Label2"
        '
        'nudPhoneContact
        '
        Me.FirstNumericUpDown2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FirstNumericUpDown2.ForeColor = System.Drawing.SystemColors.Window
        Me.FirstNumericUpDown2.Location = New System.Drawing.Point(168, 30)
        Me.FirstNumericUpDown2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.FirstNumericUpDown2.Name = "nudPhoneContact"
        Me.FirstNumericUpDown2.Size = New System.Drawing.Size(19, 22)
        Me.FirstNumericUpDown2.TabIndex = 82
        Me.FirstNumericUpDown2.TabStop = False
        Me.FirstNumericUpDown2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'grpPhone
        '
        Me.FirstGroupBox.Controls.Add(Me.ThirdLabel)
        Me.FirstGroupBox.Controls.Add(Me.SecondLabel)
        Me.FirstGroupBox.Controls.Add(Me.FirstTextBox)
        Me.FirstGroupBox.Controls.Add(Me.FirstNumericUpDown2)
        Me.FirstGroupBox.Controls.Add(Me.SecondTextBox)
        Me.FirstGroupBox.Controls.Add(Me.FirstLabel2)
        Me.FirstGroupBox.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.FirstGroupBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FirstGroupBox.Location = New System.Drawing.Point(18, 121)
        Me.FirstGroupBox.Name = "grpPhone"
        Me.FirstGroupBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FirstGroupBox.Size = New System.Drawing.Size(192, 94)
        Me.FirstGroupBox.TabIndex = 12
        Me.FirstGroupBox.TabStop = False
        Me.FirstGroupBox.Text = "Phone"
        '
        'lblCountPhones
        '
        Me.ThirdLabel.AutoSize = True
        Me.ThirdLabel.BackColor = System.Drawing.SystemColors.Control
        Me.ThirdLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThirdLabel.ForeColor = System.Drawing.Color.DarkBlue
        Me.ThirdLabel.Location = New System.Drawing.Point(160, 17)
        Me.ThirdLabel.Name = "lblCountPhones"
        Me.ThirdLabel.Size = New System.Drawing.Size(10, 12)
        Me.ThirdLabel.TabIndex = 83
        Me.ThirdLabel.Text = "3"
        '
        'grpCellular
        '
        Me.SecondGroupBox.Controls.Add(Me.FourthLabel)
        Me.SecondGroupBox.Controls.Add(Me.SixteenthTextBox)
        Me.SecondGroupBox.Controls.Add(Me.EighthLabel)
        Me.SecondGroupBox.Controls.Add(Me.FirstNumericUpDown)
        Me.SecondGroupBox.Controls.Add(Me.SixthTextBox)
        Me.SecondGroupBox.Controls.Add(Me.NinthLabel)
        Me.SecondGroupBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondGroupBox.Location = New System.Drawing.Point(247, 121)
        Me.SecondGroupBox.Name = "grpCellular"
        Me.SecondGroupBox.Size = New System.Drawing.Size(192, 94)
        Me.SecondGroupBox.TabIndex = 14
        Me.SecondGroupBox.TabStop = False
        Me.SecondGroupBox.Text = "GroupBox1"
        '
        'lblCountCellulars
        '
        Me.FourthLabel.AutoSize = True
        Me.FourthLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FourthLabel.ForeColor = System.Drawing.Color.DarkBlue
        Me.FourthLabel.Location = New System.Drawing.Point(159, 17)
        Me.FourthLabel.Name = "lblCountCellulars"
        Me.FourthLabel.Size = New System.Drawing.Size(10, 12)
        Me.FourthLabel.TabIndex = 84
        Me.FourthLabel.Text = "3"
        '
        'grpFax
        '
        Me.ThirdGroupBox.Controls.Add(Me.FifthLabel2)
        Me.ThirdGroupBox.Controls.Add(Me.SeventeenthTextBox)
        Me.ThirdGroupBox.Controls.Add(Me.TenthLabel)
        Me.ThirdGroupBox.Controls.Add(Me.SecondNumericUpDown)
        Me.ThirdGroupBox.Controls.Add(Me.SeventhTextBox)
        Me.ThirdGroupBox.Controls.Add(Me.EleventhLabel)
        Me.ThirdGroupBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThirdGroupBox.Location = New System.Drawing.Point(478, 121)
        Me.ThirdGroupBox.Name = "grpFax"
        Me.ThirdGroupBox.Size = New System.Drawing.Size(192, 94)
        Me.ThirdGroupBox.TabIndex = 16
        Me.ThirdGroupBox.TabStop = False
        Me.ThirdGroupBox.Text = "GroupBox2"
        '
        'lblCountFaxes
        '
        Me.FifthLabel2.AutoSize = True
        Me.FifthLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FifthLabel2.ForeColor = System.Drawing.Color.DarkBlue
        Me.FifthLabel2.Location = New System.Drawing.Point(159, 17)
        Me.FifthLabel2.Name = "lblCountFaxes"
        Me.FifthLabel2.Size = New System.Drawing.Size(10, 12)
        Me.FifthLabel2.TabIndex = 84
        Me.FifthLabel2.Text = "3"
        '
        'grpEmail
        '
        Me.FourthGroupBox.Controls.Add(Me.SixthLabel2)
        Me.FourthGroupBox.Controls.Add(Me.EighteenthTextBox)
        Me.FourthGroupBox.Controls.Add(Me.EighteenthLabel)
        Me.FourthGroupBox.Controls.Add(Me.NineteenthLabel)
        Me.FourthGroupBox.Controls.Add(Me.FourteenthTextBox)
        Me.FourthGroupBox.Controls.Add(Me.ThirdNumericUpDown)
        Me.FourthGroupBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FourthGroupBox.Location = New System.Drawing.Point(18, 220)
        Me.FourthGroupBox.Name = "grpEmail"
        Me.FourthGroupBox.Size = New System.Drawing.Size(421, 57)
        Me.FourthGroupBox.TabIndex = 18
        Me.FourthGroupBox.TabStop = False
        Me.FourthGroupBox.Text = "GroupBox1"
        '
        'lblCountEmails
        '
        Me.SixthLabel2.AutoSize = True
        Me.SixthLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SixthLabel2.ForeColor = System.Drawing.Color.DarkBlue
        Me.SixthLabel2.Location = New System.Drawing.Point(160, 17)
        Me.SixthLabel2.Name = "lblCountEmails"
        Me.SixthLabel2.Size = New System.Drawing.Size(10, 12)
        Me.SixthLabel2.TabIndex = 84
        Me.SixthLabel2.Text = "3"
        '
        'grpWebsite
        '
        Me.FifthGroupBox.Controls.Add(Me.SeventhLabel2)
        Me.FifthGroupBox.Controls.Add(Me.NineteenthTextBox)
        Me.FifthGroupBox.Controls.Add(Me.TwentiethLabel2)
        Me.FifthGroupBox.Controls.Add(Me.FifteenthTextBox)
        Me.FifthGroupBox.Controls.Add(Me.TwentyFirstLabel2)
        Me.FifthGroupBox.Controls.Add(Me.FourthNumericUpDown)
        Me.FifthGroupBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FifthGroupBox.Location = New System.Drawing.Point(478, 220)
        Me.FifthGroupBox.Name = "grpWebsite"
        Me.FifthGroupBox.Size = New System.Drawing.Size(504, 57)
        Me.FifthGroupBox.TabIndex = 20
        Me.FifthGroupBox.TabStop = False
        Me.FifthGroupBox.Text = "GroupBox1"
        '
        'lblCountWebsites
        '
        Me.SeventhLabel2.AutoSize = True
        Me.SeventhLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SeventhLabel2.ForeColor = System.Drawing.Color.DarkBlue
        Me.SeventhLabel2.Location = New System.Drawing.Point(159, 17)
        Me.SeventhLabel2.Name = "lblCountWebsites"
        Me.SeventhLabel2.Size = New System.Drawing.Size(10, 12)
        Me.SeventhLabel2.TabIndex = 84
        Me.SeventhLabel2.Text = "3"
        '
        'cboPlCategory
        '
        Me.FirstComboBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.FirstComboBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FirstComboBox.FormattingEnabled = True
        Me.FirstComboBox.Location = New System.Drawing.Point(385, 352)
        Me.FirstComboBox.Name = "cboPlCategory"
        Me.FirstComboBox.Size = New System.Drawing.Size(293, 23)
        Me.FirstComboBox.TabIndex = 25
        '
        'cboPlCoating
        '
        Me.SecondComboBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.SecondComboBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondComboBox.FormattingEnabled = True
        Me.SecondComboBox.Location = New System.Drawing.Point(385, 381)
        Me.SecondComboBox.Name = "cboPlCoating"
        Me.SecondComboBox.Size = New System.Drawing.Size(293, 23)
        Me.SecondComboBox.TabIndex = 26
        '
        'cboPlLocation
        '
        Me.ThirdComboBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ThirdComboBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThirdComboBox.FormattingEnabled = True
        Me.ThirdComboBox.Location = New System.Drawing.Point(385, 410)
        Me.ThirdComboBox.Name = "cboPlLocation"
        Me.ThirdComboBox.Size = New System.Drawing.Size(293, 23)
        Me.ThirdComboBox.TabIndex = 27
        '
        'cboPlUseFrequency
        '
        Me.FourthComboBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.FourthComboBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FourthComboBox.FormattingEnabled = True
        Me.FourthComboBox.Location = New System.Drawing.Point(385, 439)
        Me.FourthComboBox.Name = "cboPlUseFrequency"
        Me.FourthComboBox.Size = New System.Drawing.Size(293, 23)
        Me.FourthComboBox.TabIndex = 28
        '
        'cboPlSunExposure
        '
        Me.FifthComboBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.FifthComboBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FifthComboBox.FormattingEnabled = True
        Me.FifthComboBox.Location = New System.Drawing.Point(385, 468)
        Me.FifthComboBox.Name = "cboPlSunExposure"
        Me.FifthComboBox.Size = New System.Drawing.Size(293, 23)
        Me.FifthComboBox.TabIndex = 29
        '
        'cboPlPollution
        '
        Me.SixthComboBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.SixthComboBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SixthComboBox.FormattingEnabled = True
        Me.SixthComboBox.Location = New System.Drawing.Point(385, 497)
        Me.SixthComboBox.Name = "cboPlPollution"
        Me.SixthComboBox.Size = New System.Drawing.Size(293, 23)
        Me.SixthComboBox.TabIndex = 30
        '
        'cboPlTreatment
        '
        Me.SeventhComboBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.SeventhComboBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SeventhComboBox.FormattingEnabled = True
        Me.SeventhComboBox.Location = New System.Drawing.Point(385, 526)
        Me.SeventhComboBox.Name = "cboPlTreatment"
        Me.SeventhComboBox.Size = New System.Drawing.Size(293, 23)
        Me.SeventhComboBox.TabIndex = 31
        '
        'cboPlFreshWater
        '
        Me.EighthComboBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.EighthComboBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EighthComboBox.FormattingEnabled = True
        Me.EighthComboBox.Location = New System.Drawing.Point(385, 555)
        Me.EighthComboBox.Name = "cboPlFreshWater"
        Me.EighthComboBox.Size = New System.Drawing.Size(293, 23)
        Me.EighthComboBox.TabIndex = 32
        '
        'cboPlFiltration
        '
        Me.NinthComboBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.NinthComboBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NinthComboBox.FormattingEnabled = True
        Me.NinthComboBox.Location = New System.Drawing.Point(385, 584)
        Me.NinthComboBox.Name = "cboPlFiltration"
        Me.NinthComboBox.Size = New System.Drawing.Size(293, 23)
        Me.NinthComboBox.TabIndex = 33
        '
        'txtPlDescription
        '
        Me.ThirdTextBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ThirdTextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThirdTextBox2.Location = New System.Drawing.Point(25, 295)
        Me.ThirdTextBox2.MaxLength = 40
        Me.ThirdTextBox2.Name = "txtPlDescription"
        Me.ThirdTextBox2.Size = New System.Drawing.Size(262, 22)
        Me.ThirdTextBox2.TabIndex = 23
        '
        'lblPlDescription
        '
        Me.EighthLabel2.AutoSize = True
        Me.EighthLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EighthLabel2.ForeColor = System.Drawing.Color.DarkBlue
        Me.EighthLabel2.Location = New System.Drawing.Point(23, 281)
        Me.EighthLabel2.Name = "lblPlDescription"
        Me.EighthLabel2.Size = New System.Drawing.Size(38, 12)
        Me.EighthLabel2.TabIndex = 98
        Me.EighthLabel2.Text = "Label2"
        '
        'lblPlCategory
        '
        Me.NinthLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NinthLabel2.ForeColor = System.Drawing.Color.DarkBlue
        Me.NinthLabel2.Location = New System.Drawing.Point(25, 354)
        Me.NinthLabel2.Name = "lblPlCategory"
        Me.NinthLabel2.Size = New System.Drawing.Size(353, 21)
        Me.NinthLabel2.TabIndex = 99
        Me.NinthLabel2.Text = "Label1"
        Me.NinthLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPlCoating
        '
        Me.TenthLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TenthLabel2.ForeColor = System.Drawing.Color.DarkBlue
        Me.TenthLabel2.Location = New System.Drawing.Point(25, 383)
        Me.TenthLabel2.Name = "lblPlCoating"
        Me.TenthLabel2.Size = New System.Drawing.Size(353, 21)
        Me.TenthLabel2.TabIndex = 100
        Me.TenthLabel2.Text = "Label1"
        Me.TenthLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPlLocation
        '
        Me.EleventhLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EleventhLabel2.ForeColor = System.Drawing.Color.DarkBlue
        Me.EleventhLabel2.Location = New System.Drawing.Point(25, 412)
        Me.EleventhLabel2.Name = "lblPlLocation"
        Me.EleventhLabel2.Size = New System.Drawing.Size(353, 21)
        Me.EleventhLabel2.TabIndex = 101
        Me.EleventhLabel2.Text = "Label1"
        Me.EleventhLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPlUseFrequency
        '
        Me.TwelfthLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TwelfthLabel2.ForeColor = System.Drawing.Color.DarkBlue
        Me.TwelfthLabel2.Location = New System.Drawing.Point(25, 441)
        Me.TwelfthLabel2.Name = "lblPlUseFrequency"
        Me.TwelfthLabel2.Size = New System.Drawing.Size(353, 21)
        Me.TwelfthLabel2.TabIndex = 102
        Me.TwelfthLabel2.Text = "Label1"
        Me.TwelfthLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPlSunExposure
        '
        Me.ThirteenthLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThirteenthLabel.ForeColor = System.Drawing.Color.DarkBlue
        Me.ThirteenthLabel.Location = New System.Drawing.Point(25, 470)
        Me.ThirteenthLabel.Name = "lblPlSunExposure"
        Me.ThirteenthLabel.Size = New System.Drawing.Size(353, 21)
        Me.ThirteenthLabel.TabIndex = 103
        Me.ThirteenthLabel.Text = "Label1"
        Me.ThirteenthLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPlPollution
        '
        Me.FourteenthLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FourteenthLabel2.ForeColor = System.Drawing.Color.DarkBlue
        Me.FourteenthLabel2.Location = New System.Drawing.Point(25, 499)
        Me.FourteenthLabel2.Name = "lblPlPollution"
        Me.FourteenthLabel2.Size = New System.Drawing.Size(353, 21)
        Me.FourteenthLabel2.TabIndex = 104
        Me.FourteenthLabel2.Text = "Label1"
        Me.FourteenthLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPlTreatment
        '
        Me.FifteenthLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FifteenthLabel.ForeColor = System.Drawing.Color.DarkBlue
        Me.FifteenthLabel.Location = New System.Drawing.Point(25, 527)
        Me.FifteenthLabel.Name = "lblPlTreatment"
        Me.FifteenthLabel.Size = New System.Drawing.Size(353, 21)
        Me.FifteenthLabel.TabIndex = 105
        Me.FifteenthLabel.Text = "Label1"
        Me.FifteenthLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPlFreshWater
        '
        Me.SixteenthLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SixteenthLabel2.ForeColor = System.Drawing.Color.DarkBlue
        Me.SixteenthLabel2.Location = New System.Drawing.Point(25, 557)
        Me.SixteenthLabel2.Name = "lblPlFreshWater"
        Me.SixteenthLabel2.Size = New System.Drawing.Size(353, 21)
        Me.SixteenthLabel2.TabIndex = 106
        Me.SixteenthLabel2.Text = "Label1"
        Me.SixteenthLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPlFiltration
        '
        Me.SeventeenthLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SeventeenthLabel2.ForeColor = System.Drawing.Color.DarkBlue
        Me.SeventeenthLabel2.Location = New System.Drawing.Point(25, 586)
        Me.SeventeenthLabel2.Name = "lblPlFiltration"
        Me.SeventeenthLabel2.Size = New System.Drawing.Size(353, 21)
        Me.SeventeenthLabel2.TabIndex = 107
        Me.SeventeenthLabel2.Text = "Label1"
        Me.SeventeenthLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPlVolume
        '
        Me.EighteenthLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EighteenthLabel2.ForeColor = System.Drawing.Color.DarkBlue
        Me.EighteenthLabel2.Location = New System.Drawing.Point(25, 325)
        Me.EighteenthLabel2.Name = "lblPlVolume"
        Me.EighteenthLabel2.Size = New System.Drawing.Size(353, 21)
        Me.EighteenthLabel2.TabIndex = 109
        Me.EighteenthLabel2.Text = "Label1"
        Me.EighteenthLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPlVolume
        '
        Me.FourthTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.FourthTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FourthTextBox.Location = New System.Drawing.Point(385, 324)
        Me.FourthTextBox.MaxLength = 9
        Me.FourthTextBox.Name = "txtPlVolume"
        Me.FourthTextBox.Size = New System.Drawing.Size(83, 22)
        Me.FourthTextBox.TabIndex = 24
        Me.FourthTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPlVolumeSecond
        '
        Me.NineteenthLabel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.NineteenthLabel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.NineteenthLabel2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.NineteenthLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NineteenthLabel2.Location = New System.Drawing.Point(546, 324)
        Me.NineteenthLabel2.Name = "lblPlVolumeSecond"
        Me.NineteenthLabel2.Size = New System.Drawing.Size(83, 22)
        Me.NineteenthLabel2.TabIndex = 111
        Me.NineteenthLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPlFilterCapacity
        '
        Me.FifthTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.FifthTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FifthTextBox.Location = New System.Drawing.Point(385, 613)
        Me.FifthTextBox.MaxLength = 9
        Me.FifthTextBox.Name = "txtPlFilterCapacity"
        Me.FifthTextBox.Size = New System.Drawing.Size(75, 21)
        Me.FifthTextBox.TabIndex = 34
        Me.FifthTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPlFilterCapacitySecond
        '
        Me.TwentiethLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TwentiethLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TwentiethLabel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TwentiethLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TwentiethLabel.Location = New System.Drawing.Point(554, 613)
        Me.TwentiethLabel.Name = "lblPlFilterCapacitySecond"
        Me.TwentiethLabel.Size = New System.Drawing.Size(75, 21)
        Me.TwentiethLabel.TabIndex = 113
        Me.TwentiethLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPlFilterCapacity
        '
        Me.TwentyFirstLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TwentyFirstLabel.ForeColor = System.Drawing.Color.DarkBlue
        Me.TwentyFirstLabel.Location = New System.Drawing.Point(25, 615)
        Me.TwentyFirstLabel.Name = "lblPlFilterCapacity"
        Me.TwentyFirstLabel.Size = New System.Drawing.Size(353, 21)
        Me.TwentyFirstLabel.TabIndex = 114
        Me.TwentyFirstLabel.Text = "Label1"
        Me.TwentyFirstLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'hscPlVolumeLow
        '
        Me.ValueScrollBar2.LargeChange = 5
        Me.ValueScrollBar2.Location = New System.Drawing.Point(700, 325)
        Me.ValueScrollBar2.Maximum = 104
        Me.ValueScrollBar2.Minimum = 5
        Me.ValueScrollBar2.Name = "hscPlVolumeLow"
        Me.ValueScrollBar2.Size = New System.Drawing.Size(275, 19)
        Me.ValueScrollBar2.TabIndex = 115
        Me.ValueScrollBar2.TabStop = True
        Me.ValueScrollBar2.Value = 5
        Me.ValueScrollBar2.Visible = False
        '
        'radPlVolumeLow
        '
        Me.FirstRadioButton.AutoSize = True
        Me.FirstRadioButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FirstRadioButton.Location = New System.Drawing.Point(3, 2)
        Me.FirstRadioButton.Name = "radPlVolumeLow"
        Me.FirstRadioButton.Size = New System.Drawing.Size(79, 16)
        Me.FirstRadioButton.TabIndex = 35
        Me.FirstRadioButton.TabStop = True
        Me.FirstRadioButton.Text = "RadioButton1"
        Me.FirstRadioButton.UseVisualStyleBackColor = True
        '
        'lblPlVolumeUnit
        '
        Me.TwentySecondLabel.AutoSize = True
        Me.TwentySecondLabel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.TwentySecondLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TwentySecondLabel.Location = New System.Drawing.Point(471, 327)
        Me.TwentySecondLabel.Name = "lblPlVolumeUnit"
        Me.TwentySecondLabel.Size = New System.Drawing.Size(49, 16)
        Me.TwentySecondLabel.TabIndex = 118
        Me.TwentySecondLabel.Text = "Label2"
        '
        'lblPlVolumeUnitSecond
        '
        Me.TwentyThirdLabel.AutoSize = True
        Me.TwentyThirdLabel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.TwentyThirdLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TwentyThirdLabel.Location = New System.Drawing.Point(632, 327)
        Me.TwentyThirdLabel.Name = "lblPlVolumeUnitSecond"
        Me.TwentyThirdLabel.Size = New System.Drawing.Size(49, 16)
        Me.TwentyThirdLabel.TabIndex = 119
        Me.TwentyThirdLabel.Text = "Label2"
        '
        'radPlVolumeHigh
        '
        Me.SecondRadioButton.AutoSize = True
        Me.SecondRadioButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondRadioButton.Location = New System.Drawing.Point(136, 2)
        Me.SecondRadioButton.Name = "radPlVolumeHigh"
        Me.SecondRadioButton.Size = New System.Drawing.Size(79, 16)
        Me.SecondRadioButton.TabIndex = 36
        Me.SecondRadioButton.TabStop = True
        Me.SecondRadioButton.Text = "RadioButton1"
        Me.SecondRadioButton.UseVisualStyleBackColor = True
        '
        'nudPlDescription
        '
        Me.SecondNumericUpDown2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondNumericUpDown2.ForeColor = System.Drawing.SystemColors.Window
        Me.SecondNumericUpDown2.Location = New System.Drawing.Point(287, 295)
        Me.SecondNumericUpDown2.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.SecondNumericUpDown2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.SecondNumericUpDown2.Name = "nudPlDescription"
        Me.SecondNumericUpDown2.Size = New System.Drawing.Size(19, 22)
        Me.SecondNumericUpDown2.TabIndex = 121
        Me.SecondNumericUpDown2.TabStop = False
        Me.SecondNumericUpDown2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblPlCounter
        '
        Me.TwentyFourthLabel.BackColor = System.Drawing.Color.Navy
        Me.TwentyFourthLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TwentyFourthLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TwentyFourthLabel.ForeColor = System.Drawing.Color.White
        Me.TwentyFourthLabel.Location = New System.Drawing.Point(409, 300)
        Me.TwentyFourthLabel.Name = "lblPlCounter"
        Me.TwentyFourthLabel.Size = New System.Drawing.Size(39, 16)
        Me.TwentyFourthLabel.TabIndex = 122
        Me.TwentyFourthLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblPlFilterCapacityUnit
        '
        Me.TwentyFifthLabel.AutoSize = True
        Me.TwentyFifthLabel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.TwentyFifthLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TwentyFifthLabel.Location = New System.Drawing.Point(463, 617)
        Me.TwentyFifthLabel.Name = "lblPlFilterCapacityUnit"
        Me.TwentyFifthLabel.Size = New System.Drawing.Size(49, 16)
        Me.TwentyFifthLabel.TabIndex = 124
        Me.TwentyFifthLabel.Text = "Label2"
        '
        'lblPlFilterCapacityUnitSecond
        '
        Me.TwentySixthLabel.AutoSize = True
        Me.TwentySixthLabel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.TwentySixthLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TwentySixthLabel.Location = New System.Drawing.Point(632, 617)
        Me.TwentySixthLabel.Name = "lblPlFilterCapacityUnitSecond"
        Me.TwentySixthLabel.Size = New System.Drawing.Size(49, 16)
        Me.TwentySixthLabel.TabIndex = 125
        Me.TwentySixthLabel.Text = "Label2"
        '
        'hscPlFilterCapacityLow
        '
        Me.ValueScrollBar.LargeChange = 5
        Me.ValueScrollBar.Location = New System.Drawing.Point(700, 614)
        Me.ValueScrollBar.Maximum = 104
        Me.ValueScrollBar.Name = "hscPlFilterCapacityLow"
        Me.ValueScrollBar.Size = New System.Drawing.Size(275, 19)
        Me.ValueScrollBar.TabIndex = 126
        Me.ValueScrollBar.TabStop = True
        Me.ValueScrollBar.Visible = False
        '
        'radPlFilterCapacityHigh
        '
        Me.FirstOptionButton.AutoSize = True
        Me.FirstOptionButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FirstOptionButton.Location = New System.Drawing.Point(136, 2)
        Me.FirstOptionButton.Name = "radPlFilterCapacityHigh"
        Me.FirstOptionButton.Size = New System.Drawing.Size(79, 16)
        Me.FirstOptionButton.TabIndex = 39
        Me.FirstOptionButton.TabStop = True
        Me.FirstOptionButton.Text = "RadioButton1"
        Me.FirstOptionButton.UseVisualStyleBackColor = True
        '
        'radPlFilterCapacityLow
        '
        Me.SecondOptionButton.AutoSize = True
        Me.SecondOptionButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondOptionButton.Location = New System.Drawing.Point(3, 2)
        Me.SecondOptionButton.Name = "radPlFilterCapacityLow"
        Me.SecondOptionButton.Size = New System.Drawing.Size(79, 16)
        Me.SecondOptionButton.TabIndex = 38
        Me.SecondOptionButton.TabStop = True
        Me.SecondOptionButton.Text = "RadioButton1"
        Me.SecondOptionButton.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.FirstPanel.Controls.Add(Me.FirstRadioButton)
        Me.FirstPanel.Controls.Add(Me.SecondRadioButton)
        Me.FirstPanel.Location = New System.Drawing.Point(700, 301)
        Me.FirstPanel.Name = "Panel1"
        Me.FirstPanel.Size = New System.Drawing.Size(295, 21)
        Me.FirstPanel.TabIndex = 129
        '
        'Panel2
        '
        Me.SecondPanel.Controls.Add(Me.SecondOptionButton)
        Me.SecondPanel.Controls.Add(Me.FirstOptionButton)
        Me.SecondPanel.Location = New System.Drawing.Point(700, 590)
        Me.SecondPanel.Name = "Panel2"
        Me.SecondPanel.Size = New System.Drawing.Size(296, 21)
        Me.SecondPanel.TabIndex = 130
        '
        'hscPlVolumeHigh
        '
        Me.PageScrollBar.LargeChange = 5
        Me.PageScrollBar.Location = New System.Drawing.Point(700, 325)
        Me.PageScrollBar.Maximum = 104
        Me.PageScrollBar.Minimum = 5
        Me.PageScrollBar.Name = "hscPlVolumeHigh"
        Me.PageScrollBar.Size = New System.Drawing.Size(275, 19)
        Me.PageScrollBar.TabIndex = 37
        Me.PageScrollBar.TabStop = True
        Me.PageScrollBar.Value = 5
        Me.PageScrollBar.Visible = False
        '
        'hscPlFilterCapacityHigh
        '
        Me.DetailScrollBar.LargeChange = 5
        Me.DetailScrollBar.Location = New System.Drawing.Point(700, 614)
        Me.DetailScrollBar.Maximum = 104
        Me.DetailScrollBar.Name = "hscPlFilterCapacityHigh"
        Me.DetailScrollBar.Size = New System.Drawing.Size(275, 19)
        Me.DetailScrollBar.TabIndex = 40
        Me.DetailScrollBar.TabStop = True
        Me.DetailScrollBar.Visible = False
        '
        'txtPlPoolID
        '
        Me.NoteTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.NoteTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoteTextBox.Location = New System.Drawing.Point(546, 291)
        Me.NoteTextBox.MaxLength = 50
        Me.NoteTextBox.Name = "txtPlPoolID"
        Me.NoteTextBox.Size = New System.Drawing.Size(49, 21)
        Me.NoteTextBox.TabIndex = 131
        Me.NoteTextBox.TabStop = False
        Me.NoteTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblPlPoolID
        '
        Me.NoteLabel.AutoSize = True
        Me.NoteLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoteLabel.ForeColor = System.Drawing.Color.DarkBlue
        Me.NoteLabel.Location = New System.Drawing.Point(544, 277)
        Me.NoteLabel.Name = "lblPlPoolID"
        Me.NoteLabel.Size = New System.Drawing.Size(38, 12)
        Me.NoteLabel.TabIndex = 132
        Me.NoteLabel.Text = "Label1"
        '
        'lblPlPoolCreated
        '
        Me.ValueLabel.AutoSize = True
        Me.ValueLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueLabel.ForeColor = System.Drawing.Color.DarkBlue
        Me.ValueLabel.Location = New System.Drawing.Point(597, 277)
        Me.ValueLabel.Name = "lblPlPoolCreated"
        Me.ValueLabel.Size = New System.Drawing.Size(38, 12)
        Me.ValueLabel.TabIndex = 134
        Me.ValueLabel.Text = "Label1"
        '
        'txtPlPoolCreated
        '
        Me.ValueTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ValueTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueTextBox.Location = New System.Drawing.Point(599, 291)
        Me.ValueTextBox.MaxLength = 50
        Me.ValueTextBox.Name = "txtPlPoolCreated"
        Me.ValueTextBox.ReadOnly = True
        Me.ValueTextBox.Size = New System.Drawing.Size(79, 21)
        Me.ValueTextBox.TabIndex = 133
        Me.ValueTextBox.TabStop = False
        Me.ValueTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ToolStrip3
        '
        Me.MainToolStrip2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.MainToolStrip2.BackColor = System.Drawing.SystemColors.Control
        Me.MainToolStrip2.Dock = System.Windows.Forms.DockStyle.None
        Me.MainToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.MainToolStrip2.ImageScalingSize = New System.Drawing.Size(36, 36)
        Me.MainToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveButton})
        Me.MainToolStrip2.Location = New System.Drawing.Point(815, 383)
        Me.MainToolStrip2.Name = "ToolStrip3"
        Me.MainToolStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.MainToolStrip2.Size = New System.Drawing.Size(43, 43)
        Me.MainToolStrip2.TabIndex = 135
        Me.MainToolStrip2.Text = "ToolStrip3"
        '
        'tsbPlTestseries
        '
        Me.SaveButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SaveButton.Image = CType(resources.GetObject("tsbPlTestseries.Image"), System.Drawing.Image)
        Me.SaveButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveButton.Name = "tsbPlTestseries"
        Me.SaveButton.Size = New System.Drawing.Size(40, 40)
        Me.SaveButton.Text = "ToolStripButton4"
        '
        'ToolStrip4
        '
        Me.NavigationToolStrip.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.NavigationToolStrip.BackColor = System.Drawing.SystemColors.Control
        Me.NavigationToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.NavigationToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.NavigationToolStrip.ImageScalingSize = New System.Drawing.Size(36, 36)
        Me.NavigationToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PreviousButton})
        Me.NavigationToolStrip.Location = New System.Drawing.Point(815, 464)
        Me.NavigationToolStrip.Name = "ToolStrip4"
        Me.NavigationToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.NavigationToolStrip.Size = New System.Drawing.Size(43, 43)
        Me.NavigationToolStrip.TabIndex = 136
        Me.NavigationToolStrip.Text = "ToolStrip4"
        '
        'tsbPlPoolMemo
        '
        Me.PreviousButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PreviousButton.Image = CType(resources.GetObject("tsbPlPoolMemo.Image"), System.Drawing.Image)
        Me.PreviousButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PreviousButton.Name = "tsbPlPoolMemo"
        Me.PreviousButton.Size = New System.Drawing.Size(40, 40)
        Me.PreviousButton.Text = "ToolStripButton4"
        '
        'tsbPlAddPool
        '
        Me.NextButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.NextButton.Image = CType(resources.GetObject("tsbPlAddPool.Image"), System.Drawing.Image)
        Me.NextButton.ImageTransparentColor = System.Drawing.Color.White
        Me.NextButton.Name = "tsbPlAddPool"
        Me.NextButton.Size = New System.Drawing.Size(28, 28)
        '
        'tsbPlRemovePool
        '
        Me.CloseButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CloseButton.Image = CType(resources.GetObject("tsbPlRemovePool.Image"), System.Drawing.Image)
        Me.CloseButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CloseButton.Margin = New System.Windows.Forms.Padding(5, 1, 0, 2)
        Me.CloseButton.Name = "tsbPlRemovePool"
        Me.CloseButton.Size = New System.Drawing.Size(28, 28)
        Me.CloseButton.Text = "ToolStripButton2"
        '
        'tlsPlAddDelete
        '
        Me.StatusToolStrip.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.StatusToolStrip.BackColor = System.Drawing.SystemColors.Control
        Me.StatusToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.StatusToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.StatusToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.StatusToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NextButton, Me.CloseButton})
        Me.StatusToolStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.StatusToolStrip.Location = New System.Drawing.Point(311, 291)
        Me.StatusToolStrip.Name = "tlsPlAddDelete"
        Me.StatusToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.StatusToolStrip.Size = New System.Drawing.Size(64, 31)
        Me.StatusToolStrip.TabIndex = 123
        Me.StatusToolStrip.Text = "ToolStrip3"
        '
        'cboPlSaltChlorinator
        '
        Me.PageComboBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PageComboBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PageComboBox.FormattingEnabled = True
        Me.PageComboBox.Location = New System.Drawing.Point(689, 526)
        Me.PageComboBox.Name = "cboPlSaltChlorinator"
        Me.PageComboBox.Size = New System.Drawing.Size(293, 23)
        Me.PageComboBox.TabIndex = 137
        Me.PageComboBox.Visible = False
        '
        'lblPlSaltChlorinator
        '
        Me.PageLabel.AutoSize = True
        Me.PageLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PageLabel.ForeColor = System.Drawing.Color.DarkBlue
        Me.PageLabel.Location = New System.Drawing.Point(687, 511)
        Me.PageLabel.Name = "lblPlSaltChlorinator"
        Me.PageLabel.Size = New System.Drawing.Size(38, 12)
        Me.PageLabel.TabIndex = 138
        Me.PageLabel.Text = "Label1"
        Me.PageLabel.Visible = False
        '
        'picExpand
        '
        Me.LogoPictureBox.Image = CType(resources.GetObject("picExpand.Image"), System.Drawing.Image)
        Me.LogoPictureBox.Location = New System.Drawing.Point(688, 525)
        Me.LogoPictureBox.Name = "picExpand"
        Me.LogoPictureBox.Size = New System.Drawing.Size(29, 26)
        Me.LogoPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LogoPictureBox.TabIndex = 139
        Me.LogoPictureBox.TabStop = False
        Me.LogoPictureBox.Visible = False
        '
        'lblNoSWCdevices
        '
        Me.TitleLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TitleLabel.ForeColor = System.Drawing.Color.White
        Me.TitleLabel.Location = New System.Drawing.Point(686, 527)
        Me.TitleLabel.Name = "lblNoSWCdevices"
        Me.TitleLabel.Size = New System.Drawing.Size(39, 14)
        Me.TitleLabel.TabIndex = 140
        Me.TitleLabel.Text = "Label1"
        Me.TitleLabel.Visible = False
        '
        'Timer2
        '
        Me.RefreshTimer.Interval = 50
        '
        'frmCustomer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(994, 645)
        Me.Controls.Add(Me.TitleLabel)
        Me.Controls.Add(Me.LogoPictureBox)
        Me.Controls.Add(Me.PageLabel)
        Me.Controls.Add(Me.PageComboBox)
        Me.Controls.Add(Me.FifthGroupBox)
        Me.Controls.Add(Me.FourthGroupBox)
        Me.Controls.Add(Me.NavigationToolStrip)
        Me.Controls.Add(Me.MainToolStrip2)
        Me.Controls.Add(Me.ValueLabel)
        Me.Controls.Add(Me.ValueTextBox)
        Me.Controls.Add(Me.NoteLabel)
        Me.Controls.Add(Me.NoteTextBox)
        Me.Controls.Add(Me.DetailScrollBar)
        Me.Controls.Add(Me.PageScrollBar)
        Me.Controls.Add(Me.SecondPanel)
        Me.Controls.Add(Me.FirstPanel)
        Me.Controls.Add(Me.ValueScrollBar)
        Me.Controls.Add(Me.TwentySixthLabel)
        Me.Controls.Add(Me.TwentyFifthLabel)
        Me.Controls.Add(Me.StatusToolStrip)
        Me.Controls.Add(Me.TwentyFourthLabel)
        Me.Controls.Add(Me.SecondNumericUpDown2)
        Me.Controls.Add(Me.TwentyThirdLabel)
        Me.Controls.Add(Me.TwentySecondLabel)
        Me.Controls.Add(Me.ValueScrollBar2)
        Me.Controls.Add(Me.TwentyFirstLabel)
        Me.Controls.Add(Me.TwentiethLabel)
        Me.Controls.Add(Me.FifthTextBox)
        Me.Controls.Add(Me.NineteenthLabel2)
        Me.Controls.Add(Me.FourthTextBox)
        Me.Controls.Add(Me.EighteenthLabel2)
        Me.Controls.Add(Me.SeventeenthLabel2)
        Me.Controls.Add(Me.SixteenthLabel2)
        Me.Controls.Add(Me.FifteenthLabel)
        Me.Controls.Add(Me.FourteenthLabel2)
        Me.Controls.Add(Me.ThirteenthLabel)
        Me.Controls.Add(Me.TwelfthLabel2)
        Me.Controls.Add(Me.EleventhLabel2)
        Me.Controls.Add(Me.TenthLabel2)
        Me.Controls.Add(Me.NinthLabel2)
        Me.Controls.Add(Me.EighthLabel2)
        Me.Controls.Add(Me.ThirdTextBox2)
        Me.Controls.Add(Me.NinthComboBox)
        Me.Controls.Add(Me.EighthComboBox)
        Me.Controls.Add(Me.SeventhComboBox)
        Me.Controls.Add(Me.SixthComboBox)
        Me.Controls.Add(Me.FifthComboBox)
        Me.Controls.Add(Me.FourthComboBox)
        Me.Controls.Add(Me.ThirdComboBox)
        Me.Controls.Add(Me.SecondComboBox)
        Me.Controls.Add(Me.FirstComboBox)
        Me.Controls.Add(Me.ThirdGroupBox)
        Me.Controls.Add(Me.SecondGroupBox)
        Me.Controls.Add(Me.FirstGroupBox)
        Me.Controls.Add(Me.TwentySecondLabel2)
        Me.Controls.Add(Me.OptionCheckBox)
        Me.Controls.Add(Me.SecondToolStrip)
        Me.Controls.Add(Me.SeventeenthLabel)
        Me.Controls.Add(Me.ThirteenthTextBox)
        Me.Controls.Add(Me.SixteenthLabel)
        Me.Controls.Add(Me.TwelfthTextBox)
        Me.Controls.Add(Me.FifteenthLabel2)
        Me.Controls.Add(Me.EleventhTextBox)
        Me.Controls.Add(Me.FourteenthLabel)
        Me.Controls.Add(Me.TenthTextBox)
        Me.Controls.Add(Me.ThirteenthLabel2)
        Me.Controls.Add(Me.NinthTextBox)
        Me.Controls.Add(Me.TwelfthLabel)
        Me.Controls.Add(Me.EighthTextBox)
        Me.Controls.Add(Me.SeventhLabel)
        Me.Controls.Add(Me.FifthTextBox2)
        Me.Controls.Add(Me.SixthLabel)
        Me.Controls.Add(Me.FourthTextBox2)
        Me.Controls.Add(Me.FifthLabel)
        Me.Controls.Add(Me.ThirdTextBox)
        Me.Controls.Add(Me.FourthLabel2)
        Me.Controls.Add(Me.SelectionComboBox)
        Me.Controls.Add(Me.ThirdLabel2)
        Me.Controls.Add(Me.SecondInputBox)
        Me.Controls.Add(Me.SecondLabel2)
        Me.Controls.Add(Me.FirstInputBox)
        Me.Controls.Add(Me.FirstLabel)
        Me.Controls.Add(Me.MainToolStrip)
        Me.Controls.Add(Me.MainTextBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmCustomer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.MainToolStrip.ResumeLayout(False)
        Me.MainToolStrip.PerformLayout()
        CType(Me.FirstNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SecondNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ThirdNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FourthNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SecondToolStrip.ResumeLayout(False)
        Me.SecondToolStrip.PerformLayout()
        CType(Me.FirstNumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FirstGroupBox.ResumeLayout(False)
        Me.FirstGroupBox.PerformLayout()
        Me.SecondGroupBox.ResumeLayout(False)
        Me.SecondGroupBox.PerformLayout()
        Me.ThirdGroupBox.ResumeLayout(False)
        Me.ThirdGroupBox.PerformLayout()
        Me.FourthGroupBox.ResumeLayout(False)
        Me.FourthGroupBox.PerformLayout()
        Me.FifthGroupBox.ResumeLayout(False)
        Me.FifthGroupBox.PerformLayout()
        CType(Me.SecondNumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FirstPanel.ResumeLayout(False)
        Me.FirstPanel.PerformLayout()
        Me.SecondPanel.ResumeLayout(False)
        Me.SecondPanel.PerformLayout()
        Me.MainToolStrip2.ResumeLayout(False)
        Me.MainToolStrip2.PerformLayout()
        Me.NavigationToolStrip.ResumeLayout(False)
        Me.NavigationToolStrip.PerformLayout()
        Me.StatusToolStrip.ResumeLayout(False)
        Me.StatusToolStrip.PerformLayout()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MainTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MainToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents FirstToolButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SecondToolButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ThirdToolButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents FifthToolButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents FirstLabel As System.Windows.Forms.Label
    Friend WithEvents FirstInputBox As System.Windows.Forms.TextBox
    Friend WithEvents SecondLabel2 As System.Windows.Forms.Label
    Friend WithEvents SecondInputBox As System.Windows.Forms.TextBox
    Friend WithEvents ThirdLabel2 As System.Windows.Forms.Label
    Friend WithEvents SelectionComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents FourthLabel2 As System.Windows.Forms.Label
    Friend WithEvents ThirdTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FifthLabel As System.Windows.Forms.Label
    Friend WithEvents FourthTextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents SixthLabel As System.Windows.Forms.Label
    Friend WithEvents FifthTextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents SeventhLabel As System.Windows.Forms.Label
    Friend WithEvents SixthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents EighthLabel As System.Windows.Forms.Label
    Friend WithEvents NinthLabel As System.Windows.Forms.Label
    Friend WithEvents SeventhTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TenthLabel As System.Windows.Forms.Label
    Friend WithEvents EleventhLabel As System.Windows.Forms.Label
    Friend WithEvents EighthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TwelfthLabel As System.Windows.Forms.Label
    Friend WithEvents NinthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ThirteenthLabel2 As System.Windows.Forms.Label
    Friend WithEvents FourteenthLabel As System.Windows.Forms.Label
    Friend WithEvents TenthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FifteenthLabel2 As System.Windows.Forms.Label
    Friend WithEvents EleventhTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SixteenthLabel As System.Windows.Forms.Label
    Friend WithEvents TwelfthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SeventeenthLabel As System.Windows.Forms.Label
    Friend WithEvents ThirteenthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents EighteenthLabel As System.Windows.Forms.Label
    Friend WithEvents NineteenthLabel As System.Windows.Forms.Label
    Friend WithEvents FourteenthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TwentiethLabel2 As System.Windows.Forms.Label
    Friend WithEvents TwentyFirstLabel2 As System.Windows.Forms.Label
    Friend WithEvents FifteenthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FirstNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents SixteenthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SecondNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents SeventeenthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ThirdNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents EighteenthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FourthNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents NineteenthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SecondToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents FourthToolButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents MainToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents OptionCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents TwentySecondLabel2 As System.Windows.Forms.Label
    Friend WithEvents RefreshTimer2 As System.Windows.Forms.Timer
    Friend WithEvents FirstTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SecondTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FirstLabel2 As System.Windows.Forms.Label
    Friend WithEvents SecondLabel As System.Windows.Forms.Label
    Friend WithEvents FirstNumericUpDown2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents FirstGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents ThirdLabel As System.Windows.Forms.Label
    Friend WithEvents SecondGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents FourthLabel As System.Windows.Forms.Label
    Friend WithEvents ThirdGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents FifthLabel2 As System.Windows.Forms.Label
    Friend WithEvents FourthGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents SixthLabel2 As System.Windows.Forms.Label
    Friend WithEvents FifthGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents SeventhLabel2 As System.Windows.Forms.Label
    Friend WithEvents FirstComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents SecondComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ThirdComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents FourthComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents FifthComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents SixthComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents SeventhComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents EighthComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents NinthComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ThirdTextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents EighthLabel2 As System.Windows.Forms.Label
    Friend WithEvents NinthLabel2 As System.Windows.Forms.Label
    Friend WithEvents TenthLabel2 As System.Windows.Forms.Label
    Friend WithEvents EleventhLabel2 As System.Windows.Forms.Label
    Friend WithEvents TwelfthLabel2 As System.Windows.Forms.Label
    Friend WithEvents ThirteenthLabel As System.Windows.Forms.Label
    Friend WithEvents FourteenthLabel2 As System.Windows.Forms.Label
    Friend WithEvents FifteenthLabel As System.Windows.Forms.Label
    Friend WithEvents SixteenthLabel2 As System.Windows.Forms.Label
    Friend WithEvents SeventeenthLabel2 As System.Windows.Forms.Label
    Friend WithEvents EighteenthLabel2 As System.Windows.Forms.Label
    Friend WithEvents FourthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents NineteenthLabel2 As System.Windows.Forms.Label
    Friend WithEvents FifthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TwentiethLabel As System.Windows.Forms.Label
    Friend WithEvents TwentyFirstLabel As System.Windows.Forms.Label
    Friend WithEvents ValueScrollBar2 As System.Windows.Forms.HScrollBar
    Friend WithEvents FirstRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents TwentySecondLabel As System.Windows.Forms.Label
    Friend WithEvents TwentyThirdLabel As System.Windows.Forms.Label
    Friend WithEvents SecondRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents SecondNumericUpDown2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TwentyFourthLabel As System.Windows.Forms.Label
    Friend WithEvents TwentyFifthLabel As System.Windows.Forms.Label
    Friend WithEvents TwentySixthLabel As System.Windows.Forms.Label
    Friend WithEvents ValueScrollBar As System.Windows.Forms.HScrollBar
    Friend WithEvents FirstOptionButton As System.Windows.Forms.RadioButton
    Friend WithEvents SecondOptionButton As System.Windows.Forms.RadioButton
    Friend WithEvents FirstPanel As System.Windows.Forms.Panel
    Friend WithEvents SecondPanel As System.Windows.Forms.Panel
    Friend WithEvents PageScrollBar As System.Windows.Forms.HScrollBar
    Friend WithEvents DetailScrollBar As System.Windows.Forms.HScrollBar
    Friend WithEvents NoteTextBox As System.Windows.Forms.TextBox
    Friend WithEvents NoteLabel As System.Windows.Forms.Label
    Friend WithEvents ValueLabel As System.Windows.Forms.Label
    Friend WithEvents ValueTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MainToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents SaveButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents NavigationToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents PreviousButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents NextButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents CloseButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents StatusToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents PageComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents PageLabel As System.Windows.Forms.Label
    Friend WithEvents LogoPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents RefreshTimer As System.Windows.Forms.Timer

End Class
