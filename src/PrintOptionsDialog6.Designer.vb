<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrintOptionsDialog6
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PrintOptionsDialog6))
        Me.PageSetupLabel = New System.Windows.Forms.Label()
        Me.PageSetupToolStrip = New System.Windows.Forms.ToolStrip()
        Me.PageSetupButton = New System.Windows.Forms.ToolStripButton()
        Me.FontLabel = New System.Windows.Forms.Label()
        Me.FontToolStrip = New System.Windows.Forms.ToolStrip()
        Me.FontButton = New System.Windows.Forms.ToolStripButton()
        Me.PoolParamCheck = New System.Windows.Forms.CheckBox()
        Me.CustAndPoolCheck = New System.Windows.Forms.CheckBox()
        Me.HeaderCheck = New System.Windows.Forms.CheckBox()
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
        Me.PageSetupLabel.TabIndex = 137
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
        'FontLabel
        '
        Me.FontLabel.AutoSize = True
        Me.FontLabel.Location = New System.Drawing.Point(49, 80)
        Me.FontLabel.Name = "lblChangeFont"
        Me.FontLabel.Size = New System.Drawing.Size(39, 13)
        Me.FontLabel.TabIndex = 135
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
        'PoolParamCheck
        '
        Me.PoolParamCheck.AutoSize = True
        Me.PoolParamCheck.Location = New System.Drawing.Point(31, 156)
        Me.PoolParamCheck.Name = "chkPoolParam"
        Me.PoolParamCheck.Size = New System.Drawing.Size(81, 17)
        Me.PoolParamCheck.TabIndex = 133
        Me.PoolParamCheck.Text = "CheckBox1"
        Me.PoolParamCheck.UseVisualStyleBackColor = True
        '
        'CustAndPoolCheck
        '
        Me.CustAndPoolCheck.AutoSize = True
        Me.CustAndPoolCheck.Location = New System.Drawing.Point(31, 131)
        Me.CustAndPoolCheck.Name = "chkCustAndPool"
        Me.CustAndPoolCheck.Size = New System.Drawing.Size(81, 17)
        Me.CustAndPoolCheck.TabIndex = 132
        Me.CustAndPoolCheck.Text = "CheckBox1"
        Me.CustAndPoolCheck.UseVisualStyleBackColor = True
        '
        'HeaderCheck
        '
        Me.HeaderCheck.AutoSize = True
        Me.HeaderCheck.Location = New System.Drawing.Point(31, 106)
        Me.HeaderCheck.Name = "chkHeader"
        Me.HeaderCheck.Size = New System.Drawing.Size(81, 17)
        Me.HeaderCheck.TabIndex = 131
        Me.HeaderCheck.Text = "CheckBox1"
        Me.HeaderCheck.UseVisualStyleBackColor = True
        '
        'CancelButton
        '
        Me.CancelButton.Location = New System.Drawing.Point(204, 184)
        Me.CancelButton.Name = "btnCancel"
        Me.CancelButton.Size = New System.Drawing.Size(80, 23)
        Me.CancelButton.TabIndex = 130
        Me.CancelButton.Text = "Button2"
        Me.CancelButton.UseVisualStyleBackColor = True
        '
        'ApplyButton
        '
        Me.ApplyButton.Location = New System.Drawing.Point(73, 184)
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
        Me.SelectLabel.Location = New System.Drawing.Point(4, 2)
        Me.SelectLabel.Name = "lblSelect"
        Me.SelectLabel.Size = New System.Drawing.Size(346, 36)
        Me.SelectLabel.TabIndex = 128
        Me.SelectLabel.Text = "Label1"
        '
        'PrintOptionsDialog6
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(354, 214)
        Me.Controls.Add(Me.PageSetupLabel)
        Me.Controls.Add(Me.PageSetupToolStrip)
        Me.Controls.Add(Me.FontLabel)
        Me.Controls.Add(Me.FontToolStrip)
        Me.Controls.Add(Me.PoolParamCheck)
        Me.Controls.Add(Me.CustAndPoolCheck)
        Me.Controls.Add(Me.HeaderCheck)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.ApplyButton)
        Me.Controls.Add(Me.SelectLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrintOptionsWaterBalanceDialog"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "frmPrintOptionsWaterBalanceDialog"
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
    Friend WithEvents PoolParamCheck As System.Windows.Forms.CheckBox
    Friend WithEvents CustAndPoolCheck As System.Windows.Forms.CheckBox
    Friend WithEvents HeaderCheck As System.Windows.Forms.CheckBox
    Friend WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents ApplyButton As System.Windows.Forms.Button
    Friend WithEvents SelectLabel As System.Windows.Forms.Label
End Class
