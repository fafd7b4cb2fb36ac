Partial Class MainForm4
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm4))
        Me.ApplyButton = New System.Windows.Forms.Button
        Me.OptionsPanel = New System.Windows.Forms.Panel
        Me.SourceLabel = New System.Windows.Forms.Label
        Me.CopiesComboBox = New System.Windows.Forms.ComboBox
        Me.SourceComboBox = New System.Windows.Forms.ComboBox
        Me.NotesTextBox = New System.Windows.Forms.TextBox
        Me.ModeLabel = New System.Windows.Forms.Label
        Me.AuthorTextBox = New System.Windows.Forms.TextBox
        Me.PathLabel = New System.Windows.Forms.Label
        Me.NotesLabel = New System.Windows.Forms.Label
        Me.TitleLabel = New System.Windows.Forms.Label
        Me.TitleTextBox = New System.Windows.Forms.TextBox
        Me.AuthorLabel = New System.Windows.Forms.Label
        Me.ModeComboBox = New System.Windows.Forms.ComboBox
        Me.PathTextBox = New System.Windows.Forms.TextBox
        Me.TagLabel = New System.Windows.Forms.Label
        Me.TagPanel = New System.Windows.Forms.Panel
        Me.FooterPanel = New System.Windows.Forms.Panel
        Me.SingleRadioButton = New System.Windows.Forms.RadioButton
        Me.DoubleRadioButton = New System.Windows.Forms.RadioButton
        Me.RadioPanel = New System.Windows.Forms.Panel
        Me.GridLabel = New System.Windows.Forms.Label
        Me.FormatComboBox = New System.Windows.Forms.ComboBox
        Me.SearchTextBox = New System.Windows.Forms.TextBox
        Me.PrinterComboBox = New System.Windows.Forms.ComboBox
        Me.RadioLabel = New System.Windows.Forms.Label
        Me.HintLabel = New System.Windows.Forms.Label
        Me.ToolBar = New System.Windows.Forms.ToolStrip
        Me.SaveToolButton = New System.Windows.Forms.ToolStripButton
        Me.PrintToolButton = New System.Windows.Forms.ToolStripButton
        Me.StatusStrip = New System.Windows.Forms.ToolStrip
        Me.HelpToolButton = New System.Windows.Forms.ToolStripButton
        Me.CloseToolButton = New System.Windows.Forms.ToolStripButton
        Me.PagesGrid = New System.Windows.Forms.DataGridView
        Me.IconList = New System.Windows.Forms.ImageList(Me.components)
        Me.ErrorLabel = New System.Windows.Forms.Label
        Me.RefreshTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ProgressLabel = New System.Windows.Forms.Label
        Me.ElapsedLabel = New System.Windows.Forms.Label
        Me.TotalLabel = New System.Windows.Forms.Label
        Me.CountLabel = New System.Windows.Forms.Label
        Me.CountTextBox = New System.Windows.Forms.TextBox
        Me.RangeLabel = New System.Windows.Forms.Label
        Me.FromLabel = New System.Windows.Forms.Label
        Me.ToLabel = New System.Windows.Forms.Label
        Me.PreviewLabel = New System.Windows.Forms.Label
        Me.PageRangeTextBox = New System.Windows.Forms.TextBox
        Me.MarginTextBox = New System.Windows.Forms.TextBox
        Me.MarginLabel = New System.Windows.Forms.Label
        Me.HeaderTextBox = New System.Windows.Forms.TextBox
        Me.OrientationComboBox = New System.Windows.Forms.ComboBox
        Me.FontChooser = New System.Windows.Forms.FontDialog
        Me.PageSetup = New System.Windows.Forms.PageSetupDialog
        Me.PrintDialogBox = New System.Windows.Forms.PrintDialog
        Me.PageDocument = New System.Drawing.Printing.PrintDocument
        Me.AutoSaveTimer = New System.Windows.Forms.Timer(Me.components)
        Me.OptionsPanel.SuspendLayout()
        Me.TagPanel.SuspendLayout()
        Me.FooterPanel.SuspendLayout()
        Me.RadioPanel.SuspendLayout()
        Me.ToolBar.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        CType(Me.PagesGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ApplyButton
        '
        Me.ApplyButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ApplyButton.Location = New System.Drawing.Point(376, 334)
        Me.ApplyButton.Name = "btnShowDosage"
        Me.ApplyButton.Size = New System.Drawing.Size(171, 28)
        Me.ApplyButton.TabIndex = 0
        Me.ApplyButton.Text = "Button1"
        Me.ApplyButton.UseVisualStyleBackColor = True
        '
        'OptionsPanel
        '
        Me.OptionsPanel.Controls.Add(Me.SourceLabel)
        Me.OptionsPanel.Controls.Add(Me.CopiesComboBox)
        Me.OptionsPanel.Controls.Add(Me.SourceComboBox)
        Me.OptionsPanel.Controls.Add(Me.NotesTextBox)
        Me.OptionsPanel.Controls.Add(Me.ModeLabel)
        Me.OptionsPanel.Controls.Add(Me.AuthorTextBox)
        Me.OptionsPanel.Controls.Add(Me.PathLabel)
        Me.OptionsPanel.Controls.Add(Me.NotesLabel)
        Me.OptionsPanel.Controls.Add(Me.TitleLabel)
        Me.OptionsPanel.Controls.Add(Me.TitleTextBox)
        Me.OptionsPanel.Location = New System.Drawing.Point(2, 2)
        Me.OptionsPanel.Name = "pnlNewProduct1"
        Me.OptionsPanel.Size = New System.Drawing.Size(517, 93)
        Me.OptionsPanel.TabIndex = 2
        Me.OptionsPanel.Visible = False
        '
        'SourceLabel
        '
        Me.SourceLabel.Location = New System.Drawing.Point(345, 63)
        Me.SourceLabel.Name = "lblPerPR"
        Me.SourceLabel.Size = New System.Drawing.Size(29, 20)
        Me.SourceLabel.TabIndex = 11
        Me.SourceLabel.Text = "PER"
        Me.SourceLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'CopiesComboBox
        '
        Me.CopiesComboBox.FormattingEnabled = True
        Me.CopiesComboBox.Location = New System.Drawing.Point(445, 60)
        Me.CopiesComboBox.Name = "cboWaterVolUnitPR"
        Me.CopiesComboBox.Size = New System.Drawing.Size(66, 21)
        Me.CopiesComboBox.TabIndex = 5
        '
        'SourceComboBox
        '
        Me.SourceComboBox.FormattingEnabled = True
        Me.SourceComboBox.Location = New System.Drawing.Point(290, 60)
        Me.SourceComboBox.Name = "cboDosageUnitPR"
        Me.SourceComboBox.Size = New System.Drawing.Size(53, 21)
        Me.SourceComboBox.TabIndex = 3
        '
        'NotesTextBox
        '
        Me.NotesTextBox.Location = New System.Drawing.Point(374, 60)
        Me.NotesTextBox.MaxLength = 50
        Me.NotesTextBox.Name = "txtWaterVolPR"
        Me.NotesTextBox.Size = New System.Drawing.Size(65, 20)
        Me.NotesTextBox.TabIndex = 4
        Me.NotesTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ModeLabel
        '
        Me.ModeLabel.AutoSize = True
        Me.ModeLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ModeLabel.ForeColor = System.Drawing.Color.Navy
        Me.ModeLabel.Location = New System.Drawing.Point(372, 44)
        Me.ModeLabel.Name = "lblWaterVolPR"
        Me.ModeLabel.Size = New System.Drawing.Size(32, 12)
        Me.ModeLabel.TabIndex = 7
        Me.ModeLabel.Text = "Label1"
        '
        'AuthorTextBox
        '
        Me.AuthorTextBox.Location = New System.Drawing.Point(219, 60)
        Me.AuthorTextBox.MaxLength = 50
        Me.AuthorTextBox.Name = "txtDosageQtyPR"
        Me.AuthorTextBox.Size = New System.Drawing.Size(65, 20)
        Me.AuthorTextBox.TabIndex = 2
        Me.AuthorTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PathLabel
        '
        Me.PathLabel.AutoSize = True
        Me.PathLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PathLabel.ForeColor = System.Drawing.Color.Navy
        Me.PathLabel.Location = New System.Drawing.Point(217, 44)
        Me.PathLabel.Name = "lblDosageQtyPR"
        Me.PathLabel.Size = New System.Drawing.Size(32, 12)
        Me.PathLabel.TabIndex = 5
        Me.PathLabel.Text = "Label1"
        '
        'NotesLabel
        '
        Me.NotesLabel.Location = New System.Drawing.Point(220, 17)
        Me.NotesLabel.Name = "lblDosagePR"
        Me.NotesLabel.Size = New System.Drawing.Size(281, 13)
        Me.NotesLabel.TabIndex = 3
        Me.NotesLabel.Text = "Label1"
        Me.NotesLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TitleLabel
        '
        Me.TitleLabel.AutoSize = True
        Me.TitleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLabel.ForeColor = System.Drawing.Color.Navy
        Me.TitleLabel.Location = New System.Drawing.Point(10, 44)
        Me.TitleLabel.Name = "lblBrandNamePR"
        Me.TitleLabel.Size = New System.Drawing.Size(32, 12)
        Me.TitleLabel.TabIndex = 2
        Me.TitleLabel.Text = "Label1"
        '
        'TitleTextBox
        '
        Me.TitleTextBox.Location = New System.Drawing.Point(12, 60)
        Me.TitleTextBox.MaxLength = 50
        Me.TitleTextBox.Name = "txtBrandNamePR"
        Me.TitleTextBox.Size = New System.Drawing.Size(180, 20)
        Me.TitleTextBox.TabIndex = 1
        '
        'AuthorLabel
        '
        Me.AuthorLabel.Location = New System.Drawing.Point(5, 17)
        Me.AuthorLabel.Name = "lblResultPR"
        Me.AuthorLabel.Size = New System.Drawing.Size(169, 13)
        Me.AuthorLabel.TabIndex = 4
        Me.AuthorLabel.Text = "Label1"
        Me.AuthorLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ModeComboBox
        '
        Me.ModeComboBox.FormattingEnabled = True
        Me.ModeComboBox.Location = New System.Drawing.Point(97, 60)
        Me.ModeComboBox.Name = "cboConcUnitPR"
        Me.ModeComboBox.Size = New System.Drawing.Size(59, 21)
        Me.ModeComboBox.TabIndex = 9
        '
        'PathTextBox
        '
        Me.PathTextBox.Location = New System.Drawing.Point(26, 60)
        Me.PathTextBox.MaxLength = 50
        Me.PathTextBox.Name = "txtConcReductionPR"
        Me.PathTextBox.Size = New System.Drawing.Size(65, 20)
        Me.PathTextBox.TabIndex = 8
        Me.PathTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TagLabel
        '
        Me.TagLabel.AutoSize = True
        Me.TagLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TagLabel.ForeColor = System.Drawing.Color.Navy
        Me.TagLabel.Location = New System.Drawing.Point(24, 44)
        Me.TagLabel.Name = "lblConcReductionPR"
        Me.TagLabel.Size = New System.Drawing.Size(32, 12)
        Me.TagLabel.TabIndex = 9
        Me.TagLabel.Text = "Label1"
        '
        'TagPanel
        '
        Me.TagPanel.Controls.Add(Me.AuthorLabel)
        Me.TagPanel.Controls.Add(Me.PathTextBox)
        Me.TagPanel.Controls.Add(Me.ModeComboBox)
        Me.TagPanel.Controls.Add(Me.TagLabel)
        Me.TagPanel.Location = New System.Drawing.Point(663, 2)
        Me.TagPanel.Name = "pnlNewProduct3"
        Me.TagPanel.Size = New System.Drawing.Size(222, 93)
        Me.TagPanel.TabIndex = 11
        Me.TagPanel.Visible = False
        '
        'FooterPanel
        '
        Me.FooterPanel.Controls.Add(Me.SingleRadioButton)
        Me.FooterPanel.Controls.Add(Me.DoubleRadioButton)
        Me.FooterPanel.Location = New System.Drawing.Point(520, 2)
        Me.FooterPanel.Name = "pnlNewProduct2"
        Me.FooterPanel.Size = New System.Drawing.Size(143, 93)
        Me.FooterPanel.TabIndex = 12
        Me.FooterPanel.Visible = False
        '
        'SingleRadioButton
        '
        Me.SingleRadioButton.AutoSize = True
        Me.SingleRadioButton.Location = New System.Drawing.Point(8, 72)
        Me.SingleRadioButton.Name = "radUnknownResultPR"
        Me.SingleRadioButton.Size = New System.Drawing.Size(90, 17)
        Me.SingleRadioButton.TabIndex = 7
        Me.SingleRadioButton.Text = "RadioButton2"
        Me.SingleRadioButton.UseVisualStyleBackColor = True
        '
        'DoubleRadioButton
        '
        Me.DoubleRadioButton.AutoSize = True
        Me.DoubleRadioButton.Location = New System.Drawing.Point(8, 52)
        Me.DoubleRadioButton.Name = "radKnownResultPR"
        Me.DoubleRadioButton.Size = New System.Drawing.Size(90, 17)
        Me.DoubleRadioButton.TabIndex = 6
        Me.DoubleRadioButton.Text = "RadioButton1"
        Me.DoubleRadioButton.UseVisualStyleBackColor = True
        '
        'RadioPanel
        '
        Me.RadioPanel.Controls.Add(Me.GridLabel)
        Me.RadioPanel.Controls.Add(Me.FormatComboBox)
        Me.RadioPanel.Controls.Add(Me.SearchTextBox)
        Me.RadioPanel.Controls.Add(Me.PrinterComboBox)
        Me.RadioPanel.Controls.Add(Me.RadioLabel)
        Me.RadioPanel.Controls.Add(Me.HintLabel)
        Me.RadioPanel.Location = New System.Drawing.Point(663, 108)
        Me.RadioPanel.Name = "pnlNewProduct4"
        Me.RadioPanel.Size = New System.Drawing.Size(222, 93)
        Me.RadioPanel.TabIndex = 13
        Me.RadioPanel.Visible = False
        '
        'GridLabel
        '
        Me.GridLabel.AutoSize = True
        Me.GridLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridLabel.ForeColor = System.Drawing.Color.Navy
        Me.GridLabel.Location = New System.Drawing.Point(7, 45)
        Me.GridLabel.Name = "lblRepeatYesNo"
        Me.GridLabel.Size = New System.Drawing.Size(32, 12)
        Me.GridLabel.TabIndex = 11
        Me.GridLabel.Text = "Label1"
        '
        'FormatComboBox
        '
        Me.FormatComboBox.FormattingEnabled = True
        Me.FormatComboBox.Location = New System.Drawing.Point(158, 60)
        Me.FormatComboBox.Name = "cboRepeatConcPR"
        Me.FormatComboBox.Size = New System.Drawing.Size(59, 21)
        Me.FormatComboBox.TabIndex = 12
        '
        'SearchTextBox
        '
        Me.SearchTextBox.Location = New System.Drawing.Point(89, 60)
        Me.SearchTextBox.Name = "txtRepeatMaxConcPR"
        Me.SearchTextBox.Size = New System.Drawing.Size(63, 20)
        Me.SearchTextBox.TabIndex = 11
        Me.SearchTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PrinterComboBox
        '
        Me.PrinterComboBox.FormattingEnabled = True
        Me.PrinterComboBox.Location = New System.Drawing.Point(9, 60)
        Me.PrinterComboBox.Name = "cboRepeatYesNoPR"
        Me.PrinterComboBox.Size = New System.Drawing.Size(63, 21)
        Me.PrinterComboBox.TabIndex = 10
        '
        'RadioLabel
        '
        Me.RadioLabel.Location = New System.Drawing.Point(6, 17)
        Me.RadioLabel.Name = "lblRepeatPR"
        Me.RadioLabel.Size = New System.Drawing.Size(213, 28)
        Me.RadioLabel.TabIndex = 5
        Me.RadioLabel.Text = "Label1"
        '
        'HintLabel
        '
        Me.HintLabel.AutoSize = True
        Me.HintLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HintLabel.ForeColor = System.Drawing.Color.Navy
        Me.HintLabel.Location = New System.Drawing.Point(87, 45)
        Me.HintLabel.Name = "lblRepeatMaxConc"
        Me.HintLabel.Size = New System.Drawing.Size(32, 12)
        Me.HintLabel.TabIndex = 10
        Me.HintLabel.Text = "Label1"
        '
        'ToolBar
        '
        Me.ToolBar.AllowMerge = False
        Me.ToolBar.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ToolBar.BackColor = System.Drawing.SystemColors.Control
        Me.ToolBar.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolBar.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolBar.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveToolButton, Me.PrintToolButton})
        Me.ToolBar.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.ToolBar.Location = New System.Drawing.Point(893, 4)
        Me.ToolBar.Name = "tlsPlAddDelete"
        Me.ToolBar.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolBar.Size = New System.Drawing.Size(29, 86)
        Me.ToolBar.TabIndex = 125
        Me.ToolBar.Text = "ToolStrip3"
        '
        'SaveToolButton
        '
        Me.SaveToolButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SaveToolButton.Image = CType(resources.GetObject("tsbAddPR.Image"), System.Drawing.Image)
        Me.SaveToolButton.ImageTransparentColor = System.Drawing.Color.White
        Me.SaveToolButton.Name = "tsbAddPR"
        Me.SaveToolButton.Size = New System.Drawing.Size(27, 28)
        '
        'PrintToolButton
        '
        Me.PrintToolButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PrintToolButton.Enabled = False
        Me.PrintToolButton.Image = CType(resources.GetObject("tsbSavePR.Image"), System.Drawing.Image)
        Me.PrintToolButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PrintToolButton.Margin = New System.Windows.Forms.Padding(0, 23, 0, 2)
        Me.PrintToolButton.Name = "tsbSavePR"
        Me.PrintToolButton.Size = New System.Drawing.Size(27, 28)
        Me.PrintToolButton.Text = "ToolStripButton1"
        '
        'StatusStrip
        '
        Me.StatusStrip.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.StatusStrip.BackColor = System.Drawing.SystemColors.Control
        Me.StatusStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.StatusStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.StatusStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpToolButton, Me.CloseToolButton})
        Me.StatusStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.StatusStrip.Location = New System.Drawing.Point(893, 107)
        Me.StatusStrip.Name = "ToolStrip1"
        Me.StatusStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.StatusStrip.Size = New System.Drawing.Size(26, 102)
        Me.StatusStrip.TabIndex = 128
        Me.StatusStrip.Text = "ToolStrip3"
        '
        'HelpToolButton
        '
        Me.HelpToolButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HelpToolButton.Image = CType(resources.GetObject("tsbDeletePR.Image"), System.Drawing.Image)
        Me.HelpToolButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HelpToolButton.Name = "tsbDeletePR"
        Me.HelpToolButton.Size = New System.Drawing.Size(27, 28)
        Me.HelpToolButton.Text = "ToolStripButton1"
        Me.HelpToolButton.Visible = False
        '
        'CloseToolButton
        '
        Me.CloseToolButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CloseToolButton.Image = CType(resources.GetObject("tsbEditSavePR.Image"), System.Drawing.Image)
        Me.CloseToolButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CloseToolButton.Name = "tsbEditSavePR"
        Me.CloseToolButton.Size = New System.Drawing.Size(27, 28)
        Me.CloseToolButton.Text = "ToolStripButton1"
        Me.CloseToolButton.Visible = False
        '
        'PagesGrid
        '
        Me.PagesGrid.AllowUserToAddRows = False
        Me.PagesGrid.AllowUserToDeleteRows = False
        Me.PagesGrid.AllowUserToResizeColumns = False
        Me.PagesGrid.AllowUserToResizeRows = False
        Me.PagesGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.PagesGrid.Location = New System.Drawing.Point(14, 108)
        Me.PagesGrid.MultiSelect = False
        Me.PagesGrid.Name = "DGV1"
        Me.PagesGrid.RowHeadersVisible = False
        Me.PagesGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.PagesGrid.Size = New System.Drawing.Size(866, 100)
        Me.PagesGrid.TabIndex = 129
        '
        'IconList
        '
        Me.IconList.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.IconList.TransparentColor = System.Drawing.Color.Transparent
        Me.IconList.Images.SetKeyName(0, "Edit-icon-24.png")
        Me.IconList.Images.SetKeyName(1, "save-icon-32.png")
        '
        'ErrorLabel
        '
        Me.ErrorLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ErrorLabel.ForeColor = System.Drawing.Color.Red
        Me.ErrorLabel.Location = New System.Drawing.Point(879, 12)
        Me.ErrorLabel.Name = "lblArrow"
        Me.ErrorLabel.Size = New System.Drawing.Size(11, 12)
        Me.ErrorLabel.TabIndex = 136
        Me.ErrorLabel.Text = ">"
        '
        'RefreshTimer
        '
        Me.RefreshTimer.Enabled = True
        Me.RefreshTimer.Interval = 1000
        '
        'ProgressLabel
        '
        Me.ProgressLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProgressLabel.ForeColor = System.Drawing.Color.Red
        Me.ProgressLabel.Location = New System.Drawing.Point(701, 11)
        Me.ProgressLabel.Name = "lblClickHere"
        Me.ProgressLabel.Size = New System.Drawing.Size(180, 12)
        Me.ProgressLabel.TabIndex = 137
        Me.ProgressLabel.Text = "Label1"
        Me.ProgressLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ElapsedLabel
        '
        Me.ElapsedLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ElapsedLabel.Location = New System.Drawing.Point(12, 211)
        Me.ElapsedLabel.Name = "lblCustomer"
        Me.ElapsedLabel.Size = New System.Drawing.Size(278, 58)
        Me.ElapsedLabel.TabIndex = 141
        Me.ElapsedLabel.Text = "Label1"
        '
        'TotalLabel
        '
        Me.TotalLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotalLabel.Location = New System.Drawing.Point(489, 211)
        Me.TotalLabel.Name = "lblPool"
        Me.TotalLabel.Size = New System.Drawing.Size(278, 58)
        Me.TotalLabel.TabIndex = 142
        Me.TotalLabel.Text = "Label1"
        '
        'CountLabel
        '
        Me.CountLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CountLabel.Location = New System.Drawing.Point(346, 290)
        Me.CountLabel.Name = "lblVolUnit"
        Me.CountLabel.Size = New System.Drawing.Size(63, 21)
        Me.CountLabel.TabIndex = 145
        Me.CountLabel.Text = "Label1"
        '
        'CountTextBox
        '
        Me.CountTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CountTextBox.Location = New System.Drawing.Point(271, 287)
        Me.CountTextBox.Name = "txtPoolVolume"
        Me.CountTextBox.Size = New System.Drawing.Size(71, 22)
        Me.CountTextBox.TabIndex = 143
        Me.CountTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'RangeLabel
        '
        Me.RangeLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RangeLabel.Location = New System.Drawing.Point(9, 290)
        Me.RangeLabel.Name = "lblVolume"
        Me.RangeLabel.Size = New System.Drawing.Size(262, 21)
        Me.RangeLabel.TabIndex = 144
        Me.RangeLabel.Text = "Label1"
        Me.RangeLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'FromLabel
        '
        Me.FromLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FromLabel.Location = New System.Drawing.Point(2, 373)
        Me.FromLabel.Name = "lblPhosConcTested"
        Me.FromLabel.Size = New System.Drawing.Size(269, 21)
        Me.FromLabel.TabIndex = 146
        Me.FromLabel.Text = "Label1"
        Me.FromLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ToLabel
        '
        Me.ToLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToLabel.Location = New System.Drawing.Point(2, 405)
        Me.ToLabel.Name = "lblPhosConcTarget"
        Me.ToLabel.Size = New System.Drawing.Size(269, 21)
        Me.ToLabel.TabIndex = 147
        Me.ToLabel.Text = "Label1"
        Me.ToLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PreviewLabel
        '
        Me.PreviewLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PreviewLabel.Location = New System.Drawing.Point(346, 405)
        Me.PreviewLabel.Name = "lblPhosTargetUnit"
        Me.PreviewLabel.Size = New System.Drawing.Size(50, 21)
        Me.PreviewLabel.TabIndex = 149
        Me.PreviewLabel.Text = "Label1"
        '
        'PageRangeTextBox
        '
        Me.PageRangeTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PageRangeTextBox.Location = New System.Drawing.Point(271, 370)
        Me.PageRangeTextBox.Name = "txtPhosConcTested"
        Me.PageRangeTextBox.Size = New System.Drawing.Size(71, 22)
        Me.PageRangeTextBox.TabIndex = 150
        Me.PageRangeTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'MarginTextBox
        '
        Me.MarginTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MarginTextBox.Location = New System.Drawing.Point(271, 402)
        Me.MarginTextBox.Name = "txtPhosConcTarget"
        Me.MarginTextBox.Size = New System.Drawing.Size(71, 22)
        Me.MarginTextBox.TabIndex = 152
        Me.MarginTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'MarginLabel
        '
        Me.MarginLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MarginLabel.ForeColor = System.Drawing.Color.Navy
        Me.MarginLabel.Location = New System.Drawing.Point(12, 85)
        Me.MarginLabel.Name = "lblSelectPR"
        Me.MarginLabel.Size = New System.Drawing.Size(419, 21)
        Me.MarginLabel.TabIndex = 152
        Me.MarginLabel.Text = "Label1"
        '
        'HeaderTextBox
        '
        Me.HeaderTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.HeaderTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderTextBox.Location = New System.Drawing.Point(578, 273)
        Me.HeaderTextBox.Multiline = True
        Me.HeaderTextBox.Name = "txtResult"
        Me.HeaderTextBox.ReadOnly = True
        Me.HeaderTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.HeaderTextBox.Size = New System.Drawing.Size(302, 151)
        Me.HeaderTextBox.TabIndex = 153
        Me.HeaderTextBox.TabStop = False
        '
        'OrientationComboBox
        '
        Me.OrientationComboBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OrientationComboBox.FormattingEnabled = True
        Me.OrientationComboBox.Location = New System.Drawing.Point(346, 370)
        Me.OrientationComboBox.Name = "cboPhosTestedUnit"
        Me.OrientationComboBox.Size = New System.Drawing.Size(55, 24)
        Me.OrientationComboBox.TabIndex = 151
        '
        'PrintDialogBox
        '
        Me.PrintDialogBox.UseEXDialog = True
        '
        'AutoSaveTimer
        '
        Me.AutoSaveTimer.Interval = 50
        '
        'MainForm4
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(930, 446)
        Me.Controls.Add(Me.OrientationComboBox)
        Me.Controls.Add(Me.HeaderTextBox)
        Me.Controls.Add(Me.MarginLabel)
        Me.Controls.Add(Me.MarginTextBox)
        Me.Controls.Add(Me.PageRangeTextBox)
        Me.Controls.Add(Me.PreviewLabel)
        Me.Controls.Add(Me.ToLabel)
        Me.Controls.Add(Me.FromLabel)
        Me.Controls.Add(Me.CountLabel)
        Me.Controls.Add(Me.CountTextBox)
        Me.Controls.Add(Me.RangeLabel)
        Me.Controls.Add(Me.TotalLabel)
        Me.Controls.Add(Me.ElapsedLabel)
        Me.Controls.Add(Me.ProgressLabel)
        Me.Controls.Add(Me.ErrorLabel)
        Me.Controls.Add(Me.RadioPanel)
        Me.Controls.Add(Me.PagesGrid)
        Me.Controls.Add(Me.TagPanel)
        Me.Controls.Add(Me.StatusStrip)
        Me.Controls.Add(Me.ToolBar)
        Me.Controls.Add(Me.FooterPanel)
        Me.Controls.Add(Me.OptionsPanel)
        Me.Controls.Add(Me.ApplyButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmPhosphateRemoval"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "frmPhosphateRemoval"
        Me.OptionsPanel.ResumeLayout(False)
        Me.OptionsPanel.PerformLayout()
        Me.TagPanel.ResumeLayout(False)
        Me.TagPanel.PerformLayout()
        Me.FooterPanel.ResumeLayout(False)
        Me.FooterPanel.PerformLayout()
        Me.RadioPanel.ResumeLayout(False)
        Me.RadioPanel.PerformLayout()
        Me.ToolBar.ResumeLayout(False)
        Me.ToolBar.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        CType(Me.PagesGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
