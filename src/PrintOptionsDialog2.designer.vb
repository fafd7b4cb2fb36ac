<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrintOptionsDialog2
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PrintOptionsDialog2))
        Me.SelectLabel = New System.Windows.Forms.Label
        Me.ApplyButton = New System.Windows.Forms.Button
        Me.CancelButton = New System.Windows.Forms.Button
        Me.HeaderCheckBox = New System.Windows.Forms.CheckBox
        Me.CustomerCheckBox = New System.Windows.Forms.CheckBox
        Me.PoolCheckBox = New System.Windows.Forms.CheckBox
        Me.AcidDemandToolStrip = New System.Windows.Forms.ToolStrip
        Me.FontToolButton = New System.Windows.Forms.ToolStripButton
        Me.ChangeFontLabel = New System.Windows.Forms.Label
        Me.ChangePageSetupLabel = New System.Windows.Forms.Label
        Me.PageSetupToolStrip = New System.Windows.Forms.ToolStrip
        Me.PageSetupToolButton = New System.Windows.Forms.ToolStripButton
        Me.AcidDemandToolStrip.SuspendLayout()
        Me.PageSetupToolStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'SelectLabel
        '
        Me.SelectLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SelectLabel.ForeColor = System.Drawing.Color.Navy
        Me.SelectLabel.Location = New System.Drawing.Point(4, 2)
        Me.SelectLabel.Name = "lblSelect"
        Me.SelectLabel.Size = New System.Drawing.Size(348, 36)
        Me.SelectLabel.TabIndex = 4
        Me.SelectLabel.Text = "Label1"
        '
        'ApplyButton
        '
        Me.ApplyButton.Location = New System.Drawing.Point(73, 184)
        Me.ApplyButton.Name = "btnApply"
        Me.ApplyButton.Size = New System.Drawing.Size(80, 23)
        Me.ApplyButton.TabIndex = 5
        Me.ApplyButton.Text = "Button1"
        Me.ApplyButton.UseVisualStyleBackColor = True
        '
        'CancelButton
        '
        Me.CancelButton.Location = New System.Drawing.Point(204, 184)
        Me.CancelButton.Name = "btnCancel"
        Me.CancelButton.Size = New System.Drawing.Size(80, 23)
        Me.CancelButton.TabIndex = 6
        Me.CancelButton.Text = "Button2"
        Me.CancelButton.UseVisualStyleBackColor = True
        '
        'HeaderCheckBox
        '
        Me.HeaderCheckBox.AutoSize = True
        Me.HeaderCheckBox.Location = New System.Drawing.Point(31, 106)
        Me.HeaderCheckBox.Name = "chkHeader"
        Me.HeaderCheckBox.Size = New System.Drawing.Size(81, 17)
        Me.HeaderCheckBox.TabIndex = 7
        Me.HeaderCheckBox.Text = "CheckBox1"
        Me.HeaderCheckBox.UseVisualStyleBackColor = True
        '
        'CustomerCheckBox
        '
        Me.CustomerCheckBox.AutoSize = True
        Me.CustomerCheckBox.Location = New System.Drawing.Point(31, 131)
        Me.CustomerCheckBox.Name = "chkCustomer"
        Me.CustomerCheckBox.Size = New System.Drawing.Size(81, 17)
        Me.CustomerCheckBox.TabIndex = 8
        Me.CustomerCheckBox.Text = "CheckBox1"
        Me.CustomerCheckBox.UseVisualStyleBackColor = True
        '
        'PoolCheckBox
        '
        Me.PoolCheckBox.AutoSize = True
        Me.PoolCheckBox.Location = New System.Drawing.Point(31, 156)
        Me.PoolCheckBox.Name = "chkPool"
        Me.PoolCheckBox.Size = New System.Drawing.Size(81, 17)
        Me.PoolCheckBox.TabIndex = 9
        Me.PoolCheckBox.Text = "CheckBox1"
        Me.PoolCheckBox.UseVisualStyleBackColor = True
        '
        'AcidDemandToolStrip
        '
        Me.AcidDemandToolStrip.AllowMerge = False
        Me.AcidDemandToolStrip.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.AcidDemandToolStrip.BackColor = System.Drawing.SystemColors.Control
        Me.AcidDemandToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.AcidDemandToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.AcidDemandToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.AcidDemandToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FontToolButton})
        Me.AcidDemandToolStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.AcidDemandToolStrip.Location = New System.Drawing.Point(23, 73)
        Me.AcidDemandToolStrip.Name = "tlsAcidDemand"
        Me.AcidDemandToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.AcidDemandToolStrip.Size = New System.Drawing.Size(31, 31)
        Me.AcidDemandToolStrip.TabIndex = 124
        Me.AcidDemandToolStrip.Text = "ToolStrip3"
        '
        'FontToolButton
        '
        Me.FontToolButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.FontToolButton.Image = CType(resources.GetObject("tsbFont.Image"), System.Drawing.Image)
        Me.FontToolButton.ImageTransparentColor = System.Drawing.Color.White
        Me.FontToolButton.Name = "tsbFont"
        Me.FontToolButton.Size = New System.Drawing.Size(28, 28)
        '
        'ChangeFontLabel
        '
        Me.ChangeFontLabel.AutoSize = True
        Me.ChangeFontLabel.Location = New System.Drawing.Point(49, 80)
        Me.ChangeFontLabel.Name = "lblChangeFont"
        Me.ChangeFontLabel.Size = New System.Drawing.Size(39, 13)
        Me.ChangeFontLabel.TabIndex = 125
        Me.ChangeFontLabel.Text = "Label1"
        '
        'ChangePageSetupLabel
        '
        Me.ChangePageSetupLabel.AutoSize = True
        Me.ChangePageSetupLabel.Location = New System.Drawing.Point(49, 50)
        Me.ChangePageSetupLabel.Name = "lblChangePageSetup"
        Me.ChangePageSetupLabel.Size = New System.Drawing.Size(39, 13)
        Me.ChangePageSetupLabel.TabIndex = 127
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
        Me.PageSetupToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PageSetupToolButton})
        Me.PageSetupToolStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.PageSetupToolStrip.Location = New System.Drawing.Point(23, 43)
        Me.PageSetupToolStrip.Name = "ToolStrip1"
        Me.PageSetupToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.PageSetupToolStrip.Size = New System.Drawing.Size(31, 31)
        Me.PageSetupToolStrip.TabIndex = 126
        Me.PageSetupToolStrip.Text = "ToolStrip3"
        '
        'PageSetupToolButton
        '
        Me.PageSetupToolButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PageSetupToolButton.Image = CType(resources.GetObject("tsbPageSetup.Image"), System.Drawing.Image)
        Me.PageSetupToolButton.ImageTransparentColor = System.Drawing.Color.White
        Me.PageSetupToolButton.Name = "tsbPageSetup"
        Me.PageSetupToolButton.Size = New System.Drawing.Size(28, 28)
        '
        'PrintOptionsDialog2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(356, 216)
        Me.Controls.Add(Me.ChangePageSetupLabel)
        Me.Controls.Add(Me.PageSetupToolStrip)
        Me.Controls.Add(Me.ChangeFontLabel)
        Me.Controls.Add(Me.AcidDemandToolStrip)
        Me.Controls.Add(Me.PoolCheckBox)
        Me.Controls.Add(Me.CustomerCheckBox)
        Me.Controls.Add(Me.HeaderCheckBox)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.ApplyButton)
        Me.Controls.Add(Me.SelectLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrintOptionsAcidDemandDialog"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "frmPrintOptionsAcidDemandDialog"
        Me.AcidDemandToolStrip.ResumeLayout(False)
        Me.AcidDemandToolStrip.PerformLayout()
        Me.PageSetupToolStrip.ResumeLayout(False)
        Me.PageSetupToolStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SelectLabel As System.Windows.Forms.Label
    Friend WithEvents ApplyButton As System.Windows.Forms.Button
    Friend Shadows WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents HeaderCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CustomerCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents PoolCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents AcidDemandToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents FontToolButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ChangeFontLabel As System.Windows.Forms.Label
    Friend WithEvents ChangePageSetupLabel As System.Windows.Forms.Label
    Friend WithEvents PageSetupToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents PageSetupToolButton As System.Windows.Forms.ToolStripButton
End Class
