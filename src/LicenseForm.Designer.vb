<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LicenseForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LicenseForm))
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.LicenseText = New System.Windows.Forms.RichTextBox()
        Me.Toolbar = New System.Windows.Forms.ToolStrip()
        Me.SaveButton = New System.Windows.Forms.ToolStripButton()
        Me.SaveSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.CopyButton = New System.Windows.Forms.ToolStripButton()
        Me.PrintSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.PrintButton = New System.Windows.Forms.ToolStripButton()
        Me.DocumentToPrint = New System.Drawing.Printing.PrintDocument()
        Me.PrintOptions = New System.Windows.Forms.PrintDialog()
        Me.SaveDialog = New System.Windows.Forms.SaveFileDialog()
        Me.Toolbar.SuspendLayout()
        Me.SuspendLayout()
        '
        'CloseButton
        '
        Me.CloseButton.Location = New System.Drawing.Point(225, 267)
        Me.CloseButton.Name = "btnClose"
        Me.CloseButton.Size = New System.Drawing.Size(75, 22)
        Me.CloseButton.TabIndex = 0
        Me.CloseButton.Text = "Button1"
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'LicenseText
        '
        Me.LicenseText.BackColor = System.Drawing.SystemColors.Window
        Me.LicenseText.Location = New System.Drawing.Point(0, 1)
        Me.LicenseText.Name = "RTB1"
        Me.LicenseText.ReadOnly = True
        Me.LicenseText.Size = New System.Drawing.Size(524, 258)
        Me.LicenseText.TabIndex = 7
        Me.LicenseText.Text = Global.My.Resources.ResEnglishUS.H117
        '
        'Toolbar
        '
        Me.Toolbar.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Toolbar.BackColor = System.Drawing.SystemColors.Control
        Me.Toolbar.Dock = System.Windows.Forms.DockStyle.None
        Me.Toolbar.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.Toolbar.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.Toolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveButton, Me.SaveSeparator, Me.CopyButton, Me.PrintSeparator, Me.PrintButton})
        Me.Toolbar.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.Toolbar.Location = New System.Drawing.Point(362, 262)
        Me.Toolbar.Name = "ToolStrip1"
        Me.Toolbar.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.Toolbar.Size = New System.Drawing.Size(130, 31)
        Me.Toolbar.TabIndex = 86
        Me.Toolbar.Text = "ToolStrip1"
        '
        'SaveButton
        '
        Me.SaveButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SaveButton.Image = CType(resources.GetObject("tsbSave.Image"), System.Drawing.Image)
        Me.SaveButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveButton.Name = "tsbSave"
        Me.SaveButton.Size = New System.Drawing.Size(28, 28)
        Me.SaveButton.Text = "ToolStripButton1"
        '
        'SaveSeparator
        '
        Me.SaveSeparator.Name = "ToolStripSeparator2"
        Me.SaveSeparator.Size = New System.Drawing.Size(6, 31)
        '
        'CopyButton
        '
        Me.CopyButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CopyButton.Image = CType(resources.GetObject("tsbCopy.Image"), System.Drawing.Image)
        Me.CopyButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CopyButton.Name = "tsbCopy"
        Me.CopyButton.Size = New System.Drawing.Size(28, 28)
        Me.CopyButton.Text = "ToolStripButton1"
        '
        'PrintSeparator
        '
        Me.PrintSeparator.Name = "ToolStripSeparator1"
        Me.PrintSeparator.Size = New System.Drawing.Size(6, 31)
        '
        'PrintButton
        '
        Me.PrintButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PrintButton.Image = CType(resources.GetObject("tsbPrint.Image"), System.Drawing.Image)
        Me.PrintButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PrintButton.Name = "tsbPrint"
        Me.PrintButton.Size = New System.Drawing.Size(28, 28)
        Me.PrintButton.Text = "ToolStripButton1"
        '
        'PrintOptions
        '
        Me.PrintOptions.UseEXDialog = True
        '
        'LicenseForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(526, 294)
        Me.ControlBox = False
        Me.Controls.Add(Me.Toolbar)
        Me.Controls.Add(Me.LicenseText)
        Me.Controls.Add(Me.CloseButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmInfoLicense"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.TopMost = True
        Me.Toolbar.ResumeLayout(False)
        Me.Toolbar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents LicenseText As System.Windows.Forms.RichTextBox
    Friend WithEvents Toolbar As System.Windows.Forms.ToolStrip
    Friend WithEvents CopyButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DocumentToPrint As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintOptions As System.Windows.Forms.PrintDialog
    Friend WithEvents SaveButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents SaveSeparator As System.Windows.Forms.ToolStripSeparator
End Class
