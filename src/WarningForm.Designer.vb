<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WarningForm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

    End Sub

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
        Me.WarningLabel = New System.Windows.Forms.Label
        Me.DoNotShowCheckBox = New System.Windows.Forms.CheckBox
        Me.ContinueButton = New System.Windows.Forms.Button
        Me.CancelButton = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'WarningLabel
        '
        Me.WarningLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WarningLabel.Location = New System.Drawing.Point(9, 4)
        Me.WarningLabel.Name = "lblWarning"
        Me.WarningLabel.Size = New System.Drawing.Size(356, 132)
        Me.WarningLabel.TabIndex = 0
        Me.WarningLabel.Text = "Label1"
        '
        'DoNotShowCheckBox
        '
        Me.DoNotShowCheckBox.AutoSize = True
        Me.DoNotShowCheckBox.Location = New System.Drawing.Point(15, 143)
        Me.DoNotShowCheckBox.Name = "chkDoNotShow"
        Me.DoNotShowCheckBox.Size = New System.Drawing.Size(81, 17)
        Me.DoNotShowCheckBox.TabIndex = 1
        Me.DoNotShowCheckBox.Text = "CheckBox1"
        Me.DoNotShowCheckBox.UseVisualStyleBackColor = True
        '
        'ContinueButton
        '
        Me.ContinueButton.Location = New System.Drawing.Point(72, 174)
        Me.ContinueButton.Name = "btnContinue"
        Me.ContinueButton.Size = New System.Drawing.Size(85, 23)
        Me.ContinueButton.TabIndex = 2
        Me.ContinueButton.Text = "Button1"
        Me.ContinueButton.UseVisualStyleBackColor = True
        '
        'CancelButton
        '
        Me.CancelButton.Location = New System.Drawing.Point(217, 174)
        Me.CancelButton.Name = "btnCancel"
        Me.CancelButton.Size = New System.Drawing.Size(85, 23)
        Me.CancelButton.TabIndex = 3
        Me.CancelButton.Text = "Button2"
        Me.CancelButton.UseVisualStyleBackColor = True
        '
        'WarningForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(374, 210)
        Me.ControlBox = False
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.ContinueButton)
        Me.Controls.Add(Me.DoNotShowCheckBox)
        Me.Controls.Add(Me.WarningLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmIRiMconnectDialog"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "frmIRiMconnectDialog"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents WarningLabel As System.Windows.Forms.Label
    Friend WithEvents DoNotShowCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ContinueButton As System.Windows.Forms.Button
    Friend WithEvents CancelButton As System.Windows.Forms.Button

End Class
