Partial Public Class MainForm2
    Inherits Form

    ''' <summary>
    ''' RowCounts(n) is the number of visible rows in section n, so RowCounts(n) - 1 is the index of
    ''' the last visible row.
    ''' </summary>
    Private RowCounts() As Integer
    Private SingleTestMode As Boolean

#Region "Row buttons"
    ''' <summary>
    ''' The last visible row must pass validation before another is added. The index is clamped to
    ''' RowLimits(1), so a full section still validates an existing row rather than one past the
    ''' end.
    ''' </summary>
    Private Sub AddRow1Button_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim rowIndex As Integer
        If RowCounts(1) - 1 < RowLimits(1) Then
            rowIndex = RowCounts(1) - 1
        Else
            rowIndex = RowLimits(1)
        End If
        Dim isValid As Boolean = ValidateRows(rowIndex, 1)
        If isValid = False Then
            ' Open forms are closed before the message box so the message is not left behind them.
            Utilities.CloseOpenForms()
            ' The row number shown is 1-based. Section 1 uses its own message keys; the other
            ' sections share M154 and M155.
            MessageBox.Show(Utilities.GetLocalizedString("M217", {"|1", CStr(rowIndex + 1)}), Utilities.GetLocalizedString("M218"), MessageBoxButtons.OK)
            Exit Sub
        End If
        AddRow1()
    End Sub

    ''' <summary>
    ''' Removing hides and clears the last row. With a single row left, that row stays visible and
    ''' is only cleared. With a count of zero or less, nothing happens.
    ''' </summary>
    Private Sub RemoveRow1Button_Click(ByVal sender As Object, ByVal e As EventArgs)

        ActivePanel = Step1Panel

        If RowCounts(1) > 1 Then

            ' The decrement comes first, so RowCounts(1) now indexes the row being hidden. For
            ' example, 3 rows become 2, row index 2 is hidden, and focus moves to index 1.
            RowCounts(1) -= 1

            ChoiceOne(RowCounts(1)).Visible = False
            FirstBoxes(RowCounts(1)).Visible = False
            ' Text is cleared as well as hidden, so a later add that shows this row again starts
            ' empty.
            FirstBoxes(RowCounts(1)).Text = ""
            LampSeven(RowCounts(1)).Visible = False
            LampSeven(RowCounts(1)).Text = ""
            KnobOne(RowCounts(1)).Visible = False
            KnobOne(RowCounts(1)).Text = ""
            MeterOne(RowCounts(1)).Visible = False
            MeterOne(RowCounts(1)).Text = ""
            Row1Buttons(RowCounts(1)).Visible = False
            KnobSeven(RowCounts(1)).Visible = False
            KnobSeven(RowCounts(1)).Text = ""
            PHMinusBoxes(RowCounts(1)).Visible = False
            PHMinusBoxes(RowCounts(1)).Text = ""

            ' The help icon is hidden but has no text to clear, so it is missing from the
            ' single-row branch.
            Row1Helps(RowCounts(1)).Visible = False

            ' Safe here because RowCounts(1) is at least 1 after the decrement.
            FirstBoxes(RowCounts(1) - 1).Focus()

        ElseIf RowCounts(1) = 1 Then

            FirstBoxes(0).Text = ""
            LampSeven(0).Text = ""
            KnobOne(0).Text = ""
            MeterOne(0).Text = ""
            KnobSeven(0).Text = ""
            PHMinusBoxes(0).Text = ""

            FirstBoxes(0).Focus()

        End If

    End Sub

    ''' <summary>
    ''' Same rule as section 1: validate the last visible row, clamped to RowLimits(2), before
    ''' adding.
    ''' </summary>
    Private Sub AddRow2Button_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim rowIndex As Integer
        If RowCounts(2) - 1 < RowLimits(2) Then
            rowIndex = RowCounts(2) - 1
        Else
            rowIndex = RowLimits(2)
        End If
        Dim isValid As Boolean = ValidateRows(rowIndex, 2)
        If isValid = False Then
            Utilities.CloseOpenForms()
            MessageBox.Show(Utilities.GetLocalizedString("M154", {"|1", CStr(rowIndex + 1)}), Utilities.GetLocalizedString("M155"), MessageBoxButtons.OK)
            Exit Sub
        End If
        AddRow2()
    End Sub

    ''' <summary>
    ''' Same pattern as section 1: hide and clear the last row, or only clear row 0 when it is the
    ''' last one.
    ''' </summary>
    Private Sub RemoveRow2Button_Click(ByVal sender As Object, ByVal e As EventArgs)

        ActivePanel = Step2Panel

        If RowCounts(2) > 1 Then

            RowCounts(2) -= 1

            ChoiceTwo(RowCounts(2)).Visible = False
            LampTwo(RowCounts(2)).Visible = False
            LampTwo(RowCounts(2)).Text = ""
            LampEight(RowCounts(2)).Visible = False
            LampEight(RowCounts(2)).Text = ""
            KnobTwo(RowCounts(2)).Visible = False
            KnobTwo(RowCounts(2)).Text = ""
            MeterTwo(RowCounts(2)).Visible = False
            MeterTwo(RowCounts(2)).Text = ""
            Row2Buttons(RowCounts(2)).Visible = False
            KnobEight(RowCounts(2)).Visible = False
            KnobEight(RowCounts(2)).Text = ""
            PHPlusBoxes(RowCounts(2)).Visible = False
            PHPlusBoxes(RowCounts(2)).Text = ""
            Row2Helps(RowCounts(2)).Visible = False

            LampTwo(RowCounts(2) - 1).Focus()

        ElseIf RowCounts(2) = 1 Then

            LampTwo(0).Text = ""
            LampEight(0).Text = ""
            KnobTwo(0).Text = ""
            MeterTwo(0).Text = ""
            KnobEight(0).Text = ""
            PHPlusBoxes(0).Text = ""

            LampTwo(0).Focus()
        End If


    End Sub

    Private Sub AddRow3Button_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim rowIndex As Integer
        If RowCounts(3) - 1 < RowLimits(3) Then
            rowIndex = RowCounts(3) - 1
        Else
            rowIndex = RowLimits(3)
        End If
        Dim isValid As Boolean = ValidateRows(rowIndex, 3)
        If isValid = False Then
            Utilities.CloseOpenForms()
            MessageBox.Show(Utilities.GetLocalizedString("M154", {"|1", CStr(rowIndex + 1)}), Utilities.GetLocalizedString("M155"), MessageBoxButtons.OK)
            Exit Sub
        End If
        AddRow3()
    End Sub

    Private Sub RemoveRow3Button_Click(ByVal sender As Object, ByVal e As EventArgs)
        ActivePanel = Step3Panel
        If RowCounts(3) > 1 Then
            RowCounts(3) -= 1
            ChoiceThree(RowCounts(3)).Visible = False
            LampThree(RowCounts(3)).Visible = False
            LampThree(RowCounts(3)).Text = ""
            LampNine(RowCounts(3)).Visible = False
            LampNine(RowCounts(3)).Text = ""
            KnobThree(RowCounts(3)).Visible = False
            KnobThree(RowCounts(3)).Text = ""
            MeterThree(RowCounts(3)).Visible = False
            MeterThree(RowCounts(3)).Text = ""
            Row3Buttons(RowCounts(3)).Visible = False
            KnobNine(RowCounts(3)).Visible = False
            KnobNine(RowCounts(3)).Text = ""
            Row3Values(RowCounts(3)).Visible = False
            Row3Values(RowCounts(3)).Text = ""

            Row3Helps(RowCounts(3)).Visible = False

            LampThree(RowCounts(3) - 1).Focus()

        ElseIf RowCounts(3) = 1 Then

            LampThree(0).Text = ""
            LampNine(0).Text = ""
            KnobThree(0).Text = ""
            MeterThree(0).Text = ""
            KnobNine(0).Text = ""
            Row3Values(0).Text = ""

            LampThree(0).Focus()

        End If
    End Sub

    Private Sub AddRow4Button_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim rowIndex As Integer
        If RowCounts(4) - 1 < RowLimits(4) Then
            rowIndex = RowCounts(4) - 1
        Else
            rowIndex = RowLimits(4)
        End If
        Dim isValid As Boolean = ValidateRows(rowIndex, 4)
        If isValid = False Then
            Utilities.CloseOpenForms()
            MessageBox.Show(Utilities.GetLocalizedString("M154", {"|1", CStr(rowIndex + 1)}), Utilities.GetLocalizedString("M155"), MessageBoxButtons.OK)
            Exit Sub
        End If
        AddRow4()
    End Sub

    Private Sub RemoveRow4Button_Click(ByVal sender As Object, ByVal e As EventArgs)
        ActivePanel = Step4Panel
        If RowCounts(4) > 1 Then
            RowCounts(4) -= 1
            ChoiceFour(RowCounts(4)).Visible = False
            FourthBoxes(RowCounts(4)).Visible = False
            FourthBoxes(RowCounts(4)).Text = ""
            LampTen(RowCounts(4)).Visible = False
            LampTen(RowCounts(4)).Text = ""
            KnobFour(RowCounts(4)).Visible = False
            KnobFour(RowCounts(4)).Text = ""
            MeterFour(RowCounts(4)).Visible = False
            MeterFour(RowCounts(4)).Text = ""
            Row4Buttons(RowCounts(4)).Visible = False
            KnobTen(RowCounts(4)).Visible = False
            KnobTen(RowCounts(4)).Text = ""
            QuaternaryBoxes(RowCounts(4)).Visible = False
            QuaternaryBoxes(RowCounts(4)).Text = ""

            Row4Helps(RowCounts(4)).Visible = False

            FourthBoxes(RowCounts(4) - 1).Focus()

        ElseIf RowCounts(4) = 1 Then

            FourthBoxes(0).Text = ""
            LampTen(0).Text = ""
            KnobFour(0).Text = ""
            MeterFour(0).Text = ""
            KnobTen(0).Text = ""
            QuaternaryBoxes(0).Text = ""

            FourthBoxes(0).Focus()

        End If
    End Sub

    Private Sub AddRow5Button_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim rowIndex As Integer
        If RowCounts(5) - 1 < RowLimits(5) Then
            rowIndex = RowCounts(5) - 1
        Else
            rowIndex = RowLimits(5)
        End If
        Dim isValid As Boolean = ValidateRows(rowIndex, 5)
        If isValid = False Then
            Utilities.CloseOpenForms()
            MessageBox.Show(Utilities.GetLocalizedString("M154", {"|1", CStr(rowIndex + 1)}), Utilities.GetLocalizedString("M155"), MessageBoxButtons.OK)
            Exit Sub
        End If
        AddRow5()
    End Sub

    Private Sub RemoveRow5Button_Click(ByVal sender As Object, ByVal e As EventArgs)
        ActivePanel = Step5Panel
        If RowCounts(5) > 1 Then
            RowCounts(5) -= 1
            ChoiceFive(RowCounts(5)).Visible = False
            LampFive(RowCounts(5)).Visible = False
            LampFive(RowCounts(5)).Text = ""
            LampEleven(RowCounts(5)).Visible = False
            LampEleven(RowCounts(5)).Text = ""
            KnobFive(RowCounts(5)).Visible = False
            KnobFive(RowCounts(5)).Text = ""
            MeterFive(RowCounts(5)).Visible = False
            MeterFive(RowCounts(5)).Text = ""
            Row5Buttons(RowCounts(5)).Visible = False
            KnobEleven(RowCounts(5)).Visible = False
            KnobEleven(RowCounts(5)).Text = ""
            CHPlusBoxes(RowCounts(5)).Visible = False
            CHPlusBoxes(RowCounts(5)).Text = ""

            Row5Helps(RowCounts(5)).Visible = False

            LampFive(RowCounts(5) - 1).Focus()

        ElseIf RowCounts(5) = 1 Then

            LampFive(0).Text = ""
            LampEleven(0).Text = ""
            KnobFive(0).Text = ""
            MeterFive(0).Text = ""
            KnobEleven(0).Text = ""
            CHPlusBoxes(0).Text = ""

            LampFive(0).Focus()

        End If
    End Sub

    Private Sub AddRow6Button_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim rowIndex As Integer
        If RowCounts(6) - 1 < RowLimits(6) Then
            rowIndex = RowCounts(6) - 1
        Else
            rowIndex = RowLimits(6)
        End If
        Dim isValid As Boolean = ValidateRows(rowIndex, 6)
        If isValid = False Then
            Utilities.CloseOpenForms()
            MessageBox.Show(Utilities.GetLocalizedString("M154", {"|1", CStr(rowIndex + 1)}), Utilities.GetLocalizedString("M155"), MessageBoxButtons.OK)
            Exit Sub
        End If
        AddRow6()
    End Sub

    Private Sub RemoveRow6Button_Click(ByVal sender As Object, ByVal e As EventArgs)
        ActivePanel = Step6Panel
        If RowCounts(6) > 1 Then
            RowCounts(6) -= 1
            ChoiceSix(RowCounts(6)).Visible = False
            LampSix(RowCounts(6)).Visible = False
            LampSix(RowCounts(6)).Text = ""
            LampTwelve(RowCounts(6)).Visible = False
            LampTwelve(RowCounts(6)).Text = ""
            KnobSix(RowCounts(6)).Visible = False
            KnobSix(RowCounts(6)).Text = ""
            MeterSix(RowCounts(6)).Visible = False
            MeterSix(RowCounts(6)).Text = ""
            Section6Flag(RowCounts(6)).Visible = False
            KnobTwelve(RowCounts(6)).Visible = False
            KnobTwelve(RowCounts(6)).Text = ""
            ICAPlusBoxes(RowCounts(6)).Visible = False
            ICAPlusBoxes(RowCounts(6)).Text = ""

            Section6Marker(RowCounts(6)).Visible = False

            LampSix(RowCounts(6) - 1).Focus()

        ElseIf RowCounts(6) = 1 Then

            LampSix(0).Text = ""
            LampTwelve(0).Text = ""
            KnobSix(0).Text = ""
            MeterSix(0).Text = ""
            KnobTwelve(0).Text = ""
            ICAPlusBoxes(0).Text = ""

            LampSix(0).Focus()

        End If
    End Sub

    ''' <summary>
    ''' ConvertUnits runs while SingleTestMode still holds the previous mode.
    ''' </summary>
    Private Sub FirstOption_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        If FirstOption.Checked = True Then
            ConvertUnits()
            SingleTestMode = True
            UpdateTestMode(True)
        Else
            SingleTestMode = False
            UpdateTestMode(False)
        End If
        ' Set on any change of this option, checked or not. Until then InputTextBox_LostFocus does
        ' not save.
        Initialized = True
    End Sub

    Private Sub InputTextBox_LostFocus(ByVal sender As Object, ByVal e As EventArgs)
        If Initialized = False Then Exit Sub
        ' Nothing is saved while duplicate text is present, so a duplicate entry never reaches
        ' SaveDosageData.
        Dim isDuplicate As Boolean = HasDuplicateText()
        If isDuplicate = True Then Exit Sub
        SaveDosageData()
    End Sub

    Private Sub SecondOption_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' Only the transition to checked is handled, and SingleTestMode is not changed here. The
        ' flag is set only in FirstOption_CheckedChanged.
        If SecondOption.Checked = True Then
            LoadAndConvertEntries()
            UpdateTestMode(False)
        End If
    End Sub

    Private Sub ClearInput_Click(ByVal sender As Object, ByVal e As EventArgs)
        InputTextBox.Text = ""
        RowPanel7.Visible = False
    End Sub

    Private Sub RefreshTimer_Tick(ByVal sender As Object, ByVal e As EventArgs)
        ' Disabled first so the layout scaling runs once per enable, not on every tick.
        RefreshTimer.Enabled = False
        Dim messageFont As Font = SystemFonts.MessageBoxFont
        Dim baseSize As Single = CSng(8.25)
        ' The ratio against the 8.25 pt base tells whether the system font differs from the design
        ' font. For example, a 9 pt font gives about 1.09, and 8.25 pt gives exactly 1.
        Dim scaleFactor As Single = messageFont.Size / baseSize
        Dim index As Integer

        ' Scaling and centering run even when scaleFactor is 1. Only the focus pass below depends
        ' on it.
        ScaleLayout(Me, messageFont)

        Utilities.CenterFormOnParent(Me)

        If scaleFactor <> 1 Then

            ' Row counts come from PoolSettings.CurrentCounters, not RowCounts. A zero count skips
            ' the loop, and index - 1 maps the 1-based loop to 0-based rows.
            For index = 1 To PoolSettings.CurrentCounters.Row1Count
                KnobOne(index - 1).Focus()
                KnobSeven(index - 1).Focus()
            Next

            For index = 1 To PoolSettings.CurrentCounters.Row2Count
                KnobTwo(index - 1).Focus()
                KnobEight(index - 1).Focus()
            Next

            For index = 1 To PoolSettings.CurrentCounters.Row3Count
                KnobThree(index - 1).Focus()
                KnobNine(index - 1).Focus()
            Next

            For index = 1 To PoolSettings.CurrentCounters.Row4Count
                KnobFour(index - 1).Focus()
                KnobTen(index - 1).Focus()
            Next

            For index = 1 To PoolSettings.CurrentCounters.Row5Count
                KnobFive(index - 1).Focus()
                KnobEleven(index - 1).Focus()
            Next

            For index = 1 To PoolSettings.CurrentCounters.Row6Count
                KnobSix(index - 1).Focus()
                KnobTwelve(index - 1).Focus()
            Next

            ' Each section's first box is focused in turn, sections 2 to 6. Only the last Focus
            ' call decides where focus ends.
            If PoolSettings.CurrentCounters.Row2Count > 0 Then
                LampTwo(0).Focus()
            End If

            If PoolSettings.CurrentCounters.Row3Count > 0 Then
                LampThree(0).Focus()
            End If

            If PoolSettings.CurrentCounters.Row4Count > 0 Then
                FourthBoxes(0).Focus()
            End If

            If PoolSettings.CurrentCounters.Row5Count > 0 Then
                LampFive(0).Focus()
            End If

            If PoolSettings.CurrentCounters.Row6Count > 0 Then
                LampSix(0).Focus()
            End If

            ' Focus ends on the first box of the lowest-numbered section that has rows. Section 1
            ' is handled last so it takes priority over the section 2 to 6 calls above.
            If PoolSettings.CurrentCounters.Row1Count > 0 Then
                FirstBoxes(0).Focus()
            ElseIf PoolSettings.CurrentCounters.Row2Count > 0 Then
                LampTwo(0).Focus()
            ElseIf PoolSettings.CurrentCounters.Row3Count > 0 Then
                LampThree(0).Focus()
            ElseIf PoolSettings.CurrentCounters.Row4Count > 0 Then
                FourthBoxes(0).Focus()
            ElseIf PoolSettings.CurrentCounters.Row5Count > 0 Then
                LampFive(0).Focus()
            ElseIf PoolSettings.CurrentCounters.Row6Count > 0 Then
                LampSix(0).Focus()
            End If

        End If
    End Sub
#End Region

End Class
