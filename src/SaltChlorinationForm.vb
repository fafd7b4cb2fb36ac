''' <summary>
''' Keeps an editable grid of devices, each with a brand, a type, a target salt concentration and a
''' hidden unique number, loaded from random-access file 12 and written back to it, and computes a
''' salt dose as (target concentration minus current concentration) times the pool volume converted
''' to volume unit code 2. Loading builds the grid (DGVDesign, then DGVInsert) and then fills the
''' pool fields (DisplayData, SelectionInfo), which link the current pool profile's Rank to a row's
''' hidden number. Add, edit and remove change only the grid and set booSaveSWC.
''' SaveSaltChlorinationData validates, sorts, rewrites the file through a backup and stores the
''' counters in record 1 of file 1. PrintDocument1_PrintPage pages out the txtDosage result below
''' header and customer lines.
''' </summary>
Public Class SaltChlorinationForm
    ''' <summary>
    ''' Set by a committed cell edit and by a row removal, cleared by DGVInsert and by a successful
    ''' save. A save that fails validation or writing leaves it True, which is how tsbSave_Click and
    ''' Me_FormClosing tell failure from success.
    ''' </summary>
    Public booSaveSWC As Boolean 'SWC: Save with close
    ''' <summary>
    ''' Number of visibility toggles TimAttention_Tick has made in the current blink run;
    ''' btnDisplay_Click resets it to 0 before starting the timer.
    ''' </summary>
    Private intDisplayStatusIconCount As Integer
    ''' <summary>
    ''' Toggle limit for one blink run of TimAttention_Tick, chosen by DGVInsert from the number of
    ''' rows loaded.
    ''' </summary>
    Private intAttentionMax As Integer
    ''' <summary>
    ''' Rebuilds the five grid columns from scratch, so it must run before DGVInsert, which writes
    ''' cells by column index 0 to 3. The third header includes the concentration unit name selected
    ''' by Concentr_Main, so the header follows the unit setting current at load time.
    ''' </summary>
    Private Sub DGVDesign()
        Grid.Columns.Clear()
        Grid.Rows.Clear()
        Grid.Columns.Add("Brandname", Utilities.GetLocalizedString("T1201"))
        Grid.Columns.Add("Type", Utilities.GetLocalizedString("T1202"))
        Grid.Columns.Add("SaltConcentration", Utilities.GetLocalizedString("T1203", "|1", PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main)))
        Grid.Columns.Add("UniqueNumber", "Number")
        ' Hidden columns 3 (unique number) and 4 (sort key) are addressed by index in
        ' SelectionInfo, Grid_SelectionChanged, the save routine and RowSortComparer, so adding or
        ' reordering columns shifts all of them.
        Grid.Columns(3).Visible = False
        Grid.Columns.Add("SortString", "Sort string")
        Grid.Columns(4).Visible = False
        Grid.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        ' The loop counter is the shared PoolSettings.SelectedRowIndex rather than a local; once
        ' both loops here finish it holds the column count, 5.
        For PoolSettings.SelectedRowIndex = 0 To 1
            Grid.Columns(PoolSettings.SelectedRowIndex).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        Next
        ' Widths are fractions of the grid's width at this moment and add up to 97.3 percent; a
        ' 1000-pixel grid gives 304, 539 and 130 pixels.
        Grid.Columns(0).Width = Grid.Width * 0.304
        Grid.Columns(1).Width = Grid.Width * 0.539
        Grid.Columns(2).Width = Grid.Width * 0.13
        Grid.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        Grid.AllowUserToOrderColumns = False
        'Sortiermöglichkeit über Header ist deaktiviert
        For PoolSettings.SelectedRowIndex = 0 To Grid.Columns.Count - 1
            Grid.Columns(PoolSettings.SelectedRowIndex).SortMode = DataGridViewColumnSortMode.Programmatic
        Next
    End Sub
    ''' <summary>
    ''' Fills the grid from records 1 to SaltChlorinatorCount, with record r going to row r - 1. With no
    ''' records the loop does not run and the grid stays empty.
    ''' </summary>
    Private Sub DGVInsert()
        Dim r As Integer
        ' Adding the first row makes it current; with EditOnEnter its cell would open an editor
        ' while still empty, and that empty text would be written back when the grid loses focus.
        Grid.EditMode = DataGridViewEditMode.EditProgrammatically
        ' The loop bound is the record count held in CurrentCounters, so records in the file
        ' beyond that count are not shown.
        For r = 1 To PoolSettings.CurrentCounters.SaltChlorinatorCount
            Grid.Rows.Add()

            ' FileGet needs file number 12 already open in random mode; this form reopens it only
            ' inside SaveSaltChlorinationData. Each record lands in the shared
            ' PoolSettings.SettingEntry, whose Key, Label, Order and Index become brand, type,
            ' concentration and unique number.
            FileGet(12, PoolSettings.SettingEntry, r)
            Grid.Item(0, r - 1).Value = PoolSettings.SettingEntry.Key
            Grid.Item(1, r - 1).Value = PoolSettings.SettingEntry.Label
            Grid.Item(2, r - 1).Value = PoolSettings.SettingEntry.Order
            Grid.Item(3, r - 1).Value = PoolSettings.SettingEntry.Index
        Next
        ' Every loaded row is locked; tsbAdd_Click and TsbEdit_Click each unlock a single row, so
        ' the user edits one record at a time.
        For r = 0 To Grid.Rows.Count - 1
            Grid.Rows(r).ReadOnly = True
        Next
        ' EditOnEnter comes back only after all rows are locked, so entering a cell opens an
        ' editor only on a row unlocked later.
        Grid.EditMode = DataGridViewEditMode.EditOnEnter
        lblClickHere.Text = Utilities.GetLocalizedString("T1204")
        ' Uses the record count rather than the grid's row count; both agree here because every
        ' record added exactly one row.
        If PoolSettings.CurrentCounters.SaltChlorinatorCount > 0 Then
            lblSelectDevice.Text = Utilities.GetLocalizedString("T1205")
        Else
            lblSelectDevice.Text = ""
        End If
        ' The fewer rows loaded, the longer the prompt blinks. For example, a form loaded with two
        ' rows whose rows are both removed later blinks 7 toggles when Display is clicked on the
        ' empty grid.
        If Grid.RowCount = 0 Then
            intAttentionMax = 31
        ElseIf Grid.RowCount = 1 Then
            intAttentionMax = 9
        ElseIf Grid.RowCount < 4 Then
            intAttentionMax = 7
        Else
            intAttentionMax = 1
        End If
        ' The grid now mirrors the file, so any dirty state from before this call is dropped.
        booSaveSWC = False
    End Sub
    ''' <summary>
    ''' Refreshes customer and pool fields from shared state; the pool shown is CustomerProfiles
    ''' indexed by the main form's SecondNumericUpDown2 value. On load it runs after the grid is
    ''' filled, which SelectionInfo needs to find the pool's row.
    ''' </summary>
    Public Sub DisplayData()
        Dim r As Integer
        ' Customer text appears only when Utilities.HasAnyRegistrationValue returns True; it joins
        ' Street2, then Mobile and Phone2, then Website and Company2 as three lines split by
        ' carriage returns.
        If Utilities.HasAnyRegistrationValue() Then
            lblCustomer.Text = PoolSettings.ActiveCustomer.Street2 & vbCr & PoolSettings.ActiveCustomer.Mobile & " " & PoolSettings.ActiveCustomer.Phone2 & vbCr & PoolSettings.ActiveCustomer.Website & " " & PoolSettings.ActiveCustomer.Company2
        Else
            lblCustomer.Text = ""
        End If
        lblPool.Text = ""
        If PoolSettings.ActiveCustomer.PoolCount > 0 Then
            ' A positive Balance is shown as the pool volume in txtPoolVolume; zero or less leaves
            ' the box empty for the user to type a volume.
            If PoolSettings.CustomerProfiles(CInt(App.Forms.MainForm.SecondNumericUpDown2.Value)).Balance > 0 Then
                lblPool.Text = Utilities.GetLocalizedString("T0263", "|1", PoolSettings.CustomerProfiles(CInt(App.Forms.MainForm.SecondNumericUpDown2.Value)).Number) & vbCrLf & Utilities.GetLocalizedString("T0264", "|1", PoolSettings.CustomerProfiles(CInt(App.Forms.MainForm.SecondNumericUpDown2.Value)).Name)
                ' With Volume_Main 2, a volume under 25 keeps two decimals, so 12.5 shows as
                ' "12.50"; every other case is formatted as a whole number, so 250.4 shows as
                ' "250".
                If PoolSettings.SecondaryProfile.MainParameters.Volume_Main = 2 And PoolSettings.CustomerProfiles(CInt(App.Forms.MainForm.SecondNumericUpDown2.Value)).Balance < 25 Then
                    txtPoolVolume.Text = Format(PoolSettings.CustomerProfiles(CInt(App.Forms.MainForm.SecondNumericUpDown2.Value)).Balance, "0.00")
                Else
                    txtPoolVolume.Text = Format(PoolSettings.CustomerProfiles(CInt(App.Forms.MainForm.SecondNumericUpDown2.Value)).Balance, "0")
                End If
                lblVolUnit.Text = PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.MainParameters.Volume_Main)
                lblSaltConcUnit.Text = PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main)
            Else
                lblPool.Text = ""
                txtPoolVolume.Text = ""
                lblVolUnit.Text = PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.MainParameters.Volume_Main)
                lblSaltConcUnit.Text = PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main)
            End If
            ' SelectionInfo reads CustomerProfiles, so it runs only when the customer has pools;
            ' without pools every row is just deselected below.
            SelectionInfo()
        Else
            lblPool.Text = ""
            txtPoolVolume.Text = ""
            lblVolUnit.Text = PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.MainParameters.Volume_Main)
            lblSaltConcUnit.Text = PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main)
            For r = 0 To Grid.Rows.Count - 1
                Grid.Rows(r).Selected = False
            Next
        End If
    End Sub
    ''' <summary>
    ''' Selects and scrolls to the row whose hidden number in column 3 equals the current pool
    ''' profile's Rank, and sets lblSelectionInfo to report the outcome. The closing loop clears
    ''' every selection, so the matched row stays selected only because of the early Exit Sub. Every
    ''' other path, including entry mode or a customer without pools, ends with nothing selected.
    ''' </summary>
    Private Sub SelectionInfo()
        Dim r As Integer
        If radSelectFromTable.Checked And PoolSettings.ActiveCustomer.PoolCount > 0 Then
            ' Only a profile whose SanitizerKind is SaltChlorination_3 is matched against the
            ' grid; any other kind gets a message built from FilterNames indexed by that kind.
            ' Rank 0 gives its own message without searching.
            If PoolSettings.CustomerProfiles(CInt(App.Forms.MainForm.SecondNumericUpDown2.Value)).SanitizerKind = PoolSettings.Sanitizer.SaltChlorination_3 Then
                If PoolSettings.CustomerProfiles(CInt(App.Forms.MainForm.SecondNumericUpDown2.Value)).Rank = 0 Then
                    lblSelectionInfo.Text = Utilities.GetLocalizedString("T1206")
                Else
                    For r = 0 To Grid.Rows.Count - 1
                        ' The cell value and the Rank are compared with loose typing, and the
                        ' first equal row wins. Numbers handed out by tsbAdd_Click come from a
                        ' counter that only rises.
                        If Grid.Item(3, r).Value = PoolSettings.CustomerProfiles(CInt(App.Forms.MainForm.SecondNumericUpDown2.Value)).Rank Then
                            Grid.Rows(r).Selected = True
                            Grid.FirstDisplayedScrollingRowIndex = r
                            lblSelectionInfo.Text = Utilities.GetLocalizedString("T1207")
                            Exit Sub
                        End If
                    Next
                    lblSelectionInfo.Text = Utilities.GetLocalizedString("T1208")
                End If
            Else
                lblSelectionInfo.Text = Utilities.GetLocalizedString("T1209", "|1", Utilities.GetLocalizedString("X033"), "|2", PoolSettings.FilterNames(CInt(PoolSettings.CustomerProfiles(CInt(App.Forms.MainForm.SecondNumericUpDown2.Value)).SanitizerKind)))
            End If
        End If
        For r = 0 To Grid.Rows.Count - 1
            Grid.Rows(r).Selected = False
        Next
    End Sub
    ''' <summary>
    ''' With unsaved changes, Yes saves and cancels the close only if booSaveSWC is still True
    ''' afterwards (a validation, duplicate or write failure). No closes and drops the changes, and
    ''' Cancel keeps the form open. Without changes the form closes with no prompt.
    ''' </summary>
    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Me.booSaveSWC Then
            Utilities.CloseOpenForms()
            Dim result As DialogResult = MessageBox.Show(Utilities.GetLocalizedString("M022"), Utilities.GetLocalizedString("M246"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If System.Windows.Forms.DialogResult.Yes = result Then
                SaveSaltChlorinationData()
                If Me.booSaveSWC Then e.Cancel = True
            ElseIf result = System.Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Load order matters: the grid is built and filled before DisplayData, whose SelectionInfo
    ''' searches the rows. The toolbar Remove and Edit buttons are shown only when rows were loaded.
    ''' </summary>
    Private Sub me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' When PoolSettings.IsDirty is set, the form sizes itself from its font and contents;
        ' TimResize_Tick later reads the same flag to choose between a fixed size and the grown
        ' current size.
        If PoolSettings.IsDirty Then
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.AutoSize = True
        End If
        Utilities.CenterFormOnParent(Me)
        Me.Text = Utilities.GetLocalizedString("T1210")
        ' Sets the shared IsHidden flag on every load; no code in this form clears it.
        PoolSettings.IsHidden = True
        DGVDesign()
        DGVInsert()
        If Grid.Rows.Count > 0 Then
            tsSeparator.Visible = True
            tsbRemove.Visible = True
            tsbEdit.Visible = True
        End If
        tsbAdd.ToolTipText = Utilities.GetLocalizedString("T1211")
        tsbRemove.ToolTipText = Utilities.GetLocalizedString("T1212")
        tsbSave.ToolTipText = Utilities.GetLocalizedString("T1213")
        tsbEdit.ToolTipText = Utilities.GetLocalizedString("T1214")
        grpMethod.Text = Utilities.GetLocalizedString("T1215")
        radSelectFromTable.Text = Utilities.GetLocalizedString("T1216")
        radEnterSaltNeeded.Text = Utilities.GetLocalizedString("T1217")
        btnDisplay.Text = Utilities.GetLocalizedString("T1218")
        lblPool.Text = ""
        lblCustomer.Text = ""
        lblVolume.Text = Utilities.GetLocalizedString("T0358")
        lblVolUnit.Text = PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.MainParameters.Volume_Main)
        lblSelectionInfo.Text = ""
        lblSaltConc.Text = Utilities.GetLocalizedString("T1219")
        lblSaltConcUnit.Text = PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main)
        lblSaltConcNeeded.Text = Utilities.GetLocalizedString("T1220")
        lblSaltConcUnit2.Text = PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main)
        ' Checking this radio button may raise radSelectFromTable_CheckedChanged, which hides the
        ' target-concentration entry and calls SelectionInfo before DisplayData runs.
        radSelectFromTable.Checked = True
        DisplayData()
        ' Page margins come from CurrentOptions fields: CaptionIndent for top, RowHeight for left,
        ' RowSpacing for right and ColumnSpacing for bottom. An exception ends the block, so the
        ' margins after the failing one keep their previous values.
        Try
            PrintDocument1.DefaultPageSettings.Margins.Top = PoolSettings.CurrentOptions.CaptionIndent
            PrintDocument1.DefaultPageSettings.Margins.Left = PoolSettings.CurrentOptions.RowHeight
            PrintDocument1.DefaultPageSettings.Margins.Right = PoolSettings.CurrentOptions.RowSpacing
            PrintDocument1.DefaultPageSettings.Margins.Bottom = PoolSettings.CurrentOptions.ColumnSpacing
        Catch
        End Try
        ' The resize is left to a one-shot timer tick, so the size is set after loading has
        ' finished.
        TimResize.Enabled = True
    End Sub
    ''' <summary>
    ''' Appends a row carrying the next unique number from CurrentCounters.LastSaltChlorinatorNumber. The counter
    ''' is raised in memory at once, even if the row is never saved. This form writes it to file 1
    ''' only in SaveSaltChlorinationData.
    ''' </summary>
    Private Sub tsbAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbAdd.Click
        Dim i As Integer
        ' The first row needs no completeness check. Later rows are added only when the last row
        ' has brand, type and concentration filled, so at most one incomplete row exists at a
        ' time.
        If Grid.Rows.Count = 0 Then
            Me.lblClickHere.Visible = False
            picClickHereArrow.Visible = False
            timAttention.Enabled = False
            Grid.Rows.Add()
            ' The counter rises before the row is saved; removing the row later does not lower it.
            PoolSettings.CurrentCounters.LastSaltChlorinatorNumber = PoolSettings.CurrentCounters.LastSaltChlorinatorNumber + 1
            Grid.Item(3, 0).Value = PoolSettings.CurrentCounters.LastSaltChlorinatorNumber
            tsbSave.Visible = True
            tsSeparator.Visible = True
            tsbRemove.Visible = True
        ElseIf Grid.Rows.Count > 0 Then
            tsbSave.Visible = True
            tsSeparator.Visible = True
            tsbRemove.Visible = True
            tsbEdit.Visible = True
            lblClickHere.Visible = False
            picClickHereArrow.Visible = False
            timAttention.Enabled = False
            btnDisplay.Focus()
            Dim lastIndex As Integer = Grid.Rows.Count - 1
            ' VB string comparison treats a Nothing cell value as "", so a cell that was never
            ' typed into counts as empty.
            If Grid(0, lastIndex).Value <> "" And Grid(1, lastIndex).Value <> "" And CStr(Grid(2, lastIndex).Value) <> "" Then
                Grid.Rows.Add()
                PoolSettings.CurrentCounters.LastSaltChlorinatorNumber = PoolSettings.CurrentCounters.LastSaltChlorinatorNumber + 1
                Grid.Item(3, lastIndex + 1).Value = PoolSettings.CurrentCounters.LastSaltChlorinatorNumber
                ' Every older row is locked and only the new last row stays writable, so editing
                ' is confined to the row being added; EditOnEnter is restored right after
                ' BeginEdit.
                Grid.EditMode = DataGridViewEditMode.EditProgrammatically
                For i = 0 To Grid.Rows.Count - 2
                    Grid.Rows(i).ReadOnly = True
                Next
                Grid.Rows(Grid.Rows.Count - 1).ReadOnly = False
                Grid.BeginEdit(True)
                Grid.EditMode = DataGridViewEditMode.EditOnEnter
                Grid(0, Grid.Rows.Count - 1).Selected = True
                Grid.Focus()
            Else
                Utilities.CloseOpenForms()
                MessageBox.Show(Utilities.GetLocalizedString("M247"))
                ' Moves the selection to the first empty cell among brand, type and concentration,
                ' so the user lands where input is missing.
                For i = 0 To 2
                    If Grid(i, Grid.Rows.Count - 1).Value = "" Then
                        Grid(i, Grid.Rows.Count - 1).Selected = True
                        Grid.Focus()
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns True only if every row has a non-empty brand, type and concentration, and each
    ''' concentration converts to an Integer from 0 to 1,000,000. The concentration cell is
    ''' rewritten with the converted Integer, so "1500" stays 1500 and "1500.7" becomes 1501. An
    ''' empty cell returns False with no message. A non-numeric or out-of-range concentration is
    ''' cleared, and only the range cases show their own message before the caller's general one.
    ''' </summary>
    Private Function CheckValues() As Boolean
        Dim i As Integer
        Dim j As Integer
        Dim valuetocheck As Integer
        For i = 0 To Grid.Rows.Count - 1
            For j = 0 To 2
                If Grid(j, i).Value Is Nothing Then
                    Return False
                ElseIf Grid(j, i).Value.ToString = "" Then
                    Return False
                End If
                If j = 2 Then
                    Try
                        valuetocheck = Grid(j, i).Value
                        Grid(j, i).Value = valuetocheck
                        If valuetocheck < 0 Then
                            Utilities.CloseOpenForms()
                            MessageBox.Show(Utilities.GetLocalizedString("M252"), Utilities.GetLocalizedString("M253"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Grid(j, i).Value = ""
                            CheckValues = False
                            Exit Function
                        ElseIf valuetocheck > 1000000 Then
                            Utilities.CloseOpenForms()
                            MessageBox.Show(Utilities.GetLocalizedString("M254", "|1", PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main)), Utilities.GetLocalizedString("M253"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Grid(j, i).Value = ""
                            CheckValues = False
                            Exit Function
                        End If
                    Catch ex As System.Exception
                        Grid(j, i).Value = ""
                        CheckValues = False
                        Exit Function
                    End Try
                End If
            Next
        Next
        Return True
    End Function
    ''' <summary>
    ''' Returns True when any two rows share the same trimmed brand and the same trimmed type;
    ''' concentration and number are ignored. For example, "Alpha " with "X1" and "Alpha" with "X1"
    ''' match. Starting j at i and skipping j = i checks each pair once. A pair that throws, such as
    ''' one with a Nothing cell, is skipped and counts as distinct.
    ''' </summary>
    Private Function CheckDuplicates() As Boolean
        Dim i, j As Integer
        Dim SS As String
        SS = ""
        For i = 0 To Grid.Rows.Count - 1
            For j = i To Grid.Rows.Count - 1
                If j <> i Then
                    Try
                        SS = Grid(0, i).Value.ToString.Trim
                        SS = Grid(1, i).Value.ToString.Trim
                        If Grid(0, i).Value.ToString.Trim = Grid(0, j).Value.ToString.Trim And Grid(1, i).Value.ToString.Trim = Grid(1, j).Value.ToString.Trim Then
                            Return True
                        End If
                    Catch ex As System.Exception
                    End Try
                End If
            Next
        Next
        Return False
    End Function
    ''' <summary>
    ''' Checks the inputs in a fixed order: the device choice (table mode only), then pool volume,
    ''' current concentration and target concentration. It stops at the first problem with a message
    ''' and otherwise writes the result to txtDosage. txtDosage is cleared first, so any failed
    ''' check leaves it empty, and PrintDocument1_PrintPage then refuses to print.
    ''' </summary>
    Public Sub btnDisplay_Click()
        Dim Diff As Long
        Dim Result As Long
        Dim Volume As Decimal
        Dim r As Integer
        Dim VolumeString As String = ""
        txtDosage.Text = ""
        'Wenn FromTable True
        '       wenn etwas selected
        '               Dann Konzentration eintragen unten noch rechnen
        '       wenn nichts selected
        '               meldung: bitte etwas auswählen.
        '       ENDIF
        'ENDIF
        If radSelectFromTable.Checked Then
            ' An empty grid also restarts the blinking prompt: the toggle count goes back to 0 and
            ' TimAttention_Tick runs until it reaches intAttentionMax.
            If Grid.RowCount = 0 Then
                Utilities.CloseOpenForms()
                MessageBox.Show(Utilities.GetLocalizedString("M248"), Utilities.GetLocalizedString("M249"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                intDisplayStatusIconCount = 0
                timAttention.Enabled = True
                Exit Sub
            ElseIf Grid.SelectedRows.Count = 0 Then
                Utilities.CloseOpenForms()
                MessageBox.Show(Utilities.GetLocalizedString("M250"), Utilities.GetLocalizedString("M251"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            Else
                ' Only the first selected row is used. VolumeString receives brand and type
                ' separated by a slash for the result text; a missing cell leaves it empty.
                For r = 0 To Grid.Rows.Count - 1
                    If Grid.Rows(r).Selected Then
                        Try
                            VolumeString = Grid.Item(0, r).Value.ToString & PoolSettings.SpaceText & "/" & PoolSettings.SpaceText & Grid.Item(1, r).Value.ToString
                        Catch
                        End Try
                        Exit For
                    End If
                Next
                ' If the loop ran to its end without Exit For, r equals Rows.Count; this guard
                ' stops before r is used as a row index.
                If r >= Grid.Rows.Count Or r < 0 Then
                    Exit Sub
                End If
            End If
        End If

        ' In entry mode r stays 0 and this value is never read.
        Dim R_NeedSaltConc As Integer = r

        ' The volume is checked after conversion to volume unit code 2 and must lie from 4 to
        ' 25,000 there. The messages show those limits converted back into the current unit and
        ' formatted with "#,###".
        If txtPoolVolume.Text <> "" Then
            ' The separator-replaced text is written back, so the box shows exactly the text that
            ' is parsed and reused for the dose below.
            txtPoolVolume.Text = Utilities.ReplaceConfiguredSeparator(txtPoolVolume.Text)
            Try
                Volume = CDec(txtPoolVolume.Text)
                If Utilities.ConvertVolumeUnits(Volume, PoolSettings.SecondaryProfile.MainParameters.Volume_Main, 2) > 25000 Then
                    Utilities.CloseOpenForms()
                    MessageBox.Show(Utilities.GetLocalizedString("M001", "|1", Format(CLng(Utilities.ConvertVolumeUnits(25000, 2, PoolSettings.SecondaryProfile.MainParameters.Volume_Main)), "#,###"), "|2", lblVolUnit.Text), Utilities.GetLocalizedString("M002"), MessageBoxButtons.OK)
                    txtPoolVolume.Text = ""
                    Exit Sub
                ElseIf Utilities.ConvertVolumeUnits(Volume, PoolSettings.SecondaryProfile.MainParameters.Volume_Main, 2) < 4 Then
                    Utilities.CloseOpenForms()
                    MessageBox.Show(Utilities.GetLocalizedString("M003", "|1", Format(CLng(Utilities.ConvertVolumeUnits(4, 2, PoolSettings.SecondaryProfile.MainParameters.Volume_Main)), "#,###"), "|2", lblVolUnit.Text), Utilities.GetLocalizedString("M004"), MessageBoxButtons.OK)
                    txtPoolVolume.Text = ""
                    Exit Sub
                End If
            Catch
                txtPoolVolume.Text = ""
                Utilities.CloseOpenForms()
                MessageBox.Show(Utilities.GetLocalizedString("M005"), Utilities.GetLocalizedString("M006"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
        Else
            Utilities.CloseOpenForms()
            MessageBox.Show(Utilities.GetLocalizedString("M007"), Utilities.GetLocalizedString("M008"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' The current concentration must be a whole number from 0 to 1,000,000. CLng rounds, so
        ' "3000.6" becomes 3001, and that number is written back to the box.
        If txtSaltConc.Text <> "" Then
            txtSaltConc.Text = Utilities.ReplaceConfiguredSeparator(txtSaltConc.Text)
            Try
                Result = CLng(txtSaltConc.Text)
                txtSaltConc.Text = Result
                If Result < 0 Then
                    Utilities.CloseOpenForms()
                    MessageBox.Show(Utilities.GetLocalizedString("M252"), Utilities.GetLocalizedString("M253"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtSaltConc.Text = ""
                    Exit Sub
                ElseIf Result > 1000000 Then
                    Utilities.CloseOpenForms()
                    MessageBox.Show(Utilities.GetLocalizedString("M254", "|1", PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main)), Utilities.GetLocalizedString("M253"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtSaltConc.Text = ""
                    Exit Sub
                End If
            Catch
                Utilities.CloseOpenForms()
                MessageBox.Show(Utilities.GetLocalizedString("M255"), Utilities.GetLocalizedString("M256"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtSaltConc.Text = ""
                Exit Sub
            End Try
        Else
            Utilities.CloseOpenForms()
            MessageBox.Show(Utilities.GetLocalizedString("M257"), Utilities.GetLocalizedString("M258"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim SaltDiff As Long = 0 '’Untervariable für die Berechnung von Funktionen
        Dim SaltConcFin As Long = 0
        ' In table mode the target comes from column 2 of the selected row; otherwise it comes
        ' from txtSaltConcNeeded, with the same 0 to 1,000,000 range.
        If radSelectFromTable.Checked Then
            Try
                SaltConcFin = CLng(Grid.Item(2, R_NeedSaltConc).Value.ToString)
            Catch ex As System.Exception
                Utilities.CloseOpenForms()
                MessageBox.Show(Utilities.GetLocalizedString("M259"), Utilities.GetLocalizedString("M260"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
        Else
            Try
                If txtSaltConcNeeded.Text <> "" Then
                    txtSaltConcNeeded.Text = Utilities.ReplaceConfiguredSeparator(txtSaltConcNeeded.Text)
                    SaltConcFin = CLng(txtSaltConcNeeded.Text)
                    If SaltConcFin < 0 Then
                        Utilities.CloseOpenForms()
                        MessageBox.Show(Utilities.GetLocalizedString("M261"), Utilities.GetLocalizedString("M253"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        txtSaltConcNeeded.Text = ""
                        Exit Sub
                    ElseIf SaltConcFin > 1000000 Then
                        Utilities.CloseOpenForms()
                        MessageBox.Show(Utilities.GetLocalizedString("M262", "|1", PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main)), Utilities.GetLocalizedString("M253"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        txtSaltConcNeeded.Text = ""
                        Exit Sub
                    End If
                Else
                    Utilities.CloseOpenForms()
                    MessageBox.Show(Utilities.GetLocalizedString("M263"), Utilities.GetLocalizedString("M258"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
            Catch ex As System.Exception
                Utilities.CloseOpenForms()
                MessageBox.Show(Utilities.GetLocalizedString("M264"), Utilities.GetLocalizedString("M255"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtSaltConcNeeded.Text = ""
                Exit Sub
            End Try
        End If
        'Umrechnungen Alle auf gr/Liter
        Diff = SaltConcFin - Result '***DOSAGE***
        If Diff < 0 Then
            txtDosage.Text = Utilities.GetLocalizedString("T1228")
        Else
            ' The volume box still holds the text parsed and range-checked above, so this
            ' conversion repeats that successful parse.
            Volume = CDec(txtPoolVolume.Text) '***Volume***
            Dim IntMine As Long
            ' The dose is Diff times the volume in unit code 2, rounded to a whole number by CLng,
            ' with halves going to the even value. A Diff of 1,000 and a volume of 50 in that unit
            ' give 50,000, which the formatters below render.
            IntMine = CLng(Diff * Utilities.ConvertVolumeUnits(Volume, PoolSettings.SecondaryProfile.MainParameters.Volume_Main, 2)) '***Wie viel Salz wird gebraucht???????
            Dim DosageString As String = CStr(IntMine)
            Dim dosagestring2 As String = ""
            Dim dosagestring3 As String = ""
            ' Volume_Main up to 3 uses FormatGramWeight and 4 uses FormatImperialWeight; any other
            ' value leaves the main text empty. A second rendering in parentheses is added only
            ' when Volume_Second is in the other group, for example Volume_Main 1 with
            ' Volume_Second 4.
            If PoolSettings.SecondaryProfile.MainParameters.Volume_Main <= 3 Then
                dosagestring2 = Utilities.FormatGramWeight(DosageString)
            ElseIf PoolSettings.SecondaryProfile.MainParameters.Volume_Main = 4 Then
                dosagestring2 = Utilities.FormatImperialWeight(DosageString)
            End If
            If PoolSettings.SecondaryProfile.MainParameters.Volume_Main <= 3 And PoolSettings.SecondaryProfile.MainParameters.Volume_Second = 4 Then
                dosagestring3 = " (" & Utilities.FormatImperialWeight(DosageString) & ")"
            ElseIf PoolSettings.SecondaryProfile.MainParameters.Volume_Main = 4 And PoolSettings.SecondaryProfile.MainParameters.Volume_Second <= 3 And PoolSettings.SecondaryProfile.MainParameters.Volume_Second > 0 Then
                dosagestring3 = " (" & Utilities.FormatGramWeight(DosageString) & ")"
            End If
            Dim VolumeString3 As String
            If dosagestring3 <> "" Then
                VolumeString3 = dosagestring2 & dosagestring3
            Else
                VolumeString3 = dosagestring2
            End If
            ' Table mode first adds a line naming the chosen brand and type. Then come the target
            ' and current concentrations with thousands separators, a blank line, and the
            ' formatted dose placed into T1224 at "|1".
            If radSelectFromTable.Checked Then
                txtDosage.Text = Utilities.GetLocalizedString("T1221") & PoolSettings.SpaceText & VolumeString & vbCrLf
            End If
            txtDosage.Text = txtDosage.Text & Utilities.GetLocalizedString("T1222") & PoolSettings.SpaceText & Format(SaltConcFin, "#,##0") & PoolSettings.SpaceText & PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main) & vbCrLf
            txtDosage.Text = txtDosage.Text & Utilities.GetLocalizedString("T1223") & PoolSettings.SpaceText & Format(Result, "#,##0") & PoolSettings.SpaceText & PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main)
            txtDosage.Text = txtDosage.Text & vbCrLf & vbCrLf
            txtDosage.Text = txtDosage.Text & Utilities.GetLocalizedString("T1224", "|1", VolumeString3)
        End If
    End Sub
    ''' <summary>
    ''' Any committed edit marks the grid dirty, even when the text did not change.
    ''' </summary>
    Private Sub Grid_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellEndEdit
        booSaveSWC = True
    End Sub
    ''' <summary>
    ''' Both checks run before either result is tested, so CheckValues may clear a bad concentration
    ''' even when a duplicate is also present. On success booSaveSWC ends False; every failure
    ''' leaves it True for the callers to test.
    ''' </summary>
    Private Sub SaveSaltChlorinationData()
        Dim booData As Boolean = CheckValues()
        Dim booDuplicte As Boolean = CheckDuplicates()
        If Not booData Then
            Utilities.CloseOpenForms()
            MessageBox.Show(Utilities.GetLocalizedString("M265"))
        ElseIf booDuplicte Then
            Utilities.CloseOpenForms()
            MessageBox.Show(Utilities.GetLocalizedString("M266") & vbCrLf & Utilities.GetLocalizedString("M267"), "")
        Else
            Dim i As Integer
            For i = 0 To Grid.Rows.Count - 1
                ' The sort key is brand, SpaceText, type. Sorting reorders rows, so record numbers
                ' are reassigned by position, while the hidden number in column 3 keeps each row's
                ' link to a pool profile's Rank.
                Grid.Item(4, i).Value = Grid.Item(0, i).Value & PoolSettings.SpaceText & Grid.Item(1, i).Value
                Grid.Rows(i).ReadOnly = True
            Next
            Grid.Sort(New RowSortComparer(SortOrder.Ascending))

            ' The live file is closed and renamed to the backup name before a fresh file is opened
            ' under the live name, so no records beyond the new count can survive from the old
            ' file. Kill(y) removes the backup only after every record is written.
            FileClose(12)
            Dim x As String = Application.StartupPath & "\" & PoolSettings.ResourceName18
            Dim y As String = Application.StartupPath & "\" & PoolSettings.ResourceName28
            Rename(x, y)
            Dim intPreviousCount As Integer = PoolSettings.CurrentCounters.SaltChlorinatorCount
            Try
                ' Random mode with 150-byte records; each row is written to record i + 1.
                FileOpen(12, x, OpenMode.Random, , , 150)
                ' Record numbers are the row index + 1. SaltChlorinatorCount ends as the last record
                ' number written, or 0 for an empty grid; a failed write puts the old count back.
                PoolSettings.CurrentCounters.SaltChlorinatorCount = 0
                PoolSettings.SettingEntry.Value = 0
                For i = 0 To Grid.Rows.Count - 1
                    ' CheckValues already required all three cells, so this test passes for every
                    ' row that reaches it.
                    If Grid.Item(0, i).Value <> "" And Grid.Item(1, i).Value <> "" And Grid.Item(2, i).Value.ToString <> "" Then
                        PoolSettings.SettingEntry.Key = Grid.Item(0, i).Value
                        PoolSettings.SettingEntry.Label = Grid.Item(1, i).Value
                        PoolSettings.SettingEntry.Order = Grid.Item(2, i).Value
                        PoolSettings.SettingEntry.Index = Grid.Item(3, i).Value
                        PoolSettings.SettingEntry.Value = i + 1

                        ' FilePut writes SettingEntry at record number Value; because rows were
                        ' sorted first, record order in the file follows the sort key.
                        FilePut(12, PoolSettings.SettingEntry, PoolSettings.SettingEntry.Value)
                    End If
                Next
                Kill(y)
            Catch ex As Exception
                ' The partial new file is deleted and the backup renamed back and reopened, so
                ' channel 12 again holds the unchanged old data. The grid keeps its sorted,
                ' unsaved state and booSaveSWC stays True.
                PoolSettings.CurrentCounters.SaltChlorinatorCount = intPreviousCount
                FileClose(12)
                Kill(x)
                Rename(y, x)
                FileOpen(12, x, OpenMode.Random, , , 150)
                Utilities.CloseOpenForms()
                MessageBox.Show(Utilities.GetLocalizedString("M268") & vbCrLf & Utilities.GetLocalizedString("M269"))
                Exit Sub
            End Try

            ' The record count and LastSaltChlorinatorNumber, raised by tsbAdd_Click, reach disk
            ' only here, as record 1 of file 1.
            PoolSettings.CurrentCounters.SaltChlorinatorCount = PoolSettings.SettingEntry.Value
            FilePut(1, PoolSettings.CurrentCounters, 1)
            ' When PoolSettings.IsPrinting is set, the main form reloads its record list and, if
            ' its PageComboBox is visible, reselects the item for the current SecondNumericUpDown2
            ' value.
            If PoolSettings.IsPrinting Then
                App.Forms.MainForm.LoadRecordList()
                If App.Forms.MainForm.PageComboBox.Visible Then
                    App.Forms.MainForm.SelectMatchingItem(CInt(App.Forms.MainForm.SecondNumericUpDown2.Value))
                End If
            End If
            If PoolSettings.CurrentCounters.SaltChlorinatorCount > 0 Then
                lblSelectDevice.Text = Utilities.GetLocalizedString("T1205")
            Else
                lblSelectDevice.Text = ""
            End If
            tsbEdit.Visible = True
            booSaveSWC = False
        End If

    End Sub
    ''' <summary>
    ''' Focus moves away from the grid first, so a cell still being edited ends its edit and fires
    ''' Grid_CellEndEdit before booSaveSWC is read.
    ''' </summary>
    Private Sub tsbSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbSave.Click
        btnDisplay.Focus()
        If Me.booSaveSWC Then
            SaveSaltChlorinationData()
            ' A flag still True here means the save failed; focus returns to the grid and no
            ' status text is shown.
            If Me.booSaveSWC Then
                Grid.Focus()
                Exit Sub
            End If
            ' The status label is right-aligned to the form's width and hidden again by
            ' TimSaveStatus_Tick; the second text is shown when there was nothing to save.
            Me.lblSaveStatus.Text = "  " & Utilities.GetLocalizedString("T1225") & "  "
            lblSaveStatus.Left = (Me.Width - lblSaveStatus.Width)
            lblSaveStatus.Visible = True
            TimSaveStatus.Enabled = True
            If PoolSettings.IsPrinting Then
                If App.Forms.MainForm.SeventhComboBox.SelectedIndex = 2 Then
                    App.Forms.MainForm.SelectMatchingItem(CInt(App.Forms.MainForm.SecondNumericUpDown2.Value))
                End If
            End If
        Else
            Me.lblSaveStatus.Text = "  " & Utilities.GetLocalizedString("T1226") & "  "
            lblSaveStatus.Left = (Me.Width - lblSaveStatus.Width)
            lblSaveStatus.Visible = True
            TimSaveStatus.Enabled = True
        End If
        Grid.Focus()
    End Sub
    ''' <summary>
    ''' Asks about the first selected row only, with No as the default button. Yes removes the row
    ''' from the grid alone; the file keeps the record until a save rewrites it, and booSaveSWC
    ''' makes closing ask about that.
    ''' </summary>
    Private Sub TsbRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbRemove.Click
        If Grid.RowCount = 0 Then
            Utilities.CloseOpenForms()
            MessageBox.Show(Utilities.GetLocalizedString("M270"), Utilities.GetLocalizedString("M271"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        ElseIf Grid.SelectedRows.Count = 0 Then
            Utilities.CloseOpenForms()
            MessageBox.Show(Utilities.GetLocalizedString("M272"), Utilities.GetLocalizedString("M050"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Dim i As Integer
        Dim x
        For i = 0 To Grid.Rows.Count - 1
            If Grid.Rows(i).Selected Then
                x = DialogResult
                Utilities.CloseOpenForms()
                x = MessageBox.Show(Utilities.GetLocalizedString("M273", "|1", Grid.Item(0, i).Value, "|2", Grid.Item(1, i).Value), Utilities.GetLocalizedString("M271"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                If x = System.Windows.Forms.DialogResult.No Then
                    Exit Sub
                ElseIf x = System.Windows.Forms.DialogResult.Yes Then
                    Grid.Rows.Remove(Grid.Rows(i))
                    tsbSave.Visible = True
                    tsSeparator.Visible = True
                    booSaveSWC = True
                    Exit Sub
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Unlocks only the first selected row and opens an editor in its brand cell, locking every
    ''' other row. It does not mark the grid dirty itself; Grid_CellEndEdit does once an edit is
    ''' committed.
    ''' </summary>
    Private Sub TsbEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbEdit.Click
        If Grid.RowCount > 0 AndAlso Grid.SelectedRows.Count > 0 Then
            tsbSave.Visible = True
            tsSeparator.Visible = True
            Dim i, j As Integer
            For j = 0 To Grid.Rows.Count - 1
                If Grid.Rows(j).Selected Then
                    i = j
                    Exit For
                End If
            Next
            ' j equals Rows.Count only if the loop found no selected row.
            If j = Grid.Rows.Count Then
                Exit Sub
            End If
            For j = 0 To Grid.Rows.Count - 1
                If j <> i Then
                    Grid.Rows(j).ReadOnly = True
                Else
                    Grid.Rows(j).ReadOnly = False
                End If
            Next
            ' Selecting column 0 and calling BeginEdit(True) opens the brand cell with its text
            ' selected.
            Grid.EditMode = DataGridViewEditMode.EditOnEnter
            Grid(0, i).Selected = True
            Grid.BeginEdit(True)
        End If
    End Sub
    ''' <summary>
    ''' The event handler only forwards to the parameterless public overload, so other code can run
    ''' the calculation without event arguments.
    ''' </summary>
    Private Sub btnDisplay_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDisplay.Click
        btnDisplay_Click()
    End Sub
    ''' <summary>
    ''' One-shot: the first tick stops the timer and hides the save status label.
    ''' </summary>
    Private Sub TimSaveStatus_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimSaveStatus.Tick
        TimSaveStatus.Enabled = False
        Me.lblSaveStatus.Visible = False
    End Sub
    Private Sub Grid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode <> Keys.Down And e.KeyCode <> Keys.Up Then
            e.Handled = True
        End If
    End Sub
    Private Sub Grid_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        e.Handled = True

    End Sub
    ''' <summary>
    ''' Prints one page per call. intPrintPosition survives between pages and print jobs, and it is
    ''' reset to 0 after the last page and by PrintWCFilter. The header is drawn only while
    ''' LastSaveTicks is at most 1 after the increment, so if the counter is 0 when printing starts,
    ''' the header appears on the first page only.
    ''' </summary>
    Private intPrintPosition As Integer

    Public Sub PrintWCFilter()
        intPrintPosition = 0
    End Sub

    ''' <summary>
    ''' Pages through one long string made of strHeader, the txtDosage text and AppendText;
    ''' intPrintPosition is the zero-based offset of the first character not yet printed. strHeader
    ''' is rebuilt on every page from the current fields, so those fields and txtDosage must stay
    ''' unchanged during a job or the offsets drift.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim intTop As Integer
        Dim strHeader As String
        ' An empty result returns before LastSaveTicks is raised and before anything is drawn;
        ' HasMorePages keeps its default False, so the job ends with this page.
        If txtDosage.Text.Trim = "" Then
            Utilities.CloseOpenForms()
            MessageBox.Show(Utilities.GetLocalizedString("M015"), Utilities.GetLocalizedString("M016"))
            Exit Sub
        End If
        ' LastSaveTicks acts as the page counter that decides the header and top-offset handling
        ' below; it is not reset here.
        PoolSettings.LastSaveTicks = PoolSettings.LastSaveTicks + 1

        Dim HeaderBrushes() As System.Drawing.Brush
        Dim ColorBrush As System.Drawing.SolidBrush
        Dim AppendText As String = ""
        Dim LineFormat As System.Drawing.StringFormat
        Dim BodyFont As Object
        Dim CompanyFont As System.Drawing.Font
        Dim i, CrPos, SizeIncrease, BackStep, CharsFitted, LinesPerPage, LinesFilled As Integer
        Dim LineFactor As Single
        Dim LeftMargin, RightMargin, TopMargin, PrintHeight, PrintWidth As Integer
        Dim PrintArea As System.Drawing.RectangleF
        Dim CenterFormat As System.Drawing.StringFormat
        Dim Divisor As Object = 1
        i = 0
        Dim Swap As Integer
        Dim NormalFont, BoldFont, ItalicFont As System.Drawing.Font
        Dim PoolVolume As Decimal
        With PrintDocument1.DefaultPageSettings
            PrintHeight = .PaperSize.Height - .Margins.Top - .Margins.Bottom
            PrintWidth = .PaperSize.Width - .Margins.Left - .Margins.Right
            LeftMargin = .Margins.Left
            RightMargin = .Margins.Right
            TopMargin = .Margins.Top
        End With
        ' In landscape the printable height and width computed from PaperSize trade places.
        If PrintDocument1.DefaultPageSettings.Landscape Then
            Swap = PrintHeight
            PrintHeight = PrintWidth
            PrintWidth = Swap
        End If
        If PoolSettings.LastSaveTicks <= 1 Then
            If PoolSettings.CurrentOptions.ShowSummary Then
                ' The title size grows with HeadingSize: up to 14 adds 3 points, up to 18 adds 4,
                ' and anything larger adds 6. A HeadingSize of 16 gives a 20-point bold title.
                If PoolSettings.CurrentOptions.HeadingSize <= 14 Then
                    SizeIncrease = 3
                ElseIf PoolSettings.CurrentOptions.HeadingSize <= 18 Then
                    SizeIncrease = 4
                Else
                    SizeIncrease = 6
                End If
                CompanyFont = New System.Drawing.Font(PoolSettings.CurrentOptions.Heading, PoolSettings.CurrentOptions.HeadingSize + SizeIncrease, System.Drawing.FontStyle.Bold)
                LinesPerPage = CInt(PrintHeight / CompanyFont.Height)
                PrintArea = New System.Drawing.RectangleF(LeftMargin, TopMargin, PrintWidth, PrintHeight)
                LineFormat = New System.Drawing.StringFormat(System.Drawing.StringFormatFlags.LineLimit)
                CenterFormat = New System.Drawing.StringFormat()
                CenterFormat.LineAlignment = System.Drawing.StringAlignment.Center
                CenterFormat.Alignment = System.Drawing.StringAlignment.Center
                intTop = 100
                LineFactor = 1
                ' Index 0 is unused. Slots 1 to 12 default to black and switch to the colour built
                ' from the HeadingIndent integer only when ShowHeading is on and the matching
                ' ColorFlags entry is set.
                ReDim HeaderBrushes(12)
                For i = 1 To 12
                    HeaderBrushes(i) = System.Drawing.Brushes.Black
                Next
                ColorBrush = New System.Drawing.SolidBrush(System.Drawing.Color.FromArgb(PoolSettings.CurrentOptions.HeadingIndent))
                If PoolSettings.CurrentOptions.ShowHeading Then
                    If PoolSettings.CurrentOptions.ColorFlags.Company Then
                        HeaderBrushes(1) = ColorBrush
                    End If
                    If PoolSettings.CurrentOptions.ColorFlags.Slogan Then
                        HeaderBrushes(2) = ColorBrush
                    End If
                    If PoolSettings.CurrentOptions.ColorFlags.Street Then
                        HeaderBrushes(3) = ColorBrush
                    End If
                    If PoolSettings.CurrentOptions.ColorFlags.City Then
                        HeaderBrushes(4) = ColorBrush
                    End If
                    If PoolSettings.CurrentOptions.ColorFlags.State Then
                        HeaderBrushes(5) = ColorBrush
                    End If
                    If PoolSettings.CurrentOptions.ColorFlags.Country Then
                        HeaderBrushes(6) = ColorBrush
                    End If
                    If PoolSettings.CurrentOptions.ColorFlags.Phone Then
                        HeaderBrushes(7) = ColorBrush
                    End If
                    If PoolSettings.CurrentOptions.ColorFlags.CellPhone Then
                        HeaderBrushes(8) = ColorBrush
                    End If
                    If PoolSettings.CurrentOptions.ColorFlags.Fax Then
                        HeaderBrushes(9) = ColorBrush
                    End If
                    If PoolSettings.CurrentOptions.ColorFlags.eMail Then
                        HeaderBrushes(10) = ColorBrush
                    End If
                    If PoolSettings.CurrentOptions.ColorFlags.WebSite Then
                        HeaderBrushes(11) = ColorBrush
                    End If
                    If PoolSettings.CurrentOptions.ColorFlags.MessageText Then
                        HeaderBrushes(12) = ColorBrush
                    End If
                End If
                ' Divisor is 1, so the first header line sits at CaptionIndent.
                intTop = CInt(PoolSettings.CurrentOptions.CaptionIndent / Divisor)
                Try
                    If PoolSettings.SecondaryProfile.PoolName.Trim <> "" Then
                        strHeader = PoolSettings.SecondaryProfile.PoolName.Trim
                        ev.Graphics.MeasureString(strHeader, CompanyFont, PrintWidth)
                        ' Every header line is centred horizontally at (PrintWidth + LeftMargin +
                        ' RightMargin) / 2 and vertically about intTop by CenterFormat, so a
                        ' taller multi-line entry needs a larger advance to stay clear of the line
                        ' above.
                        ev.Graphics.DrawString(strHeader, CompanyFont, HeaderBrushes(1), (PrintWidth + LeftMargin + RightMargin) / 2, intTop, CenterFormat)
                    End If
                    ItalicFont = New System.Drawing.Font(PoolSettings.CurrentOptions.Heading, PoolSettings.CurrentOptions.HeadingSize, System.Drawing.FontStyle.Italic)
                    If PoolSettings.SecondaryProfile.OwnerName.Trim <> "" Then
                        strHeader = PoolSettings.SecondaryProfile.OwnerName.Trim
                        ev.Graphics.MeasureString(strHeader, ItalicFont, PrintWidth)
                        intTop = intTop + ItalicFont.Height
                        If PoolSettings.CurrentOptions.ShowHeading Then
                            ev.Graphics.DrawString(strHeader, ItalicFont, HeaderBrushes(2), (PrintWidth + LeftMargin + RightMargin) / 2, intTop, CenterFormat)
                        Else
                            ev.Graphics.DrawString(strHeader, ItalicFont, HeaderBrushes(2), (PrintWidth + LeftMargin + RightMargin) / 2, intTop, CenterFormat)
                        End If
                    End If
                    NormalFont = New System.Drawing.Font(PoolSettings.CurrentOptions.Heading, PoolSettings.CurrentOptions.HeadingSize)
                    If PoolSettings.SecondaryProfile.Location.Trim <> "" Then
                        strHeader = PoolSettings.SecondaryProfile.Location.Trim
                        ' A Location that contains CR LF advances by 1.8 font heights instead of
                        ' 1.4. That factor also applies to the next line drawn, which resets it to
                        ' 1.
                        If InStr(PoolSettings.SecondaryProfile.Location, vbCrLf) > 0 Then
                            LineFactor = 1.8F
                        Else
                            LineFactor = 1.4F
                        End If
                        ev.Graphics.MeasureString(strHeader, NormalFont, PrintWidth)
                        intTop = CInt(intTop + NormalFont.Height * LineFactor)
                        ev.Graphics.DrawString(strHeader, NormalFont, HeaderBrushes(3), (PrintWidth + LeftMargin + RightMargin) / 2, intTop, CenterFormat)
                    End If
                    If PoolSettings.SecondaryProfile.Operator.Trim <> "" Then
                        strHeader = PoolSettings.SecondaryProfile.Operator.Trim
                        ev.Graphics.MeasureString(strHeader, NormalFont, PrintWidth)
                        intTop = CInt(intTop + NormalFont.Height * LineFactor)
                        ev.Graphics.DrawString(strHeader, NormalFont, HeaderBrushes(4), (PrintWidth + LeftMargin + RightMargin) / 2, intTop, CenterFormat)
                        LineFactor = 1
                    End If
                    ' Technician and Notes share one line, joined by "  -  " when both are set;
                    ' the paired Tags, Models and Equipment entries below are joined by " / "
                    ' after their localized label.
                    If PoolSettings.SecondaryProfile.Technician.Trim <> "" Or PoolSettings.SecondaryProfile.Notes.Trim <> "" Then
                        If PoolSettings.SecondaryProfile.Technician.Trim <> "" And PoolSettings.SecondaryProfile.Notes.Trim <> "" Then
                            strHeader = PoolSettings.SecondaryProfile.Technician.Trim & "  -  " & PoolSettings.SecondaryProfile.Notes.Trim
                        ElseIf PoolSettings.SecondaryProfile.Technician.Trim <> "" Then
                            strHeader = PoolSettings.SecondaryProfile.Technician.Trim
                        ElseIf PoolSettings.SecondaryProfile.Notes.Trim <> "" Then
                            strHeader = PoolSettings.SecondaryProfile.Notes.Trim
                        End If
                        ev.Graphics.MeasureString(strHeader, NormalFont, PrintWidth)
                        intTop = CInt(intTop + NormalFont.Height * LineFactor)
                        ev.Graphics.DrawString(strHeader, NormalFont, HeaderBrushes(5), (PrintWidth + LeftMargin + RightMargin) / 2, intTop, CenterFormat)
                        LineFactor = 1
                    End If
                    If PoolSettings.SecondaryProfile.Tags(0).Trim <> "" Or PoolSettings.SecondaryProfile.Tags(1).Trim <> "" Then
                        If PoolSettings.SecondaryProfile.Tags(0).Trim <> "" And PoolSettings.SecondaryProfile.Tags(1).Trim <> "" Then
                            strHeader = Utilities.GetLocalizedString("T0288") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Tags(0).Trim & " / " & PoolSettings.SecondaryProfile.Tags(1).Trim
                        ElseIf PoolSettings.SecondaryProfile.Tags(0).Trim <> "" Then
                            strHeader = Utilities.GetLocalizedString("T0288") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Tags(0).Trim
                        ElseIf PoolSettings.SecondaryProfile.Tags(1).Trim <> "" Then
                            strHeader = Utilities.GetLocalizedString("T0288") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Tags(1).Trim
                        End If
                        ev.Graphics.MeasureString(strHeader, NormalFont, PrintWidth)
                        intTop = CInt(intTop + NormalFont.Height * LineFactor)
                        ev.Graphics.DrawString(strHeader, NormalFont, HeaderBrushes(7), (PrintWidth + LeftMargin + RightMargin) / 2, intTop, CenterFormat)
                        LineFactor = 1
                    End If
                    If PoolSettings.SecondaryProfile.Models(0).Trim <> "" Or PoolSettings.SecondaryProfile.Models(1).Trim <> "" Then
                        If PoolSettings.SecondaryProfile.Models(0).Trim <> "" And PoolSettings.SecondaryProfile.Models(1).Trim <> "" Then
                            strHeader = Utilities.GetLocalizedString("T0289") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Models(0).Trim & " / " & PoolSettings.SecondaryProfile.Models(1).Trim
                        ElseIf PoolSettings.SecondaryProfile.Models(0).Trim <> "" Then
                            strHeader = Utilities.GetLocalizedString("T0289") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Models(0).Trim
                        ElseIf PoolSettings.SecondaryProfile.Models(1).Trim <> "" Then
                            strHeader = Utilities.GetLocalizedString("T0289") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Models(1).Trim
                        End If
                        ev.Graphics.MeasureString(strHeader, NormalFont, PrintWidth)
                        intTop = CInt(intTop + NormalFont.Height * LineFactor)
                        ev.Graphics.DrawString(strHeader, NormalFont, HeaderBrushes(8), (PrintWidth + LeftMargin + RightMargin) / 2, intTop, CenterFormat)
                        LineFactor = 1
                    End If
                    If PoolSettings.SecondaryProfile.Equipment(0).Trim <> "" Or PoolSettings.SecondaryProfile.Equipment(1).Trim <> "" Then
                        If PoolSettings.SecondaryProfile.Equipment(0).Trim <> "" And PoolSettings.SecondaryProfile.Equipment(1).Trim <> "" Then
                            strHeader = Utilities.GetLocalizedString("T0290") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Equipment(0).Trim & " / " & PoolSettings.SecondaryProfile.Equipment(1).Trim
                        ElseIf PoolSettings.SecondaryProfile.Equipment(0).Trim <> "" Then
                            strHeader = Utilities.GetLocalizedString("T0290") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Equipment(0).Trim
                        ElseIf PoolSettings.SecondaryProfile.Equipment(1).Trim <> "" Then
                            strHeader = Utilities.GetLocalizedString("T0290") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Equipment(1).Trim
                        End If
                        ev.Graphics.MeasureString(strHeader, NormalFont, PrintWidth)
                        intTop = CInt(intTop + NormalFont.Height * LineFactor)
                        ev.Graphics.DrawString(strHeader, NormalFont, HeaderBrushes(9), (PrintWidth + LeftMargin + RightMargin) / 2, intTop, CenterFormat)
                        LineFactor = 1
                    End If
                    If PoolSettings.SecondaryProfile.Manufacturer.Trim <> "" Then
                        strHeader = Utilities.GetLocalizedString("T0291") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Manufacturer.Trim
                        ev.Graphics.MeasureString(strHeader, NormalFont, PrintWidth)
                        intTop = CInt(intTop + NormalFont.Height * LineFactor)
                        ev.Graphics.DrawString(strHeader, NormalFont, HeaderBrushes(10), (PrintWidth + LeftMargin + RightMargin) / 2, intTop, CenterFormat)
                        LineFactor = 1
                    End If
                    If PoolSettings.SecondaryProfile.Serial.Trim <> "" Then
                        strHeader = Utilities.GetLocalizedString("T0292") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Serial.Trim
                        ev.Graphics.MeasureString(strHeader, NormalFont, PrintWidth)
                        intTop = CInt(intTop + NormalFont.Height * LineFactor)
                        ev.Graphics.DrawString(strHeader, NormalFont, HeaderBrushes(11), (PrintWidth + LeftMargin + RightMargin) / 2, intTop, CenterFormat)
                        LineFactor = 1
                    End If
                    BoldFont = New System.Drawing.Font(PoolSettings.CurrentOptions.Heading, PoolSettings.CurrentOptions.HeadingSize, System.Drawing.FontStyle.Bold)
                    If PoolSettings.SecondaryProfile.Installer.Trim <> "" Then
                        ' LineFactor follows the number of carriage returns in Installer: none
                        ' gives 1.3, one gives 1.9, and two or more give 2.6, so the centred block
                        ' starts clear of the line above.
                        CrPos = InStr(PoolSettings.SecondaryProfile.Installer.Trim, vbCr)
                        If CrPos > 0 Then
                            LineFactor = 1.9F
                            CrPos = CrPos + 1
                            CrPos = InStr(CrPos, PoolSettings.SecondaryProfile.Installer.Trim, vbCr)
                            If CrPos > 0 Then
                                LineFactor = 2.6F
                            End If
                        Else
                            LineFactor = 1.3F
                        End If
                        strHeader = PoolSettings.SecondaryProfile.Installer.Trim
                        ev.Graphics.MeasureString(strHeader, BoldFont, PrintWidth)
                        intTop = CInt(intTop + BoldFont.Height * LineFactor)
                        ev.Graphics.DrawString(strHeader, BoldFont, HeaderBrushes(12), (PrintWidth + LeftMargin + RightMargin) / 2, intTop, CenterFormat)
                        LineFactor = 1
                    End If
                    ' Leaves one more bold line height plus 50 units below the header before the
                    ' body text.
                    intTop = CInt(intTop + (BoldFont.Height * LineFactor + 50))
                Catch
                End Try
            End If
        End If
        ' And binds tighter than Or, so this reads LastSaveTicks > 1 Or (LastSaveTicks = 1 And Not
        ' ShowSummary). On a first page without a summary intTop is still 0, so it becomes
        ' CaptionIndent.
        If PoolSettings.LastSaveTicks > 1 Or PoolSettings.LastSaveTicks = 1 And Not PoolSettings.CurrentOptions.ShowSummary Then
            intTop = CInt(intTop + PoolSettings.CurrentOptions.CaptionIndent / Divisor)
        End If
        strHeader = ""
        ' Customer lines are added only when ShowCharts is on and the customer id is positive.
        ' State2 is left out when it is empty or equals the X013 text in parentheses.
        If PoolSettings.CurrentOptions.ShowCharts AndAlso PoolSettings.ActiveCustomer.CustomerId > 0 Then
            If PoolSettings.ActiveCustomer.Street2.Trim <> "" Then
                strHeader = strHeader & PoolSettings.ActiveCustomer.Street2 & vbCrLf
            End If
            If PoolSettings.ActiveCustomer.Mobile.Trim <> "" Or PoolSettings.ActiveCustomer.Phone2.Trim <> "" Then
                If PoolSettings.ActiveCustomer.State2.Trim <> "(" & Utilities.GetLocalizedString("X013") & ")" And PoolSettings.ActiveCustomer.State2.Trim <> "" Then
                    strHeader = strHeader & PoolSettings.ActiveCustomer.State2 & " "
                End If
                If PoolSettings.ActiveCustomer.Mobile.Trim <> "" Then
                    strHeader = strHeader & PoolSettings.ActiveCustomer.Mobile & " "
                End If
                If PoolSettings.ActiveCustomer.Phone2.Trim <> "" Then
                    strHeader &= PoolSettings.ActiveCustomer.Phone2
                End If
                strHeader &= vbCrLf
            End If
            If PoolSettings.ActiveCustomer.Company2.Trim <> "" Then
                strHeader = strHeader & PoolSettings.ActiveCustomer.Company2 & vbCrLf & vbCrLf
            End If
        End If
        ' With pools, the pool number, name and volume lines appear only when txtPoolVolume parses
        ' to a positive Decimal; without pools only the volume line is added. A parse failure
        ' drops these lines silently. A volume under 25 with Volume_Main 2 keeps two decimals, as
        ' on screen.
        If PoolSettings.CurrentOptions.ShowGrid Then
            If PoolSettings.ActiveCustomer.PoolCount > 0 Then
                Try
                    PoolVolume = CDec(txtPoolVolume.Text)
                    If PoolVolume > 0 Then
                        strHeader = strHeader & Utilities.GetLocalizedString("T0294") & PoolSettings.SpaceText & PoolSettings.CustomerProfiles(CInt(App.Forms.MainForm.SecondNumericUpDown2.Value)).Number & vbCrLf & Utilities.GetLocalizedString("T0295") & PoolSettings.SpaceText & PoolSettings.CustomerProfiles(CInt(App.Forms.MainForm.SecondNumericUpDown2.Value)).Name & vbCrLf
                        If PoolSettings.SecondaryProfile.MainParameters.Volume_Main = 2 And PoolVolume < 25 Then
                            strHeader = strHeader & Utilities.GetLocalizedString("T0296") & PoolSettings.SpaceText & Format(PoolVolume, "#,##0.00") & " " & PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.MainParameters.Volume_Main)
                        Else
                            strHeader = strHeader & Utilities.GetLocalizedString("T0296") & PoolSettings.SpaceText & Format(PoolVolume, "#,##0") & " " & PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.MainParameters.Volume_Main)
                        End If
                        strHeader &= vbCrLf & vbCrLf
                    End If
                Catch
                End Try
            Else
                Try
                    If PoolSettings.SecondaryProfile.MainParameters.Volume_Main = 2 And CSng(txtPoolVolume.Text) < 25 Then
                        strHeader = strHeader & Utilities.GetLocalizedString("T0296") & PoolSettings.SpaceText & Format(CDec(txtPoolVolume.Text), "#,##0.00") & " " & lblVolUnit.Text
                    Else
                        strHeader = strHeader & Utilities.GetLocalizedString("T0296") & PoolSettings.SpaceText & Format(CDec(txtPoolVolume.Text), "#,##0") & " " & lblVolUnit.Text
                    End If
                    strHeader &= vbCrLf & vbCrLf
                Catch
                End Try
            End If
        End If
        strHeader &= vbCrLf
        ' Continuation pages restart at CaptionIndent and carry no header.
        If PoolSettings.LastSaveTicks > 1 Then
            intTop = PoolSettings.CurrentOptions.CaptionIndent
        End If
        LineFormat = New System.Drawing.StringFormat(System.Drawing.StringFormatFlags.LineLimit)
        ' ShowFooter switches the body font from regular to bold; both use the Footer face and
        ' FooterSize.
        If Not PoolSettings.CurrentOptions.ShowFooter Then
            BodyFont = New System.Drawing.Font(PoolSettings.CurrentOptions.Footer, PoolSettings.CurrentOptions.FooterSize, System.Drawing.FontStyle.Regular)
        Else
            BodyFont = New System.Drawing.Font(PoolSettings.CurrentOptions.Footer, PoolSettings.CurrentOptions.FooterSize, System.Drawing.FontStyle.Bold)
        End If
        ' The computed intTop is written into DefaultPageSettings.Margins.Top and stays there, so
        ' the next page begins its size computation from this value.
        With PrintDocument1.DefaultPageSettings
            If Not .Landscape Then
                .Margins.Top = intTop
                PrintHeight = .PaperSize.Height - .Margins.Top - .Margins.Bottom
                PrintWidth = .PaperSize.Width - .Margins.Left - .Margins.Right
                LeftMargin = .Margins.Left
                RightMargin = .Margins.Right
                TopMargin = .Margins.Top
            Else
                .Margins.Top = intTop
                PrintHeight = .PaperSize.Width - .Margins.Top - .Margins.Bottom
                PrintWidth = .PaperSize.Height - .Margins.Left - .Margins.Right
                LeftMargin = .Margins.Left
                RightMargin = .Margins.Right
                TopMargin = .Margins.Top
            End If
        End With
        PrintArea = New System.Drawing.RectangleF(LeftMargin, TopMargin, PrintWidth, PrintHeight)
        ' CharsFitted gives how many characters of the remaining text fit the area under the line
        ' limit; the step back below then avoids cutting a word.
        ev.Graphics.MeasureString(Mid(strHeader & txtDosage.Text & AppendText, intPrintPosition + 1), BodyFont, New System.Drawing.SizeF(PrintWidth, PrintHeight), LineFormat, CharsFitted, LinesFilled)
        BackStep = 0
        ' Walks back from the last fitted character to a space or a period unless both that
        ' character and the next one are spaces, or the text is used up. Starting at offset 0 with
        ' 100 characters fitting and a space at position 96, BackStep ends at 4: 96 characters are
        ' drawn and the next page starts at offset 96. The walk stops if BackStep reaches
        ' CharsFitted.
        If (Mid(strHeader & txtDosage.Text & AppendText, intPrintPosition + CharsFitted, 1) <> " " Or Mid(strHeader & txtDosage.Text & AppendText, intPrintPosition + CharsFitted + 1, 1) <> " ") AndAlso intPrintPosition + CharsFitted < strHeader.Length + txtDosage.Text.Length + AppendText.Length Then
            While Mid(strHeader & txtDosage.Text & AppendText, intPrintPosition + CharsFitted - BackStep, 1) <> " " And Mid(strHeader & txtDosage.Text & AppendText, intPrintPosition + CharsFitted - BackStep, 1) <> "."
                BackStep = BackStep + 1
                If CharsFitted = BackStep Then
                    Exit While
                End If
            End While
        End If
        ev.Graphics.DrawString(Mid(strHeader & txtDosage.Text & AppendText, intPrintPosition + 1, CharsFitted - BackStep), BodyFont, System.Drawing.Brushes.Black, PrintArea, LineFormat)
        ' Once the offset reaches the total length the job ends, and the offset returns to 0 for
        ' the next job.
        intPrintPosition = intPrintPosition + (CharsFitted - BackStep)
        If intPrintPosition < strHeader.Length + txtDosage.Text.Length + AppendText.Length Then
            ev.HasMorePages = True
        Else
            ev.HasMorePages = False
            intPrintPosition = 0
        End If
    End Sub
#Region "SelectionChangedGrid"
    ''' <summary>
    ''' Shows T1227 when the first selected row's hidden number equals the current pool profile's
    ''' Rank, and clears the text otherwise. Lookup errors, such as an empty cell, are swallowed and
    ''' the next row is tried.
    ''' </summary>
    Private Sub Grid_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Grid.SelectionChanged
        Dim i As Integer
        If Grid.RowCount > 0 Then
            For i = 0 To Grid.Rows.Count - 1
                Try
                    If Grid.Rows(i).Selected = True Then
                        If Grid.Item(3, i).Value <> PoolSettings.CustomerProfiles(CInt(App.Forms.MainForm.SecondNumericUpDown2.Value)).Rank Then
                            lblSelectionInfo.Text = ""
                        Else
                            lblSelectionInfo.Text = Utilities.GetLocalizedString("T1227")
                        End If
                        Exit For
                    End If
                Catch
                End Try
            Next
        End If
    End Sub
#End Region
    ''' <summary>
    ''' Table mode hides the target-concentration entry; entry mode shows it and clears the info
    ''' text. Both then call SelectionInfo, which in entry mode only deselects every row.
    ''' </summary>
    Private Sub radSelectFromTable_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radSelectFromTable.CheckedChanged
        If radSelectFromTable.Checked Then
            lblSaltConcNeeded.Visible = False
            txtSaltConcNeeded.Visible = False
            lblSaltConcUnit2.Visible = False
            SelectionInfo()
        Else
            lblSaltConcNeeded.Visible = True
            txtSaltConcNeeded.Visible = True
            lblSaltConcUnit2.Visible = True
            lblSelectionInfo.Text = ""
            SelectionInfo()
        End If
    End Sub
    ''' <summary>
    ''' Each tick flips the prompt label and arrow. The hidden phase lasts 400 ms and the visible
    ''' phase 1000 ms, set for the next interval. After intAttentionMax toggles the timer stops; the
    ''' maxima DGVInsert sets are all odd, so the controls end opposite to how the run began.
    ''' </summary>
    Private Sub TimAttention_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timAttention.Tick
        If intDisplayStatusIconCount < intAttentionMax Then
            lblClickHere.Visible = Not lblClickHere.Visible
            picClickHereArrow.Visible = Not picClickHereArrow.Visible
            If lblClickHere.Visible = False Then
                timAttention.Interval = 400
            Else
                timAttention.Interval = 1000
            End If
            intDisplayStatusIconCount = intDisplayStatusIconCount + 1
        Else
            timAttention.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' One-shot resize after load. Borders are measured from the gap between outer size and client
    ''' size: a Width of 800 with a ClientSize.Width of 784 gives xBorder 8, so the width becomes
    ''' 788 + 16 - 6 = 798 when IsDirty is False. With IsDirty set, the current auto-sized
    ''' dimensions grow by the same border allowance instead.
    ''' </summary>
    Private Sub TimResize_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimResize.Tick
        TimResize.Enabled = False
        Dim xBorder As Integer
        Dim yBorder As Integer
        Dim captionHeight As Integer
        captionHeight = Utilities.GetCaptionHeight()
        xBorder = CInt((Me.Width - Me.ClientSize.Width) / 2)
        yBorder = CInt((Me.Height - Me.ClientSize.Height - captionHeight) / 2)
        Dim TwoBigBorder As Integer = captionHeight + 2 * yBorder
        Dim XTwoBigBorder As Integer = 2 * xBorder
        If PoolSettings.IsDirty = False Then
            Me.Size = New Size(788 + XTwoBigBorder - 6, 545 + TwoBigBorder - 25)
        Else
            Me.Size = New Size(Me.Width + XTwoBigBorder - 6, Me.Height + TwoBigBorder - 25)
        End If
        Utilities.CenterFormOnParent(Me)
    End Sub
    ''' <summary>
    ''' Orders grid rows by the hidden sort-key column 4 using String.Compare, which follows the
    ''' current culture. Descending flips the sign, and any other order stays ascending.
    ''' SaveSaltChlorinationData fills that column for every row right before sorting, so the key
    ''' matches the current brand and type; "Alpha X1" sorts after "Alpha B2".
    ''' </summary>
    Public Class RowSortComparer
        Implements IComparer
        Private m_order As Integer = 1
        Sub New(ByVal sortorder As SortOrder)
            If sortorder = SortOrder.Descending Then
                m_order = -1
            ElseIf sortorder = SortOrder.Ascending Then
                m_order = 1
            End If
        End Sub
        Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            Dim intCompare As Integer
            Dim X1 As DataGridViewRow = CType(x, DataGridViewRow)
            Dim Y1 As DataGridViewRow = CType(y, DataGridViewRow)
            intCompare = System.String.Compare(CStr(X1.Cells(4).Value), CStr(Y1.Cells(4).Value))
            Return intCompare * m_order
        End Function
    End Class

End Class
