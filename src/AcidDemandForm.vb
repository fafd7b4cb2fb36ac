' Computes how much of a pH reducer from PoolSettings.CatalogStore to add to a pool from the pool
' volume, a drop count and the chosen brand, then shows and prints the result and lists earlier
' results for the selected customer and pool. Load records the current unit display mode, fills
' captions, lists and the saved-results grid through ApplyLocalizedText, sets print margins and
' starts TimResize, which sizes and centres the form once. The Calculate button runs
' CalculateDosage, which validates the inputs and builds the answer in PoolSettings.LastError
' before copying it to txtDosageResult; clicking a saved result puts its drop count back into the
' input. PrintPage prints a header, pool details and that text over as many pages as needed, using
' printedChars to continue where the previous page stopped. Most state is shared through
' PoolSettings, and FormClosing writes the options record only when the unit display mode changed.
Partial Public Class AcidDemandForm

    ''' <summary>
    ''' PageMargin value captured when the form loads. FormClosing compares it with the radio choice
    ''' and rewrites the options record only when the two differ, so leaving the choice unchanged
    ''' causes no file write.
    ''' </summary>
    Private savedUnitsMode As Integer
    ' The count of characters already printed across the pages of one job. It returns to 0 after
    ' the last page, and ClearReportMemory resets it when the print options change.
    Private printedChars As Integer

    ''' <summary>
    ''' Setting the counter to 0 makes the next PrintPage call slice from the first character of the
    ''' combined customer, pool and result text.
    ''' </summary>
    Public Sub ClearReportMemory()
        printedChars = 0
    End Sub

    ''' <summary>
    ''' Fills every caption from localized strings, restores the unit radio from
    ''' CurrentOptions.PageMargin, rebuilds the acid list while keeping the earlier selection, and
    ''' loads the selected pool's volume. When PoolSettings.IsPrinting is True it also rebuilds DGV1
    ''' from the saved test records of that customer and pool. Load calls it once. Each list and
    ''' grid it fills is cleared first, so a later call refreshes the form without duplicating
    ''' items.
    ''' </summary>
    Public Sub ApplyLocalizedText()
        Dim acid_index As Integer
        Dim i, j As Integer
        Dim DayItem, MonthItem As Integer
        Dim tmp_Acid_Dem_Item As PoolSettings.TestResults

        ' Customer lines appear only when Utilities.HasAnyRegistrationValue returns True. Chr(13)
        ' splits the label into three lines: Street2, then Mobile and Phone2, then Website and
        ' Company2.
        If Utilities.HasAnyRegistrationValue() Then
            lblCustomer.Text = PoolSettings.ActiveCustomer.Street2 &
    Chr(13) & PoolSettings.ActiveCustomer.Mobile & " " & PoolSettings.ActiveCustomer.Phone2 & Chr(13) &
    PoolSettings.ActiveCustomer.Website & " " & PoolSettings.ActiveCustomer.Company2
        Else
            lblCustomer.Text = ""
        End If
        lblPool.Text = ""

        lblPoolVolume.Text = Utilities.GetLocalizedString("T0251")

        ' The unit label is the ChemicalFormulas entry indexed by the volume unit code
        ' Volume_Main, so changing that code changes this label and also the unit CalculateDosage
        ' assumes for the typed volume.
        lblVolumeUnit.Text = PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.MainParameters.Volume_Main)
        lblDropCount.Text = Utilities.GetLocalizedString("T0252")

        lblChoiceOfAcid.Text = Utilities.GetLocalizedString("T0253")

        lblChemicalName.Text = ""
        btnCalculate.Text = Utilities.GetLocalizedString("T0254")

        txtDosageResult.Text = ""

        lblEnter.Text = Utilities.GetLocalizedString("T0255")
        lblOr.Text = Utilities.GetLocalizedString("T0256")
        lblSelectFrom.Text = Utilities.GetLocalizedString("T0257")
        lblDGV.Text = Utilities.GetLocalizedString("T0258")

        lblShowUSunits.Text = Utilities.GetLocalizedString("T0259")
        radConvToUS.Text = Utilities.GetLocalizedString("T0260")
        radOnlyOz.Text = Utilities.GetLocalizedString("T0261")
        radConvAndOz.Text = Utilities.GetLocalizedString("T0262")
        ' PageMargin holds the display mode: 1, 2 and 3 tick radConvToUS, radOnlyOz and
        ' radConvAndOz. Any other value leaves the radios as they are. CalculateDosage and
        ' FormClosing copy the radio choice back into this field.
        Select Case PoolSettings.CurrentOptions.PageMargin
            Case 1
                radConvToUS.Checked = True
            Case 2
                radOnlyOz.Checked = True
            Case 3
                radConvAndOz.Checked = True
        End Select

        ' The panel holding those three radios is visible only for volume unit code 4, the same
        ' code that sends CalculateDosage into its ounce branches.
        If PoolSettings.SecondaryProfile.MainParameters.Volume_Main = 4 Then
            pnlUS_Units.Visible = True
        Else
            pnlUS_Units.Visible = False
        End If

        'Отобразим список кислот
        acid_index = -1
        ' The current index is saved before Items.Clear, which drops the selection, so the same
        ' list position can be reselected after the list is refilled.
        If cboAcids.SelectedIndex > -1 Then
            acid_index = cboAcids.SelectedIndex
        End If
        cboAcids.Items.Clear()
        ' PhReducers is read from index 1 while combo items start at 0, so item i is catalog entry
        ' i + 1. Every later lookup uses cboAcids.SelectedIndex + 1 for the same reason.
        For i = 0 To PoolSettings.CurrentCounters.PhReducerCount - 1
            cboAcids.Items.Add(PoolSettings.CatalogStore.PhReducers(i + 1).BrandName)
        Next


        ' Assigning an index past the end of the refilled list throws, for example when the
        ' catalog shrank from 5 entries to 3 while index 4 was selected. The catch then clears the
        ' text and no brand stays selected. A saved index of -1 just leaves the list without a
        ' selection.
        Try
            cboAcids.SelectedIndex = acid_index
        Catch ex As Exception
            cboAcids.Text = ""
        End Try

        ' Pool details come from the CustomerProfiles entry whose index is the value of
        ' MainForm.SecondNumericUpDown2. They appear only when the active customer has at least
        ' one pool and that entry's Balance is above 0; otherwise the pool label and the volume
        ' box are both emptied.
        If PoolSettings.ActiveCustomer.PoolCount > 0 Then
            If PoolSettings.CustomerProfiles(Convert.ToInt32(App.Forms.MainForm.SecondNumericUpDown2.Value)).Balance > 0 Then

                ' The pool Number and Name go into T0263 and T0264 through the |1 placeholder, and
                ' the two texts are joined by vbCrLf.
                lblPool.Text = Utilities.GetLocalizedString("T0263", "|1", PoolSettings.CustomerProfiles(Convert.ToInt32(App.Forms.MainForm.SecondNumericUpDown2.Value)).Number) & vbCrLf
                lblPool.Text = lblPool.Text & Utilities.GetLocalizedString("T0264", "|1", PoolSettings.CustomerProfiles(Convert.ToInt32(App.Forms.MainForm.SecondNumericUpDown2.Value)).Name)

                ' Balance fills the volume box. With unit code 2 and a value below 25 it keeps two
                ' decimals, so 12.5 shows as 12.50; otherwise no decimals are shown, so 1234.6
                ' shows as 1235. PrintPage uses the same rule when it prints the volume.
                If PoolSettings.SecondaryProfile.MainParameters.Volume_Main = 2 And PoolSettings.CustomerProfiles(Convert.ToInt32(App.Forms.MainForm.SecondNumericUpDown2.Value)).Balance < 25 Then
                    txtPoolVolume.Text = Format(PoolSettings.CustomerProfiles(Convert.ToInt32(App.Forms.MainForm.SecondNumericUpDown2.Value)).Balance, "0.00")
                Else
                    txtPoolVolume.Text = Format(PoolSettings.CustomerProfiles(Convert.ToInt32(App.Forms.MainForm.SecondNumericUpDown2.Value)).Balance, "0")
                End If
            Else
                lblPool.Text = ""
                txtPoolVolume.Text = ""
            End If
        Else
            lblPool.Text = ""
            txtPoolVolume.Text = ""
        End If
        ' The saved-results grid is built only while PoolSettings.IsPrinting is True; otherwise
        ' the grid and its four guide labels are hidden. j counts the rows added and later decides
        ' whether the grid is shown.
        If PoolSettings.IsPrinting = True Then
            j = 0
            DGV1.Rows.Clear()
            ' Columns are cleared as well as rows, so repeated calls do not add a second set of
            ' the four columns.
            DGV1.Columns.Clear()

            DGV1.RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DGV1.Columns.Add("Date", Utilities.GetLocalizedString("T0265"))
            DGV1.Columns.Add("Time", Utilities.GetLocalizedString("T0266"))
            DGV1.Columns.Add("AcidDemand", Utilities.GetLocalizedString("T0267"))
            ' The fourth column keeps the raw TestedOn DateTime. DateRowComparer sorts on it, so
            ' rows are ordered by real times instead of the date and time text, and it is hidden
            ' once sorting is done.
            DGV1.Columns.Add("DateAndTime", Utilities.GetLocalizedString("T0268"))

            Dim dgvFont As New Font("Arial", 7, FontStyle.Regular)
            DGV1.Font = dgvFont

            ' The shared field PoolSettings.SelectedRowIndex is the loop counter here and in the
            ' two loops below, so after this method it holds the last value those loops gave it.
            ' Only the three visible columns are centred.
            For PoolSettings.SelectedRowIndex = 0 To 2
                DGV1.Columns(PoolSettings.SelectedRowIndex).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            Next
            ' Widths are fixed fractions of the grid width. With DGV1.Width 478 they come to 140,
            ' 120 and 180, about 92% of the grid in total. The fourth column is hidden and gets no
            ' width.
            DGV1.Columns(0).Width = 0.292887029 * DGV1.Width
            DGV1.Columns(1).Width = 0.251046025 * DGV1.Width
            DGV1.Columns(2).Width = 0.376569038 * DGV1.Width

            'отобразим список сохраненных результатов расчета расхода кислоты для
            'выбранного объекта и бассейна (объекта аквакультуры)
            For PoolSettings.SelectedRowIndex = 1 To PoolSettings.CurrentCounters.SeriesCount
                ' FileGet reads record SelectedRowIndex, counted from 1 up to
                ' CurrentCounters.SeriesCount, from the file open as number 3 into
                ' tmp_Acid_Dem_Item.
                FileGet(3, tmp_Acid_Dem_Item, PoolSettings.SelectedRowIndex)
                ' A record is considered only when IsValid is False and its Acid_Demand is neither
                ' empty nor equal to PoolSettings.CompanyName.
                If tmp_Acid_Dem_Item.IsValid = False Then
                    If (tmp_Acid_Dem_Item.Values.Acid_Demand <> PoolSettings.CompanyName And tmp_Acid_Dem_Item.Values.Acid_Demand <> "") = True Then
                        ' The Sample field yields a customer number and a pool number. The record
                        ' becomes a row only when both match: the active customer's CustomerId and
                        ' the Number of the selected pool profile.
                        DayItem = Utilities.ExtractCustomerNumber(tmp_Acid_Dem_Item.Sample)
                        MonthItem = Utilities.ExtractPoolNumber(tmp_Acid_Dem_Item.Sample)

                        If DayItem = PoolSettings.ActiveCustomer.CustomerId And MonthItem = PoolSettings.CustomerProfiles(Convert.ToInt32(App.Forms.MainForm.SecondNumericUpDown2.Value)).Number Then
                            ' Rows.Add appends one empty row, so once j is raised the new row sits
                            ' at index j - 1 and its cells are filled there.
                            DGV1.Rows.Add()
                            j = j + 1
                            DGV1.Item(0, j - 1).Value = tmp_Acid_Dem_Item.TestedOn.ToShortDateString
                            DGV1.Item(1, j - 1).Value = tmp_Acid_Dem_Item.TestedOn.ToShortTimeString



                            If (tmp_Acid_Dem_Item.Values.Acid_Demand <> PoolSettings.CompanyName And tmp_Acid_Dem_Item.Values.Acid_Demand <> "") = True Then
                                ' The saved value passes through ReplaceConfiguredSeparator before
                                ' display. DGV1_CellClick later copies this cell unchanged into
                                ' txtDropCount.
                                DGV1.Item(2, j - 1).Value = Utilities.ReplaceConfiguredSeparator(tmp_Acid_Dem_Item.Values.Acid_Demand)
                            End If

                            DGV1.Item(3, j - 1).Value = tmp_Acid_Dem_Item.TestedOn

                        End If
                    End If
                End If
            Next


            ' Rows are reordered on the hidden DateTime column, newest first.
            DGV1.Sort(New AcidDemandForm.DateRowComparer(SortOrder.Descending))
            DGV1.Columns(3).Visible = False

            ' Rows are deselected after the sort so that no saved result looks already picked. The
            ' loop covers the j rows added above.
            For PoolSettings.SelectedRowIndex = 0 To j - 1
                DGV1.Rows.Item(PoolSettings.SelectedRowIndex).Selected = False
            Next

            ' With no matching records the grid and its labels stay hidden, so only the manual
            ' entry fields are shown.
            If j > 0 Then
                lblEnter.Visible = True
                lblOr.Visible = True
                lblSelectFrom.Visible = True
                lblDGV.Visible = True
                DGV1.Visible = True
            Else
                lblEnter.Visible = False
                lblOr.Visible = False
                lblSelectFrom.Visible = False
                lblDGV.Visible = False
                DGV1.Visible = False
            End If
        Else
            lblEnter.Visible = False
            lblOr.Visible = False
            lblSelectFrom.Visible = False
            lblDGV.Visible = False
            DGV1.Visible = False

        End If

    End Sub
    ''' <summary>
    ''' Validates the volume, drop count and acid choice; each failure shows a message and ends the
    ''' method with nothing computed. It then converts the volume to unit code 1, derives a dose and
    ''' a mass, and builds the answer in PoolSettings.LastError, which is copied to txtDosageResult.
    ''' A mass below 110% of the acid's maximum dose for this pool is reported as one dose; a larger
    ''' mass is split into several doses no bigger than that maximum. Unit code 4 formats amounts in
    ''' the mode chosen by the radios; other codes use grams and millilitres.
    ''' </summary>
    Public Sub CalculateDosage()

        Dim i As Integer
        Dim UnitIndex As Integer
        Dim DropCount As Integer
        Dim Vol_L As Long
        Dim Rslt_Dose As Long
        Dim Rslt_Mass As Long
        Dim Vol_ml As Long
        Dim MaxDose_Mass As Long
        Dim Volume_dec As Decimal
        Dim ShapeIndex_oz As Integer
        Dim ShapeIndex_g As Integer
        Dim ShapeIndex_Max_g As Integer
        Dim ShapeIndex_Max_oz As Integer
        Dim Units_oz, Rem_Mass_oz As Long
        Dim Units_g, Rem_Mass_g As Long
        Dim CountBoxes, FullBox As Integer
        Dim MaxDose_Rounded, RemBx, Rslt_Mass_Rounded As Long
        Dim Units_MaxMass_g, Rem_MaxMass_g As Long
        Dim FullBox_ml As Integer
        Dim MaxDose_ml, MaxDose_ml_Rounded, RemBx_ml, Vol_ml_Rounded As Long
        Dim Rslt_oz As Decimal
        Dim FullBox_oz As Integer
        Dim Rslt_oz_Diff As Integer
        Dim Rslt_oz_Fraction As Decimal
        Dim MaxDose_oz As Long
        Dim RemBx_oz As Decimal
        Dim Rslt_oz_Whole, Units_MaxMass_oz, Rem_MaxMass_oz As Long
        Dim Vol_floz As Decimal
        Dim FullBox_floz As Integer
        Dim Vol_floz_Diff As Integer
        Dim Vol_floz_Fraction As Decimal
        Dim MaxDose_floz As Long
        Dim RemBx_floz As Decimal
        Dim Vol_floz_Whole, MaxDose_ml_Total As Long

        ' The radio choice is stored first because every formatting branch below reads
        ' CurrentOptions.PageMargin, not the radios.
        If radConvToUS.Checked = True Then
            PoolSettings.CurrentOptions.PageMargin = 1
        ElseIf radOnlyOz.Checked = True Then
            PoolSettings.CurrentOptions.PageMargin = 2
        ElseIf radConvAndOz.Checked = True Then
            PoolSettings.CurrentOptions.PageMargin = 3
        End If

        txtDosageResult.Text = ""
        ' LastError is emptied because the branches below append to it; its final text becomes the
        ' content of the result box.
        PoolSettings.LastError = ""

        ' UnitIndex is the largest drop count accepted. It is also passed to message M009 as its
        ' |1 value.
        UnitIndex = 30

        ' An empty volume box shows warning M007 and stops the method.
        If txtPoolVolume.Text <> "" Then
            ' The separator replacement is written back into the box before conversion, so the
            ' later CDec that reads the same text for Vol_L sees the same string.
            txtPoolVolume.Text = Utilities.ReplaceConfiguredSeparator(txtPoolVolume.Text)
            Try
                ' The assignment converts the text to Decimal and throws on text that is not a
                ' number. The catch turns that into error M005 and clears the box.
                Volume_dec = txtPoolVolume.Text

                ' The volume is converted from its unit code to code 2 before the range check, so
                ' the limits of 4 and 25000 apply in that unit whatever unit is shown. The message
                ' converts 25000 back into the shown unit and formats it with thousands
                ' separators. Exactly 25000 passes; only larger values are refused.
                If Utilities.ConvertVolumeUnits(Volume_dec, PoolSettings.SecondaryProfile.MainParameters.Volume_Main, 2) > 25000 Then
                    Utilities.CloseOpenForms()
                    MessageBox.Show(Utilities.GetLocalizedString("M001", "|1", Format(Convert.ToInt64(Utilities.ConvertVolumeUnits(25000, 2, PoolSettings.SecondaryProfile.MainParameters.Volume_Main)), "#,###"), "|2", lblVolumeUnit.Text), Utilities.GetLocalizedString("M002"), MessageBoxButtons.OK)
                    txtPoolVolume.Text = ""

                    Exit Sub
                End If

                ' Values below 4 in unit code 2 are refused in the same way; exactly 4 passes.
                If Utilities.ConvertVolumeUnits(Volume_dec, PoolSettings.SecondaryProfile.MainParameters.Volume_Main, 2) < 4 Then
                    Utilities.CloseOpenForms()
                    MessageBox.Show(Utilities.GetLocalizedString("M003", "|1", Format(Convert.ToInt64(Utilities.ConvertVolumeUnits(4, 2, PoolSettings.SecondaryProfile.MainParameters.Volume_Main)), "#,###"), "|2", lblVolumeUnit.Text), Utilities.GetLocalizedString("M004"), MessageBoxButtons.OK)
                    txtPoolVolume.Text = ""

                    Exit Sub
                End If
            Catch ex As Exception
                txtPoolVolume.Text = ""
                Utilities.CloseOpenForms()
                MessageBox.Show(Utilities.GetLocalizedString("M005"), Utilities.GetLocalizedString("M006"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
        Else
            Utilities.CloseOpenForms()
            MessageBox.Show(Utilities.GetLocalizedString("M007"), Utilities.GetLocalizedString("M008"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub

        End If

        If txtDropCount.Text <> "" Then
            txtDropCount.Text = Utilities.ReplaceConfiguredSeparator(txtDropCount.Text)

            Try
                ' CInt rounds a decimal entry to a whole number and writes it back, so 3.6 becomes
                ' 4 and 2.5 becomes 2 because CInt rounds halves to even. The range checks then
                ' see the rounded value.
                txtDropCount.Text = CInt(txtDropCount.Text)

                ' Counts above 30 and counts of 0 or less are refused and the box is cleared. Text
                ' that CInt cannot convert ends in the catch with error M012.
                If CInt(txtDropCount.Text) > UnitIndex Then
                    Utilities.CloseOpenForms()
                    MessageBox.Show(Utilities.GetLocalizedString("M009", "|1", UnitIndex), Utilities.GetLocalizedString("M002"), MessageBoxButtons.OK)
                    txtDropCount.Text = ""
                    Exit Sub
                ElseIf CInt(txtDropCount.Text) <= 0 Then
                    Utilities.CloseOpenForms()
                    MessageBox.Show(Utilities.GetLocalizedString("M010"), Utilities.GetLocalizedString("M011"), MessageBoxButtons.OK)
                    txtDropCount.Text = ""
                    Exit Sub
                End If

            Catch ex As Exception
                txtDropCount.Text = ""
                Utilities.CloseOpenForms()
                MessageBox.Show(Utilities.GetLocalizedString("M012"), Utilities.GetLocalizedString("M006"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub

            End Try
        Else
            Utilities.CloseOpenForms()
            MessageBox.Show(Utilities.GetLocalizedString("M013"), Utilities.GetLocalizedString("M008"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub

        End If

        ' Without a selected brand the method warns with M014 and stops.
        If cboAcids.SelectedIndex > -1 Then
            Try
                If cboAcids.SelectedIndex > -1 Then
                    Dim Equiv As Single
                    ' Reading the brand for the selected index checks that it still exists in
                    ' CatalogStore.PhReducers. If the read throws, the list is rebuilt, the selection
                    ' is cleared and the user is asked to choose again.
                    Equiv = PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).EquivRatio
                End If
            Catch ex As Exception
                cboAcids.Items.Clear()
                cboAcids.Text = ""
                For i = 0 To PoolSettings.CurrentCounters.PhReducerCount - 1
                    cboAcids.Items.Add(PoolSettings.CatalogStore.PhReducers(i + 1).BrandName)
                Next
                cboAcids.SelectedIndex = -1

                If cboAcids.SelectedIndex <= -1 Then
                    Utilities.CloseOpenForms()
                    MessageBox.Show(Utilities.GetLocalizedString("M014"), Utilities.GetLocalizedString("M008"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If

            End Try

        Else
            Utilities.CloseOpenForms()
            MessageBox.Show(Utilities.GetLocalizedString("M014"), Utilities.GetLocalizedString("M008"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub

        End If

        'перевод объема бассейна в литры
        Vol_L = Convert.ToInt64(Utilities.ConvertVolumeUnits(CDec(txtPoolVolume.Text), PoolSettings.SecondaryProfile.MainParameters.Volume_Main, 1))
        ' Vol_L, just above, is the volume in unit code 1 rounded to a whole number by
        ' Convert.ToInt64. DropCount reads the count validated above.
        DropCount = CInt(txtDropCount.Text)
        ' The dose is Vol_L × 0.004 × DropCount, rounded into a Long. For example, 50,000 with 5
        ' drops gives 1000.
        Rslt_Dose = Vol_L * 0.004 * DropCount
        ' The mass is the dose times the acid's EquivRatio, again rounded into a Long. A ratio of
        ' 1.5 turns a dose of 1000 into a mass of 1500.
        Rslt_Mass = Rslt_Dose * PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).EquivRatio

        ' The single-dose branch runs when the mass is below 110% of MaxDosage × Vol_L / 1000.
        ' Example: MaxDosage 20 and Vol_L 50,000 give a limit of 20 × 50 × 1.1 = 1100. A mass of
        ' 1000 is one dose, while 1500 goes to the Else branch, which splits it into several
        ' doses.
        If Rslt_Mass < PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).MaxDosage * (Vol_L / 1000) * 1.1 Then
            ' T0269 with the bare mass remains only under unit code 4 when PageMargin is not 1, 2
            ' or 3; every other path below replaces it.
            PoolSettings.LastError = Utilities.GetLocalizedString("T0269", "|1", Rslt_Mass)
            If PoolSettings.SecondaryProfile.MainParameters.Volume_Main = 4 Then
                ' Mode 1 formats the mass with FormatImperialWeight and mode 2 with
                ' FormatPoundsAndOunces. Mode 3 shows the first format and appends the second
                ' inside T0271.
                If PoolSettings.CurrentOptions.PageMargin = 1 Then
                    PoolSettings.LastError = Utilities.GetLocalizedString("T0270", "|1", PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).BrandName, "|2", Utilities.FormatImperialWeight(CStr(Rslt_Mass)))
                ElseIf PoolSettings.CurrentOptions.PageMargin = 2 Then
                    PoolSettings.LastError = Utilities.GetLocalizedString("T0270", "|1", PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).BrandName, "|2", Utilities.FormatPoundsAndOunces(CStr(Rslt_Mass)))
                End If
                If PoolSettings.CurrentOptions.PageMargin = 3 Then
                    PoolSettings.LastError = Utilities.GetLocalizedString("T0270", "|1", PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).BrandName, "|2", Utilities.FormatImperialWeight(CStr(Rslt_Mass)))
                    PoolSettings.LastError = PoolSettings.LastError & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0271", "|1", Utilities.FormatPoundsAndOunces(CStr(Rslt_Mass)))
                End If
                ' The acid's UnitShape is looked up among ReadingLabels 1 to
                ' LastReadingLabelIndex, and only when the package Weight is above 0.
                ' ShapeIndex_oz stays 0 when no label matches, which skips the piece count below.
                If PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).Weight > 0 Then
                    For i = 1 To PoolSettings.LastReadingLabelIndex
                        If PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).UnitShape = PoolSettings.ReadingLabels(i) Then
                            ShapeIndex_oz = i
                            Exit For
                        End If
                    Next
                End If
                ' Only labels 6 to 8 get a piece count. An exact multiple of Weight adds the count
                ' as it is. A remainder of at most 5% of the mass adds the rounded count with
                ' T0272. A larger remainder adds notice T0273 and ends the method. With Weight
                ' 200: a mass of 1000 gives 5 pieces; 1020 leaves 20 (2%) and still gives 5; 1100
                ' leaves 100 (9%) and ends.
                If ShapeIndex_oz >= 6 And ShapeIndex_oz <= 8 Then
                    Rem_Mass_oz = Convert.ToInt64(Rslt_Mass Mod PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).Weight)
                    If Rem_Mass_oz = 0 Then
                        Units_oz = Convert.ToInt64(Rslt_Mass / PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).Weight)
                        ' Counts of 101 or more, and a count of 0, add nothing. A count of 1 uses
                        ' UnitSingle and larger counts use UnitPlural.
                        If Units_oz < 101 Then
                            If Units_oz > 1 Then
                                PoolSettings.LastError = PoolSettings.LastError & " (" & CStr(Units_oz) & " " & PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).UnitPlural & ")"
                            ElseIf Units_oz = 1 Then
                                PoolSettings.LastError = PoolSettings.LastError & " (" & CStr(Units_oz) & " " & PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).UnitSingle & ")"
                            End If
                        End If
                    ElseIf Rem_Mass_oz / Rslt_Mass <= 0.05 Then
                        Units_oz = Convert.ToInt64(Math.Round(Rslt_Mass / PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).Weight, 0))
                        If Units_oz < 101 Then
                            If Units_oz > 1 Then
                                PoolSettings.LastError = PoolSettings.LastError & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0272", "|1", Units_oz, "|2", PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).UnitPlural)
                            ElseIf Units_oz = 1 Then
                                PoolSettings.LastError = PoolSettings.LastError & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0272", "|1", Units_oz, "|2", PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).UnitSingle)
                            End If
                        End If
                    ElseIf Rem_Mass_oz / Rslt_Mass > 0.05 Then
                        ' This exit shows only the text built so far plus notice T0273, and T0274
                        ' when the catalog holds more than one acid. No volume line is added.
                        PoolSettings.LastError = PoolSettings.LastError & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0273", "|1", PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).BrandName, "|2", PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).UnitPlural)
                        If PoolSettings.CurrentCounters.PhReducerCount > 1 Then
                            PoolSettings.LastError = PoolSettings.LastError & vbCrLf & Utilities.GetLocalizedString("T0274")
                        End If
                        txtDosageResult.Text = PoolSettings.LastError
                        Exit Sub
                    End If
                End If
                ' For a liquid acid the mass is divided by Density and rounded into a Long, so
                ' 1000 with a density of 1.2 gives 833. That volume is then shown in the chosen
                ' mode. Solid acids skip this step.
                If Not PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).IsSolid Then
                    Vol_ml = Rslt_Mass / PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).Density
                    If PoolSettings.CurrentOptions.PageMargin = 1 Then
                        PoolSettings.LastError = PoolSettings.LastError & vbCrLf & Utilities.GetLocalizedString("T0275") & PoolSettings.SpaceText & Utilities.FormatImperialVolume(CStr(Vol_ml))
                    ElseIf PoolSettings.CurrentOptions.PageMargin = 2 Then
                        PoolSettings.LastError = PoolSettings.LastError & vbCrLf & Utilities.GetLocalizedString("T0275") & PoolSettings.SpaceText & Utilities.FormatFluidOunces(CStr(Vol_ml))
                    End If
                    If PoolSettings.CurrentOptions.PageMargin = 3 Then
                        PoolSettings.LastError = PoolSettings.LastError & vbCrLf & Utilities.GetLocalizedString("T0275") & PoolSettings.SpaceText & Utilities.FormatImperialVolume(CStr(Vol_ml))
                        PoolSettings.LastError = PoolSettings.LastError & " " & Utilities.GetLocalizedString("T0271", "|1", Utilities.FormatFluidOunces(CStr(Vol_ml)))
                    End If
                End If
            ElseIf PoolSettings.SecondaryProfile.MainParameters.Volume_Main <> 4 Then
                PoolSettings.LastError = Utilities.GetLocalizedString("T0276", "|1", Utilities.FormatGramWithMeasure(CStr(Rslt_Mass)))
                If PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).Weight > 0 Then
                    For i = 1 To PoolSettings.LastReadingLabelIndex
                        If PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).UnitShape = PoolSettings.ReadingLabels(i) Then
                            ShapeIndex_g = i
                            Exit For
                        End If
                    Next
                End If
                ' The piece rules match the ounce branch: exact multiples use T0277, a remainder
                ' up to 5% of the mass uses T0272 with the rounded count, and anything larger ends
                ' the method with T0273.
                If ShapeIndex_g >= 6 And ShapeIndex_g <= 8 Then
                    Rem_Mass_g = Convert.ToInt64(Rslt_Mass Mod PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).Weight)
                    If Rem_Mass_g = 0 Then
                        Units_g = Convert.ToInt64(Rslt_Mass / PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).Weight)
                        If Units_g < 101 Then
                            If Units_g > 1 Then
                                PoolSettings.LastError = PoolSettings.LastError & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0277", "|1", Units_g, "|2", PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).UnitPlural)
                            ElseIf Units_g = 1 Then
                                PoolSettings.LastError = PoolSettings.LastError & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0277", "|1", Units_g, "|2", PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).UnitSingle)
                            End If
                        End If
                    ElseIf Rem_Mass_g / Rslt_Mass <= 0.05 Then
                        Units_g = Convert.ToInt64(Math.Round(Rslt_Mass / PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).Weight, 0))
                        If Units_g < 101 Then
                            If Units_g > 1 Then
                                PoolSettings.LastError = PoolSettings.LastError & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0272", "|1", Units_g, "|2", PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).UnitPlural)
                            ElseIf Units_g = 1 Then
                                PoolSettings.LastError = PoolSettings.LastError & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0272", "|1", Units_g, "|2", PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).UnitSingle)
                            End If
                        End If
                    ElseIf Rem_Mass_g / Rslt_Mass > 0.05 Then
                        PoolSettings.LastError = PoolSettings.LastError & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0273", "|1", PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).BrandName, "|2", PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).UnitPlural)
                        If PoolSettings.CurrentCounters.PhReducerCount > 1 Then
                            PoolSettings.LastError = PoolSettings.LastError & vbCrLf & Utilities.GetLocalizedString("T0274")
                        End If
                        txtDosageResult.Text = PoolSettings.LastError
                        Exit Sub
                    End If
                End If
                ' A liquid acid adds its volume, the mass divided by Density, through
                ' FormatMillilitresAndLitres. The brand line T0279 then closes the text for solids
                ' and liquids alike.
                If Not PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).IsSolid Then
                    Vol_ml = Rslt_Mass / PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).Density
                    PoolSettings.LastError = PoolSettings.LastError & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0278", "|1", Utilities.FormatMillilitresAndLitres(CStr(Vol_ml)))
                End If
                PoolSettings.LastError = PoolSettings.LastError & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0279", "|1", PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).BrandName)
            End If
        Else
            If PoolSettings.SecondaryProfile.MainParameters.Volume_Main <> 4 Then
                ' The mass and the maximum dose both pass through RoundVolumeForDisplay before
                ' splitting, so the dose count and the amounts shown come from the rounded values.
                ' The liquid split below starts again from the unrounded mass.
                Rslt_Mass_Rounded = Utilities.RoundVolumeForDisplay(Rslt_Mass)
                MaxDose_Mass = PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).MaxDosage * (Vol_L / 1000)
                MaxDose_Rounded = Utilities.RoundVolumeForDisplay(MaxDose_Mass)
                ' FullBox is the number of whole maximum doses. With FullBox at least 1, Mod by
                ' MaxDose_Rounded × FullBox equals the plain remainder. Example: 1500 against 1000
                ' gives FullBox 1 and RemBx 500, so two doses: 1000, then 500.
                FullBox = Int(Rslt_Mass_Rounded / MaxDose_Rounded)
                RemBx = Rslt_Mass_Rounded Mod (MaxDose_Rounded * FullBox)
                ' A remainder of at most 10% of a dose is not given as its own small dose; it is
                ' merged with one full dose instead. Example: 2050 against 1000 gives FullBox 2
                ' and RemBx 50. Since 50 ≤ 100, FullBox becomes 1 and RemBx 1050, which is still
                ' two doses.
                If RemBx <= 0.1 * MaxDose_Rounded And RemBx > 0 Then
                    FullBox = FullBox - 1
                    RemBx = RemBx + MaxDose_Rounded
                End If
                ' CountBoxes counts the doses: the full doses plus one for any remainder.
                If RemBx > 0 Then
                    CountBoxes = FullBox + 1
                Else
                    CountBoxes = FullBox
                End If
                ' LastError is still empty on this path, so this line starts the text with the
                ' rounded mass.
                PoolSettings.LastError = PoolSettings.LastError & Utilities.GetLocalizedString("T0276", "|1", Utilities.FormatGramWithMeasure(CStr(Rslt_Mass_Rounded)))
                If PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).Weight > 0 Then
                    For i = 1 To PoolSettings.LastReadingLabelIndex
                        If PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).UnitShape = PoolSettings.ReadingLabels(i) Then
                            ShapeIndex_Max_g = i
                            Exit For
                        End If
                    Next
                End If
                ' The piece count here uses the rounded mass with the same 5% rules as the
                ' single-dose branches. A remainder above 5% ends the method before the dose split
                ' is shown.
                If ShapeIndex_Max_g >= 6 And ShapeIndex_Max_g <= 8 Then
                    Rem_MaxMass_g = Convert.ToInt64(Rslt_Mass_Rounded Mod PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).Weight)
                    If Rem_MaxMass_g = 0 Then
                        Units_MaxMass_g = Convert.ToInt64(Rslt_Mass_Rounded / PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).Weight)
                        If Units_MaxMass_g < 101 Then
                            If Units_MaxMass_g > 1 Then
                                PoolSettings.LastError = PoolSettings.LastError & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0277", "|1", Units_MaxMass_g, "|2", PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).UnitPlural)
                            ElseIf Units_MaxMass_g = 1 Then
                                PoolSettings.LastError = PoolSettings.LastError & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0277", "|1", Units_MaxMass_g, "|2", PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).UnitSingle)
                            End If
                        End If
                    ElseIf Rem_MaxMass_g / Rslt_Mass_Rounded <= 0.05 Then
                        Units_MaxMass_g = Convert.ToInt64(Math.Round(Rslt_Mass_Rounded / PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).Weight, 0))
                        If Units_MaxMass_g < 101 Then
                            If Units_MaxMass_g > 1 Then
                                PoolSettings.LastError = PoolSettings.LastError & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0272", "|1", Units_MaxMass_g, "|2", PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).UnitPlural)
                            ElseIf Units_MaxMass_g = 1 Then
                                PoolSettings.LastError = PoolSettings.LastError & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0272", "|1", Units_MaxMass_g, "|2", PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).UnitSingle)
                            End If
                        End If
                    ElseIf Rem_MaxMass_g / Rslt_Mass_Rounded > 0.05 Then
                        PoolSettings.LastError = PoolSettings.LastError & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0273", "|1", PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).BrandName, "|2", PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).UnitPlural)
                        If PoolSettings.CurrentCounters.PhReducerCount > 1 Then
                            PoolSettings.LastError = PoolSettings.LastError & vbCrLf & Utilities.GetLocalizedString("T0274")
                        End If
                        txtDosageResult.Text = PoolSettings.LastError
                        Exit Sub
                    End If
                End If
                ' The split is shown as the brand, the dose count, and then FullBox doses of
                ' MaxDose_Rounded. The remainder is appended only when it is above 0.
                PoolSettings.LastError = PoolSettings.LastError & PoolSettings.SpaceText &
                    Utilities.GetLocalizedString("T0279", "|1", PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).BrandName) & vbCrLf &
                    Utilities.GetLocalizedString("T0280", "|1", CountBoxes) & PoolSettings.SpaceText &
                    Utilities.GetLocalizedString("T0287") & vbCrLf &
                    Utilities.GetLocalizedString("T0281", "|1", FullBox, "|2", Utilities.FormatGramWithMeasure(CStr(MaxDose_Rounded)))
                If RemBx > 0 Then
                    PoolSettings.LastError = PoolSettings.LastError & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0282", "|1", Utilities.FormatGramWeight(CStr(RemBx)))
                End If
                ' For a liquid the split is redone in millilitres. The unrounded mass and the
                ' maximum dose are each divided by Density and rounded for display, then the same
                ' whole-dose count, remainder and 10% merge are applied. CountBoxes is overwritten
                ' with the millilitre count.
                If Not PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).IsSolid Then
                    Vol_ml = Rslt_Mass / PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).Density
                    Vol_ml_Rounded = Utilities.RoundVolumeForDisplay(Vol_ml)
                    MaxDose_ml = MaxDose_Mass / PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).Density
                    MaxDose_ml_Rounded = Utilities.RoundVolumeForDisplay(MaxDose_ml)
                    FullBox_ml = Int(Vol_ml_Rounded / MaxDose_ml_Rounded)
                    ' Example: 1667 ml against 833 ml gives FullBox_ml 2 and RemBx_ml 1. Since 1 ≤
                    ' 83.3, this becomes one dose of 833 and one of 834.
                    RemBx_ml = Vol_ml_Rounded Mod (MaxDose_ml_Rounded * FullBox_ml)
                    If RemBx_ml <= 0.1 * MaxDose_ml_Rounded And RemBx_ml > 0 Then
                        FullBox_ml = FullBox_ml - 1
                        RemBx_ml = RemBx_ml + MaxDose_ml_Rounded
                    End If
                    If RemBx_ml > 0 Then
                        CountBoxes = FullBox_ml + 1
                    Else
                        CountBoxes = FullBox_ml
                    End If
                    PoolSettings.LastError = PoolSettings.LastError & vbCrLf &
                        Utilities.GetLocalizedString("T0283") & vbCrLf &
                        Utilities.GetLocalizedString("T0284", "|1", Utilities.FormatMillilitresAndLitres(CStr(Vol_ml_Rounded)), "|2", PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).BrandName) & vbCrLf &
                        Utilities.GetLocalizedString("T0285", "|1", CountBoxes) & vbCrLf &
                        Utilities.GetLocalizedString("T0281", "|1", FullBox_ml, "|2", Utilities.FormatMillilitresAndLitres(CStr(MaxDose_ml_Rounded)))
                    If RemBx_ml > 0 Then
                        PoolSettings.LastError = PoolSettings.LastError & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0282", "|1", Utilities.FormatMillilitres(CStr(RemBx_ml)))
                    End If
                End If
            ElseIf PoolSettings.SecondaryProfile.MainParameters.Volume_Main = 4 Then
                ' This rounds the mass to the nearest whole ounce, then adds a quarter-ounce step
                ' (takes it off when the mass was rounded up) when the part dropped is at least 5%
                ' of the total. Example: 2.3 oz gives 2 whole ounces. The 0.3 oz dropped is at least
                ' 5% of 2.3 (0.115), and 0.3 lies between 0.125 and 0.375 of an ounce, so Rslt_oz
                ' becomes 2.25; 2.7 oz gives 3 less 0.25, so 2.75.
                Rslt_oz_Whole = Math.Round(Rslt_Mass / PoolSettings.CurrentAlkalinity.Target, 0)
                Rslt_oz_Diff = Math.Abs(Rslt_Mass - Rslt_oz_Whole * PoolSettings.CurrentAlkalinity.Target)
                If Rslt_oz_Diff >= 0.05 * Rslt_Mass Then
                    If Rslt_oz_Diff < 0.125 * PoolSettings.CurrentAlkalinity.Target Then
                        Rslt_oz_Fraction = 0
                    ElseIf Rslt_oz_Diff < 0.375 * PoolSettings.CurrentAlkalinity.Target Then
                        Rslt_oz_Fraction = 0.25D
                    ElseIf Rslt_oz_Diff < 0.625 * PoolSettings.CurrentAlkalinity.Target Then
                        Rslt_oz_Fraction = 0.5D
                    ElseIf Rslt_oz_Diff < 0.875 * PoolSettings.CurrentAlkalinity.Target Then
                        Rslt_oz_Fraction = 0.75D
                    ElseIf Rslt_oz_Diff >= 0.875 * PoolSettings.CurrentAlkalinity.Target Then
                        ' A difference of at least seven eighths of a step counts as one full
                        ' step.
                        Rslt_oz_Fraction = 1D
                    End If
                Else
                    Rslt_oz_Fraction = 0
                End If
                Rslt_oz = Rslt_oz_Whole + Math.Sign(Rslt_Mass - Rslt_oz_Whole * PoolSettings.CurrentAlkalinity.Target) * Rslt_oz_Fraction
                ' The maximum dose is turned into whole steps of CurrentAlkalinity.Target in the
                ' same way as the mass.
                MaxDose_Mass = PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).MaxDosage * (Vol_L / 1000)
                MaxDose_oz = Math.Round(MaxDose_Mass / PoolSettings.CurrentAlkalinity.Target, 0)
                ' With a maximum dose of 0 steps the split cannot be made. The method ends before
                ' any text is built, so the result box stays as it was emptied at the start.
                If MaxDose_oz = 0 Then
                    Exit Sub
                End If
                ' No 10% merge is applied here. FullBox_oz counts whole doses and RemBx_oz may
                ' hold quarter steps. Example: Rslt_oz 52.25 against MaxDose_oz 20 gives 2 full
                ' doses and a remainder of 12.25, so three doses in all.
                FullBox_oz = Int(Rslt_oz / MaxDose_oz)
                RemBx_oz = Rslt_oz - FullBox_oz * MaxDose_oz
                ' Amounts are turned back into mass by multiplying by Target before formatting,
                ' and the mode picks the formatter as in the single-dose branch.
                If PoolSettings.CurrentOptions.PageMargin = 1 Then
                    PoolSettings.LastError = PoolSettings.LastError & Utilities.GetLocalizedString("T0276", "|1", Utilities.FormatImperialWeight(CStr(CDbl(Rslt_oz) * PoolSettings.CurrentAlkalinity.Target)))
                ElseIf PoolSettings.CurrentOptions.PageMargin = 2 Then
                    PoolSettings.LastError = PoolSettings.LastError & Utilities.GetLocalizedString("T0276", "|1", Utilities.FormatPoundsAndOunces(CStr(CDbl(Rslt_oz) * PoolSettings.CurrentAlkalinity.Target)))
                End If
                If PoolSettings.CurrentOptions.PageMargin = 3 Then
                    PoolSettings.LastError = PoolSettings.LastError & Utilities.GetLocalizedString("T0276", "|1", Utilities.FormatImperialWeight(CStr(CDbl(Rslt_oz) * PoolSettings.CurrentAlkalinity.Target))) &
                        PoolSettings.SpaceText & Utilities.GetLocalizedString("T0271", "|1", Utilities.FormatPoundsAndOunces(CStr(CDbl(Rslt_oz) * PoolSettings.CurrentAlkalinity.Target)))
                End If
                If PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).Weight > 0 Then
                    For i = 1 To PoolSettings.LastReadingLabelIndex
                        If PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).UnitShape = PoolSettings.ReadingLabels(i) Then
                            ShapeIndex_Max_oz = i
                            Exit For
                        End If
                    Next
                End If
                ' The piece count uses the stepped amount times Target. Mod and division here are
                ' done in Double, and the results are rounded into Long variables before the
                ' tests.
                If ShapeIndex_Max_oz >= 6 And ShapeIndex_Max_oz <= 8 Then
                    Rem_MaxMass_oz = CDbl(Rslt_oz) * PoolSettings.CurrentAlkalinity.Target Mod CDbl(PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).Weight)
                    If Rem_MaxMass_oz = 0 Then
                        Units_MaxMass_oz = CDbl(Rslt_oz) * PoolSettings.CurrentAlkalinity.Target / CDbl(PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).Weight)
                        If Units_MaxMass_oz < 101 Then
                            If Units_MaxMass_oz > 1 Then
                                PoolSettings.LastError = PoolSettings.LastError & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0277", "|1", Units_MaxMass_oz, "|2", CStr(Units_MaxMass_oz) & " " & PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).UnitPlural)
                            ElseIf Units_MaxMass_oz = 1 Then
                                PoolSettings.LastError = PoolSettings.LastError & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0277", "|1", Units_MaxMass_oz, "|2", CStr(Units_MaxMass_oz) & " " & PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).UnitSingle)
                            End If
                        End If
                    ElseIf Rem_MaxMass_oz / (CDbl(Rslt_oz) * PoolSettings.CurrentAlkalinity.Target) <= 0.05 Then
                        Units_MaxMass_oz = Math.Round(CDbl(Rslt_oz) * PoolSettings.CurrentAlkalinity.Target / CDbl(PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).Weight), 0)
                        If Units_MaxMass_oz < 101 Then
                            If Units_MaxMass_oz > 1 Then
                                PoolSettings.LastError = PoolSettings.LastError & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0272", "|1", Units_MaxMass_oz, "|2", PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).UnitPlural)
                            ElseIf Units_MaxMass_oz = 1 Then
                                PoolSettings.LastError = PoolSettings.LastError & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0272", "|1", Units_MaxMass_oz, "|2", PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).UnitSingle)
                            End If
                        End If
                    ElseIf Rem_MaxMass_oz / (CDbl(Rslt_oz) * PoolSettings.CurrentAlkalinity.Target) > 0.05 Then
                        PoolSettings.LastError = PoolSettings.LastError & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0273", "|1", PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).BrandName, "|2", PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).UnitPlural)
                        If PoolSettings.CurrentCounters.PhReducerCount > 1 Then
                            PoolSettings.LastError = PoolSettings.LastError & vbCrLf & Utilities.GetLocalizedString("T0274")
                        End If
                        txtDosageResult.Text = PoolSettings.LastError
                        Exit Sub
                    End If
                End If
                ' When a remainder exists, the dose count is FullBox_oz + 1 and T0282 adds the
                ' remainder; otherwise only the full doses are listed. Mode 3 adds the second
                ' format inside T0271 after each amount.
                If RemBx_oz > 0 Then
                    If PoolSettings.CurrentOptions.PageMargin = 1 Then
                        PoolSettings.LastError = PoolSettings.LastError & PoolSettings.SpaceText &
                            Utilities.GetLocalizedString("T0279", "|1", PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).BrandName) & vbCrLf &
                            Utilities.GetLocalizedString("T0280", "|1", FullBox_oz + 1) & PoolSettings.SpaceText &
                            Utilities.GetLocalizedString("T0287") & vbCrLf &
                            Utilities.GetLocalizedString("T0281", "|1", FullBox_oz, "|2", Utilities.FormatImperialWeight(CStr(MaxDose_oz * PoolSettings.CurrentAlkalinity.Target))) & PoolSettings.SpaceText &
                            Utilities.GetLocalizedString("T0282", "|1", Utilities.FormatImperialWeight(CStr(CDbl(RemBx_oz) * PoolSettings.CurrentAlkalinity.Target)))
                    ElseIf PoolSettings.CurrentOptions.PageMargin = 2 Then
                        PoolSettings.LastError = PoolSettings.LastError & PoolSettings.SpaceText &
                            Utilities.GetLocalizedString("T0279", "|1", PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).BrandName) & vbCrLf &
                            Utilities.GetLocalizedString("T0280", "|1", FullBox_oz + 1) & PoolSettings.SpaceText &
                            Utilities.GetLocalizedString("T0287") & vbCrLf &
                            Utilities.GetLocalizedString("T0281", "|1", FullBox_oz, "|2", Utilities.FormatPoundsAndOunces(CStr(MaxDose_oz * PoolSettings.CurrentAlkalinity.Target))) & PoolSettings.SpaceText &
                            Utilities.GetLocalizedString("T0282", "|1", Utilities.FormatPoundsAndOunces(CStr(CDbl(RemBx_oz) * PoolSettings.CurrentAlkalinity.Target)))
                    End If
                    If PoolSettings.CurrentOptions.PageMargin = 3 Then
                        PoolSettings.LastError = PoolSettings.LastError & PoolSettings.SpaceText &
                            Utilities.GetLocalizedString("T0279", "|1", PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).BrandName) & vbCrLf &
                            Utilities.GetLocalizedString("T0280", "|1", FullBox_oz + 1) & PoolSettings.SpaceText &
                            Utilities.GetLocalizedString("T0287") & vbCrLf &
                            Utilities.GetLocalizedString("T0281", "|1", FullBox_oz, "|2", Utilities.FormatImperialWeight(CStr(MaxDose_oz * PoolSettings.CurrentAlkalinity.Target))) & PoolSettings.SpaceText &
                            Utilities.GetLocalizedString("T0271", "|1", Utilities.FormatPoundsAndOunces(CStr(MaxDose_oz * PoolSettings.CurrentAlkalinity.Target))) & PoolSettings.SpaceText &
                            Utilities.GetLocalizedString("T0282", "|1", Utilities.FormatImperialWeight(CStr(CDbl(RemBx_oz) * PoolSettings.CurrentAlkalinity.Target))) & PoolSettings.SpaceText &
                            Utilities.GetLocalizedString("T0271", "|1", Utilities.FormatPoundsAndOunces(CStr(CDbl(RemBx_oz) * PoolSettings.CurrentAlkalinity.Target)))
                    End If
                Else
                    If PoolSettings.CurrentOptions.PageMargin = 1 Then
                        PoolSettings.LastError = PoolSettings.LastError & PoolSettings.SpaceText &
                            Utilities.GetLocalizedString("T0279", "|1", PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).BrandName) & vbCrLf &
                            Utilities.GetLocalizedString("T0280", "|1", FullBox_oz) & PoolSettings.SpaceText &
                            Utilities.GetLocalizedString("T0287") & vbCrLf &
                            Utilities.GetLocalizedString("T0281", "|1", FullBox_oz, "|2", Utilities.FormatImperialWeight(CStr(MaxDose_oz * PoolSettings.CurrentAlkalinity.Target)))
                    ElseIf PoolSettings.CurrentOptions.PageMargin = 2 Then
                        PoolSettings.LastError = PoolSettings.LastError & PoolSettings.SpaceText &
                            Utilities.GetLocalizedString("T0279", "|1", PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).BrandName) & vbCrLf &
                            Utilities.GetLocalizedString("T0280", "|1", FullBox_oz) & PoolSettings.SpaceText &
                            Utilities.GetLocalizedString("T0287") & vbCrLf &
                            Utilities.GetLocalizedString("T0281", "|1", FullBox_oz, "|2", Utilities.FormatPoundsAndOunces(CStr(MaxDose_oz * PoolSettings.CurrentAlkalinity.Target)))
                    End If
                    If PoolSettings.CurrentOptions.PageMargin = 3 Then
                        PoolSettings.LastError = PoolSettings.LastError & PoolSettings.SpaceText &
                            Utilities.GetLocalizedString("T0279", "|1", PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).BrandName) & vbCrLf &
                            Utilities.GetLocalizedString("T0280", "|1", FullBox_oz) & PoolSettings.SpaceText &
                            Utilities.GetLocalizedString("T0287") & vbCrLf &
                            Utilities.GetLocalizedString("T0281", "|1", FullBox_oz, "|2", Utilities.FormatImperialWeight(CStr(MaxDose_oz * PoolSettings.CurrentAlkalinity.Target))) & PoolSettings.SpaceText &
                            Utilities.GetLocalizedString("T0271", "|1", Utilities.FormatPoundsAndOunces(CStr(MaxDose_oz * PoolSettings.CurrentAlkalinity.Target)))
                    End If
                End If
                ' A liquid acid also gets its volume split. The volume is Rslt_Mass / Density, and
                ' it is stepped in quarters of CurrentReadings.Temperature with the same 5% test
                ' and eighth-of-a-step thresholds used for the mass above.
                If Not PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).IsSolid Then
                    Vol_ml = Rslt_Mass / PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).Density
                    Vol_floz_Whole = Math.Round(Rslt_Mass / PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).Density / PoolSettings.CurrentReadings.Temperature, 0)
                    Vol_floz_Diff = Math.Abs(Vol_ml - Vol_floz_Whole * PoolSettings.CurrentReadings.Temperature)
                    If Vol_floz_Diff >= 0.05 * Vol_ml Then
                        If Vol_floz_Diff < 0.125 * PoolSettings.CurrentReadings.Temperature Then
                            Vol_floz_Fraction = 0
                        ElseIf Vol_floz_Diff < 0.375 * PoolSettings.CurrentReadings.Temperature Then
                            Vol_floz_Fraction = 0.25D
                        ElseIf Vol_floz_Diff < 0.625 * PoolSettings.CurrentReadings.Temperature Then
                            Vol_floz_Fraction = 0.5D
                        ElseIf Vol_floz_Diff < 0.875 * PoolSettings.CurrentReadings.Temperature Then
                            Vol_floz_Fraction = 0.75D
                        ElseIf Vol_floz_Diff >= 0.875 * PoolSettings.CurrentReadings.Temperature Then
                            Vol_floz_Fraction = 1D
                        End If
                    Else
                        Vol_floz_Fraction = 0
                    End If
                    Vol_floz = Vol_floz_Whole + Math.Sign(Vol_ml - Vol_floz_Whole * PoolSettings.CurrentReadings.Temperature) * Vol_floz_Fraction
                    ' The maximum volume is the maximum mass divided by Density, rounded to whole
                    ' millilitres and then rounded to whole steps of Temperature.
                    MaxDose_Mass = PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).MaxDosage * (Vol_L / 1000)
                    MaxDose_ml_Total = Math.Round(CDbl(MaxDose_Mass / PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).Density), 0)
                    MaxDose_floz = Math.Round(MaxDose_ml_Total / PoolSettings.CurrentReadings.Temperature, 0)
                    ' A maximum dose that rounds to 0 fl oz cannot split the volume: the box shows
                    ' the split by mass only.
                    If MaxDose_floz = 0 Then
                        txtDosageResult.Text = PoolSettings.LastError
                        Exit Sub
                    End If
                    ' As for the mass: whole doses come from Int, the remainder keeps its quarter
                    ' steps, and one more dose is counted when it is above 0. Amounts are
                    ' multiplied back by Temperature before formatting.
                    FullBox_floz = Int(Vol_floz / MaxDose_floz)
                    RemBx_floz = Vol_floz - FullBox_floz * MaxDose_floz
                    If RemBx_floz > 0 Then
                        If PoolSettings.CurrentOptions.PageMargin = 1 Then
                            PoolSettings.LastError = PoolSettings.LastError & vbCrLf & Utilities.GetLocalizedString("T0283") & vbCrLf
                            PoolSettings.LastError = PoolSettings.LastError & Utilities.GetLocalizedString("T0276", "|1", Utilities.FormatImperialVolume(CStr(CDbl(Vol_floz) * PoolSettings.CurrentReadings.Temperature)))
                            PoolSettings.LastError = PoolSettings.LastError & PoolSettings.SpaceText &
                                Utilities.GetLocalizedString("T0279", "|1", PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).BrandName) & vbCrLf &
                                Utilities.GetLocalizedString("T0285", "|1", FullBox_floz + 1) & vbCrLf &
                                Utilities.GetLocalizedString("T0281", "|1", FullBox_floz, "|2", Utilities.FormatImperialVolume(CStr(MaxDose_floz * PoolSettings.CurrentReadings.Temperature))) & PoolSettings.SpaceText &
                                Utilities.GetLocalizedString("T0282", "|1", Utilities.FormatImperialVolume(CStr(CDbl(RemBx_floz) * PoolSettings.CurrentReadings.Temperature)))
                        ElseIf PoolSettings.CurrentOptions.PageMargin = 2 Then
                            PoolSettings.LastError = PoolSettings.LastError & vbCrLf & Utilities.GetLocalizedString("T0283") & vbCrLf
                            PoolSettings.LastError = PoolSettings.LastError & Utilities.GetLocalizedString("T0276", "|1", Utilities.FormatFluidOunces(CStr(CDbl(Vol_floz) * PoolSettings.CurrentReadings.Temperature)))
                            PoolSettings.LastError = PoolSettings.LastError & PoolSettings.SpaceText &
                                Utilities.GetLocalizedString("T0279", "|1", PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).BrandName) & vbCrLf &
                                Utilities.GetLocalizedString("T0285", "|1", FullBox_floz + 1) & vbCrLf &
                                Utilities.GetLocalizedString("T0281", "|1", FullBox_floz, "|2", Utilities.FormatFluidOunces(CStr(MaxDose_floz * PoolSettings.CurrentReadings.Temperature))) & PoolSettings.SpaceText &
                                Utilities.GetLocalizedString("T0282", "|1", Utilities.FormatFluidOunces(CStr(CDbl(RemBx_floz) * PoolSettings.CurrentReadings.Temperature)))
                        End If
                        If PoolSettings.CurrentOptions.PageMargin = 3 Then
                            PoolSettings.LastError = PoolSettings.LastError & vbCrLf & Utilities.GetLocalizedString("T0283") & vbCrLf
                            PoolSettings.LastError = PoolSettings.LastError & Utilities.GetLocalizedString("T0276", "|1", Utilities.FormatImperialVolume(CStr(CDbl(Vol_floz) * PoolSettings.CurrentReadings.Temperature)))
                            PoolSettings.LastError = PoolSettings.LastError & PoolSettings.SpaceText &
                                Utilities.GetLocalizedString("T0279", "|1", PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).BrandName) & vbCrLf &
                                Utilities.GetLocalizedString("T0285", "|1", FullBox_floz + 1) & vbCrLf &
                                Utilities.GetLocalizedString("T0281", "|1", FullBox_floz, "|2", Utilities.FormatImperialVolume(CStr(MaxDose_floz * PoolSettings.CurrentReadings.Temperature))) & PoolSettings.SpaceText &
                                Utilities.GetLocalizedString("T0271", "|1", Utilities.FormatFluidOunces(CStr(MaxDose_floz * PoolSettings.CurrentReadings.Temperature))) & PoolSettings.SpaceText &
                                Utilities.GetLocalizedString("T0282", "|1", Utilities.FormatImperialVolume(CStr(CDbl(RemBx_floz) * PoolSettings.CurrentReadings.Temperature))) & PoolSettings.SpaceText &
                                Utilities.GetLocalizedString("T0271", "|1", Utilities.FormatFluidOunces(CStr(CDbl(RemBx_floz) * PoolSettings.CurrentReadings.Temperature)))
                        End If
                    Else
                        If PoolSettings.CurrentOptions.PageMargin = 1 Then
                            PoolSettings.LastError = PoolSettings.LastError & vbCrLf & Utilities.GetLocalizedString("T0283") & vbCrLf
                            PoolSettings.LastError = PoolSettings.LastError & Utilities.GetLocalizedString("T0276", "|1", Utilities.FormatImperialVolume(CStr(CDbl(Vol_floz) * PoolSettings.CurrentReadings.Temperature)))
                            PoolSettings.LastError = PoolSettings.LastError & PoolSettings.SpaceText &
                                Utilities.GetLocalizedString("T0279", "|1", PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).BrandName) & vbCrLf &
                                Utilities.GetLocalizedString("T0285", "|1", FullBox_floz) & vbCrLf &
                                Utilities.GetLocalizedString("T0281", "|1", FullBox_floz, "|2", Utilities.FormatImperialVolume(CStr(MaxDose_floz * PoolSettings.CurrentReadings.Temperature)))
                        ElseIf PoolSettings.CurrentOptions.PageMargin = 2 Then
                            PoolSettings.LastError = PoolSettings.LastError & vbCrLf & Utilities.GetLocalizedString("T0283") & vbCrLf
                            PoolSettings.LastError = PoolSettings.LastError & Utilities.GetLocalizedString("T0276", "|1", Utilities.FormatFluidOunces(CStr(CDbl(Vol_floz) * PoolSettings.CurrentReadings.Temperature)))
                            PoolSettings.LastError = PoolSettings.LastError & PoolSettings.SpaceText &
                                Utilities.GetLocalizedString("T0279", "|1", PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).BrandName) & vbCrLf &
                                Utilities.GetLocalizedString("T0285", "|1", FullBox_floz) & vbCrLf &
                                Utilities.GetLocalizedString("T0281", "|1", FullBox_floz, "|2", Utilities.FormatFluidOunces(CStr(MaxDose_floz * PoolSettings.CurrentReadings.Temperature)))
                        End If
                        If PoolSettings.CurrentOptions.PageMargin = 3 Then
                            PoolSettings.LastError = PoolSettings.LastError & vbCrLf & Utilities.GetLocalizedString("T0283") & vbCrLf
                            PoolSettings.LastError = PoolSettings.LastError & Utilities.GetLocalizedString("T0276", "|1", Utilities.FormatImperialVolume(CStr(CDbl(Vol_floz) * PoolSettings.CurrentReadings.Temperature))) &
                                PoolSettings.SpaceText & Utilities.GetLocalizedString("T0271", "|1", Utilities.FormatFluidOunces(CStr(CDbl(Vol_floz) * PoolSettings.CurrentReadings.Temperature)))
                            PoolSettings.LastError = PoolSettings.LastError & PoolSettings.SpaceText &
                                Utilities.GetLocalizedString("T0279", "|1", PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).BrandName) & vbCrLf &
                                Utilities.GetLocalizedString("T0285", "|1", FullBox_floz) & vbCrLf &
                                Utilities.GetLocalizedString("T0281", "|1", FullBox_floz, "|2", Utilities.FormatImperialVolume(CStr(MaxDose_floz * PoolSettings.CurrentReadings.Temperature))) & PoolSettings.SpaceText &
                                Utilities.GetLocalizedString("T0271", "|1", Utilities.FormatFluidOunces(CStr(MaxDose_floz * PoolSettings.CurrentReadings.Temperature)))
                        End If
                    End If
                End If
            End If
        End If

        ' Every path that reaches this line shows the text it built. The early exits above either
        ' set the box themselves or leave it empty.
        txtDosageResult.Text = PoolSettings.LastError
    End Sub

    ''' <summary>
    ''' Undoes the IsChanged = True set in Load once the form has closed.
    ''' </summary>
    Private Sub frmAcidDemand_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        PoolSettings.IsChanged = False
    End Sub
    ''' <summary>
    ''' The radio choice is copied to PageMargin again because it can change without Calculate being
    ''' pressed. The options are written to record 1 of file number 6 only when the choice differs
    ''' from the value saved at Load.
    ''' </summary>
    Private Sub frmAcidDemand_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If radConvToUS.Checked = True Then
            PoolSettings.CurrentOptions.PageMargin = 1
        ElseIf radOnlyOz.Checked = True Then
            PoolSettings.CurrentOptions.PageMargin = 2
        ElseIf radConvAndOz.Checked = True Then
            PoolSettings.CurrentOptions.PageMargin = 3
        End If
        If savedUnitsMode <> PoolSettings.CurrentOptions.PageMargin Then
            FilePut(6, PoolSettings.CurrentOptions, 1)
        End If
    End Sub

    Private Sub frmAcidDemand_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' When PoolSettings.IsDirty is True the form scales by font and sizes itself to its
        ' contents. TimResize_Tick then grows the form from that size instead of from its fixed
        ' base size.
        If PoolSettings.IsDirty = True Then
            Me.AutoScaleMode = AutoScaleMode.Font
            Me.AutoSize = True
        End If

        Utilities.CenterFormOnParent(Me)

        Me.Text = Utilities.GetLocalizedString("T0286")
        PoolSettings.IsChanged = True
        ' The PageMargin snapshot is taken before ApplyLocalizedText, which only reads that value
        ' to tick a radio, so FormClosing can tell whether the choice changed.
        savedUnitsMode = PoolSettings.CurrentOptions.PageMargin

        ApplyLocalizedText()
        Try
            ' Print margins come from four CurrentOptions fields as they stand: top from
            ' PrefixWidth, left from MaxRows, right from MinRows and bottom from RowLimit. A
            ' failure stops the remaining assignments and is ignored, so those margins keep their
            ' earlier values.
            PrintDocument1.DefaultPageSettings.Margins.Top = PoolSettings.CurrentOptions.PrefixWidth
            PrintDocument1.DefaultPageSettings.Margins.Left = PoolSettings.CurrentOptions.MaxRows
            PrintDocument1.DefaultPageSettings.Margins.Right = PoolSettings.CurrentOptions.MinRows
            PrintDocument1.DefaultPageSettings.Margins.Bottom = PoolSettings.CurrentOptions.RowLimit
        Catch

        End Try

        'Этот таймер запускает процедуру масштабирования той формы в которой находится элемент
        'событие которого активировало этот таймер
        TimResize.Enabled = True

    End Sub

    ''' <summary>
    ''' Only the Up and Down keys reach the list; every other key is marked handled.
    ''' </summary>
    Private Sub cboAcids_KeyDown(sender As Object, e As KeyEventArgs) Handles cboAcids.KeyDown
        If e.KeyCode <> Keys.Down And e.KeyCode <> Keys.Up Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Typed characters are discarded, so a brand is picked from the listed items rather than
    ''' typed.
    ''' </summary>
    Private Sub cboAcids_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboAcids.KeyPress
        e.Handled = True
    End Sub
    ''' <summary>
    ''' Shows the chemical name under the list. A solid with a package Weight adds the unit name and
    ''' the weight in grams, or Weight divided by CurrentAlkalinity.Target and rounded to 6 decimals
    ''' when WeightUnits is ounce_2. A solid with Weight 0 adds its UnitShape instead. A liquid adds
    ''' ConcentrPcent as a percentage.
    ''' </summary>
    Private Sub cboAcids_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboAcids.SelectedIndexChanged
        If cboAcids.SelectedIndex > -1 Then
            If PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).IsSolid = True Then
                lblChemicalName.Text = PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).ChemName
                'масса кислоты в упаковке
                If PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).Weight > 0 Then
                    lblChemicalName.Text = lblChemicalName.Text & " (" & PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).UnitPlural
                    If PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.gram_1 Then
                        lblChemicalName.Text = lblChemicalName.Text & " " & CStr(PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).Weight) & " g)"
                    ElseIf PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.ounce_2 Then
                        lblChemicalName.Text = lblChemicalName.Text & " " & CStr(Math.Round(Convert.ToDouble(PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).Weight) / PoolSettings.CurrentAlkalinity.Target,
                             6)) & " oz)"
                    End If
                ElseIf PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).Weight = 0 Then
                    lblChemicalName.Text = lblChemicalName.Text & " (" & PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).UnitShape & ")"
                End If

            ElseIf PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).IsSolid = False Then
                lblChemicalName.Text = PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).ChemName & " (" & CStr(PoolSettings.CatalogStore.PhReducers(cboAcids.SelectedIndex + 1).ConcentrPcent) & "%)"

            End If
        End If

    End Sub

    ''' <summary>
    ''' All calculation and validation happen in CalculateDosage, so the button and any other caller
    ''' get the same behaviour.
    ''' </summary>
    Private Sub btnCalculate_Click(sender As Object, e As EventArgs) Handles btnCalculate.Click
        CalculateDosage()
    End Sub


    ''' <summary>
    ''' Copies the drop count of a clicked saved result into txtDropCount. When several rows are
    ''' selected, the last one in grid order wins. CalculateDosage still validates the copied value.
    ''' </summary>
    Private Sub DGV1_CellClick(sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DGV1.CellClick
        Dim j As Integer

        For j = 0 To DGV1.Rows.Count - 1
            If DGV1.Rows(j).Selected Then
                txtDropCount.Text = DGV1.Item(2, j).Value
            End If
        Next
    End Sub
    ''' <summary>
    ''' Prints one page per call. The first page may carry a centred header built from
    ''' SecondaryProfile. Each page then prints the next slice of one long string, made of customer
    ''' and pool lines, the drop count and the result text, starting after printedChars characters.
    ''' The slice is cut at a space or a period, printedChars advances, and HasMorePages asks for
    ''' another call until the whole string is printed.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim rect As RectangleF
        Dim PozX As Object
        Dim Note_Font As Object
        Dim LenTextToPrint As Integer
        Dim LinesFilled As Integer
        Dim SpaceShift As Integer
        Dim PrintAreaHeight, PrintAreaWidth, PrintAreaMarginLeft, PrintAreaMarginRight As Integer
        Dim SwapTemp As Integer
        Dim BrushIndex As Integer
        Dim BrushColor As Brush()
        Dim drawBrush As SolidBrush
        Dim Spacing As Single
        Dim VerticalOffset, PrintAreaMarginTop As Integer
        Dim Ln As Integer
        Dim CustEquipString As String
        Dim Font_AcidDemandHeader As Font
        Dim TmpStr As String
        Dim Font_Size_AcidDemand As Integer
        Dim StringFmt As System.Drawing.StringFormat
        Dim CenterFormat As System.Drawing.StringFormat
        Dim bFont, bFontStreet, bFontMSG As Font
        Dim PoolVolume_dec As Decimal

        ' With no result text nothing is printed and a message is shown. HasMorePages stays False,
        ' so the job ends here.
        If txtDosageResult.Text.Trim = "" Then
            Utilities.CloseOpenForms()
            MessageBox.Show(Utilities.GetLocalizedString("M015"), Utilities.GetLocalizedString("M016"))
            Exit Sub
        Else
            'Номер страницы
            PoolSettings.LastSaveTicks += 1

            ' LastSaveTicks, raised just above, acts as the page counter: pages after the first
            ' are those where it is above 1, and the header is drawn only when it is at most 1.
            Dim StringToPrint As String = ""

            ' PozX is 1, so dividing PrefixWidth by it leaves the starting offset unchanged.
            PozX = 1

            ' The printable area is the paper minus the margins. In landscape the height and width
            ' are swapped to match the turned page.
            With PrintDocument1.DefaultPageSettings
                PrintAreaHeight = .PaperSize.Height - .Margins.Top - .Margins.Bottom
                PrintAreaWidth = .PaperSize.Width - .Margins.Left - .Margins.Right
                PrintAreaMarginLeft = .Margins.Left
                PrintAreaMarginRight = .Margins.Right
                PrintAreaMarginTop = .Margins.Top
            End With
            If PrintDocument1.DefaultPageSettings.Landscape Then
                SwapTemp = PrintAreaHeight
                PrintAreaHeight = PrintAreaWidth
                PrintAreaWidth = SwapTemp
            End If

            'Напечатаем шапку
            If PoolSettings.LastSaveTicks <= 1 Then
                ' The header is drawn only on the first page of the job and only when ShowRegister
                ' is True.
                If PoolSettings.CurrentOptions.ShowRegister = True Then

                    ' The header font is bold at HeadingSize plus 3, 4 or 6 points: a size of 12
                    ' gives 15, 16 gives 20 and 20 gives 26.
                    If PoolSettings.CurrentOptions.HeadingSize <= 14 Then
                        Font_Size_AcidDemand = 3
                    ElseIf PoolSettings.CurrentOptions.HeadingSize <= 18 Then
                        Font_Size_AcidDemand = 4
                    Else
                        Font_Size_AcidDemand = 6
                    End If

                    Font_AcidDemandHeader = New Font(PoolSettings.CurrentOptions.Heading, PoolSettings.CurrentOptions.HeadingSize + Font_Size_AcidDemand, FontStyle.Bold)

                    CenterFormat = New System.Drawing.StringFormat()
                    CenterFormat.LineAlignment = StringAlignment.Center
                    CenterFormat.Alignment = StringAlignment.Center

                    Spacing = 1

                    ' Twelve brushes, at indices 1 to 12, one per header line, start black. When
                    ' ShowHeading is True, each line whose ColorFlags entry is set gets the colour
                    ' from HeadingIndent, read as an ARGB value.
                    ReDim BrushColor(12)

                    For BrushIndex = 1 To 12
                        BrushColor(BrushIndex) = Brushes.Black
                    Next BrushIndex

                    drawBrush = New SolidBrush(Color.FromArgb(PoolSettings.CurrentOptions.HeadingIndent))
                    If PoolSettings.CurrentOptions.ShowHeading = True Then

                        If PoolSettings.CurrentOptions.ColorFlags.Company = True Then
                            BrushColor(1) = drawBrush
                        End If

                        If PoolSettings.CurrentOptions.ColorFlags.Slogan = True Then
                            BrushColor(2) = drawBrush
                        End If

                        If PoolSettings.CurrentOptions.ColorFlags.Street = True Then
                            BrushColor(3) = drawBrush
                        End If

                        If PoolSettings.CurrentOptions.ColorFlags.City = True Then
                            BrushColor(4) = drawBrush
                        End If

                        If PoolSettings.CurrentOptions.ColorFlags.State = True Then
                            BrushColor(5) = drawBrush
                        End If

                        If PoolSettings.CurrentOptions.ColorFlags.Country = True Then
                            BrushColor(6) = drawBrush
                        End If

                        If PoolSettings.CurrentOptions.ColorFlags.Phone = True Then
                            BrushColor(7) = drawBrush
                        End If

                        If PoolSettings.CurrentOptions.ColorFlags.CellPhone = True Then
                            BrushColor(8) = drawBrush
                        End If

                        If PoolSettings.CurrentOptions.ColorFlags.Fax = True Then
                            BrushColor(9) = drawBrush
                        End If

                        If PoolSettings.CurrentOptions.ColorFlags.eMail = True Then
                            BrushColor(10) = drawBrush
                        End If

                        If PoolSettings.CurrentOptions.ColorFlags.WebSite = True Then
                            BrushColor(11) = drawBrush
                        End If

                        If PoolSettings.CurrentOptions.ColorFlags.MessageText = True Then
                            BrushColor(12) = drawBrush
                        End If
                    End If

                    ' Drawing starts at the top margin value PrefixWidth, and each following line
                    ' adds its font height times Spacing.
                    VerticalOffset = PoolSettings.CurrentOptions.PrefixWidth / PozX

                    'Название организации

                    Try
                        If PoolSettings.SecondaryProfile.PoolName.Trim <> "" Then
                            TmpStr = PoolSettings.SecondaryProfile.PoolName.Trim
                            e.Graphics.MeasureString(TmpStr, Font_AcidDemandHeader, PrintAreaWidth)

                            ' X is half of PrintAreaWidth plus both side margins, which in
                            ' portrait is half the paper width, so each line is centred on the
                            ' paper. CenterFormat also centres the text vertically on
                            ' VerticalOffset.
                            e.Graphics.DrawString(TmpStr, Font_AcidDemandHeader, BrushColor(1), (PrintAreaWidth + PrintAreaMarginLeft + PrintAreaMarginRight) / 2, VerticalOffset, CenterFormat)

                        End If

                        bFont = New Font(PoolSettings.CurrentOptions.Heading, PoolSettings.CurrentOptions.HeadingSize, FontStyle.Italic)

                        If PoolSettings.SecondaryProfile.OwnerName.Trim <> "" Then

                            TmpStr = PoolSettings.SecondaryProfile.OwnerName.Trim
                            e.Graphics.MeasureString(TmpStr, bFont, PrintAreaWidth)

                            VerticalOffset = VerticalOffset + bFont.Height

                            If PoolSettings.CurrentOptions.ShowHeading = True Then
                                e.Graphics.DrawString(TmpStr, bFont, BrushColor(2), (PrintAreaWidth + PrintAreaMarginLeft + PrintAreaMarginRight) / 2, VerticalOffset, CenterFormat)
                            Else
                                e.Graphics.DrawString(TmpStr, bFont, BrushColor(2), (PrintAreaWidth + PrintAreaMarginLeft + PrintAreaMarginRight) / 2, VerticalOffset, CenterFormat)

                            End If

                        End If

                        bFontStreet = New Font(PoolSettings.CurrentOptions.Heading, PoolSettings.CurrentOptions.HeadingSize)

                        If PoolSettings.SecondaryProfile.Location.Trim <> "" Then

                            TmpStr = PoolSettings.SecondaryProfile.Location.Trim

                            ' Spacing becomes 1.8 when Location spans more than one line and 1.4
                            ' otherwise. It applies to the Location line and to the Operator line
                            ' after it. It is reset to 1 only after a line that is actually drawn,
                            ' so an empty field leaves the larger value for the next line.
                            If InStr(PoolSettings.SecondaryProfile.Location, Chr(13) & Chr(10)) > 0 Then
                                Spacing = 1.8
                            Else
                                Spacing = 1.4

                            End If

                            e.Graphics.MeasureString(TmpStr, bFontStreet, PrintAreaWidth)

                            VerticalOffset = VerticalOffset + bFontStreet.Height * Spacing


                            e.Graphics.DrawString(TmpStr, bFontStreet, BrushColor(3), (PrintAreaWidth + PrintAreaMarginLeft + PrintAreaMarginRight) / 2, VerticalOffset, CenterFormat)

                        End If

                        If PoolSettings.SecondaryProfile.Operator.Trim <> "" Then
                            TmpStr = PoolSettings.SecondaryProfile.Operator.Trim
                            e.Graphics.MeasureString(TmpStr, bFontStreet, PrintAreaWidth)

                            VerticalOffset = VerticalOffset + bFontStreet.Height * Spacing

                            e.Graphics.DrawString(TmpStr, bFontStreet, BrushColor(4), (PrintAreaWidth + PrintAreaMarginLeft + PrintAreaMarginRight) / 2, VerticalOffset, CenterFormat)
                            Spacing = 1
                        End If

                        ' Technician and Notes share one line, joined by a dash when both are set;
                        ' otherwise whichever is set is printed. The same pattern follows for the
                        ' two Tags, Models and Equipment entries, which are joined by a slash
                        ' after a localized label.
                        If PoolSettings.SecondaryProfile.Technician.Trim <> "" Or PoolSettings.SecondaryProfile.Notes.Trim <> "" Then
                            If PoolSettings.SecondaryProfile.Technician.Trim <> "" And PoolSettings.SecondaryProfile.Notes.Trim <> "" Then
                                TmpStr = PoolSettings.SecondaryProfile.Technician.Trim & "  -  " & PoolSettings.SecondaryProfile.Notes.Trim
                            ElseIf PoolSettings.SecondaryProfile.Technician.Trim <> "" Then
                                TmpStr = PoolSettings.SecondaryProfile.Technician.Trim
                            ElseIf PoolSettings.SecondaryProfile.Notes.Trim <> "" Then
                                TmpStr = PoolSettings.SecondaryProfile.Notes.Trim
                            End If

                            e.Graphics.MeasureString(TmpStr, bFontStreet, PrintAreaWidth)

                            VerticalOffset = VerticalOffset + bFontStreet.Height * Spacing

                            e.Graphics.DrawString(TmpStr, bFontStreet, BrushColor(5), (PrintAreaWidth + PrintAreaMarginLeft + PrintAreaMarginRight) / 2, VerticalOffset, CenterFormat)
                            Spacing = 1
                        End If

                        If PoolSettings.SecondaryProfile.Tags(0).Trim <> "" Or PoolSettings.SecondaryProfile.Tags(1).Trim <> "" Then
                            If PoolSettings.SecondaryProfile.Tags(0).Trim <> "" And PoolSettings.SecondaryProfile.Tags(1).Trim <> "" Then
                                TmpStr = Utilities.GetLocalizedString("T0288") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Tags(0).Trim & " / " & PoolSettings.SecondaryProfile.Tags(1).Trim
                            ElseIf PoolSettings.SecondaryProfile.Tags(0).Trim <> "" Then
                                TmpStr = Utilities.GetLocalizedString("T0288") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Tags(0).Trim
                            ElseIf PoolSettings.SecondaryProfile.Tags(1).Trim <> "" Then
                                TmpStr = Utilities.GetLocalizedString("T0288") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Tags(1).Trim
                            End If
                            e.Graphics.MeasureString(TmpStr, bFontStreet, PrintAreaWidth)

                            VerticalOffset = VerticalOffset + bFontStreet.Height * Spacing

                            e.Graphics.DrawString(TmpStr, bFontStreet, BrushColor(7), (PrintAreaWidth + PrintAreaMarginLeft + PrintAreaMarginRight) / 2, VerticalOffset, CenterFormat)
                            Spacing = 1
                        End If

                        If PoolSettings.SecondaryProfile.Models(0).Trim <> "" Or PoolSettings.SecondaryProfile.Models(1).Trim <> "" Then
                            If PoolSettings.SecondaryProfile.Models(0).Trim <> "" And PoolSettings.SecondaryProfile.Models(1).Trim <> "" Then
                                TmpStr = Utilities.GetLocalizedString("T0289") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Models(0).Trim & " / " & PoolSettings.SecondaryProfile.Models(1).Trim
                            ElseIf PoolSettings.SecondaryProfile.Models(0).Trim <> "" Then
                                TmpStr = Utilities.GetLocalizedString("T0289") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Models(0).Trim
                            ElseIf PoolSettings.SecondaryProfile.Models(1).Trim <> "" Then
                                TmpStr = Utilities.GetLocalizedString("T0289") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Models(1).Trim
                            End If
                            e.Graphics.MeasureString(TmpStr, bFontStreet, PrintAreaWidth)

                            VerticalOffset = VerticalOffset + bFontStreet.Height * Spacing

                            e.Graphics.DrawString(TmpStr, bFontStreet, BrushColor(8), (PrintAreaWidth + PrintAreaMarginLeft + PrintAreaMarginRight) / 2, VerticalOffset, CenterFormat)
                            Spacing = 1
                        End If

                        If PoolSettings.SecondaryProfile.Equipment(0).Trim <> "" Or PoolSettings.SecondaryProfile.Equipment(1).Trim <> "" Then
                            If PoolSettings.SecondaryProfile.Equipment(0).Trim <> "" And PoolSettings.SecondaryProfile.Equipment(1).Trim <> "" Then
                                TmpStr = Utilities.GetLocalizedString("T0290") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Equipment(0).Trim & " / " & PoolSettings.SecondaryProfile.Equipment(1).Trim
                            ElseIf PoolSettings.SecondaryProfile.Equipment(0).Trim <> "" Then
                                TmpStr = Utilities.GetLocalizedString("T0290") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Equipment(0).Trim
                            ElseIf PoolSettings.SecondaryProfile.Equipment(1).Trim <> "" Then
                                TmpStr = Utilities.GetLocalizedString("T0290") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Equipment(1).Trim
                            End If
                            e.Graphics.MeasureString(TmpStr, bFontStreet, PrintAreaWidth)

                            VerticalOffset = VerticalOffset + bFontStreet.Height * Spacing

                            e.Graphics.DrawString(TmpStr, bFontStreet, BrushColor(9), (PrintAreaWidth + PrintAreaMarginLeft + PrintAreaMarginRight) / 2, VerticalOffset, CenterFormat)
                            Spacing = 1
                        End If

                        If PoolSettings.SecondaryProfile.Manufacturer.Trim <> "" Then
                            TmpStr = Utilities.GetLocalizedString("T0291") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Manufacturer.Trim
                            e.Graphics.MeasureString(TmpStr, bFontStreet, PrintAreaWidth)

                            VerticalOffset = VerticalOffset + bFontStreet.Height * Spacing

                            e.Graphics.DrawString(TmpStr, bFontStreet, BrushColor(10), (PrintAreaWidth + PrintAreaMarginLeft + PrintAreaMarginRight) / 2, VerticalOffset, CenterFormat)
                            Spacing = 1
                        End If

                        If PoolSettings.SecondaryProfile.Serial.Trim <> "" Then
                            TmpStr = Utilities.GetLocalizedString("T0292") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Serial.Trim
                            e.Graphics.MeasureString(TmpStr, bFontStreet, PrintAreaWidth)

                            VerticalOffset = VerticalOffset + bFontStreet.Height * Spacing

                            e.Graphics.DrawString(TmpStr, bFontStreet, BrushColor(11), (PrintAreaWidth + PrintAreaMarginLeft + PrintAreaMarginRight) / 2, VerticalOffset, CenterFormat)
                            Spacing = 1
                        End If

                        bFontMSG = New Font(PoolSettings.CurrentOptions.Heading, PoolSettings.CurrentOptions.HeadingSize, FontStyle.Bold)

                        If PoolSettings.SecondaryProfile.Installer.Trim <> "" Then
                            ' Installer text is drawn in bold with a gap that grows with its line
                            ' count: no carriage return gives 1.3 font heights, one gives 1.9 and
                            ' two or more give 2.6. Because the text is centred vertically on
                            ' VerticalOffset, a taller block needs a bigger step to clear the line
                            ' above it.
                            Ln = InStr(PoolSettings.SecondaryProfile.Installer.Trim, Chr(13))
                            If Ln > 0 Then
                                Spacing = 1.9
                                Ln = Ln + 1
                                Ln = InStr(Ln, PoolSettings.SecondaryProfile.Installer.Trim, Chr(13))
                                If Ln > 0 Then
                                    Spacing = 2.6
                                End If
                            Else
                                Spacing = 1.3
                            End If

                            TmpStr = PoolSettings.SecondaryProfile.Installer.Trim
                            e.Graphics.MeasureString(TmpStr, bFontMSG, PrintAreaWidth)

                            VerticalOffset = VerticalOffset + bFontMSG.Height * Spacing

                            'Отображение примечания
                            e.Graphics.DrawString(TmpStr, bFontMSG, BrushColor(12), (PrintAreaWidth + PrintAreaMarginLeft + PrintAreaMarginRight) / 2, VerticalOffset, CenterFormat)
                            Spacing = 1
                        End If

                        ' After the header, a gap of one more bold line plus 50 units is left
                        ' before the body. Errors while drawing the header are ignored, and
                        ' whatever was already drawn stays on the page.
                        VerticalOffset = VerticalOffset + (bFontMSG.Height * Spacing + 50)
                    Catch ex As Exception
                    End Try

                End If

            End If

            ' On later pages, or on the first page when there is no header, the body starts at
            ' PrefixWidth.
            If PoolSettings.LastSaveTicks > 1 Or (PoolSettings.LastSaveTicks = 1 And PoolSettings.CurrentOptions.ShowRegister = False) Then
                VerticalOffset = PoolSettings.CurrentOptions.PrefixWidth / PozX
            End If

            '-------------- ДОБАВИМ ИМЯ ОБЪЕКТА И БАССЕЙНА
            CustEquipString = ""
            ' The customer block needs ShowSignature and a CustomerId above 0. Each part is added
            ' only when it is not blank. State2 is skipped when it is blank or equals the X013
            ' text in parentheses.
            If PoolSettings.CurrentOptions.ShowSignature = True Then
                If PoolSettings.ActiveCustomer.CustomerId > 0 Then
                    If PoolSettings.ActiveCustomer.Street2.Trim <> "" Then
                        CustEquipString = CustEquipString & PoolSettings.ActiveCustomer.Street2 & Chr(13) & Chr(10)
                    End If

                    If PoolSettings.ActiveCustomer.Mobile.Trim <> "" Or PoolSettings.ActiveCustomer.Phone2.Trim <> "" Then
                        If PoolSettings.ActiveCustomer.State2.Trim <> "(" & Utilities.GetLocalizedString("X013") & ")" And PoolSettings.ActiveCustomer.State2.Trim <> "" Then
                            CustEquipString = CustEquipString & PoolSettings.ActiveCustomer.State2 & " "
                        End If
                        If PoolSettings.ActiveCustomer.Mobile.Trim <> "" Then
                            CustEquipString = CustEquipString & PoolSettings.ActiveCustomer.Mobile & " "
                        End If
                        If PoolSettings.ActiveCustomer.Phone2.Trim <> "" Then
                            CustEquipString = CustEquipString & PoolSettings.ActiveCustomer.Phone2
                        End If
                        CustEquipString = CustEquipString & Chr(13) & Chr(10)
                    End If

                    If PoolSettings.ActiveCustomer.Company2.Trim <> "" Then
                        CustEquipString = CustEquipString & PoolSettings.ActiveCustomer.Company2 & Chr(13) & Chr(10) & Chr(13) & Chr(10)
                    End If
                End If
            End If

            ' With ShowStamp, the pool block comes from the selected pool profile when the
            ' customer has pools; otherwise it uses the volume box and the unit label. Volumes get
            ' two decimals only for unit code 2 below 25, as on the form. A volume that cannot be
            ' parsed drops the block without an error.
            If PoolSettings.CurrentOptions.ShowStamp = True Then
                If PoolSettings.ActiveCustomer.PoolCount > 0 Then
                    Try
                        PoolVolume_dec = txtPoolVolume.Text
                        If PoolVolume_dec > 0 Then
                            CustEquipString = CustEquipString & Utilities.GetLocalizedString("T0294") & PoolSettings.SpaceText & CStr(PoolSettings.CustomerProfiles(Convert.ToInt32(App.Forms.MainForm.SecondNumericUpDown2.Value)).Number) & vbCrLf &
                                Utilities.GetLocalizedString("T0295") & PoolSettings.SpaceText & PoolSettings.CustomerProfiles(Convert.ToInt32(App.Forms.MainForm.SecondNumericUpDown2.Value)).Name & vbCrLf
                            If PoolSettings.SecondaryProfile.MainParameters.Volume_Main = 2 And PoolVolume_dec < 25 Then
                                CustEquipString = CustEquipString & Utilities.GetLocalizedString("T0296") & PoolSettings.SpaceText & Format(PoolVolume_dec, "#,##0.00") & " " & PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.MainParameters.Volume_Main)
                            Else
                                CustEquipString = CustEquipString & Utilities.GetLocalizedString("T0296") & PoolSettings.SpaceText & Format(PoolVolume_dec, "#,##0") & " " & PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.MainParameters.Volume_Main)
                            End If
                            CustEquipString = CustEquipString & vbCrLf & vbCrLf
                        End If
                    Catch
                    End Try

                Else
                    Try
                        If PoolSettings.SecondaryProfile.MainParameters.Volume_Main = 2 And CSng(txtPoolVolume.Text) < 25 Then
                            CustEquipString = CustEquipString & Utilities.GetLocalizedString("T0296") & PoolSettings.SpaceText & Format(CDec(txtPoolVolume.Text), "#,##0.00") & " " & lblVolumeUnit.Text
                        Else
                            CustEquipString = CustEquipString & Utilities.GetLocalizedString("T0296") & PoolSettings.SpaceText & Format(CDec(txtPoolVolume.Text), "#,##0") & " " & lblVolumeUnit.Text
                        End If

                        CustEquipString = CustEquipString & vbCrLf & vbCrLf
                    Catch
                    End Try
                End If
            End If

            ' The drop count always follows, then three line breaks before the result text. This
            ' string is rebuilt on every page and printedChars indexes into it, so the fields it
            ' reads must not change during a job or the slices would shift.
            CustEquipString = CustEquipString & Utilities.GetLocalizedString("T0297") & PoolSettings.SpaceText & txtDropCount.Text
            CustEquipString = CustEquipString & vbCrLf & vbCrLf & vbCrLf

            If PoolSettings.LastSaveTicks > 1 Then
                VerticalOffset = PoolSettings.CurrentOptions.PrefixWidth
            End If

            ' LineLimit makes MeasureString count only lines that fit whole in the area, so no
            ' line is cut in half at the bottom of the page.
            StringFmt = New System.Drawing.StringFormat(StringFormatFlags.LineLimit)

            ' ShowSubtitle False gives the regular Subtitle font, and True gives the bold one.
            If PoolSettings.CurrentOptions.ShowSubtitle = False Then
                Note_Font = New Font(PoolSettings.CurrentOptions.Subtitle, PoolSettings.CurrentOptions.SubtitleSize, FontStyle.Regular)
            Else
                Note_Font = New Font(PoolSettings.CurrentOptions.Subtitle, PoolSettings.CurrentOptions.SubtitleSize, FontStyle.Bold)
            End If

            ' The top margin is set to where the header ended, so the body rectangle starts below
            ' it. This changes DefaultPageSettings for the whole document; on later pages the
            ' value is set again from PrefixWidth.
            With PrintDocument1.DefaultPageSettings

                If .Landscape = False Then
                    .Margins.Top = VerticalOffset
                    PrintAreaHeight = .PaperSize.Height - .Margins.Top - .Margins.Bottom
                    PrintAreaWidth = .PaperSize.Width - .Margins.Left - .Margins.Right
                    PrintAreaMarginLeft = .Margins.Left
                    PrintAreaMarginRight = .Margins.Right
                    PrintAreaMarginTop = .Margins.Top
                Else
                    .Margins.Top = VerticalOffset
                    PrintAreaHeight = .PaperSize.Width - .Margins.Top - .Margins.Bottom
                    PrintAreaWidth = .PaperSize.Height - .Margins.Left - .Margins.Right
                    PrintAreaMarginLeft = .Margins.Left
                    PrintAreaMarginRight = .Margins.Right
                    PrintAreaMarginTop = .Margins.Top
                End If
            End With

            rect = New RectangleF(PrintAreaMarginLeft, PrintAreaMarginTop, PrintAreaWidth, PrintAreaHeight)

            ' MeasureString receives the text still to print, starting at character printedChars +
            ' 1 because Mid counts from 1. It returns in LenTextToPrint how many characters fit
            ' and in LinesFilled how many lines they take.
            e.Graphics.MeasureString(Mid(CustEquipString & txtDosageResult.Text & StringToPrint, printedChars + 1), Note_Font, New System.Drawing.SizeF(PrintAreaWidth, PrintAreaHeight), StringFmt, LenTextToPrint, LinesFilled)

            SpaceShift = 0
            ' When the fitted text ends inside a word and more text remains, the cut steps back to
            ' the nearest space or period, and the word moves to the next page. Example with
            ' printedChars 0 and the text "apply 250 ml now": if 11 characters fit, the 11th is
            ' "m"; one step back finds the space, so "apply 250 " is drawn and "ml now" waits. The
            ' step-back stops at the start of the slice.
            If Mid(CustEquipString & txtDosageResult.Text & StringToPrint, printedChars + LenTextToPrint, 1) <> " " Or Mid(CustEquipString & txtDosageResult.Text & StringToPrint, printedChars + LenTextToPrint + 1, 1) <> " " Then
                If printedChars + LenTextToPrint < CustEquipString.Length + txtDosageResult.Text.Length + StringToPrint.Length Then
                    Do While Mid(CustEquipString & txtDosageResult.Text & StringToPrint, printedChars + LenTextToPrint - SpaceShift, 1) <> " " And Mid(CustEquipString & txtDosageResult.Text & StringToPrint, printedChars + LenTextToPrint - SpaceShift, 1) <> "."
                        SpaceShift = SpaceShift + 1
                        If LenTextToPrint = SpaceShift Then
                            Exit Do
                        End If
                    Loop
                End If
            End If

            e.Graphics.DrawString(Mid(CustEquipString & txtDosageResult.Text & StringToPrint, printedChars + 1, LenTextToPrint - SpaceShift), Note_Font, Brushes.Black, rect, StringFmt)
            ' printedChars advances by the characters actually drawn. While it is below the full
            ' length of the string, another page is requested.
            printedChars += LenTextToPrint - SpaceShift
            If printedChars < CustEquipString.Length + txtDosageResult.Text.Length + StringToPrint.Length Then
                e.HasMorePages = True
            Else
                e.HasMorePages = False
                printedChars = 0
            End If

        End If

    End Sub

    Private Sub FontDialog1_Apply(sender As Object, e As EventArgs) Handles FontDialog1.Apply

    End Sub

    ''' <summary>
    ''' Runs once after Load: the timer is switched off first, then the form is sized from its
    ''' border and caption sizes and centred on its parent again.
    ''' </summary>
    Private Sub TimResize_Tick(sender As Object, e As EventArgs) Handles TimResize.Tick
        Dim MenuHeight, BorderHeight As Integer
        Dim MenuWidth, BorderWidth As Integer
        Dim BorderWidAndHeight As Integer

        TimResize.Enabled = False

        MenuHeight = Utilities.GetCaptionHeight()

        ' Example: Width 618 with ClientSize.Width 602 gives BorderWidth 8 and MenuWidth 16.
        ' Height 507 with ClientSize.Height 468 and a caption height of 23 gives BorderHeight 8
        ' and BorderWidAndHeight 39.
        BorderWidth = CInt((Me.Width - ClientSize.Width) / 2)
        BorderHeight = CInt((Me.Height - ClientSize.Height - MenuHeight) / 2)
        'Общая высота заголовка формы и рамки
        BorderWidAndHeight = MenuHeight + (2 * BorderHeight)
        MenuWidth = 2 * BorderWidth

        ' With IsDirty False the base size is fixed at 602 × 468, and in the example the form
        ' becomes 612 × 482. With IsDirty True the same additions are made to the current size,
        ' which AutoSize set in Load.
        If PoolSettings.IsDirty = False Then
            Me.Size = New Size(602 + MenuWidth - 6, 468 + BorderWidAndHeight - 25)
        Else
            Me.Size = New Size(Me.Width + MenuWidth - 6, Me.Height + BorderWidAndHeight - 25)
        End If

        Utilities.CenterFormOnParent(Me)

    End Sub

    ''' <summary>
    ''' Orders DataGridView rows by the DateTime in cell 3. DGV1.Sort uses it with Descending so the
    ''' newest results come first.
    ''' </summary>
    Public Class DateRowComparer
        Implements System.Collections.IComparer

        Private sortOrderModifier As Integer

        ''' <summary>
        ''' Descending gives -1, which flips every comparison; Ascending and None keep 1.
        ''' </summary>
        Public Sub New(so As SortOrder)
            sortOrderModifier = 1
            If so = SortOrder.Descending Then
                sortOrderModifier = -1
            ElseIf so = SortOrder.Ascending Then
                sortOrderModifier = 1
            End If
        End Sub

        ''' <summary>
        ''' CDate converts each cell 3 value, which holds TestedOn, so rows compare by real time
        ''' rather than by date text. Equal times return 0 in either sort order.
        ''' </summary>
        Public Function Compare(x As Object, y As Object) As Integer Implements System.Collections.IComparer.Compare
            Dim CompareResult As Integer
            Dim DataGridViewRow1 As DataGridViewRow = CType(x, DataGridViewRow)
            Dim DataGridViewRow2 As DataGridViewRow = CType(y, DataGridViewRow)
            CompareResult = DateTime.Compare(CDate(DataGridViewRow1.Cells(3).Value), CDate(DataGridViewRow2.Cells(3).Value))
            Return CompareResult * sortOrderModifier
        End Function
    End Class

End Class
