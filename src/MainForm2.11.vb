Partial Public Class MainForm2
    Inherits Form


#Region "Row buttons"
    ''' <summary>
    ''' The last visible row must pass validation before another is added. The index is clamped to
    ''' rowLimits(1), so a full section still validates an existing row rather than one past the
    ''' end.
    ''' </summary>
    Private Sub AddRow1Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolButton2.Click
        Dim rowIndex As Integer
        If currentCounts(1) - 1 < rowLimits(1) Then
            rowIndex = currentCounts(1) - 1
        Else
            rowIndex = rowLimits(1)
        End If
        Dim isValid As Boolean = ValidateRow(rowIndex, 1)
        If isValid = False Then
            ' Open forms are closed before the message box so the message is not left behind them.
            Utilities.CloseOpenForms()
            ' The row number shown is 1-based. Section 1 uses its own message keys; the other
            ' sections share M154 and M155.
            MessageBox.Show(Utilities.GetLocalizedString("M217", {"|1", CStr(rowIndex + 1)}), Utilities.GetLocalizedString("M218"), MessageBoxButtons.OK)
            Exit Sub
        End If
        AddStep1Row()
    End Sub

    ''' <summary>
    ''' Removing hides and clears the last row. With a single row left, that row stays visible and
    ''' is only cleared. With a count of zero or less, nothing happens.
    ''' </summary>
    Private Sub RemoveRow1Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolButton3.Click

        ActivePanel = Step1Panel

        If currentCounts(1) > 1 Then

            ' The decrement comes first, so currentCounts(1) now indexes the row being hidden. For
            ' example, 3 rows become 2, row index 2 is hidden, and focus moves to index 1.
            currentCounts(1) -= 1

            ChoiceOne(currentCounts(1)).Visible = False
            FirstBoxes(currentCounts(1)).Visible = False
            ' Text is cleared as well as hidden, so a later add that shows this row again starts
            ' empty.
            FirstBoxes(currentCounts(1)).Text = ""
            LampSeven(currentCounts(1)).Visible = False
            LampSeven(currentCounts(1)).Text = ""
            KnobOne(currentCounts(1)).Visible = False
            KnobOne(currentCounts(1)).Text = ""
            MeterOne(currentCounts(1)).Visible = False
            MeterOne(currentCounts(1)).Text = ""
            Row1Buttons(currentCounts(1)).Visible = False
            KnobSeven(currentCounts(1)).Visible = False
            KnobSeven(currentCounts(1)).Text = ""
            PHMinusBoxes(currentCounts(1)).Visible = False
            PHMinusBoxes(currentCounts(1)).Text = ""

            ' The help icon is hidden but has no text to clear, so it is missing from the
            ' single-row branch.
            Row1Helps(currentCounts(1)).Visible = False

            ' Safe here because currentCounts(1) is at least 1 after the decrement.
            FirstBoxes(currentCounts(1) - 1).Focus()

        ElseIf currentCounts(1) = 1 Then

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
    ''' Same rule as section 1: validate the last visible row, clamped to rowLimits(2), before
    ''' adding.
    ''' </summary>
    Private Sub AddRow2Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolButton4.Click
        Dim rowIndex As Integer
        If currentCounts(2) - 1 < rowLimits(2) Then
            rowIndex = currentCounts(2) - 1
        Else
            rowIndex = rowLimits(2)
        End If
        Dim isValid As Boolean = ValidateRow(rowIndex, 2)
        If isValid = False Then
            Utilities.CloseOpenForms()
            MessageBox.Show(Utilities.GetLocalizedString("M154", {"|1", CStr(rowIndex + 1)}), Utilities.GetLocalizedString("M155"), MessageBoxButtons.OK)
            Exit Sub
        End If
        AddStep2Row()
    End Sub

    ''' <summary>
    ''' Same pattern as section 1: hide and clear the last row, or only clear row 0 when it is the
    ''' last one.
    ''' </summary>
    Private Sub RemoveRow2Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolButton5.Click

        ActivePanel = Step2Panel

        If currentCounts(2) > 1 Then

            currentCounts(2) -= 1

            ChoiceTwo(currentCounts(2)).Visible = False
            LampTwo(currentCounts(2)).Visible = False
            LampTwo(currentCounts(2)).Text = ""
            LampEight(currentCounts(2)).Visible = False
            LampEight(currentCounts(2)).Text = ""
            KnobTwo(currentCounts(2)).Visible = False
            KnobTwo(currentCounts(2)).Text = ""
            MeterTwo(currentCounts(2)).Visible = False
            MeterTwo(currentCounts(2)).Text = ""
            Row2Buttons(currentCounts(2)).Visible = False
            KnobEight(currentCounts(2)).Visible = False
            KnobEight(currentCounts(2)).Text = ""
            PHPlusBoxes(currentCounts(2)).Visible = False
            PHPlusBoxes(currentCounts(2)).Text = ""
            Row2Helps(currentCounts(2)).Visible = False

            LampTwo(currentCounts(2) - 1).Focus()

        ElseIf currentCounts(2) = 1 Then

            LampTwo(0).Text = ""
            LampEight(0).Text = ""
            KnobTwo(0).Text = ""
            MeterTwo(0).Text = ""
            KnobEight(0).Text = ""
            PHPlusBoxes(0).Text = ""

            LampTwo(0).Focus()
        End If


    End Sub

    Private Sub AddRow3Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolButton6.Click
        Dim rowIndex As Integer
        If currentCounts(3) - 1 < rowLimits(3) Then
            rowIndex = currentCounts(3) - 1
        Else
            rowIndex = rowLimits(3)
        End If
        Dim isValid As Boolean = ValidateRow(rowIndex, 3)
        If isValid = False Then
            Utilities.CloseOpenForms()
            MessageBox.Show(Utilities.GetLocalizedString("M154", {"|1", CStr(rowIndex + 1)}), Utilities.GetLocalizedString("M155"), MessageBoxButtons.OK)
            Exit Sub
        End If
        AddStep3Row()
    End Sub

    Private Sub RemoveRow3Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolButton7.Click
        ActivePanel = Step3Panel
        If currentCounts(3) > 1 Then
            currentCounts(3) -= 1
            ChoiceThree(currentCounts(3)).Visible = False
            LampThree(currentCounts(3)).Visible = False
            LampThree(currentCounts(3)).Text = ""
            LampNine(currentCounts(3)).Visible = False
            LampNine(currentCounts(3)).Text = ""
            KnobThree(currentCounts(3)).Visible = False
            KnobThree(currentCounts(3)).Text = ""
            MeterThree(currentCounts(3)).Visible = False
            MeterThree(currentCounts(3)).Text = ""
            Row3Buttons(currentCounts(3)).Visible = False
            KnobNine(currentCounts(3)).Visible = False
            KnobNine(currentCounts(3)).Text = ""
            Row3Values(currentCounts(3)).Visible = False
            Row3Values(currentCounts(3)).Text = ""

            Row3Helps(currentCounts(3)).Visible = False

            LampThree(currentCounts(3) - 1).Focus()

        ElseIf currentCounts(3) = 1 Then

            LampThree(0).Text = ""
            LampNine(0).Text = ""
            KnobThree(0).Text = ""
            MeterThree(0).Text = ""
            KnobNine(0).Text = ""
            Row3Values(0).Text = ""

            LampThree(0).Focus()

        End If
    End Sub

    Private Sub AddRow4Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolButton8.Click
        Dim rowIndex As Integer
        If currentCounts(4) - 1 < rowLimits(4) Then
            rowIndex = currentCounts(4) - 1
        Else
            rowIndex = rowLimits(4)
        End If
        Dim isValid As Boolean = ValidateRow(rowIndex, 4)
        If isValid = False Then
            Utilities.CloseOpenForms()
            MessageBox.Show(Utilities.GetLocalizedString("M154", {"|1", CStr(rowIndex + 1)}), Utilities.GetLocalizedString("M155"), MessageBoxButtons.OK)
            Exit Sub
        End If
        AddStep4Row()
    End Sub

    Private Sub RemoveRow4Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolButton9.Click
        ActivePanel = Step4Panel
        If currentCounts(4) > 1 Then
            currentCounts(4) -= 1
            ChoiceFour(currentCounts(4)).Visible = False
            FourthBoxes(currentCounts(4)).Visible = False
            FourthBoxes(currentCounts(4)).Text = ""
            LampTen(currentCounts(4)).Visible = False
            LampTen(currentCounts(4)).Text = ""
            KnobFour(currentCounts(4)).Visible = False
            KnobFour(currentCounts(4)).Text = ""
            MeterFour(currentCounts(4)).Visible = False
            MeterFour(currentCounts(4)).Text = ""
            Row4Buttons(currentCounts(4)).Visible = False
            KnobTen(currentCounts(4)).Visible = False
            KnobTen(currentCounts(4)).Text = ""
            QuaternaryBoxes(currentCounts(4)).Visible = False
            QuaternaryBoxes(currentCounts(4)).Text = ""

            Row4Helps(currentCounts(4)).Visible = False

            FourthBoxes(currentCounts(4) - 1).Focus()

        ElseIf currentCounts(4) = 1 Then

            FourthBoxes(0).Text = ""
            LampTen(0).Text = ""
            KnobFour(0).Text = ""
            MeterFour(0).Text = ""
            KnobTen(0).Text = ""
            QuaternaryBoxes(0).Text = ""

            FourthBoxes(0).Focus()

        End If
    End Sub

    Private Sub AddRow5Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolButton10.Click
        Dim rowIndex As Integer
        If currentCounts(5) - 1 < rowLimits(5) Then
            rowIndex = currentCounts(5) - 1
        Else
            rowIndex = rowLimits(5)
        End If
        Dim isValid As Boolean = ValidateRow(rowIndex, 5)
        If isValid = False Then
            Utilities.CloseOpenForms()
            MessageBox.Show(Utilities.GetLocalizedString("M154", {"|1", CStr(rowIndex + 1)}), Utilities.GetLocalizedString("M155"), MessageBoxButtons.OK)
            Exit Sub
        End If
        AddStep5Row()
    End Sub

    Private Sub RemoveRow5Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolButton11.Click
        ActivePanel = Step5Panel
        If currentCounts(5) > 1 Then
            currentCounts(5) -= 1
            ChoiceFive(currentCounts(5)).Visible = False
            LampFive(currentCounts(5)).Visible = False
            LampFive(currentCounts(5)).Text = ""
            LampEleven(currentCounts(5)).Visible = False
            LampEleven(currentCounts(5)).Text = ""
            KnobFive(currentCounts(5)).Visible = False
            KnobFive(currentCounts(5)).Text = ""
            MeterFive(currentCounts(5)).Visible = False
            MeterFive(currentCounts(5)).Text = ""
            Row5Buttons(currentCounts(5)).Visible = False
            KnobEleven(currentCounts(5)).Visible = False
            KnobEleven(currentCounts(5)).Text = ""
            CHPlusBoxes(currentCounts(5)).Visible = False
            CHPlusBoxes(currentCounts(5)).Text = ""

            Row5Helps(currentCounts(5)).Visible = False

            LampFive(currentCounts(5) - 1).Focus()

        ElseIf currentCounts(5) = 1 Then

            LampFive(0).Text = ""
            LampEleven(0).Text = ""
            KnobFive(0).Text = ""
            MeterFive(0).Text = ""
            KnobEleven(0).Text = ""
            CHPlusBoxes(0).Text = ""

            LampFive(0).Focus()

        End If
    End Sub

    Private Sub AddRow6Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolButton12.Click
        Dim rowIndex As Integer
        If currentCounts(6) - 1 < rowLimits(6) Then
            rowIndex = currentCounts(6) - 1
        Else
            rowIndex = rowLimits(6)
        End If
        Dim isValid As Boolean = ValidateRow(rowIndex, 6)
        If isValid = False Then
            Utilities.CloseOpenForms()
            MessageBox.Show(Utilities.GetLocalizedString("M154", {"|1", CStr(rowIndex + 1)}), Utilities.GetLocalizedString("M155"), MessageBoxButtons.OK)
            Exit Sub
        End If
        AddStepSixRow()
    End Sub

    Private Sub RemoveRow6Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolButton13.Click
        ActivePanel = Step6Panel
        If currentCounts(6) > 1 Then
            currentCounts(6) -= 1
            ChoiceSix(currentCounts(6)).Visible = False
            LampSix(currentCounts(6)).Visible = False
            LampSix(currentCounts(6)).Text = ""
            LampTwelve(currentCounts(6)).Visible = False
            LampTwelve(currentCounts(6)).Text = ""
            KnobSix(currentCounts(6)).Visible = False
            KnobSix(currentCounts(6)).Text = ""
            MeterSix(currentCounts(6)).Visible = False
            MeterSix(currentCounts(6)).Text = ""
            Section6Flag(currentCounts(6)).Visible = False
            KnobTwelve(currentCounts(6)).Visible = False
            KnobTwelve(currentCounts(6)).Text = ""
            ICAPlusBoxes(currentCounts(6)).Visible = False
            ICAPlusBoxes(currentCounts(6)).Text = ""

            Section6Marker(currentCounts(6)).Visible = False

            LampSix(currentCounts(6) - 1).Focus()

        ElseIf currentCounts(6) = 1 Then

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
    ''' ConvertUnits runs while isRunning still holds the previous mode.
    ''' </summary>
    Private Sub FirstOption_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles FirstOption.CheckedChanged
        If FirstOption.Checked = True Then
            ConvertUnits()
            isRunning = True
            SetChoiceSevenText(True)
        Else
            isRunning = False
            SetChoiceSevenText(False)
        End If
        ' Set on any change of this option, checked or not. Until then ToolButton1_Click does
        ' not save.
        HasChanges = True
    End Sub

    Private Sub ToolButton1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolButton1.Click
        If HasChanges = False Then Exit Sub
        ' Nothing is saved while duplicate text is present, so a duplicate entry never reaches
        ' SaveDosageData.
        Dim isDuplicate As Boolean = HasDuplicateText()
        If isDuplicate = True Then Exit Sub
        SaveDosageData()
    End Sub

    Private Sub SecondOption_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles SecondOption.CheckedChanged
        ' Only the transition to checked is handled, and isRunning is not changed here. The
        ' flag is set only in FirstOption_CheckedChanged.
        If SecondOption.Checked = True Then
            LoadAndConvertEntries()
            SetChoiceSevenText(False)
        End If
    End Sub

    Private Sub ClearInput_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ImageBox.Click
        InputTextBox.Text = ""
        RowPanel7.Visible = False
    End Sub

    Private Sub RefreshTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles RefreshTimer.Tick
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
            For index = 1 To PoolSettings.CurrentCounters.PhReducerCount
                KnobOne(index - 1).Focus()
                KnobSeven(index - 1).Focus()
            Next

            For index = 1 To PoolSettings.CurrentCounters.PhIncreaserCount
                KnobTwo(index - 1).Focus()
                KnobEight(index - 1).Focus()
            Next

            For index = 1 To PoolSettings.CurrentCounters.AlkalinityReducerCount
                KnobThree(index - 1).Focus()
                KnobNine(index - 1).Focus()
            Next

            For index = 1 To PoolSettings.CurrentCounters.AlkalinityIncreaserCount
                KnobFour(index - 1).Focus()
                KnobTen(index - 1).Focus()
            Next

            For index = 1 To PoolSettings.CurrentCounters.CalciumIncreaserCount
                KnobFive(index - 1).Focus()
                KnobEleven(index - 1).Focus()
            Next

            For index = 1 To PoolSettings.CurrentCounters.CyanuricIncreaserCount
                KnobSix(index - 1).Focus()
                KnobTwelve(index - 1).Focus()
            Next

            ' Each section's first box is focused in turn, sections 2 to 6. Only the last Focus
            ' call decides where focus ends.
            If PoolSettings.CurrentCounters.PhIncreaserCount > 0 Then
                LampTwo(0).Focus()
            End If

            If PoolSettings.CurrentCounters.AlkalinityReducerCount > 0 Then
                LampThree(0).Focus()
            End If

            If PoolSettings.CurrentCounters.AlkalinityIncreaserCount > 0 Then
                FourthBoxes(0).Focus()
            End If

            If PoolSettings.CurrentCounters.CalciumIncreaserCount > 0 Then
                LampFive(0).Focus()
            End If

            If PoolSettings.CurrentCounters.CyanuricIncreaserCount > 0 Then
                LampSix(0).Focus()
            End If

            ' Focus ends on the first box of the lowest-numbered section that has rows. Section 1
            ' is handled last so it takes priority over the section 2 to 6 calls above.
            If PoolSettings.CurrentCounters.PhReducerCount > 0 Then
                FirstBoxes(0).Focus()
            ElseIf PoolSettings.CurrentCounters.PhIncreaserCount > 0 Then
                LampTwo(0).Focus()
            ElseIf PoolSettings.CurrentCounters.AlkalinityReducerCount > 0 Then
                LampThree(0).Focus()
            ElseIf PoolSettings.CurrentCounters.AlkalinityIncreaserCount > 0 Then
                FourthBoxes(0).Focus()
            ElseIf PoolSettings.CurrentCounters.CalciumIncreaserCount > 0 Then
                LampFive(0).Focus()
            ElseIf PoolSettings.CurrentCounters.CyanuricIncreaserCount > 0 Then
                LampSix(0).Focus()
            End If

        End If
    End Sub
#End Region

End Class
