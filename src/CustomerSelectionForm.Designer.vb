<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CustomerSelectionForm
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
        Me.CustomerList = New System.Windows.Forms.CheckedListBox()
        Me.PrintButton = New System.Windows.Forms.Button()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.SelectLabel = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'CustomerList
        '
        Me.CustomerList.CheckOnClick = True
        Me.CustomerList.FormattingEnabled = True
        Me.CustomerList.Location = New System.Drawing.Point(13, 52)
        Me.CustomerList.Name = "clbCustomers"
        Me.CustomerList.Size = New System.Drawing.Size(326, 229)
        Me.CustomerList.Sorted = True
        Me.CustomerList.TabIndex = 0
        '
        'PrintButton
        '
        Me.PrintButton.Location = New System.Drawing.Point(72, 292)
        Me.PrintButton.Name = "btnPrintCustromer"
        Me.PrintButton.Size = New System.Drawing.Size(73, 25)
        Me.PrintButton.TabIndex = 1
        Me.PrintButton.Text = "Button1"
        Me.PrintButton.UseVisualStyleBackColor = True
        '
        'CancelButton
        '
        Me.CancelButton.Location = New System.Drawing.Point(205, 292)
        Me.CancelButton.Name = "btnCancel"
        Me.CancelButton.Size = New System.Drawing.Size(73, 25)
        Me.CancelButton.TabIndex = 2
        Me.CancelButton.Text = "Button2"
        Me.CancelButton.UseVisualStyleBackColor = True
        '
        'SelectLabel
        '
        Me.SelectLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SelectLabel.ForeColor = System.Drawing.Color.Navy
        Me.SelectLabel.Location = New System.Drawing.Point(9, 0)
        Me.SelectLabel.Name = "lblSelect"
        Me.SelectLabel.Size = New System.Drawing.Size(334, 51)
        Me.SelectLabel.TabIndex = 148
        Me.SelectLabel.Text = "Label1"
        '
        'CustomerSelectionForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(353, 329)
        Me.Controls.Add(Me.SelectLabel)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.PrintButton)
        Me.Controls.Add(Me.CustomerList)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrintCustomerSelection"
        Me.ShowInTaskbar = False
        Me.Text = "frmPrintCustomerSelection"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CustomerList As System.Windows.Forms.CheckedListBox
    Friend WithEvents PrintButton As System.Windows.Forms.Button
    Friend WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents SelectLabel As System.Windows.Forms.Label
End Class
