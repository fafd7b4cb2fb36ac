<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PoolMemoForm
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
        Me.PoolMemoText = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'txtMemo
        '
        Me.PoolMemoText.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PoolMemoText.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PoolMemoText.Location = New System.Drawing.Point(0, 1)
        Me.PoolMemoText.Multiline = True
        Me.PoolMemoText.Name = "txtMemo"
        Me.PoolMemoText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.PoolMemoText.Size = New System.Drawing.Size(314, 179)
        Me.PoolMemoText.TabIndex = 1
        '
        'frmMemoPool
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(315, 181)
        Me.Controls.Add(Me.PoolMemoText)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(3, 1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMemoPool"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "frmMemoPool"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PoolMemoText As System.Windows.Forms.TextBox
End Class
