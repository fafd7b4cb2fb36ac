' Shows, saves and backs up the customer held in PoolSettings.ActiveCustomer. ShowCustomerDetails
' fills the form's boxes from that customer, resets the slot spinners and shows slot 1 of each
' multi-valued list. SaveCustomerDetails writes the editable single fields back.
' BackupCustomerData copies the active customer's lists and its pool profiles into
' PoolSettings.SelectedCustomer and PoolSettings.BackupProfiles. The three methods share data only
' through PoolSettings; this form's own state is just the selection fields, which
' ShowCustomerDetails resets.
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ShowCustomerDetails resets this to a one-element array holding 0 each time a customer is
    ''' shown.
    ''' </summary>
    Public SelectedRows As Integer()
    ''' <summary>
    ''' ShowCustomerDetails resets this to 0 each time a customer is shown.
    ''' </summary>
    Public CurrentIndex As Integer

    Public Sub ShowCustomerDetails()
        ' SaveCustomerDetails never writes CustomerId back, so edits to this box are not stored by
        ' this class.
        FirstInputBox.Text = CStr(PoolSettings.ActiveCustomer.CustomerId)
        ' CStr formats the date with the current culture, and SaveCustomerDetails parses it back
        ' with CDate. The round trip therefore holds only while both run under the same culture
        ' settings.
        SecondInputBox.Text = CStr(PoolSettings.ActiveCustomer.CreatedOn)
        MainTextBox.Text = PoolSettings.ActiveCustomer.Street2
        FifthTextBox2.Text = PoolSettings.ActiveCustomer.City2
        SelectionComboBox.Text = PoolSettings.ActiveCustomer.State2
        FourthTextBox2.Text = PoolSettings.ActiveCustomer.Phone2
        ThirdTextBox.Text = PoolSettings.ActiveCustomer.Mobile
        ThirteenthTextBox.Text = PoolSettings.ActiveCustomer.Fax2
        EighthTextBox.Text = PoolSettings.ActiveCustomer.Email
        NinthTextBox.Text = PoolSettings.ActiveCustomer.Website
        TenthTextBox.Text = PoolSettings.ActiveCustomer.Company2
        EleventhTextBox.Text = PoolSettings.ActiveCustomer.Contact
        TwelfthTextBox.Text = PoolSettings.ActiveCustomer.Notes
        ' The spinners go back to slot 1, the slot shown below; the boxes' TextChanged handlers
        ' write into the slot a spinner shows.
        FirstNumericUpDown.Value = 1
        FirstNumericUpDown2.Value = 1
        SecondNumericUpDown.Value = 1
        ThirdNumericUpDown.Value = 1
        FourthNumericUpDown.Value = 1
        ' Four spinners can reach slot 5, but FourthNumericUpDown stops at 3. Whatever list a
        ' spinner indexes must have at least that many slots.
        FirstNumericUpDown.Maximum = 5
        FirstNumericUpDown2.Maximum = 5
        SecondNumericUpDown.Maximum = 5
        ThirdNumericUpDown.Maximum = 5
        FourthNumericUpDown.Maximum = 3
        ' Each label echoes its spinner's value, so every label reads "1" at this point.
        ThirdLabel.Text = CStr(FirstNumericUpDown2.Value)
        FourthLabel.Text = CStr(FirstNumericUpDown.Value)
        FifthLabel2.Text = CStr(SecondNumericUpDown.Value)
        SixthLabel2.Text = CStr(ThirdNumericUpDown.Value)
        SeventhLabel2.Text = CStr(FourthNumericUpDown.Value)
        ' Each list box shows element 1, not element 0. In the 1-to-5 arrays that
        ' BackupCustomerData builds, element 0 is never filled.
        FirstTextBox.Text = PoolSettings.ActiveCustomer.Tags(1)
        SecondTextBox.Text = PoolSettings.ActiveCustomer.Emails(1)
        SixteenthTextBox.Text = PoolSettings.ActiveCustomer.Addresses(1)
        SixthTextBox.Text = PoolSettings.ActiveCustomer.Phones(1)
        SeventeenthTextBox.Text = PoolSettings.ActiveCustomer.Pools(1)
        SeventhTextBox.Text = PoolSettings.ActiveCustomer.Services(1)
        EighteenthTextBox.Text = PoolSettings.ActiveCustomer.Contacts(1)
        FourteenthTextBox.Text = PoolSettings.ActiveCustomer.Invoices(1)
        NineteenthTextBox.Text = PoolSettings.ActiveCustomer.Payments(1)
        FifteenthTextBox.Text = PoolSettings.ActiveCustomer.Receipts(1)
        ' Runs only after every box has its text.
        UpdateHighlightColors()
        CurrentIndex = 0
        ' New Integer(0) {} makes one element at index 0 holding 0, not an empty array.
        SelectedRows = New Integer(0) {}
        FirstToolButton.ToolTipText = Utilities.GetLocalizedString("T0601", New Object() {})
        If PoolSettings.IsExporting Then
            ' The lines are joined by vbCr. The label reads the street, then "mobile phone2", then
            ' "website company2".
            App.Forms.PoolChemistryForm.lblCustomer.Text = PoolSettings.ActiveCustomer.Street2 & vbCr & PoolSettings.ActiveCustomer.Mobile & " " & PoolSettings.ActiveCustomer.Phone2 & vbCr & PoolSettings.ActiveCustomer.Website & " " & PoolSettings.ActiveCustomer.Company2
        End If
    End Sub

    Private Sub SaveCustomerDetails()
        ' CDate throws if the box text is not a valid date. Because this is the first assignment,
        ' a failure leaves every customer field unchanged.
        PoolSettings.ActiveCustomer.CreatedOn = CDate(SecondInputBox.Text)
        PoolSettings.ActiveCustomer.Street2 = MainTextBox.Text.Trim()
        PoolSettings.ActiveCustomer.City2 = FifthTextBox2.Text.Trim()
        ' The combo text is stored untrimmed, unlike the other boxes. The per-slot lists are not
        ' written here.
        PoolSettings.ActiveCustomer.State2 = SelectionComboBox.Text
        PoolSettings.ActiveCustomer.Phone2 = FourthTextBox2.Text.Trim()
        PoolSettings.ActiveCustomer.Mobile = ThirdTextBox.Text.Trim()
        PoolSettings.ActiveCustomer.Fax2 = ThirteenthTextBox.Text.Trim()
        PoolSettings.ActiveCustomer.Email = EighthTextBox.Text.Trim()
        PoolSettings.ActiveCustomer.Website = NinthTextBox.Text.Trim()
        PoolSettings.ActiveCustomer.Company2 = TenthTextBox.Text.Trim()
        PoolSettings.ActiveCustomer.Contact = EleventhTextBox.Text.Trim()
        PoolSettings.ActiveCustomer.Notes = TwelfthTextBox.Text.Trim()
    End Sub

    Public Sub BackupCustomerData()
        ' The backup starts from the active customer, and then each list gets a freshly allocated
        ' array.
        PoolSettings.SelectedCustomer = PoolSettings.ActiveCustomer
        ' New String(5) {} holds indexes 0 to 5. The loop below fills only 1 to 5, so index 0
        ' stays Nothing.
        PoolSettings.SelectedCustomer.Emails = New String(5) {}
        PoolSettings.SelectedCustomer.Tags = New String(5) {}
        PoolSettings.SelectedCustomer.Phones = New String(5) {}
        PoolSettings.SelectedCustomer.Addresses = New String(5) {}
        PoolSettings.SelectedCustomer.Services = New String(5) {}
        PoolSettings.SelectedCustomer.Pools = New String(5) {}
        PoolSettings.SelectedCustomer.Invoices = New String(5) {}
        PoolSettings.SelectedCustomer.Contacts = New String(5) {}
        ' These arrays hold indexes 0 to 3, and the second loop copies all four, index 0 included.
        PoolSettings.SelectedCustomer.Receipts = New String(3) {}
        PoolSettings.SelectedCustomer.Payments = New String(3) {}
        Dim i As Integer
        For i = 1 To 5
            PoolSettings.SelectedCustomer.Emails(i) = PoolSettings.ActiveCustomer.Emails(i)
            PoolSettings.SelectedCustomer.Tags(i) = PoolSettings.ActiveCustomer.Tags(i)
            PoolSettings.SelectedCustomer.Phones(i) = PoolSettings.ActiveCustomer.Phones(i)
            PoolSettings.SelectedCustomer.Addresses(i) = PoolSettings.ActiveCustomer.Addresses(i)
            PoolSettings.SelectedCustomer.Services(i) = PoolSettings.ActiveCustomer.Services(i)
            PoolSettings.SelectedCustomer.Pools(i) = PoolSettings.ActiveCustomer.Pools(i)
            PoolSettings.SelectedCustomer.Invoices(i) = PoolSettings.ActiveCustomer.Invoices(i)
            PoolSettings.SelectedCustomer.Contacts(i) = PoolSettings.ActiveCustomer.Contacts(i)
        Next
        For i = 0 To 3
            PoolSettings.SelectedCustomer.Receipts(i) = PoolSettings.ActiveCustomer.Receipts(i)
            PoolSettings.SelectedCustomer.Payments(i) = PoolSettings.ActiveCustomer.Payments(i)
        Next
        ' Sizing by PoolCount gives indexes 0 to PoolCount, and only 1 to PoolCount are copied.
        ' For example, PoolCount 2 gives three elements and copies 1 and 2. PoolCount 0 gives one
        ' element and skips the loop. CustomerProfiles needs at least PoolCount + 1 elements.
        PoolSettings.BackupProfiles = New PoolSettings.CustomerProfile(PoolSettings.ActiveCustomer.PoolCount) {}
        For i = 1 To PoolSettings.ActiveCustomer.PoolCount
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
