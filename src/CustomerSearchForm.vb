' Lists customers from record file 7 in a combo box, filtered and formatted by radio options kept
' in record 1 of file 6, and loads the chosen customer into the shared PoolSettings state. Load
' sizes and localizes the form, sets the radios from the saved options with bIgnoreEvents raised,
' then builds the list once. Loading happens through ReloadCustomerData, from the Search button
' or, with scroll-through on, on every selection change. It first saves the remark files of the
' customer being left, then reads the id from the "[id]" tail of the combo text and finds that
' customer and its pools in files 7 and 8. It then refreshes MainForm and the other open forms,
' loads the new remarks, and snapshots the result into SelectedCustomer and BackupProfiles.
Partial Public Class CustomerSearchForm

    ''' <summary>
    ''' Raised while Load checks radios from the saved options, so each CheckedChanged those
    ''' assignments raise returns from PopulateCustomerList at once; Load then builds the list a
    ''' single time.
    ''' </summary>
    Private bIgnoreEvents As Boolean

    ''' <summary>
    ''' Does nothing unless a combo item is selected. The order is needed: remarks are saved using
    ''' ActiveCustomer and the spinner position from before the reload (the customer being left),
    ''' and new remarks are read only at the end. If no id can be parsed, it exits after saving
    ''' remarks and clearing MainForm inputs, leaving the old customer loaded.
    ''' </summary>
    Public Sub ReloadCustomerData()
        Dim I, CustKey, PoolCount, PoolNo As Integer
        Dim ArrayPool As PoolSettings.CustomerProfile
        Dim SearchText As String = ""

        If CustomerComboBox.SelectedIndex > -1 Then
            ' With MemoChanged set, non-blank text overwrites the file (append False) and exactly
            ' empty text deletes it. Whitespace-only text matches neither test, so the file is
            ' left as it was.
            If MemoForm.Created = True Then
                'Customer Remarks
                ' The File String
                Dim F1CustFileString As String = "CM" & PoolSettings.ActiveCustomer.CustomerId & ".txt"

                ' Save F1 Remark
                If MemoForm.MemoText.Text.Trim <> "" And PoolSettings.MemoChanged = True Then

                    ' Set Current Path
                    My.Computer.FileSystem.WriteAllText(Windows.Forms.Application.StartupPath & PoolSettings.ResourceName31 & "\" & F1CustFileString, MemoForm.MemoText.Text, False)

                ElseIf MemoForm.MemoText.Text = "" And PoolSettings.MemoChanged = True Then
                    ' Delete any existing file
                    Try
                        ' Kill raises an error when the file does not exist; the empty Catch lets
                        ' clearing a remark that was never saved pass silently.
                        FileSystem.Kill(Windows.Forms.Application.StartupPath & PoolSettings.ResourceName31 & "\" & F1CustFileString)
                    Catch
                        ' do nothing
                    End Try

                End If
                ' Cleared whatever branch ran, so the next reload does not write the same text
                ' again unless something marks it changed.
                PoolSettings.MemoChanged = False

            End If
            ' Pool Remarks
            If PoolMemoForm.Created = True Then
                ' CustomerProfiles still holds the outgoing customer's pools here, because it is
                ' rebuilt only further down; the spinner on MainForm picks which of them the pool
                ' remark belongs to.
                PoolNo = PoolSettings.CustomerProfiles(CInt(MainForm.SecondNumericUpDown2.Value)).Number

                ' The remark file is named "PM" plus BuildCustomerPoolCode of customer id and pool
                ' number plus ".txt", in the same folder as the customer remarks.
                Dim F1PoolFileString As String = "PM" & Utilities.BuildCustomerPoolCode(PoolSettings.ActiveCustomer.CustomerId, PoolNo) & ".txt"
                ' Save F1 Remark
                If PoolMemoForm.PoolMemoText.Text.Trim <> "" And PoolSettings.IsSaltPool = True Then

                    ' Set Current Path
                    My.Computer.FileSystem.WriteAllText(Windows.Forms.Application.StartupPath & PoolSettings.ResourceName31 & "\" & F1PoolFileString, PoolMemoForm.PoolMemoText.Text, False)

                ElseIf PoolMemoForm.PoolMemoText.Text = "" And PoolSettings.IsSaltPool = True Then
                    ' Delete any existing file
                    Try
                        FileSystem.Kill(Windows.Forms.Application.StartupPath & PoolSettings.ResourceName31 & "\" & F1PoolFileString)
                    Catch
                        ' do nothing
                    End Try

                End If
                ' IsSaltPool acts as the changed flag for the pool remark, following the same
                ' save, delete and whitespace rules as MemoChanged above.
                PoolSettings.IsSaltPool = False
            End If

            ' Now clear recent search array
            MainForm.ClearInputs()

            ' The id is read backwards from the second-to-last character up to "[". For "Smith Ann
            ' [42]" (length 14), position 14 "]" is skipped, 13 "2" and 12 "4" are collected, and
            ' 11 "[" stops the loop, giving "42". Position 1 is never examined.
            SearchText = ""
            If CustomerComboBox.Text <> "" Then
                For I = CustomerComboBox.Text.Length - 1 To 1 Step -1
                    If Mid(CustomerComboBox.Text, I, 1) = "[" Then
                        Exit For
                    Else
                        SearchText = Mid(CustomerComboBox.Text, I, 1) & SearchText
                    End If
                Next I
            End If
            ' CInt fails on empty or non-numeric text such as the placeholder, and the method then
            ' stops without loading anyone.
            Try
                CustKey = CInt(SearchText)
            Catch
                Exit Sub
            End Try

            ' Each record is read straight into ActiveCustomer. The loop stops at the first record
            ' with IsActive False whose CustomerId equals the key, which is the same IsActive test
            ' PopulateCustomerList uses when listing.
            For I = 1 To CInt(PoolSettings.CurrentCounters.CustomerCount)
                FileGet(7, PoolSettings.ActiveCustomer, I)
                If PoolSettings.ActiveCustomer.IsActive = False Then
                    If CustKey <> PoolSettings.ActiveCustomer.CustomerId Then
                        Continue For
                    End If
                    Exit For
                End If
            Next I
            ' Record number of the match. If no record matches, the loop ends at
            ' CustomerCount + 1, and ActiveCustomer still holds the last record read.
            PoolSettings.ActiveCustomer.AccountNumber = I

            ' Erase followed by ReDim(1) leaves slots 0 and 1 holding default values. Slot 1
            ' therefore exists even when no pool matches, and the no-pool branch below relies on
            ' it.
            Erase PoolSettings.CustomerProfiles
            ReDim PoolSettings.CustomerProfiles(1)
            PoolCount = 0

            If PoolSettings.ActiveCustomer.PoolCount > 0 Then
                ' Pools are matched on Id equal to the customer's id with IsActive False. They are
                ' appended in file order from index 1, and Token keeps each pool's record number
                ' in file 8.
                For I = 1 To CInt(PoolSettings.CurrentCounters.ProfileCount)    ' each pool in the file
                    FileGet(8, ArrayPool, I)
                    If ArrayPool.IsActive = False Then
                        If ArrayPool.Id = PoolSettings.ActiveCustomer.CustomerId Then
                            ' Found a pool that is linked to the selected customer
                            PoolCount = PoolCount + 1

                            ' Grows the array by one slot per match, keeping the pools already
                            ' collected.
                            ReDim Preserve PoolSettings.CustomerProfiles(PoolCount)
                            PoolSettings.CustomerProfiles(PoolCount) = ArrayPool
                            PoolSettings.CustomerProfiles(PoolCount).Token = I

                            ' Units Conversions Area
                            If PoolSettings.CustomerProfiles(PoolCount).Balance > 0 Then
                                ' Balance and Rate are converted from unit 2 to the configured
                                ' volume unit when that unit is not 2. Rate is converted only
                                ' inside the Balance > 0 test, so a pool with zero Balance keeps
                                ' its Rate as stored.
                                If PoolSettings.SecondaryProfile.MainParameters.Volume_Main <> 2 Then
                                    PoolSettings.CustomerProfiles(PoolCount).Balance = Utilities.ConvertVolumeUnits(PoolSettings.CustomerProfiles(PoolCount).Balance, _
                                        2, _
                                        PoolSettings.SecondaryProfile.MainParameters.Volume_Main)

                                    PoolSettings.CustomerProfiles(PoolCount).Rate = Utilities.ConvertVolumeUnits(PoolSettings.CustomerProfiles(PoolCount).Rate, _
                                        2, _
                                        PoolSettings.SecondaryProfile.MainParameters.Volume_Main)
                                End If
                            End If
                        End If
                    End If

                Next I
            End If

            ' From here PoolCount holds the number of pools found, not the value read from the file.
            ' A stored value of 0 skips the pool scan entirely.
            PoolSettings.ActiveCustomer.PoolCount = PoolCount

            ' Clear Array Pop Data
            MainForm.ShowCustomerDetails()

            ' For example, 3 pools give the label "1 / 3" and a spinner range up to 3, and the
            ' first pool is shown.
            If PoolSettings.ActiveCustomer.PoolCount > 0 Then
                MainForm.TwentyFourthLabel.Text = "1 / " & PoolSettings.ActiveCustomer.PoolCount
                MainForm.SecondNumericUpDown2.Maximum = PoolSettings.ActiveCustomer.PoolCount
                MainForm.SecondNumericUpDown2.Value = 1
                If PoolSettings.IsExporting Then
                    PoolChemistryForm.nudPoolDescription.Maximum = PoolSettings.ActiveCustomer.PoolCount
                    PoolChemistryForm.nudPoolDescription.Value = 1
                End If
                MainForm.LoadPoolDetails(1)
            Else
                ' With no pools, the count is forced to 1 so the spinner and later loops work on
                ' the empty slot 1. After LoadPoolDetails(1), today's date goes into ValueTextBox,
                ' and slot 1 takes that text as Created with Number 1.
                PoolSettings.ActiveCustomer.PoolCount = 1
                MainForm.SecondNumericUpDown2.Maximum = PoolSettings.ActiveCustomer.PoolCount
                MainForm.SecondNumericUpDown2.Value = 1
                If PoolSettings.IsExporting Then
                    PoolChemistryForm.nudPoolDescription.Maximum = PoolSettings.ActiveCustomer.PoolCount
                    PoolChemistryForm.nudPoolDescription.Value = 1
                End If
                MainForm.LoadPoolDetails(1)
                Dim testDate = Date.Now()
                MainForm.ValueTextBox.Text = testDate.Date
                PoolSettings.CustomerProfiles(1).Created = MainForm.ValueTextBox.Text
                MainForm.NoteTextBox.Text = "1"
                PoolSettings.CustomerProfiles(1).Number = 1
            End If

            'display customer details on which ever form is active
            Try
                ' Each block refreshes one other form only when its PoolSettings flag is set.
                ' Errors are swallowed so a failing form does not stop the later refreshes or the
                ' remark loading.
                If AnalysesTableForm.Created Then
                    'Clear Data in samples grid
                    AnalysesTableForm.DataGrid.Rows.Clear()
                    MainForm.PopulateResultsGrid()
                End If
            Catch
                ' continue do nothing
            End Try
            Try
                If PoolSettings.IsExporting Then
                    PoolChemistryForm.InitPoolDescription()
                End If
            Catch ex As Exception
            End Try
            Try
                If PoolSettings.IsChanged Then
                    AcidDemandForm.ApplyLocalizedText()
                End If
            Catch ex As Exception
            End Try
            Try
                If PoolSettings.IsSelected Then
                    ChlorineDosageForm.UpdateSummaryLabels()
                End If
            Catch ex As Exception
            End Try
            Try
                If PoolSettings.IsHidden Then
                    SaltChlorinationForm.DisplayData()
                End If
            Catch ex As Exception
            End Try
            Try
                If PoolSettings.IsReadOnly Then
                    MainForm4.ClearResult()
                    MainForm4.RefreshSummary()
                End If
            Catch ex As Exception
            End Try

            ' Load the customer remarks
            If MemoForm.Created Then
                ' A missing or unreadable remark file raises an error, and the Catch shows an
                ' empty remark instead.
                Dim CustMemoFile As String = "CM" & PoolSettings.ActiveCustomer.CustomerId & ".txt"
                Try
                    MemoForm.Text = Utilities.GetLocalizedString("T0647", "|1", PoolSettings.ActiveCustomer.CustomerId)
                    MemoForm.MemoText.Text = My.Computer.FileSystem.ReadAllText(Windows.Forms.Application.StartupPath & PoolSettings.ResourceName31 & "\" & CustMemoFile)
                Catch
                    MemoForm.MemoText.Text = ""
                End Try
            End If

            ' Load the pool remarks
            If PoolMemoForm.Created Then
                ' The spinner was set to 1 above, so the first pool's remarks of the new customer
                ' are loaded.
                PoolNo = PoolSettings.CustomerProfiles(CInt(MainForm.SecondNumericUpDown2.Value)).Number
                Dim PoolMemoFile As String = "PM" & Utilities.BuildCustomerPoolCode(PoolSettings.ActiveCustomer.CustomerId, PoolNo) & ".txt"
                Try
                    PoolMemoForm.Text = Utilities.GetLocalizedString("T0648", "|1", PoolSettings.ActiveCustomer.CustomerId, "|2", PoolSettings.CustomerProfiles(CInt(MainForm.SecondNumericUpDown2.Value)).Number)
                    PoolMemoForm.PoolMemoText.Text = My.Computer.FileSystem.ReadAllText(Windows.Forms.Application.StartupPath & PoolSettings.ResourceName31 & "\" & PoolMemoFile)
                Catch
                    PoolMemoForm.PoolMemoText.Text = ""
                End Try
            End If

            ' save a copy for currunt cust records
            PoolSettings.SelectedCustomer = PoolSettings.ActiveCustomer
            ' The first eight arrays are sized 0..5 and Payments and Receipts 0..3, matching the
            ' copy loops below.
            ReDim PoolSettings.SelectedCustomer.Tags(5)
            ReDim PoolSettings.SelectedCustomer.Emails(5)
            ReDim PoolSettings.SelectedCustomer.Addresses(5)
            ReDim PoolSettings.SelectedCustomer.Phones(5)
            ReDim PoolSettings.SelectedCustomer.Pools(5)
            ReDim PoolSettings.SelectedCustomer.Services(5)
            ReDim PoolSettings.SelectedCustomer.Contacts(5)
            ReDim PoolSettings.SelectedCustomer.Invoices(5)
            ReDim PoolSettings.SelectedCustomer.Payments(3)
            ReDim PoolSettings.SelectedCustomer.Receipts(3)

            ' Only entries 1 to 5 are copied, so entry 0 of these eight arrays keeps its default.
            For I = 1 To 5
                PoolSettings.SelectedCustomer.Tags(I) = PoolSettings.ActiveCustomer.Tags(I)
                PoolSettings.SelectedCustomer.Emails(I) = PoolSettings.ActiveCustomer.Emails(I)
                PoolSettings.SelectedCustomer.Addresses(I) = PoolSettings.ActiveCustomer.Addresses(I)
                PoolSettings.SelectedCustomer.Phones(I) = PoolSettings.ActiveCustomer.Phones(I)
                PoolSettings.SelectedCustomer.Pools(I) = PoolSettings.ActiveCustomer.Pools(I)
                PoolSettings.SelectedCustomer.Services(I) = PoolSettings.ActiveCustomer.Services(I)
                PoolSettings.SelectedCustomer.Contacts(I) = PoolSettings.ActiveCustomer.Contacts(I)
                PoolSettings.SelectedCustomer.Invoices(I) = PoolSettings.ActiveCustomer.Invoices(I)
            Next I

            ' Payments and Receipts are copied from index 0, unlike the arrays above.
            For I = 0 To 3
                PoolSettings.SelectedCustomer.Payments(I) = PoolSettings.ActiveCustomer.Payments(I)
                PoolSettings.SelectedCustomer.Receipts(I) = PoolSettings.ActiveCustomer.Receipts(I)
            Next I

            ' Now Transfer Pool Cust object as well
            ReDim PoolSettings.BackupProfiles(PoolSettings.ActiveCustomer.PoolCount)

            ' Only the fields listed are copied; other members of each backup keep their defaults.
            ' With no pools, PoolCount is 1 here, so the empty placeholder is copied.
            For I = 1 To PoolSettings.ActiveCustomer.PoolCount
                With PoolSettings.BackupProfiles(I)
                    .Balance = PoolSettings.CustomerProfiles(I).Balance
                    .Rate = PoolSettings.CustomerProfiles(I).Rate
                    .Usage = PoolSettings.CustomerProfiles(I).Usage
                    .Name = PoolSettings.CustomerProfiles(I).Name
                    .SanitizerKind = PoolSettings.CustomerProfiles(I).SanitizerKind
                    .Rank = PoolSettings.CustomerProfiles(I).Rank
                    .Filter = PoolSettings.CustomerProfiles(I).Filter
                    .Level = PoolSettings.CustomerProfiles(I).Level
                    .Frequency = PoolSettings.CustomerProfiles(I).Frequency
                    .Surface = PoolSettings.CustomerProfiles(I).Surface
                    .Location = PoolSettings.CustomerProfiles(I).Location
                    .Sun = PoolSettings.CustomerProfiles(I).Sun
                    .Circulation = PoolSettings.CustomerProfiles(I).Circulation
                End With
            Next I

        End If

    End Sub

    ''' <summary>
    ''' Every entry ends in " [CustomerId]", and ReloadCustomerData parses that tail back; the text
    ''' before it is only for display. Each record kept by the type filter adds exactly one entry,
    ''' under whichever sort radio is checked. If none is checked, nothing is added.
    ''' </summary>
    Public Sub PopulateCustomerList()
        ' Search thru the customer file - only get non-deleted tentants to display in the combo
        Dim I As Integer
        Dim ArrayCustomer As PoolSettings.CustomerRecord

        ' Returns at once while Load is setting the radios.
        If bIgnoreEvents Then Exit Sub

        CustomerComboBox.Items.Clear()
        ' Placeholder text that the KeyPress handler clears on the first key typed.
        CustomerComboBox.Text = "- - - " & Utilities.GetLocalizedString("T0971") & " - - -"

        For I = 1 To CInt(PoolSettings.CurrentCounters.CustomerCount)
            FileGet(7, ArrayCustomer, I)

            'Skip Deleted Tentants
            If ArrayCustomer.IsActive = False Then
                ' Show by Customer Type
                If ShowPrivateRadio.Checked Then
                    ' An empty Street2 counts as private here. ShowPrivate keeps only those
                    ' records, ShowCorporate skips them, and ShowAll applies neither test.
                    If ArrayCustomer.Street2 = "" Then    'PRIVATE
                        ' show only private (indv. customers)
                    Else
                        Continue For
                    End If
                Else    ' Corporate Tenant
                    If ShowCorporateRadio.Checked Then
                        If ArrayCustomer.Street2 = "" Then    'PRIVATE
                            Continue For
                        End If
                    End If
                End If
                ' Sort by 1st or Corp First

                If SortFamilyNFirstCompanyRadio.Checked Then
                    ' Phone2 comes before Mobile. Phone2 "Smith", Mobile "Ann", Street2 "Acme" and
                    ' id 42 give "Smith Ann - Acme [42]". With only one of the two set, only that
                    ' one appears, and with both empty the entry is " [42]" or " - Acme [42]".
                    If ArrayCustomer.Phone2 <> "" And ArrayCustomer.Mobile <> "" Then
                        ' both are populated for the customer
                        If ArrayCustomer.Street2 <> "" Then
                            CustomerComboBox.Items.Add(ArrayCustomer.Phone2 & " " & ArrayCustomer.Mobile & " - " & ArrayCustomer.Street2 & " [" & ArrayCustomer.CustomerId & "]")
                        Else
                            CustomerComboBox.Items.Add(ArrayCustomer.Phone2 & " " & ArrayCustomer.Mobile & " [" & ArrayCustomer.CustomerId & "]")
                        End If
                    Else
                        If ArrayCustomer.Phone2 = "" Then
                            If ArrayCustomer.Street2 <> "" Then
                                CustomerComboBox.Items.Add(ArrayCustomer.Mobile & " - " & ArrayCustomer.Street2 & " [" & ArrayCustomer.CustomerId & "]")
                            Else
                                CustomerComboBox.Items.Add(ArrayCustomer.Mobile & " [" & ArrayCustomer.CustomerId & "]")
                            End If
                        Else
                            ' Reaching here, Phone2 is set and the two are not both set, so Mobile
                            ' is empty and this test always passes.
                            If ArrayCustomer.Mobile = "" Then
                                If ArrayCustomer.Street2 <> "" Then
                                    CustomerComboBox.Items.Add(ArrayCustomer.Phone2 & " - " & ArrayCustomer.Street2 & " [" & ArrayCustomer.CustomerId & "]")
                                Else
                                    CustomerComboBox.Items.Add(ArrayCustomer.Phone2 & " [" & ArrayCustomer.CustomerId & "]")
                                End If
                            End If
                        End If
                    End If
                ElseIf SortFirstNFamilyNCompanyRadio.Checked Then
                    ' Same rules with Mobile first: the example above becomes "Ann Smith - Acme
                    ' [42]".
                    If ArrayCustomer.Phone2 <> "" And ArrayCustomer.Mobile <> "" Then
                        ' both are populated for the customer
                        If ArrayCustomer.Street2 <> "" Then
                            CustomerComboBox.Items.Add(ArrayCustomer.Mobile & " " & ArrayCustomer.Phone2 & " - " & ArrayCustomer.Street2 & " [" & ArrayCustomer.CustomerId & "]")
                        Else
                            CustomerComboBox.Items.Add(ArrayCustomer.Mobile & " " & ArrayCustomer.Phone2 & " [" & ArrayCustomer.CustomerId & "]")
                        End If

                    Else
                        If ArrayCustomer.Phone2 = "" Then
                            If ArrayCustomer.Street2 <> "" Then
                                CustomerComboBox.Items.Add(ArrayCustomer.Mobile & " - " & ArrayCustomer.Street2 & " [" & ArrayCustomer.CustomerId & "]")
                            Else
                                CustomerComboBox.Items.Add(ArrayCustomer.Mobile & " [" & ArrayCustomer.CustomerId & "]")
                            End If
                        Else
                            If ArrayCustomer.Mobile = "" Then
                                If ArrayCustomer.Street2 <> "" Then
                                    CustomerComboBox.Items.Add(ArrayCustomer.Phone2 & " - " & ArrayCustomer.Street2 & " [" & ArrayCustomer.CustomerId & "]")
                                Else
                                    CustomerComboBox.Items.Add(ArrayCustomer.Phone2 & " [" & ArrayCustomer.CustomerId & "]")
                                End If
                            End If
                        End If
                    End If
                ElseIf SortCompanyFamilyNFirstNRadio.Checked Then
                    ' Street2 always leads, even when empty: "Acme - Smith Ann [42]", or " - Smith
                    ' Ann [42]" for a private customer.
                    If ArrayCustomer.Phone2 <> "" And ArrayCustomer.Mobile <> "" Then
                        ' both are populated for the customer
                        CustomerComboBox.Items.Add(ArrayCustomer.Street2 & " - " & ArrayCustomer.Phone2 & " " & ArrayCustomer.Mobile & " [" & ArrayCustomer.CustomerId & "]")
                    Else
                        If ArrayCustomer.Phone2 = "" Then
                            CustomerComboBox.Items.Add(ArrayCustomer.Street2 & " - " & ArrayCustomer.Mobile & " [" & ArrayCustomer.CustomerId & "]")
                        Else
                            If ArrayCustomer.Mobile = "" Then
                                CustomerComboBox.Items.Add(ArrayCustomer.Street2 & " - " & ArrayCustomer.Phone2 & " [" & ArrayCustomer.CustomerId & "]")
                            End If
                        End If
                    End If
                End If
            End If
        Next I

    End Sub

    ''' <summary>
    ''' Sizes the form around its controls, applies localized captions, restores the saved filter
    ''' and sort choices, and fills the list.
    ''' </summary>
    Private Sub frmSearchCustomer_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim taskBarHeight As Integer = Utilities.GetCaptionHeight()
        Dim F1Width As Integer = Me.Width
        ' The frame width is split evenly between the two sides. For a Width of 300 with a client
        ' width of 284, xBorder is 8 and borderWidth is 16; CInt rounds a half to even, so a
        ' 17-pixel difference also gives 8.
        Dim xBorder As Integer = CInt((F1Width - ClientSize.Width) / 2)
        Dim yBorder As Integer = CInt((Me.Height - ClientSize.Height - taskBarHeight) / 2)
        Dim captionHeight As Integer = taskBarHeight + (2 * yBorder)
        Dim borderWidth As Integer = 2 * xBorder
        ' The right margin is made equal to the combo's left margin. With Left 12, Width 250 and
        ' borders 16, the form becomes 290 wide.
        Dim newFormWidth As Integer = (2 * Me.CustomerComboBox.Left) + CustomerComboBox.Width + borderWidth
        ' Leaves half a button height below the Search button, plus the caption and frame height.
        Dim newFormHeight As Integer = CInt(Me.SearchButton.Top + (1.5 * Me.SearchButton.Height) + captionHeight)
        Me.Size = New Size(newFormWidth, newFormHeight)
        Me.Text = Utilities.GetLocalizedString("T0972")
        Me.SearchButton.Text = Utilities.GetLocalizedString("X054")
        Me.CancelButton.Text = Utilities.GetLocalizedString("X015")
        ShowTypeGroupBox.Text = Utilities.GetLocalizedString("X055")
        ShowAllRadio.Text = Utilities.GetLocalizedString("T0973")
        ShowPrivateRadio.Text = Utilities.GetLocalizedString("T0974")
        ShowCorporateRadio.Text = Utilities.GetLocalizedString("T0975")
        SortByGroupBox.Text = Utilities.GetLocalizedString("T0976")
        SortCompanyFamilyNFirstNRadio.Text = Utilities.GetLocalizedString("T0977")
        SortFamilyNFirstCompanyRadio.Text = Utilities.GetLocalizedString("T0978")
        SortFirstNFamilyNCompanyRadio.Text = Utilities.GetLocalizedString("T0621")
        ScrollThruCheckBox.Text = Utilities.GetLocalizedString("T0979")
        bIgnoreEvents = True


        ' A saved value matching none of these leaves that radio group unchecked; for the sort
        ' group, PopulateCustomerList then adds no entries.
        If PoolSettings.CurrentOptions.NameFormat = PoolSettings.NameFormat.FamName_GivName_Comp_1 Then
            SortFamilyNFirstCompanyRadio.Checked = True
        ElseIf PoolSettings.CurrentOptions.NameFormat = PoolSettings.NameFormat.GivName_FamName_Comp_2 Then
            SortFirstNFamilyNCompanyRadio.Checked = True
        ElseIf PoolSettings.CurrentOptions.NameFormat = PoolSettings.NameFormat.Comp_FamName_GivName_3 Then
            SortCompanyFamilyNFirstNRadio.Checked = True
        End If

        If PoolSettings.CurrentOptions.CustomerType = PoolSettings.CustomerType.All_1 Then
            ShowAllRadio.Checked = True
        ElseIf PoolSettings.CurrentOptions.CustomerType = PoolSettings.CustomerType.Private_2 Then
            ShowPrivateRadio.Checked = True
        ElseIf PoolSettings.CurrentOptions.CustomerType = PoolSettings.CustomerType.Corporate_3 Then
            ShowCorporateRadio.Checked = True
        End If

        bIgnoreEvents = False

        ' The only list build during Load, because the CheckedChanged calls above were suppressed.
        PopulateCustomerList()

    End Sub


    Private Sub SearchButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SearchButton.Click
        ' IsLoaded is raised only for the duration of this reload.
        PoolSettings.IsLoaded = True
        ReloadCustomerData()
        PoolSettings.IsLoaded = False
        ' With scroll-through off the form closes after one load. With it on, the form stays open
        ' and each selection change reloads on its own.
        If ScrollThruCheckBox.Checked = False Then
            Me.Close()
        End If
    End Sub

    Private Sub CancelButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelButton.Click
        Me.Close()
    End Sub

    Private Sub SortFirstNFamilyNCompanyRadio_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SortFirstNFamilyNCompanyRadio.CheckedChanged
        ' CheckedChanged fires for both the radio losing its check and the one gaining it; only
        ' the newly checked one acts. It writes the options to record 1 of file 6 and then
        ' rebuilds the list.
        If SortFirstNFamilyNCompanyRadio.Checked Then
            PoolSettings.CurrentOptions.NameFormat = PoolSettings.NameFormat.GivName_FamName_Comp_2
            FilePut(6, PoolSettings.CurrentOptions, 1)
            PopulateCustomerList()
        End If
    End Sub

    Private Sub SortFamilyNFirstCompanyRadio_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SortFamilyNFirstCompanyRadio.CheckedChanged
        If SortFamilyNFirstCompanyRadio.Checked Then
            PoolSettings.CurrentOptions.NameFormat = PoolSettings.NameFormat.FamName_GivName_Comp_1
            FilePut(6, PoolSettings.CurrentOptions, 1)
            PopulateCustomerList()
        End If
    End Sub

    Private Sub SortCompanyFamilyNFirstNRadio_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SortCompanyFamilyNFirstNRadio.CheckedChanged
        If SortCompanyFamilyNFirstNRadio.Checked Then
            PoolSettings.CurrentOptions.NameFormat = PoolSettings.NameFormat.Comp_FamName_GivName_3
            FilePut(6, PoolSettings.CurrentOptions, 1)
            PopulateCustomerList()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for the customer-type filter: persist the choice, then rebuild the list.
    ''' </summary>
    Private Sub ShowAllRadio_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ShowAllRadio.CheckedChanged
        If ShowAllRadio.Checked Then
            PoolSettings.CurrentOptions.CustomerType = PoolSettings.CustomerType.All_1
            FilePut(6, PoolSettings.CurrentOptions, 1)
            PopulateCustomerList()
        End If
    End Sub

    Private Sub ShowPrivateRadio_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ShowPrivateRadio.CheckedChanged
        If ShowPrivateRadio.Checked Then
            PoolSettings.CurrentOptions.CustomerType = PoolSettings.CustomerType.Private_2
            FilePut(6, PoolSettings.CurrentOptions, 1)
            PopulateCustomerList()
        End If
    End Sub

    Private Sub ShowCorporateRadio_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ShowCorporateRadio.CheckedChanged
        If ShowCorporateRadio.Checked Then
            PoolSettings.CurrentOptions.CustomerType = PoolSettings.CustomerType.Corporate_3
            FilePut(6, PoolSettings.CurrentOptions, 1)
            PopulateCustomerList()
        End If
    End Sub

    ''' <summary>
    ''' Clears the placeholder only while the text still matches it exactly, so typed text is never
    ''' wiped.
    ''' </summary>
    Private Sub CustomerComboBox_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles CustomerComboBox.KeyPress

        ' delete the remove text on first entry
        If CustomerComboBox.Text = "- - - " & Utilities.GetLocalizedString("T0971") & " - - -" Then
            CustomerComboBox.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' In scroll-through mode, every selection loads that customer at once, without pressing
    ''' Search.
    ''' </summary>
    Private Sub CustomerComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CustomerComboBox.SelectedIndexChanged
        If ScrollThruCheckBox.Checked Then
            ReloadCustomerData()
        End If
    End Sub

End Class
