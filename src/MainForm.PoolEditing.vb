' Event handlers on the main window for browsing and editing a customer's pools, which are kept in
' PoolSettings.CustomerProfiles and read from index 1 up to ActiveCustomer.PoolCount.
' SecondNumericUpDown2 picks the shown index, and the combo and text handlers write into that
' profile. Changing the spinner saves the open PoolMemoForm text to a per-pool file, loads the
' next pool's file, reloads the details and refreshes whichever other windows the PoolSettings
' flags mark. Deleting compacts the array and renames the pool's file with a "Del" prefix. Adding
' appends a profile and moves the spinner onto it, which runs the same reload.
Partial Public Class MainForm
    Inherits Form

    ''' <summary>
    ''' Besides the reload, this saves the note of the pool being left and loads the note of the
    ''' pool being entered, both keyed by the pool's Number rather than its index.
    ''' </summary>
    Private Sub SecondNumericUpDown2_ValueChanged(sender As Object, e As EventArgs) Handles SecondNumericUpDown2.ValueChanged

        ' While IsLoaded is set, or while the window is still being made (its designer sets the
        ' spinner's Minimum), spinner changes do nothing: no note handling and no reload.
        If PoolSettings.IsLoaded Or Not Created Then Exit Sub

        Dim frmID As Object

        ' PoolIndex still holds the Number of the pool being left, because it is only updated
        ' further down, so the save goes to that pool's file.
        If PoolMemoForm.Created Then

            Dim str_ID As String = "PM" + Utilities.BuildCustomerPoolCode(PoolSettings.ActiveCustomer.CustomerId, PoolMemoForm.PoolIndex) + ".txt"
            ' IsSaltPool acts as a changed flag for the note. Text that is only whitespace matches
            ' neither branch, so the file is left as it was.
            If Not PoolMemoForm.PoolMemoText.Text.Trim = "" And PoolSettings.IsSaltPool Then

                My.Computer.FileSystem.WriteAllText( _
                    Application.StartupPath + PoolSettings.ResourceName31 + "\" + str_ID, _
                    PoolMemoForm.PoolMemoText.Text, _
                    False)

            ElseIf PoolMemoForm.PoolMemoText.Text = "" And PoolSettings.IsSaltPool Then

                ' Kill raises when no file exists for the pool; that error is swallowed so an
                ' empty note on a pool without a file is not an error.
                Try

                    Kill(Application.StartupPath + PoolSettings.ResourceName31 + "\" + str_ID)

                Catch

                End Try

            End If

            ' The file name follows the profile Number, not the spinner index, so a note stays
            ' with its pool after deletions shift the indexes. For example, after pool 2 of 4 is
            ' deleted, index 2 holds the pool numbered 3 and still reads its own file.
            frmID = PoolSettings.CustomerProfiles(SecondNumericUpDown2.Value).Number

            PoolMemoForm.PoolIndex = frmID

            Dim str_IDG As String = "PM" + Utilities.BuildCustomerPoolCode(PoolSettings.ActiveCustomer.CustomerId, frmID) + ".txt"

            ' ReadAllText raises when the new pool has no note file; the Catch then shows an empty
            ' note.
            Try

                PoolMemoForm.Text = Utilities.GetLocalizedString( _
                    "T0648", _
                    "|1", PoolSettings.ActiveCustomer.CustomerId, _
                    "|2", PoolSettings.CustomerProfiles(SecondNumericUpDown2.Value).Number)

                PoolMemoForm.PoolMemoText.Text = My.Computer.FileSystem.ReadAllText( _
                    Application.StartupPath + PoolSettings.ResourceName31 + "\" + str_IDG)

            Catch

                PoolMemoForm.PoolMemoText.Text = ""

            End Try

            ' Cleared so that the next switch does not write the same text again unless it is
            ' marked changed.
            PoolSettings.IsSaltPool = False

        End If

        ' Setting ThirdTextBox2 to empty fires its TextChanged handler, which ignores blank text,
        ' so clearing it here does not wipe the stored name of the newly selected pool.
        ThirdTextBox2.Text = ""
        FourthTextBox.Text = ""
        FifthTextBox.Text = ""

        LoadPoolDetails(SecondNumericUpDown2.Value)

        ' Shows the position as, for example, "3 / 5" for the third of five pools.
        TwentyFourthLabel.Text = SecondNumericUpDown2.Value & " / " & PoolSettings.ActiveCustomer.PoolCount

        ' Each dependent window is refreshed in its own Try, so an error in one refresh does not
        ' stop the later ones.
        Try
            If My.Forms.AnalysesTableForm.Created Then
                My.Forms.AnalysesTableForm.DataGrid.Rows.Clear()
                PopulateResultsGrid()
            End If
        Catch

        End Try

        Try
            If PoolSettings.IsExporting Then
                PoolChemistryForm.LoadPoolRecords()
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


    End Sub

    ''' <summary>
    ''' Arrow keys in the name box step through the pools. The bounds checks keep Value between 1
    ''' and Maximum, since NumericUpDown throws when Value is set outside its range.
    ''' </summary>
    Private Sub ThirdTextBox2_KeyDown(sender As Object, e As KeyEventArgs) Handles ThirdTextBox2.KeyDown
        If e.KeyCode = Keys.Down Then
            If SecondNumericUpDown2.Value > 1 Then
                SecondNumericUpDown2.Value = SecondNumericUpDown2.Value - 1
            End If
        End If

        If e.KeyCode = Keys.Up Then
            If SecondNumericUpDown2.Value < SecondNumericUpDown2.Maximum Then
                SecondNumericUpDown2.Value = SecondNumericUpDown2.Value + 1
            End If
        End If

    End Sub

    ''' <summary>
    ''' Blank or whitespace-only text is not stored, so a pool's name can't be cleared to empty from
    ''' this box.
    ''' </summary>
    Private Sub ThirdTextBox2_TextChanged(sender As Object, e As EventArgs) Handles ThirdTextBox2.TextChanged

        If Not ThirdTextBox2.Text.Trim = "" Then
            PoolSettings.CustomerProfiles(SecondNumericUpDown2.Value).Name = ThirdTextBox2.Text.Trim
        End If

    End Sub

    Private Sub FirstComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles FirstComboBox.SelectedIndexChanged

        ' Combo positions are stored 1-based: the first item gives 1. With no selection,
        ' SelectedIndex is -1 and 0 is stored. The same rule holds for each combo handler below.
        PoolSettings.CustomerProfiles(SecondNumericUpDown2.Value).Usage = FirstComboBox.SelectedIndex + 1

    End Sub

    Private Sub SecondComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles SecondComboBox.SelectedIndexChanged
        PoolSettings.CustomerProfiles(SecondNumericUpDown2.Value).Surface = SecondComboBox.SelectedIndex + 1
    End Sub

    Private Sub ThirdComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ThirdComboBox.SelectedIndexChanged
        PoolSettings.CustomerProfiles(SecondNumericUpDown2.Value).Location = ThirdComboBox.SelectedIndex + 1
    End Sub

    Private Sub FourthComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles FourthComboBox.SelectedIndexChanged
        PoolSettings.CustomerProfiles(SecondNumericUpDown2.Value).Level = FourthComboBox.SelectedIndex + 1
    End Sub

    Private Sub FifthComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles FifthComboBox.SelectedIndexChanged
        PoolSettings.CustomerProfiles(SecondNumericUpDown2.Value).Circulation = FifthComboBox.SelectedIndex + 1
    End Sub

    Private Sub SixthComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles SixthComboBox.SelectedIndexChanged
        PoolSettings.CustomerProfiles(SecondNumericUpDown2.Value).Sun = SixthComboBox.SelectedIndex + 1
    End Sub

    Private Sub SeventhComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles SeventhComboBox.SelectedIndexChanged
        PoolSettings.CustomerProfiles(SecondNumericUpDown2.Value).SanitizerKind = SeventhComboBox.SelectedIndex + 1

        ' Only the third item (index 2) brings up the matching page controls; any other choice
        ' hides all four of them.
        If SeventhComboBox.SelectedIndex = 2 Then
            SelectMatchingItem(SecondNumericUpDown2.Value)
        Else
            TitleLabel.Visible = False
            PageLabel.Visible = False
            PageComboBox.Visible = False
            LogoPictureBox.Visible = False
        End If

    End Sub

    Private Sub PageComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles PageComboBox.SelectedIndexChanged

        SaveSelectedItem()

    End Sub

    Private Sub EighthComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles EighthComboBox.SelectedIndexChanged
        PoolSettings.CustomerProfiles(SecondNumericUpDown2.Value).Frequency = EighthComboBox.SelectedIndex + 1
    End Sub

    Private Sub NinthComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles NinthComboBox.SelectedIndexChanged
        PoolSettings.CustomerProfiles(SecondNumericUpDown2.Value).Filter = NinthComboBox.SelectedIndex + 1
    End Sub

    ''' <summary>
    ''' Runs on CloseButton clicks. A pool with a positive Token has that Token appended to
    ''' SelectedRows, and its note file is renamed with a "Del" prefix and recorded in
    ''' DeletedFilePaths.
    ''' </summary>
    Private Sub DeleteButton_Click(sender As Object, e As EventArgs) Handles CloseButton.Click

        If PoolSettings.ActiveCustomer.PoolCount > 0 Then

            If SecondNumericUpDown2.Value <= PoolSettings.ActiveCustomer.PoolCount _
                AndAlso PoolSettings.CustomerProfiles(SecondNumericUpDown2.Value).Token > 0 Then

                ' CurrentIndex is raised before the ReDim, so each Token lands in the new last
                ' slot.
                CurrentIndex = CurrentIndex + 1
                ReDim Preserve SelectedRows(CurrentIndex)
                SelectedRows(CurrentIndex) = PoolSettings.CustomerProfiles(SecondNumericUpDown2.Value).Token

                Dim frID As Object = PoolSettings.CustomerProfiles(SecondNumericUpDown2.Value).Number
                Dim str_ID As String = "PM" + Utilities.BuildCustomerPoolCode(PoolSettings.ActiveCustomer.CustomerId, frID) + ".txt"

                ' Rename raises when the pool has no note file. DeletedFileCount is then left
                ' unchanged, so DeletedFilePaths only lists files that were actually renamed.
                Try
                    Rename( _
                        Application.StartupPath + PoolSettings.ResourceName31 + "\" + str_ID, _
                        Application.StartupPath + PoolSettings.ResourceName31 + "\Del" + str_ID)

                    DeletedFileCount = DeletedFileCount + 1
                    ReDim Preserve DeletedFilePaths(DeletedFileCount)

                    DeletedFilePaths(DeletedFileCount) = Application.StartupPath + PoolSettings.ResourceName31 + "\Del" + str_ID

                Catch

                End Try

            End If

            ' Deleting a middle pool shifts the later profiles down one slot. Example with 4 pools
            ' and pool 2 shown: 2 takes 3, 3 takes 4, the count drops to 3, and the ReDim drops
            ' slot 4.
            If SecondNumericUpDown2.Value < PoolSettings.ActiveCustomer.PoolCount Then

                For i As Integer = CInt(SecondNumericUpDown2.Value) To PoolSettings.ActiveCustomer.PoolCount - 1
                    PoolSettings.CustomerProfiles(i) = PoolSettings.CustomerProfiles(i + 1)
                Next
                PoolSettings.ActiveCustomer.PoolCount = PoolSettings.ActiveCustomer.PoolCount - 1

                ReDim Preserve PoolSettings.CustomerProfiles(PoolSettings.ActiveCustomer.PoolCount)

                ' Value is set to 1 before Maximum is lowered, so Value is never above Maximum. If
                ' Value was already 1, no ValueChanged fires, so the boxes are cleared and
                ' LoadPoolDetails(1) is called here directly.
                SecondNumericUpDown2.Value = 1
                SecondNumericUpDown2.Maximum = PoolSettings.ActiveCustomer.PoolCount

                If PoolSettings.IsExporting Then PoolChemistryForm.nudPoolDescription.Maximum = PoolSettings.ActiveCustomer.PoolCount

                ThirdTextBox2.Text = ""
                FourthTextBox.Text = ""
                FifthTextBox.Text = ""
                LoadPoolDetails(1)
                TwentyFourthLabel.Text = SecondNumericUpDown2.Value & " / " & PoolSettings.ActiveCustomer.PoolCount

            ElseIf SecondNumericUpDown2.Value = PoolSettings.ActiveCustomer.PoolCount And PoolSettings.ActiveCustomer.PoolCount > 1 Then

                ' Deleting the last of several pools needs no shifting; shrinking the array drops
                ' the final slot.
                PoolSettings.ActiveCustomer.PoolCount = PoolSettings.ActiveCustomer.PoolCount - 1

                ReDim Preserve PoolSettings.CustomerProfiles(PoolSettings.ActiveCustomer.PoolCount)

                SecondNumericUpDown2.Value = 1
                SecondNumericUpDown2.Maximum = PoolSettings.ActiveCustomer.PoolCount

                If PoolSettings.IsExporting Then PoolChemistryForm.nudPoolDescription.Maximum = PoolSettings.ActiveCustomer.PoolCount

                ThirdTextBox2.Text = ""
                FourthTextBox.Text = ""
                FifthTextBox.Text = ""
                LoadPoolDetails(1)
                TwentyFourthLabel.Text = SecondNumericUpDown2.Value & " / " & PoolSettings.ActiveCustomer.PoolCount

            ElseIf SecondNumericUpDown2.Value = 1 Then

                ' Reached only when pool 1 is shown and the count is at most 1. ReDim without
                ' Preserve discards every profile and leaves one fresh, empty pool.
                PoolSettings.ActiveCustomer.PoolCount = 1

                ReDim PoolSettings.CustomerProfiles(PoolSettings.ActiveCustomer.PoolCount)

                SecondNumericUpDown2.Value = 1
                SecondNumericUpDown2.Maximum = PoolSettings.ActiveCustomer.PoolCount

                If PoolSettings.IsExporting Then PoolChemistryForm.nudPoolDescription.Maximum = PoolSettings.ActiveCustomer.PoolCount

                ThirdTextBox2.Text = ""
                FourthTextBox.Text = ""
                FifthTextBox.Text = ""
                LoadPoolDetails(1)

                ReDim PoolSettings.CustomerProfiles(1)

                PoolSettings.ActiveCustomer.PoolCount = 1

                ' The date goes through ValueTextBox and is parsed back with CDate, so the stored
                ' Created date matches the text shown.
                ValueTextBox.Text = Date.Now.Date
                PoolSettings.CustomerProfiles(1).Created = CDate(ValueTextBox.Text)

                NoteTextBox.Text = "1"
                PoolSettings.CustomerProfiles(1).Number = 1

                TwentyFourthLabel.Text = SecondNumericUpDown2.Value & " / " & PoolSettings.ActiveCustomer.PoolCount

            End If

        End If

    End Sub

    ''' <summary>
    ''' Adds an empty pool after the last one, once the shown pool has a description and a volume,
    ''' with the next free pool number and today's date, and moves the spinner onto it.
    ''' </summary>
    Private Sub AddPoolButton_Click(sender As Object, e As EventArgs) Handles NextButton.Click

        If FourthTextBox.Focused = True Or FifthTextBox.Focused Then FirstComboBox.Focus()
        If Not ValidatePoolEntry() Then Exit Sub

        ' The new profile is appended at index PoolCount after the array grows by one, so the
        ' earlier profiles keep their indexes.
        PoolSettings.ActiveCustomer.PoolCount = PoolSettings.ActiveCustomer.PoolCount + 1
        ReDim Preserve PoolSettings.CustomerProfiles(PoolSettings.ActiveCustomer.PoolCount)
        PoolSettings.CustomerProfiles(PoolSettings.ActiveCustomer.PoolCount).Number = CInt(GetNextProfileNumber())
        PoolSettings.CustomerProfiles(PoolSettings.ActiveCustomer.PoolCount).Created = DateTime.Now.Date

        ' Maximum is raised before Value is set, because the new index would otherwise be out of
        ' range. Setting Value fires ValueChanged, which saves the current note and loads the new
        ' pool.
        SecondNumericUpDown2.Maximum = PoolSettings.ActiveCustomer.PoolCount
        If PoolSettings.IsExporting Then PoolChemistryForm.nudPoolDescription.Maximum = PoolSettings.ActiveCustomer.PoolCount
        SecondNumericUpDown2.Value = PoolSettings.ActiveCustomer.PoolCount

    End Sub

    ''' <summary>
    ''' Key events are swallowed here and in the three handlers below, so NoteTextBox and
    ''' ValueTextBox can only be filled by code, as the delete handler does.
    ''' </summary>
    Private Sub NoteTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles NoteTextBox.KeyDown
        e.Handled = True
    End Sub

    Private Sub NoteTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles NoteTextBox.KeyPress
        e.Handled = True
    End Sub

    Private Sub ValueTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles ValueTextBox.KeyDown
        e.Handled = True
    End Sub

    Private Sub ValueTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ValueTextBox.KeyPress
        e.Handled = True
    End Sub

    Private Sub ResultsButton_Click(sender As Object, e As EventArgs) Handles SaveButton.Click

        ' With no customer loaded, open windows are closed and a warning is shown instead of the
        ' table.
        If PoolSettings.ActiveCustomer.CustomerId < 1 Then

            Utilities.CloseOpenForms()
            MessageBox.Show(Utilities.GetLocalizedString("M113"), Utilities.GetLocalizedString("M101"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            Exit Sub

        End If

        ' Centres the table on this window, offset by MainForm3's position. Example:
        ' MainForm3.Left 0, Left 100, Width 1000 and a table 400 wide give 100 + 500 - 200 = 400.
        ' The extra 87 moves it down.
        My.Forms.AnalysesTableForm.Left = CInt(MainForm3.Left + Me.Left + Me.Width / 2 - My.Forms.AnalysesTableForm.Width / 2)
        My.Forms.AnalysesTableForm.Top = CInt(MainForm3.Top + Me.Top + 87 + Me.Height / 2 - My.Forms.AnalysesTableForm.Height / 2)

        My.Forms.AnalysesTableForm.TopMost = True
        My.Forms.AnalysesTableForm.Show()

        PopulateResultsGrid()

    End Sub

    Private Sub DescriptionButton_Click(sender As Object, e As EventArgs) Handles PreviousButton.Click

        ' If the note window is already showing, nothing is repositioned or reloaded.
        If PoolMemoForm.Visible Then Exit Sub

        If PoolSettings.ActiveCustomer.CustomerId < 1 Then

            Utilities.CloseOpenForms()
            MessageBox.Show(Utilities.GetLocalizedString("M114"), Utilities.GetLocalizedString("M101"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            Exit Sub

        End If

        ' The note window only opens for a pool that has a Number, a non-empty Name and a positive
        ' Balance.
        If PoolSettings.ActiveCustomer.CustomerId > 0 And PoolSettings.CustomerProfiles(SecondNumericUpDown2.Value).Number > 0 _
            And Not PoolSettings.CustomerProfiles(SecondNumericUpDown2.Value).Name = "" And PoolSettings.CustomerProfiles(SecondNumericUpDown2.Value).Balance > 0 Then

            PoolMemoForm.TopMost = True

            PoolMemoForm.Text = Utilities.GetLocalizedString( _
                "T0648", _
                "|1", PoolSettings.ActiveCustomer.CustomerId, _
                "|2", PoolSettings.CustomerProfiles(SecondNumericUpDown2.Value).Number)

            ' The fixed offsets are scaled by ZoomFactor and ScaleFactor so the window lands at
            ' the same relative spot at other display scales.
            PoolMemoForm.Left = MainForm3.Left + Me.Left + 390 * PoolSettings.ZoomFactor
            PoolMemoForm.Top = MainForm3.Top + Me.Top + 470 * PoolSettings.ScaleFactor

            PoolMemoForm.Show()

            PoolMemoForm.PoolMemoText.MaxLength = 5000
            ' Select(0, 0) puts the caret at the start without selecting any text.
            PoolMemoForm.PoolMemoText.Select(0, 0)

        End If

    End Sub

    Private Sub MainForm_LostFocus(sender As Object, e As EventArgs) Handles Me.LostFocus
    End Sub

    Private Sub MainForm_MdiChildActivate(sender As Object, e As EventArgs) Handles Me.MdiChildActivate
    End Sub

    Private Sub LogoPictureBox_Click(sender As Object, e As EventArgs) Handles LogoPictureBox.Click

        ' With at least one salt chlorinator counted, the logo gives way to the page picker; with
        ' none, TitleLabel is shown at a fixed size and position instead.
        If PoolSettings.CurrentCounters.SaltChlorinatorCount >= 1 Then
            LogoPictureBox.Visible = False
            PageLabel.Visible = True
            PageComboBox.Visible = True
        ElseIf PoolSettings.CurrentCounters.SaltChlorinatorCount = 0 Then
            PageLabel.Visible = False
            PageComboBox.Visible = False
            Dim pt As New Point(686, 529)
            TitleLabel.Width = 296
            TitleLabel.Height = 32
            TitleLabel.Location = pt
            LogoPictureBox.Visible = False
            TitleLabel.Visible = True
        End If

    End Sub

    Private Sub RefreshTimer_Tick(sender As Object, e As EventArgs) Handles RefreshTimer.Tick

        ' The timer turns itself off first, so this sizing runs once per enable.
        RefreshTimer.Enabled = False

        Dim y_Taskbar As Integer = Utilities.GetCaptionHeight()

        Dim x_MoreSize As Integer                'As horizontal stretching
        Dim y_MoreSize As Integer                'Vertical stretch

        ' Half the width difference is one side border. Example: Width 1016 and client width 1000
        ' give 8, so x_AsMore is 16. The Integer assignment rounds the division result.
        x_MoreSize = (Me.Width - ClientSize.Width) / 2

        ' Example: Height 709, client height 670 and a caption of 23 give (709 - 670 - 23) / 2 =
        ' 8, so y_AsMore is 23 + 16 = 39.
        y_MoreSize = (Me.Height - ClientSize.Height - y_Taskbar) / 2

        Dim y_AsMore As Integer                  'After the vertical stretch
        Dim x_AsMore As Integer                  'After horizontal stretch

        y_AsMore = y_Taskbar + 2 * y_MoreSize

        x_AsMore = 2 * x_MoreSize

        ' Without IsDirty the window is set to a 1000 x 670 base plus borders; with the example
        ' above that gives 1010 x 684. With IsDirty the current size grows by the same amounts.
        If PoolSettings.IsDirty = False Then
            Me.Size = New Size(1000 + x_AsMore - 6, 670 + y_AsMore - 25)
        Else
            Me.Size = New Size(Me.Width + x_AsMore - 6, Me.Height + y_AsMore - 25)
        End If

        Utilities.CenterFormOnParent(Me)

    End Sub

    Private Sub NumberTextBox_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles FirstInputBox.KeyPress

        ' Only character codes 48 to 57, the digits 0 to 9, get through; every other key is
        ' blocked, including Backspace.
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            e.Handled = True
            Exit Sub
        End If

    End Sub

    Private Sub MainForm_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged

        If Me.Visible Then
            ' When the window becomes visible and the customer has a positive AccountNumber,
            ' SelectionComboBox shows that customer's State2.
            If PoolSettings.ActiveCustomer.AccountNumber > 0 Then
                SelectionComboBox.Text = PoolSettings.ActiveCustomer.State2
            End If
        End If

    End Sub

End Class
