' Runs start-up maintenance for the main form. It checks a version stored in the registry, then
' compacts three random-access record files once enough flagged records have built up, and it also
' wires six buttons to their handlers. InitializeSettings calls CheckSoftwareVersion first and
' stops if that sets isBusy or _isClosing; otherwise CheckAndCompactDataFiles reads the counters
' record from the header file, recounts flagged records and calls the Compact methods. All of
' these share PoolSettings.CurrentCounters and the fixed file numbers 1, 7, 8, 3 and 20, so a
' number must be closed before another method opens it again. Each compaction writes the kept
' records to a temporary file and swaps it in, and the caller writes the updated counters back
' only after every compaction has finished.
Partial Public Class MainForm3
    Inherits Form

    ''' <summary>
    ''' Decides from the header counters whether each data file holds enough flagged records to be
    ''' worth compacting. It recounts the files that qualify or whose flagged count is negative,
    ''' decides again on the fresh counts, and then compacts behind a backup of all four files that
    ''' is restored if anything throws. Nothing is compacted when the header file is missing.
    ''' </summary>
    Private Sub CheckAndCompactDataFiles()
        ' Closes any handles still open on these numbers, since FileOpen raises an error when a
        ' file number is already in use.
        FileClose(1)    'student Data
        FileClose(7)    'Deployment Data / Dives
        FileClose(8)    'Mission Data
        FileClose(3)    'Events

        Dim compactCustomers As Boolean = False
        Dim compactProfiles As Boolean = False
        Dim compactTests As Boolean = False

        'check extract numbers against student header to see if numbers need updating
        'in case student data is updated
        Dim headerPath As String = Application.StartupPath & "\" & PoolSettings.ResourceName01
        If System.IO.File.Exists(headerPath) Then
            ' The whole counters structure is one 160-byte record at position 1, and the FilePut
            ' after compaction writes it back to the same place.
            FileOpen(1, headerPath, OpenMode.Random, , , 160)
            FileGet(1, PoolSettings.CurrentCounters, 1)
            FileClose(1)
        Else
            FileClose(1)
            Exit Sub
        End If

        Dim customerPath As String = Application.StartupPath & "\" & PoolSettings.ResourceName02
        ' The record lengths 2350, 175 and 210 must match the ones the Compact methods use, or
        ' record positions would no longer line up.
        FileOpen(7, customerPath, OpenMode.Random, , , 2350)

        Dim profilePath As String = Application.StartupPath & "\" & PoolSettings.ResourceName03
        FileOpen(8, profilePath, OpenMode.Random, , , 175)

        Dim testPath As String = Application.StartupPath & "\" & PoolSettings.ResourceName04
        FileOpen(3, testPath, OpenMode.Random, , , 210)

        Dim activeCustomers As Integer = CInt(PoolSettings.CurrentCounters.DeletedCustomerCount)
        Dim activeProfiles As Integer = CInt(PoolSettings.CurrentCounters.DeletedProfileCount)
        Dim validTests As Integer = CInt(PoolSettings.CurrentCounters.DeletedSeriesCount)

        ' The first matching branch wins and the bar rises with file size: with CustomerCount 600
        ' and DeletedCustomerCount 160, the 750 test fails and the 500 test passes. A
        ' CustomerCount of 0 matches no branch, and above 750 the bar stays at 200 flagged
        ' records.
        If PoolSettings.CurrentCounters.CustomerCount > 750 And PoolSettings.CurrentCounters.DeletedCustomerCount > 200 Then
            compactCustomers = True
        ElseIf PoolSettings.CurrentCounters.CustomerCount > 500 And PoolSettings.CurrentCounters.DeletedCustomerCount > 150 Then
            compactCustomers = True
        ElseIf PoolSettings.CurrentCounters.CustomerCount > 250 And PoolSettings.CurrentCounters.DeletedCustomerCount > 100 Then
            compactCustomers = True
        ElseIf PoolSettings.CurrentCounters.CustomerCount >= 1 And PoolSettings.CurrentCounters.CustomerCount <= 250 And PoolSettings.CurrentCounters.DeletedCustomerCount > 50 Then
            compactCustomers = True
        End If

        ' Profiles add a top band above 1000 that uses a ratio instead of a fixed count:
        ' ProfileCount 2000 needs more than 200 flagged records (2000 / 10), and ProfileCount 1500
        ' with 160 flagged qualifies here even though it would fail the fixed 200 bar below.
        If PoolSettings.CurrentCounters.ProfileCount > 1000 And PoolSettings.CurrentCounters.DeletedProfileCount > PoolSettings.CurrentCounters.ProfileCount / 10 Then
            compactProfiles = True
        ElseIf PoolSettings.CurrentCounters.ProfileCount > 750 And PoolSettings.CurrentCounters.DeletedProfileCount > 200 Then
            compactProfiles = True
        ElseIf PoolSettings.CurrentCounters.ProfileCount > 500 And PoolSettings.CurrentCounters.DeletedProfileCount > 150 Then
            compactProfiles = True
        ElseIf PoolSettings.CurrentCounters.ProfileCount > 250 And PoolSettings.CurrentCounters.DeletedProfileCount > 100 Then
            compactProfiles = True
        ElseIf PoolSettings.CurrentCounters.ProfileCount >= 1 And PoolSettings.CurrentCounters.ProfileCount <= 250 And PoolSettings.CurrentCounters.DeletedProfileCount > 50 Then
            compactProfiles = True
        End If

        ' The same bands as the profile test, applied to the series counters.
        If PoolSettings.CurrentCounters.SeriesCount > 1000 And PoolSettings.CurrentCounters.DeletedSeriesCount > PoolSettings.CurrentCounters.SeriesCount / 10 Then
            compactTests = True
        ElseIf PoolSettings.CurrentCounters.SeriesCount > 750 And PoolSettings.CurrentCounters.DeletedSeriesCount > 200 Then
            compactTests = True
        ElseIf PoolSettings.CurrentCounters.SeriesCount > 500 And PoolSettings.CurrentCounters.DeletedSeriesCount > 150 Then
            compactTests = True
        ElseIf PoolSettings.CurrentCounters.SeriesCount > 250 And PoolSettings.CurrentCounters.DeletedSeriesCount > 100 Then
            compactTests = True
        ElseIf PoolSettings.CurrentCounters.SeriesCount >= 1 And PoolSettings.CurrentCounters.SeriesCount <= 250 And PoolSettings.CurrentCounters.DeletedSeriesCount > 50 Then
            compactTests = True
        End If

        'recount student and ID counts because there is an option to ingnore old studentID and allow the user
        'to change studnet ID during the extract.  need to check whether new IDs and numbers are appropriate
        'tally up errors
        activeCustomers = 0
        activeProfiles = 0
        validTests = 0

        ' A negative flagged count always triggers a recount; otherwise only files already chosen
        ' for compaction are recounted. The recount stores the number of records whose IsActive is
        ' set, which are the same records CompactCustomerRecords drops.
        If PoolSettings.CurrentCounters.DeletedCustomerCount < 0 Or compactCustomers Then
            ' Positions run from 1 to the stored total, so a total of 0 reads nothing and leaves
            ' the count at 0.
            For i As Integer = 1 To CInt(PoolSettings.CurrentCounters.CustomerCount)
                Dim customer As PoolSettings.CustomerRecord
                FileGet(7, customer, i)
                If CBool(customer.IsActive) = True Then
                    activeCustomers = activeCustomers + 1
                End If
            Next
            PoolSettings.CurrentCounters.DeletedCustomerCount = activeCustomers
        End If
        ' Number 7 is closed whether or not the recount ran, because CompactCustomerRecords
        ' reopens that same number; numbers 8 and 3 below follow the same rule.
        FileClose(7)
        If PoolSettings.CurrentCounters.DeletedProfileCount < 0 Or compactProfiles Then
            For i As Integer = 1 To CInt(PoolSettings.CurrentCounters.ProfileCount)
                Dim profile As PoolSettings.CustomerProfile
                FileGet(8, profile, i)
                If CBool(profile.IsActive) = True Then
                    activeProfiles = activeProfiles + 1
                End If
            Next
            PoolSettings.CurrentCounters.DeletedProfileCount = activeProfiles
        End If
        FileClose(8)
        If PoolSettings.CurrentCounters.DeletedSeriesCount < 0 Or compactTests Then
            For i As Integer = 1 To CInt(PoolSettings.CurrentCounters.SeriesCount)
                Dim test As PoolSettings.TestResults
                FileGet(3, test, i)
                If CBool(test.IsValid) = True Then
                    validTests = validTests + 1
                End If
            Next
            PoolSettings.CurrentCounters.DeletedSeriesCount = validTests
        End If
        FileClose(3)

        'recheck, and if so, delete backup student, ID and event data file
        compactCustomers = False
        compactProfiles = False
        compactTests = False

        ' The bands are tested again on the recounted values, so a file chosen from a stale
        ' counter is left alone if its real flagged count falls below its band, and a file whose
        ' count was negative can now qualify.
        If PoolSettings.CurrentCounters.CustomerCount > 750 And PoolSettings.CurrentCounters.DeletedCustomerCount > 200 Then
            compactCustomers = True
        ElseIf PoolSettings.CurrentCounters.CustomerCount > 500 And PoolSettings.CurrentCounters.DeletedCustomerCount > 150 Then
            compactCustomers = True
        ElseIf PoolSettings.CurrentCounters.CustomerCount > 250 And PoolSettings.CurrentCounters.DeletedCustomerCount > 100 Then
            compactCustomers = True
        ElseIf PoolSettings.CurrentCounters.CustomerCount >= 1 And PoolSettings.CurrentCounters.CustomerCount <= 250 And PoolSettings.CurrentCounters.DeletedCustomerCount > 50 Then
            compactCustomers = True
        End If

        If PoolSettings.CurrentCounters.ProfileCount > 1000 And PoolSettings.CurrentCounters.DeletedProfileCount > PoolSettings.CurrentCounters.ProfileCount / 10 Then
            compactProfiles = True
        ElseIf PoolSettings.CurrentCounters.ProfileCount > 750 And PoolSettings.CurrentCounters.DeletedProfileCount > 200 Then
            compactProfiles = True
        ElseIf PoolSettings.CurrentCounters.ProfileCount > 500 And PoolSettings.CurrentCounters.DeletedProfileCount > 150 Then
            compactProfiles = True
        ElseIf PoolSettings.CurrentCounters.ProfileCount > 250 And PoolSettings.CurrentCounters.DeletedProfileCount > 100 Then
            compactProfiles = True
        ElseIf PoolSettings.CurrentCounters.ProfileCount >= 1 And PoolSettings.CurrentCounters.ProfileCount <= 250 And PoolSettings.CurrentCounters.DeletedProfileCount > 50 Then
            compactProfiles = True
        End If

        If PoolSettings.CurrentCounters.SeriesCount > 1000 And PoolSettings.CurrentCounters.DeletedSeriesCount > PoolSettings.CurrentCounters.SeriesCount / 10 Then
            compactTests = True
        ElseIf PoolSettings.CurrentCounters.SeriesCount > 750 And PoolSettings.CurrentCounters.DeletedSeriesCount > 200 Then
            compactTests = True
        ElseIf PoolSettings.CurrentCounters.SeriesCount > 500 And PoolSettings.CurrentCounters.DeletedSeriesCount > 150 Then
            compactTests = True
        ElseIf PoolSettings.CurrentCounters.SeriesCount > 250 And PoolSettings.CurrentCounters.DeletedSeriesCount > 100 Then
            compactTests = True
        ElseIf PoolSettings.CurrentCounters.SeriesCount >= 1 And PoolSettings.CurrentCounters.SeriesCount <= 250 And PoolSettings.CurrentCounters.DeletedSeriesCount > 50 Then
            compactTests = True
        End If

        ' When at least one file qualifies, all four files are copied to backups, including those
        ' that will not be compacted, so the catch block can put back a matching set.
        If compactCustomers Or compactProfiles Or compactTests Then

            System.IO.File.Copy(Application.StartupPath & "\" & PoolSettings.ResourceName01, Application.StartupPath & "\" & PoolSettings.ResourceName10, True)
            System.IO.File.Copy(Application.StartupPath & "\" & PoolSettings.ResourceName02, Application.StartupPath & "\" & PoolSettings.ResourceName11, True)
            System.IO.File.Copy(Application.StartupPath & "\" & PoolSettings.ResourceName03, Application.StartupPath & "\" & PoolSettings.ResourceName12, True)
            System.IO.File.Copy(Application.StartupPath & "\" & PoolSettings.ResourceName04, Application.StartupPath & "\" & PoolSettings.ResourceName13, True)

            Try

                ' Each Compact method rewrites its file and changes the totals in CurrentCounters,
                ' which is why the header is written only after all of them have run.
                If compactCustomers Then
                    CompactCustomerRecords()
                End If

                If compactProfiles Then
                    CompactCustomerProfiles()
                End If

                If compactTests Then
                    CompactTestResults()
                End If

                ' Writes the updated counters back as record 1; without this the header would
                ' still hold the old totals for files that have shrunk.
                FileOpen(1, headerPath, OpenMode.Random, , , 160)
                FilePut(1, PoolSettings.CurrentCounters, 1)
                FileClose(1)

                ' The backups are removed only after every step above has succeeded, so any
                ' exception before this point leaves them for the catch block.
                Kill(Application.StartupPath & "\" & PoolSettings.ResourceName10)
                Kill(Application.StartupPath & "\" & PoolSettings.ResourceName11)
                Kill(Application.StartupPath & "\" & PoolSettings.ResourceName12)
                Kill(Application.StartupPath & "\" & PoolSettings.ResourceName13)

            Catch

                Try

                    ' Closes the handles on these numbers so the restoring copies can overwrite
                    ' the files.
                    FileClose(1)
                    FileClose(7)
                    FileClose(8)
                    FileClose(3)

                    ' Restores all four files from the backups; any failure here is ignored by the
                    ' empty catch.
                    System.IO.File.Copy(Application.StartupPath & "\" & PoolSettings.ResourceName10, Application.StartupPath & "\" & PoolSettings.ResourceName01, True)
                    System.IO.File.Copy(Application.StartupPath & "\" & PoolSettings.ResourceName11, Application.StartupPath & "\" & PoolSettings.ResourceName02, True)
                    System.IO.File.Copy(Application.StartupPath & "\" & PoolSettings.ResourceName12, Application.StartupPath & "\" & PoolSettings.ResourceName03, True)
                    System.IO.File.Copy(Application.StartupPath & "\" & PoolSettings.ResourceName13, Application.StartupPath & "\" & PoolSettings.ResourceName04, True)

                    Kill(Application.StartupPath & "\" & PoolSettings.ResourceName10)
                    Kill(Application.StartupPath & "\" & PoolSettings.ResourceName11)
                    Kill(Application.StartupPath & "\" & PoolSettings.ResourceName12)
                    Kill(Application.StartupPath & "\" & PoolSettings.ResourceName13)

                Catch

                End Try

            End Try

        End If

    End Sub

    ''' <summary>
    ''' Customer records are copied to a temporary file, keeping inactive ones and renumbering them,
    ''' and then the temporary file replaces the original. The total in CustomerCount becomes the kept
    ''' count.
    ''' </summary>
    Private Sub CompactCustomerRecords()

        Dim recordCount As Long = 0

        'extract records
        Dim customerPath As String = Application.StartupPath & "\" & PoolSettings.ResourceName02
        Dim tempPath As String = Application.StartupPath & "\" & PoolSettings.ResourceName06

        ' The temporary file uses the same 2350-byte record length, so each kept record fits the
        ' same slot size after the swap.
        FileOpen(7, customerPath, OpenMode.Random, , , 2350)
        FileOpen(20, tempPath, OpenMode.Random, , , 2350)

        Dim customer As New PoolSettings.CustomerRecord

        For i As Integer = 1 To CInt(PoolSettings.CurrentCounters.CustomerCount)
            FileGet(7, customer, i)
            ' Only records whose IsActive is false are kept. Records counted as active in
            ' DeletedCustomerCount are dropped, which is why that counter is reset to zero below.
            If CBool(customer.IsActive) = False Then
                recordCount = recordCount + 1
                ' AccountNumber is rewritten to the new position: with five records where 2 and 4
                ' are flagged, records 1, 3 and 5 become 1, 2 and 3.
                customer.AccountNumber = recordCount
                FilePut(20, customer, customer.AccountNumber)
            End If
        Next

        PoolSettings.CurrentCounters.CustomerCount = recordCount
        PoolSettings.CurrentCounters.DeletedCustomerCount = 0

        ' Both files must be closed before Kill and Rename can act on them.
        FileClose(7)
        FileClose(20)

        ' Rename fails when the target already exists, so the original is deleted first; a failure
        ' between these two lines leaves only the temporary file.
        Kill(customerPath)
        Rename(tempPath, customerPath)

    End Sub

    ''' <summary>
    ''' Does the same pass as CompactCustomerRecords for the 175-byte profile file: records whose
    ''' IsActive is false are written in order to a temporary file with Token set to their new
    ''' position. ProfileCount becomes the number kept and DeletedProfileCount returns to 0.
    ''' </summary>
    Private Sub CompactCustomerProfiles()

        Dim recordCount As Long = 0

        'extract records
        Dim profilePath As String = Application.StartupPath & "\" & PoolSettings.ResourceName03
        Dim tempPath As String = Application.StartupPath & "\" & PoolSettings.ResourceName07

        FileOpen(8, profilePath, OpenMode.Random, , , 175)
        FileOpen(20, tempPath, OpenMode.Random, , , 175)

        Dim profile As New PoolSettings.CustomerProfile

        For i As Integer = 1 To CInt(PoolSettings.CurrentCounters.ProfileCount)
            FileGet(8, profile, i)
            If CBool(profile.IsActive) = False Then
                recordCount = recordCount + 1
                ' Token is set to the record's new position, so Token and the record number are
                ' equal for every kept record.
                profile.Token = recordCount
                FilePut(20, profile, profile.Token)
            End If
        Next

        PoolSettings.CurrentCounters.ProfileCount = recordCount
        PoolSettings.CurrentCounters.DeletedProfileCount = 0

        FileClose(8)
        FileClose(20)

        Kill(profilePath)
        Rename(tempPath, profilePath)

    End Sub

    ''' <summary>
    ''' Compacts the 210-byte series file in the same way, keeping records whose IsValid is false;
    ''' no field in the record is renumbered, only its position changes.
    ''' </summary>
    Private Sub CompactTestResults()

        Dim recordCount As Long = 0

        'extract records
        Dim testPath As String = Application.StartupPath & "\" & PoolSettings.ResourceName04
        Dim tempPath As String = Application.StartupPath & "\" & PoolSettings.ResourceName08

        FileOpen(3, testPath, OpenMode.Random, , , 210)
        FileOpen(20, tempPath, OpenMode.Random, , , 210)

        Dim test As New PoolSettings.TestResults

        For i As Integer = 1 To CInt(PoolSettings.CurrentCounters.SeriesCount)
            FileGet(3, test, i)
            If CBool(test.IsValid) = False Then
                recordCount = recordCount + 1
                ' With series 1 to 4 and only 2 flagged, records 1, 3 and 4 land at positions 1, 2
                ' and 3.
                FilePut(20, test, recordCount)
            End If
        Next

        PoolSettings.CurrentCounters.SeriesCount = recordCount
        PoolSettings.CurrentCounters.DeletedSeriesCount = 0

        FileClose(3)
        FileClose(20)

        Kill(testPath)
        Rename(tempPath, testPath)

    End Sub

    ''' <summary>
    ''' Compares the version stored in the registry with the running ProductVersion. When they
    ''' differ, it either upgrades the data through LicenseManager or just records the new version.
    ''' It reports the outcome through isBusy and _isClosing, which InitializeSettings checks before
    ''' touching the data files.
    ''' </summary>
    Private Sub CheckSoftwareVersion()

        Dim registryKey As String = CType(PoolSettings.ResourceName39, String)
        Dim valueName As String = CType(PoolSettings.ResourceName47, String)
        ' On the first run no version is stored, so the current one is saved and _lastCode equals
        ' ProductVersion, which skips every upgrade step below.
        If My.Computer.Registry.GetValue(registryKey & Application.ProductName, valueName, Nothing) = Nothing Then
            My.Computer.Registry.SetValue(registryKey & Application.ProductName, valueName, Application.ProductVersion)
            _lastCode = Application.ProductVersion
        Else
            _lastCode = CType(My.Computer.Registry.GetValue(registryKey & Application.ProductName, valueName, Nothing), String)
        End If

        If _lastCode <> Application.ProductVersion Then

            'check database to see if it needs to be patched to improve search speed
            Dim headerPath As String = Application.StartupPath & "\" & PoolSettings.ResourceName01

            ' The upgrade path runs only when the header file exists.
            If System.IO.File.Exists(headerPath) Then

                ' The new version is written to the registry only after the upgrade reports True,
                ' so after any other result the old version stays stored and the upgrade is tried
                ' again on the next start.
                If LicenseManager.UpgradeDatabase(_lastCode) = True Then

                    ' Centers the label horizontally on the form: a 1000-pixel form and a
                    ' 200-pixel label give Left = 400.
                    SoftwareUpdateLabel.Left = CInt(Me.Width / 2 - SoftwareUpdateLabel.Width / 2)

                    Try
                        My.Computer.Registry.SetValue(registryKey & Application.ProductName, valueName, Application.ProductVersion)
                        SoftwareUpdateLabel.Text = Utilities.GetLocalizedString("T0200", "|1", Application.ProductName, "|2", Application.ProductVersion)
                        SoftwareUpdateLabel.Visible = True
                        UpdateCheckTimer.Enabled = True
                    Catch
                        ' A failed registry write sets _isClosing, which stops InitializeSettings
                        ' before compaction.
                        _isClosing = True
                    End Try

                ElseIf LicenseManager.UpgradeDatabase(_lastCode) = False Then

                    ' isBusy also makes InitializeSettings skip compaction.
                    isBusy = True

                End If

            Else

                SoftwareUpdateLabel.Left = CInt(Me.Width / 2 - SoftwareUpdateLabel.Width / 2)

                ' This compares strings, not version numbers; an older stored version is replaced,
                ' and one that is not older marks the program busy.
                If _lastCode < Application.ProductVersion Then
                    Try
                        My.Computer.Registry.SetValue(registryKey & Application.ProductName, valueName, Application.ProductVersion)
                    Catch
                        _isClosing = True
                    End Try
                Else
                    isBusy = True
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Start-up checks of Load: the version check first; the data files are compacted only when
    ''' it leaves the program neither busy nor closing, and before Load opens them again.
    ''' </summary>
    Private Sub InitializeSettings()
        CheckSoftwareVersion()
        ' The data files are left untouched when the version check has set either flag.
        If isBusy Or _isClosing Then Exit Sub
        CheckAndCompactDataFiles()
    End Sub

    Private Sub InitializeControls()
        ' AddHandler adds another subscription on each call, so calling this method twice would
        ' run each click handler twice.
        AddHandler FirstButton.Click, AddressOf ExitToolStripButton_Click
        AddHandler SecondButton.Click, AddressOf ChemicalListToolStripButton_Click
        AddHandler ThirdButton.Click, AddressOf PrintLabelWrapperToolStripMenuItem_Click
        AddHandler FourthButton.Click, AddressOf PengindMorphSpec_Click
        AddHandler FifthButton.Click, AddressOf ShowFishSampleToolStripMenuItem_Click
        AddHandler SixthButton.Click, AddressOf CookingChoiceToolStripMenuItem_Click
    End Sub

    Public Sub ActivateCenteredForm()
        ' My.Forms creates the default DosingForm instance if none exists yet, and Activate is
        ' then called on it.
        My.Forms.DosingForm.Activate()
    End Sub

End Class
