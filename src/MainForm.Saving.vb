' Saves the customer being edited on this form into random-access record files, and fills the page
' list from a settings record file. SaveRecord first validates the typed customer number and the
' contact fields. It then writes the customer to file 7, each qualifying pool profile to file 8
' and the shared counters to file 1, and it marks removed profiles and their test results in files
' 8 and 3. State is shared through PoolSettings: ActiveCustomer, CustomerProfiles and
' CurrentCounters are changed in place. Counters are saved after the record-number allocations
' they drive.
Partial Public Class MainForm
    Inherits Form

    ''' <summary>
    ''' Paths queued for deletion, used from index 1 to DeletedFileCount. SaveRecord deletes them
    ''' only after a save passes validation, then resets both fields.
    ''' </summary>
    Public DeletedFilePaths As String()
    ''' <summary>
    ''' Number of used entries in DeletedFilePaths. Zero means nothing is queued.
    ''' </summary>
    Public DeletedFileCount As Integer

    ''' <summary>
    ''' SaveRecord sets this to True before each of its early exits. The successful save path leaves
    ''' it unchanged.
    ''' </summary>
    Private isLoaded As Boolean

    ''' <summary>
    ''' An AccountNumber above 0 means the customer already has a record at that position in file 7;
    ''' otherwise a new record is appended. Each validation failure closes open forms, shows a
    ''' localized message and exits before any record file is written.
    ''' </summary>
    Private Sub SaveRecord()

        Dim TestCustomer As PoolSettings.CustomerRecord
        Dim RecordCount As Integer
        Dim TitlePos As Integer
        Dim FooterPos As Integer
        Dim CurrentId As Integer
        Dim ResultCount As Integer
        Dim KeepBalance As Decimal
        Dim KeepRate As Decimal
        Dim SavedCount As Integer
        Dim TestProfile As PoolSettings.CustomerProfile
        Dim TestResult As PoolSettings.TestResults

        ' customer number checks
        Try
            ' For a stored customer the number cannot be changed: if the typed number differs, the
            ' box is reset to the stored id. A non-numeric entry makes CInt throw here and lands
            ' in the Catch.
            If PoolSettings.ActiveCustomer.AccountNumber > 0 Then
                If PoolSettings.ActiveCustomer.CustomerId <> CInt(FirstInputBox.Text.Trim) Then
                    Call Utilities.CloseOpenForms()
                    MessageBox.Show(Utilities.GetLocalizedString("M080", "|1", PoolSettings.ActiveCustomer.CustomerId, "|2", FirstInputBox.Text), Utilities.GetLocalizedString("M081"), MessageBoxButtons.OK)
                    FirstInputBox.Text = CStr(PoolSettings.ActiveCustomer.CustomerId)
                    isLoaded = True
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            Call Utilities.CloseOpenForms()
            MessageBox.Show(Utilities.GetLocalizedString("M082"), Utilities.GetLocalizedString("M081"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            isLoaded = True
            Exit Sub
        End Try

        ' InStr returns 0 when the text is not found, so a positive position means the title or
        ' footer text appears in the number box, and the box is cleared.
        TitlePos = InStr(FirstInputBox.Text, PoolSettings.ReportTitle)
        FooterPos = InStr(FirstInputBox.Text, PoolSettings.ReportFooter)
        If (TitlePos > 0) Or (FooterPos > 0) Then
            Call Utilities.CloseOpenForms()
            MessageBox.Show(Utilities.GetLocalizedString("M083"), Utilities.GetLocalizedString("M081"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            FirstInputBox.Text = ""
            isLoaded = True
            Exit Sub
        End If

        Try
            ' The previous id is kept so the range checks can restore it. If CInt throws, the
            ' assignment never happens and the old id stays. Only 1 through 9999 is accepted; for
            ' example, 10000 is rejected with M085.
            CurrentId = PoolSettings.ActiveCustomer.CustomerId
            PoolSettings.ActiveCustomer.CustomerId = CInt(FirstInputBox.Text.Trim)

            If PoolSettings.ActiveCustomer.CustomerId <= 0 Then

                Call Utilities.CloseOpenForms()
                MessageBox.Show(Utilities.GetLocalizedString("M084"), Utilities.GetLocalizedString("M081"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                PoolSettings.ActiveCustomer.CustomerId = CurrentId
                isLoaded = True
                Exit Sub

            ElseIf PoolSettings.ActiveCustomer.CustomerId > 9999 Then

                Call Utilities.CloseOpenForms()
                MessageBox.Show(Utilities.GetLocalizedString("M085"), Utilities.GetLocalizedString("M086"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                PoolSettings.ActiveCustomer.CustomerId = CurrentId
                isLoaded = True
                Exit Sub

            End If
        Catch
            Call Utilities.CloseOpenForms()
            MessageBox.Show(Utilities.GetLocalizedString("M087"), Utilities.GetLocalizedString("M081"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            isLoaded = True
            Exit Sub

        End Try

        ' check that at least one contact field is entered
        If (MainTextBox.Text.Trim = "") And (FourthTextBox2.Text.Trim = "") And (ThirdTextBox.Text.Trim = "") Then
            ' Reached only when the boxes copied below into Street2, Phone2 and Mobile are all
            ' blank.
            Call Utilities.CloseOpenForms()
            MessageBox.Show(Utilities.GetLocalizedString("M088"))
            isLoaded = True
            Exit Sub

        End If

        ' duplicate customer number check
        If PoolSettings.ActiveCustomer.AccountNumber < 1 Then

            ' Only new customers are checked. Each stored customer record in file 7 is read by
            ' record number, and only records with IsActive False are compared; the first match
            ' stops the save.
            For RecordCount = 1 To PoolSettings.CurrentCounters.CustomerCount
                FileGet(7, TestCustomer, RecordCount)
                If TestCustomer.IsActive = False Then
                    If TestCustomer.CustomerId = PoolSettings.ActiveCustomer.CustomerId Then

                        Call Utilities.CloseOpenForms()
                        Dim ErrorStr As String
                        ErrorStr = Utilities.GetLocalizedString("M089", "|1", TestCustomer.CustomerId) & PoolSettings.SpaceText & Utilities.GetLocalizedString("M090", "|1", OptionCheckBox.Text)
                        MessageBox.Show(ErrorStr, Utilities.GetLocalizedString("M081"), MessageBoxButtons.OK)
                        isLoaded = True
                        Exit Sub
                    End If

                End If

            Next

        End If


        ' The form values are copied into ActiveCustomer before any write. CDate parses the date
        ' text with the current culture.
        PoolSettings.ActiveCustomer.CreatedOn = CDate(SecondInputBox.Text)
        PoolSettings.ActiveCustomer.Street2 = MainTextBox.Text.Trim
        PoolSettings.ActiveCustomer.City2 = FifthTextBox2.Text.Trim
        PoolSettings.ActiveCustomer.State2 = SelectionComboBox.Text
        PoolSettings.ActiveCustomer.Phone2 = FourthTextBox2.Text.Trim
        PoolSettings.ActiveCustomer.Mobile = ThirdTextBox.Text.Trim
        PoolSettings.ActiveCustomer.Fax2 = ThirteenthTextBox.Text.Trim
        PoolSettings.ActiveCustomer.Email = EighthTextBox.Text.Trim
        PoolSettings.ActiveCustomer.Website = NinthTextBox.Text.Trim
        PoolSettings.ActiveCustomer.Company2 = TenthTextBox.Text.Trim
        PoolSettings.ActiveCustomer.Contact = EleventhTextBox.Text.Trim
        PoolSettings.ActiveCustomer.Notes = TwelfthTextBox.Text.Trim

        ' The three fields tested are the same ones the contact check above requires, and an
        ' Integer's ToString is never blank, so every path reaching this point enters the block.
        If ((PoolSettings.ActiveCustomer.Phone2 <> "") Or (PoolSettings.ActiveCustomer.Mobile <> "") Or (PoolSettings.ActiveCustomer.Street2 <> "")) And (PoolSettings.ActiveCustomer.CustomerId.ToString.Trim <> "") Then
            SavedCount = 0
            ' PoolCount is this customer's pool count. It is raised to 1 so the loop visits
            ' at least the first pool slot.
            If PoolSettings.ActiveCustomer.PoolCount = 0 Then
                PoolSettings.ActiveCustomer.PoolCount = 1
            End If
            ' While each profile is written, KeepBalance and KeepRate hold its in-memory values.
            ' Balance and Rate are converted with ConvertVolumeUnits for file 8 and then restored,
            ' so the form keeps its own units.
            KeepBalance = 0
            KeepRate = 0

            If PoolSettings.ActiveCustomer.AccountNumber > 0 Then

                For RecordCount = 1 To PoolSettings.ActiveCustomer.PoolCount
                    If IsPoolAboveThreshold(RecordCount) Then
                        ' A Token above 0 is the profile's record number in file 8, so the profile
                        ' is overwritten in place. Otherwise it is appended at the next
                        ' ProfileCount, and that position is stored in Token so later saves
                        ' overwrite it. For example, with ProfileCount 40, a new pool is written
                        ' as record 41 and gets Token 41.
                        If PoolSettings.CustomerProfiles(RecordCount).Token > 0 Then
                            PoolSettings.CustomerProfiles(RecordCount).Id = PoolSettings.ActiveCustomer.CustomerId
                            KeepBalance = PoolSettings.CustomerProfiles(RecordCount).Balance
                            KeepRate = PoolSettings.CustomerProfiles(RecordCount).Rate
                            PoolSettings.CustomerProfiles(RecordCount).Balance = Utilities.ConvertVolumeUnits(PoolSettings.CustomerProfiles(RecordCount).Balance, PoolSettings.SecondaryProfile.MainParameters.Volume_Main, 2)
                            PoolSettings.CustomerProfiles(RecordCount).Rate = Utilities.ConvertVolumeUnits(PoolSettings.CustomerProfiles(RecordCount).Rate, PoolSettings.SecondaryProfile.MainParameters.Volume_Main, 2)
                            FilePut(8, PoolSettings.CustomerProfiles(RecordCount), PoolSettings.CustomerProfiles(RecordCount).Token)
                            PoolSettings.CustomerProfiles(RecordCount).Balance = KeepBalance
                            PoolSettings.CustomerProfiles(RecordCount).Rate = KeepRate
                            SavedCount = SavedCount + 1
                        Else
                            PoolSettings.CurrentCounters.ProfileCount = PoolSettings.CurrentCounters.ProfileCount + 1
                            ' A pool number is assigned only when none is set yet, so existing
                            ' numbers survive later saves.
                            If PoolSettings.CustomerProfiles(RecordCount).Number <= 0 Then
                                PoolSettings.CustomerProfiles(RecordCount).Number = CInt(GetNextProfileNumber())
                            End If
                            KeepBalance = PoolSettings.CustomerProfiles(RecordCount).Balance
                            KeepRate = PoolSettings.CustomerProfiles(RecordCount).Rate
                            PoolSettings.CustomerProfiles(RecordCount).Balance = Utilities.ConvertVolumeUnits(PoolSettings.CustomerProfiles(RecordCount).Balance, PoolSettings.SecondaryProfile.MainParameters.Volume_Main, 2)
                            PoolSettings.CustomerProfiles(RecordCount).Rate = Utilities.ConvertVolumeUnits(PoolSettings.CustomerProfiles(RecordCount).Rate, PoolSettings.SecondaryProfile.MainParameters.Volume_Main, 2)
                            PoolSettings.CustomerProfiles(RecordCount).Id = PoolSettings.ActiveCustomer.CustomerId
                            FilePut(8, PoolSettings.CustomerProfiles(RecordCount), PoolSettings.CurrentCounters.ProfileCount)
                            PoolSettings.CustomerProfiles(RecordCount).Token = PoolSettings.CurrentCounters.ProfileCount
                            PoolSettings.CustomerProfiles(RecordCount).Balance = KeepBalance
                            PoolSettings.CustomerProfiles(RecordCount).Rate = KeepRate
                            SavedCount = SavedCount + 1
                        End If
                    End If
                Next

                ' mark removed pools and their test results
                For RecordCount = 1 To CurrentIndex
                    ' SelectedRows holds the file 8 record numbers of removed pools, from index 1
                    ' to CurrentIndex. Each profile is kept but marked with IsActive True. The
                    ' counters are written to file 1 after every increment, so the stored deletion
                    ' counts follow each change.
                    FileGet(8, TestProfile, SelectedRows(RecordCount))
                    TestProfile.IsActive = True
                    PoolSettings.CurrentCounters.DeletedProfileCount = PoolSettings.CurrentCounters.DeletedProfileCount + 1
                    FilePut(1, PoolSettings.CurrentCounters, 1)
                    FilePut(8, TestProfile, SelectedRows(RecordCount))

                    ' Every test result in file 3 is scanned. A result belongs to the removed pool
                    ' when the customer and pool numbers extracted from its Sample match the
                    ' profile's Id and Number, and it is then flagged with IsValid True.
                    For ResultCount = 1 To PoolSettings.CurrentCounters.SeriesCount
                        FileGet(3, TestResult, ResultCount)
                        If (TestProfile.Id = Utilities.ExtractCustomerNumber(TestResult.Sample)) And (TestProfile.Number = Utilities.ExtractPoolNumber(TestResult.Sample)) Then
                            TestResult.IsValid = True
                            PoolSettings.CurrentCounters.DeletedSeriesCount = PoolSettings.CurrentCounters.DeletedSeriesCount + 1
                            FilePut(1, PoolSettings.CurrentCounters, 1)
                            FilePut(3, TestResult, ResultCount)
                        End If
                    Next
                Next

                ' Resetting the selection keeps the same removals from being applied again on the
                ' next save. Index 0 stays as the unused slot of the 1-based array.
                CurrentIndex = 0
                ReDim SelectedRows(0)

                ' PoolCount becomes the number of pools actually written. With 3 slots of which 2
                ' pass IsPoolAboveThreshold, PoolCount is saved as 2.
                PoolSettings.ActiveCustomer.PoolCount = SavedCount
                FilePut(7, PoolSettings.ActiveCustomer, PoolSettings.ActiveCustomer.AccountNumber)
                TwentySecondLabel2.Text = PoolSettings.SpaceText & Utilities.GetLocalizedString("T0602") & PoolSettings.SpaceText

            Else
                ' A new customer takes the next CustomerCount as its AccountNumber, which is also
                ' its record position in file 7; with 12 customers stored, it becomes record 13.
                ' Every qualifying pool is appended to file 8 and stamped with today's date.
                PoolSettings.CurrentCounters.CustomerCount = PoolSettings.CurrentCounters.CustomerCount + 1
                PoolSettings.ActiveCustomer.AccountNumber = PoolSettings.CurrentCounters.CustomerCount

                For RecordCount = 1 To PoolSettings.ActiveCustomer.PoolCount
                    If IsPoolAboveThreshold(RecordCount) Then
                        PoolSettings.CurrentCounters.ProfileCount = PoolSettings.CurrentCounters.ProfileCount + 1
                        If PoolSettings.CustomerProfiles(RecordCount).Number <= 0 Then
                            PoolSettings.CustomerProfiles(RecordCount).Number = CInt(GetNextProfileNumber())
                        End If
                        PoolSettings.CustomerProfiles(RecordCount).Id = PoolSettings.ActiveCustomer.CustomerId
                        PoolSettings.CustomerProfiles(RecordCount).Created = DateTime.Now.Date
                        KeepBalance = PoolSettings.CustomerProfiles(RecordCount).Balance
                        KeepRate = PoolSettings.CustomerProfiles(RecordCount).Rate
                        PoolSettings.CustomerProfiles(RecordCount).Balance = Utilities.ConvertVolumeUnits(PoolSettings.CustomerProfiles(RecordCount).Balance, PoolSettings.SecondaryProfile.MainParameters.Volume_Main, 2)
                        PoolSettings.CustomerProfiles(RecordCount).Rate = Utilities.ConvertVolumeUnits(PoolSettings.CustomerProfiles(RecordCount).Rate, PoolSettings.SecondaryProfile.MainParameters.Volume_Main, 2)
                        FilePut(8, PoolSettings.CustomerProfiles(RecordCount), PoolSettings.CurrentCounters.ProfileCount)
                        PoolSettings.CustomerProfiles(RecordCount).Token = PoolSettings.CurrentCounters.ProfileCount
                        PoolSettings.CustomerProfiles(RecordCount).Balance = KeepBalance
                        PoolSettings.CustomerProfiles(RecordCount).Rate = KeepRate
                        SavedCount = SavedCount + 1
                    End If
                Next

                PoolSettings.ActiveCustomer.PoolCount = SavedCount
                FilePut(7, PoolSettings.ActiveCustomer, PoolSettings.CurrentCounters.CustomerCount)
                TwentySecondLabel2.Text = PoolSettings.SpaceText & Utilities.GetLocalizedString("T0603") & PoolSettings.SpaceText
            End If

            ' Queued files are deleted only once the save has passed validation. A failing Kill is
            ' ignored, so one missing file does not stop the rest.
            If DeletedFileCount > 0 Then
                For RecordCount = 1 To DeletedFileCount
                    Try
                        Kill(DeletedFilePaths(RecordCount))
                    Catch ex As Exception
                    End Try
                Next
                DeletedFileCount = 0
                ReDim DeletedFilePaths(0)
            End If

            ' Counters go to record 1 of file 1 after all appends, so the CustomerCount and
            ' ProfileCount increments made above are stored along with the records they placed.
            FilePut(1, PoolSettings.CurrentCounters, 1)

            ' Each flag makes another form reload the saved data. A flag that is False leaves that
            ' form untouched.
            If PoolSettings.IsExporting Then
                Call LoadPoolDetails(Convert.ToInt32(SecondNumericUpDown2.Value))
            End If
            If PoolSettings.IsChanged Then
                Call My.Forms.AcidDemandForm.ApplyLocalizedText()
            End If
            If PoolSettings.IsSelected Then
                Call My.Forms.ChlorineDosageForm.UpdateSummaryLabels()
            End If
            If PoolSettings.IsHidden Then
                Call My.Forms.SaltChlorinationForm.DisplayData()
            End If
            If PoolSettings.IsReadOnly Then
                Call My.Forms.MainForm4.ClearResult()
                Call My.Forms.MainForm4.RefreshSummary()
            End If

            ' The backup runs only after the customer, profile and counter records are all
            ' written.
            Call BackupCustomerData()

            ' The status text set in either branch is shown, and RefreshTimer2 is started.
            TwentySecondLabel2.Visible = True
            RefreshTimer2.Enabled = True
        End If

    End Sub
    ''' <summary>
    ''' Rebuilds PageComboBox with a localized first entry, then one "Key / Label" line per record
    ''' in file 12, so item n matches record n. With a SaltChlorinatorCount of 0, only the first
    ''' entry remains.
    ''' </summary>
    Public Sub LoadRecordList()

        PageComboBox.Items.Clear()
        PageComboBox.Items.Add(Utilities.GetLocalizedString("X057"))

        Dim RecordCount As Integer

        For RecordCount = 1 To PoolSettings.CurrentCounters.SaltChlorinatorCount
            ' Each record is read into the shared PoolSettings.SettingEntry, which is left holding
            ' the last record read.
            FileGet(12, PoolSettings.SettingEntry, RecordCount)

            PageComboBox.Items.Add(PoolSettings.SettingEntry.Key & PoolSettings.SpaceText & "/" & PoolSettings.SpaceText & PoolSettings.SettingEntry.Label)
        Next
    End Sub

End Class
