' Detects unsaved edits to the current customer, colours section labels by how many slots are
' filled, and maps a pool's Rank to and from an entry in PageComboBox. ValidateInput first asks
' about half-entered pool data, recording the answer in cancelRequested or ignoreSaveChanges. It
' then compares ActiveCustomer with SelectedCustomer and CustomerProfiles with BackupProfiles,
' returning True at the first difference. SelectMatchingItem and SaveSelectedItem both read
' SettingEntry records 1 to CurrentCounters.SaltChlorinatorCount from file number 12, so that file
' must be open for random access before either runs.
Partial Public Class MainForm
    Inherits Form

    ''' <summary>
    ''' Shadows hides the inherited shared DefaultBackColor, so UpdateHighlightColors resets labels
    ''' to this field's value.
    ''' </summary>
    Public Shadows DefaultBackColor As Color
    ''' <summary>
    ''' Set by ValidateInput when the user answers No to a prompt about incomplete pool data;
    ''' nothing here resets it.
    ''' </summary>
    Private cancelRequested As Boolean
    ''' <summary>
    ''' Set by ValidateInput when the user answers Yes to such a prompt; nothing here resets it.
    ''' </summary>
    Private ignoreSaveChanges As Boolean


    ''' <summary>
    ''' Returns True as soon as any difference is found. It returns False after a No answer, or when
    ''' it reaches End Function with nothing changed, since a Boolean function with no Return gives
    ''' False.
    ''' </summary>
    Public Function ValidateInput() As Boolean

        ' Xor is true only when exactly one of the two boxes has text. For example, "Main" in
        ' ThirdTextBox2 with FourthTextBox blank takes the first branch. When both are filled or
        ' both are empty, control moves to the pool-count check.
        If ThirdTextBox2.Text.Trim <> "" Xor FourthTextBox.Text.Trim <> "" Then
            If ThirdTextBox2.Text.Trim <> "" Then
                Utilities.CloseOpenForms()
                Dim Response As DialogResult = MessageBox.Show(Utilities.GetLocalizedString("M091") & vbNewLine & vbNewLine & Utilities.GetLocalizedString("M092", "|1", ThirdTextBox2.Text) & vbNewLine & vbNewLine & Utilities.GetLocalizedString("M093"), Utilities.GetLocalizedString("M094"), MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
                ' No cancels the whole check. Yes only sets the flag, and the comparisons below
                ' still run.
                If Response = Windows.Forms.DialogResult.No Then
                    Me.cancelRequested = True
                    Return False
                ElseIf Response = Windows.Forms.DialogResult.Yes Then
                    Me.ignoreSaveChanges = True
                End If
            ElseIf FourthTextBox.Text.Trim <> "" Then
                Utilities.CloseOpenForms()
                Dim Response As DialogResult = MessageBox.Show(Utilities.GetLocalizedString("M091") & vbNewLine & vbNewLine & Utilities.GetLocalizedString("M095", "|1", FourthTextBox.Text, "|2", ChemicalFormulas(SecondaryProfile.MainParameters.Volume_Main)) & vbNewLine & vbNewLine & Utilities.GetLocalizedString("M093"), Utilities.GetLocalizedString("M094"), MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
                If Response = Windows.Forms.DialogResult.No Then
                    Me.cancelRequested = True
                    Return False
                ElseIf Response = Windows.Forms.DialogResult.Yes Then
                    Me.ignoreSaveChanges = True
                End If
            End If

        ElseIf SelectedCustomer.PoolCount <> ActiveCustomer.PoolCount Then
            For V As Integer = 1 To ActiveCustomer.PoolCount
                If CustomerProfiles(V).Name <> "" And CustomerProfiles(V).Balance = 0 Then
                    Utilities.CloseOpenForms()
                    Dim Response As DialogResult = MessageBox.Show(Utilities.GetLocalizedString("M091") & vbNewLine & vbNewLine & Utilities.GetLocalizedString("M092", "|1", CustomerProfiles(V).Name) & vbNewLine & vbNewLine & Utilities.GetLocalizedString("M093"), Utilities.GetLocalizedString("M094"), MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
                    If Response = Windows.Forms.DialogResult.No Then
                        Me.cancelRequested = True
                        Return False
                    ElseIf Response = Windows.Forms.DialogResult.Yes Then
                        Me.ignoreSaveChanges = True
                    End If
                ElseIf CustomerProfiles(V).Balance > 0 And CustomerProfiles(V).Name = "" Then
                    Utilities.CloseOpenForms()
                    Dim Response As DialogResult = MessageBox.Show(Utilities.GetLocalizedString("M091") & vbNewLine & vbNewLine & Utilities.GetLocalizedString("M095", "|1", CustomerProfiles(V).Balance, "|2", ChemicalFormulas(SecondaryProfile.MainParameters.Volume_Main)) & vbNewLine & vbNewLine & Utilities.GetLocalizedString("M093"), Utilities.GetLocalizedString("M094"), MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
                    If Response = Windows.Forms.DialogResult.No Then
                        Me.cancelRequested = True
                        Return False
                    ElseIf Response = Windows.Forms.DialogResult.Yes Then
                        Me.ignoreSaveChanges = True
                    End If
                End If
            Next
        End If

        ' Any difference in a single-valued contact field counts as an unsaved change.
        If ActiveCustomer.Street2 <> SelectedCustomer.Street2 Or
            ActiveCustomer.City2 <> SelectedCustomer.City2 Or
            ActiveCustomer.State2 <> SelectedCustomer.State2 Or
            ActiveCustomer.Phone2 <> SelectedCustomer.Phone2 Or
            ActiveCustomer.Mobile <> SelectedCustomer.Mobile Or
            ActiveCustomer.Fax2 <> SelectedCustomer.Fax2 Or
            ActiveCustomer.Email <> SelectedCustomer.Email Or
            ActiveCustomer.Website <> SelectedCustomer.Website Or
            ActiveCustomer.Company2 <> SelectedCustomer.Company2 Or
            ActiveCustomer.Contact <> SelectedCustomer.Contact Or
            ActiveCustomer.Notes <> SelectedCustomer.Notes Then
            Return True
        End If

        ' The slot arrays are compared at indices 1 to 5. Receipts and Payments use only 1 to 3.
        For V As Integer = 1 To 5
            If ActiveCustomer.Emails(V) <> SelectedCustomer.Emails(V) Or
                ActiveCustomer.Tags(V) <> SelectedCustomer.Tags(V) Or
                ActiveCustomer.Phones(V) <> SelectedCustomer.Phones(V) Or
                ActiveCustomer.Addresses(V) <> SelectedCustomer.Addresses(V) Or
                ActiveCustomer.Services(V) <> SelectedCustomer.Services(V) Or
                ActiveCustomer.Pools(V) <> SelectedCustomer.Pools(V) Or
                ActiveCustomer.Invoices(V) <> SelectedCustomer.Invoices(V) Or
                ActiveCustomer.Contacts(V) <> SelectedCustomer.Contacts(V) Then
                Return True
            End If
        Next
        For V As Integer = 1 To 3
            If ActiveCustomer.Receipts(V) <> SelectedCustomer.Receipts(V) Or
                ActiveCustomer.Payments(V) <> SelectedCustomer.Payments(V) Then
                Return True
            End If
        Next
        ' With no pools on either side, the change is pending only when both boxes hold text.
        If SelectedCustomer.PoolCount = 0 And ActiveCustomer.PoolCount = 0 Then
            If ThirdTextBox2.Text.Trim <> "" And FourthTextBox.Text.Trim <> "" Then
                Return True
            End If
        Else
            If ActiveCustomer.PoolCount <> SelectedCustomer.PoolCount Then
                ' Marker is cleared by any profile that has a name but zero balance, or has no
                ' name and a balance of zero or more. So a changed pool count counts as a change
                ' only when every profile is complete.
                Dim Marker As Boolean = True

                For i As Integer = 1 To ActiveCustomer.PoolCount
                    If (CustomerProfiles(i).Name <> "" And CustomerProfiles(i).Balance = 0) Or (CustomerProfiles(i).Name = "" And CustomerProfiles(i).Balance > 0) Or (CustomerProfiles(i).Name = "" And CustomerProfiles(i).Balance = 0) Then
                        Marker = False
                    End If
                Next
                If Marker = True Then
                    Return True
                End If
            End If
        End If

        ' Keeps the original pool count so BackupProfiles can be resized back to it on every exit
        ' below.
        Dim POVC As Object = SelectedCustomer.PoolCount
        ' Resizes the backup so BackupProfiles(V) exists for each V in the loop. Preserve keeps
        ' the existing entries, and any added ones start at default values.
        If ActiveCustomer.PoolCount <> SelectedCustomer.PoolCount Then ReDim Preserve BackupProfiles(ActiveCustomer.PoolCount)
        For V As Integer = 1 To ActiveCustomer.PoolCount
            ' Only profiles with both a name and a positive balance are compared field by field.
            If CustomerProfiles(V).Balance > 0 And CustomerProfiles(V).Name <> "" Then
                ' With Volume_Main equal to 2 and a balance under 25, Balance and Rate are
                ' compared to the hundredth. For example, 12.34 and 12.36 become 1234 and 1236, so
                ' they differ. Otherwise values are rounded to whole numbers, so 40.2 and 40.4
                ' both become 40 and count as equal.
                If SecondaryProfile.MainParameters.Volume_Main = 2 And CustomerProfiles(V).Balance < 25 Then
                    If CustomerProfiles(V).Name <> BackupProfiles(V).Name Or Convert.ToInt64(CustomerProfiles(V).Balance * 100) <> Convert.ToInt64(BackupProfiles(V).Balance * 100) Or Convert.ToInt64(CustomerProfiles(V).Rate * 100) <> Convert.ToInt64(BackupProfiles(V).Rate * 100) Then
                        ReDim Preserve BackupProfiles(POVC)
                        Return True
                    End If
                Else
                    If CustomerProfiles(V).Name <> BackupProfiles(V).Name Or Convert.ToInt64(CustomerProfiles(V).Balance) <> Convert.ToInt64(BackupProfiles(V).Balance) Or Convert.ToInt64(CustomerProfiles(V).Rate) <> Convert.ToInt64(BackupProfiles(V).Rate) Then
                        ReDim Preserve BackupProfiles(POVC)
                        Return True
                    End If
                End If
                ' The remaining profile fields are compared exactly.
                If CustomerProfiles(V).Usage <> BackupProfiles(V).Usage Or CustomerProfiles(V).SanitizerKind <> BackupProfiles(V).SanitizerKind Or CustomerProfiles(V).Filter <> BackupProfiles(V).Filter Or CustomerProfiles(V).Level <> BackupProfiles(V).Level Or CustomerProfiles(V).Frequency <> BackupProfiles(V).Frequency Or CustomerProfiles(V).Surface <> BackupProfiles(V).Surface Or CustomerProfiles(V).Location <> BackupProfiles(V).Location Or CustomerProfiles(V).Sun <> BackupProfiles(V).Sun Or CustomerProfiles(V).Circulation <> BackupProfiles(V).Circulation Or CustomerProfiles(V).Rank <> BackupProfiles(V).Rank Then
                    ReDim Preserve BackupProfiles(POVC)
                    Return True

                End If
            End If
        Next
        ' Restores the backup array to its original length before falling through to the default
        ' False.
        ReDim Preserve BackupProfiles(POVC)
    End Function


    ''' <summary>
    ''' Each label turns gold when more than one slot index holds a value in either of its two
    ''' paired lists. For example, Tags(1) and Emails(3) both set counts 2, which is gold. Tags(2)
    ''' and Emails(2) together count only 1, which keeps the default colour.
    ''' </summary>
    Private Sub UpdateHighlightColors()
        Dim CHECKMAUNAL As Integer = 0
        For V As Integer = 1 To 5
            If ActiveCustomer.Tags(V) <> "" Or ActiveCustomer.Emails(V) <> "" Then CHECKMAUNAL += 1
        Next
        If CHECKMAUNAL > 1 Then
            ThirdLabel.BackColor = Color.Gold
        Else
            ThirdLabel.BackColor = DefaultBackColor
        End If
        CHECKMAUNAL = 0
        For V As Integer = 1 To 5
            If ActiveCustomer.Addresses(V) <> "" Or ActiveCustomer.Phones(V) <> "" Then CHECKMAUNAL += 1
        Next
        If CHECKMAUNAL > 1 Then
            FourthLabel.BackColor = Color.Gold
        Else
            FourthLabel.BackColor = DefaultBackColor
        End If
        CHECKMAUNAL = 0
        For V As Integer = 1 To 5
            If ActiveCustomer.Pools(V) <> "" Or ActiveCustomer.Services(V) <> "" Then CHECKMAUNAL += 1
        Next
        If CHECKMAUNAL > 1 Then
            FifthLabel2.BackColor = Color.Gold
        Else
            FifthLabel2.BackColor = DefaultBackColor
        End If
        CHECKMAUNAL = 0
        For V As Integer = 1 To 5
            If ActiveCustomer.Contacts(V) <> "" Or ActiveCustomer.Invoices(V) <> "" Then CHECKMAUNAL += 1
        Next
        If CHECKMAUNAL > 1 Then
            SixthLabel2.BackColor = Color.Gold
        Else
            SixthLabel2.BackColor = DefaultBackColor
        End If
        CHECKMAUNAL = 0
        For V As Integer = 1 To 3
            If ActiveCustomer.Payments(V) <> "" Or ActiveCustomer.Receipts(V) <> "" Then CHECKMAUNAL += 1
        Next
        If CHECKMAUNAL > 1 Then
            SeventhLabel2.BackColor = Color.Gold
        Else
            SeventhLabel2.BackColor = DefaultBackColor
        End If
    End Sub

    ''' <summary>
    ''' Shows the rank selector only for a salt-chlorination pool when salt chlorinator records
    ''' exist. If records exist but the pool uses another sanitizer, the controls are left as they
    ''' are.
    ''' </summary>
    Public Sub SelectMatchingItem(ByVal PoolIndex As Integer)
        If CurrentCounters.SaltChlorinatorCount > 0 Then
            If CustomerProfiles(PoolIndex).SanitizerKind = Sanitizer.SaltChlorination_3 Then
                ' Rank 0 means no entry is chosen. Item 0 is selected and the logo with its
                ' tooltip replaces the selector.
                If CustomerProfiles(PoolIndex).Rank = 0 Then
                    PageComboBox.Text = PageComboBox.Items(0)
                    PageLabel.Visible = False
                    PageComboBox.Visible = False
                    TitleLabel.Visible = False
                    LogoPictureBox.Visible = True

                    MainToolTip.SetToolTip(LogoPictureBox, Utilities.GetLocalizedString("T0651"))
                    MainToolTip.ShowAlways = True

                ElseIf CustomerProfiles(PoolIndex).Rank > 0 Then

                    ' Looks for the record whose Index equals the pool's Rank. It then looks for
                    ' the combo item whose text is built from that record's Key and Label,
                    ' starting at item 1 because item 0 stands for no rank.
                    For RecordNumber As Integer = 1 To CurrentCounters.SaltChlorinatorCount
                        FileGet(12, SettingEntry, RecordNumber)
                        If CustomerProfiles(PoolIndex).Rank = SettingEntry.Index Then
                            For I As Integer = 1 To PageComboBox.Items.Count - 1
                                If SettingEntry.Key & SpaceText & "/" & SpaceText & SettingEntry.Label = PageComboBox.Items(I) Then
                                    PageComboBox.Text = PageComboBox.Items(I)
                                    TitleLabel.Visible = False
                                    PageLabel.Visible = True
                                    PageComboBox.Visible = True
                                    LogoPictureBox.Visible = False

                                    Exit Sub
                                End If
                            Next
                        End If
                    Next
                    ' Reached only when no record and item match the Rank, so the combo falls back
                    ' to item 0 and the logo is shown.
                    TitleLabel.Visible = False
                    PageComboBox.Text = PageComboBox.Items(0)
                    LogoPictureBox.Visible = True
                End If
            End If
        Else
            ' With no salt chlorinator records, the selector is hidden whatever the pool's
            ' sanitizer.
            TitleLabel.Visible = False
            PageLabel.Visible = False
            PageComboBox.Visible = False
            LogoPictureBox.Visible = True
        End If
    End Sub


    ''' <summary>
    ''' Does the reverse of SelectMatchingItem and stores the chosen entry as the Rank of the
    ''' profile numbered by SecondNumericUpDown2. Nothing changes when no item is selected
    ''' (SelectedIndex -1).
    ''' </summary>
    Public Sub SaveSelectedItem()
        If PageComboBox.SelectedIndex >= 0 Then
            If PageComboBox.SelectedIndex = 0 Then
                CustomerProfiles(SecondNumericUpDown2.Value).Rank = 0
            Else
                ' Rebuilds each record's display text and compares it with the selected item. If
                ' no record matches, Rank keeps its previous value.
                For RecordNumber As Integer = 1 To CurrentCounters.SaltChlorinatorCount
                    FileGet(12, SettingEntry, RecordNumber)
                    If SettingEntry.Key & SpaceText & "/" & SpaceText & SettingEntry.Label = PageComboBox.Items(PageComboBox.SelectedIndex) Then
                        CustomerProfiles(SecondNumericUpDown2.Value).Rank = SettingEntry.Index
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub


End Class
