<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProductSelectionForm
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
        Me.components = New System.ComponentModel.Container
        Me.CategoryList1 = New System.Windows.Forms.CheckedListBox
        Me.CategoryList2 = New System.Windows.Forms.CheckedListBox
        Me.CategoryList3 = New System.Windows.Forms.CheckedListBox
        Me.CategoryList4 = New System.Windows.Forms.CheckedListBox
        Me.CategoryList5 = New System.Windows.Forms.CheckedListBox
        Me.CategoryList6 = New System.Windows.Forms.CheckedListBox
        Me.CategoryLabel1 = New System.Windows.Forms.Label
        Me.CategoryLabel2 = New System.Windows.Forms.Label
        Me.CategoryLabel3 = New System.Windows.Forms.Label
        Me.CategoryLabel4 = New System.Windows.Forms.Label
        Me.CategoryLabel5 = New System.Windows.Forms.Label
        Me.CategoryLabel6 = New System.Windows.Forms.Label
        Me.OkButton = New System.Windows.Forms.Button
        Me.CancelButton = New System.Windows.Forms.Button
        Me.CaptionLabel = New System.Windows.Forms.Label
        Me.CaptionSmallLabel = New System.Windows.Forms.Label
        Me.UpdateTimer = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'chkList1
        '
        Me.CategoryList1.CheckOnClick = True
        Me.CategoryList1.FormattingEnabled = True
        Me.CategoryList1.Location = New System.Drawing.Point(12, 77)
        Me.CategoryList1.Name = "chkList1"
        Me.CategoryList1.Size = New System.Drawing.Size(177, 34)
        Me.CategoryList1.TabIndex = 2
        Me.CategoryList1.Visible = False
        '
        'chkList2
        '
        Me.CategoryList2.CheckOnClick = True
        Me.CategoryList2.FormattingEnabled = True
        Me.CategoryList2.Location = New System.Drawing.Point(230, 77)
        Me.CategoryList2.Name = "chkList2"
        Me.CategoryList2.Size = New System.Drawing.Size(177, 34)
        Me.CategoryList2.TabIndex = 3
        Me.CategoryList2.Visible = False
        '
        'chkList3
        '
        Me.CategoryList3.CheckOnClick = True
        Me.CategoryList3.FormattingEnabled = True
        Me.CategoryList3.Location = New System.Drawing.Point(12, 135)
        Me.CategoryList3.Name = "chkList3"
        Me.CategoryList3.Size = New System.Drawing.Size(177, 34)
        Me.CategoryList3.TabIndex = 4
        Me.CategoryList3.Visible = False
        '
        'chkList4
        '
        Me.CategoryList4.CheckOnClick = True
        Me.CategoryList4.FormattingEnabled = True
        Me.CategoryList4.Location = New System.Drawing.Point(230, 135)
        Me.CategoryList4.Name = "chkList4"
        Me.CategoryList4.Size = New System.Drawing.Size(177, 34)
        Me.CategoryList4.TabIndex = 5
        Me.CategoryList4.Visible = False
        '
        'chkList5
        '
        Me.CategoryList5.CheckOnClick = True
        Me.CategoryList5.FormattingEnabled = True
        Me.CategoryList5.Location = New System.Drawing.Point(12, 192)
        Me.CategoryList5.Name = "chkList5"
        Me.CategoryList5.Size = New System.Drawing.Size(177, 34)
        Me.CategoryList5.TabIndex = 6
        Me.CategoryList5.Visible = False
        '
        'chkList6
        '
        Me.CategoryList6.CheckOnClick = True
        Me.CategoryList6.FormattingEnabled = True
        Me.CategoryList6.Location = New System.Drawing.Point(230, 192)
        Me.CategoryList6.Name = "chkList6"
        Me.CategoryList6.Size = New System.Drawing.Size(177, 34)
        Me.CategoryList6.TabIndex = 7
        Me.CategoryList6.Visible = False
        '
        'lbl1
        '
        Me.CategoryLabel1.AutoSize = True
        Me.CategoryLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CategoryLabel1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CategoryLabel1.Location = New System.Drawing.Point(9, 61)
        Me.CategoryLabel1.Name = "lbl1"
        Me.CategoryLabel1.Size = New System.Drawing.Size(45, 13)
        Me.CategoryLabel1.TabIndex = 6
        Me.CategoryLabel1.Text = "Label1"
        Me.CategoryLabel1.Visible = False
        '
        'lbl2
        '
        Me.CategoryLabel2.AutoSize = True
        Me.CategoryLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CategoryLabel2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CategoryLabel2.Location = New System.Drawing.Point(227, 61)
        Me.CategoryLabel2.Name = "lbl2"
        Me.CategoryLabel2.Size = New System.Drawing.Size(45, 13)
        Me.CategoryLabel2.TabIndex = 7
        Me.CategoryLabel2.Text = "Label1"
        Me.CategoryLabel2.Visible = False
        '
        'lbl3
        '
        Me.CategoryLabel3.AutoSize = True
        Me.CategoryLabel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CategoryLabel3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CategoryLabel3.Location = New System.Drawing.Point(9, 119)
        Me.CategoryLabel3.Name = "lbl3"
        Me.CategoryLabel3.Size = New System.Drawing.Size(45, 13)
        Me.CategoryLabel3.TabIndex = 8
        Me.CategoryLabel3.Text = "Label1"
        Me.CategoryLabel3.Visible = False
        '
        'lbl4
        '
        Me.CategoryLabel4.AutoSize = True
        Me.CategoryLabel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CategoryLabel4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CategoryLabel4.Location = New System.Drawing.Point(227, 119)
        Me.CategoryLabel4.Name = "lbl4"
        Me.CategoryLabel4.Size = New System.Drawing.Size(45, 13)
        Me.CategoryLabel4.TabIndex = 9
        Me.CategoryLabel4.Text = "Label1"
        Me.CategoryLabel4.Visible = False
        '
        'lbl5
        '
        Me.CategoryLabel5.AutoSize = True
        Me.CategoryLabel5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CategoryLabel5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CategoryLabel5.Location = New System.Drawing.Point(9, 176)
        Me.CategoryLabel5.Name = "lbl5"
        Me.CategoryLabel5.Size = New System.Drawing.Size(45, 13)
        Me.CategoryLabel5.TabIndex = 10
        Me.CategoryLabel5.Text = "Label1"
        Me.CategoryLabel5.Visible = False
        '
        'lbl6
        '
        Me.CategoryLabel6.AutoSize = True
        Me.CategoryLabel6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CategoryLabel6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CategoryLabel6.Location = New System.Drawing.Point(227, 176)
        Me.CategoryLabel6.Name = "lbl6"
        Me.CategoryLabel6.Size = New System.Drawing.Size(45, 13)
        Me.CategoryLabel6.TabIndex = 11
        Me.CategoryLabel6.Text = "Label1"
        Me.CategoryLabel6.Visible = False
        '
        'btnOK
        '
        Me.OkButton.Location = New System.Drawing.Point(116, 239)
        Me.OkButton.Name = "btnOK"
        Me.OkButton.Size = New System.Drawing.Size(73, 22)
        Me.OkButton.TabIndex = 0
        Me.OkButton.Text = "Button1"
        Me.OkButton.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.CancelButton.Location = New System.Drawing.Point(230, 239)
        Me.CancelButton.Name = "btnCancel"
        Me.CancelButton.Size = New System.Drawing.Size(73, 22)
        Me.CancelButton.TabIndex = 1
        Me.CancelButton.Text = "Button2"
        Me.CancelButton.UseVisualStyleBackColor = True
        '
        'lblCaption
        '
        Me.CaptionLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CaptionLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CaptionLabel.Location = New System.Drawing.Point(9, 9)
        Me.CaptionLabel.Name = "lblCaption"
        Me.CaptionLabel.Size = New System.Drawing.Size(398, 49)
        Me.CaptionLabel.TabIndex = 14
        Me.CaptionLabel.Text = "Label1"
        Me.CaptionLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCaptionSmall
        '
        Me.CaptionSmallLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CaptionSmallLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CaptionSmallLabel.Location = New System.Drawing.Point(9, -1)
        Me.CaptionSmallLabel.Name = "lblCaptionSmall"
        Me.CaptionSmallLabel.Size = New System.Drawing.Size(180, 61)
        Me.CaptionSmallLabel.TabIndex = 15
        Me.CaptionSmallLabel.Text = "Label1"
        Me.CaptionSmallLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CaptionSmallLabel.Visible = False
        '
        'tmr
        '
        Me.UpdateTimer.Interval = 50
        '
        'frmProductSelection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(421, 269)
        Me.ControlBox = False
        Me.Controls.Add(Me.CaptionSmallLabel)
        Me.Controls.Add(Me.CaptionLabel)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.OkButton)
        Me.Controls.Add(Me.CategoryLabel6)
        Me.Controls.Add(Me.CategoryLabel5)
        Me.Controls.Add(Me.CategoryLabel4)
        Me.Controls.Add(Me.CategoryLabel3)
        Me.Controls.Add(Me.CategoryLabel2)
        Me.Controls.Add(Me.CategoryLabel1)
        Me.Controls.Add(Me.CategoryList6)
        Me.Controls.Add(Me.CategoryList5)
        Me.Controls.Add(Me.CategoryList4)
        Me.Controls.Add(Me.CategoryList3)
        Me.Controls.Add(Me.CategoryList2)
        Me.Controls.Add(Me.CategoryList1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmProductSelection"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "frmProductSelection"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CategoryList1 As System.Windows.Forms.CheckedListBox
    Friend WithEvents CategoryList2 As System.Windows.Forms.CheckedListBox
    Friend WithEvents CategoryList3 As System.Windows.Forms.CheckedListBox
    Friend WithEvents CategoryList4 As System.Windows.Forms.CheckedListBox
    Friend WithEvents CategoryList5 As System.Windows.Forms.CheckedListBox
    Friend WithEvents CategoryList6 As System.Windows.Forms.CheckedListBox
    Friend WithEvents CategoryLabel1 As System.Windows.Forms.Label
    Friend WithEvents CategoryLabel2 As System.Windows.Forms.Label
    Friend WithEvents CategoryLabel3 As System.Windows.Forms.Label
    Friend WithEvents CategoryLabel4 As System.Windows.Forms.Label
    Friend WithEvents CategoryLabel5 As System.Windows.Forms.Label
    Friend WithEvents CategoryLabel6 As System.Windows.Forms.Label
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents CaptionLabel As System.Windows.Forms.Label
    Friend WithEvents CaptionSmallLabel As System.Windows.Forms.Label
    Friend WithEvents UpdateTimer As System.Windows.Forms.Timer
End Class
