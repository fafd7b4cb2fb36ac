<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AccessKeyForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AccessKeyForm))
        Me.ContinueButton = New System.Windows.Forms.Button
        Me.CancelButton = New System.Windows.Forms.Button
        Me.AgreeCheckBox = New System.Windows.Forms.CheckBox
        Me.LicenseWarningLabel = New System.Windows.Forms.Label
        Me.LicenseRichText = New System.Windows.Forms.RichTextBox
        Me.LicenseIdTextBox = New System.Windows.Forms.TextBox
        Me.CodeTextBox = New System.Windows.Forms.TextBox
        Me.AccessKeyTextBox = New System.Windows.Forms.TextBox
        Me.StartUpsWarningLabel = New System.Windows.Forms.Label
        Me.LicenseIdLabel = New System.Windows.Forms.Label
        Me.CodeLabel = New System.Windows.Forms.Label
        Me.KeyLabel = New System.Windows.Forms.Label
        Me.OpenMailEditorButton = New System.Windows.Forms.Button
        Me.OpenMailEditorLabel = New System.Windows.Forms.Label
        Me.SendMailLabel = New System.Windows.Forms.Label
        Me.RequestChoicesLabel = New System.Windows.Forms.Label
        Me.ShowTxtButton = New System.Windows.Forms.Button
        Me.CloseTextPicture = New System.Windows.Forms.PictureBox
        Me.ShowTxtRichText = New System.Windows.Forms.RichTextBox
        Me.ShowTxtMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.PrintDoc = New System.Drawing.Printing.PrintDocument
        Me.PrintSetupDialog = New System.Windows.Forms.PrintDialog
        Me.MainToolStrip = New System.Windows.Forms.ToolStrip
        Me.SaveToolButton = New System.Windows.Forms.ToolStripButton
        Me.CopySeparator = New System.Windows.Forms.ToolStripSeparator
        Me.CopyToolButton = New System.Windows.Forms.ToolStripButton
        Me.PrintSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.PrintToolButton = New System.Windows.Forms.ToolStripButton
        Me.SaveRtfDialog = New System.Windows.Forms.SaveFileDialog
        Me.StartupTimer = New System.Windows.Forms.Timer(Me.components)
        CType(Me.CloseTextPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainToolStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnContinue
        '
        Me.ContinueButton.Location = New System.Drawing.Point(144, 548)
        Me.ContinueButton.Name = "btnContinue"
        Me.ContinueButton.Size = New System.Drawing.Size(103, 22)
        Me.ContinueButton.TabIndex = 0
        Me.ContinueButton.Text = "Cont."
        Me.ContinueButton.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.CancelButton.Location = New System.Drawing.Point(314, 548)
        Me.CancelButton.Name = "btnCancel"
        Me.CancelButton.Size = New System.Drawing.Size(103, 22)
        Me.CancelButton.TabIndex = 1
        Me.CancelButton.Text = "Canc."
        Me.CancelButton.UseVisualStyleBackColor = True
        '
        'chkAgree
        '
        Me.AgreeCheckBox.AutoSize = True
        Me.AgreeCheckBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AgreeCheckBox.ForeColor = System.Drawing.Color.Navy
        Me.AgreeCheckBox.Location = New System.Drawing.Point(15, 513)
        Me.AgreeCheckBox.Name = "chkAgree"
        Me.AgreeCheckBox.Size = New System.Drawing.Size(104, 20)
        Me.AgreeCheckBox.TabIndex = 2
        Me.AgreeCheckBox.Text = "CheckBox1"
        Me.AgreeCheckBox.UseVisualStyleBackColor = True
        '
        'lblLicenseWarning
        '
        Me.LicenseWarningLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LicenseWarningLabel.ForeColor = System.Drawing.Color.Navy
        Me.LicenseWarningLabel.Location = New System.Drawing.Point(12, 365)
        Me.LicenseWarningLabel.Name = "lblLicenseWarning"
        Me.LicenseWarningLabel.Size = New System.Drawing.Size(536, 26)
        Me.LicenseWarningLabel.TabIndex = 4
        Me.LicenseWarningLabel.Text = "Label1"
        '
        'RTB1
        '
        Me.LicenseRichText.BackColor = System.Drawing.SystemColors.Window
        Me.LicenseRichText.Location = New System.Drawing.Point(15, 392)
        Me.LicenseRichText.Name = "RTB1"
        Me.LicenseRichText.ReadOnly = True
        Me.LicenseRichText.Size = New System.Drawing.Size(533, 115)
        Me.LicenseRichText.TabIndex = 6
        Me.LicenseRichText.Text = My.Resources.ResEnglishUS.H117
        '
        'txtLicenseID
        '
        Me.LicenseIdTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.LicenseIdTextBox.Location = New System.Drawing.Point(175, 134)
        Me.LicenseIdTextBox.Name = "txtLicenseID"
        Me.LicenseIdTextBox.ReadOnly = True
        Me.LicenseIdTextBox.Size = New System.Drawing.Size(212, 20)
        Me.LicenseIdTextBox.TabIndex = 7
        Me.LicenseIdTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCode
        '
        Me.CodeTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.CodeTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodeTextBox.Location = New System.Drawing.Point(217, 160)
        Me.CodeTextBox.Name = "txtCode"
        Me.CodeTextBox.ReadOnly = True
        Me.CodeTextBox.Size = New System.Drawing.Size(127, 26)
        Me.CodeTextBox.TabIndex = 8
        Me.CodeTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtAccessKey
        '
        Me.AccessKeyTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AccessKeyTextBox.Location = New System.Drawing.Point(217, 323)
        Me.AccessKeyTextBox.Name = "txtAccessKey"
        Me.AccessKeyTextBox.Size = New System.Drawing.Size(125, 26)
        Me.AccessKeyTextBox.TabIndex = 9
        '
        'lblStartUpsWarning
        '
        Me.StartUpsWarningLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartUpsWarningLabel.ForeColor = System.Drawing.Color.Red
        Me.StartUpsWarningLabel.Location = New System.Drawing.Point(15, 2)
        Me.StartUpsWarningLabel.Name = "lblStartUpsWarning"
        Me.StartUpsWarningLabel.Size = New System.Drawing.Size(531, 130)
        Me.StartUpsWarningLabel.TabIndex = 10
        Me.StartUpsWarningLabel.Text = "lblStartUpsWarning"
        '
        'lblLicenseID
        '
        Me.LicenseIdLabel.Location = New System.Drawing.Point(3, 135)
        Me.LicenseIdLabel.Name = "lblLicenseID"
        Me.LicenseIdLabel.Size = New System.Drawing.Size(169, 17)
        Me.LicenseIdLabel.TabIndex = 11
        Me.LicenseIdLabel.Text = "Label1"
        Me.LicenseIdLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCode
        '
        Me.CodeLabel.Location = New System.Drawing.Point(48, 166)
        Me.CodeLabel.Name = "lblCode"
        Me.CodeLabel.Size = New System.Drawing.Size(169, 17)
        Me.CodeLabel.TabIndex = 12
        Me.CodeLabel.Text = "Label1"
        Me.CodeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblKey
        '
        Me.KeyLabel.Location = New System.Drawing.Point(48, 329)
        Me.KeyLabel.Name = "lblKey"
        Me.KeyLabel.Size = New System.Drawing.Size(169, 17)
        Me.KeyLabel.TabIndex = 13
        Me.KeyLabel.Text = "Label1"
        Me.KeyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnOpenMailEditor
        '
        Me.OpenMailEditorButton.Location = New System.Drawing.Point(406, 218)
        Me.OpenMailEditorButton.Name = "btnOpenMailEditor"
        Me.OpenMailEditorButton.Size = New System.Drawing.Size(142, 21)
        Me.OpenMailEditorButton.TabIndex = 14
        Me.OpenMailEditorButton.Text = "Button1"
        Me.OpenMailEditorButton.UseVisualStyleBackColor = True
        '
        'lblOpenMailEditor
        '
        Me.OpenMailEditorLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpenMailEditorLabel.Location = New System.Drawing.Point(12, 222)
        Me.OpenMailEditorLabel.Name = "lblOpenMailEditor"
        Me.OpenMailEditorLabel.Size = New System.Drawing.Size(388, 31)
        Me.OpenMailEditorLabel.TabIndex = 16
        Me.OpenMailEditorLabel.Text = "Label1"
        '
        'lblSendMailManually
        '
        Me.SendMailLabel.Location = New System.Drawing.Point(12, 256)
        Me.SendMailLabel.Name = "lblSendMailManually"
        Me.SendMailLabel.Size = New System.Drawing.Size(388, 64)
        Me.SendMailLabel.TabIndex = 18
        Me.SendMailLabel.Text = "Label1"
        '
        'lblRequestChoices
        '
        Me.RequestChoicesLabel.AutoSize = True
        Me.RequestChoicesLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RequestChoicesLabel.Location = New System.Drawing.Point(12, 192)
        Me.RequestChoicesLabel.Name = "lblRequestChoices"
        Me.RequestChoicesLabel.Size = New System.Drawing.Size(51, 15)
        Me.RequestChoicesLabel.TabIndex = 19
        Me.RequestChoicesLabel.Text = "Label1"
        '
        'btnShowTxt
        '
        Me.ShowTxtButton.Location = New System.Drawing.Point(406, 266)
        Me.ShowTxtButton.Name = "btnShowTxt"
        Me.ShowTxtButton.Size = New System.Drawing.Size(142, 21)
        Me.ShowTxtButton.TabIndex = 20
        Me.ShowTxtButton.Text = "Button1"
        Me.ShowTxtButton.UseVisualStyleBackColor = True
        '
        'picCloseText
        '
        Me.CloseTextPicture.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CloseTextPicture.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CloseTextPicture.Image = CType(resources.GetObject("picCloseText.Image"), System.Drawing.Image)
        Me.CloseTextPicture.Location = New System.Drawing.Point(51, 130)
        Me.CloseTextPicture.Name = "picCloseText"
        Me.CloseTextPicture.Size = New System.Drawing.Size(16, 16)
        Me.CloseTextPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CloseTextPicture.TabIndex = 75
        Me.CloseTextPicture.TabStop = False
        Me.CloseTextPicture.Visible = False
        '
        'rtbShowTxt
        '
        Me.ShowTxtRichText.AutoWordSelection = True
        Me.ShowTxtRichText.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ShowTxtRichText.Location = New System.Drawing.Point(17, 122)
        Me.ShowTxtRichText.Name = "rtbShowTxt"
        Me.ShowTxtRichText.ReadOnly = True
        Me.ShowTxtRichText.Size = New System.Drawing.Size(51, 41)
        Me.ShowTxtRichText.TabIndex = 76
        Me.ShowTxtRichText.Text = My.Resources.ResEnglishUS.H117
        Me.ShowTxtRichText.Visible = False
        '
        'cmsShowTxt
        '
        Me.ShowTxtMenu.Name = "cmsShowTxt"
        Me.ShowTxtMenu.Size = New System.Drawing.Size(61, 4)
        '
        'dlgPrintDialog
        '
        Me.PrintSetupDialog.UseEXDialog = True
        '
        'ToolStrip1
        '
        Me.MainToolStrip.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.MainToolStrip.BackColor = System.Drawing.SystemColors.Control
        Me.MainToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.MainToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.MainToolStrip.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.MainToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveToolButton, Me.CopySeparator, Me.CopyToolButton, Me.PrintSeparator, Me.PrintToolButton})
        Me.MainToolStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.MainToolStrip.Location = New System.Drawing.Point(427, 508)
        Me.MainToolStrip.Name = "ToolStrip1"
        Me.MainToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.MainToolStrip.Size = New System.Drawing.Size(123, 39)
        Me.MainToolStrip.TabIndex = 85
        Me.MainToolStrip.Text = "ToolStrip1"
        '
        'tsbSave
        '
        Me.SaveToolButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SaveToolButton.Image = CType(resources.GetObject("tsbSave.Image"), System.Drawing.Image)
        Me.SaveToolButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveToolButton.Name = "tsbSave"
        Me.SaveToolButton.Size = New System.Drawing.Size(36, 36)
        Me.SaveToolButton.Text = "ToolStripButton1"
        '
        'ToolStripSeparator2
        '
        Me.CopySeparator.Name = "ToolStripSeparator2"
        Me.CopySeparator.Size = New System.Drawing.Size(6, 39)
        '
        'tsbCopy
        '
        Me.CopyToolButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CopyToolButton.Image = CType(resources.GetObject("tsbCopy.Image"), System.Drawing.Image)
        Me.CopyToolButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CopyToolButton.Name = "tsbCopy"
        Me.CopyToolButton.Size = New System.Drawing.Size(36, 36)
        Me.CopyToolButton.Text = "ToolStripButton1"
        '
        'ToolStripSeparator1
        '
        Me.PrintSeparator.Name = "ToolStripSeparator1"
        Me.PrintSeparator.Size = New System.Drawing.Size(6, 39)
        '
        'tsbPrint
        '
        Me.PrintToolButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PrintToolButton.Image = CType(resources.GetObject("tsbPrint.Image"), System.Drawing.Image)
        Me.PrintToolButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PrintToolButton.Name = "tsbPrint"
        Me.PrintToolButton.Size = New System.Drawing.Size(36, 36)
        Me.PrintToolButton.Text = "ToolStripButton1"
        '
        'tmrActivate
        '
        Me.StartupTimer.Interval = 50
        '
        'frmAccessKey
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(560, 581)
        Me.ControlBox = False
        Me.Controls.Add(Me.CloseTextPicture)
        Me.Controls.Add(Me.ShowTxtRichText)
        Me.Controls.Add(Me.ShowTxtButton)
        Me.Controls.Add(Me.MainToolStrip)
        Me.Controls.Add(Me.RequestChoicesLabel)
        Me.Controls.Add(Me.SendMailLabel)
        Me.Controls.Add(Me.OpenMailEditorLabel)
        Me.Controls.Add(Me.OpenMailEditorButton)
        Me.Controls.Add(Me.KeyLabel)
        Me.Controls.Add(Me.LicenseIdLabel)
        Me.Controls.Add(Me.CodeLabel)
        Me.Controls.Add(Me.StartUpsWarningLabel)
        Me.Controls.Add(Me.CodeTextBox)
        Me.Controls.Add(Me.LicenseIdTextBox)
        Me.Controls.Add(Me.AccessKeyTextBox)
        Me.Controls.Add(Me.LicenseRichText)
        Me.Controls.Add(Me.LicenseWarningLabel)
        Me.Controls.Add(Me.AgreeCheckBox)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.ContinueButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAccessKey"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmAccessKey"
        CType(Me.CloseTextPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainToolStrip.ResumeLayout(False)
        Me.MainToolStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ContinueButton As System.Windows.Forms.Button
    Friend Shadows WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents AgreeCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents LicenseWarningLabel As System.Windows.Forms.Label
    Friend WithEvents LicenseRichText As System.Windows.Forms.RichTextBox
    Friend WithEvents LicenseIdTextBox As System.Windows.Forms.TextBox
    Friend WithEvents CodeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AccessKeyTextBox As System.Windows.Forms.TextBox
    Friend WithEvents StartUpsWarningLabel As System.Windows.Forms.Label
    Friend WithEvents LicenseIdLabel As System.Windows.Forms.Label
    Friend WithEvents CodeLabel As System.Windows.Forms.Label
    Friend WithEvents KeyLabel As System.Windows.Forms.Label
    Friend WithEvents OpenMailEditorButton As System.Windows.Forms.Button
    Friend WithEvents OpenMailEditorLabel As System.Windows.Forms.Label
    Friend WithEvents SendMailLabel As System.Windows.Forms.Label
    Friend WithEvents RequestChoicesLabel As System.Windows.Forms.Label
    Friend WithEvents ShowTxtButton As System.Windows.Forms.Button
    Friend WithEvents CloseTextPicture As System.Windows.Forms.PictureBox
    Friend WithEvents ShowTxtRichText As System.Windows.Forms.RichTextBox
    Friend WithEvents ShowTxtMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents PrintDoc As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintSetupDialog As System.Windows.Forms.PrintDialog
    Friend WithEvents MainToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents PrintToolButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents CopyToolButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveToolButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents CopySeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveRtfDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents StartupTimer As System.Windows.Forms.Timer
End Class
