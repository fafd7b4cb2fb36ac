<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class CustomerSearchForm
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
        Me.SearchButton = New System.Windows.Forms.Button
        Me.CancelButton = New System.Windows.Forms.Button
        Me.CustomerComboBox = New System.Windows.Forms.ComboBox
        Me.ScrollThruCheckBox = New System.Windows.Forms.CheckBox
        Me.SortFamilyNFirstCompanyRadio = New System.Windows.Forms.RadioButton
        Me.SortFirstNFamilyNCompanyRadio = New System.Windows.Forms.RadioButton
        Me.SortCompanyFamilyNFirstNRadio = New System.Windows.Forms.RadioButton
        Me.ShowTypeGroupBox = New System.Windows.Forms.GroupBox
        Me.ShowCorporateRadio = New System.Windows.Forms.RadioButton
        Me.ShowPrivateRadio = New System.Windows.Forms.RadioButton
        Me.ShowAllRadio = New System.Windows.Forms.RadioButton
        Me.SortByGroupBox = New System.Windows.Forms.GroupBox
        Me.ShowTypeGroupBox.SuspendLayout()
        Me.SortByGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'SearchButton
        '
        Me.SearchButton.Location = New System.Drawing.Point(41, 127)
        Me.SearchButton.Name = "btnSearch"
        Me.SearchButton.Size = New System.Drawing.Size(85, 22)
        Me.SearchButton.TabIndex = 0
        Me.SearchButton.Text = "Button1"
        Me.SearchButton.UseVisualStyleBackColor = True
        '
        'CancelButton
        '
        Me.CancelButton.Location = New System.Drawing.Point(171, 127)
        Me.CancelButton.Name = "btnCancel"
        Me.CancelButton.Size = New System.Drawing.Size(85, 22)
        Me.CancelButton.TabIndex = 1
        Me.CancelButton.Text = "Button2"
        Me.CancelButton.UseVisualStyleBackColor = True
        '
        'CustomerComboBox
        '
        Me.CustomerComboBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CustomerComboBox.FormattingEnabled = True
        Me.CustomerComboBox.Location = New System.Drawing.Point(5, 6)
        Me.CustomerComboBox.Name = "cboSearchCustomer"
        Me.CustomerComboBox.Size = New System.Drawing.Size(288, 24)
        Me.CustomerComboBox.Sorted = True
        Me.CustomerComboBox.TabIndex = 2
        '
        'ScrollThruCheckBox
        '
        Me.ScrollThruCheckBox.AutoSize = True
        Me.ScrollThruCheckBox.Location = New System.Drawing.Point(79, 107)
        Me.ScrollThruCheckBox.Name = "chkScrollthruCustomers"
        Me.ScrollThruCheckBox.Size = New System.Drawing.Size(81, 17)
        Me.ScrollThruCheckBox.TabIndex = 3
        Me.ScrollThruCheckBox.Text = "CheckBox1"
        Me.ScrollThruCheckBox.UseVisualStyleBackColor = True
        '
        'SortFamilyNFirstCompanyRadio
        '
        Me.SortFamilyNFirstCompanyRadio.AutoSize = True
        Me.SortFamilyNFirstCompanyRadio.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SortFamilyNFirstCompanyRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SortFamilyNFirstCompanyRadio.Location = New System.Drawing.Point(5, 14)
        Me.SortFamilyNFirstCompanyRadio.Name = "radSortFamilyN_First_Company"
        Me.SortFamilyNFirstCompanyRadio.Size = New System.Drawing.Size(79, 16)
        Me.SortFamilyNFirstCompanyRadio.TabIndex = 4
        Me.SortFamilyNFirstCompanyRadio.TabStop = True
        Me.SortFamilyNFirstCompanyRadio.Text = "RadioButton1"
        Me.SortFamilyNFirstCompanyRadio.UseVisualStyleBackColor = True
        '
        'SortFirstNFamilyNCompanyRadio
        '
        Me.SortFirstNFamilyNCompanyRadio.AutoSize = True
        Me.SortFirstNFamilyNCompanyRadio.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SortFirstNFamilyNCompanyRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SortFirstNFamilyNCompanyRadio.Location = New System.Drawing.Point(5, 33)
        Me.SortFirstNFamilyNCompanyRadio.Name = "radSortFirstN_FamilyN_Company"
        Me.SortFirstNFamilyNCompanyRadio.Size = New System.Drawing.Size(79, 16)
        Me.SortFirstNFamilyNCompanyRadio.TabIndex = 5
        Me.SortFirstNFamilyNCompanyRadio.TabStop = True
        Me.SortFirstNFamilyNCompanyRadio.Text = "RadioButton2"
        Me.SortFirstNFamilyNCompanyRadio.UseVisualStyleBackColor = True
        '
        'SortCompanyFamilyNFirstNRadio
        '
        Me.SortCompanyFamilyNFirstNRadio.AutoSize = True
        Me.SortCompanyFamilyNFirstNRadio.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SortCompanyFamilyNFirstNRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SortCompanyFamilyNFirstNRadio.Location = New System.Drawing.Point(5, 52)
        Me.SortCompanyFamilyNFirstNRadio.Name = "radSortCompany_FamilyN_FirstN"
        Me.SortCompanyFamilyNFirstNRadio.Size = New System.Drawing.Size(79, 16)
        Me.SortCompanyFamilyNFirstNRadio.TabIndex = 6
        Me.SortCompanyFamilyNFirstNRadio.TabStop = True
        Me.SortCompanyFamilyNFirstNRadio.Text = "RadioButton3"
        Me.SortCompanyFamilyNFirstNRadio.UseVisualStyleBackColor = True
        '
        'ShowTypeGroupBox
        '
        Me.ShowTypeGroupBox.Controls.Add(Me.ShowCorporateRadio)
        Me.ShowTypeGroupBox.Controls.Add(Me.ShowPrivateRadio)
        Me.ShowTypeGroupBox.Controls.Add(Me.ShowAllRadio)
        Me.ShowTypeGroupBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShowTypeGroupBox.ForeColor = System.Drawing.Color.Navy
        Me.ShowTypeGroupBox.Location = New System.Drawing.Point(153, 34)
        Me.ShowTypeGroupBox.Name = "gbxShowType"
        Me.ShowTypeGroupBox.Size = New System.Drawing.Size(140, 70)
        Me.ShowTypeGroupBox.TabIndex = 7
        Me.ShowTypeGroupBox.TabStop = False
        Me.ShowTypeGroupBox.Text = "GroupBox1"
        '
        'ShowCorporateRadio
        '
        Me.ShowCorporateRadio.AutoSize = True
        Me.ShowCorporateRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ShowCorporateRadio.Location = New System.Drawing.Point(7, 52)
        Me.ShowCorporateRadio.Name = "radShowCorporate"
        Me.ShowCorporateRadio.Size = New System.Drawing.Size(79, 16)
        Me.ShowCorporateRadio.TabIndex = 2
        Me.ShowCorporateRadio.TabStop = True
        Me.ShowCorporateRadio.Text = "RadioButton4"
        Me.ShowCorporateRadio.UseVisualStyleBackColor = True
        '
        'ShowPrivateRadio
        '
        Me.ShowPrivateRadio.AutoSize = True
        Me.ShowPrivateRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ShowPrivateRadio.Location = New System.Drawing.Point(7, 33)
        Me.ShowPrivateRadio.Name = "radShowPrivate"
        Me.ShowPrivateRadio.Size = New System.Drawing.Size(79, 16)
        Me.ShowPrivateRadio.TabIndex = 1
        Me.ShowPrivateRadio.TabStop = True
        Me.ShowPrivateRadio.Text = "RadioButton5"
        Me.ShowPrivateRadio.UseVisualStyleBackColor = True
        '
        'ShowAllRadio
        '
        Me.ShowAllRadio.AutoSize = True
        Me.ShowAllRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ShowAllRadio.Location = New System.Drawing.Point(7, 14)
        Me.ShowAllRadio.Name = "radShowAll"
        Me.ShowAllRadio.Size = New System.Drawing.Size(79, 16)
        Me.ShowAllRadio.TabIndex = 0
        Me.ShowAllRadio.TabStop = True
        Me.ShowAllRadio.Text = "RadioButton4"
        Me.ShowAllRadio.UseVisualStyleBackColor = True
        '
        'SortByGroupBox
        '
        Me.SortByGroupBox.Controls.Add(Me.SortFamilyNFirstCompanyRadio)
        Me.SortByGroupBox.Controls.Add(Me.SortFirstNFamilyNCompanyRadio)
        Me.SortByGroupBox.Controls.Add(Me.SortCompanyFamilyNFirstNRadio)
        Me.SortByGroupBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SortByGroupBox.ForeColor = System.Drawing.Color.Navy
        Me.SortByGroupBox.Location = New System.Drawing.Point(5, 34)
        Me.SortByGroupBox.Name = "gbxSortBy"
        Me.SortByGroupBox.Size = New System.Drawing.Size(138, 70)
        Me.SortByGroupBox.TabIndex = 8
        Me.SortByGroupBox.TabStop = False
        Me.SortByGroupBox.Text = "GroupBox1"
        '
        'frmSearchCustomer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(299, 184)
        Me.ControlBox = False
        Me.Controls.Add(Me.SortByGroupBox)
        Me.Controls.Add(Me.ShowTypeGroupBox)
        Me.Controls.Add(Me.ScrollThruCheckBox)
        Me.Controls.Add(Me.CustomerComboBox)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.SearchButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmSearchCustomer"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Form1"
        Me.ShowTypeGroupBox.ResumeLayout(False)
        Me.ShowTypeGroupBox.PerformLayout()
        Me.SortByGroupBox.ResumeLayout(False)
        Me.SortByGroupBox.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SearchButton As System.Windows.Forms.Button
    Friend Shadows WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents CustomerComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ScrollThruCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SortFamilyNFirstCompanyRadio As System.Windows.Forms.RadioButton
    Friend WithEvents SortFirstNFamilyNCompanyRadio As System.Windows.Forms.RadioButton
    Friend WithEvents SortCompanyFamilyNFirstNRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ShowTypeGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents ShowCorporateRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ShowPrivateRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ShowAllRadio As System.Windows.Forms.RadioButton
    Friend WithEvents SortByGroupBox As System.Windows.Forms.GroupBox
End Class
