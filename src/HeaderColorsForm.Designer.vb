<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HeaderColorsForm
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
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.CompanyCheckBox = New System.Windows.Forms.CheckBox
        Me.HeaderLabel = New System.Windows.Forms.Label
        Me.SloganCheckBox = New System.Windows.Forms.CheckBox
        Me.StreetCheckBox = New System.Windows.Forms.CheckBox
        Me.CityCheckBox = New System.Windows.Forms.CheckBox
        Me.StateCheckBox = New System.Windows.Forms.CheckBox
        Me.PhoneCheckBox = New System.Windows.Forms.CheckBox
        Me.CellPhoneCheckBox = New System.Windows.Forms.CheckBox
        Me.FaxCheckBox = New System.Windows.Forms.CheckBox
        Me.EMailCheckBox = New System.Windows.Forms.CheckBox
        Me.WebSiteCheckBox = New System.Windows.Forms.CheckBox
        Me.MessageTextCheckBox = New System.Windows.Forms.CheckBox
        Me.SelectAllCheckBox = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(159, 159)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(85, 23)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(293, 159)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(85, 23)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'CompanyCheckBox
        '
        Me.CompanyCheckBox.AutoSize = True
        Me.CompanyCheckBox.Location = New System.Drawing.Point(12, 57)
        Me.CompanyCheckBox.Name = "CheckBox1"
        Me.CompanyCheckBox.Size = New System.Drawing.Size(81, 17)
        Me.CompanyCheckBox.TabIndex = 2
        Me.CompanyCheckBox.Text = "CheckBox1"
        Me.CompanyCheckBox.UseVisualStyleBackColor = True
        '
        'HeaderLabel
        '
        Me.HeaderLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderLabel.ForeColor = System.Drawing.Color.Navy
        Me.HeaderLabel.Location = New System.Drawing.Point(8, 9)
        Me.HeaderLabel.Name = "Label1"
        Me.HeaderLabel.Size = New System.Drawing.Size(524, 36)
        Me.HeaderLabel.TabIndex = 3
        Me.HeaderLabel.Text = "Label1"
        '
        'SloganCheckBox
        '
        Me.SloganCheckBox.AutoSize = True
        Me.SloganCheckBox.Location = New System.Drawing.Point(12, 80)
        Me.SloganCheckBox.Name = "CheckBox2"
        Me.SloganCheckBox.Size = New System.Drawing.Size(81, 17)
        Me.SloganCheckBox.TabIndex = 4
        Me.SloganCheckBox.Text = "CheckBox2"
        Me.SloganCheckBox.UseVisualStyleBackColor = True
        '
        'StreetCheckBox
        '
        Me.StreetCheckBox.AutoSize = True
        Me.StreetCheckBox.Location = New System.Drawing.Point(12, 103)
        Me.StreetCheckBox.Name = "CheckBox3"
        Me.StreetCheckBox.Size = New System.Drawing.Size(81, 17)
        Me.StreetCheckBox.TabIndex = 5
        Me.StreetCheckBox.Text = "CheckBox3"
        Me.StreetCheckBox.UseVisualStyleBackColor = True
        '
        'CityCheckBox
        '
        Me.CityCheckBox.AutoSize = True
        Me.CityCheckBox.Location = New System.Drawing.Point(12, 126)
        Me.CityCheckBox.Name = "CheckBox4"
        Me.CityCheckBox.Size = New System.Drawing.Size(81, 17)
        Me.CityCheckBox.TabIndex = 6
        Me.CityCheckBox.Text = "CheckBox4"
        Me.CityCheckBox.UseVisualStyleBackColor = True
        '
        'StateCheckBox
        '
        Me.StateCheckBox.AutoSize = True
        Me.StateCheckBox.Location = New System.Drawing.Point(190, 57)
        Me.StateCheckBox.Name = "CheckBox5"
        Me.StateCheckBox.Size = New System.Drawing.Size(81, 17)
        Me.StateCheckBox.TabIndex = 7
        Me.StateCheckBox.Text = "CheckBox5"
        Me.StateCheckBox.UseVisualStyleBackColor = True
        '
        'PhoneCheckBox
        '
        Me.PhoneCheckBox.AutoSize = True
        Me.PhoneCheckBox.Location = New System.Drawing.Point(190, 80)
        Me.PhoneCheckBox.Name = "CheckBox7"
        Me.PhoneCheckBox.Size = New System.Drawing.Size(81, 17)
        Me.PhoneCheckBox.TabIndex = 9
        Me.PhoneCheckBox.Text = "CheckBox7"
        Me.PhoneCheckBox.UseVisualStyleBackColor = True
        '
        'CellPhoneCheckBox
        '
        Me.CellPhoneCheckBox.AutoSize = True
        Me.CellPhoneCheckBox.Location = New System.Drawing.Point(190, 103)
        Me.CellPhoneCheckBox.Name = "CheckBox8"
        Me.CellPhoneCheckBox.Size = New System.Drawing.Size(81, 17)
        Me.CellPhoneCheckBox.TabIndex = 10
        Me.CellPhoneCheckBox.Text = "CheckBox8"
        Me.CellPhoneCheckBox.UseVisualStyleBackColor = True
        '
        'FaxCheckBox
        '
        Me.FaxCheckBox.AutoSize = True
        Me.FaxCheckBox.Location = New System.Drawing.Point(190, 126)
        Me.FaxCheckBox.Name = "CheckBox9"
        Me.FaxCheckBox.Size = New System.Drawing.Size(81, 17)
        Me.FaxCheckBox.TabIndex = 11
        Me.FaxCheckBox.Text = "CheckBox9"
        Me.FaxCheckBox.UseVisualStyleBackColor = True
        '
        'EMailCheckBox
        '
        Me.EMailCheckBox.AutoSize = True
        Me.EMailCheckBox.Location = New System.Drawing.Point(371, 57)
        Me.EMailCheckBox.Name = "CheckBox10"
        Me.EMailCheckBox.Size = New System.Drawing.Size(87, 17)
        Me.EMailCheckBox.TabIndex = 12
        Me.EMailCheckBox.Text = "CheckBox10"
        Me.EMailCheckBox.UseVisualStyleBackColor = True
        '
        'WebSiteCheckBox
        '
        Me.WebSiteCheckBox.AutoSize = True
        Me.WebSiteCheckBox.Location = New System.Drawing.Point(371, 80)
        Me.WebSiteCheckBox.Name = "CheckBox11"
        Me.WebSiteCheckBox.Size = New System.Drawing.Size(87, 17)
        Me.WebSiteCheckBox.TabIndex = 13
        Me.WebSiteCheckBox.Text = "CheckBox11"
        Me.WebSiteCheckBox.UseVisualStyleBackColor = True
        '
        'MessageTextCheckBox
        '
        Me.MessageTextCheckBox.AutoSize = True
        Me.MessageTextCheckBox.Location = New System.Drawing.Point(371, 103)
        Me.MessageTextCheckBox.Name = "CheckBox12"
        Me.MessageTextCheckBox.Size = New System.Drawing.Size(87, 17)
        Me.MessageTextCheckBox.TabIndex = 14
        Me.MessageTextCheckBox.Text = "CheckBox12"
        Me.MessageTextCheckBox.UseVisualStyleBackColor = True
        '
        'SelectAllCheckBox
        '
        Me.SelectAllCheckBox.AutoSize = True
        Me.SelectAllCheckBox.Location = New System.Drawing.Point(371, 126)
        Me.SelectAllCheckBox.Name = "chkAll"
        Me.SelectAllCheckBox.Size = New System.Drawing.Size(87, 17)
        Me.SelectAllCheckBox.TabIndex = 15
        Me.SelectAllCheckBox.Text = "CheckBox13"
        Me.SelectAllCheckBox.UseVisualStyleBackColor = True
        '
        'HeaderColorsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(539, 192)
        Me.ControlBox = False
        Me.Controls.Add(Me.SelectAllCheckBox)
        Me.Controls.Add(Me.MessageTextCheckBox)
        Me.Controls.Add(Me.WebSiteCheckBox)
        Me.Controls.Add(Me.EMailCheckBox)
        Me.Controls.Add(Me.FaxCheckBox)
        Me.Controls.Add(Me.CellPhoneCheckBox)
        Me.Controls.Add(Me.PhoneCheckBox)
        Me.Controls.Add(Me.StateCheckBox)
        Me.Controls.Add(Me.CityCheckBox)
        Me.Controls.Add(Me.StreetCheckBox)
        Me.Controls.Add(Me.SloganCheckBox)
        Me.Controls.Add(Me.HeaderLabel)
        Me.Controls.Add(Me.CompanyCheckBox)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "frmHeaderColors"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "frmHeaderColors"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents CompanyCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents HeaderLabel As System.Windows.Forms.Label
    Friend WithEvents SloganCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents StreetCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CityCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents StateCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents PhoneCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CellPhoneCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents FaxCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents EMailCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents WebSiteCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents MessageTextCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SelectAllCheckBox As System.Windows.Forms.CheckBox

End Class
