' Adds and removes rows in six parallel input sections, and handles two option buttons, the save
' button, an input-clearing image and a one-shot layout timer. Section n keeps its visible row
' count in currentCounts(n) and its controls in arrays such as BrandBoxesn and WeightBoxesn,
' indexed from 0, so rows 0 to currentCounts(n)-1 are the shown ones. Adding a row first runs
' ValidateRow on the last row and calls the section's add routine only if it passes. Removing a
' row hides and empties the last row, or only empties the single remaining row. The option
' handlers set isRunning and HasChanges, and ToolButton1_Click reads HasChanges before saving.
Partial Public Class MainForm2
    Inherits Form


#Region "Row buttons"
    ''' <summary>
    ''' The last visible row must pass validation before another is added. The index is clamped to
    ''' rowLimits(1), so a full section still validates an existing row rather than one past the
    ''' end.
    ''' </summary>
    Private Sub AddRow1Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolButton2.Click
        ' For example, with currentCounts(1) = 4 and rowLimits(1) = 3 the index is 3, and with 2
        ' rows it is 1. With a count of 0 the index is -1, and that value goes to ValidateRow as
        ' it is.
        Dim rowIndex As Integer
        If currentCounts(1) - 1 < rowLimits(1) Then
            rowIndex = currentCounts(1) - 1
        Else
            rowIndex = rowLimits(1)
        End If
        Dim isValid As Boolean = ValidateRow(rowIndex, 1)
        If isValid = False Then
            ' Other open forms are closed before the message box is shown. The row number is
            ' passed 1-based alongside the "|1" token, so a failing index of 1 is reported as 2.
            ' Section 1 uses message keys M217 and M218, while sections 2 to 6 use M154 and M155.
            Utilities.CloseOpenForms()
            MessageBox.Show(Utilities.GetLocalizedString("M217", {"|1", CStr(rowIndex + 1)}), Utilities.GetLocalizedString("M218"), MessageBoxButtons.OK)
            Exit Sub
        End If
        ' Reached only when the row passes, so an invalid last row blocks any growth of the
        ' section until it is corrected.
        AddStep1Row()
    End Sub

    ''' <summary>
    ''' Removes the last visible row of section 1 or, with a single row, empties it.
    ''' </summary>
    Private Sub RemoveRow1Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolButton3.Click

        ' ActivePanel is set on every click before the count check, so it changes even when no row
        ' is removed.
        ActivePanel = Step1Panel

        ' A count of 0 or less matches neither branch, and then only ActivePanel changes.
        If currentCounts(1) > 1 Then

            ' The decrement comes first, so currentCounts(1) now indexes the row being hidden. For
            ' example, 3 rows become 2, row index 2 is hidden, and focus moves to index 1.
            currentCounts(1) -= 1

            ' Every text field of the row is hidden and emptied, so the row is blank if it is
            ' shown again later. The product and help pictures carry no text, so they are only
            ' hidden.
            RowNumberLabels1(currentCounts(1)).Visible = False
            BrandBoxes1(currentCounts(1)).Visible = False
            BrandBoxes1(currentCounts(1)).Text = ""
            DescriptionBoxes1(currentCounts(1)).Visible = False
            DescriptionBoxes1(currentCounts(1)).Text = ""
            ProductBoxes1(currentCounts(1)).Visible = False
            ProductBoxes1(currentCounts(1)).Text = ""
            ConcentrationBoxes1(currentCounts(1)).Visible = False
            ConcentrationBoxes1(currentCounts(1)).Text = ""
            ProductPictures1(currentCounts(1)).Visible = False
            ReadingBoxes1(currentCounts(1)).Visible = False
            ReadingBoxes1(currentCounts(1)).Text = ""
            WeightBoxes1(currentCounts(1)).Visible = False
            WeightBoxes1(currentCounts(1)).Text = ""

            HelpPictures1(currentCounts(1)).Visible = False

            ' Safe here because currentCounts(1) is at least 1 after the decrement.
            BrandBoxes1(currentCounts(1) - 1).Focus()

        ElseIf currentCounts(1) = 1 Then

            ' With one row left, the row stays visible and currentCounts(1) stays 1. Only the six
            ' text fields are emptied, so this handler never takes a section below one row.
            BrandBoxes1(0).Text = ""
            DescriptionBoxes1(0).Text = ""
            ProductBoxes1(0).Text = ""
            ConcentrationBoxes1(0).Text = ""
            ReadingBoxes1(0).Text = ""
            WeightBoxes1(0).Text = ""

            ' Focus returns to the first field of the remaining row.
            BrandBoxes1(0).Focus()

        End If

    End Sub

    ''' <summary>
    ''' Same rule as section 1: validate the last visible row, clamped to rowLimits(2), before
    ''' adding.
    ''' </summary>
    Private Sub AddRow2Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolButton4.Click
        ' Same clamp as section 1. With currentCounts(2) = 5 and rowLimits(2) = 4, row index 4 is
        ' validated.
        Dim rowIndex As Integer
        If currentCounts(2) - 1 < rowLimits(2) Then
            rowIndex = currentCounts(2) - 1
        Else
            rowIndex = rowLimits(2)
        End If
        Dim isValid As Boolean = ValidateRow(rowIndex, 2)
        If isValid = False Then
            Utilities.CloseOpenForms()
            ' The message keys here are M154 and M155, unlike section 1.
            MessageBox.Show(Utilities.GetLocalizedString("M154", {"|1", CStr(rowIndex + 1)}), Utilities.GetLocalizedString("M155"), MessageBoxButtons.OK)
            Exit Sub
        End If
        AddStep2Row()
    End Sub

    ''' <summary>
    ''' Same steps as RemoveRow1Button_Click, using Step2Panel and the arrays ending in 2.
    ''' </summary>
    Private Sub RemoveRow2Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolButton5.Click

        ActivePanel = Step2Panel

        If currentCounts(2) > 1 Then

            ' The decrement precedes indexing. For example, with 5 rows, index 4 is hidden and
            ' focus moves to BrandBoxes2(3).
            currentCounts(2) -= 1

            RowNumberLabels2(currentCounts(2)).Visible = False
            BrandBoxes2(currentCounts(2)).Visible = False
            BrandBoxes2(currentCounts(2)).Text = ""
            DescriptionBoxes2(currentCounts(2)).Visible = False
            DescriptionBoxes2(currentCounts(2)).Text = ""
            ProductBoxes2(currentCounts(2)).Visible = False
            ProductBoxes2(currentCounts(2)).Text = ""
            ConcentrationBoxes2(currentCounts(2)).Visible = False
            ConcentrationBoxes2(currentCounts(2)).Text = ""
            ProductPictures2(currentCounts(2)).Visible = False
            ReadingBoxes2(currentCounts(2)).Visible = False
            ReadingBoxes2(currentCounts(2)).Text = ""
            WeightBoxes2(currentCounts(2)).Visible = False
            WeightBoxes2(currentCounts(2)).Text = ""
            HelpPictures2(currentCounts(2)).Visible = False

            BrandBoxes2(currentCounts(2) - 1).Focus()

        ElseIf currentCounts(2) = 1 Then

            ' Single-row case: the text is cleared but the controls stay visible, and
            ' currentCounts(2) is left at 1.
            BrandBoxes2(0).Text = ""
            DescriptionBoxes2(0).Text = ""
            ProductBoxes2(0).Text = ""
            ConcentrationBoxes2(0).Text = ""
            ReadingBoxes2(0).Text = ""
            WeightBoxes2(0).Text = ""

            BrandBoxes2(0).Focus()
        End If


    End Sub

    ''' <summary>
    ''' Section 3 follows the same rule as sections 1 and 2, with its own count, limit and add
    ''' routine. It shares the M154 and M155 keys with sections 2, 4, 5 and 6.
    ''' </summary>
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

    ''' <summary>
    ''' Same removal steps for section 3, with Step3Panel becoming the active panel.
    ''' </summary>
    Private Sub RemoveRow3Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolButton7.Click
        ActivePanel = Step3Panel
        If currentCounts(3) > 1 Then
            ' After this decrement, currentCounts(3) indexes the row being hidden, and the row
            ' before it receives focus.
            currentCounts(3) -= 1
            RowNumberLabels3(currentCounts(3)).Visible = False
            BrandBoxes3(currentCounts(3)).Visible = False
            BrandBoxes3(currentCounts(3)).Text = ""
            DescriptionBoxes3(currentCounts(3)).Visible = False
            DescriptionBoxes3(currentCounts(3)).Text = ""
            ProductBoxes3(currentCounts(3)).Visible = False
            ProductBoxes3(currentCounts(3)).Text = ""
            ConcentrationBoxes3(currentCounts(3)).Visible = False
            ConcentrationBoxes3(currentCounts(3)).Text = ""
            ProductPictures3(currentCounts(3)).Visible = False
            ReadingBoxes3(currentCounts(3)).Visible = False
            ReadingBoxes3(currentCounts(3)).Text = ""
            WeightBoxes3(currentCounts(3)).Visible = False
            WeightBoxes3(currentCounts(3)).Text = ""

            HelpPictures3(currentCounts(3)).Visible = False

            BrandBoxes3(currentCounts(3) - 1).Focus()

        ElseIf currentCounts(3) = 1 Then

            ' One row left: only the text is emptied, and the count stays at 1.
            BrandBoxes3(0).Text = ""
            DescriptionBoxes3(0).Text = ""
            ProductBoxes3(0).Text = ""
            ConcentrationBoxes3(0).Text = ""
            ReadingBoxes3(0).Text = ""
            WeightBoxes3(0).Text = ""

            BrandBoxes3(0).Focus()

        End If
    End Sub

    ''' <summary>
    ''' Validates the last row of section 4, or the row at rowLimits(4) when the count has reached
    ''' that limit, before calling AddStep4Row.
    ''' </summary>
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

    ''' <summary>
    ''' Removal for section 4, with Step4Panel as the active panel.
    ''' </summary>
    Private Sub RemoveRow4Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolButton9.Click
        ActivePanel = Step4Panel
        If currentCounts(4) > 1 Then
            ' For example, 2 rows become 1, index 1 is hidden, and BrandBoxes4(0) gets focus.
            currentCounts(4) -= 1
            RowNumberLabels4(currentCounts(4)).Visible = False
            BrandBoxes4(currentCounts(4)).Visible = False
            BrandBoxes4(currentCounts(4)).Text = ""
            DescriptionBoxes4(currentCounts(4)).Visible = False
            DescriptionBoxes4(currentCounts(4)).Text = ""
            ProductBoxes4(currentCounts(4)).Visible = False
            ProductBoxes4(currentCounts(4)).Text = ""
            ConcentrationBoxes4(currentCounts(4)).Visible = False
            ConcentrationBoxes4(currentCounts(4)).Text = ""
            ProductPictures4(currentCounts(4)).Visible = False
            ReadingBoxes4(currentCounts(4)).Visible = False
            ReadingBoxes4(currentCounts(4)).Text = ""
            WeightBoxes4(currentCounts(4)).Visible = False
            WeightBoxes4(currentCounts(4)).Text = ""

            HelpPictures4(currentCounts(4)).Visible = False

            BrandBoxes4(currentCounts(4) - 1).Focus()

        ElseIf currentCounts(4) = 1 Then

            ' Single row: the fields keep their visibility and lose only their text.
            BrandBoxes4(0).Text = ""
            DescriptionBoxes4(0).Text = ""
            ProductBoxes4(0).Text = ""
            ConcentrationBoxes4(0).Text = ""
            ReadingBoxes4(0).Text = ""
            WeightBoxes4(0).Text = ""

            BrandBoxes4(0).Focus()

        End If
    End Sub

    ''' <summary>
    ''' Section 5 add: clamp the index, validate, report a failure 1-based, otherwise add.
    ''' </summary>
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

    ''' <summary>
    ''' Removal for section 5, with Step5Panel as the active panel.
    ''' </summary>
    Private Sub RemoveRow5Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolButton11.Click
        ActivePanel = Step5Panel
        If currentCounts(5) > 1 Then
            ' Decrement before indexing, as in the other sections.
            currentCounts(5) -= 1
            RowNumberLabels5(currentCounts(5)).Visible = False
            BrandBoxes5(currentCounts(5)).Visible = False
            BrandBoxes5(currentCounts(5)).Text = ""
            DescriptionBoxes5(currentCounts(5)).Visible = False
            DescriptionBoxes5(currentCounts(5)).Text = ""
            ProductBoxes5(currentCounts(5)).Visible = False
            ProductBoxes5(currentCounts(5)).Text = ""
            ConcentrationBoxes5(currentCounts(5)).Visible = False
            ConcentrationBoxes5(currentCounts(5)).Text = ""
            ProductPictures5(currentCounts(5)).Visible = False
            ReadingBoxes5(currentCounts(5)).Visible = False
            ReadingBoxes5(currentCounts(5)).Text = ""
            WeightBoxes5(currentCounts(5)).Visible = False
            WeightBoxes5(currentCounts(5)).Text = ""

            HelpPictures5(currentCounts(5)).Visible = False

            BrandBoxes5(currentCounts(5) - 1).Focus()

        ElseIf currentCounts(5) = 1 Then

            ' One row left: the text is cleared and the count stays at 1.
            BrandBoxes5(0).Text = ""
            DescriptionBoxes5(0).Text = ""
            ProductBoxes5(0).Text = ""
            ConcentrationBoxes5(0).Text = ""
            ReadingBoxes5(0).Text = ""
            WeightBoxes5(0).Text = ""

            BrandBoxes5(0).Focus()

        End If
    End Sub

    ''' <summary>
    ''' Section 6 add, using the same clamp and validation as the other sections.
    ''' </summary>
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
        ' The add routine for section 6 is named AddStepSixRow rather than following the numbered
        ' pattern of the other five.
        AddStepSixRow()
    End Sub

    ''' <summary>
    ''' Removal for section 6, with Step6Panel as the active panel.
    ''' </summary>
    Private Sub RemoveRow6Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolButton13.Click
        ActivePanel = Step6Panel
        If currentCounts(6) > 1 Then
            ' With 3 rows, this leaves 2; index 2 is hidden and BrandBoxes6(1) gets focus.
            currentCounts(6) -= 1
            RowNumberLabels6(currentCounts(6)).Visible = False
            BrandBoxes6(currentCounts(6)).Visible = False
            BrandBoxes6(currentCounts(6)).Text = ""
            DescriptionBoxes6(currentCounts(6)).Visible = False
            DescriptionBoxes6(currentCounts(6)).Text = ""
            ProductBoxes6(currentCounts(6)).Visible = False
            ProductBoxes6(currentCounts(6)).Text = ""
            ConcentrationBoxes6(currentCounts(6)).Visible = False
            ConcentrationBoxes6(currentCounts(6)).Text = ""
            ProductPictures6(currentCounts(6)).Visible = False
            ReadingBoxes6(currentCounts(6)).Visible = False
            ReadingBoxes6(currentCounts(6)).Text = ""
            WeightBoxes6(currentCounts(6)).Visible = False
            WeightBoxes6(currentCounts(6)).Text = ""

            HelpPictures6(currentCounts(6)).Visible = False

            BrandBoxes6(currentCounts(6) - 1).Focus()

        ElseIf currentCounts(6) = 1 Then

            ' Single row: the fields are emptied in place, and the count is not changed.
            BrandBoxes6(0).Text = ""
            DescriptionBoxes6(0).Text = ""
            ProductBoxes6(0).Text = ""
            ConcentrationBoxes6(0).Text = ""
            ReadingBoxes6(0).Text = ""
            WeightBoxes6(0).Text = ""

            BrandBoxes6(0).Focus()

        End If
    End Sub

    ''' <summary>
    ''' ConvertUnits runs while isRunning still holds the previous mode.
    ''' </summary>
    Private Sub FirstOption_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles FirstOption.CheckedChanged
        ' When checked, the units are converted before isRunning becomes True and the choice-seven
        ' text is set. Unchecking does no conversion; it only clears isRunning and sets the False
        ' form of the text.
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
        ' Saving needs HasChanges to be set and HasDuplicateText to return False. Either check
        ' exits silently, with no message shown by this handler.
        If HasChanges = False Then Exit Sub
        Dim isDuplicate As Boolean = HasDuplicateText()
        If isDuplicate = True Then Exit Sub
        ' HasChanges is not reset here, so a later click saves again whenever no duplicates are
        ' found.
        SaveDosageData()
    End Sub

    Private Sub SecondOption_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles SecondOption.CheckedChanged
        ' Only the transition to checked is handled, and isRunning is not changed here. The
        ' flag is set only in FirstOption_CheckedChanged.
        If SecondOption.Checked = True Then
            ' Entries are loaded and converted before the choice-seven text is set to its False
            ' form, the same form FirstOption uses when it is unchecked.
            LoadAndConvertEntries()
            SetChoiceSevenText(False)
        End If
    End Sub

    Private Sub ClearInput_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ImageBox.Click
        ' Clicking the image empties the input box and hides RowPanel7 together. Nothing here
        ' shows the panel again.
        InputTextBox.Text = ""
        RowPanel7.Visible = False
    End Sub

    Private Sub RefreshTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles RefreshTimer.Tick
        ' The timer turns itself off first, so each time it is enabled it runs this layout pass
        ' once.
        RefreshTimer.Enabled = False
        Dim messageFont As Font = SystemFonts.MessageBoxFont
        Dim baseSize As Single = CSng(8.25)
        ' The ratio of the system message box font to 8.25 points. For example, a 9-point font
        ' gives about 1.09, while exactly 8.25 gives 1 and skips the focus pass below.
        Dim scaleFactor As Single = messageFont.Size / baseSize
        Dim index As Integer

        ' Scaling and centering run for every ratio, including 1.
        ScaleLayout(Me, messageFont)

        Utilities.CenterFormOnParent(Me)

        If scaleFactor <> 1 Then

            ' Counts here come from PoolSettings.CurrentCounters, not currentCounts. The loop runs
            ' from 1 to the count and subtracts 1, so a count of 3 visits indexes 0, 1 and 2, and
            ' a count of 0 skips the loop. Each visited row focuses its product box and then its
            ' reading box.
            For index = 1 To PoolSettings.CurrentCounters.PhReducerCount
                ProductBoxes1(index - 1).Focus()
                ReadingBoxes1(index - 1).Focus()
            Next

            ' Same product-then-reading focus pass for section 2, bounded by PhIncreaserCount.
            For index = 1 To PoolSettings.CurrentCounters.PhIncreaserCount
                ProductBoxes2(index - 1).Focus()
                ReadingBoxes2(index - 1).Focus()
            Next

            ' Section 3 pass, bounded by AlkalinityReducerCount.
            For index = 1 To PoolSettings.CurrentCounters.AlkalinityReducerCount
                ProductBoxes3(index - 1).Focus()
                ReadingBoxes3(index - 1).Focus()
            Next

            ' Section 4 pass, bounded by AlkalinityIncreaserCount.
            For index = 1 To PoolSettings.CurrentCounters.AlkalinityIncreaserCount
                ProductBoxes4(index - 1).Focus()
                ReadingBoxes4(index - 1).Focus()
            Next

            ' Section 5 pass, bounded by CalciumIncreaserCount.
            For index = 1 To PoolSettings.CurrentCounters.CalciumIncreaserCount
                ProductBoxes5(index - 1).Focus()
                ReadingBoxes5(index - 1).Focus()
            Next

            ' Section 6 pass, bounded by CyanuricIncreaserCount.
            For index = 1 To PoolSettings.CurrentCounters.CyanuricIncreaserCount
                ProductBoxes6(index - 1).Focus()
                ReadingBoxes6(index - 1).Focus()
            Next

            ' Next, the first brand box of each of sections 2 to 6 that has rows is focused in
            ' turn.
            If PoolSettings.CurrentCounters.PhIncreaserCount > 0 Then
                BrandBoxes2(0).Focus()
            End If

            If PoolSettings.CurrentCounters.AlkalinityReducerCount > 0 Then
                BrandBoxes3(0).Focus()
            End If

            If PoolSettings.CurrentCounters.AlkalinityIncreaserCount > 0 Then
                BrandBoxes4(0).Focus()
            End If

            If PoolSettings.CurrentCounters.CalciumIncreaserCount > 0 Then
                BrandBoxes5(0).Focus()
            End If

            If PoolSettings.CurrentCounters.CyanuricIncreaserCount > 0 Then
                BrandBoxes6(0).Focus()
            End If

            ' Final focus goes to BrandBoxes1(0) if section 1 has rows, otherwise to the first
            ' later section with a positive count. If all six counts are 0, no focus call in this
            ' block runs.
            If PoolSettings.CurrentCounters.PhReducerCount > 0 Then
                BrandBoxes1(0).Focus()
            ElseIf PoolSettings.CurrentCounters.PhIncreaserCount > 0 Then
                BrandBoxes2(0).Focus()
            ElseIf PoolSettings.CurrentCounters.AlkalinityReducerCount > 0 Then
                BrandBoxes3(0).Focus()
            ElseIf PoolSettings.CurrentCounters.AlkalinityIncreaserCount > 0 Then
                BrandBoxes4(0).Focus()
            ElseIf PoolSettings.CurrentCounters.CalciumIncreaserCount > 0 Then
                BrandBoxes5(0).Focus()
            ElseIf PoolSettings.CurrentCounters.CyanuricIncreaserCount > 0 Then
                BrandBoxes6(0).Focus()
            End If

        End If
    End Sub
#End Region

End Class
