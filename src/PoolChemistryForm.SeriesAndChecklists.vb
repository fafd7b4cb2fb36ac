' Loads one row of DGV1 into the form's scroll bars and runs the interpretation, and also handles
' the product check lists for pH and alkalinity adjusters. ApplySelectedRow reads columns 6 to 11
' of the first selected row and pushes each value into its scroll bar. When a cell is blank or
' unusable, it clears the paired text boxes instead. It then calls GenerateInterpretation. The
' ItemCheck handlers compare each pending check state with the catalog's stored IsAvailable and
' record any difference in the 1-based _availableFlags array, which is laid out in pH-minus,
' pH-plus, TA-minus and TA-plus segments sized by CurrentCounters; the save button stays enabled
' while any flag is set. The SelectedIndexChanged handlers write the picked product's details into
' the shared lblDescription and restart timDescription, and Option Strict Off is what lets cell
' values be compared with strings and multiplied without explicit conversion.
Option Strict Off
Option Explicit On

Partial Public Class PoolChemistryForm
	Inherits System.Windows.Forms.Form

    Private Sub ApplySelectedRow(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDisplaySeries.Click
        ' Both guard branches close other open forms, show a localized notice and clear
        ' PoolSettings.IsRunning before leaving, so no scroll bar or toolbar state changes when
        ' the grid is empty or nothing is selected.
        If (DGV1.RowCount = 0) Then
            Utilities.CloseOpenForms()
            MessageBox.Show(Utilities.GetLocalizedString("M194", New Object() {}), Utilities.GetLocalizedString("M195", New Object() {}), MessageBoxButtons.OK, MessageBoxIcon.Information)
            PoolSettings.IsRunning = False
            Exit Sub
        ElseIf (DGV1.SelectedRows.Count = 0) Then
            Utilities.CloseOpenForms()
            MessageBox.Show(Utilities.GetLocalizedString("M196", New Object() {}) + vbNewLine + vbNewLine + Utilities.GetLocalizedString("M197", New Object() {}), Utilities.GetLocalizedString("M198", New Object() {}), MessageBoxButtons.OK, MessageBoxIcon.Information)
            PoolSettings.IsRunning = False
            Exit Sub
        End If

        Dim a As Integer

        ' Only the first selected row is used: Exit For after GenerateInterpretation stops the
        ' scan there even when several rows are selected.
        For a = 0 To (DGV1.Rows.Count - 1)
            If (DGV1.Rows(a).Selected = True) Then
                Try
                    ' pH is held in hundredths on the scroll bar, so 7.4 in column 6 becomes 740.
                    ' A blank or non-numeric cell, or a result outside the bar's Minimum to
                    ' Maximum range, throws and lands in the catch, which parks the bar at 600
                    ' with an empty text box.
                    hscpH.Value = DGV1.Item(6, a).Value * 100
                    ' A row value of exactly 6 gives 600, the same position as the fallback below,
                    ' so in that case the text box is filled with "6.00" directly.
                    If hscpH.Value = 600 Then
                        txtpH.Text = Format(6, "0.00")
                    End If
                Catch
                    hscpH.Value = 600
                    txtpH.Text = ""
                End Try
                Try
                    ' With Option Strict Off, a cell holding Nothing compares equal to an empty
                    ' string and takes the Else branch. A value that cannot be compared or
                    ' converted to Integer throws instead. Either way the bar goes to 0 and both
                    ' alkalinity text boxes are cleared.
                    If DGV1.Item(7, a).Value <> "" Then
                        If (txtTotAlkMain.Text = "") Then
                            ' When the text box is empty, the bar is first moved to 1 so that the
                            ' following assignment is a real change and the scroll bar raises
                            ' ValueChanged even if the cell equals the current value.
                            hscTotAlk.Value = 1
                            hscTotAlk.Value = CInt(DGV1.Item(7, a).Value)
                        Else
                            hscTotAlk.Value = CInt(DGV1.Item(7, a).Value)
                        End If
                    Else
                        hscTotAlk.Value = 0
                        txtTotAlkMain.Text = ""
                        txtTotAlkSecond.Text = ""
                    End If
                Catch 'Intended to skip the empty cell into the catch area if no data present
                    hscTotAlk.Value = 0
                    txtTotAlkMain.Text = ""
                    txtTotAlkSecond.Text = ""
                End Try
                Try
                    If (DGV1.Item(8, a).Value <> "") Then

                        If txtCaHardMain.Text = "" Then
                            ' Same pre-set to 1 as for alkalinity, forcing a ValueChanged when the
                            ' calcium text box is empty.
                            hscCaHard.Value = 1
                            hscCaHard.Value = CInt(DGV1.Item(8, a).Value)
                        Else
                            hscCaHard.Value = CInt(DGV1.Item(8, a).Value)
                        End If
                    Else
                        hscCaHard.Value = 0
                        txtCaHardMain.Text = ""
                        txtCaHardSecond.Text = ""
                    End If
                Catch 'Intended to skip the empty cell into the catch area if no data present
                    hscCaHard.Value = 0
                    txtCaHardMain.Text = ""
                    txtCaHardSecond.Text = ""
                End Try
                Try
                    If (DGV1.Item(9, a).Value <> "") Then

                        If txtICA.Text = "" Then
                            ' Same pre-set trick, applied to the hscICA bar and its single text
                            ' box.
                            hscICA.Value = 1
                            hscICA.Value = CInt(DGV1.Item(9, a).Value)
                        Else
                            hscICA.Value = CInt(DGV1.Item(9, a).Value)
                        End If
                    Else
                        hscICA.Value = 0
                        txtICA.Text = ""
                    End If
                Catch 'Intended to skip the empty cell into the catch area if no data present
                    hscICA.Value = 0
                    txtICA.Text = ""
                End Try
                Try
                    If (DGV1.Item(10, a).Value <> "") Then
                        If txtTDS.Text = "" Then
                            ' The TDS bar is pre-set to 10 rather than 1 before the real value,
                            ' again guaranteeing a value change when txtTDS is empty.
                            hscTDS.Value = 10
                            hscTDS.Value = CInt(DGV1.Item(10, a).Value)
                            ' _savedTdsValue records the TDS read from the row in both branches;
                            ' the blank and catch paths leave it unchanged.
                            _savedTdsValue = CInt(DGV1.Item(10, a).Value)
                        Else
                            hscTDS.Value = CInt(DGV1.Item(10, a).Value)
                            _savedTdsValue = CInt(DGV1.Item(10, a).Value)
                        End If
                    Else
                        ' A blank TDS cell with chkTDSunknown checked puts the bar at 1000 and
                        ' leaves txtTDS as it is; otherwise the bar and the box are cleared.
                        If chkTDSunknown.Checked Then
                            hscTDS.Value = 1000
                        Else
                            hscTDS.Value = 0
                            txtTDS.Text = ""
                        End If
                    End If
                Catch 'Intended to skip the empty cell into the catch area if no data present
                    hscTDS.Value = 0
                    txtTDS.Text = ""
                End Try

                ' Temperature_Main chooses how column 11 is read. A setting of 2 stores tenths, so
                ' 26.5 becomes 265, with a fallback of 20. A setting of 1 stores the value as is,
                ' with a fallback of hscTemp.Minimum. Any other setting leaves the temperature
                ' controls untouched.
                If PoolSettings.SecondaryProfile.MainParameters.Temperature_Main = 2 Then
                    Try
                        ' In this branch a blank string cannot be multiplied, so an empty cell
                        ' throws and is handled by the catch rather than by a test.
                        hscTemp.Value = DGV1.Item(11, a).Value * 10
                    Catch
                        hscTemp.Value = 20
                        txtTempMain.Text = ""
                        txtTempSecond.Text = ""
                    End Try
                ElseIf PoolSettings.SecondaryProfile.MainParameters.Temperature_Main = 1 Then
                    Try
                        If DGV1.Item(11, a).Value <> "" Then
                            ' The cell goes straight into the bar, so a fractional string is
                            ' rounded to a whole number by the implicit Integer conversion.
                            hscTemp.Value = DGV1.Item(11, a).Value
                        Else
                            hscTemp.Value = hscTemp.Minimum
                            txtTempMain.Text = ""
                            txtTempSecond.Text = ""
                        End If
                    Catch
                        hscTemp.Value = hscTemp.Minimum
                        txtTempMain.Text = ""
                        txtTempSecond.Text = ""
                    End Try

                End If

                ' GenerateInterpretation runs only after all the bars have been set from the row,
                ' so it works from the complete set of values.
                GenerateInterpretation()
                Exit For

            End If
        Next a

        ' Reached only after the guards pass: the start-parameters button replaces the reset
        ' button, and the alkalinity and pH controls are re-enabled.
        tsbStartParamReset.Visible = False

        tsbStartParameters.Visible = True

        hscTotAlk.Enabled = True
        txtTotAlkMain.Enabled = True
        txtTotAlkSecond.Enabled = True
        hscpH.Enabled = True
        txtpH.Enabled = True

    End Sub
    
    ''' <summary>
    ''' ItemCheck fires before the list applies the change, so e.NewValue is the state about to take
    ''' effect. The flag for this pH-minus item is slot e.Index + 1, the first segment of
    ''' _availableFlags. It is set when that state differs from the catalog's stored IsAvailable and
    ''' cleared once it matches again.
    ''' </summary>
    Private Sub OnPhMinItemCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles ChkListpHMin.ItemCheck
        Dim blnBrandIsAvailable As Boolean
        
        If e.NewValue = CheckState.Checked Then
            blnBrandIsAvailable = True
        Else
            blnBrandIsAvailable = False
        End If
        
        'Gap handling element
        If PoolSettings.CatalogStore.PhReducers(e.Index + 1).IsAvailable <> blnBrandIsAvailable Then
            _availableFlags(e.Index + 1) = True
        Else
            If PoolSettings.CatalogStore.PhReducers(e.Index + 1).IsAvailable = blnBrandIsAvailable Then
                _availableFlags(e.Index + 1) = False
            End If
        End If
        
        Dim blnAtLeastOneAvailable As Boolean
        
        ' The loop borrows PoolSettings.SelectedRowIndex as its counter, so afterwards that shared
        ' value holds the first set flag's slot, or _brandCount + 1 when no flag is set. The save
        ' button is enabled only while some item across all four lists differs from the catalog.
        For PoolSettings.SelectedRowIndex = 1 To _brandCount
            If _availableFlags(PoolSettings.SelectedRowIndex) = True Then
                blnAtLeastOneAvailable = True
                Exit For
            End If
        Next
        If blnAtLeastOneAvailable = True Then
            btnSaveAvailableProducts.Enabled = True
            
        Else
            btnSaveAvailableProducts.Enabled = False
        End If
        
        ChkListpHMin.Refresh()
    End Sub
    
    ''' <summary>
    ''' Catalog arrays are 1-based, hence SelectedIndex + 1. The label shows the brand, the chemical
    ''' name in parentheses, then the description on the next line. A solid with nonzero weight gets
    ''' one more line with the unit weight in grams or ounces, and any other weight setting adds
    ''' only the line break.
    ''' </summary>
    Private Sub ShowPhMinDescription(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ChkListpHMin.SelectedIndexChanged 'Populates the product description when the product is selected
        
        Dim sIndex As Object
        Dim strAdjustLabel As String
        If ChkListpHMin.SelectedIndex >= 0 Then
            sIndex = ChkListpHMin.SelectedIndex + 1
            lblDescription.Text = PoolSettings.CatalogStore.PhReducers(sIndex).BrandName & " (" & PoolSettings.CatalogStore.PhReducers(sIndex).ChemName & ")" & vbCr & PoolSettings.CatalogStore.PhReducers(sIndex).Description
            If PoolSettings.CatalogStore.PhReducers(sIndex).IsSolid = True AndAlso PoolSettings.CatalogStore.PhReducers(sIndex).Weight <> 0 Then
                'First check whether liquid or solid
                lblDescription.Text += vbCr
                If PoolSettings.CurrentOptions.WeightUnits = WeightUnit.gram_1 Then
                    lblDescription.Text += PoolSettings.CatalogStore.PhReducers(sIndex).UnitSingle & " " & PoolSettings.CatalogStore.PhReducers(sIndex).Weight & " g"
                ElseIf PoolSettings.CurrentOptions.WeightUnits = WeightUnit.ounce_2 Then
                    ' PoolSettings.ProductPrice is overwritten here and then serves as a relative
                    ' tolerance: 0.005 up to 0.2 oz, 0.001 up to 0.5 oz, 0.0005 above. The ounce
                    ' figure is Weight divided by CurrentAlkalinity.Target.
                    If Convert.ToDouble(PoolSettings.CatalogStore.PhReducers(sIndex).Weight) / PoolSettings.CurrentAlkalinity.Target <= 0.2 Then
                        PoolSettings.ProductPrice = 0.005
                    ElseIf Convert.ToDouble(PoolSettings.CatalogStore.PhReducers(sIndex).Weight) / PoolSettings.CurrentAlkalinity.Target <= 0.5 Then
                        PoolSettings.ProductPrice = 0.001
                    Else
                        PoolSettings.ProductPrice = 0.0005
                    End If
                    ' The ounce figure is rounded to two decimals with CInt(x * 100) / 100 and
                    ' shown that way if its relative error is under the tolerance; otherwise it is
                    ' shown rounded to six places. A ratio of 17.637 becomes 17.64, an error of
                    ' about 0.00017, under 0.0005, so "17.64" is shown. A ratio of 0.123 becomes
                    ' 0.12, an error of about 0.024, over 0.005, so "0.123" is shown.
                    If Math.Abs(1 - ((CInt(Convert.ToDouble(PoolSettings.CatalogStore.PhReducers(sIndex).Weight) / PoolSettings.CurrentAlkalinity.Target * 100) / 100) / (Convert.ToDouble(PoolSettings.CatalogStore.PhReducers(sIndex).Weight) / PoolSettings.CurrentAlkalinity.Target))) < PoolSettings.ProductPrice Then
                        strAdjustLabel = CStr(CInt(Convert.ToDouble(PoolSettings.CatalogStore.PhReducers(sIndex).Weight) / PoolSettings.CurrentAlkalinity.Target * 100) / 100)
                    Else
                        strAdjustLabel = Math.Round(Convert.ToDouble(PoolSettings.CatalogStore.PhReducers(sIndex).Weight) / PoolSettings.CurrentAlkalinity.Target, 6)
                    End If
                    
                    lblDescription.Text += PoolSettings.CatalogStore.PhReducers(sIndex).UnitSingle & " " & strAdjustLabel & " oz"
                End If
            End If
            lblDescription.Visible = True
            ' Turning the timer off and back on restarts its interval, so each new selection gets
            ' the full countdown rather than whatever remained from the previous one.
            timDescription.Enabled = False
            timDescription.Enabled = True
        End If
        ChkListpHMin.Refresh()
    End Sub
    
    ''' <summary>
    ''' Same bookkeeping as the pH-minus handler, applied to the second segment of _availableFlags,
    ''' and it likewise leaves PoolSettings.SelectedRowIndex changed by its loop.
    ''' </summary>
    Private Sub OnPhPlusItemCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles ChkListpHPlus.ItemCheck
        Dim blnBrandIsAvailable As Boolean
        
        If e.NewValue = CheckState.Checked Then
            blnBrandIsAvailable = True
        Else
            blnBrandIsAvailable = False
        End If
        
        'Gap handling element
        If PoolSettings.CatalogStore.PhIncreasers(e.Index + 1).IsAvailable <> blnBrandIsAvailable Then
            ' pH-plus flags start after the PhReducerCount pH-minus entries. With 3 of those, the
            ' second pH-plus item (e.Index 1) uses flag 5.
            _availableFlags(PoolSettings.CurrentCounters.PhReducerCount + e.Index + 1) = True
        Else
            If PoolSettings.CatalogStore.PhIncreasers(e.Index + 1).IsAvailable = blnBrandIsAvailable Then
                _availableFlags(PoolSettings.CurrentCounters.PhReducerCount + e.Index + 1) = False
            End If
        End If
        
        Dim blnAtLeastOneAvailable As Boolean
        
        For PoolSettings.SelectedRowIndex = 1 To _brandCount
            If _availableFlags(PoolSettings.SelectedRowIndex) = True Then
                blnAtLeastOneAvailable = True
                Exit For
            End If
        Next
        If blnAtLeastOneAvailable = True Then
            btnSaveAvailableProducts.Enabled = True
            
        Else
            btnSaveAvailableProducts.Enabled = False
        End If
        
        ChkListpHPlus.Refresh()
    End Sub
    
    ''' <summary>
    ''' Builds the label the same way as the pH-minus description handler, reading from
    ''' PhIncreasers, including the ProductPrice tolerance and the choice between two-decimal and
    ''' six-place ounces.
    ''' </summary>
    Private Sub ShowPhPlusDescription(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ChkListpHPlus.SelectedIndexChanged 'Populates the product description when the product is selected
        
        Dim sIndex As Object
        Dim strAdjustLabel As String
        
        If ChkListpHPlus.SelectedIndex >= 0 Then
            
            sIndex = ChkListpHPlus.SelectedIndex + 1
            
            lblDescription.Text = PoolSettings.CatalogStore.PhIncreasers(sIndex).BrandName & " (" & PoolSettings.CatalogStore.PhIncreasers(sIndex).ChemName & ")" & vbCr & PoolSettings.CatalogStore.PhIncreasers(sIndex).Description
            If PoolSettings.CatalogStore.PhIncreasers(sIndex).IsSolid = True AndAlso PoolSettings.CatalogStore.PhIncreasers(sIndex).Weight <> 0 Then
            'First check whether liquid or solid
                lblDescription.Text += vbCr
                If PoolSettings.CurrentOptions.WeightUnits = WeightUnit.gram_1 Then
                    lblDescription.Text += PoolSettings.CatalogStore.PhIncreasers(sIndex).UnitSingle & " " & PoolSettings.CatalogStore.PhIncreasers(sIndex).Weight & " g"
                ElseIf PoolSettings.CurrentOptions.WeightUnits = WeightUnit.ounce_2 Then
                    If Convert.ToDouble(PoolSettings.CatalogStore.PhIncreasers(sIndex).Weight) / PoolSettings.CurrentAlkalinity.Target <= 0.2 Then
                        PoolSettings.ProductPrice = 0.005
                    ElseIf Convert.ToDouble(PoolSettings.CatalogStore.PhIncreasers(sIndex).Weight) / PoolSettings.CurrentAlkalinity.Target <= 0.5 Then
                        PoolSettings.ProductPrice = 0.001
                    Else
                        PoolSettings.ProductPrice = 0.0005
                    End If
                    If Math.Abs(1 - ((CInt(Convert.ToDouble(PoolSettings.CatalogStore.PhIncreasers(sIndex).Weight) / PoolSettings.CurrentAlkalinity.Target * 100) / 100) / (Convert.ToDouble(PoolSettings.CatalogStore.PhIncreasers(sIndex).Weight) / PoolSettings.CurrentAlkalinity.Target))) < PoolSettings.ProductPrice Then
                        strAdjustLabel = CStr(CInt(Convert.ToDouble(PoolSettings.CatalogStore.PhIncreasers(sIndex).Weight) / PoolSettings.CurrentAlkalinity.Target * 100) / 100)
                    Else
                        strAdjustLabel = Math.Round(Convert.ToDouble(PoolSettings.CatalogStore.PhIncreasers(sIndex).Weight) / PoolSettings.CurrentAlkalinity.Target, 6)
                    End If
                    
                    lblDescription.Text += PoolSettings.CatalogStore.PhIncreasers(sIndex).UnitSingle & " " & strAdjustLabel & " oz"
                End If
            End If
            lblDescription.Visible = True
            timDescription.Enabled = False
            timDescription.Enabled = True
        End If
        ChkListpHPlus.Refresh()
    End Sub
    
    ''' <summary>
    ''' The TA-minus segment follows both pH segments. With 3 pH-minus and 2 pH-plus items, the
    ''' first TA-minus item (e.Index 0) uses flag 6.
    ''' </summary>
    Private Sub OnTaMinItemCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles ChkListTAMin.ItemCheck
        Dim blnBrandIsAvailable As Boolean
        
        If e.NewValue = CheckState.Checked Then
            blnBrandIsAvailable = True
        Else
            blnBrandIsAvailable = False
        End If
        
        'Gap handling element
        If PoolSettings.CatalogStore.AlkalinityReducers(e.Index + 1).IsAvailable <> blnBrandIsAvailable Then
            _availableFlags(PoolSettings.CurrentCounters.PhReducerCount + PoolSettings.CurrentCounters.PhIncreaserCount + e.Index + 1) = True
        Else
            If PoolSettings.CatalogStore.AlkalinityReducers(e.Index + 1).IsAvailable = blnBrandIsAvailable Then
                _availableFlags(PoolSettings.CurrentCounters.PhReducerCount + PoolSettings.CurrentCounters.PhIncreaserCount + e.Index + 1) = False
            End If
        End If
        
        Dim blnAtLeastOneAvailable As Boolean
        
        For PoolSettings.SelectedRowIndex = 1 To _brandCount
            If _availableFlags(PoolSettings.SelectedRowIndex) = True Then
                blnAtLeastOneAvailable = True
                Exit For
            End If
        Next
        If blnAtLeastOneAvailable = True Then
            btnSaveAvailableProducts.Enabled = True
            
        Else
            btnSaveAvailableProducts.Enabled = False
        End If
        
        ChkListTAMin.Refresh()
    End Sub
    
    ''' <summary>
    ''' Same label layout and ounce rounding as the other description handlers, reading from
    ''' AlkalinityReducers.
    ''' </summary>
    Private Sub ShowTaMinDescription(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ChkListTAMin.SelectedIndexChanged 'Populates the product description when the product is selected
        
        Dim sIndex As Object
        Dim strAdjustLabel As String
        If ChkListTAMin.SelectedIndex >= 0 Then
            sIndex = ChkListTAMin.SelectedIndex + 1
            lblDescription.Text = PoolSettings.CatalogStore.AlkalinityReducers(sIndex).BrandName & " (" & PoolSettings.CatalogStore.AlkalinityReducers(sIndex).ChemName & ")" & vbCr & PoolSettings.CatalogStore.AlkalinityReducers(sIndex).Description
            If PoolSettings.CatalogStore.AlkalinityReducers(sIndex).IsSolid = True AndAlso PoolSettings.CatalogStore.AlkalinityReducers(sIndex).Weight <> 0 Then
            'First check whether liquid or solid
                lblDescription.Text += vbCr
                If PoolSettings.CurrentOptions.WeightUnits = WeightUnit.gram_1 Then
                    lblDescription.Text += PoolSettings.CatalogStore.AlkalinityReducers(sIndex).UnitSingle & " " & PoolSettings.CatalogStore.AlkalinityReducers(sIndex).Weight & " g"
                ElseIf PoolSettings.CurrentOptions.WeightUnits = WeightUnit.ounce_2 Then
                    If Convert.ToDouble(PoolSettings.CatalogStore.AlkalinityReducers(sIndex).Weight) / PoolSettings.CurrentAlkalinity.Target <= 0.2 Then
                        PoolSettings.ProductPrice = 0.005
                    ElseIf Convert.ToDouble(PoolSettings.CatalogStore.AlkalinityReducers(sIndex).Weight) / PoolSettings.CurrentAlkalinity.Target <= 0.5 Then
                        PoolSettings.ProductPrice = 0.001
                    Else
                        PoolSettings.ProductPrice = 0.0005
                    End If
                    If Math.Abs(1 - ((CInt(Convert.ToDouble(PoolSettings.CatalogStore.AlkalinityReducers(sIndex).Weight) / PoolSettings.CurrentAlkalinity.Target * 100) / 100) / (Convert.ToDouble(PoolSettings.CatalogStore.AlkalinityReducers(sIndex).Weight) / PoolSettings.CurrentAlkalinity.Target))) < PoolSettings.ProductPrice Then
                        strAdjustLabel = CStr(CInt(Convert.ToDouble(PoolSettings.CatalogStore.AlkalinityReducers(sIndex).Weight) / PoolSettings.CurrentAlkalinity.Target * 100) / 100)
                    Else
                        strAdjustLabel = Math.Round(Convert.ToDouble(PoolSettings.CatalogStore.AlkalinityReducers(sIndex).Weight) / PoolSettings.CurrentAlkalinity.Target, 6)
                    End If
                    
                    lblDescription.Text += PoolSettings.CatalogStore.AlkalinityReducers(sIndex).UnitSingle & " " & strAdjustLabel & " oz"
                End If
            End If
            lblDescription.Visible = True
            timDescription.Enabled = False
            timDescription.Enabled = True
        End If
        ChkListTAMin.Refresh()
    End Sub
    
    ''' <summary>
    ''' The TA-plus segment comes after the pH-minus, pH-plus and TA-minus counts. With 3, 2 and 4
    ''' of those, e.Index 0 maps to flag 10.
    ''' </summary>
    Private Sub OnTaPlusItemCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles ChkListTAPlus.ItemCheck
        Dim blnBrandIsAvailable As Boolean
        
        If e.NewValue = CheckState.Checked Then
            blnBrandIsAvailable = True
        Else
            blnBrandIsAvailable = False
        End If
        
        'Gap handling element
        If PoolSettings.CatalogStore.AlkalinityIncreasers(e.Index + 1).IsAvailable <> blnBrandIsAvailable Then
            _availableFlags(PoolSettings.CurrentCounters.PhReducerCount + PoolSettings.CurrentCounters.PhIncreaserCount + PoolSettings.CurrentCounters.AlkalinityReducerCount + e.Index + 1) = True
        Else
            If PoolSettings.CatalogStore.AlkalinityIncreasers(e.Index + 1).IsAvailable = blnBrandIsAvailable Then
                _availableFlags(PoolSettings.CurrentCounters.PhReducerCount + PoolSettings.CurrentCounters.PhIncreaserCount + PoolSettings.CurrentCounters.AlkalinityReducerCount + e.Index + 1) = False
            End If
        End If
        
        Dim blnAtLeastOneAvailable As Boolean
        
        ' The scan covers all _brandCount flags, not just this list's segment, so a pending change
        ' in any of the four lists keeps the save button enabled.
        For PoolSettings.SelectedRowIndex = 1 To _brandCount
            If _availableFlags(PoolSettings.SelectedRowIndex) = True Then
                blnAtLeastOneAvailable = True
                Exit For
            End If
        Next
        If blnAtLeastOneAvailable = True Then
            btnSaveAvailableProducts.Enabled = True
            
        Else
            btnSaveAvailableProducts.Enabled = False
        End If
        
        ChkListTAPlus.Refresh()
    End Sub

End Class
