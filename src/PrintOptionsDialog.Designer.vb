<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrintOptionsDialog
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

    'Erforderlich für den Windows Form-Designer
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PrintOptionsDialog))
        Me.PageSetupLabel = New System.Windows.Forms.Label()
        Me.PageSetupToolStrip = New System.Windows.Forms.ToolStrip()
        Me.PageSetupButton = New System.Windows.Forms.ToolStripButton()
        Me.FontLabel = New System.Windows.Forms.Label()
        Me.FontToolStrip = New System.Windows.Forms.ToolStrip()
        Me.FontButton = New System.Windows.Forms.ToolStripButton()
        Me.PoolCheckBox = New System.Windows.Forms.CheckBox()
        Me.CustomerCheckBox = New System.Windows.Forms.CheckBox()
        Me.HeaderCheckBox = New System.Windows.Forms.CheckBox()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.ApplyButton = New System.Windows.Forms.Button()
        Me.SelectLabel = New System.Windows.Forms.Label()
        Me.PageSetupToolStrip.SuspendLayout()
        Me.FontToolStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'PageSetupLabel
        '
        Me.PageSetupLabel.AutoSize = True
        Me.PageSetupLabel.Location = New System.Drawing.Point(49, 50)
        Me.PageSetupLabel.Name = "lblChangePageSetup"
        Me.PageSetupLabel.Size = New System.Drawing.Size(39, 13)
        Me.PageSetupLabel.TabIndex = 147
        Me.PageSetupLabel.Text = "Label1"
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
        Me.PageSetupToolStrip.Location = New System.Drawing.Point(23, 43)
        Me.PageSetupToolStrip.Name = "ToolStrip1"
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
        'FontLabel
        '
        Me.FontLabel.AutoSize = True
        Me.FontLabel.Location = New System.Drawing.Point(49, 80)
        Me.FontLabel.Name = "lblChangeFont"
        Me.FontLabel.Size = New System.Drawing.Size(39, 13)
        Me.FontLabel.TabIndex = 145
        Me.FontLabel.Text = "Label1"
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
        Me.FontToolStrip.Location = New System.Drawing.Point(23, 73)
        Me.FontToolStrip.Name = "tlsAcidDemand"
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
        'PoolCheckBox
        '
        Me.PoolCheckBox.AutoSize = True
        Me.PoolCheckBox.Location = New System.Drawing.Point(31, 156)
        Me.PoolCheckBox.Name = "chkPool"
        Me.PoolCheckBox.Size = New System.Drawing.Size(81, 17)
        Me.PoolCheckBox.TabIndex = 143
        Me.PoolCheckBox.Text = "CheckBox1"
        Me.PoolCheckBox.UseVisualStyleBackColor = True
        '
        'CustomerCheckBox
        '
        Me.CustomerCheckBox.AutoSize = True
        Me.CustomerCheckBox.Location = New System.Drawing.Point(31, 131)
        Me.CustomerCheckBox.Name = "chkCustomer"
        Me.CustomerCheckBox.Size = New System.Drawing.Size(81, 17)
        Me.CustomerCheckBox.TabIndex = 142
        Me.CustomerCheckBox.Text = "CheckBox1"
        Me.CustomerCheckBox.UseVisualStyleBackColor = True
        '
        'HeaderCheckBox
        '
        Me.HeaderCheckBox.AutoSize = True
        Me.HeaderCheckBox.Location = New System.Drawing.Point(31, 106)
        Me.HeaderCheckBox.Name = "chkHeader"
        Me.HeaderCheckBox.Size = New System.Drawing.Size(81, 17)
        Me.HeaderCheckBox.TabIndex = 141
        Me.HeaderCheckBox.Text = "CheckBox1"
        Me.HeaderCheckBox.UseVisualStyleBackColor = True
        '
        'CancelButton
        '
        Me.CancelButton.Location = New System.Drawing.Point(204, 184)
        Me.CancelButton.Name = "btnCancel"
        Me.CancelButton.Size = New System.Drawing.Size(80, 23)
        Me.CancelButton.TabIndex = 140
        Me.CancelButton.Text = "Button2"
        Me.CancelButton.UseVisualStyleBackColor = True
        '
        'ApplyButton
        '
        Me.ApplyButton.Location = New System.Drawing.Point(73, 184)
        Me.ApplyButton.Name = "btnApply"
        Me.ApplyButton.Size = New System.Drawing.Size(80, 23)
        Me.ApplyButton.TabIndex = 139
        Me.ApplyButton.Text = "Button1"
        Me.ApplyButton.UseVisualStyleBackColor = True
        '
        'SelectLabel
        '
        Me.SelectLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SelectLabel.ForeColor = System.Drawing.Color.Navy
        Me.SelectLabel.Location = New System.Drawing.Point(4, 2)
        Me.SelectLabel.Name = "lblSelect"
        Me.SelectLabel.Size = New System.Drawing.Size(348, 36)
        Me.SelectLabel.TabIndex = 138
        Me.SelectLabel.Text = "Label1"
        '
        'PrintOptionsDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(356, 216)
        Me.Controls.Add(Me.PageSetupLabel)
        Me.Controls.Add(Me.PageSetupToolStrip)
        Me.Controls.Add(Me.FontLabel)
        Me.Controls.Add(Me.FontToolStrip)
        Me.Controls.Add(Me.PoolCheckBox)
        Me.Controls.Add(Me.CustomerCheckBox)
        Me.Controls.Add(Me.HeaderCheckBox)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.ApplyButton)
        Me.Controls.Add(Me.SelectLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrintOptionsSWCDialog"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "frmPrintOptionsSWCDialog"
        Me.PageSetupToolStrip.ResumeLayout(False)
        Me.PageSetupToolStrip.PerformLayout()
        Me.FontToolStrip.ResumeLayout(False)
        Me.FontToolStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PageSetupLabel As System.Windows.Forms.Label
    Friend WithEvents PageSetupToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents PageSetupButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents FontLabel As System.Windows.Forms.Label
    Friend WithEvents FontToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents FontButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PoolCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CustomerCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents HeaderCheckBox As System.Windows.Forms.CheckBox
    Friend Shadows WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents ApplyButton As System.Windows.Forms.Button
    Friend WithEvents SelectLabel As System.Windows.Forms.Label
End Class
