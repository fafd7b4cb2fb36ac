' Event handlers for the product and start tabs of this form. Selecting a product in a checked
' list writes its details into the shared lblDescription label and restarts timDescription, whose
' Tick hides the label again. Ticking a product only records a pending toggle in _availableFlags,
' a flat 1-based array where each category's block follows the counts of the categories before it:
' pH reducers, pH increasers, alkalinity reducers, alkalinity increasers, calcium increasers, then
' cyanuric increasers. btnSaveAvailableProducts applies the flagged toggles to
' PoolSettings.CatalogStore, writes every entry to file number 5 at the same flat positions, and
' clears the flags. The start-parameter handlers place the customer search form, mirror the pool
' count into MainForm, and run the checks that end in ShowSideForm or ShowCenteredForm.
Option Strict Off
Option Explicit On

Partial Public Class PoolChemistryForm
    Inherits System.Windows.Forms.Form

#Region "Treatment Plan Tab"
    ''' <summary>
    ''' Shows brand, chemical name and description of the selected AlkalinityIncreasers entry, plus the unit
    ''' weight for solids, then keeps the label up for one timer interval.
    ''' </summary>
    Private Sub ShowTaPlusDescription(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkListTAPlus.SelectedIndexChanged
        ' SelectedIndex is -1 when nothing is selected, so the label and timer are then left as
        ' they are and only the list is refreshed.
        If ChkListTAPlus.SelectedIndex >= 0 Then
            ' List rows are 0-based while the catalog arrays are read from index 1, so row 0 maps
            ' to AlkalinityIncreasers(1).
            Dim productIndex As Integer = ChkListTAPlus.SelectedIndex + 1
            With lblDescription
                .Text = PoolSettings.CatalogStore.AlkalinityIncreasers(productIndex).BrandName & " (" & PoolSettings.CatalogStore.AlkalinityIncreasers(productIndex).ChemName & ")" & vbCr _
                    & PoolSettings.CatalogStore.AlkalinityIncreasers(productIndex).Description
                ' A weight line is added only for solids with a nonzero Weight; other entries show
                ' brand, chemical name and description only. When the weight unit is neither
                ' gram_1 nor ounce_2, only the line break is appended.
                If PoolSettings.CatalogStore.AlkalinityIncreasers(productIndex).IsSolid AndAlso PoolSettings.CatalogStore.AlkalinityIncreasers(productIndex).Weight <> 0 Then
                    lblDescription.Text &= vbCr
                    If PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.gram_1 Then
                        lblDescription.Text &= PoolSettings.CatalogStore.AlkalinityIncreasers(productIndex).UnitSingle & " " & PoolSettings.CatalogStore.AlkalinityIncreasers(productIndex).Weight & " g"
                    ElseIf PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.ounce_2 Then
                        Dim valString As String
                        ' The ratio Weight / CurrentAlkalinity.Target picks the tolerance stored
                        ' in PoolSettings.ProductPrice: up to 0.2 gives 0.005, up to 0.5 gives
                        ' 0.001, above that 0.0005. The value stays in that shared field after the
                        ' handler returns, and the division needs a nonzero Target.
                        If (PoolSettings.CatalogStore.AlkalinityIncreasers(productIndex).Weight / PoolSettings.CurrentAlkalinity.Target <= 0.2) Then
                            PoolSettings.ProductPrice = 0.005D ' One significant digit after comma
                        ElseIf (PoolSettings.CatalogStore.AlkalinityIncreasers(productIndex).Weight / PoolSettings.CurrentAlkalinity.Target <= 0.5) Then
                            PoolSettings.ProductPrice = 0.001D
                        Else
                            PoolSettings.ProductPrice = 0.0005D ' No Comma but still triggers the use of decimal places
                        End If
                        ' CInt(ratio * 100) / 100 rounds the ratio to two decimals, with CInt
                        ' rounding halves to even; that short form is used when its relative error
                        ' is below the tolerance. Example: Weight 28 and Target 100 give 0.28
                        ' exactly, error 0, shown as 0.28. Weight 1 and Target 3 give 0.3333…,
                        ' rounded to 0.33, error about 0.01, which is above 0.001, so the other
                        ' branch shows 0.333333.
                        If Math.Abs(1 - (CInt(PoolSettings.CatalogStore.AlkalinityIncreasers(productIndex).Weight / PoolSettings.CurrentAlkalinity.Target * 100) / 100) / (PoolSettings.CatalogStore.AlkalinityIncreasers(productIndex).Weight / PoolSettings.CurrentAlkalinity.Target)) < PoolSettings.ProductPrice Then
                            valString = CStr(CInt(PoolSettings.CatalogStore.AlkalinityIncreasers(productIndex).Weight / PoolSettings.CurrentAlkalinity.Target * 100) / 100)
                        Else 'The Rounding Gods smile on you!
                            ' Six decimals are kept. CStr formats with the current culture, so the
                            ' decimal separator follows the user's locale.
                            valString = CStr(Math.Round((PoolSettings.CatalogStore.AlkalinityIncreasers(productIndex).Weight / PoolSettings.CurrentAlkalinity.Target), 6))
                        End If
                        lblDescription.Text &= PoolSettings.CatalogStore.AlkalinityIncreasers(productIndex).UnitSingle & " " & valString & " oz"
                    End If
                End If
                .Visible = True
                ' Disabling and re-enabling restarts the countdown, so each new selection keeps
                ' the label up for a full interval rather than what remained of the previous one.
                timDescription.Enabled() = False
                timDescription.Enabled() = True
            End With
        End If
        ChkListTAPlus.Refresh()
    End Sub
#End Region

#Region "Calcium Hypochlorite"
    ''' <summary>
    ''' ItemCheck fires before the check state changes, so e.NewValue is the pending state. The flag
    ''' offset skips the pH-, pH+, TA- and TA+ blocks.
    ''' </summary>
    Private Sub UpdateTaPlusAvailability(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles ChkListCaHPlus.ItemCheck
        Dim _isAvailable As Boolean
        ' Any pending state other than Checked, including Indeterminate, counts as unavailable.
        If e.NewValue() = CheckState.Checked Then
            _isAvailable = True
        Else
            _isAvailable = False
        End If
        ' The flag marks a pending toggle, not the new value. It is set when the pending state
        ' differs from the stored IsAvailable and cleared when the item is put back to its stored
        ' state, so checking and then unchecking the same item leaves nothing to save.
        If PoolSettings.CatalogStore.CalciumIncreasers(e.Index + 1).IsAvailable <> _isAvailable Then
            _availableFlags(PoolSettings.CurrentCounters.PhReducerCount + PoolSettings.CurrentCounters.PhIncreaserCount + PoolSettings.CurrentCounters.AlkalinityReducerCount + PoolSettings.CurrentCounters.AlkalinityIncreaserCount + e.Index + 1) = True 'Turn flag for rotation on
        ElseIf PoolSettings.CatalogStore.CalciumIncreasers(e.Index + 1).IsAvailable = _isAvailable Then
            _availableFlags(PoolSettings.CurrentCounters.PhReducerCount + PoolSettings.CurrentCounters.PhIncreaserCount + PoolSettings.CurrentCounters.AlkalinityReducerCount + PoolSettings.CurrentCounters.AlkalinityIncreaserCount + e.Index + 1) = False 'Turn flag for rotation off
        End If
        Dim _isAvailablePrevious As Boolean
        ' The scan covers the flags of every category, not only this list, so the save button
        ' stays enabled while a change is pending in any list. The loop counter is
        ' PoolSettings.SelectedRowIndex, so that shared value is left at the first set index, or
        ' at _brandCount + 1 when no flag is set.
        For PoolSettings.SelectedRowIndex = 1 To _brandCount
            If _availableFlags(PoolSettings.SelectedRowIndex) Then
                _isAvailablePrevious = True 'checks if anything has changed
                Exit For
            End If
        Next
        If _isAvailablePrevious Then
            btnSaveAvailableProducts.Enabled = True
        Else
            btnSaveAvailableProducts.Enabled = False
        End If
        ChkListCaHPlus.Refresh()
    End Sub
    ''' <summary>
    ''' Same layout and ounce rounding as ShowTaPlusDescription, for CalciumIncreasers.
    ''' </summary>
    Private Sub ShowCaHPlusDescription(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkListCaHPlus.SelectedIndexChanged
        If ChkListCaHPlus.SelectedIndex >= 0 Then
            ' The same 0-based row to 1-based index mapping is used here, for CalciumIncreasers.
            Dim productIndex As Integer = ChkListCaHPlus.SelectedIndex + 1
            With lblDescription
                .Text = PoolSettings.CatalogStore.CalciumIncreasers(productIndex).BrandName & " (" & PoolSettings.CatalogStore.CalciumIncreasers(productIndex).ChemName & ")" & vbCr _
                    & PoolSettings.CatalogStore.CalciumIncreasers(productIndex).Description
                If PoolSettings.CatalogStore.CalciumIncreasers(productIndex).IsSolid AndAlso PoolSettings.CatalogStore.CalciumIncreasers(productIndex).Weight <> 0 Then
                    lblDescription.Text &= vbCr
                    If PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.gram_1 Then
                        lblDescription.Text &= PoolSettings.CatalogStore.CalciumIncreasers(productIndex).UnitSingle & " " & PoolSettings.CatalogStore.CalciumIncreasers(productIndex).Weight & " g"
                    ElseIf PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.ounce_2 Then
                        Dim valString As String
                        If (PoolSettings.CatalogStore.CalciumIncreasers(productIndex).Weight / PoolSettings.CurrentAlkalinity.Target <= 0.2) Then
                            PoolSettings.ProductPrice = 0.005D ' One significant digit after comma
                        ElseIf (PoolSettings.CatalogStore.CalciumIncreasers(productIndex).Weight / PoolSettings.CurrentAlkalinity.Target <= 0.5) Then
                            PoolSettings.ProductPrice = 0.001D
                        Else
                            PoolSettings.ProductPrice = 0.0005D ' No Comma but still triggers the use of decimal places
                        End If
                        If Math.Abs(1 - (CInt(PoolSettings.CatalogStore.CalciumIncreasers(productIndex).Weight / PoolSettings.CurrentAlkalinity.Target * 100) / 100) / (PoolSettings.CatalogStore.CalciumIncreasers(productIndex).Weight / PoolSettings.CurrentAlkalinity.Target)) < PoolSettings.ProductPrice Then
                            valString = CStr(CInt(PoolSettings.CatalogStore.CalciumIncreasers(productIndex).Weight / PoolSettings.CurrentAlkalinity.Target * 100) / 100)
                        Else 'The Rounding Gods smile on you!
                            valString = CStr(Math.Round((PoolSettings.CatalogStore.CalciumIncreasers(productIndex).Weight / PoolSettings.CurrentAlkalinity.Target), 6))
                        End If
                        lblDescription.Text &= PoolSettings.CatalogStore.CalciumIncreasers(productIndex).UnitSingle & " " & valString & " oz"
                    End If
                End If
                .Visible = True
                timDescription.Enabled() = False
                timDescription.Enabled() = True
            End With
        End If
        ChkListCaHPlus.Refresh()
    End Sub
#End Region

#Region "Calcium Chloride"
    ''' <summary>
    ''' The pending-toggle logic matches the calcium handler, for CyanuricIncreasers, whose block
    ''' starts after the calcium increasers. With counts 3, 2, 2, 4 and 3, item 0 maps to flat index
    ''' 3 + 2 + 2 + 4 + 3 + 1 = 15.
    ''' </summary>
    Private Sub UpdateIcaPlusAvailability(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles ChkListICAplus.ItemCheck
        Dim _isAvailable As Boolean
        If e.NewValue() = CheckState.Checked Then
            _isAvailable = True
        Else
            _isAvailable = False
        End If
        If PoolSettings.CatalogStore.CyanuricIncreasers(e.Index + 1).IsAvailable <> _isAvailable Then
            _availableFlags(PoolSettings.CurrentCounters.PhReducerCount + PoolSettings.CurrentCounters.PhIncreaserCount + PoolSettings.CurrentCounters.AlkalinityReducerCount + PoolSettings.CurrentCounters.AlkalinityIncreaserCount + PoolSettings.CurrentCounters.CalciumIncreaserCount + e.Index + 1) = True 'Turn flag for rotation on
        ElseIf PoolSettings.CatalogStore.CyanuricIncreasers(e.Index + 1).IsAvailable = _isAvailable Then
            _availableFlags(PoolSettings.CurrentCounters.PhReducerCount + PoolSettings.CurrentCounters.PhIncreaserCount + PoolSettings.CurrentCounters.AlkalinityReducerCount + PoolSettings.CurrentCounters.AlkalinityIncreaserCount + PoolSettings.CurrentCounters.CalciumIncreaserCount + e.Index + 1) = False 'Turn flag for rotation off
        End If
        Dim _isAvailablePrevious As Boolean
        ' The same scan over all categories decides the save button here as well.
        For PoolSettings.SelectedRowIndex = 1 To _brandCount
            If _availableFlags(PoolSettings.SelectedRowIndex) Then
                _isAvailablePrevious = True 'checks if anything has changed
                Exit For
            End If
        Next
        If _isAvailablePrevious Then
            btnSaveAvailableProducts.Enabled = True
        Else
            btnSaveAvailableProducts.Enabled = False
        End If
        ChkListICAplus.Refresh()
    End Sub
    ''' <summary>
    ''' Same layout and ounce rounding as ShowTaPlusDescription, for CyanuricIncreasers.
    ''' </summary>
    Private Sub ShowIcaPlusDescription(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkListICAplus.SelectedIndexChanged
        If ChkListICAplus.SelectedIndex >= 0 Then
            ' List row n maps to CyanuricIncreasers(n + 1).
            Dim productIndex As Integer = ChkListICAplus.SelectedIndex + 1
            With lblDescription
                .Text = PoolSettings.CatalogStore.CyanuricIncreasers(productIndex).BrandName & " (" & PoolSettings.CatalogStore.CyanuricIncreasers(productIndex).ChemName & ")" & vbCr _
                    & PoolSettings.CatalogStore.CyanuricIncreasers(productIndex).Description
                If PoolSettings.CatalogStore.CyanuricIncreasers(productIndex).IsSolid AndAlso PoolSettings.CatalogStore.CyanuricIncreasers(productIndex).Weight <> 0 Then
                    lblDescription.Text &= vbCr
                    If PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.gram_1 Then
                        lblDescription.Text &= PoolSettings.CatalogStore.CyanuricIncreasers(productIndex).UnitSingle & " " & PoolSettings.CatalogStore.CyanuricIncreasers(productIndex).Weight & " g"
                    ElseIf PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.ounce_2 Then
                        Dim valString As String
                        If (PoolSettings.CatalogStore.CyanuricIncreasers(productIndex).Weight / PoolSettings.CurrentAlkalinity.Target <= 0.2) Then
                            PoolSettings.ProductPrice = 0.005D ' One significant digit after comma
                        ElseIf (PoolSettings.CatalogStore.CyanuricIncreasers(productIndex).Weight / PoolSettings.CurrentAlkalinity.Target <= 0.5) Then
                            PoolSettings.ProductPrice = 0.001D
                        Else
                            PoolSettings.ProductPrice = 0.0005D ' No Comma but still triggers the use of decimal places
                        End If
                        If Math.Abs(1 - (CInt(PoolSettings.CatalogStore.CyanuricIncreasers(productIndex).Weight / PoolSettings.CurrentAlkalinity.Target * 100) / 100) / (PoolSettings.CatalogStore.CyanuricIncreasers(productIndex).Weight / PoolSettings.CurrentAlkalinity.Target)) < PoolSettings.ProductPrice Then
                            valString = CStr(CInt(PoolSettings.CatalogStore.CyanuricIncreasers(productIndex).Weight / PoolSettings.CurrentAlkalinity.Target * 100) / 100)
                        Else 'The Rounding Gods smile on you!
                            valString = CStr(Math.Round((PoolSettings.CatalogStore.CyanuricIncreasers(productIndex).Weight / PoolSettings.CurrentAlkalinity.Target), 6))
                        End If
                        lblDescription.Text &= PoolSettings.CatalogStore.CyanuricIncreasers(productIndex).UnitSingle & " " & valString & " oz"
                    End If
                End If
                .Visible = True
                timDescription.Enabled() = False
                timDescription.Enabled() = True
            End With
        End If
        ChkListICAplus.Refresh()
    End Sub
#End Region

#Region "Available Products"
    ''' <summary>
    ''' Each Tick hides the label, stops the timer and puts the interval back to 10000 ms after the
    ''' 20000 ms set by ShowIntroHelp. The description handlers never set Interval, so a product
    ''' selected while the help text is up stays for the longer interval.
    ''' </summary>
    Private Sub HideDescription(ByVal sender As Object, ByVal e As System.EventArgs) Handles timDescription.Tick
        lblDescription.Visible = False
        timDescription.Enabled = False
        timDescription.Interval = 10000
    End Sub

    ''' <summary>
    ''' A flag means the checked state differed from the stored IsAvailable, so inverting
    ''' IsAvailable for each flagged entry brings the catalog to the checked state.
    ''' </summary>
    Private Sub ApplyAvailabilityChanges(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveAvailableProducts.Click
        Dim i As Integer
        For i = 1 To PoolSettings.CurrentCounters.PhReducerCount
            If _availableFlags(i) Then
                PoolSettings.CatalogStore.PhReducers(i).IsAvailable = Not PoolSettings.CatalogStore.PhReducers(i).IsAvailable
            End If
        Next
        For i = 1 To PoolSettings.CurrentCounters.PhIncreaserCount
            If _availableFlags(PoolSettings.CurrentCounters.PhReducerCount + i) Then
                PoolSettings.CatalogStore.PhIncreasers(i).IsAvailable = Not PoolSettings.CatalogStore.PhIncreasers(i).IsAvailable
            End If
        Next
        For i = 1 To PoolSettings.CurrentCounters.AlkalinityReducerCount
            If _availableFlags(PoolSettings.CurrentCounters.PhReducerCount + PoolSettings.CurrentCounters.PhIncreaserCount + i) Then
                PoolSettings.CatalogStore.AlkalinityReducers(i).IsAvailable = Not PoolSettings.CatalogStore.AlkalinityReducers(i).IsAvailable
            End If
        Next
        ' The flat index is i plus the counts of the earlier categories. With counts 3, 2 and 2,
        ' the first AlkalinityIncreasers flag is at 3 + 2 + 2 + 1 = 8.
        For i = 1 To PoolSettings.CurrentCounters.AlkalinityIncreaserCount
            If _availableFlags(PoolSettings.CurrentCounters.PhReducerCount + PoolSettings.CurrentCounters.PhIncreaserCount + PoolSettings.CurrentCounters.AlkalinityReducerCount + i) Then
                PoolSettings.CatalogStore.AlkalinityIncreasers(i).IsAvailable = Not PoolSettings.CatalogStore.AlkalinityIncreasers(i).IsAvailable
            End If
        Next
        For i = 1 To PoolSettings.CurrentCounters.CalciumIncreaserCount
            If _availableFlags(PoolSettings.CurrentCounters.PhReducerCount + PoolSettings.CurrentCounters.PhIncreaserCount + PoolSettings.CurrentCounters.AlkalinityReducerCount + PoolSettings.CurrentCounters.AlkalinityIncreaserCount + i) Then
                PoolSettings.CatalogStore.CalciumIncreasers(i).IsAvailable = Not PoolSettings.CatalogStore.CalciumIncreasers(i).IsAvailable
            End If
        Next
        For i = 1 To PoolSettings.CurrentCounters.CyanuricIncreaserCount
            If _availableFlags(PoolSettings.CurrentCounters.PhReducerCount + PoolSettings.CurrentCounters.PhIncreaserCount + PoolSettings.CurrentCounters.AlkalinityReducerCount + PoolSettings.CurrentCounters.AlkalinityIncreaserCount + PoolSettings.CurrentCounters.CalciumIncreaserCount + i) Then
                PoolSettings.CatalogStore.CyanuricIncreasers(i).IsAvailable = Not PoolSettings.CatalogStore.CyanuricIncreasers(i).IsAvailable
            End If
        Next

        ' FilePut with a record number needs file number 5 open in Random mode. Record n is flat
        ' index n, so the PhIncreasers records start at PhReducerCount + 1.
        For i = 1 To PoolSettings.CurrentCounters.PhReducerCount
            ' Every entry is written, whether it was flagged or not.
            FilePut(5, PoolSettings.CatalogStore.PhReducers(i), i)
        Next
        For i = 1 To PoolSettings.CurrentCounters.PhIncreaserCount
            FilePut(5, PoolSettings.CatalogStore.PhIncreasers(i), PoolSettings.CurrentCounters.PhReducerCount + i)
        Next
        For i = 1 To PoolSettings.CurrentCounters.AlkalinityReducerCount
            FilePut(5, PoolSettings.CatalogStore.AlkalinityReducers(i), PoolSettings.CurrentCounters.PhReducerCount + PoolSettings.CurrentCounters.PhIncreaserCount + i)
        Next
        For i = 1 To PoolSettings.CurrentCounters.AlkalinityIncreaserCount
            FilePut(5, PoolSettings.CatalogStore.AlkalinityIncreasers(i), PoolSettings.CurrentCounters.PhReducerCount + PoolSettings.CurrentCounters.PhIncreaserCount + PoolSettings.CurrentCounters.AlkalinityReducerCount + i)
        Next
        For i = 1 To PoolSettings.CurrentCounters.CalciumIncreaserCount
            FilePut(5, PoolSettings.CatalogStore.CalciumIncreasers(i), PoolSettings.CurrentCounters.PhReducerCount + PoolSettings.CurrentCounters.PhIncreaserCount + PoolSettings.CurrentCounters.AlkalinityReducerCount + PoolSettings.CurrentCounters.AlkalinityIncreaserCount + i)
        Next
        For i = 1 To PoolSettings.CurrentCounters.CyanuricIncreaserCount
            FilePut(5, PoolSettings.CatalogStore.CyanuricIncreasers(i), PoolSettings.CurrentCounters.PhReducerCount + PoolSettings.CurrentCounters.PhIncreaserCount + PoolSettings.CurrentCounters.AlkalinityReducerCount + PoolSettings.CurrentCounters.AlkalinityIncreaserCount + PoolSettings.CurrentCounters.CalciumIncreaserCount + i)
        Next
        ' ReDim without Preserve allocates a new all-False array with indexes 0 to _brandCount,
        ' which clears every pending toggle. It must come after the toggle pass, because that pass
        ' reads the flags.
        ReDim _availableFlags(_brandCount)
        btnSaveAvailableProducts.Enabled = False
    End Sub

    ''' <summary>
    ''' CheckedChanged fires when this radio is unchecked as well, so choosing the other sort radio
    ''' runs the Else branch. The choice is stored in CurrentOptions.ShowPageNumbers.
    ''' </summary>
    Private Sub SortProductGrid(ByVal sender As Object, ByVal e As System.EventArgs) Handles radSortAscendant.CheckedChanged
        If radSortAscendant.Checked Then
            PoolSettings.CurrentOptions.ShowPageNumbers = False
            ' The comparer receives the sort order and decides how rows are ordered.
            DGV1.Sort(New DateRowComparer(SortOrder.Ascending))
        Else
            PoolSettings.CurrentOptions.ShowPageNumbers = True
            DGV1.Sort(New DateRowComparer(SortOrder.Descending))
        End If
    End Sub
#End Region

#Region "Start Parameter Tab"
    ''' <summary>
    ''' Nothing happens while the search form is visible. Otherwise, unless printing is in progress,
    ''' MainForm is made an MDI child of MainForm3 and shown and closed at once under a wait cursor.
    ''' The search form is then placed over this form and focused on its customer box.
    ''' </summary>
    Private Sub OpenParameterPanel(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbSearchCustomer.Click
        If My.Forms.CustomerSearchForm.Visible Then Exit Sub
        If Not PoolSettings.IsPrinting Then
            ' IsLoaded is set only when HasChlorine is false, and it is set before MainForm is
            ' shown and closed.
            If Not PoolSettings.CurrentFlags.HasChlorine Then
                PoolSettings.IsLoaded = True
            End If
            My.Forms.MainForm.MdiParent = My.Forms.MainForm3
            Me.Cursor = Cursors.WaitCursor
            My.Forms.MainForm.Show()
            My.Forms.MainForm.Close()
            Me.Cursor = Cursors.Default
        End If
        ' Centres the search form horizontally over this form, in screen terms offset by
        ' MainForm3. Example: MainForm3.Left 100, Me.Left 50, Me.Width 600, search width 300 gives
        ' 100 + 50 + 300 - 150 = 300.
        My.Forms.CustomerSearchForm.Left = CInt(My.Forms.MainForm3.Left + Me.Left + Me.Width / 2 - My.Forms.CustomerSearchForm.Width / 2)
        My.Forms.CustomerSearchForm.Top = My.Forms.MainForm3.Top + Me.Top + 87
        ' TopMost keeps the search form above non-topmost windows, including MainForm3 and this
        ' form.
        My.Forms.CustomerSearchForm.TopMost = True
        My.Forms.CustomerSearchForm.Show()
        My.Forms.CustomerSearchForm.CustomerComboBox.Focus()
    End Sub

    Private Sub SyncPoolCount(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudPoolDescription.ValueChanged
        ' The value is copied only when IsPrinting is True and IsEnabled is False. The target
        ' NumericUpDown throws ArgumentOutOfRangeException if the value lies outside its own
        ' Minimum and Maximum.
        If Not PoolSettings.IsPrinting Or PoolSettings.IsEnabled Then Exit Sub
        My.Forms.MainForm.SecondNumericUpDown2.Value = nudPoolDescription.Value
    End Sub

    Private Sub HandlePoolCountKeys(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPoolDescription.KeyDown
        ' The lower bound is a fixed 1, not nudPoolDescription.Minimum. Each step raises
        ' ValueChanged and so runs SyncPoolCount.
        If e.KeyCode = Keys.Down AndAlso nudPoolDescription.Value > 1 Then
            nudPoolDescription.Value -= 1
        End If
        If e.KeyCode = Keys.Up AndAlso nudPoolDescription.Value < nudPoolDescription.Maximum Then
            nudPoolDescription.Value += 1
        End If
    End Sub

    Private Sub ShowIntroHelp(ByVal sender As Object, ByVal e As System.EventArgs) Handles picProducts.Click
        lblDescription.Text = Utilities.GetLocalizedString("H180", New Object() {}) & vbCr & Utilities.GetLocalizedString("H181", New Object() {})
        ' The help text uses a 20000 ms interval; HideDescription sets it back to 10000 on the
        ' next Tick.
        timDescription.Interval = 20000
        lblDescription.Visible = True
        ' Toggling Enabled restarts the countdown, as the description handlers do.
        timDescription.Enabled = False
        timDescription.Enabled = True
    End Sub

    Private Sub SuppressKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPoolDescription.KeyPress
        ' Every KeyPress is marked handled, which blocks typed characters, so the value changes
        ' only through the Up and Down keys handled in KeyDown.
        e.Handled = True
    End Sub

    Private Sub RunStartSequence(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbStartParameters.Click
        ' The groups are hidden in both outcomes, and ShowStartParameters runs only when
        ' CheckInputDataSItoProposedData(1) returns True. ValidateAndStart calls the same check
        ' with 0 on its automatic path.
        If CheckInputDataSItoProposedData(1) Then
            HideParameterGroups()
            ShowStartParameters()
        Else
            HideParameterGroups()
        End If
    End Sub

    Private Sub HideStartParamAccepted(ByVal sender As Object, ByVal e As System.EventArgs) Handles timStartParamAccepted.Tick
        lblStartParamAccepted.Visible = False
        ' The timer is one-shot: it stops itself after hiding the label.
        timStartParamAccepted.Enabled = False
    End Sub

    Private Sub ValidateAndStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbStartCorrection.Click
        ' isAutomatic stays False when neither radio is checked; in that case nothing runs after
        ' the consistency check.
        Dim isAutomatic As Boolean
        If radAutomatic.Checked Then
            isAutomatic = True
        ElseIf radManual.Checked Then
            isAutomatic = False
        End If
        ' DosingForm is closed only when PoolSettings.IsVisible is set, and HelpForm whenever it
        ' has been created.
        If PoolSettings.IsVisible Then
            My.Forms.DosingForm.Close()
        End If
        If My.Forms.HelpForm.Created Then
            My.Forms.HelpForm.Close()
        End If
        Dim message As String
        Dim answer As DialogResult
        ' The message has a common part plus a tail for the chosen mode, and M205 appears in both
        ' tails. Open forms are closed before the box is shown, and the handler stops there.
        If Not isConsistentReadyForcalculation(isAutomatic) Then
            message = Utilities.GetLocalizedString("M199", New Object() {}) & PoolSettings.SpaceText & Utilities.GetLocalizedString("M200", New Object() {}) & vbCrLf & vbCrLf _
                & Utilities.GetLocalizedString("M201", New Object() {}) & vbCrLf _
                & Utilities.GetLocalizedString("M202", New Object() {}) & vbCrLf _
                & Utilities.GetLocalizedString("M203", New Object() {})
            If radAutomatic.Checked Then
                message = message & vbCrLf & vbCrLf _
                    & Utilities.GetLocalizedString("M204", New Object() {}) & vbCrLf _
                    & Utilities.GetLocalizedString("M205", New Object() {}) & vbCrLf _
                    & Utilities.GetLocalizedString("M206", New Object() {}) & vbCrLf _
                    & Utilities.GetLocalizedString("M207", New Object() {})
            ElseIf radManual.Checked Then
                message = message & vbCrLf & vbCrLf _
                    & Utilities.GetLocalizedString("M208", New Object() {}) & vbCrLf _
                    & Utilities.GetLocalizedString("M205", New Object() {})
            End If
            Utilities.CloseOpenForms()
            MessageBox.Show(message, Utilities.GetLocalizedString("M209", New Object() {}), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Manual mode needs grpStartParams visible and CheckInputDataSI to accept BackupGeometry
        ' before anything else runs.
        If radManual.Checked Then
            If Not grpStartParams.Visible Then
                Utilities.CloseOpenForms()
                MessageBox.Show(Utilities.GetLocalizedString("M210", New Object() {}) & vbCrLf & Utilities.GetLocalizedString("M211", New Object() {}), Utilities.GetLocalizedString("M212", New Object() {}), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            If Not CheckInputDataSI(PoolSettings.BackupGeometry) Then
                Utilities.CloseOpenForms()
                MessageBox.Show(Utilities.GetLocalizedString("M213", New Object() {}) & vbCrLf & Utilities.GetLocalizedString("M214", New Object() {}), Utilities.GetLocalizedString("M215", New Object() {}), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            ' When CheckIfInputValueAreDifferent returns False, the user is asked. No stops the
            ' handler; Yes runs CheckInputDataSI on BackupGeometry again and continues whatever it
            ' returns.
            If Not CheckIfInputValueAreDifferent(PoolSettings.PoolShape, PoolSettings.BackupGeometry) Then
                Utilities.CloseOpenForms()
                answer = MessageBox.Show(Utilities.GetLocalizedString("M216", New Object() {}), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                If answer = DialogResult.No Then
                    Exit Sub
                End If
                CheckInputDataSI(PoolSettings.BackupGeometry)
            End If
            ' When any brand list has several selections, ShowSideForm is used. Otherwise
            ' availability is updated first and then the centred form is shown. The automatic path
            ' ends the same way.
            If AnyBrandListHasMultipleSelections() Then
                ShowSideForm()
            Else
                CheckedAndUpdateParameterAvailability()
                ShowCenteredForm()
            End If
        ElseIf radAutomatic.Checked Then
            ' Automatic mode needs the proposed-data check with argument 0 and a True from
            ' ConfirmEquilibration before both parameter groups are shown.
            If Not CheckInputDataSItoProposedData(0) Then
                Exit Sub
            End If
            If ConfirmEquilibration() Then
                ShowStartParameters()
                ShowEndParameters()
                If AnyBrandListHasMultipleSelections() Then
                    ShowSideForm()
                Else
                    CheckedAndUpdateParameterAvailability()
                    ShowCenteredForm()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' CheckedChanged fires when radManual becomes checked and again when it becomes unchecked, so
    ''' the parameter groups are hidden in both cases.
    ''' </summary>
    Private Sub ResetSelection(ByVal sender As Object, ByVal e As System.EventArgs) Handles radManual.CheckedChanged
        HideParameterGroups()
    End Sub

    ''' <summary>
    ''' The reset hides the groups, re-enables the alkalinity scroll bar and text boxes and the pH
    ''' controls, and swaps the toolbar so that tsbStartParameters is shown and tsbStartParamReset
    ''' hidden.
    ''' </summary>
    Private Sub EnableParameterControls(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbStartParamReset.Click
        HideParameterGroups()
        hscTotAlk.Enabled = True
        hscpH.Enabled = True
        txtTotAlkMain.Enabled = True
        txtTotAlkSecond.Enabled = True
        txtpH.Enabled = True
        tsbStartParameters.Visible = True
        tsbStartParamReset.Visible = False
    End Sub

    ''' <summary>
    ''' This public entry runs the reset handler. It passes Me and EventArgs.Empty, and the handler
    ''' ignores both.
    ''' </summary>
    Public Sub EnableButtons()
        EnableParameterControls(Me, EventArgs.Empty)
    End Sub
#End Region

End Class
