' Shows one customer's series of pool water analyses in a 14-column grid, lets the user add, edit
' and delete rows, writes the rows back to record files 1 and 3 with FileGet and FilePut, and
' prints the grid as a paged table. Rows are added through the date/time panel (AddSeriesButton,
' then OkButton) or opened for editing with EditSeriesButton. Every finished cell edit goes
' through DataGrid_CellEndEdit, which reformats the value, recomputes derived columns 4 and 12 and
' sets HasUnsavedChanges. For the first ReadCount+1 rows, grid row k stays paired with record
' number PoolSettings.ExposureHours(k); DeleteSeriesButton_Click keeps that pairing and queues
' removed record numbers in DaysSinceTest for SaveTable. Printing runs PrintTableButton_Click,
' then BeginPrint, which builds the title and resets counters, then PrintPage, which lays out
' columns on page 1 and draws rows until each page is full.
Imports System.Drawing.Printing

Public Class AnalysesTableForm
    ''' <summary>
    ''' Far-aligned, vertically centred, ellipsis-trimmed format for numeric cells when printing;
    ''' TablePrintDocument_BeginPrint creates it anew for each print job.
    ''' </summary>
    Dim RightFormat As StringFormat
    ''' <summary>
    ''' Centred format for printed header text and the date and time columns.
    ''' </summary>
    Dim CenterFormat As StringFormat
    ''' <summary>
    ''' Sum of the on-screen column widths, taken in BeginPrint; PrintPage scales each column by
    ''' MarginBounds.Width divided by this value.
    ''' </summary>
    Dim TotalColumnsWidth As Short
    ''' <summary>
    ''' Index of the next grid row to print. It persists across PrintPage calls, so a page break
    ''' resumes at the row that did not fit.
    ''' </summary>
    Dim PrintRowIndex As Short
    ''' <summary>
    ''' Set when a page starts, so that PrintPage draws the title and header row before the first
    ''' data row of that page.
    ''' </summary>
    Dim NewPage As Boolean
    ''' <summary>
    ''' Is 1 for the first page of a job. PrintPage builds the column layout only while it is 1 and
    ''' raises it at each page break.
    ''' </summary>
    Dim PageNumber As Short
    ''' <summary>
    ''' Built once in BeginPrint and drawn above the top margin of every printed page.
    ''' </summary>
    Dim PrintTitle As String
    ''' <summary>
    ''' Print x positions and widths per column, filled once on page 1 and indexed by column
    ''' position on every page; PrintTableButton_Click clears them before each job.
    ''' </summary>
    Dim ColumnLefts As New ArrayList
    Dim ColumnWidths As New ArrayList
    Dim ColumnTypes As New ArrayList
    ''' <summary>
    ''' Height of the printed header and data rows; it ends as the header height measured for the
    ''' last column plus 5.
    ''' </summary>
    Dim PrintRowHeight As Short
    ''' <summary>
    ''' Set when a cell edit ends outside EditSeriesButton_Click or when rows are deleted; cleared
    ''' by SaveTable and tested by SaveAllButton_Click and FormClosing.
    ''' </summary>
    Public HasUnsavedChanges As Boolean = False
    ''' <summary>
    ''' True only while EditSeriesButton_Click runs, so cell edits that end during it do not mark
    ''' the table changed.
    ''' </summary>
    Dim IsEditing As Boolean = False
    ''' <summary>
    ''' Snapshot of cell values by row and column, filled by CopyGridValues; SaveTable keeps a
    ''' cell's tooltip date only while the cell still equals this snapshot.
    ''' </summary>
    Public CellValues(,) As String

    ''' <summary>
    ''' Draws PageNumber followed by the localized T0279 text, which gets the page total paired with
    ''' |1, centred across the margin width and 31 units below the bottom margin. The total is the
    ''' row count divided by ColumnsOnPrinter, rounded up: 45 rows with 20 per page gives
    ''' Math.Ceiling(2.25) = 3. The text is measured with the grid font wrapped to the margin width,
    ''' so the centring matches the drawn string.
    ''' </summary>
    Private Sub DrawPageNumber(ByVal e As PrintPageEventArgs, ByVal ColumnsOnPrinter As Integer)
        Dim st, st2 As String
        st = PageNumber.ToString
        st2 = Utilities.GetLocalizedString("T0279", New String() {"|1", Math.Ceiling(Me.DataGrid.Rows.Count / ColumnsOnPrinter).ToString})
        Dim pageText As String = st & PoolSettings.SpaceText & st2 & PoolSettings.SpaceText
        Dim pageGraphics As Drawing.Graphics = e.Graphics
        Dim drawFont As Drawing.Font = Me.DataGrid.Font
        Dim drawBrush As System.Drawing.Brush = Brushes.Black
        Dim drawX As Single = CType(e.MarginBounds.Left + ((e.MarginBounds.Width - e.Graphics.MeasureString(pageText, Me.DataGrid.Font, e.MarginBounds.Width).Width) / 2), Single)
        Dim marginTop As Integer = e.MarginBounds.Top
        Dim margins As Drawing.Rectangle = e.MarginBounds
        pageGraphics.DrawString(pageText, drawFont, drawBrush, drawX, CType(marginTop + margins.Height + 31, Single))
    End Sub

    ''' <summary>
    ''' Rebuilds CellValues from the first RowsCount grid rows and all 14 columns; inclusive bounds
    ''' give RowsCount rows. ReDim without Preserve starts every slot at Nothing, so a cell whose
    ''' value is Nothing stays Nothing in the snapshot, and with 0 the array has no rows. RowsCount
    ''' must not exceed the grid's row count. Because SaveTable compares by row index, the snapshot
    ''' must be retaken whenever rows shift, as DeleteSeriesButton_Click does.
    ''' </summary>
    Public Sub CopyGridValues(ByVal RowsCount As Integer)
        Dim i, j As Integer
        ReDim CellValues(RowsCount - 1, 13)
        For i = 0 To RowsCount - 1
            For j = 0 To 13
                If DataGrid.Item(j, i).Value IsNot Nothing Then
                    CellValues(i, j) = DataGrid.Item(j, i).Value
                End If
            Next
        Next
    End Sub


    ''' <summary>
    ''' Commits the grid to the record files. It ends any edit and locks the grid, then writes
    ''' queued deletions. It builds one TestResults record per row and writes each to file 3 at its
    ''' own record number or a new one. It then saves the counters in record 1 of file 1 and
    ''' refreshes the other forms and the results grid. Numeric fields are stored as text with a dot
    ''' separator. Callers are SaveAllButton_Click and the Yes answer in FormClosing.
    ''' </summary>
    Private Sub SaveTable()
        Dim i As Integer

        Me.Cursor = Cursors.WaitCursor
        ' EndEdit commits a cell still being edited so that its value is read below. The columns
        ' are then locked read-only in the idle colour (255, 255, 192), and column 2 losing Aqua
        ' is what lets EditSeriesButton_Click start editing again.
        Me.DataGrid.EndEdit()
        Me.DataGrid.EditMode = DataGridViewEditMode.EditProgrammatically

        Dim cBackgroundColor As Color
        cBackgroundColor = Color.FromArgb(255, 255, 192)
        ' The loop counter is the shared PoolSettings.SelectedRowIndex, so after this loop it
        ' holds 14; the other column loops in this form leave it changed the same way.
        For PoolSettings.SelectedRowIndex = 0 To 13
            DataGrid.Columns(PoolSettings.SelectedRowIndex).ReadOnly = True
            DataGrid.Columns(PoolSettings.SelectedRowIndex).DefaultCellStyle.BackColor = cBackgroundColor
        Next

        ' Writes the deletions queued by DeleteSeriesButton_Click. Each record number in
        ' DaysSinceTest(0 to WriteCount) is read from file 3, set IsValid = True and written back.
        ' DeletedSeriesCount in record 1 of file 1 rises by one per entry. Nothing runs when WriteCount
        ' is below 0.
        For i = 0 To PoolSettings.WriteCount

            Dim rec As PoolSettings.TestResults
            FileGet(3, rec, PoolSettings.DaysSinceTest(i))
            rec.IsValid = True

            PoolSettings.CurrentCounters.DeletedSeriesCount += 1
            FilePut(1, PoolSettings.CurrentCounters, 1)

            FilePut(3, rec, PoolSettings.DaysSinceTest(i))

        Next

        ' With no rows left, only the queued deletions are written, and the refill empties their queue.
        ' Counters were already put once per deletion, and the final counter write and form refreshes
        ' below are skipped.
        If Me.DataGrid.Rows.Count = 0 Then
            My.Forms.MainForm.PopulateResultsGrid()
            Me.Cursor = Cursors.Default
            HasUnsavedChanges = False
            Exit Sub
        End If

        ' One record per remaining grid row; fields whose cell is Nothing keep the structure's
        ' defaults.
        Dim results(Me.DataGrid.Rows.Count - 1) As PoolSettings.TestResults
        Dim year As String
        ' Sample is the CustomerId digits followed by the selected profile's Number padded to two
        ' digits: CustomerId 12 and Number 3 give "12" & "03" = 1203. A Number of 100 or more adds
        ' three digits, and text beyond the Integer range makes CType throw.
        year = PoolSettings.ActiveCustomer.CustomerId.ToString
        Dim month As String
        month = PoolSettings.CustomerProfiles(My.Forms.MainForm.SecondNumericUpDown2.Value).Number.ToString
        If month.Length = 1 Then month = "0" + month
        Dim yearDotMonth As String
        yearDotMonth = year + month
        Dim yearDotMonthInt As Integer
        yearDotMonthInt = CType(yearDotMonth, Integer)

        For k = 0 To Me.DataGrid.Rows.Count - 1
            results(k).Sample = yearDotMonthInt

            'Save date field
            If Me.DataGrid.Item(0, k).Value IsNot Nothing And Me.DataGrid.Item(1, k).Value IsNot Nothing Then
                results(k).TestedOn = CDate(Me.DataGrid.Item(0, k).Value.ToString + "   " + Me.DataGrid.Item(1, k).Value.ToString)
            End If

            'Save chemical analysis data to record structure
            If Me.DataGrid.Item(2, k).Value IsNot Nothing Then
                results(k).Values.Free_Cl = Replace(Me.DataGrid.Item(2, k).Value.ToString, ",", ".")
                If Me.DataGrid.Item(2, k).ToolTipText <> "" Then
                    If Me.DataGrid.Item(2, k).Value = CellValues(k, 2) Then
                        results(k).Values.Free_Cl_DateT = CDate(Me.DataGrid.Item(2, k).ToolTipText)
                    Else
                        results(k).Values.Free_Cl_DateT = #1/1/1980#
                        Me.DataGrid.Item(2, k).ToolTipText = ""
                    End If
                End If
            End If
            If Me.DataGrid.Item(3, k).Value IsNot Nothing Then
                results(k).Values.Tot_Cl = Replace(Me.DataGrid.Item(3, k).Value.ToString, ",", ".")
                If Me.DataGrid.Item(3, k).ToolTipText <> "" Then
                    If Me.DataGrid.Item(3, k).Value = CellValues(k, 3) Then
                        results(k).Values.Tot_Cl_DateT = CDate(Me.DataGrid.Item(3, k).ToolTipText)
                    Else
                        results(k).Values.Tot_Cl_DateT = #1/1/1980#
                        Me.DataGrid.Item(3, k).ToolTipText = ""
                    End If
                End If
            End If



            ' Column 4 is not stored; DataGrid_CellEndEdit derives it from columns 3 and 2.
            If Me.DataGrid.Item(5, k).Value IsNot Nothing Then
                results(k).Values.Bromine = Replace(Me.DataGrid.Item(5, k).Value.ToString, ",", ".")
                If Me.DataGrid.Item(5, k).ToolTipText <> "" Then
                    If Me.DataGrid.Item(5, k).Value = CellValues(k, 5) Then
                        results(k).Values.Bromine_DateT = CDate(Me.DataGrid.Item(5, k).ToolTipText)
                    Else
                        results(k).Values.Bromine_DateT = #1/1/1980#
                        Me.DataGrid.Item(5, k).ToolTipText = ""
                    End If
                End If
            End If

            If Me.DataGrid.Item(6, k).Value IsNot Nothing Then
                results(k).Values.pH = Replace(Me.DataGrid.Item(6, k).Value.ToString, ",", ".")
                If Me.DataGrid.Item(6, k).ToolTipText <> "" Then
                    If Me.DataGrid.Item(6, k).Value = CellValues(k, 6) Then
                        results(k).Values.pH_DateT = CDate(Me.DataGrid.Item(6, k).ToolTipText)
                    Else
                        results(k).Values.pH_DateT = #1/1/1980#
                        Me.DataGrid.Item(6, k).ToolTipText = ""
                    End If
                End If
            End If


            ' Columns 7 to 10 and 13 are formatted with "0" in DataGrid_CellEndEdit, so they carry
            ' no decimal separator and need no comma replacement.
            If Me.DataGrid.Item(7, k).Value IsNot Nothing Then
                results(k).Values.Tot_Alk = Me.DataGrid.Item(7, k).Value.ToString
                If Me.DataGrid.Item(7, k).ToolTipText <> "" Then
                    If Me.DataGrid.Item(7, k).Value = CellValues(k, 7) Then
                        results(k).Values.Tot_Alk_DateT = CDate(Me.DataGrid.Item(7, k).ToolTipText)
                    Else
                        results(k).Values.Tot_Alk_DateT = #1/1/1980#
                        Me.DataGrid.Item(7, k).ToolTipText = ""
                    End If
                End If
            End If

            If Me.DataGrid.Item(8, k).Value IsNot Nothing Then
                results(k).Values.Ca_Hard = Me.DataGrid.Item(8, k).Value.ToString
                If Me.DataGrid.Item(8, k).ToolTipText <> "" Then
                    If Me.DataGrid.Item(8, k).Value = CellValues(k, 8) Then
                        results(k).Values.Ca_Hard_DateT = CDate(Me.DataGrid.Item(8, k).ToolTipText)
                    Else
                        results(k).Values.Ca_Hard_DateT = #1/1/1980#
                        Me.DataGrid.Item(8, k).ToolTipText = ""
                    End If
                End If
            End If

            If Me.DataGrid.Item(9, k).Value IsNot Nothing Then
                results(k).Values.ICA = Me.DataGrid.Item(9, k).Value.ToString
                If Me.DataGrid.Item(9, k).ToolTipText <> "" Then
                    If Me.DataGrid.Item(9, k).Value = CellValues(k, 9) Then
                        results(k).Values.ICA_DateT = CDate(Me.DataGrid.Item(9, k).ToolTipText)
                    Else
                        results(k).Values.ICA_DateT = #1/1/1980#
                        Me.DataGrid.Item(9, k).ToolTipText = ""
                    End If
                End If
            End If

            ' Columns 10 and 13 are copied as text without any tooltip date.
            If Me.DataGrid.Item(10, k).Value IsNot Nothing Then
                results(k).Values.TDS = Me.DataGrid.Item(10, k).Value.ToString
            End If

            ' With Temperature_Main = 1 the cell is passed through Utilities.FahrenheitToCelsius
            ' and formatted "0.000"; otherwise it is reformatted "0.0". In both cases commas
            ' become dots before Temp_C is set, and an empty string leaves Temp_C unset.
            If Me.DataGrid.Item(11, k).Value IsNot Nothing Then
                If Me.DataGrid.Item(11, k).Value.ToString <> "" Then
                    Dim tsiou As Single
                    Dim st1 As String

                    If PoolSettings.SecondaryProfile.MainParameters.Temperature_Main = 1 Then
                        tsiou = Utilities.FahrenheitToCelsius(CType(Me.DataGrid.Item(11, k).Value, Single))
                        st1 = Replace(Format(tsiou, "0.000"), ",", ".")
                    Else
                        tsiou = CType(Me.DataGrid.Item(11, k).Value, Single)
                        st1 = Format(tsiou, "0.0")
                        st1 = Replace(st1, ",", ".")
                    End If
                    results(k).Values.Temp_C = st1
                End If
            End If

            ' Column 12 is not stored, since DataGrid_CellEndEdit recomputes it from the row.
            If Me.DataGrid.Item(13, k).Value IsNot Nothing Then
                results(k).Values.Acid_Demand = Me.DataGrid.Item(13, k).Value.ToString
            End If

            ' Rows 0 to ReadCount are the loaded ones, and each overwrites its own record number
            ' from ExposureHours(k). Every later row is appended as a new record after
            ' SeriesCount. This holds only while grid row k matches ExposureHours(k).
            If k <= PoolSettings.ReadCount Then
                FilePut(3, results(k), PoolSettings.ExposureHours(k))
            Else
                PoolSettings.CurrentCounters.SeriesCount += 1
                FilePut(3, results(k), PoolSettings.CurrentCounters.SeriesCount)
            End If
        Next

        ' Written once more so the counters record a SeriesCount raised by appended rows.
        FilePut(1, PoolSettings.CurrentCounters, 1)

        ' Each of the other forms is refreshed only when its PoolSettings flag is set.
        If PoolSettings.IsExporting = True Then
            My.Forms.PoolChemistryForm.LoadPoolRecords()
        End If

        If PoolSettings.IsChanged = True Then
            My.Forms.AcidDemandForm.ApplyLocalizedText()
        End If

        If PoolSettings.IsSelected = True Then
            My.Forms.ChlorineDosageForm.UpdateSummaryLabels()
        End If
        ' Refilled from the file last (LoadPoolRecords above shares ReadCount and ExposureHours), so the
        ' rows just appended count as loaded rows with their record numbers.
        My.Forms.MainForm.PopulateResultsGrid()


        HasUnsavedChanges = False
        Me.Cursor = Cursors.Default

    End Sub


    ''' <summary>
    ''' MainForm3's tool strip is disabled while this form is active and enabled again in
    ''' Deactivate.
    ''' </summary>
    Private Sub AnalysesTableForm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        My.Forms.MainForm3.MainToolStrip.Enabled = False
    End Sub

    Private Sub AnalysesTableForm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        My.Forms.MainForm3.MainToolStrip.Enabled = True
    End Sub

    ''' <summary>
    ''' Asks whether to save only when HasUnsavedChanges is set. Yes saves and then closes, Cancel
    ''' keeps the form open, and No closes without writing, leaving grid edits and the DaysSinceTest
    ''' queue unwritten.
    ''' </summary>
    Private Sub AnalysesTableForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If Me.HasUnsavedChanges = True Then

            Dim answer As DialogResult = MessageBox.Show(Utilities.GetLocalizedString("M022"), Utilities.GetLocalizedString("M023"), _
MessageBoxButtons.YesNoCancel, _
MessageBoxIcon.Question, _
MessageBoxDefaultButton.Button1)

            If answer = DialogResult.Yes Then

                SaveTable()

            ElseIf answer = DialogResult.Cancel Then
                e.Cancel = True

            End If

        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the 14 columns in a fixed order that every hard-coded index in this form relies on:
    ''' 0 date, 1 time, 2 to 6 two-decimal values with 4 derived, 7 to 10 and 13 whole numbers, 11
    ''' temperature, and 12 derived. Clearing the columns also drops every row, so rows must be
    ''' filled after this runs.
    ''' </summary>
    Public Sub SetupColumns()

        Me.DataGrid.Columns.Clear()
        Me.DataGrid.Rows.Clear()


        Me.DataGrid.RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGrid.TopLeftHeaderCell.Value = Utilities.GetLocalizedString("T0313")
        Me.DataGrid.Columns.Add("Date_", Utilities.GetLocalizedString("T0265"))
        Me.DataGrid.Columns.Add("Time_", Utilities.GetLocalizedString("T0266"))

        Me.DataGrid.Columns.Add("FreeChlorine", Utilities.GetLocalizedString("T0314"))
        Me.DataGrid.Columns.Add("TotChlorine", Utilities.GetLocalizedString("T0315"))
        Me.DataGrid.Columns.Add("CombChlorine", Utilities.GetLocalizedString("T0316"))
        Me.DataGrid.Columns.Add("TotBromine", Utilities.GetLocalizedString("T0317"))
        Me.DataGrid.Columns.Add("pHvalue", Utilities.GetLocalizedString("T0318"))
        Me.DataGrid.Columns.Add("TotAlkalinity", Utilities.GetLocalizedString("T0319"))
        Me.DataGrid.Columns.Add("CaHardness", Utilities.GetLocalizedString("T0320"))
        Me.DataGrid.Columns.Add("CyanuricAcid", Utilities.GetLocalizedString("T0321"))
        Me.DataGrid.Columns.Add("TDS_", Utilities.GetLocalizedString("T0322"))


        ' ProductDescriptions(1) and (2) get localized text, and Temperature_Main picks one of
        ' them for the temperature header's |1 value. The same value 1 selects the
        ' FahrenheitToCelsius path in SaveTable and DataGrid_CellEndEdit.
        PoolSettings.ProductDescriptions(1) = Utilities.GetLocalizedString("X016")
        PoolSettings.ProductDescriptions(2) = Utilities.GetLocalizedString("X017")
        PoolSettings.SecondaryProfile.TextParameters.Temperature_Main = PoolSettings.ProductDescriptions(PoolSettings.SecondaryProfile.MainParameters.Temperature_Main)

        Me.DataGrid.Columns.Add("Temperature_", Utilities.GetLocalizedString("T0323", New String() {"|1", PoolSettings.SecondaryProfile.TextParameters.Temperature_Main}))
        Me.DataGrid.Columns.Add("SatIndex", Utilities.GetLocalizedString("T0324"))
        Me.DataGrid.Columns.Add("AcidDemand", Utilities.GetLocalizedString("T0325"))

        Dim fnt As Font

        fnt = New Font("Arial", 8, FontStyle.Regular)
        Me.DataGrid.Font = fnt

        For PoolSettings.SelectedRowIndex = 0 To 1
            Me.DataGrid.Columns(PoolSettings.SelectedRowIndex).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next

        For PoolSettings.SelectedRowIndex = 2 To 13
            Me.DataGrid.Columns(PoolSettings.SelectedRowIndex).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Next

        ' Widths are fixed fractions of DataGrid.Width that sum to about 0.925. For a grid 1000
        ' wide, CType rounds them to 76 for column 0, 60 for column 1, 65 for each of columns 2 to
        ' 12, and 71 for column 13.
        Me.DataGrid.Columns(0).Width = CType(0.07616975 * Me.DataGrid.Width, Integer)
        Me.DataGrid.Columns(1).Width = CType(0.059847661 * Me.DataGrid.Width, Integer)
        Me.DataGrid.Columns(2).Width = CType(0.065288357 * Me.DataGrid.Width, Integer)
        Me.DataGrid.Columns(3).Width = CType(0.065288357 * Me.DataGrid.Width, Integer)
        Me.DataGrid.Columns(4).Width = CType(0.065288357 * Me.DataGrid.Width, Integer)
        Me.DataGrid.Columns(5).Width = CType(0.065288357 * Me.DataGrid.Width, Integer)
        Me.DataGrid.Columns(6).Width = CType(0.065288357 * Me.DataGrid.Width, Integer)
        Me.DataGrid.Columns(7).Width = CType(0.065288357 * Me.DataGrid.Width, Integer)
        Me.DataGrid.Columns(8).Width = CType(0.065288357 * Me.DataGrid.Width, Integer)
        Me.DataGrid.Columns(9).Width = CType(0.065288357 * Me.DataGrid.Width, Integer)
        Me.DataGrid.Columns(10).Width = CType(0.065288357 * Me.DataGrid.Width, Integer)
        Me.DataGrid.Columns(11).Width = CType(0.065288357 * Me.DataGrid.Width, Integer)
        Me.DataGrid.Columns(12).Width = CType(0.065288357 * Me.DataGrid.Width, Integer)

        Me.DataGrid.Columns(13).Width = CType(0.070729053 * Me.DataGrid.Width, Integer)


        Me.DataGrid.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' Columns cannot be reordered and headers do not sort on click. This keeps the column
        ' indices fixed and keeps grid row k paired with ExposureHours(k), as SaveTable requires.
        Me.DataGrid.AllowUserToOrderColumns = False
        For PoolSettings.SelectedRowIndex = 0 To (DataGrid.Columns.Count - 1)
            Me.DataGrid.Columns(PoolSettings.SelectedRowIndex).SortMode = DataGridViewColumnSortMode.Programmatic
            ' The column style carries the grid's font, which printing measures the headers with.
            Me.DataGrid.Columns(PoolSettings.SelectedRowIndex).DefaultCellStyle.Font = fnt
        Next

    End Sub

    ''' <summary>
    ''' Resizes the form around DataGrid and WarningLabel, centres ActionToolStrip in the space
    ''' below the grid, rounds WarningLabel's corners, sets the localized texts and builds the
    ''' columns.
    ''' </summary>
    Private Sub AnalysesTableForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim y As Integer
        Dim x As Integer
        Dim myPath As New Drawing2D.GraphicsPath
        y = Utilities.GetCaptionHeight()
        Dim formWidth, formHeight As Integer
        formWidth = Me.Width
        formHeight = Me.Height
        Dim clientWidth, clientHeight, PaddingLeftRight, PaddingTopBottom As Integer
        clientWidth = Me.ClientSize.Width
        clientHeight = Me.ClientSize.Height
        ' PaddingLeftRight is the border on one side, and PaddingTopBottom is the border on one
        ' side vertically without the caption. For example, an 800 by 600 form with a 784 by 566
        ' client area and a caption of 26 gives 8 and 4, and x = 26 + 2 * 4 = 34.
        PaddingLeftRight = CType((formWidth - clientWidth) / 2, Integer)
        PaddingTopBottom = CType((formHeight - clientHeight - y) / 2, Integer)
        x = CType(y + (2 * PaddingTopBottom), Integer)
        Dim NewClientWidth, NewClientHeight As Integer
        ' The new width repeats the grid's left offset on both sides, and the new height fits the
        ' warning label below the grid. The tool strip's top is the grid bottom plus half the
        ' height left after x, the grid and the strip itself.
        NewClientWidth = CType(2 * Me.DataGrid.Left + Me.DataGrid.Width + (2 * PaddingLeftRight), Integer)
        NewClientHeight = CType(Me.DataGrid.Top + Me.DataGrid.Height + Me.WarningLabel.Height + (2 * PaddingTopBottom) + y, Integer)
        Me.Size = New Size(NewClientWidth, NewClientHeight)
        Me.ActionToolStrip.Top = CType(Me.DataGrid.Top + Me.DataGrid.Height + ((NewClientHeight - (x + Me.DataGrid.Top + Me.DataGrid.Height) - Me.ActionToolStrip.Height) / 2), Integer)

        Me.Text = Utilities.GetLocalizedString("T0301")
        Me.OkButton.Text = Utilities.GetLocalizedString("X014")
        Me.CancelButton.Text = Utilities.GetLocalizedString("X015")

        ' Four 20 by 20 corner arcs, joined by the closing figure, give the label corners of
        ' radius 10; the region clips everything outside them.
        myPath.StartFigure()
        myPath.AddArc(New Rectangle(0, 0, 20, 20), 180, 90)
        myPath.AddArc(New Rectangle(Me.WarningLabel.Width - 20, 0, 20, 20), -90, 90)
        myPath.AddArc(New Rectangle(Me.WarningLabel.Width - 20, Me.WarningLabel.Height - 20, 20, 20), 0, 90)
        myPath.AddArc(New Rectangle(0, Me.WarningLabel.Height - 20, 20, 20), 90, 90)
        myPath.CloseFigure()
        Me.WarningLabel.Region = New Region(myPath)
        Me.WarningLabel.Text = Utilities.GetLocalizedString("T0302")
        ' Adds one line per enabled option, joined with vbCr, and makes the label visible only if
        ' either option is on; BeginPrint adds the same lines to the printed title.
        If PoolSettings.CurrentOptions.ShowTotals Then
            Me.WarningLabel.Text += (vbCr + Utilities.GetLocalizedString("T0303"))
        End If
        If PoolSettings.CurrentOptions.ShowNotes Then
            Me.WarningLabel.Text += (vbCr + Utilities.GetLocalizedString("T0304", New String() {"|1", PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main)}))
        End If

        If PoolSettings.CurrentOptions.ShowTotals = True Or PoolSettings.CurrentOptions.ShowNotes = True Then
            Me.WarningLabel.Visible = True
        End If

        Me.HintToolTip.SetToolTip(Me.AnalysesTablePicture, Utilities.GetLocalizedString("T0327"))

        SetupColumns()

        Me.AddSeriesButton.Text = Utilities.GetLocalizedString("T0305")
        Me.DeleteSeriesButton.Text = Utilities.GetLocalizedString("T0306")
        Me.EditSeriesButton.Text = Utilities.GetLocalizedString("T0307")
        Me.SaveAllButton.Text = Utilities.GetLocalizedString("T0308")
        Me.PrintTableButton.Text = Utilities.GetLocalizedString("T0309")

    End Sub
    ''' <summary>
    ''' Normalises the value just edited, keeps derived columns 4 and 12 current and marks the table
    ''' changed. Text first passes through Utilities.ReplaceConfiguredSeparator and is then
    ''' reformatted; anything CType cannot turn into a Single becomes empty. Any exception from the
    ''' whole handler, for example when there is no current cell, is swallowed.
    ''' </summary>
    Private Sub DataGrid_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGrid.CellEndEdit
        Try
            If Me.DataGrid.CurrentCell.ColumnIndex >= 2 And Me.DataGrid.CurrentCell.ColumnIndex <= 6 Then
                If Me.DataGrid.CurrentCell.Value IsNot Nothing Then
                    Me.DataGrid.CurrentCell.Value = Utilities.ReplaceConfiguredSeparator(CType(Me.DataGrid.CurrentCell.Value, String))
                    Try
                        Me.DataGrid.CurrentCell.Value = Format(CType(Me.DataGrid.CurrentCell.Value, Single), "0.00")
                    Catch
                        Me.DataGrid.CurrentCell.Value = ""
                    End Try

                End If
                ' Editing column 2 or 3 recomputes column 4 as column 3 minus column 2. Column 3
                ' at 1.50 and column 2 at 1.20 give 0.30; swapped, they give -0.30, which is
                ' blanked. An operand that is Nothing, empty or non-numeric also leaves column 4
                ' empty.
                If Me.DataGrid.CurrentCell.ColumnIndex < 4 Then
                    If Me.DataGrid.Item(2, Me.DataGrid.CurrentCell.RowIndex).Value IsNot Nothing And Me.DataGrid.Item(3, Me.DataGrid.CurrentCell.RowIndex).Value IsNot Nothing Then
                        Try
                            Me.DataGrid.Item(4, Me.DataGrid.CurrentCell.RowIndex).Value = Format(CType(Me.DataGrid.Item(3, Me.DataGrid.CurrentCell.RowIndex).Value, Single) - CType(Me.DataGrid.Item(2, Me.DataGrid.CurrentCell.RowIndex).Value, Single), "0.00")
                            If Me.DataGrid.Item(4, Me.DataGrid.CurrentCell.RowIndex).Value < 0 Then Me.DataGrid.Item(4, Me.DataGrid.CurrentCell.RowIndex).Value = ""

                        Catch exc As Exception
                            Me.DataGrid.Item(4, Me.DataGrid.CurrentCell.RowIndex).Value = ""
                        End Try

                    Else
                        Me.DataGrid.Item(4, Me.DataGrid.CurrentCell.RowIndex).Value = ""
                    End If
                End If
            ElseIf Me.DataGrid.CurrentCell.ColumnIndex >= 7 And Me.DataGrid.CurrentCell.ColumnIndex <= 10 Or Me.DataGrid.CurrentCell.ColumnIndex = 13 Then
                If Me.DataGrid.CurrentCell.Value IsNot Nothing Then
                    Me.DataGrid.CurrentCell.Value = Utilities.ReplaceConfiguredSeparator(CType(Me.DataGrid.CurrentCell.Value, String))
                    Try
                        Me.DataGrid.CurrentCell.Value = Format(CType(Me.DataGrid.CurrentCell.Value, Single), "0")
                    Catch
                        Me.DataGrid.CurrentCell.Value = ""
                    End Try

                End If
            ElseIf Me.DataGrid.CurrentCell.ColumnIndex = 11 Then 'TEMP
                ' The temperature keeps whole numbers when Temperature_Main is 1 and one decimal
                ' otherwise.
                If Me.DataGrid.CurrentCell.Value IsNot Nothing Then
                    Me.DataGrid.CurrentCell.Value = Utilities.ReplaceConfiguredSeparator(CType(Me.DataGrid.CurrentCell.Value, String))
                    If PoolSettings.SecondaryProfile.MainParameters.Temperature_Main = 1 Then
                        Try
                            Me.DataGrid.CurrentCell.Value = Format(CType(Me.DataGrid.CurrentCell.Value, Single), "0")
                        Catch
                            Me.DataGrid.CurrentCell.Value = ""
                        End Try
                    Else
                        Try
                            Me.DataGrid.CurrentCell.Value = Format(CType(Me.DataGrid.CurrentCell.Value, Single), "0.0")
                        Catch
                            Me.DataGrid.CurrentCell.Value = ""
                        End Try
                    End If


                End If
            End If
            ' The saturation index in column 12 is recomputed from the whole row on every edit,
            ' and empty cells pass -1. An empty or unreadable pH throws here and leaves column 12
            ' as it was. With cyanuric use off, an empty cell leaves DefaultGeometry.Capacity
            ' as set by an earlier row. A Temperature_Main other than 1 or 2 does the same for
            ' Temperature.
            Try
                ' Row values go into the shared DefaultGeometry fields before
                ' CalculateSaturationIndex receives them: column 6 into Length, 7 into Shape, 8
                ' into Depth, 9 into Capacity, 10 into Corners and 11 into Width.
                PoolSettings.DefaultGeometry.Length = CType(Me.DataGrid.Item(6, Me.DataGrid.CurrentCell.RowIndex).Value, Single)
                If Me.DataGrid.Item(7, Me.DataGrid.CurrentCell.RowIndex).Value <> "" Then
                    PoolSettings.DefaultGeometry.Shape = CType(Me.DataGrid.Item(7, Me.DataGrid.CurrentCell.RowIndex).Value, Single)
                Else
                    PoolSettings.DefaultGeometry.Shape = -1
                End If
                If Me.DataGrid.Item(8, Me.DataGrid.CurrentCell.RowIndex).Value <> "" Then
                    PoolSettings.DefaultGeometry.Depth = CType(Me.DataGrid.Item(8, Me.DataGrid.CurrentCell.RowIndex).Value, Single)
                Else
                    PoolSettings.DefaultGeometry.Depth = -1
                End If
                If Me.DataGrid.Item(9, Me.DataGrid.CurrentCell.RowIndex).Value <> "" Then
                    PoolSettings.DefaultGeometry.Capacity = CType(Me.DataGrid.Item(9, Me.DataGrid.CurrentCell.RowIndex).Value, Single)
                ElseIf PoolSettings.CurrentOptions.ShowTotals Then
                    PoolSettings.DefaultGeometry.Capacity = -1
                End If
                If Me.DataGrid.Item(10, Me.DataGrid.CurrentCell.RowIndex).Value <> "" Then
                    PoolSettings.DefaultGeometry.Corners = CType(Me.DataGrid.Item(10, Me.DataGrid.CurrentCell.RowIndex).Value, Single)
                Else
                    PoolSettings.DefaultGeometry.Corners = -1
                End If
                If Me.DataGrid.Item(11, Me.DataGrid.CurrentCell.RowIndex).Value <> "" Then
                    Dim temp As Single
                    temp = CType(Me.DataGrid.Item(11, Me.DataGrid.CurrentCell.RowIndex).Value, Single)
                    If PoolSettings.SecondaryProfile.MainParameters.Temperature_Main = 1 Then
                        PoolSettings.DefaultGeometry.Width = Utilities.FahrenheitToCelsius(temp)
                    ElseIf PoolSettings.SecondaryProfile.MainParameters.Temperature_Main = 2 Then
                        PoolSettings.DefaultGeometry.Width = temp
                    End If
                Else
                    PoolSettings.DefaultGeometry.Width = -1.0!
                End If
                Dim saturationIndexText As String
                ' When ShowNotes is on and column 10 is empty, 1000 is passed instead of -1. A
                ' result of -1000 formats as "-1000.00", which the late-bound comparison below
                ' reads as the number -1000, so column 12 is left empty.
                If PoolSettings.CurrentOptions.ShowNotes = True And PoolSettings.DefaultGeometry.Corners = -1 Then
                    saturationIndexText = Format(Utilities.CalculateSaturationIndex(PoolSettings.CurrentOptions.ShowTotals, PoolSettings.DefaultGeometry.Length, PoolSettings.DefaultGeometry.Width, PoolSettings.DefaultGeometry.Depth, PoolSettings.DefaultGeometry.Shape, PoolSettings.DefaultGeometry.Capacity, 1000), "0.00")
                Else
                    saturationIndexText = Format(Utilities.CalculateSaturationIndex(PoolSettings.CurrentOptions.ShowTotals, PoolSettings.DefaultGeometry.Length, PoolSettings.DefaultGeometry.Width, PoolSettings.DefaultGeometry.Depth, PoolSettings.DefaultGeometry.Shape, PoolSettings.DefaultGeometry.Capacity, PoolSettings.DefaultGeometry.Corners), "0.00")
                End If

                If saturationIndexText <> -1000 Then
                    Me.DataGrid.Item(12, Me.DataGrid.CurrentCell.RowIndex).Value = saturationIndexText
                Else
                    Me.DataGrid.Item(12, Me.DataGrid.CurrentCell.RowIndex).Value = ""
                End If


            Catch exc As Exception

            End Try
            If IsEditing = False Then Me.HasUnsavedChanges = True
        Catch

        End Try

    End Sub


    ''' <summary>
    ''' Clicking a row header commits any edit and returns every column to read-only in the idle
    ''' colour. This ends the edit mode started by OkButton_Click or EditSeriesButton_Click.
    ''' </summary>
    Private Sub DataGrid_RowHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGrid.RowHeaderMouseClick
        Me.DataGrid.EndEdit()
        Me.DataGrid.EditMode = DataGridViewEditMode.EditProgrammatically
        Dim cBackgroundColor As Color
        cBackgroundColor = Color.FromArgb(255, 255, 192)
        For PoolSettings.SelectedRowIndex = 0 To 13
            Me.DataGrid.Columns(PoolSettings.SelectedRowIndex).ReadOnly = True
            Me.DataGrid.Columns(PoolSettings.SelectedRowIndex).DefaultCellStyle.BackColor = cBackgroundColor
        Next
    End Sub

    ''' <summary>
    ''' Appends a row stamped with the picker date and time and opens columns 2 to 11 and 13 for
    ''' editing; derived columns 4 and 12 stay read-only in white. The row header shows the 1-based
    ''' row number, matching the renumbering in DeleteSeriesButton_Click. Aqua on column 2 marks
    ''' edit mode for EditSeriesButton_Click. Adding the row does not set HasUnsavedChanges; that
    ''' happens when a cell edit ends.
    ''' </summary>
    Private Sub OkButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkButton.Click
        Me.DataGrid.Rows.Add()
        Me.DataGrid.Rows(Me.DataGrid.Rows.Count - 1).HeaderCell.Value = CType(Me.DataGrid.Rows.Count, String)
        ' Picker values are turned into short date and time strings, which SaveTable later joins
        ' and parses with CDate.
        Me.DataGrid.Item(0, Me.DataGrid.Rows.Count - 1).Value = CType(Me.DatePicker.Value.ToString, Date).ToShortDateString
        Me.DataGrid.Item(1, Me.DataGrid.Rows.Count - 1).Value = CType(Me.TimePicker.Value.ToString, Date).ToShortTimeString
        ' The mode is EditProgrammatically while BeginEdit runs and then EditOnEnter, so entering
        ' any editable cell afterwards starts editing it.
        Me.DataGrid.EditMode = DataGridViewEditMode.EditProgrammatically
        Me.DataGrid.BeginEdit(True)
        Me.DataGrid.EditMode = DataGridViewEditMode.EditOnEnter

        For PoolSettings.SelectedRowIndex = 0 To 1
            Me.DataGrid.Columns(PoolSettings.SelectedRowIndex).ReadOnly = True
        Next
        For PoolSettings.SelectedRowIndex = 2 To 11

            Me.DataGrid.Columns(PoolSettings.SelectedRowIndex).ReadOnly = False
            Me.DataGrid.Columns(PoolSettings.SelectedRowIndex).DefaultCellStyle.BackColor = Color.Aqua
        Next

        Me.DataGrid.Columns(4).ReadOnly = True
        Me.DataGrid.Columns(4).DefaultCellStyle.BackColor = Color.White

        Me.DataGrid.Columns(12).ReadOnly = True
        Me.DataGrid.Columns(12).DefaultCellStyle.BackColor = Color.White

        Me.DataGrid.Columns(13).DefaultCellStyle.BackColor = Color.Aqua
        Me.DataGrid.Columns(13).ReadOnly = False

        ' Moves to the new row's first value column, column 2.
        Me.DataGrid.CurrentCell = Me.DataGrid(2, Me.DataGrid.Rows.Count - 1)

        Me.DateTimePanel.Visible = False
    End Sub


    ''' <summary>
    ''' Showing and focusing FocusButton for a moment moves focus off the grid. This ends an open
    ''' cell edit, so DataGrid_CellEndEdit runs and can set HasUnsavedChanges before it is tested.
    ''' </summary>
    Private Sub SaveAllButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveAllButton.Click

        Me.FocusButton.Visible = True
        Me.FocusButton.Focus()
        Me.FocusButton.Visible = False

        ' With changes, SaveTable writes them and SavedLabel shows T0310; without changes, the
        ' grid is only locked and T0311 is shown. In both cases MessageTimer hides the label on
        ' its next tick.
        If Me.HasUnsavedChanges = True Then


            SaveTable()


            Me.HasUnsavedChanges = False

            Me.SavedLabel.Text = "  " & Utilities.GetLocalizedString("T0310") & "  "
            Me.SavedLabel.Visible = True

            Me.MessageTimer.Enabled = True

        Else

            Me.DataGrid.EndEdit()
            Me.DataGrid.EditMode = DataGridViewEditMode.EditProgrammatically
            Dim cBackgroundColor As Color
            cBackgroundColor = Color.FromArgb(255, 255, 192)
            For PoolSettings.SelectedRowIndex = 0 To 13
                Me.DataGrid.Columns(PoolSettings.SelectedRowIndex).ReadOnly = True
                Me.DataGrid.Columns(PoolSettings.SelectedRowIndex).DefaultCellStyle.BackColor = cBackgroundColor
            Next

            Me.SavedLabel.Text = "  " & Utilities.GetLocalizedString("T0311") & "  "
            Me.SavedLabel.Visible = True

            Me.MessageTimer.Enabled = True


        End If


    End Sub


    ''' <summary>
    ''' Removes the selected rows from the grid and, for rows that came from the file, queues their
    ''' record numbers for SaveTable. Nothing is written here; a later save, or Yes at the closing
    ''' prompt, writes the queue.
    ''' </summary>
    Private Sub DeleteSeriesButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeleteSeriesButton.Click
        Dim j, i As Integer


        If DataGrid.SelectedRows.Count = 0 Then
            MessageBox.Show(Utilities.GetLocalizedString("M017") + vbCrLf & vbCrLf + Utilities.GetLocalizedString("M018"), Utilities.GetLocalizedString("M019"), _
                MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If


        ' Rows are scanned bottom-up, so shifting ExposureHours down at row i moves only entries
        ' already handled. A selected row at or below ReadCount appends its record number to
        ' DaysSinceTest; a row above ReadCount was added since loading and has no record to
        ' delete. Example: ReadCount 2, ExposureHours {10, 11, 12}, WriteCount -1, rows 0 and 2
        ' selected. Row 2 queues 12 and trims the array to {10, 11}; row 0 queues 10, shifts it to
        ' {11, 11} and trims it to {11}. This leaves DaysSinceTest {12, 10} and ReadCount 0.
        For i = Me.DataGrid.Rows.Count - 1 To 0 Step -1

            If Me.DataGrid.Rows(i).Selected = True Then
                If PoolSettings.ReadCount = i Then
                    PoolSettings.ReadCount -= 1
                    PoolSettings.WriteCount += 1

                    ReDim Preserve PoolSettings.DaysSinceTest(PoolSettings.WriteCount)

                    PoolSettings.DaysSinceTest(PoolSettings.WriteCount) = PoolSettings.ExposureHours(i)
                    ' When ReadCount reaches -1, the array is left at its current size; SaveTable
                    ' then treats every remaining row as new.
                    If PoolSettings.ReadCount > -1 Then ReDim Preserve PoolSettings.ExposureHours(PoolSettings.ReadCount)

                ElseIf PoolSettings.ReadCount > i Then

                    PoolSettings.WriteCount += 1

                    ReDim Preserve PoolSettings.DaysSinceTest(PoolSettings.WriteCount)
                    PoolSettings.DaysSinceTest(PoolSettings.WriteCount) = PoolSettings.ExposureHours(i)

                    For j = i To PoolSettings.ReadCount - 1
                        PoolSettings.ExposureHours(j) = PoolSettings.ExposureHours(j + 1)
                    Next
                    PoolSettings.ReadCount -= 1

                    ReDim Preserve PoolSettings.ExposureHours(PoolSettings.ReadCount)

                End If
            End If

        Next

        ' SelectedRows is walked from its end, so each removal leaves the lower indices still to
        ' be visited unchanged.
        For i = Me.DataGrid.SelectedRows.Count - 1 To 0 Step -1
            Me.DataGrid.Rows.Remove(Me.DataGrid.SelectedRows(i))
        Next


        ' Headers are renumbered from 1, and CellValues is rebuilt so that the tooltip comparison
        ' in SaveTable stays aligned with the shifted rows.
        For i = 0 To Me.DataGrid.Rows.Count - 1
            Me.DataGrid.Rows(i).HeaderCell.Value = CType((i + 1), String)
        Next

        CopyGridValues(Me.DataGrid.RowCount)

        Me.HasUnsavedChanges = True

    End Sub


    ''' <summary>
    ''' Opens the date/time panel preset to now; OkButton_Click turns its values into a new row, and
    ''' CancelButton_Click only hides the panel.
    ''' </summary>
    Private Sub AddSeriesButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddSeriesButton.Click
        Dim dt As Date
        dt = Date.Now
        Me.TimePicker.Value = dt
        Me.DatePicker.Value = dt

        Me.DateTimePanel.Visible = True

    End Sub


    ''' <summary>
    ''' Opens the existing rows for editing with the same column setup as OkButton_Click. It does
    ''' nothing when there are no rows or when column 2 is already Aqua, which means edit mode is
    ''' on.
    ''' </summary>
    Private Sub EditSeriesButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditSeriesButton.Click
        If Me.DataGrid.RowCount <= 0 Then Exit Sub
        If Me.DataGrid.Columns(2).DefaultCellStyle.BackColor = Color.Aqua Then Exit Sub

        IsEditing = True

        Me.DataGrid.EditMode = DataGridViewEditMode.EditProgrammatically
        Me.DataGrid.BeginEdit(True)
        Me.DataGrid.EditMode = DataGridViewEditMode.EditOnEnter

        For PoolSettings.SelectedRowIndex = 0 To 1
            Me.DataGrid.Columns(PoolSettings.SelectedRowIndex).ReadOnly = True
        Next

        For PoolSettings.SelectedRowIndex = 2 To 11
            Me.DataGrid.Columns(PoolSettings.SelectedRowIndex).ReadOnly = False
            Me.DataGrid.Columns(PoolSettings.SelectedRowIndex).DefaultCellStyle.BackColor = Color.Aqua
        Next

        Me.DataGrid.Columns(4).ReadOnly = True
        Me.DataGrid.Columns(4).DefaultCellStyle.BackColor = Color.White

        Me.DataGrid.Columns(12).ReadOnly = True
        Me.DataGrid.Columns(12).DefaultCellStyle.BackColor = Color.White

        Me.DataGrid.Columns(13).DefaultCellStyle.BackColor = Color.Aqua
        Me.DataGrid.Columns(13).ReadOnly = False

        IsEditing = False

    End Sub


    ''' <summary>
    ''' Runs once after a save message: it disables itself and hides SavedLabel.
    ''' </summary>
    Private Sub MessageTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MessageTimer.Tick

        Me.MessageTimer.Enabled = False
        Me.SavedLabel.Visible = False

    End Sub

    Private Sub CancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton.Click

        Me.DateTimePanel.Visible = False

    End Sub


    ''' <summary>
    ''' Prints only when the grid has rows and the dialog returns OK. The chosen printer,
    ''' orientation and copy count are copied onto TablePrintDocument. The layout lists and row
    ''' height are reset so that the first PrintPage call rebuilds them. Print raises BeginPrint and
    ''' then PrintPage, and any exception is shown in a message box.
    ''' </summary>
    Private Sub PrintTableButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintTableButton.Click


        If Me.DataGrid.RowCount > 0 Then
            Try
                If Me.TablePrintDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then

                    Me.TablePrintDocument.DefaultPageSettings.PrinterSettings.PrinterName = TablePrintDialog.PrinterSettings.PrinterName
                    Me.TablePrintDocument.DefaultPageSettings.Landscape = TablePrintDialog.PrinterSettings.DefaultPageSettings.Landscape
                    Me.TablePrintDocument.PrinterSettings.Copies = TablePrintDialog.PrinterSettings.Copies

                    ColumnLefts.Clear()
                    ColumnWidths.Clear()
                    ColumnTypes.Clear()
                    PrintRowHeight = 0
                    Me.TablePrintDocument.Print()

                End If
            Catch ex As Exception
                My.Forms.MainForm3.Cursor = Cursors.Default
                MessageBox.Show(ex.Message)
            End Try
        Else
            My.Forms.MainForm3.Cursor = Cursors.Default
            MessageBox.Show(Utilities.GetLocalizedString("M020"), Utilities.GetLocalizedString("M021"))
        End If

    End Sub


    ''' <summary>
    ''' Prepares one print job: the text formats, the total screen width used for scaling, the
    ''' title, and the page and row counters that PrintPage advances.
    ''' </summary>
    Private Sub TablePrintDocument_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles TablePrintDocument.BeginPrint
        RightFormat = New StringFormat
        RightFormat.Alignment = StringAlignment.Far
        RightFormat.LineAlignment = StringAlignment.Center
        RightFormat.Trimming = StringTrimming.EllipsisCharacter

        CenterFormat = New StringFormat
        CenterFormat.Alignment = StringAlignment.Center
        CenterFormat.LineAlignment = StringAlignment.Center
        CenterFormat.Trimming = StringTrimming.EllipsisCharacter


        TotalColumnsWidth = 0

        For i As Short = 0 To (DataGrid.Columns.Count - 1)
            TotalColumnsWidth += DataGrid.Columns(i).Width
        Next

        ' The title's first line is T0326, the customer id and, in brackets, whichever of Street2,
        ' Mobile and Phone2 are present. Street2 and Mobile without Phone2 give Street2 - Mobile,
        ' Phone2 alone gives just Phone2, and none gives empty brackets. The second line names the
        ' selected profile's Number and Name.
        PrintTitle = Utilities.GetLocalizedString("T0326") + PoolSettings.SpaceText + PoolSettings.ActiveCustomer.CustomerId.ToString + " ("

        If PoolSettings.ActiveCustomer.Street2 <> "" Then
            PrintTitle += PoolSettings.ActiveCustomer.Street2
            If PoolSettings.ActiveCustomer.Mobile <> "" Or PoolSettings.ActiveCustomer.Phone2 <> "" Then
                PrintTitle += " - "
                If PoolSettings.ActiveCustomer.Mobile <> "" Then
                    PrintTitle += PoolSettings.ActiveCustomer.Mobile
                    If PoolSettings.ActiveCustomer.Phone2 <> "" Then
                        PrintTitle += " " + (PoolSettings.ActiveCustomer.Phone2)
                    End If
                Else
                    PrintTitle += (PoolSettings.ActiveCustomer.Phone2)
                End If
            End If
        Else
            If PoolSettings.ActiveCustomer.Mobile <> "" Or PoolSettings.ActiveCustomer.Phone2 <> "" Then
                If PoolSettings.ActiveCustomer.Mobile <> "" Then
                    PrintTitle += PoolSettings.ActiveCustomer.Mobile
                    If PoolSettings.ActiveCustomer.Phone2 <> "" Then
                        PrintTitle += " " + (PoolSettings.ActiveCustomer.Phone2)
                    End If
                Else
                    PrintTitle += (PoolSettings.ActiveCustomer.Phone2)
                End If
            End If
        End If
        PrintTitle += ")" + vbCrLf

        Me.PrintTitle += Utilities.GetLocalizedString("T0263", New String() {"|1", PoolSettings.CustomerProfiles(My.Forms.MainForm.SecondNumericUpDown2.Value).Number.ToString})
        PrintTitle += PoolSettings.SpaceText + "(" & PoolSettings.CustomerProfiles(My.Forms.MainForm.SecondNumericUpDown2.Value).Name & ")"

        ' The same warning lines as on WarningLabel follow, joined with vbCrLf.
        If PoolSettings.CurrentOptions.ShowTotals = True Or PoolSettings.CurrentOptions.ShowNotes = True Then
            PrintTitle += vbCrLf + Utilities.GetLocalizedString("T0302")
            If PoolSettings.CurrentOptions.ShowTotals = True Then
                PrintTitle += (vbCrLf + Utilities.GetLocalizedString("T0303"))
            End If
            If PoolSettings.CurrentOptions.ShowNotes = True Then
                PrintTitle += (vbCrLf + Utilities.GetLocalizedString("T0304", New String() {"|1", PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main)}))
            End If
        End If


        ' Reset so that the first PrintPage call builds the layout and starts at row 0 with the
        ' title.
        PageNumber = 1
        NewPage = True
        PrintRowIndex = 0
    End Sub


    ''' <summary>
    ''' Draws one page. On page 1 it first builds the column layout. It then prints the title, a
    ''' grey header row and data rows from PrintRowIndex until the next row would reach the bottom
    ''' margin, and at that point it asks for another page.
    ''' </summary>
    Private Sub TablePrintDocument_PrintPage(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs) Handles TablePrintDocument.PrintPage
        Dim columnIndex As Short

        Dim ifont As New Font("Arial", 9, FontStyle.Bold)
        Dim ifont1 As Font = DataGrid.Font
        Dim ifont2 As New Font(DataGrid.Font.Name, DataGrid.Font.SizeInPoints - 1, FontStyle.Regular)

        Dim pagesRight As Short = 0

        Dim colWidth As Short

        Dim rowTop As Short = CType(ev.MarginBounds.Top, Short)
        Dim colLeft As Short = CType(ev.MarginBounds.Left, Short)


        ' Column 0 gains Count - 1 and each other column loses 1, so the total is unchanged: with
        ' 14 columns, +13 and thirteen times -1. Each width is then scaled by MarginBounds.Width /
        ' TotalColumnsWidth and floored, since the extra division and multiplication by
        ' TotalColumnsWidth cancel. With a total of 1000 and a margin width of 750, a column of 65
        ' prints at 48, and column 0 at 76 becomes 89 and prints at 66.
        If PageNumber = 1 Then
            Dim columnwidth(Me.DataGrid.Columns.Count - 1) As Object
            For j As Short = 0 To (DataGrid.Columns.Count - 1)
                If j = 0 Then
                    columnwidth(j) = CType((DataGrid.Columns(j).Width + DataGrid.Columns.Count - 1), Object)
                Else
                    columnwidth(j) = CType(DataGrid.Columns(j).Width - 1, Object)
                End If

                colWidth = Math.Floor(columnwidth(j) / TotalColumnsWidth * TotalColumnsWidth * (ev.MarginBounds.Width / TotalColumnsWidth))


                PrintRowHeight = (CType(ev.Graphics.MeasureString(DataGrid.Columns(j).HeaderText, DataGrid.Columns(j).InheritedStyle.Font, colWidth).Height + 5, Short))

                ColumnLefts.Add(colLeft)
                ColumnWidths.Add(colWidth)
                ColumnTypes.Add(DataGrid.Columns(j).GetType)
                colLeft += colWidth

            Next

        End If

        While PrintRowIndex < DataGrid.Rows.Count
            Dim row As DataGridViewRow = DataGrid.Rows(PrintRowIndex)

            ' The row that does not fit stays at PrintRowIndex and is printed first on the next
            ' page; rowTop starts again at the top margin on each call.
            If rowTop + PrintRowHeight >= ev.MarginBounds.Height + ev.MarginBounds.Top Then
                NewPage = True
                PageNumber += 1
                ev.HasMorePages = True
                Return

            End If

            ' The title sits above the top margin, raised by its measured height plus 5; the
            ' header row takes the first slot at the margin top.
            If NewPage Then
                ev.Graphics.DrawString(PrintTitle, New Font(ifont, FontStyle.Bold), Brushes.Black, _
                                   ev.MarginBounds.Left, CType(ev.MarginBounds.Top - ev.Graphics.MeasureString(PrintTitle, New Font(ifont, FontStyle.Bold), ev.MarginBounds.Width).Height - 5, Single))


                rowTop = CType(ev.MarginBounds.Top, Short)
                columnIndex = 0
                For Each column As DataGridViewColumn In DataGrid.Columns

                    ev.Graphics.FillRectangle(New SolidBrush(Drawing.Color.LightGray), New Rectangle(ColumnLefts(columnIndex), rowTop, ColumnWidths(columnIndex), PrintRowHeight))
                    ev.Graphics.DrawRectangle(Pens.Black, New Rectangle(ColumnLefts(CType(columnIndex, Integer)), rowTop, ColumnWidths(CType(columnIndex, Integer)), PrintRowHeight))
                    ev.Graphics.DrawString(column.HeaderText, column.InheritedStyle.Font, New SolidBrush(column.InheritedStyle.ForeColor), New RectangleF(ColumnLefts(CType(columnIndex, Integer)), rowTop, ColumnWidths(columnIndex), PrintRowHeight), CenterFormat)

                    columnIndex += 1

                Next

                NewPage = False

            End If

            rowTop += PrintRowHeight
            columnIndex = 0

            ' A cell whose value is Nothing is written back into the grid as "" before drawing.
            ' Column 0 is centred in a font one point smaller than the grid font, column 1 is
            ' centred, and the rest are right-aligned and trimmed with an ellipsis.
            For Each cell As DataGridViewCell In row.Cells

                If cell.Value = Nothing Then
                    cell.Value = ""
                End If

                If columnIndex = 0 Then

                    ev.Graphics.DrawString(cell.Value.ToString, ifont2, New SolidBrush(cell.InheritedStyle.ForeColor), New RectangleF(ColumnLefts(CType(columnIndex, Integer)), rowTop, ColumnWidths(columnIndex), PrintRowHeight), CenterFormat)

                ElseIf columnIndex = 1 Then
                    ev.Graphics.DrawString(cell.Value.ToString, ifont1, New SolidBrush(cell.InheritedStyle.ForeColor), New RectangleF(ColumnLefts(CType(columnIndex, Integer)), rowTop, ColumnWidths(CType(columnIndex, Integer)), PrintRowHeight), CenterFormat)

                Else

                    ev.Graphics.DrawString(cell.Value.ToString, ifont1, New SolidBrush(cell.InheritedStyle.ForeColor), New RectangleF(ColumnLefts(CType(columnIndex, Integer)), rowTop, ColumnWidths(columnIndex), PrintRowHeight), RightFormat)

                End If

                ev.Graphics.DrawRectangle(Pens.Black, New Rectangle(ColumnLefts(CType(columnIndex, Integer)), rowTop, ColumnWidths(CType(columnIndex, Integer)), PrintRowHeight))
                columnIndex += 1

            Next
            PrintRowIndex += 1
            pagesRight += 1
        End While

        ' Every row has been printed, so the job ends.
        ev.HasMorePages = False


    End Sub


    ''' <summary>
    ''' Hides the help panel opened by AnalysesTablePicture_Click.
    ''' </summary>
    Private Sub ClosePicture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClosePicture.Click
        Me.InfoPanel.Visible = False
    End Sub
    ''' <summary>
    ''' Shows the help panel centred on the form. Base sizes and offsets are multiplied by
    ''' PoolSettings.ZoomFactor horizontally and by ScaleFactor vertically; a ZoomFactor of 1.5
    ''' makes the panel 446 wide, since CType rounds 445.5 to even. The close picture is pinned to
    ''' the panel's top-right corner.
    ''' </summary>
    Private Sub AnalysesTablePicture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnalysesTablePicture.Click
        Dim st1, st2 As String
        Dim Size2 As Size
        Size2 = New Size(CType(297 * PoolSettings.ZoomFactor, Integer), CType(146 * PoolSettings.ScaleFactor, Integer))
        Me.InfoPanel.Size = Size2
        Dim Loc2 As Point
        Dim ypsos As Integer
        Dim platos As Integer
        ypsos = CType((Me.Size.Height - Me.InfoPanel.Size.Height) / 2, Integer)
        platos = CType((Me.Size.Width - Me.InfoPanel.Size.Width) / 2, Integer)
        Loc2 = New Point(platos, ypsos)
        Me.InfoPanel.Location = Loc2

        Dim Loc3 As Point
        ypsos = 0
        platos = CType(Me.InfoPanel.Width - Me.ClosePicture.Width, Integer)
        Loc3 = New Point(platos, ypsos)
        Me.ClosePicture.Location = Loc3

        Dim Loc4 As Point
        ypsos = CType(6 * PoolSettings.ScaleFactor, Integer)
        platos = CType(2 * PoolSettings.ZoomFactor, Integer)
        Loc4 = New Point(platos, ypsos)
        Me.InfoLabel.Location = Loc4
        Dim xx As Integer
        xx = Me.InfoLabel.Width
        Me.InfoLabel.Width = CType(xx * PoolSettings.ZoomFactor, Integer)

        Dim Size5 As Size
        Size5 = New Size(CType(288 * PoolSettings.ZoomFactor, Integer), CType(119 * PoolSettings.ScaleFactor, Integer))
        Me.InfoTextBox.Size = Size5
        Dim Loc5 As Point
        ypsos = CType(24 * PoolSettings.ScaleFactor, Integer)
        platos = CType(5 * PoolSettings.ZoomFactor, Integer)
        Loc5 = New Point(platos, ypsos)
        Me.InfoTextBox.Location = Loc5

        ' The body joins localized help strings H001 to H009 with line breaks and spaces, and
        ' T0312 becomes the heading.
        st1 = Utilities.GetLocalizedString("H001") + vbCrLf + Utilities.GetLocalizedString("H002") + vbCrLf + Utilities.GetLocalizedString("H003") & PoolSettings.SpaceText & Utilities.GetLocalizedString("H004") + PoolSettings.SpaceText + Utilities.GetLocalizedString("H005") + PoolSettings.SpaceText + Utilities.GetLocalizedString("H006") + vbCrLf + Utilities.GetLocalizedString("H007") + PoolSettings.SpaceText + Utilities.GetLocalizedString("H008") + PoolSettings.SpaceText + Utilities.GetLocalizedString("H009")
        st2 = Utilities.GetLocalizedString("T0312")

        Me.InfoLabel.Text = st2
        Me.InfoTextBox.Text = st1
        Me.InfoPanel.Visible = True
        Me.InfoPanel.BringToFront()
    End Sub


    Private Sub ActionToolStrip_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ActionToolStrip.ItemClicked
    End Sub
End Class
