<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SaltChlorinationForm
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SaltChlorinationForm))
        Me.Grid = New System.Windows.Forms.DataGridView
        Me.tsbAdd = New System.Windows.Forms.ToolStripButton
        Me.tsbRemove = New System.Windows.Forms.ToolStripButton
        Me.tsbEdit = New System.Windows.Forms.ToolStripButton
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.tsbSave = New System.Windows.Forms.ToolStripButton
        Me.tsSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.btnDisplay = New System.Windows.Forms.Button
        Me.lblSaveStatus = New System.Windows.Forms.Label
        Me.TimSaveStatus = New System.Windows.Forms.Timer(Me.components)
        Me.lblCustomer = New System.Windows.Forms.Label
        Me.lblPool = New System.Windows.Forms.Label
        Me.lblVolUnit = New System.Windows.Forms.Label
        Me.txtPoolVolume = New System.Windows.Forms.TextBox
        Me.lblVolume = New System.Windows.Forms.Label
        Me.lblSelectionInfo = New System.Windows.Forms.Label
        Me.lblSelectDevice = New System.Windows.Forms.Label
        Me.lblSaltConcUnit = New System.Windows.Forms.Label
        Me.txtSaltConc = New System.Windows.Forms.TextBox
        Me.lblSaltConc = New System.Windows.Forms.Label
        Me.txtDosage = New System.Windows.Forms.TextBox
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog
        Me.FontDialog1 = New System.Windows.Forms.FontDialog
        Me.lblSaltConcUnit2 = New System.Windows.Forms.Label
        Me.txtSaltConcNeeded = New System.Windows.Forms.TextBox
        Me.lblSaltConcNeeded = New System.Windows.Forms.Label
        Me.grpMethod = New System.Windows.Forms.GroupBox
        Me.radEnterSaltNeeded = New System.Windows.Forms.RadioButton
        Me.radSelectFromTable = New System.Windows.Forms.RadioButton
        Me.lblClickHere = New System.Windows.Forms.Label
        Me.picClickHereArrow = New System.Windows.Forms.PictureBox
        Me.timAttention = New System.Windows.Forms.Timer(Me.components)
        Me.TimResize = New System.Windows.Forms.Timer(Me.components)
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.grpMethod.SuspendLayout()
        CType(Me.picClickHereArrow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Grid
        '
        Me.Grid.AllowUserToAddRows = False
        Me.Grid.AllowUserToDeleteRows = False
        Me.Grid.AllowUserToResizeColumns = False
        Me.Grid.AllowUserToResizeRows = False
        Me.Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Grid.DefaultCellStyle = DataGridViewCellStyle1
        Me.Grid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.Grid.Location = New System.Drawing.Point(5, 49)
        Me.Grid.MultiSelect = False
        Me.Grid.Name = "DGV1"
        Me.Grid.RowHeadersVisible = False
        Me.Grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Grid.Size = New System.Drawing.Size(735, 162)
        Me.Grid.TabIndex = 0
        '
        'tsbAdd
        '
        Me.tsbAdd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbAdd.Image = CType(resources.GetObject("tsbAdd.Image"), System.Drawing.Image)
        Me.tsbAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAdd.Name = "tsbAdd"
        Me.tsbAdd.Size = New System.Drawing.Size(27, 28)
        Me.tsbAdd.Text = "ToolStripButton1"
        '
        'tsbRemove
        '
        Me.tsbRemove.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbRemove.Image = CType(resources.GetObject("tsbRemove.Image"), System.Drawing.Image)
        Me.tsbRemove.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRemove.Margin = New System.Windows.Forms.Padding(0, 10, 0, 2)
        Me.tsbRemove.Name = "tsbRemove"
        Me.tsbRemove.Size = New System.Drawing.Size(27, 28)
        Me.tsbRemove.Text = "ToolStripButton1"
        Me.tsbRemove.Visible = False
        '
        'tsbEdit
        '
        Me.tsbEdit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbEdit.Image = CType(resources.GetObject("tsbEdit.Image"), System.Drawing.Image)
        Me.tsbEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbEdit.Name = "tsbEdit"
        Me.tsbEdit.Size = New System.Drawing.Size(27, 28)
        Me.tsbEdit.Text = "ToolStripButton1"
        Me.tsbEdit.Visible = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAdd, Me.tsbSave, Me.tsSeparator, Me.tsbRemove, Me.tsbEdit})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.ToolStrip1.Location = New System.Drawing.Point(745, 44)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(29, 33)
        Me.ToolStrip1.TabIndex = 128
        Me.ToolStrip1.Text = "ToolStrip3"
        '
        'tsbSave
        '
        Me.tsbSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSave.Image = CType(resources.GetObject("tsbSave.Image"), System.Drawing.Image)
        Me.tsbSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSave.Name = "tsbSave"
        Me.tsbSave.Size = New System.Drawing.Size(27, 28)
        Me.tsbSave.Text = "ToolStripButton2"
        Me.tsbSave.Visible = False
        '
        'tsSeparator
        '
        Me.tsSeparator.Margin = New System.Windows.Forms.Padding(0, 10, 0, 0)
        Me.tsSeparator.Name = "tsSeparator"
        Me.tsSeparator.Size = New System.Drawing.Size(27, 6)
        Me.tsSeparator.Visible = False
        '
        'btnDisplay
        '
        Me.btnDisplay.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDisplay.Location = New System.Drawing.Point(190, 461)
        Me.btnDisplay.Name = "btnDisplay"
        Me.btnDisplay.Size = New System.Drawing.Size(164, 27)
        Me.btnDisplay.TabIndex = 129
        Me.btnDisplay.Text = "Button1"
        Me.btnDisplay.UseVisualStyleBackColor = True
        '
        'lblSaveStatus
        '
        Me.lblSaveStatus.AutoSize = True
        Me.lblSaveStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSaveStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSaveStatus.Location = New System.Drawing.Point(662, 3)
        Me.lblSaveStatus.Name = "lblSaveStatus"
        Me.lblSaveStatus.Size = New System.Drawing.Size(45, 13)
        Me.lblSaveStatus.TabIndex = 130
        Me.lblSaveStatus.Text = "Label1"
        Me.lblSaveStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblSaveStatus.Visible = False
        '
        'TimSaveStatus
        '
        Me.TimSaveStatus.Interval = 1500
        '
        'lblCustomer
        '
        Me.lblCustomer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCustomer.Location = New System.Drawing.Point(2, 216)
        Me.lblCustomer.Name = "lblCustomer"
        Me.lblCustomer.Size = New System.Drawing.Size(278, 58)
        Me.lblCustomer.TabIndex = 141
        Me.lblCustomer.Text = "Label1"
        '
        'lblPool
        '
        Me.lblPool.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPool.Location = New System.Drawing.Point(460, 216)
        Me.lblPool.Name = "lblPool"
        Me.lblPool.Size = New System.Drawing.Size(278, 58)
        Me.lblPool.TabIndex = 142
        Me.lblPool.Text = "Label1"
        '
        'lblVolUnit
        '
        Me.lblVolUnit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVolUnit.Location = New System.Drawing.Point(310, 349)
        Me.lblVolUnit.Name = "lblVolUnit"
        Me.lblVolUnit.Size = New System.Drawing.Size(64, 21)
        Me.lblVolUnit.TabIndex = 145
        Me.lblVolUnit.Text = "Label1"
        '
        'txtPoolVolume
        '
        Me.txtPoolVolume.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPoolVolume.Location = New System.Drawing.Point(237, 347)
        Me.txtPoolVolume.Name = "txtPoolVolume"
        Me.txtPoolVolume.Size = New System.Drawing.Size(71, 22)
        Me.txtPoolVolume.TabIndex = 143
        Me.txtPoolVolume.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblVolume
        '
        Me.lblVolume.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVolume.Location = New System.Drawing.Point(2, 350)
        Me.lblVolume.Name = "lblVolume"
        Me.lblVolume.Size = New System.Drawing.Size(235, 21)
        Me.lblVolume.TabIndex = 144
        Me.lblVolume.Text = "Label1"
        Me.lblVolume.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblSelectionInfo
        '
        Me.lblSelectionInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelectionInfo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSelectionInfo.Location = New System.Drawing.Point(376, 277)
        Me.lblSelectionInfo.Name = "lblSelectionInfo"
        Me.lblSelectionInfo.Size = New System.Drawing.Size(399, 41)
        Me.lblSelectionInfo.TabIndex = 146
        Me.lblSelectionInfo.Text = "Label1"
        '
        'lblSelectDevice
        '
        Me.lblSelectDevice.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelectDevice.ForeColor = System.Drawing.Color.Navy
        Me.lblSelectDevice.Location = New System.Drawing.Point(12, 25)
        Me.lblSelectDevice.Name = "lblSelectDevice"
        Me.lblSelectDevice.Size = New System.Drawing.Size(633, 21)
        Me.lblSelectDevice.TabIndex = 148
        Me.lblSelectDevice.Text = "Label1"
        '
        'lblSaltConcUnit
        '
        Me.lblSaltConcUnit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSaltConcUnit.Location = New System.Drawing.Point(310, 390)
        Me.lblSaltConcUnit.Name = "lblSaltConcUnit"
        Me.lblSaltConcUnit.Size = New System.Drawing.Size(64, 21)
        Me.lblSaltConcUnit.TabIndex = 151
        Me.lblSaltConcUnit.Text = "Label1"
        '
        'txtSaltConc
        '
        Me.txtSaltConc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSaltConc.Location = New System.Drawing.Point(237, 388)
        Me.txtSaltConc.Name = "txtSaltConc"
        Me.txtSaltConc.Size = New System.Drawing.Size(71, 22)
        Me.txtSaltConc.TabIndex = 149
        Me.txtSaltConc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSaltConc
        '
        Me.lblSaltConc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSaltConc.Location = New System.Drawing.Point(2, 391)
        Me.lblSaltConc.Name = "lblSaltConc"
        Me.lblSaltConc.Size = New System.Drawing.Size(235, 21)
        Me.lblSaltConc.TabIndex = 150
        Me.lblSaltConc.Text = "Label1"
        Me.lblSaltConc.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtDosage
        '
        Me.txtDosage.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDosage.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDosage.Location = New System.Drawing.Point(380, 320)
        Me.txtDosage.Multiline = True
        Me.txtDosage.Name = "txtDosage"
        Me.txtDosage.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDosage.Size = New System.Drawing.Size(394, 185)
        Me.txtDosage.TabIndex = 152
        '
        'PrintDocument1
        '
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'PageSetupDialog1
        '
        '
        'FontDialog1
        '
        '
        'lblSaltConcUnit2
        '
        Me.lblSaltConcUnit2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSaltConcUnit2.Location = New System.Drawing.Point(310, 430)
        Me.lblSaltConcUnit2.Name = "lblSaltConcUnit2"
        Me.lblSaltConcUnit2.Size = New System.Drawing.Size(64, 21)
        Me.lblSaltConcUnit2.TabIndex = 155
        Me.lblSaltConcUnit2.Text = "Label1"
        '
        'txtSaltConcNeeded
        '
        Me.txtSaltConcNeeded.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSaltConcNeeded.Location = New System.Drawing.Point(237, 428)
        Me.txtSaltConcNeeded.Name = "txtSaltConcNeeded"
        Me.txtSaltConcNeeded.Size = New System.Drawing.Size(71, 22)
        Me.txtSaltConcNeeded.TabIndex = 153
        Me.txtSaltConcNeeded.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSaltConcNeeded
        '
        Me.lblSaltConcNeeded.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSaltConcNeeded.Location = New System.Drawing.Point(2, 431)
        Me.lblSaltConcNeeded.Name = "lblSaltConcNeeded"
        Me.lblSaltConcNeeded.Size = New System.Drawing.Size(235, 21)
        Me.lblSaltConcNeeded.TabIndex = 154
        Me.lblSaltConcNeeded.Text = "Label1"
        Me.lblSaltConcNeeded.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'grpMethod
        '
        Me.grpMethod.Controls.Add(Me.radEnterSaltNeeded)
        Me.grpMethod.Controls.Add(Me.radSelectFromTable)
        Me.grpMethod.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpMethod.Location = New System.Drawing.Point(5, 276)
        Me.grpMethod.Name = "grpMethod"
        Me.grpMethod.Size = New System.Drawing.Size(349, 58)
        Me.grpMethod.TabIndex = 156
        Me.grpMethod.TabStop = False
        Me.grpMethod.Text = "GroupBox1"
        '
        'radEnterSaltNeeded
        '
        Me.radEnterSaltNeeded.AutoSize = True
        Me.radEnterSaltNeeded.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radEnterSaltNeeded.Location = New System.Drawing.Point(11, 35)
        Me.radEnterSaltNeeded.Name = "radEnterSaltNeeded"
        Me.radEnterSaltNeeded.Size = New System.Drawing.Size(90, 17)
        Me.radEnterSaltNeeded.TabIndex = 1
        Me.radEnterSaltNeeded.TabStop = True
        Me.radEnterSaltNeeded.Text = "RadioButton2"
        Me.radEnterSaltNeeded.UseVisualStyleBackColor = True
        '
        'radSelectFromTable
        '
        Me.radSelectFromTable.AutoSize = True
        Me.radSelectFromTable.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSelectFromTable.Location = New System.Drawing.Point(11, 15)
        Me.radSelectFromTable.Name = "radSelectFromTable"
        Me.radSelectFromTable.Size = New System.Drawing.Size(90, 17)
        Me.radSelectFromTable.TabIndex = 0
        Me.radSelectFromTable.TabStop = True
        Me.radSelectFromTable.Text = "RadioButton1"
        Me.radSelectFromTable.UseVisualStyleBackColor = True
        '
        'lblClickHere
        '
        Me.lblClickHere.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClickHere.ForeColor = System.Drawing.Color.Red
        Me.lblClickHere.Location = New System.Drawing.Point(576, 19)
        Me.lblClickHere.Name = "lblClickHere"
        Me.lblClickHere.Size = New System.Drawing.Size(180, 12)
        Me.lblClickHere.TabIndex = 157
        Me.lblClickHere.Text = "Label1"
        Me.lblClickHere.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'picClickHereArrow
        '
        Me.picClickHereArrow.Image = CType(resources.GetObject("picClickHereArrow.Image"), System.Drawing.Image)
        Me.picClickHereArrow.Location = New System.Drawing.Point(750, 28)
        Me.picClickHereArrow.Name = "picClickHereArrow"
        Me.picClickHereArrow.Size = New System.Drawing.Size(15, 16)
        Me.picClickHereArrow.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picClickHereArrow.TabIndex = 158
        Me.picClickHereArrow.TabStop = False
        '
        'timAttention
        '
        Me.timAttention.Enabled = True
        Me.timAttention.Interval = 1000
        '
        'TimResize
        '
        Me.TimResize.Interval = 50
        '
        'SaltChlorinationForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(782, 520)
        Me.Controls.Add(Me.lblClickHere)
        Me.Controls.Add(Me.grpMethod)
        Me.Controls.Add(Me.lblSaltConcUnit2)
        Me.Controls.Add(Me.txtSaltConcNeeded)
        Me.Controls.Add(Me.lblSaltConcNeeded)
        Me.Controls.Add(Me.txtDosage)
        Me.Controls.Add(Me.lblSaltConcUnit)
        Me.Controls.Add(Me.txtSaltConc)
        Me.Controls.Add(Me.lblSaltConc)
        Me.Controls.Add(Me.lblSelectDevice)
        Me.Controls.Add(Me.lblSelectionInfo)
        Me.Controls.Add(Me.lblVolUnit)
        Me.Controls.Add(Me.txtPoolVolume)
        Me.Controls.Add(Me.lblVolume)
        Me.Controls.Add(Me.lblPool)
        Me.Controls.Add(Me.lblCustomer)
        Me.Controls.Add(Me.lblSaveStatus)
        Me.Controls.Add(Me.btnDisplay)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Grid)
        Me.Controls.Add(Me.picClickHereArrow)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmSaltChlorination"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "frmSaltChlorination"
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.grpMethod.ResumeLayout(False)
        Me.grpMethod.PerformLayout()
        CType(Me.picClickHereArrow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Grid As System.Windows.Forms.DataGridView
    Friend WithEvents tsbAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbRemove As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnDisplay As System.Windows.Forms.Button
    Friend WithEvents lblSaveStatus As System.Windows.Forms.Label
    Friend WithEvents TimSaveStatus As System.Windows.Forms.Timer
    Friend WithEvents lblCustomer As System.Windows.Forms.Label
    Friend WithEvents lblPool As System.Windows.Forms.Label
    Friend WithEvents lblVolUnit As System.Windows.Forms.Label
    Friend WithEvents txtPoolVolume As System.Windows.Forms.TextBox
    Friend WithEvents lblVolume As System.Windows.Forms.Label
    Friend WithEvents lblSelectionInfo As System.Windows.Forms.Label
    Friend WithEvents lblSelectDevice As System.Windows.Forms.Label
    Friend WithEvents lblSaltConcUnit As System.Windows.Forms.Label
    Friend WithEvents txtSaltConc As System.Windows.Forms.TextBox
    Friend WithEvents lblSaltConc As System.Windows.Forms.Label
    Friend WithEvents txtDosage As System.Windows.Forms.TextBox
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents lblSaltConcUnit2 As System.Windows.Forms.Label
    Friend WithEvents txtSaltConcNeeded As System.Windows.Forms.TextBox
    Friend WithEvents lblSaltConcNeeded As System.Windows.Forms.Label
    Friend WithEvents grpMethod As System.Windows.Forms.GroupBox
    Friend WithEvents radEnterSaltNeeded As System.Windows.Forms.RadioButton
    Friend WithEvents radSelectFromTable As System.Windows.Forms.RadioButton
    Friend WithEvents lblClickHere As System.Windows.Forms.Label
    Friend WithEvents picClickHereArrow As System.Windows.Forms.PictureBox
    Friend WithEvents timAttention As System.Windows.Forms.Timer
    Friend WithEvents TimResize As System.Windows.Forms.Timer
End Class
