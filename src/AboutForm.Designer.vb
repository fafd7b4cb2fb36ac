<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AboutForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AboutForm))
        Me.FadeInTimer = New System.Windows.Forms.Timer(Me.components)
        Me.CloseButton = New System.Windows.Forms.PictureBox()
        Me.LogoPicture = New System.Windows.Forms.PictureBox()
        Me.ProductNameLabel = New System.Windows.Forms.Label()
        Me.VersionLabel = New System.Windows.Forms.Label()
        Me.CompanyNameLabel = New System.Windows.Forms.Label()
        Me.TradeNamesLabel = New System.Windows.Forms.Label()
        Me.CopyProtectionLabel = New System.Windows.Forms.Label()
        Me.CopyrightLabel = New System.Windows.Forms.Label()
        Me.CopyrightSymbolLabel = New System.Windows.Forms.Label()
        Me.CopyrightHolderLabel = New System.Windows.Forms.Label()
        Me.AllRightsReservedLabel = New System.Windows.Forms.Label()
        Me.FadeOutTimer = New System.Windows.Forms.Timer(Me.components)
        Me.LicenseNumberLabel = New System.Windows.Forms.Label()
        Me.CheckedPicture = New System.Windows.Forms.PictureBox()
        Me.DelayTimer = New System.Windows.Forms.Timer(Me.components)
        CType(Me.CloseButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LogoPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckedPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FadeInTimer
        '
        Me.FadeInTimer.Interval = 20
        '
        'CloseButton
        '
        Me.CloseButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CloseButton.BackColor = System.Drawing.Color.Transparent
        Me.CloseButton.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
        Me.CloseButton.Location = New System.Drawing.Point(361, 0)
        Me.CloseButton.Name = "PictureBox7"
        Me.CloseButton.Size = New System.Drawing.Size(16, 16)
        Me.CloseButton.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CloseButton.TabIndex = 75
        Me.CloseButton.TabStop = False
        '
        'LogoPicture
        '
        Me.LogoPicture.BackColor = System.Drawing.Color.Transparent
        Me.LogoPicture.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.LogoPicture.Location = New System.Drawing.Point(48, 13)
        Me.LogoPicture.Name = "PictureBox1"
        Me.LogoPicture.Size = New System.Drawing.Size(40, 37)
        Me.LogoPicture.TabIndex = 76
        Me.LogoPicture.TabStop = False
        '
        'ProductNameLabel
        '
        Me.ProductNameLabel.AutoSize = True
        Me.ProductNameLabel.BackColor = System.Drawing.Color.Transparent
        Me.ProductNameLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProductNameLabel.Location = New System.Drawing.Point(94, 13)
        Me.ProductNameLabel.Name = "lblProductName"
        Me.ProductNameLabel.Size = New System.Drawing.Size(72, 24)
        Me.ProductNameLabel.TabIndex = 77
        Me.ProductNameLabel.Text = "Label1"
        '
        'VersionLabel
        '
        Me.VersionLabel.AutoSize = True
        Me.VersionLabel.BackColor = System.Drawing.Color.Transparent
        Me.VersionLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VersionLabel.Location = New System.Drawing.Point(97, 33)
        Me.VersionLabel.Name = "lblVersion"
        Me.VersionLabel.Size = New System.Drawing.Size(49, 16)
        Me.VersionLabel.TabIndex = 78
        Me.VersionLabel.Text = "Label1"
        '
        'CompanyNameLabel
        '
        Me.CompanyNameLabel.AutoSize = True
        Me.CompanyNameLabel.BackColor = System.Drawing.Color.Transparent
        Me.CompanyNameLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CompanyNameLabel.Location = New System.Drawing.Point(40, 82)
        Me.CompanyNameLabel.Name = "lblCompanyName"
        Me.CompanyNameLabel.Size = New System.Drawing.Size(57, 18)
        Me.CompanyNameLabel.TabIndex = 79
        Me.CompanyNameLabel.Text = "Label1"
        '
        'TradeNamesLabel
        '
        Me.TradeNamesLabel.AutoSize = True
        Me.TradeNamesLabel.BackColor = System.Drawing.Color.Transparent
        Me.TradeNamesLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TradeNamesLabel.Location = New System.Drawing.Point(40, 109)
        Me.TradeNamesLabel.Name = "lblTradeNames"
        Me.TradeNamesLabel.Size = New System.Drawing.Size(57, 18)
        Me.TradeNamesLabel.TabIndex = 80
        Me.TradeNamesLabel.Text = "Label1"
        '
        'CopyProtectionLabel
        '
        Me.CopyProtectionLabel.BackColor = System.Drawing.Color.Transparent
        Me.CopyProtectionLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CopyProtectionLabel.Location = New System.Drawing.Point(41, 131)
        Me.CopyProtectionLabel.Name = "lblCopyProtectionWarning"
        Me.CopyProtectionLabel.Size = New System.Drawing.Size(305, 82)
        Me.CopyProtectionLabel.TabIndex = 81
        Me.CopyProtectionLabel.Text = "Label1"
        Me.CopyProtectionLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CopyrightLabel
        '
        Me.CopyrightLabel.AutoSize = True
        Me.CopyrightLabel.BackColor = System.Drawing.Color.Transparent
        Me.CopyrightLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CopyrightLabel.Location = New System.Drawing.Point(42, 218)
        Me.CopyrightLabel.Name = "lblCopyright"
        Me.CopyrightLabel.Size = New System.Drawing.Size(39, 13)
        Me.CopyrightLabel.TabIndex = 82
        Me.CopyrightLabel.Text = "Label1"
        '
        'CopyrightSymbolLabel
        '
        Me.CopyrightSymbolLabel.AutoSize = True
        Me.CopyrightSymbolLabel.BackColor = System.Drawing.Color.Transparent
        Me.CopyrightSymbolLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CopyrightSymbolLabel.Location = New System.Drawing.Point(122, 214)
        Me.CopyrightSymbolLabel.Name = "lblCopyrichtSymbol"
        Me.CopyrightSymbolLabel.Size = New System.Drawing.Size(57, 20)
        Me.CopyrightSymbolLabel.TabIndex = 83
        Me.CopyrightSymbolLabel.Text = "Label1"
        '
        'CopyrightHolderLabel
        '
        Me.CopyrightHolderLabel.AutoSize = True
        Me.CopyrightHolderLabel.BackColor = System.Drawing.Color.Transparent
        Me.CopyrightHolderLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CopyrightHolderLabel.Location = New System.Drawing.Point(200, 218)
        Me.CopyrightHolderLabel.Name = "lblCopyrightHolder"
        Me.CopyrightHolderLabel.Size = New System.Drawing.Size(39, 13)
        Me.CopyrightHolderLabel.TabIndex = 84
        Me.CopyrightHolderLabel.Text = "Label1"
        '
        'AllRightsReservedLabel
        '
        Me.AllRightsReservedLabel.AutoSize = True
        Me.AllRightsReservedLabel.BackColor = System.Drawing.Color.Transparent
        Me.AllRightsReservedLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AllRightsReservedLabel.Location = New System.Drawing.Point(275, 219)
        Me.AllRightsReservedLabel.Name = "lblAllRightsReserved"
        Me.AllRightsReservedLabel.Size = New System.Drawing.Size(32, 12)
        Me.AllRightsReservedLabel.TabIndex = 85
        Me.AllRightsReservedLabel.Text = "Label1"
        '
        'FadeOutTimer
        '
        Me.FadeOutTimer.Interval = 20
        '
        'LicenseNumberLabel
        '
        Me.LicenseNumberLabel.AutoSize = True
        Me.LicenseNumberLabel.BackColor = System.Drawing.Color.Transparent
        Me.LicenseNumberLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LicenseNumberLabel.Location = New System.Drawing.Point(42, 53)
        Me.LicenseNumberLabel.Name = "lblLicenseNumber"
        Me.LicenseNumberLabel.Size = New System.Drawing.Size(45, 15)
        Me.LicenseNumberLabel.TabIndex = 86
        Me.LicenseNumberLabel.Text = "Label1"
        Me.LicenseNumberLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckedPicture
        '
        Me.CheckedPicture.BackColor = System.Drawing.Color.Transparent
        Me.CheckedPicture.Image = CType(resources.GetObject("picChecked.Image"), System.Drawing.Image)
        Me.CheckedPicture.Location = New System.Drawing.Point(296, 32)
        Me.CheckedPicture.Name = "picChecked"
        Me.CheckedPicture.Size = New System.Drawing.Size(15, 15)
        Me.CheckedPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CheckedPicture.TabIndex = 87
        Me.CheckedPicture.TabStop = False
        Me.CheckedPicture.Visible = False
        '
        'DelayTimer
        '
        Me.DelayTimer.Interval = 50
        '
        'AboutForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(378, 240)
        Me.ControlBox = False
        Me.Controls.Add(Me.CheckedPicture)
        Me.Controls.Add(Me.LicenseNumberLabel)
        Me.Controls.Add(Me.AllRightsReservedLabel)
        Me.Controls.Add(Me.CopyrightHolderLabel)
        Me.Controls.Add(Me.CopyrightSymbolLabel)
        Me.Controls.Add(Me.CopyrightLabel)
        Me.Controls.Add(Me.CopyProtectionLabel)
        Me.Controls.Add(Me.TradeNamesLabel)
        Me.Controls.Add(Me.CompanyNameLabel)
        Me.Controls.Add(Me.VersionLabel)
        Me.Controls.Add(Me.ProductNameLabel)
        Me.Controls.Add(Me.LogoPicture)
        Me.Controls.Add(Me.CloseButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmInfo"
        Me.Opacity = 0.1R
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "frmInfo"
        Me.TopMost = True
        CType(Me.CloseButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LogoPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckedPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FadeInTimer As System.Windows.Forms.Timer
    Friend WithEvents CloseButton As PictureBox
    Friend WithEvents LogoPicture As PictureBox
    Friend WithEvents ProductNameLabel As Label
    Friend WithEvents VersionLabel As Label
    Friend WithEvents CompanyNameLabel As Label
    Friend WithEvents TradeNamesLabel As Label
    Friend WithEvents CopyProtectionLabel As Label
    Friend WithEvents CopyrightLabel As Label
    Friend WithEvents CopyrightSymbolLabel As Label
    Friend WithEvents CopyrightHolderLabel As Label
    Friend WithEvents AllRightsReservedLabel As Label
    Friend WithEvents FadeOutTimer As System.Windows.Forms.Timer
    Friend WithEvents LicenseNumberLabel As Label
    Friend WithEvents CheckedPicture As PictureBox
    Friend WithEvents DelayTimer As System.Windows.Forms.Timer

End Class
