<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AnalysesTableForm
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AnalysesTableForm))
        Me.CustomerIdLabel = New System.Windows.Forms.Label()
        Me.PoolIdLabel = New System.Windows.Forms.Label()
        Me.DateTimePanel = New System.Windows.Forms.Panel()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.DatePicker = New System.Windows.Forms.DateTimePicker()
        Me.TimePicker = New System.Windows.Forms.DateTimePicker()
        Me.DataGrid = New System.Windows.Forms.DataGridView()
        Me.ActionToolStrip = New System.Windows.Forms.ToolStrip()
        Me.SaveAllButton = New System.Windows.Forms.ToolStripButton()
        Me.PrintTableButton = New System.Windows.Forms.ToolStripButton()
        Me.DeleteSeriesButton = New System.Windows.Forms.ToolStripButton()
        Me.AddSeriesButton = New System.Windows.Forms.ToolStripButton()
        Me.EditSeriesButton = New System.Windows.Forms.ToolStripButton()
        Me.WarningLabel = New System.Windows.Forms.Label()
        Me.HiderLabel = New System.Windows.Forms.Label()
        Me.FocusButton = New System.Windows.Forms.Button()
        Me.SavedLabel = New System.Windows.Forms.Label()
        Me.MessageTimer = New System.Windows.Forms.Timer(Me.components)
        Me.TablePrintDocument = New System.Drawing.Printing.PrintDocument()
        Me.TablePrintDialog = New System.Windows.Forms.PrintDialog()
        Me.AnalysesTablePicture = New System.Windows.Forms.PictureBox()
        Me.InfoPanel = New System.Windows.Forms.Panel()
        Me.ClosePicture = New System.Windows.Forms.PictureBox()
        Me.InfoLabel = New System.Windows.Forms.Label()
        Me.InfoTextBox = New System.Windows.Forms.TextBox()
        Me.HintToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.DateTimePanel.SuspendLayout()
        CType(Me.DataGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ActionToolStrip.SuspendLayout()
        CType(Me.AnalysesTablePicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.InfoPanel.SuspendLayout()
        CType(Me.ClosePicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CustomerIdLabel
        '
        Me.CustomerIdLabel.AutoSize = True
        Me.CustomerIdLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CustomerIdLabel.Location = New System.Drawing.Point(3, 0)
        Me.CustomerIdLabel.Name = "lblCustomerID"
        Me.CustomerIdLabel.Size = New System.Drawing.Size(32, 12)
        Me.CustomerIdLabel.TabIndex = 1
        Me.CustomerIdLabel.Text = "Label1"
        '
        'PoolIdLabel
        '
        Me.PoolIdLabel.AutoSize = True
        Me.PoolIdLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PoolIdLabel.Location = New System.Drawing.Point(3, 13)
        Me.PoolIdLabel.Name = "lblPoolID"
        Me.PoolIdLabel.Size = New System.Drawing.Size(32, 12)
        Me.PoolIdLabel.TabIndex = 2
        Me.PoolIdLabel.Text = "Label2"
        '
        'DateTimePanel
        '
        Me.DateTimePanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DateTimePanel.Controls.Add(Me.CancelButton)
        Me.DateTimePanel.Controls.Add(Me.OkButton)
        Me.DateTimePanel.Controls.Add(Me.DatePicker)
        Me.DateTimePanel.Controls.Add(Me.TimePicker)
        Me.DateTimePanel.Location = New System.Drawing.Point(369, 136)
        Me.DateTimePanel.Name = "pnlDateAndTime"
        Me.DateTimePanel.Size = New System.Drawing.Size(178, 115)
        Me.DateTimePanel.TabIndex = 7
        Me.DateTimePanel.Visible = False
        '
        'CancelButton
        '
        Me.CancelButton.Location = New System.Drawing.Point(114, 81)
        Me.CancelButton.Name = "btnDateTimeCancel"
        Me.CancelButton.Size = New System.Drawing.Size(53, 23)
        Me.CancelButton.TabIndex = 3
        Me.CancelButton.Text = "Button1"
        Me.CancelButton.UseVisualStyleBackColor = True
        '
        'OkButton
        '
        Me.OkButton.Location = New System.Drawing.Point(11, 81)
        Me.OkButton.Name = "btnDateTimeOK"
        Me.OkButton.Size = New System.Drawing.Size(53, 23)
        Me.OkButton.TabIndex = 2
        Me.OkButton.Text = "Button1"
        Me.OkButton.UseVisualStyleBackColor = True
        '
        'DatePicker
        '
        Me.DatePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DatePicker.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DatePicker.Location = New System.Drawing.Point(11, 24)
        Me.DatePicker.Name = "dtpDate"
        Me.DatePicker.Size = New System.Drawing.Size(156, 22)
        Me.DatePicker.TabIndex = 1
        '
        'TimePicker
        '
        Me.TimePicker.CustomFormat = My.Resources.ResEnglishUS.T1212
        Me.TimePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.TimePicker.Location = New System.Drawing.Point(11, 53)
        Me.TimePicker.Name = "dtpTime"
        Me.TimePicker.ShowUpDown = True
        Me.TimePicker.Size = New System.Drawing.Size(102, 20)
        Me.TimePicker.TabIndex = 0
        Me.TimePicker.Value = New Date(2010, 10, 21, 0, 0, 0, 0)
        '
        'DataGrid
        '
        Me.DataGrid.AllowUserToAddRows = False
        Me.DataGrid.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGrid.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGrid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DataGrid.Location = New System.Drawing.Point(1, 30)
        Me.DataGrid.Name = "DGV1"
        Me.DataGrid.RowHeadersWidth = 50
        Me.DataGrid.Size = New System.Drawing.Size(919, 294)
        Me.DataGrid.TabIndex = 8
        '
        'ActionToolStrip
        '
        Me.ActionToolStrip.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ActionToolStrip.BackColor = System.Drawing.SystemColors.Control
        Me.ActionToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.ActionToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ActionToolStrip.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ActionToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveAllButton, Me.PrintTableButton, Me.DeleteSeriesButton, Me.AddSeriesButton, Me.EditSeriesButton})
        Me.ActionToolStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ActionToolStrip.Location = New System.Drawing.Point(300, 335)
        Me.ActionToolStrip.Name = "ToolStrip1"
        Me.ActionToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ActionToolStrip.Size = New System.Drawing.Size(323, 39)
        Me.ActionToolStrip.TabIndex = 14
        Me.ActionToolStrip.Text = "ToolStrip1"
        '
        'SaveAllButton
        '
        Me.SaveAllButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SaveAllButton.Image = CType(resources.GetObject("tsbSaveAll.Image"), System.Drawing.Image)
        Me.SaveAllButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveAllButton.Name = "tsbSaveAll"
        Me.SaveAllButton.Size = New System.Drawing.Size(36, 36)
        Me.SaveAllButton.Text = "ToolStripButton1"
        '
        'PrintTableButton
        '
        Me.PrintTableButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PrintTableButton.Image = CType(resources.GetObject("tsbPrintTable.Image"), System.Drawing.Image)
        Me.PrintTableButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PrintTableButton.Margin = New System.Windows.Forms.Padding(35, 1, 0, 2)
        Me.PrintTableButton.Name = "tsbPrintTable"
        Me.PrintTableButton.Size = New System.Drawing.Size(36, 36)
        Me.PrintTableButton.Text = "ToolStripButton1"
        '
        'DeleteSeriesButton
        '
        Me.DeleteSeriesButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.DeleteSeriesButton.Image = CType(resources.GetObject("tsbDeleteSeries.Image"), System.Drawing.Image)
        Me.DeleteSeriesButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.DeleteSeriesButton.Margin = New System.Windows.Forms.Padding(35, 1, 0, 2)
        Me.DeleteSeriesButton.Name = "tsbDeleteSeries"
        Me.DeleteSeriesButton.Size = New System.Drawing.Size(36, 36)
        Me.DeleteSeriesButton.Text = "ToolStripButton2"
        '
        'AddSeriesButton
        '
        Me.AddSeriesButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.AddSeriesButton.Image = CType(resources.GetObject("tsbAddSeries.Image"), System.Drawing.Image)
        Me.AddSeriesButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AddSeriesButton.Margin = New System.Windows.Forms.Padding(35, 1, 0, 2)
        Me.AddSeriesButton.Name = "tsbAddSeries"
        Me.AddSeriesButton.Size = New System.Drawing.Size(36, 36)
        Me.AddSeriesButton.Text = "ToolStripButton3"
        '
        'EditSeriesButton
        '
        Me.EditSeriesButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.EditSeriesButton.Image = CType(resources.GetObject("tsbEditSeries.Image"), System.Drawing.Image)
        Me.EditSeriesButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.EditSeriesButton.Margin = New System.Windows.Forms.Padding(35, 1, 0, 2)
        Me.EditSeriesButton.Name = "tsbEditSeries"
        Me.EditSeriesButton.Size = New System.Drawing.Size(36, 36)
        Me.EditSeriesButton.Text = "ToolStripButton1"
        '
        'WarningLabel
        '
        Me.WarningLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.WarningLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WarningLabel.Location = New System.Drawing.Point(632, 324)
        Me.WarningLabel.Name = "lblWarning"
        Me.WarningLabel.Size = New System.Drawing.Size(287, 57)
        Me.WarningLabel.TabIndex = 15
        Me.WarningLabel.Text = "Label1"
        Me.WarningLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.WarningLabel.Visible = False
        '
        'HiderLabel
        '
        Me.HiderLabel.Location = New System.Drawing.Point(299, 372)
        Me.HiderLabel.Name = "lblHider"
        Me.HiderLabel.Size = New System.Drawing.Size(324, 7)
        Me.HiderLabel.TabIndex = 16
        '
        'FocusButton
        '
        Me.FocusButton.Location = New System.Drawing.Point(910, 0)
        Me.FocusButton.Name = "btnfocus"
        Me.FocusButton.Size = New System.Drawing.Size(1, 1)
        Me.FocusButton.TabIndex = 17
        Me.FocusButton.Text = "Button1"
        Me.FocusButton.UseVisualStyleBackColor = True
        Me.FocusButton.Visible = False
        '
        'SavedLabel
        '
        Me.SavedLabel.AutoSize = True
        Me.SavedLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SavedLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SavedLabel.Location = New System.Drawing.Point(121, 349)
        Me.SavedLabel.Name = "lblSaved"
        Me.SavedLabel.Size = New System.Drawing.Size(45, 13)
        Me.SavedLabel.TabIndex = 18
        Me.SavedLabel.Text = "Label1"
        Me.SavedLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.SavedLabel.Visible = False
        '
        'MessageTimer
        '
        Me.MessageTimer.Interval = 1500
        '
        'TablePrintDocument
        '
        '
        'TablePrintDialog
        '
        Me.TablePrintDialog.UseEXDialog = True
        '
        'AnalysesTablePicture
        '
        Me.AnalysesTablePicture.Image = CType(resources.GetObject("picAnalysesTable.Image"), System.Drawing.Image)
        Me.AnalysesTablePicture.Location = New System.Drawing.Point(893, 1)
        Me.AnalysesTablePicture.Name = "picAnalysesTable"
        Me.AnalysesTablePicture.Size = New System.Drawing.Size(26, 26)
        Me.AnalysesTablePicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.AnalysesTablePicture.TabIndex = 72
        Me.AnalysesTablePicture.TabStop = False
        '
        'InfoPanel
        '
        Me.InfoPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.InfoPanel.Controls.Add(Me.ClosePicture)
        Me.InfoPanel.Controls.Add(Me.InfoLabel)
        Me.InfoPanel.Controls.Add(Me.InfoTextBox)
        Me.InfoPanel.Location = New System.Drawing.Point(745, 0)
        Me.InfoPanel.Name = "pnlInfo"
        Me.InfoPanel.Size = New System.Drawing.Size(81, 59)
        Me.InfoPanel.TabIndex = 142
        Me.InfoPanel.Visible = False
        '
        'ClosePicture
        '
        Me.ClosePicture.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ClosePicture.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClosePicture.Image = CType(resources.GetObject("picClose.Image"), System.Drawing.Image)
        Me.ClosePicture.Location = New System.Drawing.Point(-45, -43)
        Me.ClosePicture.Name = "picClose"
        Me.ClosePicture.Size = New System.Drawing.Size(16, 16)
        Me.ClosePicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ClosePicture.TabIndex = 76
        Me.ClosePicture.TabStop = False
        '
        'InfoLabel
        '
        Me.InfoLabel.AutoSize = True
        Me.InfoLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.InfoLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoLabel.ForeColor = System.Drawing.Color.Navy
        Me.InfoLabel.Location = New System.Drawing.Point(2, 6)
        Me.InfoLabel.Name = "lblInfo"
        Me.InfoLabel.Size = New System.Drawing.Size(55, 16)
        Me.InfoLabel.TabIndex = 1
        Me.InfoLabel.Text = "Label1"
        '
        'InfoTextBox
        '
        Me.InfoTextBox.BackColor = System.Drawing.Color.Navy
        Me.InfoTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoTextBox.ForeColor = System.Drawing.Color.White
        Me.InfoTextBox.Location = New System.Drawing.Point(5, 24)
        Me.InfoTextBox.Multiline = True
        Me.InfoTextBox.Name = "txtInfo"
        Me.InfoTextBox.ReadOnly = True
        Me.InfoTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.InfoTextBox.Size = New System.Drawing.Size(64, 35)
        Me.InfoTextBox.TabIndex = 0
        '
        'HintToolTip
        '
        Me.HintToolTip.ShowAlways = True
        '
        'AnalysesTableForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(920, 383)
        Me.Controls.Add(Me.InfoPanel)
        Me.Controls.Add(Me.AnalysesTablePicture)
        Me.Controls.Add(Me.SavedLabel)
        Me.Controls.Add(Me.FocusButton)
        Me.Controls.Add(Me.HiderLabel)
        Me.Controls.Add(Me.WarningLabel)
        Me.Controls.Add(Me.DateTimePanel)
        Me.Controls.Add(Me.ActionToolStrip)
        Me.Controls.Add(Me.DataGrid)
        Me.Controls.Add(Me.PoolIdLabel)
        Me.Controls.Add(Me.CustomerIdLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAnalysesTable"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "frmAnalysesTable"
        Me.DateTimePanel.ResumeLayout(False)
        CType(Me.DataGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ActionToolStrip.ResumeLayout(False)
        Me.ActionToolStrip.PerformLayout()
        CType(Me.AnalysesTablePicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.InfoPanel.ResumeLayout(False)
        Me.InfoPanel.PerformLayout()
        CType(Me.ClosePicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CustomerIdLabel As System.Windows.Forms.Label
    Friend WithEvents PoolIdLabel As System.Windows.Forms.Label
    Friend WithEvents DateTimePanel As System.Windows.Forms.Panel
    Friend WithEvents DatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents TimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend WithEvents DataGrid As System.Windows.Forms.DataGridView
    Friend WithEvents ActionToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents SaveAllButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DeleteSeriesButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents AddSeriesButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents EditSeriesButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents WarningLabel As System.Windows.Forms.Label
    Friend WithEvents HiderLabel As System.Windows.Forms.Label
    Friend WithEvents FocusButton As System.Windows.Forms.Button
    Friend WithEvents SavedLabel As System.Windows.Forms.Label
    Friend WithEvents MessageTimer As System.Windows.Forms.Timer
    Friend Shadows WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents TablePrintDocument As System.Drawing.Printing.PrintDocument
    Friend WithEvents TablePrintDialog As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintTableButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents AnalysesTablePicture As System.Windows.Forms.PictureBox
    Friend WithEvents InfoPanel As System.Windows.Forms.Panel
    Friend WithEvents ClosePicture As System.Windows.Forms.PictureBox
    Friend WithEvents InfoLabel As System.Windows.Forms.Label
    Friend WithEvents InfoTextBox As System.Windows.Forms.TextBox
    Friend WithEvents HintToolTip As System.Windows.Forms.ToolTip
End Class
