<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ChlorineDosageForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ChlorineDosageForm))
        Me.IncreaseOrTargetBox = New System.Windows.Forms.TextBox
        Me.IncreaseOrTargetLabel = New System.Windows.Forms.Label
        Me.AddDeleteToolStrip = New System.Windows.Forms.ToolStrip
        Me.AddProductButton = New System.Windows.Forms.ToolStripButton
        Me.SaveProductButton = New System.Windows.Forms.ToolStripButton
        Me.NewDisinfectantPanel = New System.Windows.Forms.Panel
        Me.OtherChemNamesLabel = New System.Windows.Forms.Label
        Me.NoteLabel = New System.Windows.Forms.Label
        Me.WeightLabel = New System.Windows.Forms.Label
        Me.PhysicalAppearanceLabel = New System.Windows.Forms.Label
        Me.ConcentrationLabel = New System.Windows.Forms.Label
        Me.ChemicalNameLabel = New System.Windows.Forms.Label
        Me.DescriptionLabel = New System.Windows.Forms.Label
        Me.BrandNameLabel = New System.Windows.Forms.Label
        Me.WeightBox = New System.Windows.Forms.TextBox
        Me.PhysicalAppearanceCombo = New System.Windows.Forms.ComboBox
        Me.ConcentrationUpDown = New System.Windows.Forms.DomainUpDown
        Me.ChemicalNameCombo = New System.Windows.Forms.ComboBox
        Me.DescriptionBox = New System.Windows.Forms.TextBox
        Me.BrandNameBox = New System.Windows.Forms.TextBox
        Me.ProductGrid = New System.Windows.Forms.DataGridView
        Me.ProductToolStrip = New System.Windows.Forms.ToolStrip
        Me.DeleteProductButton = New System.Windows.Forms.ToolStripButton
        Me.EditSaveButton = New System.Windows.Forms.ToolStripButton
        Me.IncreaseOrTargetUnitLabel = New System.Windows.Forms.Label
        Me.MessageClearTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ClickHereLabel = New System.Windows.Forms.Label
        Me.ArrowLabel = New System.Windows.Forms.Label
        Me.BlinkTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ShowDosageButton = New System.Windows.Forms.Button
        Me.VolumeLabel = New System.Windows.Forms.Label
        Me.PoolVolumeBox = New System.Windows.Forms.TextBox
        Me.VolumeUnitLabel = New System.Windows.Forms.Label
        Me.CustomerLabel = New System.Windows.Forms.Label
        Me.PoolLabel = New System.Windows.Forms.Label
        Me.SelectProductLabel = New System.Windows.Forms.Label
        Me.ResultBox = New System.Windows.Forms.TextBox
        Me.InitialFreeClUnitLabel = New System.Windows.Forms.Label
        Me.InitialFreeClLabel = New System.Windows.Forms.Label
        Me.InitialFreeClBox = New System.Windows.Forms.TextBox
        Me.ChlorineGroup = New System.Windows.Forms.GroupBox
        Me.IncreaseRadio = New System.Windows.Forms.RadioButton
        Me.DifferenceRadio = New System.Windows.Forms.RadioButton
        Me.IncludeIcaCheck = New System.Windows.Forms.CheckBox
        Me.IcaConcUnitLabel = New System.Windows.Forms.Label
        Me.IncludeIcaLabel = New System.Windows.Forms.Label
        Me.IcaLevelBox = New System.Windows.Forms.TextBox
        Me.IcaPresenceLabel = New System.Windows.Forms.Label
        Me.IcaChoicePanel = New System.Windows.Forms.Panel
        Me.NoRadio = New System.Windows.Forms.RadioButton
        Me.YesRadio = New System.Windows.Forms.RadioButton
        Me.PageSetup = New System.Windows.Forms.PageSetupDialog
        Me.ReportDocument = New System.Drawing.Printing.PrintDocument
        Me.PrintOptions = New System.Windows.Forms.PrintDialog
        Me.FontChooser = New System.Windows.Forms.FontDialog
        Me.IconImages = New System.Windows.Forms.ImageList(Me.components)
        Me.ResizeTimer = New System.Windows.Forms.Timer(Me.components)
        Me.AddDeleteToolStrip.SuspendLayout()
        Me.NewDisinfectantPanel.SuspendLayout()
        CType(Me.ProductGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ProductToolStrip.SuspendLayout()
        Me.ChlorineGroup.SuspendLayout()
        Me.IcaChoicePanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'IncreaseOrTargetBox
        '
        Me.IncreaseOrTargetBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IncreaseOrTargetBox.Location = New System.Drawing.Point(258, 456)
        Me.IncreaseOrTargetBox.Name = "txtIncreaseOrTargetFreeCl"
        Me.IncreaseOrTargetBox.Size = New System.Drawing.Size(48, 22)
        Me.IncreaseOrTargetBox.TabIndex = 12
        Me.IncreaseOrTargetBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'IncreaseOrTargetLabel
        '
        Me.IncreaseOrTargetLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IncreaseOrTargetLabel.Location = New System.Drawing.Point(4, 459)
        Me.IncreaseOrTargetLabel.Name = "lblClIncreaseOrTarget"
        Me.IncreaseOrTargetLabel.Size = New System.Drawing.Size(253, 21)
        Me.IncreaseOrTargetLabel.TabIndex = 2
        Me.IncreaseOrTargetLabel.Text = "Label1"
        Me.IncreaseOrTargetLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'AddDeleteToolStrip
        '
        Me.AddDeleteToolStrip.AllowMerge = False
        Me.AddDeleteToolStrip.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.AddDeleteToolStrip.BackColor = System.Drawing.SystemColors.Control
        Me.AddDeleteToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.AddDeleteToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.AddDeleteToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.AddDeleteToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddProductButton, Me.SaveProductButton})
        Me.AddDeleteToolStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.AddDeleteToolStrip.Location = New System.Drawing.Point(929, 5)
        Me.AddDeleteToolStrip.Name = "tlsPlAddDelete"
        Me.AddDeleteToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.AddDeleteToolStrip.Size = New System.Drawing.Size(29, 85)
        Me.AddDeleteToolStrip.TabIndex = 124
        Me.AddDeleteToolStrip.Text = "ToolStrip3"
        '
        'AddProductButton
        '
        Me.AddProductButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.AddProductButton.Image = CType(resources.GetObject("tsbAddProduct.Image"), System.Drawing.Image)
        Me.AddProductButton.ImageTransparentColor = System.Drawing.Color.White
        Me.AddProductButton.Name = "tsbAddProduct"
        Me.AddProductButton.Size = New System.Drawing.Size(27, 28)
        '
        'SaveProductButton
        '
        Me.SaveProductButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SaveProductButton.Enabled = False
        Me.SaveProductButton.Image = CType(resources.GetObject("tsbSaveProduct.Image"), System.Drawing.Image)
        Me.SaveProductButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveProductButton.Margin = New System.Windows.Forms.Padding(0, 22, 0, 2)
        Me.SaveProductButton.Name = "tsbSaveProduct"
        Me.SaveProductButton.Size = New System.Drawing.Size(27, 28)
        Me.SaveProductButton.Text = "ToolStripButton1"
        '
        'NewDisinfectantPanel
        '
        Me.NewDisinfectantPanel.Controls.Add(Me.OtherChemNamesLabel)
        Me.NewDisinfectantPanel.Controls.Add(Me.NoteLabel)
        Me.NewDisinfectantPanel.Controls.Add(Me.WeightLabel)
        Me.NewDisinfectantPanel.Controls.Add(Me.PhysicalAppearanceLabel)
        Me.NewDisinfectantPanel.Controls.Add(Me.ConcentrationLabel)
        Me.NewDisinfectantPanel.Controls.Add(Me.ChemicalNameLabel)
        Me.NewDisinfectantPanel.Controls.Add(Me.DescriptionLabel)
        Me.NewDisinfectantPanel.Controls.Add(Me.BrandNameLabel)
        Me.NewDisinfectantPanel.Controls.Add(Me.WeightBox)
        Me.NewDisinfectantPanel.Controls.Add(Me.PhysicalAppearanceCombo)
        Me.NewDisinfectantPanel.Controls.Add(Me.ConcentrationUpDown)
        Me.NewDisinfectantPanel.Controls.Add(Me.ChemicalNameCombo)
        Me.NewDisinfectantPanel.Controls.Add(Me.DescriptionBox)
        Me.NewDisinfectantPanel.Controls.Add(Me.BrandNameBox)
        Me.NewDisinfectantPanel.Location = New System.Drawing.Point(4, -1)
        Me.NewDisinfectantPanel.Name = "pnlNewDisinfectant"
        Me.NewDisinfectantPanel.Size = New System.Drawing.Size(903, 107)
        Me.NewDisinfectantPanel.TabIndex = 125
        Me.NewDisinfectantPanel.Visible = False
        '
        'OtherChemNamesLabel
        '
        Me.OtherChemNamesLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OtherChemNamesLabel.ForeColor = System.Drawing.Color.Black
        Me.OtherChemNamesLabel.Location = New System.Drawing.Point(373, 4)
        Me.OtherChemNamesLabel.Name = "lblOtherChemNames"
        Me.OtherChemNamesLabel.Size = New System.Drawing.Size(260, 48)
        Me.OtherChemNamesLabel.TabIndex = 139
        '
        'NoteLabel
        '
        Me.NoteLabel.AutoSize = True
        Me.NoteLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoteLabel.ForeColor = System.Drawing.Color.Navy
        Me.NoteLabel.Location = New System.Drawing.Point(722, 93)
        Me.NoteLabel.Name = "lblNote"
        Me.NoteLabel.Size = New System.Drawing.Size(32, 12)
        Me.NoteLabel.TabIndex = 138
        Me.NoteLabel.Text = "Label1"
        '
        'WeightLabel
        '
        Me.WeightLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WeightLabel.ForeColor = System.Drawing.Color.Navy
        Me.WeightLabel.Location = New System.Drawing.Point(828, 36)
        Me.WeightLabel.Name = "lblWeight"
        Me.WeightLabel.Size = New System.Drawing.Size(62, 28)
        Me.WeightLabel.TabIndex = 137
        Me.WeightLabel.Text = "Label1"
        Me.WeightLabel.Visible = False
        '
        'PhysicalAppearanceLabel
        '
        Me.PhysicalAppearanceLabel.AutoSize = True
        Me.PhysicalAppearanceLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PhysicalAppearanceLabel.ForeColor = System.Drawing.Color.Navy
        Me.PhysicalAppearanceLabel.Location = New System.Drawing.Point(722, 50)
        Me.PhysicalAppearanceLabel.Name = "lblPhysicalAppearance"
        Me.PhysicalAppearanceLabel.Size = New System.Drawing.Size(32, 12)
        Me.PhysicalAppearanceLabel.TabIndex = 136
        Me.PhysicalAppearanceLabel.Text = "Label1"
        '
        'ConcentrationLabel
        '
        Me.ConcentrationLabel.AutoEllipsis = True
        Me.ConcentrationLabel.AutoSize = True
        Me.ConcentrationLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConcentrationLabel.ForeColor = System.Drawing.Color.Navy
        Me.ConcentrationLabel.Location = New System.Drawing.Point(644, 50)
        Me.ConcentrationLabel.Name = "lblConcentration"
        Me.ConcentrationLabel.Size = New System.Drawing.Size(32, 12)
        Me.ConcentrationLabel.TabIndex = 135
        Me.ConcentrationLabel.Text = "Label1"
        '
        'ChemicalNameLabel
        '
        Me.ChemicalNameLabel.AutoSize = True
        Me.ChemicalNameLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChemicalNameLabel.ForeColor = System.Drawing.Color.Navy
        Me.ChemicalNameLabel.Location = New System.Drawing.Point(373, 50)
        Me.ChemicalNameLabel.Name = "lblChemicalName"
        Me.ChemicalNameLabel.Size = New System.Drawing.Size(32, 12)
        Me.ChemicalNameLabel.TabIndex = 134
        Me.ChemicalNameLabel.Text = "Label1"
        '
        'DescriptionLabel
        '
        Me.DescriptionLabel.AutoSize = True
        Me.DescriptionLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DescriptionLabel.ForeColor = System.Drawing.Color.Navy
        Me.DescriptionLabel.Location = New System.Drawing.Point(191, 50)
        Me.DescriptionLabel.Name = "lblDescription"
        Me.DescriptionLabel.Size = New System.Drawing.Size(32, 12)
        Me.DescriptionLabel.TabIndex = 133
        Me.DescriptionLabel.Text = "Label1"
        '
        'BrandNameLabel
        '
        Me.BrandNameLabel.AutoSize = True
        Me.BrandNameLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BrandNameLabel.ForeColor = System.Drawing.Color.Navy
        Me.BrandNameLabel.Location = New System.Drawing.Point(9, 48)
        Me.BrandNameLabel.Name = "lblBrandName"
        Me.BrandNameLabel.Size = New System.Drawing.Size(32, 12)
        Me.BrandNameLabel.TabIndex = 132
        Me.BrandNameLabel.Text = "Label1"
        '
        'WeightBox
        '
        Me.WeightBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WeightBox.Location = New System.Drawing.Point(829, 64)
        Me.WeightBox.Name = "txtWeight"
        Me.WeightBox.Size = New System.Drawing.Size(60, 21)
        Me.WeightBox.TabIndex = 5
        Me.WeightBox.Visible = False
        '
        'PhysicalAppearanceCombo
        '
        Me.PhysicalAppearanceCombo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PhysicalAppearanceCombo.FormattingEnabled = True
        Me.PhysicalAppearanceCombo.Location = New System.Drawing.Point(724, 64)
        Me.PhysicalAppearanceCombo.Name = "cboPhysicalAppearance"
        Me.PhysicalAppearanceCombo.Size = New System.Drawing.Size(93, 23)
        Me.PhysicalAppearanceCombo.TabIndex = 4
        '
        'ConcentrationUpDown
        '
        Me.ConcentrationUpDown.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConcentrationUpDown.Location = New System.Drawing.Point(646, 65)
        Me.ConcentrationUpDown.Name = "dudConcentration"
        Me.ConcentrationUpDown.Size = New System.Drawing.Size(66, 21)
        Me.ConcentrationUpDown.TabIndex = 3
        '
        'ChemicalNameCombo
        '
        Me.ChemicalNameCombo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChemicalNameCombo.FormattingEnabled = True
        Me.ChemicalNameCombo.Location = New System.Drawing.Point(375, 64)
        Me.ChemicalNameCombo.Name = "cboChemicalName"
        Me.ChemicalNameCombo.Size = New System.Drawing.Size(259, 23)
        Me.ChemicalNameCombo.TabIndex = 2
        '
        'DescriptionBox
        '
        Me.DescriptionBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DescriptionBox.Location = New System.Drawing.Point(193, 64)
        Me.DescriptionBox.MaxLength = 50
        Me.DescriptionBox.Name = "txtDescription"
        Me.DescriptionBox.Size = New System.Drawing.Size(168, 21)
        Me.DescriptionBox.TabIndex = 1
        '
        'BrandNameBox
        '
        Me.BrandNameBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BrandNameBox.Location = New System.Drawing.Point(11, 64)
        Me.BrandNameBox.MaxLength = 50
        Me.BrandNameBox.Name = "txtBrandName"
        Me.BrandNameBox.Size = New System.Drawing.Size(168, 21)
        Me.BrandNameBox.TabIndex = 0
        '
        'ProductGrid
        '
        Me.ProductGrid.AllowUserToAddRows = False
        Me.ProductGrid.AllowUserToDeleteRows = False
        Me.ProductGrid.AllowUserToResizeColumns = False
        Me.ProductGrid.AllowUserToResizeRows = False
        Me.ProductGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ProductGrid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.ProductGrid.Location = New System.Drawing.Point(15, 120)
        Me.ProductGrid.MultiSelect = False
        Me.ProductGrid.Name = "DGV1"
        Me.ProductGrid.RowHeadersVisible = False
        Me.ProductGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ProductGrid.Size = New System.Drawing.Size(909, 117)
        Me.ProductGrid.TabIndex = 6
        Me.ProductGrid.TabStop = False
        '
        'ProductToolStrip
        '
        Me.ProductToolStrip.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ProductToolStrip.BackColor = System.Drawing.SystemColors.Control
        Me.ProductToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.ProductToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ProductToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ProductToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteProductButton, Me.EditSaveButton})
        Me.ProductToolStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.ProductToolStrip.Location = New System.Drawing.Point(929, 117)
        Me.ProductToolStrip.Name = "ToolStrip1"
        Me.ProductToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ProductToolStrip.Size = New System.Drawing.Size(26, 102)
        Me.ProductToolStrip.TabIndex = 127
        Me.ProductToolStrip.Text = "ToolStrip3"
        '
        'DeleteProductButton
        '
        Me.DeleteProductButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.DeleteProductButton.Image = CType(resources.GetObject("tsbDeleteProduct.Image"), System.Drawing.Image)
        Me.DeleteProductButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.DeleteProductButton.Name = "tsbDeleteProduct"
        Me.DeleteProductButton.Size = New System.Drawing.Size(27, 28)
        Me.DeleteProductButton.Text = "ToolStripButton1"
        Me.DeleteProductButton.Visible = False
        '
        'EditSaveButton
        '
        Me.EditSaveButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.EditSaveButton.Image = CType(resources.GetObject("tsbEditSave.Image"), System.Drawing.Image)
        Me.EditSaveButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.EditSaveButton.Name = "tsbEditSave"
        Me.EditSaveButton.Size = New System.Drawing.Size(27, 28)
        Me.EditSaveButton.Text = "ToolStripButton1"
        Me.EditSaveButton.Visible = False
        '
        'IncreaseOrTargetUnitLabel
        '
        Me.IncreaseOrTargetUnitLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IncreaseOrTargetUnitLabel.Location = New System.Drawing.Point(308, 459)
        Me.IncreaseOrTargetUnitLabel.Name = "lblIncreaseOrTargetConcUnit"
        Me.IncreaseOrTargetUnitLabel.Size = New System.Drawing.Size(53, 21)
        Me.IncreaseOrTargetUnitLabel.TabIndex = 128
        Me.IncreaseOrTargetUnitLabel.Text = "Label1"
        '
        'MessageClearTimer
        '
        Me.MessageClearTimer.Interval = 8000
        '
        'ClickHereLabel
        '
        Me.ClickHereLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClickHereLabel.ForeColor = System.Drawing.Color.Red
        Me.ClickHereLabel.Location = New System.Drawing.Point(731, 14)
        Me.ClickHereLabel.Name = "lblClickHere"
        Me.ClickHereLabel.Size = New System.Drawing.Size(180, 12)
        Me.ClickHereLabel.TabIndex = 134
        Me.ClickHereLabel.Text = "Label1"
        Me.ClickHereLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ArrowLabel
        '
        Me.ArrowLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ArrowLabel.ForeColor = System.Drawing.Color.Red
        Me.ArrowLabel.Location = New System.Drawing.Point(908, 15)
        Me.ArrowLabel.Name = "lblArrow"
        Me.ArrowLabel.Size = New System.Drawing.Size(11, 12)
        Me.ArrowLabel.TabIndex = 135
        Me.ArrowLabel.Text = ">"
        '
        'BlinkTimer
        '
        Me.BlinkTimer.Enabled = True
        Me.BlinkTimer.Interval = 1000
        '
        'ShowDosageButton
        '
        Me.ShowDosageButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShowDosageButton.Location = New System.Drawing.Point(398, 392)
        Me.ShowDosageButton.Name = "btnShowDosage"
        Me.ShowDosageButton.Size = New System.Drawing.Size(192, 28)
        Me.ShowDosageButton.TabIndex = 16
        Me.ShowDosageButton.Text = "Button1"
        Me.ShowDosageButton.UseVisualStyleBackColor = True
        '
        'VolumeLabel
        '
        Me.VolumeLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VolumeLabel.Location = New System.Drawing.Point(0, 330)
        Me.VolumeLabel.Name = "lblVolume"
        Me.VolumeLabel.Size = New System.Drawing.Size(234, 21)
        Me.VolumeLabel.TabIndex = 137
        Me.VolumeLabel.Text = "Label1"
        Me.VolumeLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PoolVolumeBox
        '
        Me.PoolVolumeBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PoolVolumeBox.Location = New System.Drawing.Point(235, 327)
        Me.PoolVolumeBox.Name = "txtPoolVolume"
        Me.PoolVolumeBox.Size = New System.Drawing.Size(71, 22)
        Me.PoolVolumeBox.TabIndex = 7
        Me.PoolVolumeBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'VolumeUnitLabel
        '
        Me.VolumeUnitLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VolumeUnitLabel.Location = New System.Drawing.Point(308, 330)
        Me.VolumeUnitLabel.Name = "lblVolUnit"
        Me.VolumeUnitLabel.Size = New System.Drawing.Size(90, 21)
        Me.VolumeUnitLabel.TabIndex = 139
        Me.VolumeUnitLabel.Text = "Label1"
        '
        'CustomerLabel
        '
        Me.CustomerLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CustomerLabel.Location = New System.Drawing.Point(13, 241)
        Me.CustomerLabel.Name = "lblCustomer"
        Me.CustomerLabel.Size = New System.Drawing.Size(278, 58)
        Me.CustomerLabel.TabIndex = 140
        Me.CustomerLabel.Text = "Label1"
        '
        'PoolLabel
        '
        Me.PoolLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PoolLabel.Location = New System.Drawing.Point(610, 241)
        Me.PoolLabel.Name = "lblPool"
        Me.PoolLabel.Size = New System.Drawing.Size(278, 58)
        Me.PoolLabel.TabIndex = 141
        Me.PoolLabel.Text = "Label1"
        '
        'SelectProductLabel
        '
        Me.SelectProductLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SelectProductLabel.ForeColor = System.Drawing.Color.Navy
        Me.SelectProductLabel.Location = New System.Drawing.Point(12, 96)
        Me.SelectProductLabel.Name = "lblSelectProduct"
        Me.SelectProductLabel.Size = New System.Drawing.Size(419, 21)
        Me.SelectProductLabel.TabIndex = 142
        Me.SelectProductLabel.Text = "Label1"
        '
        'ResultBox
        '
        Me.ResultBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ResultBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResultBox.Location = New System.Drawing.Point(613, 334)
        Me.ResultBox.Multiline = True
        Me.ResultBox.Name = "txtResult"
        Me.ResultBox.ReadOnly = True
        Me.ResultBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ResultBox.Size = New System.Drawing.Size(311, 145)
        Me.ResultBox.TabIndex = 143
        Me.ResultBox.TabStop = False
        '
        'InitialFreeClUnitLabel
        '
        Me.InitialFreeClUnitLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InitialFreeClUnitLabel.Location = New System.Drawing.Point(308, 428)
        Me.InitialFreeClUnitLabel.Name = "lblInitialFreeClConcUnit"
        Me.InitialFreeClUnitLabel.Size = New System.Drawing.Size(53, 21)
        Me.InitialFreeClUnitLabel.TabIndex = 146
        Me.InitialFreeClUnitLabel.Text = "Label1"
        Me.InitialFreeClUnitLabel.Visible = False
        '
        'InitialFreeClLabel
        '
        Me.InitialFreeClLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InitialFreeClLabel.Location = New System.Drawing.Point(4, 428)
        Me.InitialFreeClLabel.Name = "lblInitialFreeCl"
        Me.InitialFreeClLabel.Size = New System.Drawing.Size(253, 21)
        Me.InitialFreeClLabel.TabIndex = 145
        Me.InitialFreeClLabel.Text = "Label1"
        Me.InitialFreeClLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.InitialFreeClLabel.Visible = False
        '
        'InitialFreeClBox
        '
        Me.InitialFreeClBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InitialFreeClBox.Location = New System.Drawing.Point(258, 425)
        Me.InitialFreeClBox.Name = "txtInitialFreeCl"
        Me.InitialFreeClBox.Size = New System.Drawing.Size(48, 22)
        Me.InitialFreeClBox.TabIndex = 11
        Me.InitialFreeClBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.InitialFreeClBox.Visible = False
        '
        'ChlorineGroup
        '
        Me.ChlorineGroup.Controls.Add(Me.IncreaseRadio)
        Me.ChlorineGroup.Controls.Add(Me.DifferenceRadio)
        Me.ChlorineGroup.ForeColor = System.Drawing.Color.Navy
        Me.ChlorineGroup.Location = New System.Drawing.Point(25, 355)
        Me.ChlorineGroup.Name = "grpChlorine"
        Me.ChlorineGroup.Size = New System.Drawing.Size(351, 60)
        Me.ChlorineGroup.TabIndex = 8
        Me.ChlorineGroup.TabStop = False
        Me.ChlorineGroup.Text = "GroupBox1"
        '
        'IncreaseRadio
        '
        Me.IncreaseRadio.AutoSize = True
        Me.IncreaseRadio.ForeColor = System.Drawing.Color.Black
        Me.IncreaseRadio.Location = New System.Drawing.Point(11, 36)
        Me.IncreaseRadio.Name = "radClIncrease"
        Me.IncreaseRadio.Size = New System.Drawing.Size(90, 17)
        Me.IncreaseRadio.TabIndex = 10
        Me.IncreaseRadio.Text = "RadioButton2"
        Me.IncreaseRadio.UseVisualStyleBackColor = True
        '
        'DifferenceRadio
        '
        Me.DifferenceRadio.AutoSize = True
        Me.DifferenceRadio.ForeColor = System.Drawing.Color.Black
        Me.DifferenceRadio.Location = New System.Drawing.Point(11, 17)
        Me.DifferenceRadio.Name = "radClDifference"
        Me.DifferenceRadio.Size = New System.Drawing.Size(90, 17)
        Me.DifferenceRadio.TabIndex = 9
        Me.DifferenceRadio.Text = "RadioButton1"
        Me.DifferenceRadio.UseVisualStyleBackColor = True
        '
        'IncludeIcaCheck
        '
        Me.IncludeIcaCheck.AutoSize = True
        Me.IncludeIcaCheck.Location = New System.Drawing.Point(613, 276)
        Me.IncludeIcaCheck.Name = "chkICAincluded"
        Me.IncludeIcaCheck.Size = New System.Drawing.Size(81, 17)
        Me.IncludeIcaCheck.TabIndex = 149
        Me.IncludeIcaCheck.TabStop = False
        Me.IncludeIcaCheck.Text = "CheckBox1"
        Me.IncludeIcaCheck.UseVisualStyleBackColor = True
        Me.IncludeIcaCheck.Visible = False
        '
        'IcaConcUnitLabel
        '
        Me.IcaConcUnitLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IcaConcUnitLabel.Location = New System.Drawing.Point(873, 300)
        Me.IcaConcUnitLabel.Name = "lblICAConcUnit"
        Me.IcaConcUnitLabel.Size = New System.Drawing.Size(60, 21)
        Me.IcaConcUnitLabel.TabIndex = 152
        Me.IcaConcUnitLabel.Text = "Label1"
        Me.IcaConcUnitLabel.Visible = False
        '
        'IncludeIcaLabel
        '
        Me.IncludeIcaLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IncludeIcaLabel.Location = New System.Drawing.Point(594, 300)
        Me.IncludeIcaLabel.Name = "lblIncludeICA"
        Me.IncludeIcaLabel.Size = New System.Drawing.Size(224, 21)
        Me.IncludeIcaLabel.TabIndex = 151
        Me.IncludeIcaLabel.Text = "Label1"
        Me.IncludeIcaLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.IncludeIcaLabel.Visible = False
        '
        'IcaLevelBox
        '
        Me.IcaLevelBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IcaLevelBox.Location = New System.Drawing.Point(821, 297)
        Me.IcaLevelBox.Name = "txtICAlevel"
        Me.IcaLevelBox.Size = New System.Drawing.Size(49, 22)
        Me.IcaLevelBox.TabIndex = 150
        Me.IcaLevelBox.TabStop = False
        Me.IcaLevelBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.IcaLevelBox.Visible = False
        '
        'IcaPresenceLabel
        '
        Me.IcaPresenceLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IcaPresenceLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.IcaPresenceLabel.Location = New System.Drawing.Point(387, 245)
        Me.IcaPresenceLabel.Name = "lblICA_PresenceQuestion"
        Me.IcaPresenceLabel.Size = New System.Drawing.Size(215, 54)
        Me.IcaPresenceLabel.TabIndex = 153
        Me.IcaPresenceLabel.Text = "Label1"
        '
        'IcaChoicePanel
        '
        Me.IcaChoicePanel.Controls.Add(Me.NoRadio)
        Me.IcaChoicePanel.Controls.Add(Me.YesRadio)
        Me.IcaChoicePanel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IcaChoicePanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.IcaChoicePanel.Location = New System.Drawing.Point(401, 304)
        Me.IcaChoicePanel.Name = "Panel1"
        Me.IcaChoicePanel.Size = New System.Drawing.Size(187, 23)
        Me.IcaChoicePanel.TabIndex = 13
        Me.IcaChoicePanel.TabStop = True
        '
        'NoRadio
        '
        Me.NoRadio.AutoSize = True
        Me.NoRadio.Location = New System.Drawing.Point(108, 3)
        Me.NoRadio.Name = "radNo"
        Me.NoRadio.Size = New System.Drawing.Size(35, 19)
        Me.NoRadio.TabIndex = 15
        Me.NoRadio.Text = "N"
        Me.NoRadio.UseVisualStyleBackColor = True
        '
        'YesRadio
        '
        Me.YesRadio.AutoSize = True
        Me.YesRadio.Location = New System.Drawing.Point(17, 3)
        Me.YesRadio.Name = "radYes"
        Me.YesRadio.Size = New System.Drawing.Size(33, 19)
        Me.YesRadio.TabIndex = 14
        Me.YesRadio.Text = "Y"
        Me.YesRadio.UseVisualStyleBackColor = True
        '
        'PrintOptions
        '
        Me.PrintOptions.UseEXDialog = True
        '
        'IconImages
        '
        Me.IconImages.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.IconImages.TransparentColor = System.Drawing.Color.Transparent
        Me.IconImages.Images.SetKeyName(0, "Edit-icon-24.png")
        Me.IconImages.Images.SetKeyName(1, "save-icon-32.png")
        '
        'ResizeTimer
        '
        Me.ResizeTimer.Interval = 50
        '
        'ChlorineDosageForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(966, 493)
        Me.Controls.Add(Me.IcaChoicePanel)
        Me.Controls.Add(Me.IcaPresenceLabel)
        Me.Controls.Add(Me.IcaConcUnitLabel)
        Me.Controls.Add(Me.IncludeIcaLabel)
        Me.Controls.Add(Me.IcaLevelBox)
        Me.Controls.Add(Me.IncludeIcaCheck)
        Me.Controls.Add(Me.ChlorineGroup)
        Me.Controls.Add(Me.InitialFreeClUnitLabel)
        Me.Controls.Add(Me.InitialFreeClLabel)
        Me.Controls.Add(Me.InitialFreeClBox)
        Me.Controls.Add(Me.ResultBox)
        Me.Controls.Add(Me.SelectProductLabel)
        Me.Controls.Add(Me.PoolLabel)
        Me.Controls.Add(Me.CustomerLabel)
        Me.Controls.Add(Me.VolumeUnitLabel)
        Me.Controls.Add(Me.PoolVolumeBox)
        Me.Controls.Add(Me.VolumeLabel)
        Me.Controls.Add(Me.ShowDosageButton)
        Me.Controls.Add(Me.ArrowLabel)
        Me.Controls.Add(Me.ClickHereLabel)
        Me.Controls.Add(Me.IncreaseOrTargetUnitLabel)
        Me.Controls.Add(Me.ProductToolStrip)
        Me.Controls.Add(Me.ProductGrid)
        Me.Controls.Add(Me.NewDisinfectantPanel)
        Me.Controls.Add(Me.AddDeleteToolStrip)
        Me.Controls.Add(Me.IncreaseOrTargetLabel)
        Me.Controls.Add(Me.IncreaseOrTargetBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmChlorineDosage"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "frmChlorineDosage"
        Me.AddDeleteToolStrip.ResumeLayout(False)
        Me.AddDeleteToolStrip.PerformLayout()
        Me.NewDisinfectantPanel.ResumeLayout(False)
        Me.NewDisinfectantPanel.PerformLayout()
        CType(Me.ProductGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ProductToolStrip.ResumeLayout(False)
        Me.ProductToolStrip.PerformLayout()
        Me.ChlorineGroup.ResumeLayout(False)
        Me.ChlorineGroup.PerformLayout()
        Me.IcaChoicePanel.ResumeLayout(False)
        Me.IcaChoicePanel.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents IncreaseOrTargetBox As System.Windows.Forms.TextBox
    Friend WithEvents IncreaseOrTargetLabel As System.Windows.Forms.Label
    Friend WithEvents AddDeleteToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents AddProductButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents NewDisinfectantPanel As System.Windows.Forms.Panel
    Friend WithEvents DescriptionBox As System.Windows.Forms.TextBox
    Friend WithEvents BrandNameBox As System.Windows.Forms.TextBox
    Friend WithEvents ChemicalNameCombo As System.Windows.Forms.ComboBox
    Friend WithEvents ConcentrationUpDown As System.Windows.Forms.DomainUpDown
    Friend WithEvents PhysicalAppearanceCombo As System.Windows.Forms.ComboBox
    Friend WithEvents WeightBox As System.Windows.Forms.TextBox
    Friend WithEvents WeightLabel As System.Windows.Forms.Label
    Friend WithEvents PhysicalAppearanceLabel As System.Windows.Forms.Label
    Friend WithEvents ConcentrationLabel As System.Windows.Forms.Label
    Friend WithEvents ChemicalNameLabel As System.Windows.Forms.Label
    Friend WithEvents DescriptionLabel As System.Windows.Forms.Label
    Friend WithEvents BrandNameLabel As System.Windows.Forms.Label
    Friend WithEvents NoteLabel As System.Windows.Forms.Label
    Friend WithEvents ProductGrid As System.Windows.Forms.DataGridView
    Friend WithEvents SaveProductButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ProductToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents DeleteProductButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents IncreaseOrTargetUnitLabel As System.Windows.Forms.Label
    Friend WithEvents OtherChemNamesLabel As System.Windows.Forms.Label
    Friend WithEvents MessageClearTimer As System.Windows.Forms.Timer
    Friend WithEvents ClickHereLabel As System.Windows.Forms.Label
    Friend WithEvents ArrowLabel As System.Windows.Forms.Label
    Friend WithEvents BlinkTimer As System.Windows.Forms.Timer
    Friend WithEvents ShowDosageButton As System.Windows.Forms.Button
    Friend WithEvents VolumeLabel As System.Windows.Forms.Label
    Friend WithEvents PoolVolumeBox As System.Windows.Forms.TextBox
    Friend WithEvents VolumeUnitLabel As System.Windows.Forms.Label
    Friend WithEvents CustomerLabel As System.Windows.Forms.Label
    Friend WithEvents PoolLabel As System.Windows.Forms.Label
    Friend WithEvents SelectProductLabel As System.Windows.Forms.Label
    Friend WithEvents ResultBox As System.Windows.Forms.TextBox
    Friend WithEvents InitialFreeClUnitLabel As System.Windows.Forms.Label
    Friend WithEvents InitialFreeClLabel As System.Windows.Forms.Label
    Friend WithEvents InitialFreeClBox As System.Windows.Forms.TextBox
    Friend WithEvents ChlorineGroup As System.Windows.Forms.GroupBox
    Friend WithEvents IncreaseRadio As System.Windows.Forms.RadioButton
    Friend WithEvents DifferenceRadio As System.Windows.Forms.RadioButton
    Friend WithEvents IncludeIcaCheck As System.Windows.Forms.CheckBox
    Friend WithEvents IcaConcUnitLabel As System.Windows.Forms.Label
    Friend WithEvents IncludeIcaLabel As System.Windows.Forms.Label
    Friend WithEvents IcaLevelBox As System.Windows.Forms.TextBox
    Friend WithEvents IcaPresenceLabel As System.Windows.Forms.Label
    Friend WithEvents IcaChoicePanel As System.Windows.Forms.Panel
    Friend WithEvents NoRadio As System.Windows.Forms.RadioButton
    Friend WithEvents YesRadio As System.Windows.Forms.RadioButton
    Friend WithEvents PageSetup As System.Windows.Forms.PageSetupDialog
    Friend WithEvents ReportDocument As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintOptions As System.Windows.Forms.PrintDialog
    Friend WithEvents FontChooser As System.Windows.Forms.FontDialog
    Friend WithEvents EditSaveButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents IconImages As System.Windows.Forms.ImageList
    Friend WithEvents ResizeTimer As System.Windows.Forms.Timer
End Class
