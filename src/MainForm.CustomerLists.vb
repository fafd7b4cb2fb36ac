Partial Public Class MainForm

    Inherits System.Windows.Forms.Form

#Region " Parts "

    ''' <summary>
    ''' True from the moment the volume or rate box gains focus in NormalizeAmountInput until
    ''' ApplyAmountToGroups or ApplyRateToGroups finishes on LostFocus, so it marks an edit in
    ''' progress.
    ''' </summary>
    Public AmountEditing As Boolean

    ''' <summary>
    ''' Counts RefreshTimer2 ticks since the reset notice was shown; OnHideTimerTick sets it back to
    ''' 0 when it reaches 6, so the next notice starts a fresh count.
    ''' </summary>
    Public TickCount As Integer

#End Region

#Region " Start Tab "

    ''' <summary>
    ''' Works only for a customer with a positive AccountNumber, because that number is the record
    ''' position written in file 7; without one it closes open forms and shows the M100 warning. On
    ''' Yes, the customer's profiles, its test results and the customer itself are flagged and
    ''' counted as deleted in the shared counters, and the linked text files are removed. The form
    ''' is then reset and the notice is shown.
    ''' </summary>
    Private Sub ConfirmAndResetRecords(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SecondToolButton.Click

        Dim result As DialogResult
        Dim i As Integer

        Dim profile As CustomerProfile
        Dim testResult As TestResults
        Dim lotFile As String
        Dim pmFile As String
        Dim ex As Exception

        If ActiveCustomer.AccountNumber > 0 Then
            Call CloseOpenForms()
            ' Button2 (No) is the default, so pressing Enter dismisses the question without
            ' touching any record.
            result = MessageBox.Show(GetLocalizedString("M098"), GetLocalizedString("M099"), MessageBoxButtons.YesNo, _
                                            MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If result = Windows.Forms.DialogResult.Yes Then

                'close PM for this start
                For i = 1 To CurrentCounters.ProfileCount
                    ' Reads random-access record i of file number 8; records run from 1 to
                    ' ProfileCount, and only those whose Id equals the active CustomerId are
                    ' changed.
                    FileGet(8, profile, i)
                    If profile.Id = ActiveCustomer.CustomerId Then

                        ' Kill raises an error when the file is absent or cannot be deleted; the
                        ' empty Catch lets the record update below run regardless.
                        Try
                            'delete synch file of PM
                            pmFile = "PM" & BuildCustomerPoolCode(ActiveCustomer.CustomerId, profile.Number) & ".txt"
                            ' The name is "PM", then BuildCustomerPoolCode of the customer and
                            ' profile number, then ".txt", in the folder StartupPath &
                            ' ResourceName31.
                            Kill(Application.StartupPath & ResourceName31 & "\" & pmFile)
                        Catch ex
                        End Try

                        profile.IsActive = True ' Close PMEngs

                        ' The counters record (record 1 of file 1) is rewritten on each match,
                        ' before the changed profile is written back to its own position i.
                        CurrentCounters.DeletedProfileCount += 1
                        FilePut(1, CurrentCounters, 1)
                        FilePut(8, profile, i)

                    End If
                Next i

                'close CM for this start
                For i = 1 To CurrentCounters.SeriesCount
                    FileGet(3, testResult, i)
                    ' The customer number is taken out of Sample by ExtractCustomerNumber and
                    ' compared with CustomerId to decide which test results belong to this
                    ' customer.
                    If ExtractCustomerNumber(testResult.Sample) = ActiveCustomer.CustomerId Then
                        testResult.IsValid = True ' Close CMEngs
                        CurrentCounters.DeletedSeriesCount += 1
                        FilePut(1, CurrentCounters, 1)
                        FilePut(3, testResult, i)
                    End If
                Next i

                'close LoT
                lotFile = "CM" & ActiveCustomer.CustomerId & ".txt"
                Try
                    ' Unlike the PM files, the CM file name uses the bare CustomerId; a missing
                    ' file is ignored, as above.
                    Kill(Application.StartupPath & ResourceName31 & "\" & lotFile)
                Catch
                End Try

                ActiveCustomer.IsActive = True ' close it
                CurrentCounters.DeletedCustomerCount += 1
                FilePut(1, CurrentCounters, 1)
                ' The customer record goes back to position AccountNumber in file 7, not to
                ' CustomerId, which is why AccountNumber must be positive.
                FilePut(7, ActiveCustomer, ActiveCustomer.AccountNumber)

                'Reset IDLE_Timer
                Call ResetForm()

                'to refresch if nedded!
                If CurrentOptions.ShowBorders Then FirstInputBox.Text = GetNextCustomerId()


                'show informations
                TwentySecondLabel2.Text = SpaceText & GetLocalizedString("T0646") & SpaceText
                ' The notice stays on screen until RefreshTimer2 has ticked six times, when
                ' OnHideTimerTick hides it again.
                TwentySecondLabel2.Visible = True

                'Reload all Tabs
                If IsChanged Then App.Forms.AcidDemandForm.ApplyLocalizedText()
                ' Each flag selects one other form to refresh; any number of them may be set, and
                ' the refreshes run in this order.
                If IsSelected Then App.Forms.ChlorineDosageForm.UpdateSummaryLabels()
                If IsHidden Then App.Forms.SaltChlorinationForm.DisplayData()
                If IsReadOnly Then
                    App.Forms.MainForm4.ClearResult()
                    App.Forms.MainForm4.RefreshSummary()
                End If

                If IsExporting Then
                    'customer details
                    App.Forms.PoolChemistryForm.HideParameterGroups()
                    ' Builds three lines joined by vbCr: Street2; Mobile and Phone2; Website and
                    ' Company2.
                    App.Forms.PoolChemistryForm.lblCustomer.Text = ActiveCustomer.Street2 & vbCr & ActiveCustomer.Mobile & " " _
                                               & ActiveCustomer.Phone2 & vbCr & ActiveCustomer.Website & " " & ActiveCustomer.Company2

                    'Change Jobs/Start Tab
                    App.Forms.PoolChemistryForm.LoadPoolRecords()

                    'seclect Start
                    App.Forms.PoolChemistryForm.GenerateInterpretation()

                    'show affected volume
                    LoadPoolDetails(Convert.ToInt32(SecondNumericUpDown2.Value))

                    'Enable Buttons
                    App.Forms.PoolChemistryForm.EnableButtons()
                End If

                ' install timer to Close Information
                RefreshTimer2.Enabled = True

            End If
        Else
            Call CloseOpenForms()
            MessageBox.Show(GetLocalizedString("M100"), GetLocalizedString("M101"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Hides the reset notice on the sixth tick of RefreshTimer2, so it shows for six timer
    ''' intervals; the counter is zeroed and the timer stopped together, so a later reset counts
    ''' from zero again.
    ''' </summary>
    Private Sub OnHideTimerTick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshTimer2.Tick

        TickCount += 1
        If TickCount = 6 Then
            TwentySecondLabel2.Visible = False
            TickCount = 0
            RefreshTimer2.Enabled = False
        End If

    End Sub

#End Region

#Region " Production Volumes Tab "

#Region " GHΔ "

    ''' <summary>
    ''' Focus never stays on the spinner: it moves to the name box, and the spinner is then stepped
    ''' from the keyboard by the Up/Down handling of its text boxes.
    ''' </summary>
    Private Sub FocusNameBox(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FirstNumericUpDown.GotFocus
        SixteenthTextBox.Focus()
    End Sub

    ''' <summary>
    ''' The spinner value is a 1-based index shared by the parallel arrays Addresses and Phones.
    ''' Filling the boxes raises their TextChanged handlers, which write the same strings back into
    ''' the same slots before UpdateHighlightColors runs.
    ''' </summary>
    Private Sub LoadFirstGroupEntry(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FirstNumericUpDown.ValueChanged

        SixteenthTextBox.Text = ActiveCustomer.Addresses(Convert.ToInt32(FirstNumericUpDown.Value))
        SixthTextBox.Text = ActiveCustomer.Phones(Convert.ToInt32(FirstNumericUpDown.Value))
        FourthLabel.Text = FirstNumericUpDown.Value

        Call UpdateHighlightColors()
    End Sub

    Private Sub FirstGroupKeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SixteenthTextBox.KeyDown
        ' Down lowers and Up raises the index; the lower stop is 1 rather than the spinner's
        ' Minimum, so at 1 a Down press does nothing, and at Maximum an Up press does nothing.
        If (e.KeyCode = Keys.Down) AndAlso (FirstNumericUpDown.Value > 1) Then
            FirstNumericUpDown.Value -= 1
        End If
        If (e.KeyCode = Keys.Up) AndAlso (FirstNumericUpDown.Value < FirstNumericUpDown.Maximum) Then
            FirstNumericUpDown.Value += 1
        End If
    End Sub

    ''' <summary>
    ''' Colours are recomputed when a box is left as well as on each index change.
    ''' </summary>
    Private Sub OnFirstGroupChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SixteenthTextBox.LostFocus
        Call UpdateHighlightColors()
    End Sub

    ''' <summary>
    ''' Every keystroke is written into Addresses at the current index, so the array always matches
    ''' the box and this page needs no separate save step.
    ''' </summary>
    Private Sub SaveFirstGroupName(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SixteenthTextBox.TextChanged

        ActiveCustomer.Addresses(Convert.ToInt32(FirstNumericUpDown.Value)) = SixteenthTextBox.Text

    End Sub

    Private Sub SecondGroupKeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SeventeenthTextBox.KeyDown
        If (e.KeyCode = Keys.Down) AndAlso (SecondNumericUpDown.Value > 1) Then
            SecondNumericUpDown.Value -= 1
        End If
        If (e.KeyCode = Keys.Up) AndAlso (SecondNumericUpDown.Value < SecondNumericUpDown.Maximum) Then
            SecondNumericUpDown.Value += 1
        End If
    End Sub

    Private Sub OnSecondGroupChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SeventeenthTextBox.LostFocus

        Call UpdateHighlightColors()

    End Sub

    Private Sub SaveSecondGroupName(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SeventeenthTextBox.TextChanged

        ' Same pattern as the first group, over Pools, with Services kept in SeventhTextBox.
        ActiveCustomer.Pools(Convert.ToInt32(SecondNumericUpDown.Value)) = SeventeenthTextBox.Text

    End Sub

    Private Sub FocusSecondGroupBox(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SecondNumericUpDown.GotFocus

        SeventeenthTextBox.Focus()

    End Sub

    Private Sub LoadSecondGroupEntry(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SecondNumericUpDown.ValueChanged

        ' Pools and Services share the index from SecondNumericUpDown; this spinner is distinct
        ' from SecondNumericUpDown2, which indexes CustomerProfiles for volume and rate.
        SeventeenthTextBox.Text = ActiveCustomer.Pools(Convert.ToInt32(SecondNumericUpDown.Value))
        SeventhTextBox.Text = ActiveCustomer.Services(Convert.ToInt32(SecondNumericUpDown.Value))
        FifthLabel2.Text = SecondNumericUpDown.Value

        Call UpdateHighlightColors()

    End Sub

    ''' <summary>
    ''' SecondInputBox accepts no typing: both the KeyDown and the KeyPress of every key are marked
    ''' handled.
    ''' </summary>
    Private Sub SuppressKeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SecondInputBox.KeyDown
        e.Handled = True
    End Sub

    Private Sub SuppressKeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles SecondInputBox.KeyPress
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Puts the box back into plain editing form when it gains focus. With Volume_Main = 2, values
    ''' below 25 keep two decimals and larger ones become whole numbers; otherwise every value
    ''' becomes a whole number. Example with '.' for decimals and ',' for grouping: "12.5" becomes
    ''' "12.50", and "1,250", as left by the "#,##0" format, becomes "1250". Text that fails to
    ''' convert is left as it is.
    ''' </summary>
    Private Sub NormalizeAmountInput(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FourthTextBox.GotFocus, FifthTextBox.GotFocus

        AmountEditing = True
        Dim box As TextBox = CType(sender, TextBox)

        If SecondaryProfile.MainParameters.Volume_Main = 2 Then
            If box.Text <> "" Then
                Try
                    If CDec(box.Text) < 25 Then
                        box.Text = Format(CDbl(box.Text), "0.00")
                    Else
                        ' CInt rounds to the nearest whole number with halves going to the even
                        ' neighbour, so "25.5" shows "26" and "26.5" also shows "26".
                        box.Text = CInt(box.Text)
                    End If
                Catch
                End Try
            End If

        Else
            If box.Text <> "" Then
                Try
                    box.Text = CInt(box.Text)
                Catch
                End Try
            End If
        End If

    End Sub

    ''' <summary>
    ''' Filters each typed character of the volume and rate boxes. Codes 48 to 57 are the digits and
    ''' 8 is Backspace; with Volume_Main = 2 the characters ReportTitle and ReportFooter are also
    ''' let through. A key that passes is then tried on the box text with the character appended at
    ''' the end, and it is rejected if that conversion throws.
    ''' </summary>
    Private Sub ValidateAmountKeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles FourthTextBox.KeyPress, FifthTextBox.KeyPress

        'all volumes with two decimal separators
        If SecondaryProfile.MainParameters.Volume_Main = 2 Then
            If ((Asc(e.KeyChar) < 48) Or (Asc(e.KeyChar) > 57)) And Not (Asc(e.KeyChar) = 8) Then
                If Not (e.KeyChar = ReportTitle) And Not (e.KeyChar = ReportFooter) Then
                    e.Handled = True
                    Exit Sub
                End If
            End If

            'all integervolumes
        Else
            If ((Asc(e.KeyChar) < 48) Or (Asc(e.KeyChar) > 57)) And Not (Asc(e.KeyChar) = 8) Then
                e.Handled = True
                Exit Sub
            End If
        End If

        Try
            If (Asc(e.KeyChar) <> 8) Then
                Dim DoubleValue As Double
                ' The converted value is not used; only whether ReplaceConfiguredSeparator and the
                ' conversion to Double throw decides whether the key is kept.
                DoubleValue = ReplaceConfiguredSeparator(CType(sender, TextBox).Text & e.KeyChar)
            End If
        Catch
            e.Handled = True
        End Try

    End Sub

    ''' <summary>
    ''' When the volume box loses focus, its text is normalised, range-checked, mirrored on a
    ''' slider, reformatted and stored as the pool's Balance. With Volume_Main = 2 every comparison
    ''' uses hundredths: "12.5" becomes 1250 for the ranges, the slider and
    ''' LowerPercentLimit/TotalCap, while the box and Balance keep 12.5.
    ''' </summary>
    Private Sub ApplyAmountToGroups(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FourthTextBox.LostFocus

        If SecondaryProfile.MainParameters.Volume_Main = 2 Then
            If FourthTextBox.Text <> "" Then
                ' Turns every ReportFooter into ReportTitle (binary compare, from position 1, no
                ' count limit), so the conversions below see only one form of that character.
                FourthTextBox.Text = Replace(FourthTextBox.Text, ReportFooter, ReportTitle, 1, -1, CompareMethod.Binary)

                ' The upper range runs from Maximums(1), excluded, to Maximums(2), included; the
                ' lower range runs from Minimums(1) to Minimums(2), both included. The upper range
                ' is tested first, and a value in neither range leaves the radio buttons and
                ' sliders as they were.
                If (CSng(FourthTextBox.Text) * 100 > Maximums(1)) And (CSng(FourthTextBox.Text) * 100 <= Maximums(2)) Then
                    SecondRadioButton.Checked = True
                    PageScrollBar.Value = CInt(CSng(FourthTextBox.Text) * 100)
                ElseIf (CSng(FourthTextBox.Text) * 100 <= Minimums(2)) And (CSng(FourthTextBox.Text) * 100 >= Minimums(1)) Then
                    FirstRadioButton.Checked = True
                    ValueScrollBar2.Value = CInt(CSng(FourthTextBox.Text) * 100)
                End If

                ' Outside LowerPercentLimit..TotalCap the box is emptied, which stores a Balance
                ' of 0 below. Inside, 12.5 shows "12.50" and 1250 shows "1,250" with grouping.
                If (CSng(FourthTextBox.Text) * 100) >= LowerPercentLimit And (CSng(FourthTextBox.Text) * 100) <= TotalCap Then
                    If CSng(FourthTextBox.Text) < 25 Then
                        FourthTextBox.Text = Format(CSng(FourthTextBox.Text), "#,##0.00")
                    Else
                        FourthTextBox.Text = Format(CSng(FourthTextBox.Text), "#,##0")
                    End If
                Else
                    FourthTextBox.Text = ""
                End If
            End If
        Else
            If FourthTextBox.Text <> "" Then
                FourthTextBox.Text = Replace(FourthTextBox.Text, ReportFooter, ReportTitle, 1, -1, CompareMethod.Binary)

                ' In whole-number mode the same range and limit tests use the raw number without
                ' scaling.
                If (CLng(FourthTextBox.Text) > Maximums(1)) And (CLng(FourthTextBox.Text) <= Maximums(2)) Then
                    SecondRadioButton.Checked = True
                    PageScrollBar.Value = CInt(FourthTextBox.Text)
                ElseIf ((CLng(FourthTextBox.Text) <= Minimums(2)) And (CLng(FourthTextBox.Text) >= Minimums(1))) Then
                    FirstRadioButton.Checked = True
                    ValueScrollBar2.Value = CInt(FourthTextBox.Text)
                End If

                If (CSng(FourthTextBox.Text) >= LowerPercentLimit) And (CSng(FourthTextBox.Text) <= TotalCap) Then
                    FourthTextBox.Text = Format(CSng(FourthTextBox.Text), "#,##0")
                Else
                    FourthTextBox.Text = ""
                End If
            End If
        End If

        ' The volume shown is the pool's volume; an emptied box stores 0.
        CustomerProfiles(SecondNumericUpDown2.Value).Balance = If(FourthTextBox.Text = "", 0, CDec(FourthTextBox.Text))

        ' Clears the flag set in NormalizeAmountInput; this also runs when the box was left empty.
        AmountEditing = False

    End Sub

    ''' <summary>
    ''' The filter-capacity twin of ApplyAmountToGroups: the rate is checked against the rate
    ''' ranges, RateStep and RateCap (in hundredths for Volume_Main = 2), moves its slider and is
    ''' stored as the pool's Rate.
    ''' </summary>
    Private Sub ApplyRateToGroups(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FifthTextBox.LostFocus

        ' Example with Volume_Main = 2: "7.5" gives a rate of 750 and shows "7.50", while "30"
        ' gives 3000 and shows "30". The high rate range checks FirstOptionButton and moves
        ' DetailScrollBar; the low range checks SecondOptionButton and moves ValueScrollBar.
        Dim scale As Single = If(SecondaryProfile.MainParameters.Volume_Main = 2, 100, 1)
        If FifthTextBox.Text <> "" Then
            FifthTextBox.Text = Replace(FifthTextBox.Text, ReportFooter, ReportTitle, 1, -1, CompareMethod.Binary)
            Dim rate As Single = CSng(FifthTextBox.Text) * scale
            If (rate > RateMaximums(1)) And (rate <= RateMaximums(2)) Then
                FirstOptionButton.Checked = True
                DetailScrollBar.Value = CInt(rate)
            ElseIf (rate <= RateMinimums(2)) And (rate >= RateMinimums(1)) Then
                SecondOptionButton.Checked = True
                ValueScrollBar.Value = CInt(rate)
            End If
            If rate >= RateStep And rate <= RateCap Then
                FifthTextBox.Text = Format(rate / scale, If(scale = 100 And rate < 2500, "#,##0.00", "#,##0"))
            Else
                FifthTextBox.Text = ""
            End If
        End If
        ' An empty box stores a Rate of 0, as the volume box does for Balance.
        CustomerProfiles(SecondNumericUpDown2.Value).Rate = If(FifthTextBox.Text = "", 0, CDec(FifthTextBox.Text))
        AmountEditing = False

    End Sub

    ''' <summary>
    ''' The sliders write their value into the volume or filter-capacity box, scaled and formatted
    ''' as the boxes show it, and store it in the pool.
    ''' </summary>
    Private Sub VolumeSlider_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles ValueScrollBar2.Scroll, PageScrollBar.Scroll
        Dim scale As Single = If(SecondaryProfile.MainParameters.Volume_Main = 2, 100, 1)
        ' In hundredths mode NewValue 1250 shows "12.50" and 3000 shows "30"; the 2500 cut-off
        ' matches the 25 used for typed values.
        FourthTextBox.Text = Format(e.NewValue / scale, If(scale = 100 And e.NewValue < 2500, "#,##0.00", "#,##0"))
        ' No LowerPercentLimit/TotalCap check is made here; the scroll bar's own Minimum and
        ' Maximum bound NewValue.
        CustomerProfiles(SecondNumericUpDown2.Value).Balance = CDec(e.NewValue / scale)
    End Sub

    Private Sub RateSlider_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles ValueScrollBar.Scroll, DetailScrollBar.Scroll
        Dim scale As Single = If(SecondaryProfile.MainParameters.Volume_Main = 2, 100, 1)
        FifthTextBox.Text = Format(e.NewValue / scale, If(scale = 100 And e.NewValue < 2500, "#,##0.00", "#,##0"))
        ' Stored as Rate in displayed units; RateStep and RateCap are not checked on this path.
        CustomerProfiles(SecondNumericUpDown2.Value).Rate = CDec(e.NewValue / scale)
    End Sub

    ''' <summary>
    ''' Each pair of range radios shows the slider of its range and hides the other.
    ''' </summary>
    Private Sub VolumeRange_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FirstRadioButton.CheckedChanged
        ' Only FirstRadioButton's event is handled; when the two radios share a container,
        ' checking SecondRadioButton clears FirstRadioButton, which raises this event and swaps
        ' the sliders.
        ValueScrollBar2.Visible = FirstRadioButton.Checked
        PageScrollBar.Visible = Not FirstRadioButton.Checked
    End Sub

    Private Sub RateRange_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SecondOptionButton.CheckedChanged
        ' The rate pair works the same way: a checked SecondOptionButton shows ValueScrollBar, and
        ' an unchecked one shows DetailScrollBar.
        ValueScrollBar.Visible = SecondOptionButton.Checked
        DetailScrollBar.Visible = Not SecondOptionButton.Checked
    End Sub

#End Region

#Region " GSIΔ "

    ''' <summary>
    ''' Steps ThirdNumericUpDown between 1 and its Maximum; that index selects the slots in Contacts
    ''' and Invoices.
    ''' </summary>
    Private Sub ThirdGroupKeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles EighteenthTextBox.KeyDown
        If (e.KeyCode = Keys.Down) AndAlso (ThirdNumericUpDown.Value > 1) Then
            ThirdNumericUpDown.Value -= 1
        End If
        If (e.KeyCode = Keys.Up) AndAlso (ThirdNumericUpDown.Value < ThirdNumericUpDown.Maximum) Then
            ThirdNumericUpDown.Value += 1
        End If
    End Sub

    Private Sub OnThirdGroupChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EighteenthTextBox.LostFocus

        Call UpdateHighlightColors()

    End Sub

    Private Sub SaveThirdGroupName(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EighteenthTextBox.TextChanged

        ' Each keystroke goes straight into Contacts at the current index.
        ActiveCustomer.Contacts(Convert.ToInt32(ThirdNumericUpDown.Value)) = EighteenthTextBox.Text

    End Sub

    Private Sub FocusThirdGroupBox(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ThirdNumericUpDown.GotFocus

        EighteenthTextBox.Focus()

    End Sub

    Private Sub LoadThirdGroupEntry(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ThirdNumericUpDown.ValueChanged

        ' Filling both boxes fires their TextChanged handlers, which write the same values back
        ' into Contacts and Invoices.
        EighteenthTextBox.Text = ActiveCustomer.Contacts(Convert.ToInt32(ThirdNumericUpDown.Value))
        FourteenthTextBox.Text = ActiveCustomer.Invoices(Convert.ToInt32(ThirdNumericUpDown.Value))
        SixthLabel2.Text = ThirdNumericUpDown.Value

        Call UpdateHighlightColors()

    End Sub

#End Region

#Region " nGHΔ "

    ''' <summary>
    ''' Same pattern over Payments and Receipts, indexed by FourthNumericUpDown.
    ''' </summary>
    Private Sub FourthGroupKeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles NineteenthTextBox.KeyDown
        If (e.KeyCode = Keys.Down) AndAlso (FourthNumericUpDown.Value > 1) Then
            FourthNumericUpDown.Value -= 1
        End If
        If (e.KeyCode = Keys.Up) AndAlso (FourthNumericUpDown.Value < FourthNumericUpDown.Maximum) Then
            FourthNumericUpDown.Value += 1
        End If
    End Sub

    Private Sub OnFourthGroupChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NineteenthTextBox.LostFocus

        Call UpdateHighlightColors()

    End Sub

    Private Sub SaveFourthGroupName(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NineteenthTextBox.TextChanged

        ActiveCustomer.Payments(Convert.ToInt32(FourthNumericUpDown.Value)) = NineteenthTextBox.Text

    End Sub

    Private Sub FocusFourthGroupBox(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FourthNumericUpDown.GotFocus


        NineteenthTextBox.Focus()

    End Sub

    Private Sub LoadFourthGroupEntry(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FourthNumericUpDown.ValueChanged

        ' As in the other groups, loading the boxes writes the same values back through
        ' SaveFourthGroupName and SaveFourthGroupCode.
        NineteenthTextBox.Text = ActiveCustomer.Payments(Convert.ToInt32(FourthNumericUpDown.Value))
        FifteenthTextBox.Text = ActiveCustomer.Receipts(Convert.ToInt32(FourthNumericUpDown.Value))
        SeventhLabel2.Text = FourthNumericUpDown.Value

        Call UpdateHighlightColors()

    End Sub

#End Region

#End Region

#Region " Change Comment Tab "

#Region " GH "

    ''' <summary>
    ''' Opens the memo window for the active customer unless it is already visible. A CustomerId
    ''' below 1 gives the M102 warning instead; the two conditions cover every integer, so exactly
    ''' one branch runs.
    ''' </summary>
    Private Sub ShowNoteEditor(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FourthToolButton.Click

        'only if not loadet
        If App.Forms.MemoForm.Visible Then Exit Sub

        If ActiveCustomer.CustomerId < 1 Then
            Call CloseOpenForms()
            MessageBox.Show(GetLocalizedString("M102"), GetLocalizedString("M101"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        ElseIf ActiveCustomer.CustomerId > 0 Then

            App.Forms.MemoForm.TopMost = True

            'info
            App.Forms.MemoForm.Text = GetLocalizedString("T0647", "|1", ActiveCustomer.CustomerId)

            ' place there window
            App.Forms.MemoForm.Left = App.Forms.MainForm3.Left + Me.Left + 505 * ZoomFactor
            ' Left is scaled by ZoomFactor and Top by ScaleFactor: the window sits 505 across and
            ' 190 down from the sum of MainForm3's and this form's positions.
            App.Forms.MemoForm.Top = App.Forms.MainForm3.Top + Me.Top + 190 * ScaleFactor

            'show information window
            App.Forms.MemoForm.Show()

            ' The 10000-character limit is set after Show; Select(0, 0) puts the caret at the
            ' start with nothing selected.
            App.Forms.MemoForm.MemoText.MaxLength = 10000
            App.Forms.MemoForm.MemoText.Select(0, 0)

        End If

    End Sub

#End Region

#Region " GSI "

    ''' <summary>
    ''' FirstTextBox and SecondTextBox both step FirstNumericUpDown2, which indexes Tags and Emails.
    ''' </summary>
    Private Sub FifthGroupKeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles FirstTextBox.KeyDown
        If (e.KeyCode = Keys.Down) AndAlso (FirstNumericUpDown2.Value > 1) Then
            FirstNumericUpDown2.Value -= 1
        End If
        If (e.KeyCode = Keys.Up) AndAlso (FirstNumericUpDown2.Value < FirstNumericUpDown2.Maximum) Then
            FirstNumericUpDown2.Value += 1
        End If
    End Sub

    Private Sub OnFifthGroupChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FirstTextBox.LostFocus

        Call UpdateHighlightColors()

    End Sub

    Private Sub SaveFifthGroupNote(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FirstTextBox.TextChanged

        ' Tags at the current index follows each keystroke.
        ActiveCustomer.Tags(Convert.ToInt32(FirstNumericUpDown2.Value)) = FirstTextBox.Text

    End Sub

#End Region

#Region " nGH "

    ''' <summary>
    ''' Uses the same keys as FifthGroupKeyDown, for SecondTextBox.
    ''' </summary>
    Private Sub FifthGroupKeyDownAlt(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SecondTextBox.KeyDown
        If (e.KeyCode = Keys.Down) AndAlso (FirstNumericUpDown2.Value > 1) Then
            FirstNumericUpDown2.Value -= 1
        End If
        If (e.KeyCode = Keys.Up) AndAlso (FirstNumericUpDown2.Value < FirstNumericUpDown2.Maximum) Then
            FirstNumericUpDown2.Value += 1
        End If
    End Sub

    Private Sub OnFifthGroupUpdated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SecondTextBox.LostFocus

        Call UpdateHighlightColors()

    End Sub

    Private Sub SaveFifthGroupValue(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SecondTextBox.TextChanged

        ' Emails follows SecondTextBox keystroke by keystroke.
        ActiveCustomer.Emails(Convert.ToInt32(FirstNumericUpDown2.Value)) = SecondTextBox.Text

    End Sub

    Private Sub FocusFifthGroupBox(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FirstNumericUpDown2.GotFocus

        ' Focus passes to FirstTextBox, not SecondTextBox.
        FirstTextBox.Focus()

    End Sub

    Private Sub LoadFifthGroupEntry(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FirstNumericUpDown2.ValueChanged

        ' Filling both boxes writes the same values back into Tags and Emails through their
        ' TextChanged handlers.
        FirstTextBox.Text = ActiveCustomer.Tags(Convert.ToInt32(FirstNumericUpDown2.Value))
        SecondTextBox.Text = ActiveCustomer.Emails(Convert.ToInt32(FirstNumericUpDown2.Value))
        ThirdLabel.Text = FirstNumericUpDown2.Value

        Call UpdateHighlightColors()

    End Sub

#End Region

#End Region

#Region " Common "

#Region " GH "

    ''' <summary>
    ''' SixthTextBox steps FirstNumericUpDown just as the name box does, so both boxes of the first
    ''' group move the same index.
    ''' </summary>
    Private Sub FirstGroupKeyDownAlt(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SixthTextBox.KeyDown
        If (e.KeyCode = Keys.Down) AndAlso (FirstNumericUpDown.Value > 1) Then
            FirstNumericUpDown.Value -= 1
        End If
        If (e.KeyCode = Keys.Up) AndAlso (FirstNumericUpDown.Value < FirstNumericUpDown.Maximum) Then
            FirstNumericUpDown.Value += 1
        End If

    End Sub

    Private Sub OnFirstGroupUpdated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SixthTextBox.LostFocus

        Call UpdateHighlightColors()

    End Sub

    Private Sub SaveFirstGroupCode(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SixthTextBox.TextChanged

        ' Writes Phones at the index from FirstNumericUpDown, parallel to Addresses.
        ActiveCustomer.Phones(Convert.ToInt32(FirstNumericUpDown.Value)) = SixthTextBox.Text

    End Sub

#End Region

#Region " GSI "

    ''' <summary>
    ''' SeventhTextBox steps SecondNumericUpDown, the index it shares with SeventeenthTextBox.
    ''' </summary>
    Private Sub SecondGroupKeyDownAlt(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SeventhTextBox.KeyDown
        If (e.KeyCode = Keys.Down) AndAlso (SecondNumericUpDown.Value > 1) Then
            SecondNumericUpDown.Value -= 1
        End If
        If (e.KeyCode = Keys.Up) AndAlso (SecondNumericUpDown.Value < SecondNumericUpDown.Maximum) Then
            SecondNumericUpDown.Value += 1
        End If
    End Sub

    Private Sub OnSecondGroupUpdated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SeventhTextBox.LostFocus

        Call UpdateHighlightColors()

    End Sub

    Private Sub SaveSecondGroupCode(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SeventhTextBox.TextChanged

        ' Writes Services at the index from SecondNumericUpDown, parallel to Pools.
        ActiveCustomer.Services(Convert.ToInt32(SecondNumericUpDown.Value)) = SeventhTextBox.Text

    End Sub

#End Region

#Region " nGH "

    ''' <summary>
    ''' FourteenthTextBox steps ThirdNumericUpDown, the index it shares with EighteenthTextBox.
    ''' </summary>
    Private Sub ThirdGroupKeyDownAlt(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles FourteenthTextBox.KeyDown
        If (e.KeyCode = Keys.Down) AndAlso (ThirdNumericUpDown.Value > 1) Then
            ThirdNumericUpDown.Value -= 1
        End If
        If (e.KeyCode = Keys.Up) AndAlso (ThirdNumericUpDown.Value < ThirdNumericUpDown.Maximum) Then
            ThirdNumericUpDown.Value += 1
        End If
    End Sub

    Private Sub OnThirdGroupUpdated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FourteenthTextBox.LostFocus

        Call UpdateHighlightColors()

    End Sub

    Private Sub SaveThirdGroupCode(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FourteenthTextBox.TextChanged

        ' Writes Invoices, parallel to Contacts at the same index.
        ActiveCustomer.Invoices(Convert.ToInt32(ThirdNumericUpDown.Value)) = FourteenthTextBox.Text

    End Sub

    ''' <summary>
    ''' FifteenthTextBox steps FourthNumericUpDown, the index it shares with NineteenthTextBox.
    ''' </summary>
    Private Sub FourthGroupKeyDownAlt(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles FifteenthTextBox.KeyDown
        If (e.KeyCode = Keys.Down) AndAlso (FourthNumericUpDown.Value > 1) Then
            FourthNumericUpDown.Value -= 1
        End If
        If (e.KeyCode = Keys.Up) AndAlso (FourthNumericUpDown.Value < FourthNumericUpDown.Maximum) Then
            FourthNumericUpDown.Value += 1
        End If

    End Sub

    Private Sub OnFourthGroupUpdated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FifteenthTextBox.LostFocus

        Call UpdateHighlightColors()

    End Sub

    Private Sub SaveFourthGroupCode(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FifteenthTextBox.TextChanged

        ' Writes Receipts, parallel to Payments at the same index.
        ActiveCustomer.Receipts(Convert.ToInt32(FourthNumericUpDown.Value)) = FifteenthTextBox.Text

    End Sub

#End Region

#End Region

End Class
