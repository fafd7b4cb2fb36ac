' Prints the DGV1 grid as a paged table under a customer and profile heading, handles clicks that
' open or close the info panel, and adds a date-column row comparer and an alert-level enum.
' PrepareReport runs on BeginPrint before any page is drawn: it builds the two string formats, the
' total of visible column widths (pageWidth) and the heading text (currentText), and resets the
' shared counters. RenderPage then uses _lineHeight as the page number, pageHeight as the index of
' the next row to print and drawHeader as a flag to repeat the heading. Whenever the next row
' would not fit, it returns early with HasMorePages set.
#Region "Imports"
Imports System.Drawing.Printing
#End Region

Partial Public Class PoolChemistryForm
    Inherits System.Windows.Forms.Form

#Region "RegionDeclaration"

#End Region

#Region "Printing"


    ''' <summary>
    ''' Runs once per print job, so every job starts again at page 1 and row 0 with a freshly built
    ''' heading.
    ''' </summary>
    Private Sub PrepareReport(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        ' Despite its name, this format aligns text to the Far side; RenderPage uses it for every
        ' data column except 0 and 1.
        leftStringFormat = New StringFormat
        leftStringFormat.Alignment = StringAlignment.Far
        leftStringFormat.LineAlignment = StringAlignment.Center
        leftStringFormat.Trimming = StringTrimming.EllipsisCharacter

        _centerFormat = New StringFormat
        _centerFormat.Alignment = StringAlignment.Center
        _centerFormat.LineAlignment = StringAlignment.Center
        _centerFormat.Trimming = StringTrimming.EllipsisCharacter

        ' Colum-Kennzahlen berechnen
        pageWidth = 0
        ' Only visible columns are added to the total, and RenderPage scales each column to the
        ' printable width by this total.
        For i As Short = 0 To DGV1.Columns.Count - 1
            If DGV1.Columns(i).Visible = True Then
                pageWidth = pageWidth + DGV1.Columns(i).Width
            End If
        Next


        ' Heading line one is the localized label and the customer id, followed by Street2 and
        ' then mobile and Phone2 inside parentheses; " - " appears only when Street2 and at least
        ' one number are present.
        currentText = Utilities.GetLocalizedString("T0326") & PoolSettings.SpaceText & PoolSettings.ActiveCustomer.CustomerId.ToString & " ("
        If PoolSettings.ActiveCustomer.Street2 <> "" Then
            currentText &= PoolSettings.ActiveCustomer.Street2
            ' Two numbers are joined by a single space, and an empty one is left out, so the
            ' parentheses may also end up empty.
            If PoolSettings.ActiveCustomer.Mobile <> "" Or PoolSettings.ActiveCustomer.Phone2 <> "" Then
                currentText &= " - "
                If PoolSettings.ActiveCustomer.Mobile <> "" Then
                    currentText &= PoolSettings.ActiveCustomer.Mobile
                    If PoolSettings.ActiveCustomer.Phone2 <> "" Then
                        currentText = currentText & " " & PoolSettings.ActiveCustomer.Phone2
                    End If
                Else
                    currentText &= PoolSettings.ActiveCustomer.Phone2
                End If
            End If
        ElseIf PoolSettings.ActiveCustomer.Mobile <> "" Or PoolSettings.ActiveCustomer.Phone2 <> "" Then
            If PoolSettings.ActiveCustomer.Mobile <> "" Then
                currentText &= PoolSettings.ActiveCustomer.Mobile
                If PoolSettings.ActiveCustomer.Phone2 <> "" Then
                    currentText = currentText & " " & PoolSettings.ActiveCustomer.Phone2
                End If
            Else
                currentText &= PoolSettings.ActiveCustomer.Phone2
            End If
        End If
        currentText &= ")" & vbCrLf

        ' The profile shown is picked by the value of the main form's SecondNumericUpDown2
        ' control, and its number replaces the "|1" placeholder in the localized text.
        currentText &= Utilities.GetLocalizedString("T0263", "|1", PoolSettings.CustomerProfiles(CInt(App.Forms.MainForm.SecondNumericUpDown2.Value)).Number.ToString) &
                        " (" & PoolSettings.CustomerProfiles(CInt(App.Forms.MainForm.SecondNumericUpDown2.Value)).Name & ")"
        ' Wenn STT-Thresholds gesetzt sind
        If PoolSettings.CurrentOptions.ShowTotals Or PoolSettings.CurrentOptions.ShowNotes Then
            ' The T0302 line is added only when at least one of the two options is on, and each
            ' option then adds its own line below it.
            currentText &= vbCrLf & Utilities.GetLocalizedString("T0302")
            If PoolSettings.CurrentOptions.ShowTotals Then
                currentText &= vbCrLf & Utilities.GetLocalizedString("T0303")
            End If
            If PoolSettings.CurrentOptions.ShowNotes Then
                ' The chemical name is looked up by the secondary profile's Concentr_Main value
                ' and replaces "|1" in the T0304 text.
                currentText &= vbCrLf & Utilities.GetLocalizedString("T0304", "|1", PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main))
            End If
        End If


        ' First Page to Prnt
        _lineHeight = 1

        ' Yes, has to be continued on nxt Page
        drawHeader = True
        ' pageHeight is used as a row index, not a height; RenderPage continues from this row on
        ' each page.
        pageHeight = 0

    End Sub

    ''' <summary>
    ''' Called once per page; a page ends either when the next row would cross the bottom margin or
    ''' when all rows are printed.
    ''' </summary>
    Private Sub RenderPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        '---------------------------------------------------
        ' STEP #1 - Drucken der Überschrift (das erste Mal)
        '---------------------------------------------------
        Dim MyMainHeaderFont As New Font("Arial", 9, FontStyle.Bold)
        ' The header and data fonts are one point larger than the grid font, and the small font
        ' used for column 0 keeps the grid's own size.
        Dim myTableHeaderFont As New Font(DGV1.Font.Name, DGV1.Font.SizeInPoints + 1, FontStyle.Regular)
        Dim myDataGridFont As New Font(DGV1.Font.Name, DGV1.Font.SizeInPoints + 1, FontStyle.Regular)
        Dim myDataSmallGridFont As New Font(DGV1.Font.Name, DGV1.Font.SizeInPoints, FontStyle.Regular)
        'maybe a much smaller font to print informative DGV colums

        Dim i As Short
        Dim iRow As Short
        Dim j As Short
        ' Short is enough because each value is a scaled pixel width that fits within the page
        ' margin.
        Dim myHeaderWidthCalculater As Short

        Dim myMargin As Rectangle = e.MarginBounds
        Dim myCurrentTop As Short = myMargin.Top
        Dim myCurrenLeft As Short = myMargin.Left

        ' Column positions, widths and the row height are worked out on the first page only, and
        ' later pages reuse the values stored in the three lists.
        If _lineHeight = 1 Then

            Dim columnWidthTotalDistribution(DGV1.Columns.Count - 1) As Object

            For j = 0 To DGV1.Columns.Count - 1

                ' columnWidth adaptation
                If j = 0 Then
                    ' Column 0 gets its width plus the column count minus 2; with 16 columns that
                    ' adds 14 pixels.
                    columnWidthTotalDistribution(j) = DGV1.Columns(j).Width + DGV1.Columns.Count - 2
                ElseIf j = 14 Then
                    'no width for length column
                    columnWidthTotalDistribution(j) = 0
                Else
                    ' Column 14 is given zero width, and the other columns lose one pixel each.
                    columnWidthTotalDistribution(j) = DGV1.Columns(j).Width - 1
                End If

                ' The expression reduces to width × margin width / pageWidth; for example, 100 px
                ' × 650 / 800 = 81.25, which is floored to 81.
                myHeaderWidthCalculater =
                    Math.Floor(columnWidthTotalDistribution(j) / pageWidth * pageWidth * (myMargin.Width / pageWidth))
                ' All header and data rows use the height measured for the tallest column header
                ' plus 28.
                Dim headerHeight As Single = e.Graphics.MeasureString(DGV1.Columns(j).HeaderText, myTableHeaderFont, myHeaderWidthCalculater).Height + 28
                ' nHeight ends up as the tallest wrapped header height plus 28, and RenderPage
                ' uses it as the height of both header and data rows.
                If j = 0 OrElse headerHeight > Me.nHeight Then
                    Me.nHeight = headerHeight
                End If

                ' The lists are indexed by column position, so column 14 still takes a slot, which
                ' keeps oColumnLefts(i) in line with column i.
                oColumnLefts.Add(myCurrenLeft)
                oColumnWidths.Add(myHeaderWidthCalculater)
                oColumnTypes.Add(DGV1.Columns(j).GetType)
                myCurrenLeft = myCurrenLeft + myHeaderWidthCalculater

            Next

        End If

        ' pageHeight is the next row index, so the loop resumes where the previous page stopped.
        Do While pageHeight < DGV1.Rows.Count

            Dim objRow As DataGridViewRow = DGV1.Rows(pageHeight)

            ' myCurrentTop is the top of the last drawn band, so the next row would end at
            ' myCurrentTop + 2 × nHeight. On a new page this check also leaves room for the table
            ' header plus one row.
            If myCurrentTop + 2 * nHeight > e.MarginBounds.Height + e.MarginBounds.Top Then

                ' The row index is not advanced, so this row becomes the first row on the next
                ' page, under a repeated header.
                drawHeader = True
                ' Next Page!
                _lineHeight += 1
                e.HasMorePages = True
                ' The early return skips the disposal at the end of the method, so the fonts are
                ' disposed here as well.
                MyMainHeaderFont.Dispose()
                myTableHeaderFont.Dispose()
                myDataGridFont.Dispose()
                myDataSmallGridFont.Dispose()
                Return
            End If

            If drawHeader = True Then
                ' The heading is drawn above the top margin, placed by its wrapped height plus 5
                ' so that it ends just above the table.
                e.Graphics.DrawString(currentText, MyMainHeaderFont, Brushes.Black, CType(e.MarginBounds.Left, Single),
                                           CType(e.MarginBounds.Top, Single) - e.Graphics.MeasureString(currentText,
                                                                                                        MyMainHeaderFont, e.MarginBounds.Width).Height - 5)

                myCurrentTop = e.MarginBounds.Top
                '
                ' Draw Table Header
                i = 0
                For Each cell_header As DataGridViewColumn In DGV1.Columns
                    ' Column 14 is skipped, but i still advances, so every other column keeps its
                    ' own position from the lists.
                    If cell_header.Index <> 14 Then 'no width for length column

                        e.Graphics.FillRectangle(Brushes.LightGray,
                                                  New Rectangle(CType(oColumnLefts(i), Integer), myCurrentTop, oColumnWidths(i), nHeight))

                        e.Graphics.DrawRectangle(Pens.Black,
                                                  New Rectangle(CType(oColumnLefts(i), Integer), myCurrentTop, oColumnWidths(i), nHeight))

                        ' The header text uses each column's inherited fore colour and is centred
                        ' in a grey, black-outlined cell.
                        Using headerBrush As New SolidBrush(cell_header.InheritedStyle.ForeColor)
                            e.Graphics.DrawString(cell_header.HeaderText, myTableHeaderFont,
                                                  headerBrush,
                                                  New RectangleF(CType(oColumnLefts(i), Single), myCurrentTop, oColumnWidths(i), nHeight), _centerFormat)
                        End Using
                    End If
                    i = i + 1
                Next

                drawHeader = False
            End If ' Print Table-Header


            ' Main Loops of Data-Lines
            '===============================================
            myCurrentTop = myCurrentTop + nHeight
            iRow = 0
            ' iRow counts cells, so each cell uses the layout of its own column index.
            For Each cell_mess As DataGridViewCell In objRow.Cells
                If iRow <> 14 Then ' no width for length column
                    ' An empty cell value is replaced in the grid itself with an empty string, so
                    ' ToString below has text to draw.
                    If cell_mess.Value = Nothing Then
                        cell_mess.Value = ""
                    End If

                    Dim cellBrush As New SolidBrush(cell_mess.InheritedStyle.ForeColor)
                    ' Column 0 uses the small font, centred; column 1 uses the normal font,
                    ' centred; all other columns use the normal font with the Far-aligned format.
                    Select Case iRow
                        Case 0
                            e.Graphics.DrawString(cell_mess.Value.ToString,
                                                  myDataSmallGridFont,
                                                  cellBrush,
                                                  New RectangleF(CType(oColumnLefts(iRow), Single), myCurrentTop, oColumnWidths(iRow), nHeight),
                                                  _centerFormat)
                        Case 1
                            e.Graphics.DrawString(cell_mess.Value.ToString,
                                                  myDataGridFont,
                                                  cellBrush,
                                                  New RectangleF(CType(oColumnLefts(iRow), Single), myCurrentTop, oColumnWidths(iRow), nHeight),
                                                  _centerFormat)
                        Case Else
                            e.Graphics.DrawString(cell_mess.Value.ToString,
                                                  myDataGridFont,
                                                  cellBrush,
                                                  New RectangleF(CType(oColumnLefts(iRow), Single), myCurrentTop, oColumnWidths(iRow), nHeight),
                                                  leftStringFormat)
                    End Select
                    cellBrush.Dispose()

                    ' Add vertical Lines of each cell data
                    e.Graphics.DrawRectangle(Pens.Black,
                                             New Rectangle(CType(oColumnLefts(iRow), Integer), myCurrentTop, oColumnWidths(iRow), nHeight))
                End If
                iRow = iRow + 1
            Next
            ' Only a completed row advances the index, which is then checked against the row count
            ' to decide whether another page is needed.
            pageHeight += 1
            j = j + 1
        Loop
        ' Reached only after every row is printed, and this ends the print job.
        e.HasMorePages = False
        MyMainHeaderFont.Dispose()
        myTableHeaderFont.Dispose()
        myDataGridFont.Dispose()
        myDataSmallGridFont.Dispose()


    End Sub

#End Region

#Region "Info"

    ''' <summary>
    ''' Hides the info panel; each picture click below shows it with a category number.
    ''' </summary>
    Private Sub HideInfoPanel(ByVal sender As Object, ByVal e As EventArgs) Handles picClose.Click
        pnlInfo.Visible = False
    End Sub

    Private Sub SelectCategoryOne(ByVal sender As Object, ByVal e As EventArgs) Handles picCorrMethod.Click
        ShowInfoPanel(1)
    End Sub

    Private Sub SelectCategoryTwo(ByVal sender As Object, ByVal e As EventArgs) Handles picStartParam.Click
        ShowInfoPanel(2)
    End Sub

    Private Sub SelectCategoryThree(ByVal sender As Object, ByVal e As EventArgs) Handles picOptions.Click
        ShowInfoPanel(3)
    End Sub

    Private Sub SelectCategoryFour(ByVal sender As Object, ByVal e As EventArgs) Handles picStartCorrection.Click
        ShowInfoPanel(4)
    End Sub

    Private Sub SelectCategoryFive(ByVal sender As Object, ByVal e As EventArgs) Handles picSIresult.Click
        ShowInfoPanel(5)
    End Sub

    Private Sub SelectCategoryAll(ByVal sender As Object, ByVal e As EventArgs) Handles picWaterBalance.Click
        ' The water balance picture opens category 0, and the pictures above open categories 1 to
        ' 5.
        ShowInfoPanel(0)
    End Sub

    ''' <summary>
    ''' Clicking the interpretation hides it, stops its timer, and shows the localized prompt to
    ''' click for a comment.
    ''' </summary>
    Private Sub ResetInterpretation(ByVal sender As Object, ByVal e As EventArgs) Handles lblInterpretation.Click
        lblInterpretation.Visible = False
        TimInterpretation.Enabled = False
        lblClickForComment.Text = Utilities.GetLocalizedString("T1067")
        lblClickForComment.Visible = True
    End Sub

    ''' <summary>
    ''' The checkbox state is copied straight into the ShowLogo option.
    ''' </summary>
    Private Sub ToggleIcaStabilization(ByVal sender As Object, ByVal e As EventArgs) Handles chkICAstabilization.CheckedChanged
        If chkICAstabilization.Checked Then
            PoolSettings.CurrentOptions.ShowLogo = True
        ElseIf Not chkICAstabilization.Checked Then
            PoolSettings.CurrentOptions.ShowLogo = False
        End If
    End Sub

    ''' <summary>
    ''' The timer is stopped first so that the resize runs only once for each time the timer is
    ''' started.
    ''' </summary>
    Private Sub CenterAndResize(ByVal sender As Object, ByVal e As EventArgs) Handles TimResize.Tick
        TimResize.Enabled = False
        Dim captionHeight As Integer = Utilities.GetCaptionHeight()
        ' The border is half of the difference between the window size and the client size; for
        ' example, (1016 − 1000) / 2 = 8.
        Dim borderWidth As Integer = CInt((Me.Width - ClientSize.Width) / 2)
        Dim borderHeight As Integer = CInt((Me.Height - ClientSize.Height - captionHeight) / 2)
        Dim extraHeight As Integer = captionHeight + 2 * borderHeight
        Dim extraWidth As Integer = 2 * borderWidth
        If Not PoolSettings.IsDirty Then
            ' When settings are unchanged, the form is set to 1000 × 670 plus the frame, minus 6
            ' and 25; with a 16 px extraWidth the width becomes 1010.
            Me.Size = New Size(1000 + extraWidth - 6, 670 + extraHeight - 25)
        Else
            ' When settings have changed, the frame extras are added to the current size instead,
            ' before the same 6 and 25 are subtracted.
            Me.Size = New Size(Me.Width + extraWidth - 6, Me.Height + extraHeight - 25)
        End If
        Utilities.CenterFormOnParent(Me)
    End Sub

#End Region

#Region "Others"
    ''' <summary>
    ''' Sorts grid rows by the date in cell 14, which is the column the report skips.
    ''' </summary>
    Public Class DateRowComparer
        Implements IComparer
        Private customSortOrder As Integer

        Public Sub New(ByVal so As SortOrder)
            ' By default, sort ascending.
            customSortOrder = 1

            ' Test for descending and set the sort order.
            If so = SortOrder.Descending Then
                ' Descending flips the sign of every comparison, and any other sort order, such as
                ' None, stays ascending.
                customSortOrder = -1
            ElseIf so = SortOrder.Ascending Then
                customSortOrder = 1
            End If
        End Sub

        Public Function Compare(ByVal x As Object, ByVal y As Object) _
        As Integer Implements IComparer.Compare

            Dim returnVal As Integer
            Dim rowX As DataGridViewRow = CType(x, DataGridViewRow)
            Dim rowY As DataGridViewRow = CType(y, DataGridViewRow)

            ' Sort Method for Date Column
            returnVal = DateTime.Compare(CDate(rowX.Cells(14).Value), CDate(rowY.Cells(14).Value))

            ' Check for the custom sort order.
            Return returnVal * customSortOrder
        End Function

    End Class

    ''' <summary>
    ''' Values run from 1 to 5, so none of the named levels has the value 0.
    ''' </summary>
    Public Enum AlertLevel As Integer
        Gray = 1
        Green = 2
        Orange = 3
        Red = 4
        Warning = 5
    End Enum
#End Region

End Class
