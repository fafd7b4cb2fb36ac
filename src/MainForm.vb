Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    Public SelectedRows As Integer()
    Public CurrentIndex As Integer

    ''' <summary>
    ''' Copies the active customer into the entry fields and resets the row selection. The rating
    ''' limits are set before the labels read the spinner values, so each label shows the value
    ''' after any clamping to its new maximum.
    ''' </summary>
    Public Sub ShowCustomerDetails()
        FirstInputBox.Text = CStr(PoolSettings.ActiveCustomer.CustomerId)
        SecondInputBox.Text = CStr(PoolSettings.ActiveCustomer.VisitDate)
        MainTextBox.Text = PoolSettings.ActiveCustomer.CustomerName
        FifthTextBox2.Text = PoolSettings.ActiveCustomer.ContactPerson
        SelectionComboBox.Text = PoolSettings.ActiveCustomer.Salutation
        FourthTextBox2.Text = PoolSettings.ActiveCustomer.HouseNumber
        ThirdTextBox.Text = PoolSettings.ActiveCustomer.Street
        ThirteenthTextBox.Text = PoolSettings.ActiveCustomer.Phone
        EighthTextBox.Text = PoolSettings.ActiveCustomer.Mobile
        NinthTextBox.Text = PoolSettings.ActiveCustomer.PostalCode
        TenthTextBox.Text = PoolSettings.ActiveCustomer.City
        EleventhTextBox.Text = PoolSettings.ActiveCustomer.Email
        TwelfthTextBox.Text = PoolSettings.ActiveCustomer.Remarks
        ' Setting Maximum below the current Value lowers Value to the new maximum, so the labels
        ' below never show a number above 5, or above 3 for the fourth spinner.
        FirstNumericUpDown.Maximum = 5
        FirstNumericUpDown2.Maximum = 5
        SecondNumericUpDown.Maximum = 5
        ThirdNumericUpDown.Maximum = 5
        FourthNumericUpDown.Maximum = 3
        ThirdLabel.Text = CStr(FirstNumericUpDown2.Value)
        FourthLabel.Text = CStr(FirstNumericUpDown.Value)
        FifthLabel2.Text = CStr(SecondNumericUpDown.Value)
        SixthLabel2.Text = CStr(ThirdNumericUpDown.Value)
        SeventhLabel2.Text = CStr(FourthNumericUpDown.Value)
        ' Only slot 1 of each value array is shown; the backup copies those arrays from slot 1 for
        ' the first eight, so slot 1 is the first one in use.
        FirstTextBox.Text = PoolSettings.ActiveCustomer.FirstValues(1)
        SecondTextBox.Text = PoolSettings.ActiveCustomer.SecondValues(1)
        SixteenthTextBox.Text = PoolSettings.ActiveCustomer.ThirdValues(1)
        SixthTextBox.Text = PoolSettings.ActiveCustomer.FourthValues(1)
        SeventeenthTextBox.Text = PoolSettings.ActiveCustomer.FifthValues(1)
        SeventhTextBox.Text = PoolSettings.ActiveCustomer.SixthValues(1)
        EighteenthTextBox.Text = PoolSettings.ActiveCustomer.SeventhValues(1)
        FourteenthTextBox.Text = PoolSettings.ActiveCustomer.EighthValues(1)
        NineteenthTextBox.Text = PoolSettings.ActiveCustomer.NinthValues(1)
        FifteenthTextBox.Text = PoolSettings.ActiveCustomer.TenthValues(1)
        UpdateHighlightColors()
        ' A new customer starts at index 0 with a one-element selection array, so nothing from the
        ' previous customer carries over.
        CurrentIndex = 0
        SelectedRows = New Integer(0) {}
        FirstToolButton.ToolTipText = Utilities.GetLocalizedString("T0601", New Object() {})
        ' The label on the list screen is only refreshed while exporting. It shows three lines
        ' joined by carriage returns: name, then street and house number, then postal code and
        ' city.
        If PoolSettings.IsExporting Then
            App.Forms.ChemicalListForm.lblCustomer.Text = PoolSettings.ActiveCustomer.CustomerName & vbCr & PoolSettings.ActiveCustomer.Street & " " & PoolSettings.ActiveCustomer.HouseNumber & vbCr & PoolSettings.ActiveCustomer.PostalCode & " " & PoolSettings.ActiveCustomer.City
        End If
    End Sub

    ''' <summary>
    ''' Writes the fields back to the active customer. The customer id field is shown but never read
    ''' back here.
    ''' </summary>
    Private Sub SaveCustomerDetails()
        ' CDate throws if the text is not a date in the current culture, and nothing after it is
        ' saved in that case.
        PoolSettings.ActiveCustomer.VisitDate = CDate(SecondInputBox.Text)
        PoolSettings.ActiveCustomer.CustomerName = MainTextBox.Text.Trim()
        PoolSettings.ActiveCustomer.ContactPerson = FifthTextBox2.Text.Trim()
        ' The salutation is taken as typed; every other text field is trimmed of leading and
        ' trailing spaces.
        PoolSettings.ActiveCustomer.Salutation = SelectionComboBox.Text
        PoolSettings.ActiveCustomer.HouseNumber = FourthTextBox2.Text.Trim()
        PoolSettings.ActiveCustomer.Street = ThirdTextBox.Text.Trim()
        PoolSettings.ActiveCustomer.Phone = ThirteenthTextBox.Text.Trim()
        PoolSettings.ActiveCustomer.Mobile = EighthTextBox.Text.Trim()
        PoolSettings.ActiveCustomer.PostalCode = NinthTextBox.Text.Trim()
        PoolSettings.ActiveCustomer.City = TenthTextBox.Text.Trim()
        PoolSettings.ActiveCustomer.Email = EleventhTextBox.Text.Trim()
        PoolSettings.ActiveCustomer.Remarks = TwelfthTextBox.Text.Trim()
    End Sub

    ''' <summary>
    ''' Sizes the first eight arrays for slots 0 to 5 and copies slots 1 to 5, so slot 0 stays
    ''' empty. The last two are sized for slots 0 to 3 and copied in full.
    ''' </summary>
    Public Sub BackupCustomerData()
        PoolSettings.SelectedCustomer = PoolSettings.ActiveCustomer
        PoolSettings.SelectedCustomer.SecondValues = New String(5) {}
        PoolSettings.SelectedCustomer.FirstValues = New String(5) {}
        PoolSettings.SelectedCustomer.FourthValues = New String(5) {}
        PoolSettings.SelectedCustomer.ThirdValues = New String(5) {}
        PoolSettings.SelectedCustomer.SixthValues = New String(5) {}
        PoolSettings.SelectedCustomer.FifthValues = New String(5) {}
        PoolSettings.SelectedCustomer.EighthValues = New String(5) {}
        PoolSettings.SelectedCustomer.SeventhValues = New String(5) {}
        PoolSettings.SelectedCustomer.TenthValues = New String(3) {}
        PoolSettings.SelectedCustomer.NinthValues = New String(3) {}
        Dim i As Integer
        For i = 1 To 5
            PoolSettings.SelectedCustomer.SecondValues(i) = PoolSettings.ActiveCustomer.SecondValues(i)
            PoolSettings.SelectedCustomer.FirstValues(i) = PoolSettings.ActiveCustomer.FirstValues(i)
            PoolSettings.SelectedCustomer.FourthValues(i) = PoolSettings.ActiveCustomer.FourthValues(i)
            PoolSettings.SelectedCustomer.ThirdValues(i) = PoolSettings.ActiveCustomer.ThirdValues(i)
            PoolSettings.SelectedCustomer.SixthValues(i) = PoolSettings.ActiveCustomer.SixthValues(i)
            PoolSettings.SelectedCustomer.FifthValues(i) = PoolSettings.ActiveCustomer.FifthValues(i)
            PoolSettings.SelectedCustomer.EighthValues(i) = PoolSettings.ActiveCustomer.EighthValues(i)
            PoolSettings.SelectedCustomer.SeventhValues(i) = PoolSettings.ActiveCustomer.SeventhValues(i)
        Next
        For i = 0 To 3
            PoolSettings.SelectedCustomer.TenthValues(i) = PoolSettings.ActiveCustomer.TenthValues(i)
            PoolSettings.SelectedCustomer.NinthValues(i) = PoolSettings.ActiveCustomer.NinthValues(i)
        Next
        ' The array has ProfileCount + 1 slots, and slot 0 is never filled. With a ProfileCount of
        ' 0 the loop does not run, and a single empty slot remains.
        PoolSettings.BackupProfiles = New PoolSettings.CustomerProfile(PoolSettings.ActiveCustomer.ProfileCount) {}
        For i = 1 To PoolSettings.ActiveCustomer.ProfileCount
            PoolSettings.BackupProfiles(i).Balance = PoolSettings.CustomerProfiles(i).Balance
            PoolSettings.BackupProfiles(i).Rate = PoolSettings.CustomerProfiles(i).Rate
            PoolSettings.BackupProfiles(i).Usage = PoolSettings.CustomerProfiles(i).Usage
            PoolSettings.BackupProfiles(i).Name = PoolSettings.CustomerProfiles(i).Name
            PoolSettings.BackupProfiles(i).SanitizerKind = PoolSettings.CustomerProfiles(i).SanitizerKind
            PoolSettings.BackupProfiles(i).Rank = PoolSettings.CustomerProfiles(i).Rank
            PoolSettings.BackupProfiles(i).Filter = PoolSettings.CustomerProfiles(i).Filter
            PoolSettings.BackupProfiles(i).Level = PoolSettings.CustomerProfiles(i).Level
            PoolSettings.BackupProfiles(i).Frequency = PoolSettings.CustomerProfiles(i).Frequency
            PoolSettings.BackupProfiles(i).Surface = PoolSettings.CustomerProfiles(i).Surface
            PoolSettings.BackupProfiles(i).Location = PoolSettings.CustomerProfiles(i).Location
            PoolSettings.BackupProfiles(i).Sun = PoolSettings.CustomerProfiles(i).Sun
            PoolSettings.BackupProfiles(i).Circulation = PoolSettings.CustomerProfiles(i).Circulation
        Next
    End Sub
End Class
