' Fills the test-history grid DGV1 for the pool picked on the main form, rebuilds its computed SI
' column when options change, sorts it by date and loads the six brand check lists from the
' product catalog. LoadPoolRecords reads each stored record from file number 3, keeps only those
' whose customer and pool numbers match, writes formatted values into fixed columns and ends by
' calling ApplySortOrder. RecalculateGridResults reads back only what is in the grid, so it must
' run after LoadPoolRecords has filled it. PoolSettings is shared state throughout: the counters
' bound every loop, and LoadPoolRecords resets ReadCount, WriteCount, ExposureHours and
' DaysSinceTest.
Partial Public Class PoolChemistryForm
    Inherits Form

    Private Function AnyBrandListHasMultipleSelections() As Boolean

        Dim IcaPlusAvailable, CaHardPlusAvailable As Long
        Dim i As Integer
        Dim FirstPoint As Integer = 0
        Dim PhMinusAvailable, PhPlusAvailable, TaMinusAvailable, TaPlusAvailable As Long

        ' Catalog arrays are read from index 1 up to the matching counter. Each of the six
        ' categories counts its available products, and FirstPoint counts how many categories have
        ' more than one. For example, two available pH increasers and one of everything else give
        ' FirstPoint 1, so the result is True; if no category has two, it is False.
        For i = 1 To PoolSettings.CurrentCounters.PhIncreaserCount
            If PoolSettings.CatalogStore.PhIncreasers(i).IsAvailable Then PhPlusAvailable += 1
        Next
        If (PhPlusAvailable > 1) Then FirstPoint += 1

        For i = 1 To PoolSettings.CurrentCounters.PhReducerCount
            If PoolSettings.CatalogStore.PhReducers(i).IsAvailable Then PhMinusAvailable += 1
        Next
        If (PhMinusAvailable > 1) Then FirstPoint += 1

        For i = 1 To PoolSettings.CurrentCounters.AlkalinityIncreaserCount
            If PoolSettings.CatalogStore.AlkalinityIncreasers(i).IsAvailable Then TaPlusAvailable += 1
        Next
        If (TaPlusAvailable > 1) Then FirstPoint += 1

        For i = 1 To PoolSettings.CurrentCounters.AlkalinityReducerCount
            If PoolSettings.CatalogStore.AlkalinityReducers(i).IsAvailable Then TaMinusAvailable += 1
        Next
        If (TaMinusAvailable > 1) Then FirstPoint += 1

        For i = 1 To PoolSettings.CurrentCounters.CalciumIncreaserCount
            If PoolSettings.CatalogStore.CalciumIncreasers(i).IsAvailable Then CaHardPlusAvailable += 1
        Next
        If (CaHardPlusAvailable > 1) Then FirstPoint += 1

        For i = 1 To PoolSettings.CurrentCounters.CyanuricIncreaserCount
            If PoolSettings.CatalogStore.CyanuricIncreasers(i).IsAvailable Then IcaPlusAvailable += 1
        Next
        If (IcaPlusAvailable > 1) Then FirstPoint += 1

        If (FirstPoint = 0) Then Return False
        Return True

    End Function
    Public Sub LoadPoolRecords()

        Dim Ca_Hard, ICA As Integer
        Dim pH As Single
        Dim Tot_Alk, TDS As Integer
        Dim pTemp As Single
        Dim ats As Integer
        Dim age As Integer

        Dim nent As Integer = 0
        Dim TotClFree_Cl_Dose As Single
        Dim Record As PoolSettings.TestResults
        Dim Dose_Change As String

        Dose_Change = ""
        TotClFree_Cl_Dose = 0

        ' ReadCount starts at -1 so the first match raises it to 0 and fills ExposureHours(0). If
        ' no record matches, ReadCount stays -1 and the arrays keep their single element.
        PoolSettings.ReadCount = -1
        PoolSettings.ExposureHours = New Integer(0) {}

        PoolSettings.WriteCount = -1
        PoolSettings.DaysSinceTest = New Integer(0) {}

        Cursor = Cursors.WaitCursor
        ' Rows are cleared before the customer check, so a form with CustomerId 0 ends with an
        ' empty grid and the cursor restored.
        DGV1.Rows.Clear()

        Dim Temp As String = ""

        If (PoolSettings.ActiveCustomer.CustomerId = 0) Then
            Cursor = Cursors.Default
            Exit Sub
        End If

        lblPoolIDandDescription.Text = Utilities.GetLocalizedString("T0294") & PoolSettings.SpaceText & CStr(PoolSettings.CustomerProfiles(Convert.ToInt32(App.Forms.MainForm.SecondNumericUpDown2.Value)).Number) & " - " & PoolSettings.CustomerProfiles(Convert.ToInt32(App.Forms.MainForm.SecondNumericUpDown2.Value)).Name

        ' The shared PoolSettings.SelectedRowIndex is the loop variable, so it holds each record
        ' number while its record is read and is left one past SeriesCount when the loop ends.
        For PoolSettings.SelectedRowIndex = 1 To PoolSettings.CurrentCounters.SeriesCount
            pH = -1.0
            pTemp = -1.0
            Ca_Hard = -1
            Tot_Alk = -1
            TDS = -1
            ICA = 0

            ' FileGet reads record number SelectedRowIndex into Record, so file number 3 must
            ' already be open for record access before this runs.
            FileGet(3, Record, PoolSettings.SelectedRowIndex)

            ' Only records whose IsValid is False reach the grid; the customer and pool numbers
            ' are then taken from the Sample text.
            If (Record.IsValid = False) Then

                ats = Utilities.ExtractCustomerNumber(Record.Sample)
                age = Utilities.ExtractPoolNumber(Record.Sample)

                ' The pool number is compared with the profile chosen by SecondNumericUpDown2, the
                ' same profile named in the label above.
                If ((ats = PoolSettings.ActiveCustomer.CustomerId) And (age = PoolSettings.CustomerProfiles(Convert.ToInt32(App.Forms.MainForm.SecondNumericUpDown2.Value)).Number)) Then
                    DGV1.Rows.Add()
                    nent += 1

                    ' nent is the 1-based number shown in the row header; nent - 1 is the index of
                    ' the row just added, since rows are only appended.
                    DGV1.Rows(nent - 1).HeaderCell.Value = CStr(nent)
                    DGV1(0, nent - 1).Value = Record.TestedOn.ToShortDateString
                    DGV1(1, nent - 1).Value = Record.TestedOn.ToShortTimeString
                    ' Column 14 keeps the DateTime value itself, while columns 0 and 1 hold only
                    ' its short date and time text.
                    DGV1(14, nent - 1).Value = Record.TestedOn

                    ' Each reading counts as missing when it is empty or equal to
                    ' PoolSettings.CompanyName; its cell then stays blank. The tooltip is set only
                    ' when the reading's own timestamp is later than the cutoff date in the code,
                    ' so unset dates show none.
                    If (Record.Values.Free_Cl <> PoolSettings.CompanyName) And (Record.Values.Free_Cl <> "") Then
                        DGV1(2, nent - 1).Value = Utilities.ReplaceConfiguredSeparator(Record.Values.Free_Cl)
                        If Record.Values.Free_Cl_DateT > #1/1/1980# Then
                            DGV1(2, nent - 1).ToolTipText = Record.Values.Free_Cl_DateT.ToShortDateString & "  " & Record.Values.Free_Cl_DateT.ToShortTimeString
                        End If
                    End If

                    If (Record.Values.Tot_Cl <> PoolSettings.CompanyName) And (Record.Values.Tot_Cl <> "") Then
                        DGV1(3, nent - 1).Value = Utilities.ReplaceConfiguredSeparator(Record.Values.Tot_Cl)
                        If Record.Values.Tot_Cl_DateT > #1/1/1980# Then
                            DGV1(3, nent - 1).ToolTipText = Record.Values.Tot_Cl_DateT.ToShortDateString & "  " & Record.Values.Tot_Cl_DateT.ToShortTimeString
                        End If
                    End If

                    ' Column 4 gets total minus free, to two decimals, only when both readings
                    ' exist. For example, 2.5 and 1.8 give "0.70". A negative difference leaves
                    ' the cell blank, and a value that will not parse is swallowed by the empty
                    ' Catch.
                    If (Record.Values.Free_Cl <> PoolSettings.CompanyName) And (Record.Values.Free_Cl <> "") And (Record.Values.Tot_Cl <> PoolSettings.CompanyName) And (Record.Values.Tot_Cl <> "") Then
                        Try
                            TotClFree_Cl_Dose = CSng(Utilities.ReplaceConfiguredSeparator(Record.Values.Tot_Cl)) - CSng(Utilities.ReplaceConfiguredSeparator(Record.Values.Free_Cl))
                            If (TotClFree_Cl_Dose >= 0) Then
                                Dose_Change = Format(TotClFree_Cl_Dose, "0.00")
                                DGV1(4, nent - 1).Value = Dose_Change
                            End If
                        Catch ex As Exception
                        End Try
                    End If

                    If (Record.Values.Bromine <> PoolSettings.CompanyName) And (Record.Values.Bromine <> "") Then
                        DGV1(5, nent - 1).Value = Utilities.ReplaceConfiguredSeparator(Record.Values.Bromine)
                        If Record.Values.Bromine_DateT > #1/1/1980# Then
                            DGV1(5, nent - 1).ToolTipText = Record.Values.Bromine_DateT.ToShortDateString & "  " & Record.Values.Bromine_DateT.ToShortTimeString
                        End If
                    End If

                    If (Record.Values.pH <> PoolSettings.CompanyName) And (Record.Values.pH <> "") Then
                        ' pH stays -1 when the reading is missing, just as Tot_Alk, Ca_Hard and
                        ' TDS keep -1; these sentinels go unchanged into CalculateSaturationIndex
                        ' below.
                        pH = CSng(Utilities.ReplaceConfiguredSeparator(Record.Values.pH))
                        DGV1(6, nent - 1).Value = Utilities.ReplaceConfiguredSeparator(Record.Values.pH)
                        If Record.Values.pH_DateT > #1/1/1980# Then
                            DGV1(6, nent - 1).ToolTipText = Record.Values.pH_DateT.ToShortDateString & "  " & Record.Values.pH_DateT.ToShortTimeString
                        End If
                    End If

                    If (Record.Values.Tot_Alk <> PoolSettings.CompanyName) And (Record.Values.Tot_Alk <> "") Then
                        Tot_Alk = CInt(Record.Values.Tot_Alk)
                        DGV1(7, nent - 1).Value = Utilities.ReplaceConfiguredSeparator(Record.Values.Tot_Alk)
                        If Record.Values.Tot_Alk_DateT > #1/1/1980# Then
                            DGV1(7, nent - 1).ToolTipText = Record.Values.Tot_Alk_DateT.ToShortDateString & "  " & Record.Values.Tot_Alk_DateT.ToShortTimeString
                        End If
                    End If

                    If (Record.Values.Ca_Hard <> PoolSettings.CompanyName) And (Record.Values.Ca_Hard <> "") Then
                        Ca_Hard = CInt(Record.Values.Ca_Hard)
                        DGV1(8, nent - 1).Value = Utilities.ReplaceConfiguredSeparator(Record.Values.Ca_Hard)
                        If Record.Values.Ca_Hard_DateT > #1/1/1980# Then
                            DGV1(8, nent - 1).ToolTipText = Record.Values.Ca_Hard_DateT.ToShortDateString & "  " & Record.Values.Ca_Hard_DateT.ToShortTimeString
                        End If
                    End If

                    ' ICA stays 0 when absent unless the TA-correction option (ShowTotals) is set, which passes -1 instead.
                    ' Absent TDS stays -1 unless the TDS-unknown option (ShowNotes) substitutes 1000.
                    If (Record.Values.ICA <> PoolSettings.CompanyName) And (Record.Values.ICA <> "") Then
                        ICA = CInt(Record.Values.ICA)
                        DGV1(9, nent - 1).Value = Utilities.ReplaceConfiguredSeparator(Record.Values.ICA)
                        If Record.Values.ICA_DateT > #1/1/1980# Then
                            DGV1(9, nent - 1).ToolTipText = Record.Values.ICA_DateT.ToShortDateString & "  " & Record.Values.ICA_DateT.ToShortTimeString
                        End If
                    ElseIf (PoolSettings.CurrentOptions.ShowTotals = True) Then
                        ICA = -1
                    End If

                    If (Record.Values.TDS <> PoolSettings.CompanyName) And (Record.Values.TDS <> "") Then
                        TDS = CInt(Record.Values.TDS)
                        DGV1(10, nent - 1).Value = Utilities.ReplaceConfiguredSeparator(Record.Values.TDS)
                    ElseIf (PoolSettings.CurrentOptions.ShowNotes = True) Then
                        TDS = 1000
                    End If

                    Temp = ""
                    ' Temp_C is parsed into pTemp, which stays in the stored unit for the index
                    ' calculation. When Temperature_Main is 1 the cell shows the
                    ' CelsiusToFahrenheit result with no decimals; otherwise it shows one decimal,
                    ' so "27.46" becomes "27.5". A value that will not parse blanks the cell and
                    ' leaves pTemp at -1.
                    If (PoolSettings.SecondaryProfile.MainParameters.Temperature_Main = 1) Then
                        Try
                            Temp = Utilities.ReplaceConfiguredSeparator(Record.Values.Temp_C)
                            pTemp = CSng(Temp)
                            Temp = Format(Utilities.CelsiusToFahrenheit(CSng(Temp)), "0")
                        Catch
                            Temp = ""
                        End Try
                    Else
                        Try
                            Temp = Utilities.ReplaceConfiguredSeparator(Record.Values.Temp_C)
                            pTemp = CSng(Temp)
                            Temp = Format(CSng(Temp), "0.0")
                        Catch
                            Temp = ""
                        End Try
                    End If
                    DGV1(11, nent - 1).Value = Temp

                    ' The TA-correction checkbox is read fresh for every record, so its state when
                    ' loading decides every row.
                    Dim doTACorr As Boolean
                    If chkTAcorrection.Checked = True Then
                        doTACorr = True
                    Else
                        doTACorr = False
                    End If

                    Dim SI As Single = Utilities.CalculateSaturationIndex(doTACorr, pH, pTemp, Ca_Hard, Tot_Alk, ICA, TDS)

                    ' A result of -1000 is treated as "no index" and leaves column 12 blank.
                    If (SI <> -1000) Then
                        DGV1(12, nent - 1).Value = Format(SI, "0.00")
                    End If

                    If (Record.Values.Acid_Demand <> PoolSettings.CompanyName) And (Record.Values.Acid_Demand <> "") Then
                        DGV1(13, nent - 1).Value = Utilities.ReplaceConfiguredSeparator(Record.Values.Acid_Demand)
                    End If

                    ' ExposureHours grows by one slot per shown row and stores that row's record
                    ' number. If records 3 and 7 match, ReadCount ends at 1 and ExposureHours
                    ' holds 3 and 7.
                    PoolSettings.ReadCount = PoolSettings.ReadCount + 1
                    ReDim Preserve PoolSettings.ExposureHours(0 To PoolSettings.ReadCount)
                    PoolSettings.ExposureHours(PoolSettings.ReadCount) = PoolSettings.SelectedRowIndex

                End If
            End If
        Next


        ' Sorting happens only after every row is added; the stored record numbers in
        ' ExposureHours stay in file order, not grid order.
        ApplySortOrder()
        Cursor = Cursors.Default

    End Sub
    Private Sub RecalculateGridResults()

        Dim pTemp As Single
        Dim Tot_Alk, Ca_Hard As Integer
        Dim pH As Single
        Dim ICA As Integer
        Dim TDS As Integer
        Dim doTACorr As Boolean

        ' Works only from the text now in the grid, with no file access. Each row starts from the
        ' same sentinels as LoadPoolRecords (pH -1, ICA 0, others -1), and a blank cell keeps its
        ' sentinel.
        For i As Integer = 0 To DGV1.RowCount - 1

            pH = -1.0
            pTemp = -1.0
            Ca_Hard = -1
            Tot_Alk = -1
            TDS = -1
            ICA = 0

            If (DGV1(6, i).Value <> "") Then pH = CSng(DGV1(6, i).Value)
            If (DGV1(7, i).Value <> "") Then Tot_Alk = CInt(DGV1(7, i).Value)
            If (DGV1(8, i).Value <> "") Then Ca_Hard = CInt(DGV1(8, i).Value)
            ' An empty ICA cell gives -1 only when ShowTotals is set. An empty TDS cell gives 1000
            ' only when chkTDSunknown is ticked, a checkbox rather than the option LoadPoolRecords
            ' reads.
            If (DGV1(9, i).Value <> "") Then ICA = CInt(DGV1(9, i).Value) Else If (PoolSettings.CurrentOptions.ShowTotals = True) Then ICA = -1
            If (DGV1(10, i).Value <> "") Then TDS = CInt(DGV1(10, i).Value) Else If (chkTDSunknown.Checked = True) Then TDS = 1000

            ' The temperature cell holds Fahrenheit when Temperature_Main is 1, so it is converted
            ' back. Because that cell was rounded to a whole number, the temperature can differ a
            ' little from the one LoadPoolRecords used. Any setting other than 1 or 2 leaves pTemp
            ' at -1.
            If (PoolSettings.SecondaryProfile.MainParameters.Temperature_Main = 1) Then
                If (DGV1(11, i).Value <> "") Then pTemp = Utilities.FahrenheitToCelsius(CSng(DGV1(11, i).Value))
            ElseIf (PoolSettings.SecondaryProfile.MainParameters.Temperature_Main = 2) Then
                If (DGV1(11, i).Value <> "") Then pTemp = CSng(DGV1(11, i).Value)
            End If

            If chkTAcorrection.Checked = True Then
                doTACorr = True
            Else
                doTACorr = False
            End If

            Dim SI As Single = Utilities.CalculateSaturationIndex(doTACorr, pH, pTemp, Ca_Hard, Tot_Alk, ICA, TDS)

            ' Unlike LoadPoolRecords, a -1000 result blanks the cell, so a value from an earlier
            ' pass is not left behind.
            If SI <> -1000 Then
                DGV1(12, i).Value = Format(SI, "0.00")
            Else
                DGV1(12, i).Value = ""
            End If


        Next i


    End Sub

    Public Sub ApplySortOrder()

        ' ShowPageNumbers True picks descending order, False picks ascending. If the matching
        ' radio button is not yet checked, this only checks it and sorts nothing here; DGV1.Sort
        ' with a DateRowComparer runs here only when it is already checked.
        If (PoolSettings.CurrentOptions.ShowPageNumbers = True) Then
            If radSortDescendant.Checked = False Then
                radSortDescendant.Checked = True
            Else
                DGV1.Sort(New DateRowComparer(SortOrder.Descending))
            End If
        ElseIf (PoolSettings.CurrentOptions.ShowPageNumbers = False) Then
            If radSortAscendant.Checked = False Then
                radSortAscendant.Checked = True
            Else
                DGV1.Sort(New DateRowComparer(SortOrder.Ascending))
            End If
        End If

    End Sub

    Public Sub PopulateBrandCheckLists()

        ChkListpHMin.Items.Clear()
        ChkListpHPlus.Items.Clear()
        ChkListTAMin.Items.Clear()
        ChkListTAPlus.Items.Clear()
        ChkListCaHPlus.Items.Clear()
        ChkListICAplus.Items.Clear()

        ' _brandCount adds up all six counters; for counts 2, 3, 1, 0, 1 and 1 it is 8, and
        ' _availableFlags gets indexes 0 to 8.
        _brandCount = (PoolSettings.CurrentCounters.PhReducerCount + PoolSettings.CurrentCounters.PhIncreaserCount + PoolSettings.CurrentCounters.AlkalinityReducerCount + PoolSettings.CurrentCounters.AlkalinityIncreaserCount + PoolSettings.CurrentCounters.CalciumIncreaserCount + PoolSettings.CurrentCounters.CyanuricIncreaserCount)
        ReDim _availableFlags(0 To _brandCount)

        ' Each list gets one item per catalog entry, in catalog order from index 1, ticked when
        ' that entry's IsAvailable is set.
        For i As Integer = 1 To PoolSettings.CurrentCounters.PhReducerCount
            ChkListpHMin.Items.Add(PoolSettings.CatalogStore.PhReducers(i).BrandName, PoolSettings.CatalogStore.PhReducers(i).IsAvailable)
        Next
        For i As Integer = 1 To PoolSettings.CurrentCounters.PhIncreaserCount
            ChkListpHPlus.Items.Add(PoolSettings.CatalogStore.PhIncreasers(i).BrandName, PoolSettings.CatalogStore.PhIncreasers(i).IsAvailable)
        Next
        For i As Integer = 1 To PoolSettings.CurrentCounters.AlkalinityReducerCount
            ChkListTAMin.Items.Add(PoolSettings.CatalogStore.AlkalinityReducers(i).BrandName, PoolSettings.CatalogStore.AlkalinityReducers(i).IsAvailable)
        Next
        For i As Integer = 1 To PoolSettings.CurrentCounters.AlkalinityIncreaserCount
            ChkListTAPlus.Items.Add(PoolSettings.CatalogStore.AlkalinityIncreasers(i).BrandName, PoolSettings.CatalogStore.AlkalinityIncreasers(i).IsAvailable)
        Next
        For i As Integer = 1 To PoolSettings.CurrentCounters.CalciumIncreaserCount
            ChkListCaHPlus.Items.Add(PoolSettings.CatalogStore.CalciumIncreasers(i).BrandName, PoolSettings.CatalogStore.CalciumIncreasers(i).IsAvailable)
        Next
        For i As Integer = 1 To PoolSettings.CurrentCounters.CyanuricIncreaserCount
            ChkListICAplus.Items.Add(PoolSettings.CatalogStore.CyanuricIncreasers(i).BrandName, PoolSettings.CatalogStore.CyanuricIncreasers(i).IsAvailable)
        Next

        ReDim _availableFlags(0 To _brandCount)

        ' The save button starts disabled because the ticks now match the catalog.
        btnSaveAvailableProducts.Enabled = False

    End Sub

End Class
