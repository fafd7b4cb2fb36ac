<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrintOptionsDialog5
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PrintOptionsDialog5))
        Me.ChangePageSetupLabel = New System.Windows.Forms.Label
        Me.PageSetupToolStrip = New System.Windows.Forms.ToolStrip
        Me.PageSetupButton = New System.Windows.Forms.ToolStripButton
        Me.ChangeFontLabel = New System.Windows.Forms.Label
        Me.FontToolStrip = New System.Windows.Forms.ToolStrip
        Me.FontButton = New System.Windows.Forms.ToolStripButton
        Me.PhPlusCheck = New System.Windows.Forms.CheckBox
        Me.PhMinCheck = New System.Windows.Forms.CheckBox
        Me.HeaderCheck = New System.Windows.Forms.CheckBox
        Me.CancelButton = New System.Windows.Forms.Button
        Me.ApplyButton = New System.Windows.Forms.Button
        Me.SelectLabel = New System.Windows.Forms.Label
        Me.TaPlusCheck = New System.Windows.Forms.CheckBox
        Me.TaMinCheck = New System.Windows.Forms.CheckBox
        Me.CaPlusCheck = New System.Windows.Forms.CheckBox
        Me.ChPlusCheck = New System.Windows.Forms.CheckBox
        Me.SelectAllProductsCheck = New System.Windows.Forms.CheckBox
        Me.ChemicalsGroup = New System.Windows.Forms.GroupBox
        Me.ItemsGroup = New System.Windows.Forms.GroupBox
        Me.SelectAllItemsCheck = New System.Windows.Forms.CheckBox
        Me.InfoPlusCheck = New System.Windows.Forms.CheckBox
        Me.ConcentrationCheck = New System.Windows.Forms.CheckBox
        Me.DescriptionCheck = New System.Windows.Forms.CheckBox
        Me.BrandCheck = New System.Windows.Forms.CheckBox
        Me.ChemicalNameCheck = New System.Windows.Forms.CheckBox
        Me.AppearanceCheck = New System.Windows.Forms.CheckBox
        Me.PageSetupBox = New System.Windows.Forms.PageSetupDialog
        Me.PrinterDialogBox = New System.Windows.Forms.PrintDialog
        Me.Document = New System.Drawing.Printing.PrintDocument
        Me.FontDialogBox = New System.Windows.Forms.FontDialog
        Me.PageSetupToolStrip.SuspendLayout()
        Me.FontToolStrip.SuspendLayout()
        Me.ChemicalsGroup.SuspendLayout()
        Me.ItemsGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'ChangePageSetupLabel
        '
        Me.ChangePageSetupLabel.AutoSize = True
        Me.ChangePageSetupLabel.Location = New System.Drawing.Point(181, 52)
        Me.ChangePageSetupLabel.Name = "lblChangePageSetup"
        Me.ChangePageSetupLabel.Size = New System.Drawing.Size(39, 13)
        Me.ChangePageSetupLabel.TabIndex = 137
        Me.ChangePageSetupLabel.Text = "Label1"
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
        Me.PageSetupToolStrip.Location = New System.Drawing.Point(154, 45)
        Me.PageSetupToolStrip.Name = "ToolStrip1"
        Me.PageSetupToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.PageSetupToolStrip.Size = New System.Drawing.Size(31, 31)
        Me.PageSetupToolStrip.TabIndex = 136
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
        'ChangeFontLabel
        '
        Me.ChangeFontLabel.AutoSize = True
        Me.ChangeFontLabel.Location = New System.Drawing.Point(181, 82)
        Me.ChangeFontLabel.Name = "lblChangeFont"
        Me.ChangeFontLabel.Size = New System.Drawing.Size(39, 13)
        Me.ChangeFontLabel.TabIndex = 135
        Me.ChangeFontLabel.Text = "Label1"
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
        Me.FontToolStrip.Location = New System.Drawing.Point(154, 75)
        Me.FontToolStrip.Name = "tlsAcidDemand"
        Me.FontToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.FontToolStrip.Size = New System.Drawing.Size(31, 31)
        Me.FontToolStrip.TabIndex = 134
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
        'PhPlusCheck
        '
        Me.PhPlusCheck.AutoSize = True
        Me.PhPlusCheck.Location = New System.Drawing.Point(235, 20)
        Me.PhPlusCheck.Name = "chkpHplus"
        Me.PhPlusCheck.Size = New System.Drawing.Size(81, 17)
        Me.PhPlusCheck.TabIndex = 133
        Me.PhPlusCheck.Text = "CheckBox1"
        Me.PhPlusCheck.UseVisualStyleBackColor = True
        '
        'PhMinCheck
        '
        Me.PhMinCheck.AutoSize = True
        Me.PhMinCheck.Location = New System.Drawing.Point(24, 20)
        Me.PhMinCheck.Name = "chkpHmin"
        Me.PhMinCheck.Size = New System.Drawing.Size(81, 17)
        Me.PhMinCheck.TabIndex = 132
        Me.PhMinCheck.Text = "CheckBox1"
        Me.PhMinCheck.UseVisualStyleBackColor = True
        '
        'HeaderCheck
        '
        Me.HeaderCheck.AutoSize = True
        Me.HeaderCheck.Location = New System.Drawing.Point(37, 108)
        Me.HeaderCheck.Name = "chkHeader"
        Me.HeaderCheck.Size = New System.Drawing.Size(81, 17)
        Me.HeaderCheck.TabIndex = 131
        Me.HeaderCheck.Text = "CheckBox1"
        Me.HeaderCheck.UseVisualStyleBackColor = True
        '
        'CancelButton
        '
        Me.CancelButton.Location = New System.Drawing.Point(256, 363)
        Me.CancelButton.Name = "btnCancel"
        Me.CancelButton.Size = New System.Drawing.Size(80, 23)
        Me.CancelButton.TabIndex = 130
        Me.CancelButton.Text = "Button2"
        Me.CancelButton.UseVisualStyleBackColor = True
        '
        'ApplyButton
        '
        Me.ApplyButton.Location = New System.Drawing.Point(123, 363)
        Me.ApplyButton.Name = "btnApply"
        Me.ApplyButton.Size = New System.Drawing.Size(80, 23)
        Me.ApplyButton.TabIndex = 129
        Me.ApplyButton.Text = "Button1"
        Me.ApplyButton.UseVisualStyleBackColor = True
        '
        'SelectLabel
        '
        Me.SelectLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SelectLabel.ForeColor = System.Drawing.Color.Navy
        Me.SelectLabel.Location = New System.Drawing.Point(27, 2)
        Me.SelectLabel.Name = "lblSelect"
        Me.SelectLabel.Size = New System.Drawing.Size(407, 36)
        Me.SelectLabel.TabIndex = 128
        Me.SelectLabel.Text = "Label1"
        '
        'TaPlusCheck
        '
        Me.TaPlusCheck.AutoSize = True
        Me.TaPlusCheck.Location = New System.Drawing.Point(235, 38)
        Me.TaPlusCheck.Name = "chkTAplus"
        Me.TaPlusCheck.Size = New System.Drawing.Size(81, 17)
        Me.TaPlusCheck.TabIndex = 139
        Me.TaPlusCheck.Text = "CheckBox1"
        Me.TaPlusCheck.UseVisualStyleBackColor = True
        '
        'TaMinCheck
        '
        Me.TaMinCheck.AutoSize = True
        Me.TaMinCheck.Location = New System.Drawing.Point(24, 38)
        Me.TaMinCheck.Name = "chkTAmin"
        Me.TaMinCheck.Size = New System.Drawing.Size(81, 17)
        Me.TaMinCheck.TabIndex = 138
        Me.TaMinCheck.Text = "CheckBox1"
        Me.TaMinCheck.UseVisualStyleBackColor = True
        '
        'CaPlusCheck
        '
        Me.CaPlusCheck.AutoSize = True
        Me.CaPlusCheck.Location = New System.Drawing.Point(235, 56)
        Me.CaPlusCheck.Name = "chkCAplus"
        Me.CaPlusCheck.Size = New System.Drawing.Size(81, 17)
        Me.CaPlusCheck.TabIndex = 141
        Me.CaPlusCheck.Text = "CheckBox1"
        Me.CaPlusCheck.UseVisualStyleBackColor = True
        '
        'ChPlusCheck
        '
        Me.ChPlusCheck.AutoSize = True
        Me.ChPlusCheck.Location = New System.Drawing.Point(24, 56)
        Me.ChPlusCheck.Name = "chkCHplus"
        Me.ChPlusCheck.Size = New System.Drawing.Size(81, 17)
        Me.ChPlusCheck.TabIndex = 140
        Me.ChPlusCheck.Text = "CheckBox1"
        Me.ChPlusCheck.UseVisualStyleBackColor = True
        '
        'SelectAllProductsCheck
        '
        Me.SelectAllProductsCheck.AutoSize = True
        Me.SelectAllProductsCheck.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SelectAllProductsCheck.Location = New System.Drawing.Point(24, 80)
        Me.SelectAllProductsCheck.Name = "CheckSelAllNoneProd"
        Me.SelectAllProductsCheck.Size = New System.Drawing.Size(97, 19)
        Me.SelectAllProductsCheck.TabIndex = 142
        Me.SelectAllProductsCheck.Text = "CheckBox1"
        Me.SelectAllProductsCheck.UseVisualStyleBackColor = True
        '
        'ChemicalsGroup
        '
        Me.ChemicalsGroup.Controls.Add(Me.TaMinCheck)
        Me.ChemicalsGroup.Controls.Add(Me.SelectAllProductsCheck)
        Me.ChemicalsGroup.Controls.Add(Me.PhMinCheck)
        Me.ChemicalsGroup.Controls.Add(Me.CaPlusCheck)
        Me.ChemicalsGroup.Controls.Add(Me.PhPlusCheck)
        Me.ChemicalsGroup.Controls.Add(Me.ChPlusCheck)
        Me.ChemicalsGroup.Controls.Add(Me.TaPlusCheck)
        Me.ChemicalsGroup.Location = New System.Drawing.Point(13, 131)
        Me.ChemicalsGroup.Name = "grpChemicals"
        Me.ChemicalsGroup.Size = New System.Drawing.Size(436, 101)
        Me.ChemicalsGroup.TabIndex = 143
        Me.ChemicalsGroup.TabStop = False
        Me.ChemicalsGroup.Text = "GroupBox1"
        '
        'ItemsGroup
        '
        Me.ItemsGroup.Controls.Add(Me.SelectAllItemsCheck)
        Me.ItemsGroup.Controls.Add(Me.InfoPlusCheck)
        Me.ItemsGroup.Controls.Add(Me.ConcentrationCheck)
        Me.ItemsGroup.Controls.Add(Me.DescriptionCheck)
        Me.ItemsGroup.Controls.Add(Me.BrandCheck)
        Me.ItemsGroup.Controls.Add(Me.ChemicalNameCheck)
        Me.ItemsGroup.Controls.Add(Me.AppearanceCheck)
        Me.ItemsGroup.Location = New System.Drawing.Point(13, 251)
        Me.ItemsGroup.Name = "grpItems"
        Me.ItemsGroup.Size = New System.Drawing.Size(436, 101)
        Me.ItemsGroup.TabIndex = 144
        Me.ItemsGroup.TabStop = False
        Me.ItemsGroup.Text = "GroupBox1"
        '
        'SelectAllItemsCheck
        '
        Me.SelectAllItemsCheck.AutoSize = True
        Me.SelectAllItemsCheck.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SelectAllItemsCheck.Location = New System.Drawing.Point(24, 79)
        Me.SelectAllItemsCheck.Name = "CheckSelAllNoneItems"
        Me.SelectAllItemsCheck.Size = New System.Drawing.Size(97, 19)
        Me.SelectAllItemsCheck.TabIndex = 146
        Me.SelectAllItemsCheck.Text = "CheckBox1"
        Me.SelectAllItemsCheck.UseVisualStyleBackColor = True
        '
        'InfoPlusCheck
        '
        Me.InfoPlusCheck.AutoSize = True
        Me.InfoPlusCheck.Location = New System.Drawing.Point(235, 56)
        Me.InfoPlusCheck.Name = "chkInfoPlus"
        Me.InfoPlusCheck.Size = New System.Drawing.Size(81, 17)
        Me.InfoPlusCheck.TabIndex = 145
        Me.InfoPlusCheck.Text = "CheckBox1"
        Me.InfoPlusCheck.UseVisualStyleBackColor = True
        '
        'ConcentrationCheck
        '
        Me.ConcentrationCheck.AutoSize = True
        Me.ConcentrationCheck.Location = New System.Drawing.Point(235, 19)
        Me.ConcentrationCheck.Name = "chkConcentration"
        Me.ConcentrationCheck.Size = New System.Drawing.Size(81, 17)
        Me.ConcentrationCheck.TabIndex = 144
        Me.ConcentrationCheck.Text = "CheckBox1"
        Me.ConcentrationCheck.UseVisualStyleBackColor = True
        '
        'DescriptionCheck
        '
        Me.DescriptionCheck.AutoSize = True
        Me.DescriptionCheck.Location = New System.Drawing.Point(24, 37)
        Me.DescriptionCheck.Name = "chkDescription"
        Me.DescriptionCheck.Size = New System.Drawing.Size(81, 17)
        Me.DescriptionCheck.TabIndex = 142
        Me.DescriptionCheck.Text = "CheckBox1"
        Me.DescriptionCheck.UseVisualStyleBackColor = True
        '
        'BrandCheck
        '
        Me.BrandCheck.AutoSize = True
        Me.BrandCheck.Location = New System.Drawing.Point(24, 19)
        Me.BrandCheck.Name = "chkBrand"
        Me.BrandCheck.Size = New System.Drawing.Size(81, 17)
        Me.BrandCheck.TabIndex = 140
        Me.BrandCheck.Text = "CheckBox1"
        Me.BrandCheck.UseVisualStyleBackColor = True
        '
        'ChemicalNameCheck
        '
        Me.ChemicalNameCheck.AutoSize = True
        Me.ChemicalNameCheck.Location = New System.Drawing.Point(24, 56)
        Me.ChemicalNameCheck.Name = "chkChemicalName"
        Me.ChemicalNameCheck.Size = New System.Drawing.Size(81, 17)
        Me.ChemicalNameCheck.TabIndex = 141
        Me.ChemicalNameCheck.Text = "CheckBox1"
        Me.ChemicalNameCheck.UseVisualStyleBackColor = True
        '
        'AppearanceCheck
        '
        Me.AppearanceCheck.AutoSize = True
        Me.AppearanceCheck.Location = New System.Drawing.Point(235, 37)
        Me.AppearanceCheck.Name = "chkAppearance"
        Me.AppearanceCheck.Size = New System.Drawing.Size(81, 17)
        Me.AppearanceCheck.TabIndex = 143
        Me.AppearanceCheck.Text = "CheckBox1"
        Me.AppearanceCheck.UseVisualStyleBackColor = True
        '
        'PrinterDialogBox
        '
        Me.PrinterDialogBox.UseEXDialog = True
        '
        'frmPrintOptionsProductsDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(461, 396)
        Me.Controls.Add(Me.ItemsGroup)
        Me.Controls.Add(Me.ChemicalsGroup)
        Me.Controls.Add(Me.ChangePageSetupLabel)
        Me.Controls.Add(Me.PageSetupToolStrip)
        Me.Controls.Add(Me.ChangeFontLabel)
        Me.Controls.Add(Me.FontToolStrip)
        Me.Controls.Add(Me.HeaderCheck)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.ApplyButton)
        Me.Controls.Add(Me.SelectLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrintOptionsProductsDialog"
        Me.ShowInTaskbar = False
        Me.Text = "frmPrintOptionsProducts"
        Me.PageSetupToolStrip.ResumeLayout(False)
        Me.PageSetupToolStrip.PerformLayout()
        Me.FontToolStrip.ResumeLayout(False)
        Me.FontToolStrip.PerformLayout()
        Me.ChemicalsGroup.ResumeLayout(False)
        Me.ChemicalsGroup.PerformLayout()
        Me.ItemsGroup.ResumeLayout(False)
        Me.ItemsGroup.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ChangePageSetupLabel As System.Windows.Forms.Label
    Friend WithEvents PageSetupToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents PageSetupButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ChangeFontLabel As System.Windows.Forms.Label
    Friend WithEvents FontToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents FontButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PhPlusCheck As System.Windows.Forms.CheckBox
    Friend WithEvents PhMinCheck As System.Windows.Forms.CheckBox
    Friend WithEvents HeaderCheck As System.Windows.Forms.CheckBox
    Friend Shadows WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents ApplyButton As System.Windows.Forms.Button
    Friend WithEvents SelectLabel As System.Windows.Forms.Label
    Friend WithEvents TaPlusCheck As System.Windows.Forms.CheckBox
    Friend WithEvents TaMinCheck As System.Windows.Forms.CheckBox
    Friend WithEvents CaPlusCheck As System.Windows.Forms.CheckBox
    Friend WithEvents ChPlusCheck As System.Windows.Forms.CheckBox
    Friend WithEvents SelectAllProductsCheck As System.Windows.Forms.CheckBox
    Friend WithEvents ChemicalsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ItemsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents DescriptionCheck As System.Windows.Forms.CheckBox
    Friend WithEvents BrandCheck As System.Windows.Forms.CheckBox
    Friend WithEvents ChemicalNameCheck As System.Windows.Forms.CheckBox
    Friend WithEvents AppearanceCheck As System.Windows.Forms.CheckBox
    Friend WithEvents SelectAllItemsCheck As System.Windows.Forms.CheckBox
    Friend WithEvents InfoPlusCheck As System.Windows.Forms.CheckBox
    Friend WithEvents ConcentrationCheck As System.Windows.Forms.CheckBox
    Friend WithEvents PageSetupBox As System.Windows.Forms.PageSetupDialog
    Friend WithEvents PrinterDialogBox As System.Windows.Forms.PrintDialog
    Friend WithEvents Document As System.Drawing.Printing.PrintDocument
    Friend WithEvents FontDialogBox As System.Windows.Forms.FontDialog
End Class
