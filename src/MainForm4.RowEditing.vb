' Lets the user edit one row of a grid in place and save it to a random-access file, delete a
' record by rebuilding that file, and blink two labels on a timer. The close-tool button switches
' between an edit state and a save state. Its tooltip text records which state is active, and an
' aqua cell colour marks the row being edited. Saving reads record selectedRow + 1 from file
' number 13 into PoolSettings.TreatmentLog, parses four "number unit" cells against the items of
' matching combo boxes, and writes the record back. Deleting copies every kept record into a
' temporary file that replaces the data file. Both assume grid row i is record i + 1 of file 13,
' opened with a 200-byte record length, and both refresh the grid through ReloadRecords when they
' complete.
Partial Public Class MainForm4
    Inherits System.Windows.Forms.Form

#Region "Declarations"

#Region "Variables"
#End Region

#Region "Procedures"
    ''' <summary>
    ''' A two-state toggle keyed on the button's tooltip. When the tooltip shows T0382, the selected
    ''' row's cells are unlocked for editing. Otherwise the edited row is validated, parsed and
    ''' written to file 13. Whichever branch runs to its end swaps the tooltip and icon, so the next
    ''' click takes the other branch.
    ''' </summary>
    Private Sub ToggleRowEdit(sender As Object, e As EventArgs) Handles CloseToolButton.Click

        Dim i As Integer
        Dim selectedRow As Integer
        Dim invalidInput As Boolean
        Dim unitJustFound As Boolean
        Dim unitFound As Boolean
        Dim separator As String
        Dim cellText As String
        Dim charPos As Integer
        Dim itemIndex As Integer
        Dim numberText As String
        Dim unitText As String

        If CloseToolButton.ToolTipText = Utilities.GetLocalizedString("T0382") Then

            If PagesGrid.RowCount > 0 Then

                PagesGrid.ReadOnly = False
                ' Only the first selected row is used. When no row is selected, the loop runs to
                ' completion and leaves i equal to Rows.Count, which the next check treats as "not
                ' found".
                For i = 0 To PagesGrid.Rows.Count - 1

                    If PagesGrid.Rows(i).Selected = True Then
                        selectedRow = i
                        Exit For
                    End If

                Next

                ' With no selected row, the ReadOnly switch made just above is undone and the
                ' button stays in its edit state.
                If i = PagesGrid.Rows.Count Then
                    PagesGrid.ReadOnly = True

                    Exit Sub
                End If

                PagesGrid.EditMode = DataGridViewEditMode.EditProgrammatically

                ' Every row is locked first, so that only the cells unlocked next can be edited.
                For i = 0 To PagesGrid.Rows.Count - 1
                    PagesGrid.Rows(i).ReadOnly = True
                Next

                For i = 0 To 4

                    ' Cells whose value is Nothing stay locked and uncoloured. If column 0 is one
                    ' of them, the save branch will not find this row, because it looks for the
                    ' aqua colour in column 0 only.
                    If PagesGrid.Item(i, selectedRow).Value IsNot Nothing Then
                        PagesGrid.Item(i, selectedRow).ReadOnly = False
                        PagesGrid.Item(i, selectedRow).Style.BackColor = Color.Aqua
                    End If

                Next

                ' BeginEdit(True) opens the current cell with its text selected. Icon 1 and
                ' tooltip T0401 then mark the save state for the next click.
                PagesGrid.EditMode = DataGridViewEditMode.EditOnEnter
                PagesGrid.BeginEdit(True)
                PagesGrid.Item(0, selectedRow).Selected = True
                CloseToolButton.Image = IconList.Images(1)
                CloseToolButton.ToolTipText = Utilities.GetLocalizedString("T0401")

            End If

        Else

            If PagesGrid.RowCount > 0 Then

                ' The row being edited is recognised only by the aqua back colour on its column 0
                ' cell. With no such row, i ends at Rows.Count and nothing is saved.
                For i = 0 To PagesGrid.Rows.Count - 1

                    If PagesGrid.Item(0, i).Style.BackColor = Color.Aqua Then
                        selectedRow = i
                        Exit For
                    End If
                Next
                If i = PagesGrid.Rows.Count Then Exit Sub

                ' EndEdit commits text still in an open editor to the cell value, so the checks
                ' below see what the user typed.
                PagesGrid.EndEdit()

                ' Column 0 must be non-blank after trimming and is cut to its first 50 characters.
                ' A blank or missing value shows a warning, reloads the grid and exits before the
                ' file is read or written.
                If PagesGrid.Item(0, selectedRow).Value IsNot Nothing Then

                    If PagesGrid.Item(0, selectedRow).Value.ToString.Trim <> "" Then

                        If PagesGrid.Item(0, selectedRow).Value.ToString.Trim.Length > 50 Then
                            PagesGrid.Item(0, selectedRow).Value = Mid(PagesGrid.Item(0, selectedRow).Value.ToString.Trim, 1, 50)
                        End If

                        ' The comparison uses the already-cut value, so a long name clashes with
                        ' another row if their first 50 characters match. Any clash warns, reloads
                        ' and exits without saving.
                        For i = 0 To PagesGrid.Rows.Count - 1

                            If i <> selectedRow Then

                                If PagesGrid.Item(0, i).Value.ToString.Trim = PagesGrid.Item(0, selectedRow).Value.ToString.Trim Then
                                    Utilities.CloseOpenForms()
                                    MessageBox.Show(Utilities.GetLocalizedString("T0402"), Utilities.GetLocalizedString("T0403"), MessageBoxButtons.OK, MessageBoxIcon.Warning)

                                    ReloadRecords()
                                    Exit Sub
                                End If

                            End If

                        Next

                    Else

                        Utilities.CloseOpenForms()
                        MessageBox.Show(Utilities.GetLocalizedString("T0404"), Utilities.GetLocalizedString("T0403"), MessageBoxButtons.OK, MessageBoxIcon.Warning)

                        ReloadRecords()

                        Exit Sub
                    End If

                Else

                    Utilities.CloseOpenForms()
                    MessageBox.Show(Utilities.GetLocalizedString("T0404"), Utilities.GetLocalizedString("T0403"), MessageBoxButtons.OK, MessageBoxIcon.Warning)

                    ReloadRecords()

                    Exit Sub
                End If


                Try
                    ' The whole record is read first, so fields not edited here keep their stored
                    ' values when the record is written back.
                    FileGet(13, PoolSettings.TreatmentLog, selectedRow + 1)

                    If PagesGrid.Item(0, selectedRow).Value IsNot Nothing Then
                        PoolSettings.TreatmentLog.Product = PagesGrid.Item(0, selectedRow).Value.ToString.Trim
                    End If

                    ' Parses column 1 from its last character backwards. Characters are prepended
                    ' to unitText one at a time until it equals an item of SourceComboBox, so the
                    ' shortest matching suffix wins. For example, with "kg" listed but not "g",
                    ' "12.5kg" fails on "g" and matches "kg" at position 5. charPos then drops to
                    ' 4, so the same pass starts reading the number, giving numberText "12.5".
                    If PagesGrid.Item(1, selectedRow).Value IsNot Nothing Then
                        cellText = PagesGrid.Item(1, selectedRow).Value.ToString.Trim
                        For charPos = cellText.Length To 1 Step -1

                            If unitFound = False Then

                                unitText = Mid(cellText, charPos, 1) & unitText

                                For itemIndex = 0 To SourceComboBox.Items.Count - 1

                                    If unitText = SourceComboBox.Items(itemIndex).ToString Then unitFound = True

                                    If unitFound = True Then

                                        ' Lowering the loop variable makes the rest of this pass
                                        ' examine the character just left of the unit. When the
                                        ' unit fills the whole cell, charPos stays on the unit's
                                        ' first character, which then fails the digit test. A cell
                                        ' holding only a unit, such as "kg", is therefore
                                        ' rejected.
                                        If cellText.Length > unitText.Length Then charPos -= 1
                                        unitJustFound = True

                                        Exit For
                                    End If
                                Next

                            End If

                            If unitFound = True Then

                                If unitJustFound = True Then

                                    ' separator becomes SpaceText only when the character left of
                                    ' the unit is not SpaceText; otherwise it stays empty. It is
                                    ' what joins number and unit when the cell is rebuilt.
                                    If Mid(cellText, charPos, 1) <> PoolSettings.SpaceText Then
                                        separator = PoolSettings.SpaceText
                                    End If

                                    unitJustFound = False
                                End If

                                ' Accepted number characters are ASCII codes 48 to 57 (the digits
                                ' 0 to 9), 44 (comma) and 46 (full stop). And binds tighter than
                                ' Or, so the test reads as digit, comma or full stop. SpaceText
                                ' characters are skipped, and anything else rejects the cell.
                                If Asc(Mid(cellText, charPos, 1)) >= 48 And Asc(Mid(cellText, charPos, 1)) <= 57 Or Asc(Mid(cellText, charPos, 1)) = 44 Or Asc(Mid(cellText, charPos, 1)) = 46 Then
                                    numberText = Mid(cellText, charPos, 1) & numberText
                                Else

                                    If Mid(cellText, charPos, 1) = PoolSettings.SpaceText Then
                                        Continue For
                                    Else
                                        ' On rejection the cell is rebuilt from the Amount and
                                        ' Unit already in the record, so the grid shows the stored
                                        ' value. invalidInput keeps those record fields unchanged
                                        ' below.
                                        PagesGrid.Item(1, selectedRow).Value = PoolSettings.TreatmentLog.Amount & PoolSettings.SpaceText & PoolSettings.TreatmentLog.Unit
                                        Utilities.CloseOpenForms()
                                        MessageBox.Show(Utilities.GetLocalizedString("M313"), Utilities.GetLocalizedString("M280"))
                                        invalidInput = True

                                        Exit For
                                    End If

                                End If

                            End If


                            ' Reaching the first character without matching any combo-box item
                            ' means the cell has no recognised unit, so it is rejected the same
                            ' way.
                            If unitFound = False Then
                                If charPos = 1 Then
                                    PagesGrid.Item(1, selectedRow).Value = PoolSettings.TreatmentLog.Amount & PoolSettings.SpaceText & PoolSettings.TreatmentLog.Unit
                                    Utilities.CloseOpenForms()
                                    MessageBox.Show(Utilities.GetLocalizedString("M313"), Utilities.GetLocalizedString("M280"))
                                    invalidInput = True

                                    Exit For
                                End If

                            End If

                        Next

                        ' FormatVolumeValue signals failure by returning the string "False"; any
                        ' other result is taken as the formatted number. Amount stores it after
                        ' ReplaceConfiguredSeparator, and Cost is recomputed from the new Amount
                        ' and Unit by ToBaseUnit.
                        If invalidInput = False Then
                            numberText = FormatVolumeValue(numberText, unitText)

                            If numberText <> "False" Then
                                PagesGrid.Item(1, selectedRow).Value = numberText & separator & unitText
                                PoolSettings.TreatmentLog.Amount = Utilities.ReplaceConfiguredSeparator(numberText)
                                PoolSettings.TreatmentLog.Unit = unitText
                                PoolSettings.TreatmentLog.Cost = ToBaseUnit(PoolSettings.TreatmentLog.Amount, PoolSettings.TreatmentLog.Unit)
                            Else

                                If numberText = "False" Then
                                    PagesGrid.Item(1, selectedRow).Value = PoolSettings.TreatmentLog.Amount & PoolSettings.SpaceText & PoolSettings.TreatmentLog.Unit
                                    Utilities.CloseOpenForms()
                                    MessageBox.Show(Utilities.GetLocalizedString("M313"), Utilities.GetLocalizedString("M280"))
                                End If
                            End If
                        End If

                    End If

                    ' The four column parsers share these flags and accumulators, so they must be
                    ' cleared between columns. A leftover unitFound would skip unit matching in
                    ' the next column, and leftover numberText would be prepended to its digits.
                    unitFound = False
                    unitJustFound = False
                    invalidInput = False
                    numberText = ""
                    separator = ""
                    unitText = ""

                    ' Column 2 is parsed the same way against CopiesComboBox items. A failure
                    ' restores Total and Notes in the cell. Success sets Total and Notes and
                    ' recomputes Discount with FromBaseUnit.
                    If PagesGrid.Item(2, selectedRow).Value IsNot Nothing Then
                        cellText = PagesGrid.Item(2, selectedRow).Value.ToString.Trim
                        For charPos = cellText.Length To 1 Step -1

                            If unitFound = False Then
                                unitText = Mid(cellText, charPos, 1) & unitText
                                For itemIndex = 0 To CopiesComboBox.Items.Count - 1
                                    If unitText = CopiesComboBox.Items(itemIndex).ToString Then
                                        unitFound = True
                                    End If

                                    If unitFound = True Then
                                        If cellText.Length > unitText.Length Then charPos -= 1
                                        unitJustFound = True
                                        Exit For
                                    End If
                                Next
                            End If

                            If unitFound = True Then
                                If unitJustFound = True Then

                                    If Mid(cellText, charPos, 1) <> PoolSettings.SpaceText Then
                                        separator = PoolSettings.SpaceText
                                    End If
                                    unitJustFound = False
                                End If

                                If Asc(Mid(cellText, charPos, 1)) >= 48 And Asc(Mid(cellText, charPos, 1)) <= 57 Or Asc(Mid(cellText, charPos, 1)) = 44 Or Asc(Mid(cellText, charPos, 1)) = 46 Then
                                    numberText = Mid(cellText, charPos, 1) & numberText
                                Else

                                    If Mid(cellText, charPos, 1) = PoolSettings.SpaceText Then
                                        Continue For
                                    Else
                                        PagesGrid.Item(2, selectedRow).Value = PoolSettings.TreatmentLog.Total & PoolSettings.SpaceText & PoolSettings.TreatmentLog.Notes
                                        Utilities.CloseOpenForms()
                                        MessageBox.Show(Utilities.GetLocalizedString("M314"), Utilities.GetLocalizedString("M315"))
                                        invalidInput = True
                                        Exit For
                                    End If
                                End If
                            End If


                            If unitFound = False Then
                                If charPos = 1 Then
                                    PagesGrid.Item(2, selectedRow).Value = PoolSettings.TreatmentLog.Total & PoolSettings.SpaceText & PoolSettings.TreatmentLog.Notes
                                    Utilities.CloseOpenForms()
                                    MessageBox.Show(Utilities.GetLocalizedString("M314"), Utilities.GetLocalizedString("M315"))
                                    invalidInput = True
                                    Exit For
                                End If
                            End If
                        Next
                        If invalidInput = False Then
                            numberText = FormatPerVolumeValue(numberText, unitText)
                            If numberText <> "False" Then
                                PagesGrid.Item(2, selectedRow).Value = numberText & separator & unitText
                                PoolSettings.TreatmentLog.Total = Utilities.ReplaceConfiguredSeparator(numberText)
                                PoolSettings.TreatmentLog.Notes = unitText
                                PoolSettings.TreatmentLog.Discount = FromBaseUnit(PoolSettings.TreatmentLog.Total, PoolSettings.TreatmentLog.Notes)
                            Else
                                If numberText = "False" Then
                                    PagesGrid.Item(2, selectedRow).Value = PoolSettings.TreatmentLog.Total & PoolSettings.SpaceText & PoolSettings.TreatmentLog.Notes
                                    Utilities.CloseOpenForms()
                                    MessageBox.Show(Utilities.GetLocalizedString("M314"), Utilities.GetLocalizedString("M315"))
                                End If
                            End If
                        End If

                    End If

                    unitFound = False
                    unitJustFound = False
                    invalidInput = False
                    numberText = ""
                    separator = ""
                    unitText = ""

                    ' Column 3 uses ModeComboBox items and ValidateLimitValue with "Reduction". It
                    ' stores the number as an Integer in Day and the unit in Operator.
                    If PagesGrid.Item(3, selectedRow).Value IsNot Nothing Then
                        cellText = PagesGrid.Item(3, selectedRow).Value.ToString.Trim
                        For charPos = cellText.Length To 1 Step -1

                            If unitFound = False Then
                                unitText = Mid(cellText, charPos, 1) & unitText
                                For itemIndex = 0 To ModeComboBox.Items.Count - 1
                                    If unitText = ModeComboBox.Items(itemIndex).ToString Then
                                        unitFound = True
                                    End If

                                    If unitFound = True Then
                                        If cellText.Length > unitText.Length Then charPos -= 1
                                        unitJustFound = True
                                        Exit For
                                    End If
                                Next
                            End If

                            If unitFound = True Then
                                If unitJustFound = True Then

                                    If Mid(cellText, charPos, 1) <> PoolSettings.SpaceText Then
                                        separator = PoolSettings.SpaceText
                                    End If
                                    unitJustFound = False
                                End If

                                If Asc(Mid(cellText, charPos, 1)) >= 48 And Asc(Mid(cellText, charPos, 1)) <= 57 Or Asc(Mid(cellText, charPos, 1)) = 44 Or Asc(Mid(cellText, charPos, 1)) = 46 Then
                                    numberText = Mid(cellText, charPos, 1) & numberText
                                Else

                                    If Mid(cellText, charPos, 1) = PoolSettings.SpaceText Then
                                        Continue For
                                    Else
                                        PagesGrid.Item(3, selectedRow).Value = PoolSettings.TreatmentLog.Day & PoolSettings.SpaceText & PoolSettings.TreatmentLog.[Operator]
                                        Utilities.CloseOpenForms()
                                        MessageBox.Show(Utilities.GetLocalizedString("M316"), Utilities.GetLocalizedString("M295"))
                                        invalidInput = True
                                        Exit For
                                    End If
                                End If
                            End If


                            If unitFound = False Then
                                If charPos = 1 Then
                                    PagesGrid.Item(3, selectedRow).Value = PoolSettings.TreatmentLog.Day & PoolSettings.SpaceText & PoolSettings.TreatmentLog.[Operator]
                                    Utilities.CloseOpenForms()
                                    MessageBox.Show(Utilities.GetLocalizedString("M316"), Utilities.GetLocalizedString("M295"))
                                    invalidInput = True

                                    Exit For
                                End If
                            End If

                        Next

                        If invalidInput = False Then
                            numberText = ValidateLimitValue(numberText, "Reduction")
                            If numberText <> "False" Then
                                PagesGrid.Item(3, selectedRow).Value = numberText & separator & unitText
                                ' CDec then CInt turns the text into an Integer. CInt rounds a
                                ' fraction to the nearest whole number with halves going to the
                                ' even one, so 2.5 becomes 2 and 3.5 becomes 4.
                                PoolSettings.TreatmentLog.Day = CInt(CDec(Utilities.ReplaceConfiguredSeparator(numberText)))
                                PoolSettings.TreatmentLog.[Operator] = unitText
                            Else

                                If numberText = "False" Then
                                    PagesGrid.Item(3, selectedRow).Value = PoolSettings.TreatmentLog.Day & PoolSettings.SpaceText & PoolSettings.TreatmentLog.[Operator]
                                    Utilities.CloseOpenForms()
                                    MessageBox.Show(Utilities.GetLocalizedString("M316"), Utilities.GetLocalizedString("M295"))
                                End If
                            End If
                        End If

                    End If

                    unitFound = False
                    unitJustFound = False
                    invalidInput = False
                    numberText = ""
                    separator = ""
                    unitText = ""

                    ' Column 4 follows the same pattern with FormatComboBox items and
                    ' ValidateLimitValue with "Maximum", storing into Month and Period.
                    If PagesGrid.Item(4, selectedRow).Value IsNot Nothing Then
                        cellText = PagesGrid.Item(4, selectedRow).Value.ToString.Trim
                        For charPos = cellText.Length To 1 Step -1

                            If unitFound = False Then
                                unitText = Mid(cellText, charPos, 1) & unitText
                                For itemIndex = 0 To FormatComboBox.Items.Count - 1
                                    If unitText = FormatComboBox.Items(itemIndex).ToString Then
                                        unitFound = True
                                    End If

                                    If unitFound = True Then
                                        If cellText.Length > unitText.Length Then charPos -= 1
                                        unitJustFound = True
                                        Exit For
                                    End If
                                Next
                            End If

                            If unitFound = True Then

                                If unitJustFound = True Then
                                    If Mid(cellText, charPos, 1) <> PoolSettings.SpaceText Then
                                        separator = PoolSettings.SpaceText
                                    End If
                                    unitJustFound = False
                                End If

                                If Asc(Mid(cellText, charPos, 1)) >= 48 And Asc(Mid(cellText, charPos, 1)) <= 57 Or Asc(Mid(cellText, charPos, 1)) = 44 Or Asc(Mid(cellText, charPos, 1)) = 46 Then
                                    numberText = Mid(cellText, charPos, 1) & numberText
                                Else
                                    If Mid(cellText, charPos, 1) = PoolSettings.SpaceText Then
                                        Continue For
                                    Else
                                        PagesGrid.Item(4, selectedRow).Value = PoolSettings.TreatmentLog.Month & PoolSettings.SpaceText & PoolSettings.TreatmentLog.Period
                                        Utilities.CloseOpenForms()
                                        MessageBox.Show(Utilities.GetLocalizedString("M317"), Utilities.GetLocalizedString("M295"))
                                        invalidInput = True

                                        Exit For
                                    End If
                                End If

                            End If

                            If unitFound = False Then
                                If charPos = 1 Then
                                    PagesGrid.Item(4, selectedRow).Value = PoolSettings.TreatmentLog.Month & PoolSettings.SpaceText & PoolSettings.TreatmentLog.Period
                                    Utilities.CloseOpenForms()
                                    MessageBox.Show(Utilities.GetLocalizedString("M317"), Utilities.GetLocalizedString("M295"))
                                    invalidInput = True

                                    Exit For
                                End If
                            End If

                        Next

                        If invalidInput = False Then
                            numberText = ValidateLimitValue(numberText, "Maximum")
                            If numberText <> "False" Then
                                PagesGrid.Item(4, selectedRow).Value = numberText & separator & unitText
                                PoolSettings.TreatmentLog.Month = CInt(CDec(Utilities.ReplaceConfiguredSeparator(numberText)))
                                PoolSettings.TreatmentLog.Period = unitText
                            Else
                                If numberText = "False" Then
                                    PagesGrid.Item(4, selectedRow).Value = PoolSettings.TreatmentLog.Month & PoolSettings.SpaceText & PoolSettings.TreatmentLog.Period
                                    Utilities.CloseOpenForms()
                                    MessageBox.Show(Utilities.GetLocalizedString("M317"), Utilities.GetLocalizedString("M295"))
                                End If
                            End If
                        End If

                    End If

                    ' The record is written back to the same record number it was read from. Any
                    ' exception between the read and this write ends the save with an error message;
                    ' the button and grid are still reset below.
                    FilePut(13, PoolSettings.TreatmentLog, selectedRow + 1)

                Catch saveError As Exception
                    ' Shows the exception's own message text rather than a localized one.
                    Utilities.CloseOpenForms()
                    MessageBox.Show(saveError.Message, Utilities.GetLocalizedString("T0403"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

                ' Icon 0 and tooltip T0382 return the toggle to its edit state for the next click.
                CloseToolButton.Image = IconList.Images(0)
                CloseToolButton.ToolTipText = Utilities.GetLocalizedString("T0382")

                ReloadRecords()

            End If

        End If

    End Sub

    ''' <summary>
    ''' Deletes the selected record by rebuilding the data file without it. The file is backed up,
    ''' every other record is copied in order into a temporary file, and the temporary file replaces
    ''' the original. The loop runs to the count in CurrentCounters, so that count must equal the
    ''' number of records in file 13 for every kept record to be copied.
    ''' </summary>
    Private Sub DeleteSelectedRecord(sender As Object, e As EventArgs) Handles HelpToolButton.Click

        Dim backupPath As String
        Dim dataPath As String

        Dim restoreFailed As Boolean

        Dim selectedRow, i As Integer
        Dim answer As Object, tempPath As String
        Dim fileError, renameError As Exception

        If PagesGrid.RowCount = 0 Then
            Utilities.CloseOpenForms()
            MessageBox.Show(Utilities.GetLocalizedString("M047"), Utilities.GetLocalizedString("M048"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If
        If PagesGrid.SelectedRows.Count = 0 Then
            Utilities.CloseOpenForms()
            MessageBox.Show(Utilities.GetLocalizedString("M049"), Utilities.GetLocalizedString("M050"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)

            Exit Sub
        End If

        ' Asks for confirmation on the first selected row, putting its column 0 value in place of
        ' "|1" in message M051, with No as the default button. A Yes leaves selectedRow at that
        ' row's index for the copy loop.
        For selectedRow = 0 To PagesGrid.Rows.Count - 1
            If PagesGrid.Rows(selectedRow).Selected = True Then
                answer = DialogResult
                Utilities.CloseOpenForms()
                answer = MessageBox.Show(Utilities.GetLocalizedString("M051", "|1", PagesGrid.Item(0, selectedRow).Value), Utilities.GetLocalizedString("M048"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                If answer = DialogResult.No Then
                    Exit Sub
                End If
                If answer = DialogResult.Yes Then
                    Exit For
                End If
            End If
        Next

        ' Visual Basic's FileCopy raises an error on a file it has open, so file 13 is closed
        ' first. On a failed copy the file is reopened with the same 200-byte record length before
        ' leaving.
        FileClose(13)

        backupPath = Application.StartupPath & "\" & PoolSettings.ResourceName29
        dataPath = Application.StartupPath & "\" & PoolSettings.ResourceName19

        Try
            FileCopy(dataPath, backupPath)
        Catch fileError
            Utilities.CloseOpenForms()
            MessageBox.Show(Utilities.GetLocalizedString("M052") & vbNewLine & vbNewLine & Utilities.GetLocalizedString("M053"), Utilities.GetLocalizedString("M054"), MessageBoxButtons.OK)

            FileOpen(13, dataPath, OpenMode.Random, , , 200)

            Exit Sub
        End Try

        ' File 14 uses the same 200-byte record length as file 13, so each record keeps its layout
        ' when copied.
        FileOpen(13, dataPath, OpenMode.Random, , , 200)

        tempPath = Application.StartupPath & "\" & PoolSettings.ResourceName27
        FileOpen(14, tempPath, OpenMode.Random, , , 200)

        ' FilePut with record number -1 writes at the current position, so kept records land in
        ' file 14 one after another with no gap. For example, with a count of 5 and selectedRow 2,
        ' records 1, 2, 4 and 5 become records 1 to 4 of the temporary file.
        For i = 1 To PoolSettings.CurrentCounters.PhosphateRemoverCount

            FileGet(13, PoolSettings.TreatmentLog, i)
            ' Skip the record being deleted
            If i <> selectedRow + 1 Then FilePut(14, PoolSettings.TreatmentLog, -1)

        Next
        FileClose(13)
        FileClose(14)
        ' The in-memory count is lowered before the swap, so the value written to record 1 of file
        ' number 1 already reflects the deletion. That file number is not opened in this method.
        PoolSettings.CurrentCounters.PhosphateRemoverCount = PoolSettings.CurrentCounters.PhosphateRemoverCount - 1
        restoreFailed = False

        ' Kill then Rename replaces the data file with the temporary one. If either step or the
        ' counter write throws, the backup is kept, the message lists the backup and data paths,
        ' and restoreFailed routes to shutdown instead of reopening file 13.
        Try
            Kill(dataPath)
            Rename(tempPath, dataPath)
            FilePut(1, PoolSettings.CurrentCounters, 1)

        Catch renameError
            FileClose(13)
            FileClose(14)

            Utilities.CloseOpenForms()
            MessageBox.Show(Utilities.GetLocalizedString("M055") & vbNewLine & vbNewLine & Utilities.GetLocalizedString("M056", "|1", Application.StartupPath) & vbNewLine & backupPath & vbNewLine & Utilities.GetLocalizedString("M057") & vbNewLine & dataPath & vbNewLine & vbNewLine & Utilities.GetLocalizedString("M058"), Utilities.GetLocalizedString("M059"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            restoreFailed = True
        End Try

        Try
            ' The backup is removed only after a successful swap, and any error while removing it
            ' is ignored.
            If restoreFailed = False Then Kill(backupPath)

        Catch fileError
        End Try

        ' Application.Exit only begins shutdown and returns, so Exit Sub is still needed to stop
        ' file 13 being reopened after a failed swap.
        If restoreFailed = True Then

            Application.Exit()
            Exit Sub
        End If

        ' Reopening file 13 with the same 200-byte record length restores the handle that
        ' ToggleRowEdit reads and writes, before the grid is reloaded.
        FileOpen(13, dataPath, OpenMode.Random, , , 200)

        ReloadRecords()

    End Sub

    ''' <summary>
    ''' Blinks ProgressLabel and ErrorLabel by flipping both visibilities each tick, counting ticks
    ''' in pageIndex until it reaches maxTicks, then stopping the timer. The interval is set from
    ''' the state just entered, so ProgressLabel is hidden for 400 ms and shown for 1000 ms. For
    ''' example, with pageIndex 0 and maxTicks 6, six flips return both labels to their starting
    ''' state and the seventh tick disables the timer. pageIndex is not reset here, so re-enabling
    ''' the timer blinks again only if pageIndex has been lowered below maxTicks.
    ''' </summary>
    Private Sub BlinkTimer_Tick(sender As Object, e As EventArgs) Handles RefreshTimer.Tick

        If pageIndex < maxTicks Then

            ProgressLabel.Visible = Not ProgressLabel.Visible
            ErrorLabel.Visible = Not ErrorLabel.Visible

            If ProgressLabel.Visible = False Then
                RefreshTimer.Interval = 400
            Else
                RefreshTimer.Interval = 1000
            End If

            pageIndex += 1
        Else

            RefreshTimer.Enabled = False
        End If

    End Sub

    Private Sub DataGrid_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles PagesGrid.CellContentClick

    End Sub

#End Region

#End Region

End Class
