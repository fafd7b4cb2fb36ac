<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CustomerPrintOptionsDialog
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CustomerPrintOptionsDialog))
        Me.PageSetupToolStrip = New System.Windows.Forms.ToolStrip
        Me.PageSetupButton = New System.Windows.Forms.ToolStripButton
        Me.FontToolStrip = New System.Windows.Forms.ToolStrip
        Me.FontButton = New System.Windows.Forms.ToolStripButton
        Me.PageSetupLabel = New System.Windows.Forms.Label
        Me.FontLabel = New System.Windows.Forms.Label
        Me.TelNumbersCheckBox = New System.Windows.Forms.CheckBox
        Me.AddressCheckBox = New System.Windows.Forms.CheckBox
        Me.HeaderCheckBox = New System.Windows.Forms.CheckBox
        Me.CancelButton = New System.Windows.Forms.Button
        Me.ApplyButton = New System.Windows.Forms.Button
        Me.SelectLabel = New System.Windows.Forms.Label
        Me.IdGroupBox = New System.Windows.Forms.GroupBox
        Me.FunctionCheckBox = New System.Windows.Forms.CheckBox
        Me.DivisionCheckBox = New System.Windows.Forms.CheckBox
        Me.TitleCheckBox = New System.Windows.Forms.CheckBox
        Me.IdNumCompanyAndNameRadio = New System.Windows.Forms.RadioButton
        Me.CompanyAndNameRadio = New System.Windows.Forms.RadioButton
        Me.IdNumOnlyRadio = New System.Windows.Forms.RadioButton
        Me.FaxNumbersCheckBox = New System.Windows.Forms.CheckBox
        Me.EmailsCheckBox = New System.Windows.Forms.CheckBox
        Me.CreationDateCheckBox = New System.Windows.Forms.CheckBox
        Me.WebsitesCheckBox = New System.Windows.Forms.CheckBox
        Me.PoolsGroupBox = New System.Windows.Forms.GroupBox
        Me.PoolsNoneRadio = New System.Windows.Forms.RadioButton
        Me.PoolCompleteRadio = New System.Windows.Forms.RadioButton
        Me.PoolLimitedRadio = New System.Windows.Forms.RadioButton
        Me.SelectAllCheckBox = New System.Windows.Forms.CheckBox
        Me.CustomerPrintDocument = New System.Drawing.Printing.PrintDocument
        Me.FontChooser = New System.Windows.Forms.FontDialog
        Me.PrintChooser = New System.Windows.Forms.PrintDialog
        Me.PageSetupToolStrip.SuspendLayout()
        Me.FontToolStrip.SuspendLayout()
        Me.IdGroupBox.SuspendLayout()
        Me.PoolsGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'PageSetupToolStrip
        '
        Me.PageSetupToolStrip.AllowMerge = False
        Me.PageSetupToolStrip.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PageSetupToolStrip.BackColor = System.Drawing.SystemColors.Control
        Me.PageSetupToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.PageSetupToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.PageSetupToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.PageSetupToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PageSetupButton})
        Me.PageSetupToolStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.PageSetupToolStrip.Location = New System.Drawing.Point(150, 65)
        Me.PageSetupToolStrip.Name = "tlsCustomerPage"
        Me.PageSetupToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.PageSetupToolStrip.Size = New System.Drawing.Size(31, 31)
        Me.PageSetupToolStrip.TabIndex = 146
        Me.PageSetupToolStrip.Text = "ToolStrip3"
        '
        'PageSetupButton
        '
        Me.PageSetupButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PageSetupButton.Image = CType(resources.GetObject("tsbPageSetup.Image"), System.Drawing.Image)
        Me.PageSetupButton.ImageTransparentColor = System.Drawing.Color.White
        Me.PageSetupButton.Name = "tsbPageSetup"
        Me.PageSetupButton.Size = New System.Drawing.Size(28, 28)
        '
        'FontToolStrip
        '
        Me.FontToolStrip.AllowMerge = False
        Me.FontToolStrip.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.FontToolStrip.BackColor = System.Drawing.SystemColors.Control
        Me.FontToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.FontToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.FontToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.FontToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FontButton})
        Me.FontToolStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.FontToolStrip.Location = New System.Drawing.Point(150, 94)
        Me.FontToolStrip.Name = "tlsCustomerFont"
        Me.FontToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.FontToolStrip.Size = New System.Drawing.Size(31, 31)
        Me.FontToolStrip.TabIndex = 144
        Me.FontToolStrip.Text = "ToolStrip3"
        '
        'FontButton
        '
        Me.FontButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.FontButton.Image = CType(resources.GetObject("tsbFont.Image"), System.Drawing.Image)
        Me.FontButton.ImageTransparentColor = System.Drawing.Color.White
        Me.FontButton.Name = "tsbFont"
        Me.FontButton.Size = New System.Drawing.Size(28, 28)
        '
        'PageSetupLabel
        '
        Me.PageSetupLabel.AutoSize = True
        Me.PageSetupLabel.Location = New System.Drawing.Point(181, 70)
        Me.PageSetupLabel.Name = "lblChangePageSetup"
        Me.PageSetupLabel.Size = New System.Drawing.Size(39, 13)
        Me.PageSetupLabel.TabIndex = 156
        Me.PageSetupLabel.Text = "Label1"
        '
        'FontLabel
        '
        Me.FontLabel.AutoSize = True
        Me.FontLabel.Location = New System.Drawing.Point(181, 100)
        Me.FontLabel.Name = "lblChangeFont"
        Me.FontLabel.Size = New System.Drawing.Size(39, 13)
        Me.FontLabel.TabIndex = 154
        Me.FontLabel.Text = "Label1"
        '
        'TelNumbersCheckBox
        '
        Me.TelNumbersCheckBox.AutoSize = True
        Me.TelNumbersCheckBox.Location = New System.Drawing.Point(15, 288)
        Me.TelNumbersCheckBox.Name = "chkTelNumbers"
        Me.TelNumbersCheckBox.Size = New System.Drawing.Size(81, 17)
        Me.TelNumbersCheckBox.TabIndex = 152
        Me.TelNumbersCheckBox.Text = "CheckBox1"
        Me.TelNumbersCheckBox.UseVisualStyleBackColor = True
        '
        'AddressCheckBox
        '
        Me.AddressCheckBox.AutoSize = True
        Me.AddressCheckBox.Location = New System.Drawing.Point(15, 268)
        Me.AddressCheckBox.Name = "chkAddress"
        Me.AddressCheckBox.Size = New System.Drawing.Size(81, 17)
        Me.AddressCheckBox.TabIndex = 151
        Me.AddressCheckBox.Text = "CheckBox1"
        Me.AddressCheckBox.UseVisualStyleBackColor = True
        '
        'HeaderCheckBox
        '
        Me.HeaderCheckBox.AutoSize = True
        Me.HeaderCheckBox.Location = New System.Drawing.Point(15, 125)
        Me.HeaderCheckBox.Name = "chkHeader"
        Me.HeaderCheckBox.Size = New System.Drawing.Size(81, 17)
        Me.HeaderCheckBox.TabIndex = 150
        Me.HeaderCheckBox.Text = "CheckBox1"
        Me.HeaderCheckBox.UseVisualStyleBackColor = True
        '
        'CancelButton
        '
        Me.CancelButton.Location = New System.Drawing.Point(265, 429)
        Me.CancelButton.Name = "btnCancel"
        Me.CancelButton.Size = New System.Drawing.Size(80, 23)
        Me.CancelButton.TabIndex = 149
        Me.CancelButton.Text = "Button2"
        Me.CancelButton.UseVisualStyleBackColor = True
        '
        'ApplyButton
        '
        Me.ApplyButton.Location = New System.Drawing.Point(129, 429)
        Me.ApplyButton.Name = "btnApply"
        Me.ApplyButton.Size = New System.Drawing.Size(80, 23)
        Me.ApplyButton.TabIndex = 148
        Me.ApplyButton.Text = "Button1"
        Me.ApplyButton.UseVisualStyleBackColor = True
        '
        'SelectLabel
        '
        Me.SelectLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SelectLabel.ForeColor = System.Drawing.Color.Navy
        Me.SelectLabel.Location = New System.Drawing.Point(27, 6)
        Me.SelectLabel.Name = "lblSelect"
        Me.SelectLabel.Size = New System.Drawing.Size(418, 36)
        Me.SelectLabel.TabIndex = 147
        Me.SelectLabel.Text = "Label1"
        '
        'IdGroupBox
        '
        Me.IdGroupBox.Controls.Add(Me.FunctionCheckBox)
        Me.IdGroupBox.Controls.Add(Me.DivisionCheckBox)
        Me.IdGroupBox.Controls.Add(Me.TitleCheckBox)
        Me.IdGroupBox.Controls.Add(Me.IdNumCompanyAndNameRadio)
        Me.IdGroupBox.Controls.Add(Me.CompanyAndNameRadio)
        Me.IdGroupBox.Controls.Add(Me.IdNumOnlyRadio)
        Me.IdGroupBox.Location = New System.Drawing.Point(8, 148)
        Me.IdGroupBox.Name = "grpID"
        Me.IdGroupBox.Size = New System.Drawing.Size(458, 78)
        Me.IdGroupBox.TabIndex = 157
        Me.IdGroupBox.TabStop = False
        Me.IdGroupBox.Text = "ID"
        '
        'FunctionCheckBox
        '
        Me.FunctionCheckBox.AutoSize = True
        Me.FunctionCheckBox.Location = New System.Drawing.Point(238, 54)
        Me.FunctionCheckBox.Name = "chkFunction"
        Me.FunctionCheckBox.Size = New System.Drawing.Size(81, 17)
        Me.FunctionCheckBox.TabIndex = 5
        Me.FunctionCheckBox.Text = "CheckBox1"
        Me.FunctionCheckBox.UseVisualStyleBackColor = True
        '
        'DivisionCheckBox
        '
        Me.DivisionCheckBox.AutoSize = True
        Me.DivisionCheckBox.Location = New System.Drawing.Point(238, 36)
        Me.DivisionCheckBox.Name = "chkDivision"
        Me.DivisionCheckBox.Size = New System.Drawing.Size(81, 17)
        Me.DivisionCheckBox.TabIndex = 4
        Me.DivisionCheckBox.Text = "CheckBox1"
        Me.DivisionCheckBox.UseVisualStyleBackColor = True
        '
        'TitleCheckBox
        '
        Me.TitleCheckBox.AutoSize = True
        Me.TitleCheckBox.Location = New System.Drawing.Point(238, 17)
        Me.TitleCheckBox.Name = "chkTitle"
        Me.TitleCheckBox.Size = New System.Drawing.Size(81, 17)
        Me.TitleCheckBox.TabIndex = 3
        Me.TitleCheckBox.Text = "CheckBox1"
        Me.TitleCheckBox.UseVisualStyleBackColor = True
        '
        'IdNumCompanyAndNameRadio
        '
        Me.IdNumCompanyAndNameRadio.AutoSize = True
        Me.IdNumCompanyAndNameRadio.Location = New System.Drawing.Point(8, 17)
        Me.IdNumCompanyAndNameRadio.Name = "radIDnumCompanyAndName"
        Me.IdNumCompanyAndNameRadio.Size = New System.Drawing.Size(90, 17)
        Me.IdNumCompanyAndNameRadio.TabIndex = 2
        Me.IdNumCompanyAndNameRadio.TabStop = True
        Me.IdNumCompanyAndNameRadio.Text = "RadioButton1"
        Me.IdNumCompanyAndNameRadio.UseVisualStyleBackColor = True
        '
        'CompanyAndNameRadio
        '
        Me.CompanyAndNameRadio.AutoSize = True
        Me.CompanyAndNameRadio.Location = New System.Drawing.Point(8, 35)
        Me.CompanyAndNameRadio.Name = "radCompanyAndName"
        Me.CompanyAndNameRadio.Size = New System.Drawing.Size(90, 17)
        Me.CompanyAndNameRadio.TabIndex = 1
        Me.CompanyAndNameRadio.TabStop = True
        Me.CompanyAndNameRadio.Text = "RadioButton1"
        Me.CompanyAndNameRadio.UseVisualStyleBackColor = True
        '
        'IdNumOnlyRadio
        '
        Me.IdNumOnlyRadio.AutoSize = True
        Me.IdNumOnlyRadio.Location = New System.Drawing.Point(8, 53)
        Me.IdNumOnlyRadio.Name = "radIDnumOnly"
        Me.IdNumOnlyRadio.Size = New System.Drawing.Size(90, 17)
        Me.IdNumOnlyRadio.TabIndex = 0
        Me.IdNumOnlyRadio.TabStop = True
        Me.IdNumOnlyRadio.Text = "RadioButton1"
        Me.IdNumOnlyRadio.UseVisualStyleBackColor = True
        '
        'FaxNumbersCheckBox
        '
        Me.FaxNumbersCheckBox.AutoSize = True
        Me.FaxNumbersCheckBox.Location = New System.Drawing.Point(246, 248)
        Me.FaxNumbersCheckBox.Name = "chkFaxNumbers"
        Me.FaxNumbersCheckBox.Size = New System.Drawing.Size(81, 17)
        Me.FaxNumbersCheckBox.TabIndex = 158
        Me.FaxNumbersCheckBox.Text = "CheckBox1"
        Me.FaxNumbersCheckBox.UseVisualStyleBackColor = True
        '
        'EmailsCheckBox
        '
        Me.EmailsCheckBox.AutoSize = True
        Me.EmailsCheckBox.Location = New System.Drawing.Point(246, 268)
        Me.EmailsCheckBox.Name = "chkEmails"
        Me.EmailsCheckBox.Size = New System.Drawing.Size(81, 17)
        Me.EmailsCheckBox.TabIndex = 159
        Me.EmailsCheckBox.Text = "CheckBox1"
        Me.EmailsCheckBox.UseVisualStyleBackColor = True
        '
        'CreationDateCheckBox
        '
        Me.CreationDateCheckBox.AutoSize = True
        Me.CreationDateCheckBox.Location = New System.Drawing.Point(15, 248)
        Me.CreationDateCheckBox.Name = "chkCustomerCreationDate"
        Me.CreationDateCheckBox.Size = New System.Drawing.Size(81, 17)
        Me.CreationDateCheckBox.TabIndex = 160
        Me.CreationDateCheckBox.Text = "CheckBox1"
        Me.CreationDateCheckBox.UseVisualStyleBackColor = True
        '
        'WebsitesCheckBox
        '
        Me.WebsitesCheckBox.AutoSize = True
        Me.WebsitesCheckBox.Location = New System.Drawing.Point(246, 288)
        Me.WebsitesCheckBox.Name = "chkWebsites"
        Me.WebsitesCheckBox.Size = New System.Drawing.Size(81, 17)
        Me.WebsitesCheckBox.TabIndex = 161
        Me.WebsitesCheckBox.Text = "CheckBox1"
        Me.WebsitesCheckBox.UseVisualStyleBackColor = True
        '
        'PoolsGroupBox
        '
        Me.PoolsGroupBox.Controls.Add(Me.PoolsNoneRadio)
        Me.PoolsGroupBox.Controls.Add(Me.PoolCompleteRadio)
        Me.PoolsGroupBox.Controls.Add(Me.PoolLimitedRadio)
        Me.PoolsGroupBox.Location = New System.Drawing.Point(117, 311)
        Me.PoolsGroupBox.Name = "grpPools"
        Me.PoolsGroupBox.Size = New System.Drawing.Size(237, 87)
        Me.PoolsGroupBox.TabIndex = 162
        Me.PoolsGroupBox.TabStop = False
        Me.PoolsGroupBox.Text = "GroupBox1"
        '
        'PoolsNoneRadio
        '
        Me.PoolsNoneRadio.AutoSize = True
        Me.PoolsNoneRadio.Location = New System.Drawing.Point(8, 17)
        Me.PoolsNoneRadio.Name = "radPoolsNone"
        Me.PoolsNoneRadio.Size = New System.Drawing.Size(90, 17)
        Me.PoolsNoneRadio.TabIndex = 2
        Me.PoolsNoneRadio.TabStop = True
        Me.PoolsNoneRadio.Text = "RadioButton1"
        Me.PoolsNoneRadio.UseVisualStyleBackColor = True
        '
        'PoolCompleteRadio
        '
        Me.PoolCompleteRadio.AutoSize = True
        Me.PoolCompleteRadio.Location = New System.Drawing.Point(8, 55)
        Me.PoolCompleteRadio.Name = "radPoolComplete"
        Me.PoolCompleteRadio.Size = New System.Drawing.Size(90, 17)
        Me.PoolCompleteRadio.TabIndex = 1
        Me.PoolCompleteRadio.TabStop = True
        Me.PoolCompleteRadio.Text = "RadioButton1"
        Me.PoolCompleteRadio.UseVisualStyleBackColor = True
        '
        'PoolLimitedRadio
        '
        Me.PoolLimitedRadio.AutoSize = True
        Me.PoolLimitedRadio.Location = New System.Drawing.Point(8, 36)
        Me.PoolLimitedRadio.Name = "radPoolLimited"
        Me.PoolLimitedRadio.Size = New System.Drawing.Size(90, 17)
        Me.PoolLimitedRadio.TabIndex = 0
        Me.PoolLimitedRadio.TabStop = True
        Me.PoolLimitedRadio.Text = "RadioButton1"
        Me.PoolLimitedRadio.UseVisualStyleBackColor = True
        '
        'SelectAllCheckBox
        '
        Me.SelectAllCheckBox.AutoSize = True
        Me.SelectAllCheckBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SelectAllCheckBox.Location = New System.Drawing.Point(15, 402)
        Me.SelectAllCheckBox.Name = "chkSelect"
        Me.SelectAllCheckBox.Size = New System.Drawing.Size(97, 19)
        Me.SelectAllCheckBox.TabIndex = 163
        Me.SelectAllCheckBox.Text = "CheckBox1"
        Me.SelectAllCheckBox.UseVisualStyleBackColor = True
        '
        'PrintChooser
        '
        Me.PrintChooser.UseEXDialog = True
        '
        'CustomerPrintOptionsDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(474, 472)
        Me.Controls.Add(Me.SelectAllCheckBox)
        Me.Controls.Add(Me.PoolsGroupBox)
        Me.Controls.Add(Me.WebsitesCheckBox)
        Me.Controls.Add(Me.CreationDateCheckBox)
        Me.Controls.Add(Me.EmailsCheckBox)
        Me.Controls.Add(Me.FaxNumbersCheckBox)
        Me.Controls.Add(Me.IdGroupBox)
        Me.Controls.Add(Me.PageSetupLabel)
        Me.Controls.Add(Me.FontLabel)
        Me.Controls.Add(Me.TelNumbersCheckBox)
        Me.Controls.Add(Me.AddressCheckBox)
        Me.Controls.Add(Me.HeaderCheckBox)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.ApplyButton)
        Me.Controls.Add(Me.SelectLabel)
        Me.Controls.Add(Me.PageSetupToolStrip)
        Me.Controls.Add(Me.FontToolStrip)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrintOptionsCustomersDialog"
        Me.ShowInTaskbar = False
        Me.Text = "frmPrintOptionsCustomersDialog"
        Me.PageSetupToolStrip.ResumeLayout(False)
        Me.PageSetupToolStrip.PerformLayout()
        Me.FontToolStrip.ResumeLayout(False)
        Me.FontToolStrip.PerformLayout()
        Me.IdGroupBox.ResumeLayout(False)
        Me.IdGroupBox.PerformLayout()
        Me.PoolsGroupBox.ResumeLayout(False)
        Me.PoolsGroupBox.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PageSetupToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents PageSetupButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents FontToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents FontButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PageSetupLabel As System.Windows.Forms.Label
    Friend WithEvents FontLabel As System.Windows.Forms.Label
    Friend WithEvents TelNumbersCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents AddressCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents HeaderCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents ApplyButton As System.Windows.Forms.Button
    Friend WithEvents SelectLabel As System.Windows.Forms.Label
    Friend WithEvents IdGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents CompanyAndNameRadio As System.Windows.Forms.RadioButton
    Friend WithEvents IdNumOnlyRadio As System.Windows.Forms.RadioButton
    Friend WithEvents IdNumCompanyAndNameRadio As System.Windows.Forms.RadioButton
    Friend WithEvents FaxNumbersCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents EmailsCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CreationDateCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents WebsitesCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents TitleCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents FunctionCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents DivisionCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents PoolsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents PoolCompleteRadio As System.Windows.Forms.RadioButton
    Friend WithEvents PoolLimitedRadio As System.Windows.Forms.RadioButton
    Friend WithEvents PoolsNoneRadio As System.Windows.Forms.RadioButton
    Friend WithEvents SelectAllCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CustomerPrintDocument As System.Drawing.Printing.PrintDocument
    Friend WithEvents FontChooser As System.Windows.Forms.FontDialog
    Friend WithEvents PrintChooser As System.Windows.Forms.PrintDialog
End Class
