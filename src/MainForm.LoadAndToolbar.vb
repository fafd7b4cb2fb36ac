' Loads and localizes the main customer form and handles its toolbar actions: saving a record,
' opening the customer search form, starting a fresh record, and toggling automatic customer ids.
' Loading reads a brand list from a text file in the startup folder and rewrites it with four
' default entries when reading fails. It also gives the active and selected customers empty list
' arrays and fills the combo boxes from PoolSettings name tables and from file number 12. The
' search and reset handlers share HasUnsavedChanges, DeletedFileCount and DeletedFilePaths. When
' the user declines to save, each file listed in DeletedFilePaths is renamed back to its name
' without "Del".
Imports System.IO

Partial Public Class MainForm
    Inherits Form

    ''' <summary>
    ''' Public flag that HandleFormLoad sets to True twice, early and again near the end. Nothing in
    ''' this file clears it.
    ''' </summary>
    Public IsDirty As Boolean

    ''' <summary>
    ''' Order matters here. The brand combo must be filled before SelectedCustomer.State2 reads its
    ''' item 0. CustomerProfiles must be created before index 1 is written.
    ''' </summary>
    Private Sub HandleFormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Because this is a single-line If, the colon makes both statements conditional, so
        ' AutoSize is set only when PoolSettings.IsDirty is True.
        If PoolSettings.IsDirty = True Then Me.AutoScaleMode = Windows.Forms.AutoScaleMode.Font : Me.AutoSize = True

        IsDirty = True

        Utilities.CenterFormOnParent(Me)

        PoolSettings.IsPrinting = True

        Me.Text = Utilities.GetLocalizedString("T0607")

        DefaultBackColor = FirstLabel.BackColor
        ' Captions and tooltips come from localized string keys. Several controls share one key
        ' (T0630 is used four times), so editing that string changes all of them.
        FirstToolButton.ToolTipText = Utilities.GetLocalizedString("T0608")
        SecondToolButton.ToolTipText = Utilities.GetLocalizedString("T0609")
        ThirdToolButton.ToolTipText = Utilities.GetLocalizedString("T0610")
        FifthToolButton.ToolTipText = Utilities.GetLocalizedString("T0611")
        SaveButton.Text = Utilities.GetLocalizedString("T0612")

        FourthToolButton.ToolTipText = Utilities.GetLocalizedString("T0613")
        PreviousButton.ToolTipText = Utilities.GetLocalizedString("T0614")
        SecondLabel2.Text = Utilities.GetLocalizedString("T0615")
        ThirdLabel2.Text = Utilities.GetLocalizedString("T0616")
        FirstLabel.Text = Utilities.GetLocalizedString("T0617")
        SeventhLabel.Text = Utilities.GetLocalizedString("T0618")
        FourthLabel2.Text = Utilities.GetLocalizedString("T0619")
        SixthLabel.Text = Utilities.GetLocalizedString("T0620")
        FifthLabel.Text = Utilities.GetLocalizedString("T0621")
        SeventeenthLabel.Text = Utilities.GetLocalizedString("T0622")
        TwelfthLabel.Text = Utilities.GetLocalizedString("T0623")
        ThirteenthLabel2.Text = Utilities.GetLocalizedString("T0624")
        FourteenthLabel.Text = Utilities.GetLocalizedString("T0625")
        FifteenthLabel2.Text = Utilities.GetLocalizedString("T0626")
        SixteenthLabel.Text = Utilities.GetLocalizedString("T0627")
        FirstGroupBox.Text = Utilities.GetLocalizedString("T0628")
        FirstLabel2.Text = Utilities.GetLocalizedString("T0629")
        SecondLabel.Text = Utilities.GetLocalizedString("T0630")
        SecondGroupBox.Text = Utilities.GetLocalizedString("T0631")
        NinthLabel.Text = Utilities.GetLocalizedString("T0632")
        EighthLabel.Text = Utilities.GetLocalizedString("T0630")
        ThirdGroupBox.Text = Utilities.GetLocalizedString("T0634")
        EleventhLabel.Text = Utilities.GetLocalizedString("T0635")
        TenthLabel.Text = Utilities.GetLocalizedString("T0630")
        FourthGroupBox.Text = Utilities.GetLocalizedString("T0636")
        NineteenthLabel.Text = Utilities.GetLocalizedString("T0637")
        EighteenthLabel.Text = Utilities.GetLocalizedString("T0630")
        FifthGroupBox.Text = Utilities.GetLocalizedString("T0638")
        TwentiethLabel2.Text = Utilities.GetLocalizedString("T0639")
        TwentyFirstLabel2.Text = Utilities.GetLocalizedString("T0638")

        ' CStr of a Date whose time is midnight yields only the date part, in the current
        ' culture's short date format.
        SecondInputBox.Text = CStr(Date.Now.Date)

        OptionCheckBox.Text = Utilities.GetLocalizedString("T0640")
        ' Assigning Checked raises CheckedChanged when the value actually changes. That runs
        ' HandleCheckedChanged, which rewrites record 1 of file 6 while the form is still loading.
        If PoolSettings.CurrentOptions.ShowBorders = True Then
            OptionCheckBox.Checked = True
            FirstInputBox.Text = GetNextCustomerId()
        Else
            OptionCheckBox.Checked = False
        End If

        ' A field that is blank after Trim is skipped, so it leaves both the text box and the
        ' existing SelectedCustomer value untouched.
        If Trim(PoolSettings.SecondaryProfile.Material) <> "" Then
            TenthTextBox.Text = PoolSettings.SecondaryProfile.Material
            PoolSettings.SelectedCustomer.Company2 = PoolSettings.SecondaryProfile.Material
        End If
        If Trim(PoolSettings.SecondaryProfile.Finish) <> "" Then
            EleventhTextBox.Text = PoolSettings.SecondaryProfile.Finish
            PoolSettings.SelectedCustomer.Contact = PoolSettings.SecondaryProfile.Finish
        End If
        If Trim(PoolSettings.SecondaryProfile.SurfaceNote) <> "" Then
            TwelfthTextBox.Text = PoolSettings.SecondaryProfile.SurfaceNote
            PoolSettings.SelectedCustomer.Notes = PoolSettings.SecondaryProfile.SurfaceNote
        End If


        Dim index As Integer
        Dim itemIndex As Integer

        ' readStream starts as Nothing so the Catch block can tell whether the open succeeded
        ' before closing it.
        Dim readStream As FileStream = Nothing
        Dim reader As StreamReader

        Dim writeStream As FileStream
        Dim writer As StreamWriter


        ' Expected file layout is a first line holding the last index N, followed by N+1 brand
        ' names. For example "2", "A", "B", "C" yields three combo items. A missing file, a
        ' non-numeric first line or too few lines all end in the Catch block.
        Try
            readStream = New FileStream(Application.StartupPath & "\" & PoolSettings.ResourceName20, FileMode.Open, FileAccess.Read)
            reader = New StreamReader(readStream)
            reader.BaseStream.Seek(0, SeekOrigin.Begin)
            PoolSettings.LastBrandIndex = reader.ReadLine()
            ' The loop counter is the shared field PoolSettings.SelectedRowIndex, so it holds
            ' LastBrandIndex + 1 afterwards. ReDim Preserve grows ChemicalBrands by one slot per
            ' line read.
            For PoolSettings.SelectedRowIndex = 0 To PoolSettings.LastBrandIndex
                ReDim Preserve PoolSettings.ChemicalBrands(PoolSettings.SelectedRowIndex)
                ' When the file has fewer names than promised, ReadLine returns Nothing. Items.Add
                ' then throws ArgumentNullException, which sends control to the fallback.
                PoolSettings.ChemicalBrands(PoolSettings.SelectedRowIndex) = reader.ReadLine()
                SelectionComboBox.Items.Add(PoolSettings.ChemicalBrands(PoolSettings.SelectedRowIndex))
            Next
            ' If the file declares -1, no item is added and this line throws, which also triggers
            ' the fallback.
            SelectionComboBox.SelectedIndex = 0
            reader.Close()

        Catch
            ' Closing the FileStream is enough here; the reader only wraps it.
            If readStream IsNot Nothing Then readStream.Close()

            ' Fallback list has indexes 0 to 3. The first entry is the X013 text wrapped in
            ' parentheses, followed by three fixed names.
            PoolSettings.LastBrandIndex = 3
            ReDim PoolSettings.ChemicalBrands(PoolSettings.LastBrandIndex)
            PoolSettings.ChemicalBrands(0) = "(" & Utilities.GetLocalizedString("X013") & ")"
            PoolSettings.ChemicalBrands(1) = Utilities.GetLocalizedString("X021")
            PoolSettings.ChemicalBrands(2) = Utilities.GetLocalizedString("X022")
            PoolSettings.ChemicalBrands(3) = Utilities.GetLocalizedString("X023")
            ' Clear is needed because the failed read may already have added some items.
            SelectionComboBox.Items.Clear()
            For PoolSettings.SelectedRowIndex = 0 To PoolSettings.LastBrandIndex
                SelectionComboBox.Items.Add(PoolSettings.ChemicalBrands(PoolSettings.SelectedRowIndex))
            Next
            SelectionComboBox.SelectedIndex = 0

            ' Writes the defaults back in the same count-then-names layout so the next load can
            ' read them. Any write failure is swallowed and the defaults simply stay in memory.
            Try
                ' FileMode.Create replaces an existing unreadable file rather than appending to
                ' it.
                writeStream = New FileStream(Application.StartupPath & "\" & PoolSettings.ResourceName20, FileMode.Create, FileAccess.Write)
                writer = New StreamWriter(writeStream)

                writer.WriteLine(PoolSettings.LastBrandIndex)
                For PoolSettings.SelectedRowIndex = 0 To PoolSettings.LastBrandIndex
                    writer.WriteLine(PoolSettings.ChemicalBrands(PoolSettings.SelectedRowIndex))
                Next

                writer.Close()
            Catch
            End Try

        End Try


        ' An AccountNumber of 0 means no customer is loaded, so both customer records get fresh
        ' lists. Eight lists get indexes 0 to 5 and Payments and Receipts get 0 to 3, the same
        ' bounds as the NumericUpDown maxima set below.
        If PoolSettings.ActiveCustomer.AccountNumber = 0 Then

            ReDim PoolSettings.ActiveCustomer.Tags(5), PoolSettings.ActiveCustomer.Emails(5), PoolSettings.ActiveCustomer.Addresses(5), PoolSettings.ActiveCustomer.Phones(5), PoolSettings.ActiveCustomer.Pools(5), PoolSettings.ActiveCustomer.Services(5), PoolSettings.ActiveCustomer.Contacts(5), PoolSettings.ActiveCustomer.Invoices(5), PoolSettings.ActiveCustomer.Payments(3), PoolSettings.ActiveCustomer.Receipts(3)
            ReDim PoolSettings.SelectedCustomer.Tags(5), PoolSettings.SelectedCustomer.Emails(5), PoolSettings.SelectedCustomer.Addresses(5), PoolSettings.SelectedCustomer.Phones(5), PoolSettings.SelectedCustomer.Pools(5), PoolSettings.SelectedCustomer.Services(5), PoolSettings.SelectedCustomer.Contacts(5), PoolSettings.SelectedCustomer.Invoices(5), PoolSettings.SelectedCustomer.Payments(3), PoolSettings.SelectedCustomer.Receipts(3)

            ' ReDim without Preserve leaves string elements as Nothing. These loops turn every
            ' slot into an empty string.
            For index = 0 To 5
                PoolSettings.ActiveCustomer.Tags(index) = ""
                PoolSettings.ActiveCustomer.Emails(index) = ""
                PoolSettings.ActiveCustomer.Addresses(index) = ""
                PoolSettings.ActiveCustomer.Phones(index) = ""
                PoolSettings.ActiveCustomer.Pools(index) = ""
                PoolSettings.ActiveCustomer.Services(index) = ""
                PoolSettings.ActiveCustomer.Contacts(index) = ""
                PoolSettings.ActiveCustomer.Invoices(index) = ""

                PoolSettings.SelectedCustomer.Tags(index) = ""
                PoolSettings.SelectedCustomer.Emails(index) = ""
                PoolSettings.SelectedCustomer.Addresses(index) = ""
                PoolSettings.SelectedCustomer.Phones(index) = ""
                PoolSettings.SelectedCustomer.Pools(index) = ""
                PoolSettings.SelectedCustomer.Services(index) = ""
                PoolSettings.SelectedCustomer.Contacts(index) = ""
                PoolSettings.SelectedCustomer.Invoices(index) = ""
            Next
            For index = 0 To 3
                PoolSettings.ActiveCustomer.Payments(index) = ""
                PoolSettings.ActiveCustomer.Receipts(index) = ""
                PoolSettings.SelectedCustomer.Payments(index) = ""
                PoolSettings.SelectedCustomer.Receipts(index) = ""
            Next
        End If

        FirstNumericUpDown.Maximum = 5
        FirstNumericUpDown2.Maximum = 5
        SecondNumericUpDown.Maximum = 5
        ThirdNumericUpDown.Maximum = 5
        FourthNumericUpDown.Maximum = 3

        ' The NumericUpDown Decimal values are implicitly converted to text for the counter
        ' labels.
        ThirdLabel.Text = FirstNumericUpDown2.Value
        FourthLabel.Text = FirstNumericUpDown.Value
        FifthLabel2.Text = SecondNumericUpDown.Value
        SixthLabel2.Text = ThirdNumericUpDown.Value
        SeventhLabel2.Text = FourthNumericUpDown.Value

        EighteenthLabel2.Text = Utilities.GetLocalizedString("X025")
        EighthLabel2.Text = Utilities.GetLocalizedString("X026")
        NinthLabel2.Text = Utilities.GetLocalizedString("X027")
        TenthLabel2.Text = Utilities.GetLocalizedString("X028")
        EleventhLabel2.Text = Utilities.GetLocalizedString("X029")
        TwelfthLabel2.Text = Utilities.GetLocalizedString("X030")
        ThirteenthLabel.Text = Utilities.GetLocalizedString("X031")
        FourteenthLabel2.Text = Utilities.GetLocalizedString("X032")
        FifteenthLabel.Text = Utilities.GetLocalizedString("X033")
        PageLabel.Text = Utilities.GetLocalizedString("T0650")
        SixteenthLabel2.Text = Utilities.GetLocalizedString("X034")
        SeventeenthLabel2.Text = Utilities.GetLocalizedString("X035")
        TwentyFirstLabel.Text = Utilities.GetLocalizedString("X036")

        NextButton.ToolTipText = Utilities.GetLocalizedString("T0641")
        CloseButton.ToolTipText = Utilities.GetLocalizedString("T0642")

        NoteLabel.Text = Utilities.GetLocalizedString("T0643")
        ValueLabel.Text = Utilities.GetLocalizedString("T0616")
        TitleLabel.Text = Utilities.GetLocalizedString("T0649")

        ' The name tables are read from index 1, so entry 0 of each table is never shown. The
        ' fixed counts (4, 9, 3, 5, 4, 4, 5, 3, 5) require each table to have at least that many
        ' entries.
        For itemIndex = 1 To 4
            FirstComboBox.Items.Add(PoolSettings.PoolTypeNames(itemIndex))
        Next
        For itemIndex = 1 To 9
            SecondComboBox.Items.Add(PoolSettings.PoolTypeCodes(itemIndex))
        Next
        For itemIndex = 1 To 3
            ThirdComboBox.Items.Add(PoolSettings.ReadingNames(itemIndex))
        Next
        For itemIndex = 1 To 5
            FourthComboBox.Items.Add(PoolSettings.UnitNames(itemIndex))
        Next
        For itemIndex = 1 To 4
            FifthComboBox.Items.Add(PoolSettings.StatusNames(itemIndex))
        Next
        For itemIndex = 1 To 4
            SixthComboBox.Items.Add(PoolSettings.ExposureNames(itemIndex))
        Next
        For itemIndex = 1 To 5
            SeventhComboBox.Items.Add(PoolSettings.FilterNames(itemIndex))
        Next
        For itemIndex = 1 To 3
            EighthComboBox.Items.Add(PoolSettings.ActionNames(itemIndex))
        Next
        For itemIndex = 1 To 5
            NinthComboBox.Items.Add(PoolSettings.ReminderNames(itemIndex))
        Next

        ' PageComboBox always starts with the X057 entry, then one entry per record of file 12.
        PageComboBox.Items.Add(Utilities.GetLocalizedString("X057"))

        ' FileGet reads 1-based records from file number 12, which must already be open. A record
        ' with Key "S1" and Label "Main", with SpaceText " ", is listed as "S1 / Main".
        For itemIndex = 1 To PoolSettings.CurrentCounters.SaltChlorinatorCount
            FileGet(12, PoolSettings.SettingEntry, itemIndex)
            PageComboBox.Items.Add(PoolSettings.SettingEntry.Key & PoolSettings.SpaceText & "/" & PoolSettings.SpaceText & PoolSettings.SettingEntry.Label)
        Next

        ' An upper bound of 1 gives two elements, 0 and 1; only index 1 is filled below.
        PoolSettings.CustomerProfiles = New PoolSettings.CustomerProfile(1) {}
        PoolSettings.BackupProfiles = New PoolSettings.CustomerProfile(1) {}
        PoolSettings.IsLoaded = False

        TwentyFourthLabel.Text = SecondNumericUpDown2.Value

        PoolSettings.ActiveCustomer.PoolCount = 1
        PoolSettings.SelectedCustomer.PoolCount = 1
        ' Both the read path and the fallback leave at least one brand item, so Items(0) exists
        ' here.
        PoolSettings.SelectedCustomer.State2 = SelectionComboBox.Items(0)

        ' The date text and the number "1" are placed in the text boxes first, and the profile
        ' takes its values from them through implicit conversion.
        ValueTextBox.Text = CStr(Date.Now.Date)
        PoolSettings.CustomerProfiles(1).Created = ValueTextBox.Text
        NoteTextBox.Text = "1"
        PoolSettings.CustomerProfiles(1).Number = NoteTextBox.Text

        SetupVolumeUnits()

        PoolSettings.CustomerProfiles(1).Balance = 0
        PoolSettings.CustomerProfiles(1).Rate = 0

        ' SelectedRows is reset to a single element, the same state HandleClosing restores.
        ReDim SelectedRows(0)

        IsDirty = True
        PoolSettings.CurrentFlags.HasChlorine = True

        MainToolTip.SetToolTip(LogoPictureBox, Utilities.GetLocalizedString("T0651"))
        MainToolTip.ShowAlways = True

        ' Enables the search button on PoolChemistryForm with the same tooltip key (T0611) as
        ' FifthToolButton, which opens the customer search form here.
        If PoolSettings.IsExporting Then
            App.Forms.PoolChemistryForm.tsbSearchCustomer.Enabled = True
            App.Forms.PoolChemistryForm.tsbSearchCustomer.ToolTipText = Utilities.GetLocalizedString("T0611")
        End If

        MainTextBox.Focus()

        RefreshTimer.Enabled = True

    End Sub

    ''' <summary>
    ''' Runs on FirstToolButton. SaveCustomerDetails runs before ValidateInput. There are three
    ''' outcomes: valid input is saved; a pending cancel request is consumed silently; otherwise the
    ''' T0644 message is shown and RefreshTimer2 is started.
    ''' </summary>
    Private Sub HandleActivated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FirstToolButton.Click

        SaveCustomerDetails()
        ' Moving focus off these two text boxes makes their Leave and Validating events run before
        ' ValidateInput is checked.
        If FourthTextBox.Focused = True Or FifthTextBox.Focused Then FirstComboBox.Focus()

        If ValidateInput() Then
            SaveRecord()
        ElseIf cancelRequested Then
            ' Cleared so that the next click validates normally instead of being ignored again.
            cancelRequested = False
        Else
            TwentySecondLabel2.Text = PoolSettings.SpaceText & Utilities.GetLocalizedString("T0644") & PoolSettings.SpaceText
            TwentySecondLabel2.Visible = True
            RefreshTimer2.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Runs on FifthToolButton and does nothing while the search form is already visible. With a
    ''' customer loaded, pending changes are either prompted with Yes/No/Cancel or, when
    ''' ignoreSaveChanges is set, saved without asking.
    ''' </summary>
    Private Sub HandleDeactivate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FifthToolButton.Click

        If App.Forms.CustomerSearchForm.Visible Then Exit Sub

        If PoolSettings.ActiveCustomer.AccountNumber > 0 Then

            'Before setting up for editing, check if the current record has already been modified, and if so, prompt for save
            SaveCustomerDetails()
            ' HasUnsavedChanges is set either by earlier edits or by input that now validates.
            If ValidateInput() Then HasUnsavedChanges = True
            If HasUnsavedChanges = True And ignoreSaveChanges = False Then
                Utilities.CloseOpenForms()
                Dim result = MessageBox.Show(Utilities.GetLocalizedString("M096"), Utilities.GetLocalizedString("M097"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                If result = DialogResult.No Then
                    ' DeletedFilePaths uses indexes 1 to DeletedFileCount; index 0 is unused.
                    If DeletedFileCount > 0 Then
                        Dim fileIndex As Integer
                        For fileIndex = 1 To DeletedFileCount
                            Try
                                ' The restored name is the file name with the text "Del" removed, so
                                ' "Rec5Del.dat" becomes "Rec5.dat". A failed rename is swallowed
                                ' so that the remaining files are still tried.
                                Dim restoredPath As String = PathWithoutDeleteMark(DeletedFilePaths(fileIndex))
                                Rename(DeletedFilePaths(fileIndex), restoredPath)
                            Catch ex As Exception
                                'Gulp
                            End Try
                        Next
                        ' Resetting the count and array keeps the same renames from being
                        ' attempted again.
                        DeletedFileCount = 0
                        ReDim DeletedFilePaths(0)
                    End If
                    HasUnsavedChanges = False
                ElseIf result = Windows.Forms.DialogResult.Yes Then
                    SaveRecord()
                    HasUnsavedChanges = False
                ElseIf result = Windows.Forms.DialogResult.Cancel Then
                    ' Cancel returns before the search form is positioned or shown.
                    HasUnsavedChanges = False : Exit Sub
                End If
            ElseIf HasUnsavedChanges = True And ignoreSaveChanges = True Then
                SaveRecord()
                HasUnsavedChanges = False : ignoreSaveChanges = False
            End If

        End If

        ' Centres the search form over this form, offset by MainForm3's position. With
        ' MainForm3.Left 100, Me.Left 20, Me.Width 600 and a search width of 300, the result is
        ' 100+20+300-150 = 270. The Double result is converted implicitly to Integer.
        App.Forms.CustomerSearchForm.Left = App.Forms.MainForm3.Left + Me.Left + Me.Width / 2 - App.Forms.CustomerSearchForm.Width / 2
        ' Vertically, the search form sits 87 pixels below the sum of MainForm3.Top and this
        ' form's Top.
        App.Forms.CustomerSearchForm.Top = App.Forms.MainForm3.Top + Me.Top + 87
        App.Forms.CustomerSearchForm.TopMost = True
        App.Forms.CustomerSearchForm.Show()
        App.Forms.CustomerSearchForm.CustomerComboBox.Focus()

    End Sub

    ''' <summary>
    ''' Runs on ThirdToolButton. Unlike the search handler, the prompt here offers only Yes and No,
    ''' so the user cannot abort the reset.
    ''' </summary>
    Private Sub HandleClosing(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ThirdToolButton.Click

        'First close any existing form
        If Not PoolSettings.IsEditing Then
            If App.Forms.MemoForm.Created Then App.Forms.MemoForm.Close()
            If App.Forms.PoolMemoForm.Created Then App.Forms.PoolMemoForm.Close()
            ' The colon makes both statements conditional. The analyses form's pending flag is
            ' cleared before it is closed.
            If App.Forms.AnalysesTableForm.Created Then App.Forms.AnalysesTableForm.HasUnsavedChanges = False : App.Forms.AnalysesTableForm.Close()
        End If

        'Save changes, if any
        SaveCustomerDetails()
        If ValidateInput() Then HasUnsavedChanges = True

        If HasUnsavedChanges = True Then
            Utilities.CloseOpenForms()
            Dim result = MessageBox.Show(Utilities.GetLocalizedString("M096"), Utilities.GetLocalizedString("M097"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If result = Windows.Forms.DialogResult.No Then
                If DeletedFileCount > 0 Then
                    Dim fileIndex As Integer
                    For fileIndex = 1 To DeletedFileCount
                        Try
                            Dim restoredPath As String = PathWithoutDeleteMark(DeletedFilePaths(fileIndex))
                            Rename(DeletedFilePaths(fileIndex), restoredPath)
                        Catch ex As Exception
                            'Gulp
                        End Try
                    Next
                    DeletedFileCount = 0
                    ReDim DeletedFilePaths(0)
                End If
                HasUnsavedChanges = False
            ElseIf result = Windows.Forms.DialogResult.Yes Then
                SaveRecord()
                HasUnsavedChanges = False
                ' This isLoaded is the form's own member, separate from PoolSettings.IsLoaded.
                ' When it is set, a Yes save clears it and returns before ResetForm, so the saved
                ' content stays on screen.
                If isLoaded Then isLoaded = False : Exit Sub
            End If
        End If

        PoolSettings.IsEditing = False

        ResetForm()

        ' Each PoolSettings flag decides whether a related form is refreshed after the reset. On
        ' the MainForm4 line, both calls depend on IsReadOnly.
        If PoolSettings.IsChanged Then App.Forms.AcidDemandForm.ApplyLocalizedText()
        If PoolSettings.IsSelected Then App.Forms.ChlorineDosageForm.UpdateSummaryLabels()
        If PoolSettings.IsHidden Then App.Forms.SaltChlorinationForm.DisplayData()
        If PoolSettings.IsReadOnly Then App.Forms.MainForm4.ClearResult() : App.Forms.MainForm4.RefreshSummary()

        ' Restores the same empty selection state that HandleFormLoad sets up.
        CurrentIndex = 0
        ReDim SelectedRows(0)

        If PoolSettings.CurrentOptions.ShowBorders = True Then FirstInputBox.Text = GetNextCustomerId()

        ' After a reset, FirstToolButton's tooltip uses key M097, the same key as the save
        ' prompt's title.
        FirstToolButton.ToolTipText = Utilities.GetLocalizedString("M097")
        TwentySecondLabel2.Text = PoolSettings.SpaceText & Utilities.GetLocalizedString("T0645") & PoolSettings.SpaceText
        TwentySecondLabel2.Visible = True

        ' Rebuilds PoolChemistryForm for the emptied record. The customer label lines are joined
        ' with vbCr, and the pool to load comes from SecondNumericUpDown2.
        If PoolSettings.IsExporting Then
            App.Forms.PoolChemistryForm.InitPoolDescription()
            App.Forms.PoolChemistryForm.lblCustomer.Text = PoolSettings.ActiveCustomer.Street2 & vbCr & PoolSettings.ActiveCustomer.Mobile & " " & PoolSettings.ActiveCustomer.Phone2 & vbCr & PoolSettings.ActiveCustomer.Website & " " & PoolSettings.ActiveCustomer.Company2
            App.Forms.PoolChemistryForm.LoadPoolRecords()
            App.Forms.PoolChemistryForm.GenerateInterpretation()
            LoadPoolDetails(Convert.ToInt32(SecondNumericUpDown2.Value))
            App.Forms.PoolChemistryForm.EnableButtons()
        End If

        ' RefreshTimer2 is started both here and after a failed save, each time after a message is
        ' shown in TwentySecondLabel2.
        RefreshTimer2.Enabled = True

    End Sub

    ''' <summary>
    ''' Keeps ShowBorders in step with the check box. A new id is filled only while no customer is
    ''' loaded (AccountNumber 0).
    ''' </summary>
    Private Sub HandleCheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionCheckBox.CheckedChanged

        If OptionCheckBox.Checked Then
            PoolSettings.CurrentOptions.ShowBorders = True

            If PoolSettings.ActiveCustomer.AccountNumber = 0 Then FirstInputBox.Text = GetNextCustomerId()
        Else
            PoolSettings.CurrentOptions.ShowBorders = False
        End If

        ' Every change, including ones made in code during load, rewrites record 1 of file number
        ' 6, which must already be open.
        FilePut(6, PoolSettings.CurrentOptions, 1)

    End Sub

    ''' <summary>
    ''' The path a removed file had before its deletion mark: "Del" is taken out of the file name,
    ''' not out of the folders above it, so "Rec5Del.dat" becomes "Rec5.dat".
    ''' </summary>
    Private Shared Function PathWithoutDeleteMark(ByVal deletedPath As String) As String
        ' Replace removes every occurrence of "Del" in the name and is case-sensitive, so
        ' "DelRec5Del.dat" becomes "Rec5.dat" while "rec5del.dat" is unchanged. For a bare file
        ' name, GetDirectoryName returns an empty string and Combine yields just the name.
        Return Path.Combine(Path.GetDirectoryName(deletedPath), Path.GetFileName(deletedPath).Replace("Del", ""))
    End Function

End Class
