' Rebuilds the dosage product catalogue in PoolSettings.CatalogStore from six groups of editor
' rows, one per category, and rewrites it to the random-access file number 5, with per-category
' counts on file number 1. SaveDosageData snapshots the availability flags and empties the
' catalogue arrays. It then turns each valid, visible row into a record from the text boxes, the
' ChemicalProducts lookup, the FlowCurveSettings factors and, for rows that had a stored record,
' the weight read back with FileGet. If currentPage is above zero, a No answer puts the old
' catalogue back and stops. Otherwise the file is recreated, the records are appended in category
' order and the counts are rewritten to match.
Partial Public Class MainForm2
    Inherits Form

#Region "Chem Section Subs"

    'Save changes made to the Chem Sections
    Public Sub SaveDosageData()
        Dim ChemMetric As Decimal
        Dim ChemEnglish As Decimal
        ' Receives each weight box value parsed with CDec after ReplaceConfiguredSeparator. It is
        ' rounded to six decimal places before it goes into a record.
        Dim ChemWeight As Decimal
        ' Weight of the stored record for the row being processed, as read from file 5. It is
        ' compared with the entered text to tell whether the user changed the weight.
        Dim StoredWeight As Decimal
        ' Concentration box text with the percent sign removed, with its integer value in nPcent.
        ' All six category loops share both variables and overwrite them for each row.
        Dim sPcent As String = ""
        Dim nPcent As Integer
        ' Full path of the catalogue store, built from the start-up folder and ResourceName09 just
        ' before the file is reopened near the end.
        Dim DatastorePath As String

        ' One flag array per category, indexed 1 to the old count, with slot 0 unused. They carry
        ' IsAvailable across the rebuild, because the row loops never set IsAvailable on the
        ' rebuilt records.
        Dim PhReducersAvailable(), PhIncreasersAvailable(), AlkalinityReducersAvailable(), AlkalinityIncreasersAvailable(), CalciumIncreasersAvailable(), CyanuricIncreasersAvailable() As Boolean
        ' Scratch catalogue that only receives stored records read with FileGet. It lets each
        ' row's stored weight and unit be compared with what is on screen, without touching
        ' CatalogStore.
        Dim sChems As PoolSettings.ProductCatalog
        ' The catalogue as it stood, given back if the user stops at the incomplete-row question.
        ' The rebuild below gives CatalogStore new arrays, so these keep the old ones.
        Dim storedCatalog As PoolSettings.ProductCatalog = PoolSettings.CatalogStore

        ChemMetric = 0
        ChemEnglish = 0
        ChemWeight = 0

        ' Cleared before the rows are processed. The confirmation after the six loops is shown
        ' only when currentPage is above 0 at that point.
        currentPage = 0

        ' isRunning picks the weight unit for the whole save: True means gram_1, False means
        ' ounce_2. The same flag later decides the unit given to new weights and whether entered
        ' weights are divided or multiplied by CurrentAlkalinity.Target before they are compared
        ' with stored ones.
        If isRunning = True Then
            PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.gram_1
        Else
            PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.ounce_2
        End If
        ' Record 1 of file number 6 holds the options, so the unit choice is on disk before the
        ' row pass and before any confirmation is asked.
        FilePut(6, PoolSettings.CurrentOptions, 1)

        'Store existing availability state of chems
        ReDim PhReducersAvailable(PoolSettings.CurrentCounters.PhReducerCount)
        ' Reads flags 1 to the old PhReducerCount, so CatalogStore.PhReducers must hold at least
        ' that many entries on entry. A shorter array throws here, and nothing in this method
        ' catches it.
        For i As Integer = 1 To PoolSettings.CurrentCounters.PhReducerCount
            ' Slot i holds the flag of stored record i, the same numbering the row pass uses as c
            ' + 1.
            PhReducersAvailable(i) = PoolSettings.CatalogStore.PhReducers(i).IsAvailable
        Next
        ReDim PhIncreasersAvailable(PoolSettings.CurrentCounters.PhIncreaserCount)
        For i As Integer = 1 To PoolSettings.CurrentCounters.PhIncreaserCount
            PhIncreasersAvailable(i) = PoolSettings.CatalogStore.PhIncreasers(i).IsAvailable
        Next
        ReDim AlkalinityReducersAvailable(PoolSettings.CurrentCounters.AlkalinityReducerCount)
        For i As Integer = 1 To PoolSettings.CurrentCounters.AlkalinityReducerCount
            AlkalinityReducersAvailable(i) = PoolSettings.CatalogStore.AlkalinityReducers(i).IsAvailable
        Next
        ReDim AlkalinityIncreasersAvailable(PoolSettings.CurrentCounters.AlkalinityIncreaserCount)
        For i As Integer = 1 To PoolSettings.CurrentCounters.AlkalinityIncreaserCount
            AlkalinityIncreasersAvailable(i) = PoolSettings.CatalogStore.AlkalinityIncreasers(i).IsAvailable
        Next
        ReDim CalciumIncreasersAvailable(PoolSettings.CurrentCounters.CalciumIncreaserCount)
        For i As Integer = 1 To PoolSettings.CurrentCounters.CalciumIncreaserCount
            CalciumIncreasersAvailable(i) = PoolSettings.CatalogStore.CalciumIncreasers(i).IsAvailable
        Next
        ReDim CyanuricIncreasersAvailable(PoolSettings.CurrentCounters.CyanuricIncreaserCount)
        ' All six captures run before the arrays are reset below. In the other order, the reads
        ' past slot 0 would fail on the one-slot arrays.
        For i As Integer = 1 To PoolSettings.CurrentCounters.CyanuricIncreaserCount
            CyanuricIncreasersAvailable(i) = PoolSettings.CatalogStore.CyanuricIncreasers(i).IsAvailable
        Next

        'Reset chem arrays (to ensure garbage chems are not kept in data file)
        ReDim PoolSettings.CatalogStore.PhReducers(0)
        ' Each category array is cut to a single slot 0. The row loops grow it one slot at a time
        ' with ReDim Preserve, so every record past slot 0 starts with default field values and
        ' only the fields set in the loops are filled.
        ReDim PoolSettings.CatalogStore.PhIncreasers(0)
        ReDim PoolSettings.CatalogStore.AlkalinityReducers(0)
        ReDim PoolSettings.CatalogStore.AlkalinityIncreasers(0)
        ReDim PoolSettings.CatalogStore.CalciumIncreasers(0)
        ReDim PoolSettings.CatalogStore.CyanuricIncreasers(0)
        StoredWeight = 0
        ' A fresh catalogue whose arrays are sized to the old counts on the next lines, so index c
        ' + 1 is valid for every row that has a stored record.
        sChems = New PoolSettings.ProductCatalog

        ' With PhReducerCount 4 this array has slots 0 to 4, and row c = 3 reads into slot 4.
        sChems.PhReducers = New PoolSettings.ProductCatalog.pHminusStruct(PoolSettings.CurrentCounters.PhReducerCount) {}
        sChems.PhIncreasers = New PoolSettings.ProductCatalog.pHplusStruct(PoolSettings.CurrentCounters.PhIncreaserCount) {}
        sChems.AlkalinityReducers = New PoolSettings.ProductCatalog.TAminusStruct(PoolSettings.CurrentCounters.AlkalinityReducerCount) {}
        sChems.AlkalinityIncreasers = New PoolSettings.ProductCatalog.TAplusStruct(PoolSettings.CurrentCounters.AlkalinityIncreaserCount) {}
        sChems.CalciumIncreasers = New PoolSettings.ProductCatalog.CHplusStruct(PoolSettings.CurrentCounters.CalciumIncreaserCount) {}
        ' These arrays are only filled where a row reaches FileGet. Slots for rows that are
        ' dropped, or whose weight box is hidden, keep default values.
        sChems.CyanuricIncreasers = New PoolSettings.ProductCatalog.ICAplusStruct(PoolSettings.CurrentCounters.CyanuricIncreaserCount) {}

        'reset counters
        Dim ChemsUsed(6) As Integer

        'iterate through all chem control groups
        For c As Integer = 0 To rowLimits(1)
            'iterate through controls until group is complete
            If ValidateRow(c, 1) And BrandBoxes1(c).Visible Then
                'increment count of each chem used
                ChemsUsed(1) += 1

                'increase size of Chems array
                ReDim Preserve PoolSettings.CatalogStore.PhReducers(ChemsUsed(1))
                ' The flag of old record c + 1 moves down to the new position, so the restore
                ' below gives each kept product its own flag. The new position is never above
                ' c + 1, so no flag is overwritten before it is read. Rows added on this screen
                ' have no stored record and start unavailable.
                If ChemsUsed(1) <= PoolSettings.CurrentCounters.PhReducerCount Then PhReducersAvailable(ChemsUsed(1)) = c < PoolSettings.CurrentCounters.PhReducerCount AndAlso PhReducersAvailable(c + 1)

                'fill record identity content
                PoolSettings.CatalogStore.PhReducers(ChemsUsed(1)).BrandName = BrandBoxes1(c).Text
                ' Only rows where ValidateRow(c, 1) is set and BrandBoxes1(c) is visible reach
                ' here. Hidden rows are dropped, so the record's new position ChemsUsed(1) can be
                ' lower than its old position c + 1. The old position is still the one used to
                ' read the stored weight.
                PoolSettings.CatalogStore.PhReducers(ChemsUsed(1)).Description = DescriptionBoxes1(c).Text
                ' ChemName is the key for the ChemicalProducts lookup and for the density choice,
                ' so it is taken straight from the product box text with no trimming.
                PoolSettings.CatalogStore.PhReducers(ChemsUsed(1)).ChemName = ProductBoxes1(c).Text
                ' The lookup needs both Code and Purpose to match, so this tag must be the same
                ' string ChemicalProducts uses for pH reducers. Each category sets its own tag.
                PoolSettings.CatalogStore.PhReducers(ChemsUsed(1)).Purpose = "pHm"

                ' And evaluates both sides. When the box is disabled or shows the X050 text,
                ' ConcentrPcent keeps its default 0, and the ratio is then copied from the
                ' catalogue unscaled.
                If ConcentrationBoxes1(c).Enabled And ConcentrationBoxes1(c).Text <> Utilities.GetLocalizedString("X050") Then 'if the concentration is specified then process it
                    'remove the % suffix
                    sPcent = ConcentrationBoxes1(c).Text.Replace("%", "")

                    'convert the value to integer
                    nPcent = CInt(sPcent)

                    ' nPcent came from CInt, which rounds a fractional value to an integer (12.5
                    ' gives 12 under banker's rounding) and throws on text that is not a number.
                    ' Nothing in this method catches that exception.
                    PoolSettings.CatalogStore.PhReducers(ChemsUsed(1)).ConcentrPcent = nPcent
                End If

                ' Looks up the product by short name and purpose among ChemicalProducts 1 to
                ' LastProductIndex. If nothing matches, AddChemNames, the image name, IsSolid
                ' and EquivRatio keep their defaults, so Dosage and MaxDosage below come out 0.
                For j As Integer = 1 To PoolSettings.LastProductIndex
                    ' The first product whose Code and Purpose both equal the record's wins. The
                    ' search runs from 1, so slot 0 of ChemicalProducts is never checked.
                    If PoolSettings.CatalogStore.PhReducers(ChemsUsed(1)).ChemName = PoolSettings.ChemicalProducts(j).Code And _
                    PoolSettings.CatalogStore.PhReducers(ChemsUsed(1)).Purpose = PoolSettings.ChemicalProducts(j).Purpose Then
                        ' Sku, ImageIndex and IsSolid come only from the matched product, never
                        ' from the row's controls.
                        PoolSettings.CatalogStore.PhReducers(ChemsUsed(1)).AddChemNames = PoolSettings.ChemicalProducts(j).Sku
                        PoolSettings.CatalogStore.PhReducers(ChemsUsed(1)).ChemFormImaqe = PoolSettings.ChemicalProducts(j).ImageIndex
                        PoolSettings.CatalogStore.PhReducers(ChemsUsed(1)).IsSolid = PoolSettings.ChemicalProducts(j).IsSolid

                        ' A positive concentration both picks a density and scales the ratio. A
                        ' zero percent takes the else branch and copies the ratio as it is.
                        If PoolSettings.CatalogStore.PhReducers(ChemsUsed(1)).ConcentrPcent > 0 Then
                            ' Density is set only for three product names, each compared with a
                            ' localized string, and each table is read at the record's
                            ' whole-number percent. Any other name leaves Density at its default
                            ' 0.
                            If PoolSettings.CatalogStore.PhReducers(ChemsUsed(1)).ChemName = Utilities.GetLocalizedString("T0036") Then
                                PoolSettings.CatalogStore.PhReducers(ChemsUsed(1)).Density = PoolSettings.ChlorineDoseTable(PoolSettings.CatalogStore.PhReducers(ChemsUsed(1)).ConcentrPcent)
                            ElseIf PoolSettings.CatalogStore.PhReducers(ChemsUsed(1)).ChemName = Utilities.GetLocalizedString("T0038") Then
                                PoolSettings.CatalogStore.PhReducers(ChemsUsed(1)).Density = PoolSettings.PhDoseTable(PoolSettings.CatalogStore.PhReducers(ChemsUsed(1)).ConcentrPcent)
                            ElseIf PoolSettings.CatalogStore.PhReducers(ChemsUsed(1)).ChemName = Utilities.GetLocalizedString("T0028") Then
                                PoolSettings.CatalogStore.PhReducers(ChemsUsed(1)).Density = PoolSettings.AlkalinityDoseTable(PoolSettings.CatalogStore.PhReducers(ChemsUsed(1)).ConcentrPcent)
                            End If

                            ' The ratio is scaled by 100 over the percent and narrowed to Single.
                            ' Example: a catalogue ratio of 1.2 at 40 percent gives 1.2 × 2.5 =
                            ' 3.0, while at 100 percent it stays 1.2.
                            PoolSettings.CatalogStore.PhReducers(ChemsUsed(1)).EquivRatio = CSng(PoolSettings.ChemicalProducts(j).EquivRatio * (100 / PoolSettings.CatalogStore.PhReducers(ChemsUsed(1)).ConcentrPcent))
                            ' Either Exit For ends the search at the first match, whichever
                            ' concentration branch ran.
                            Exit For 'break
                        Else
                            ' Without a concentration, the product's own ratio is used, so Dosage
                            ' below is simply the factor times that ratio.
                            PoolSettings.CatalogStore.PhReducers(ChemsUsed(1)).EquivRatio = PoolSettings.ChemicalProducts(j).EquivRatio
                        End If
                        Exit For 'break
                    End If
                Next

                ' Dosage is the category's FlowCurveSettings value times the ratio. Example: PhReducerFactor
                ' of 2 with ratio 15 gives 30. MaxDosage uses PhReducerMaxFactor the same way.
                PoolSettings.CatalogStore.PhReducers(ChemsUsed(1)).Dosage = PoolSettings.FlowCurveSettings.PhReducerFactor * PoolSettings.CatalogStore.PhReducers(ChemsUsed(1)).EquivRatio
                PoolSettings.CatalogStore.PhReducers(ChemsUsed(1)).MaxDosage = PoolSettings.FlowCurveSettings.PhReducerMaxFactor * PoolSettings.CatalogStore.PhReducers(ChemsUsed(1)).EquivRatio

                'for new record/chem, add unit shape to chem array
                For k As Integer = 1 To PoolSettings.LastReadingLabelIndex
                    ' The unit names come from DoseUnitNames, depending on where the matching label
                    ' sits in ReadingLabels. Up to MonthIndex uses row 2, up to YearIndex uses row
                    ' 1, and up to DayIndex uses row k - (DayIndex - YearIndex). The first test
                    ' that passes wins, so this relies on MonthIndex <= YearIndex <= DayIndex.
                    If ReadingBoxes1(c).Text = PoolSettings.ReadingLabels(k) Then
                        If k <= PoolSettings.MonthIndex Then
                            PoolSettings.CatalogStore.PhReducers(ChemsUsed(1)).UnitSingle = PoolSettings.DoseUnitNames(2, 0)
                            PoolSettings.CatalogStore.PhReducers(ChemsUsed(1)).UnitPlural = PoolSettings.DoseUnitNames(2, 1)
                        ElseIf k <= PoolSettings.YearIndex Then
                            PoolSettings.CatalogStore.PhReducers(ChemsUsed(1)).UnitSingle = PoolSettings.DoseUnitNames(1, 0)
                            PoolSettings.CatalogStore.PhReducers(ChemsUsed(1)).UnitPlural = PoolSettings.DoseUnitNames(1, 1)
                        ElseIf k <= PoolSettings.DayIndex Then
                            ' Example: YearIndex 4 and DayIndex 7 send k = 6 to DoseUnitNames row 3.
                            PoolSettings.CatalogStore.PhReducers(ChemsUsed(1)).UnitSingle = PoolSettings.DoseUnitNames(k - (PoolSettings.DayIndex - PoolSettings.YearIndex), 0)
                            PoolSettings.CatalogStore.PhReducers(ChemsUsed(1)).UnitPlural = PoolSettings.DoseUnitNames(k - (PoolSettings.DayIndex - PoolSettings.YearIndex), 1)
                        End If
                        ' UnitShape is set to the matched label even when k is past DayIndex, and
                        ' in that case UnitSingle and UnitPlural keep their defaults. When no
                        ' label matches, all three keep their defaults.
                        PoolSettings.CatalogStore.PhReducers(ChemsUsed(1)).UnitShape = ReadingBoxes1(c).Text
                        ' Stops at the first matching label, so a repeated label further on in
                        ' ReadingLabels is never reached.
                        Exit For 'break when found
                    End If
                Next

                ' When the weight box is hidden, the record gets weight 0 and unit 0. When it is
                ' visible, its text is parsed with CDec after ReplaceConfiguredSeparator, which
                ' throws on empty or non-numeric text.
                If WeightBoxes1(c).Visible = True Then
                    ' Row c had stored record c + 1 only when c is below the old count. Rows past
                    ' that are new and take the entered weight in the current unit. Example: with
                    ' 3 stored reducers, rows 0 to 2 read the file and row 3 does not.
                    If c <= PoolSettings.CurrentCounters.PhReducerCount - 1 Then 'handle transition from metric to U.S. on existing file
                        ' pH reducers are the first block in file 5, so record number c + 1 is
                        ' used directly, while later categories add the counts of the blocks
                        ' before them. File number 5 has to be open on the old store at this
                        ' point.
                        FileGet(5, sChems.PhReducers(c + 1), c + 1)

                        'store into chem array
                        StoredWeight = sChems.PhReducers(c + 1).Weight

                        ' Both units are gram here. The entry counts as changed if it differs from
                        ' the stored weight rounded to six places. Example: a stored 12.3456789
                        ' rounds to 12.345679, so entering 12.345679 keeps the stored value and
                        ' 12.35 replaces it. Either way the unit stays gram_1.
                        If isRunning = True And sChems.PhReducers(c + 1).Weight_Metric_US = PoolSettings.WeightUnit.gram_1 Then
                            If CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes1(c).Text)) <> Math.Round(StoredWeight, 6) Then 'user changed weight, use entered value
                                ChemWeight = CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes1(c).Text))
                                ' Entered weights are rounded to six places as well, so both
                                ' branches store the same precision.
                                PoolSettings.CatalogStore.PhReducers(ChemsUsed(1)).Weight = Math.Round(ChemWeight, 6)
                                PoolSettings.CatalogStore.PhReducers(ChemsUsed(1)).Weight_Metric_US = PoolSettings.WeightUnit.gram_1
                            Else 'default to value in it's stored format
                                PoolSettings.CatalogStore.PhReducers(ChemsUsed(1)).Weight = Math.Round(StoredWeight, 6)
                                PoolSettings.CatalogStore.PhReducers(ChemsUsed(1)).Weight_Metric_US = PoolSettings.WeightUnit.gram_1
                            End If
                        ElseIf isRunning = True And sChems.PhReducers(c + 1).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2 Then
                            ' Stored in ounce_2 while saving in gram_1: the entry is divided by
                            ' CurrentAlkalinity.Target and compared with the stored weight at two
                            ' places. Example: entry 30 with Target 10 gives 3.00, which matches a
                            ' stored 3.0, so 3.0 is kept in ounce_2. Entry 31 gives 3.10, so 31 is
                            ' saved in gram_1. A Target of 0 makes the Double quotient infinite or
                            ' NaN, which never matches.
                            If Math.Round(Convert.ToDouble(CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes1(c).Text))) / PoolSettings.CurrentAlkalinity.Target, 2) <> Convert.ToDouble(Math.Round(StoredWeight, 2)) Then 'user changed weight, use entered value
                                ChemWeight = CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes1(c).Text))
                                PoolSettings.CatalogStore.PhReducers(ChemsUsed(1)).Weight = Math.Round(ChemWeight, 6)
                                ' A changed entry is saved as typed and marked gram_1, with no
                                ' conversion applied to the number.
                                PoolSettings.CatalogStore.PhReducers(ChemsUsed(1)).Weight_Metric_US = PoolSettings.WeightUnit.gram_1
                            Else 'user did not change weight, use retrieved value
                                PoolSettings.CatalogStore.PhReducers(ChemsUsed(1)).Weight = Math.Round(StoredWeight, 6)
                                ' An unchanged entry keeps the stored number and its ounce_2 mark,
                                ' so the stored value is not rewritten in the other unit.
                                PoolSettings.CatalogStore.PhReducers(ChemsUsed(1)).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2
                            End If
                        ElseIf isRunning = False And sChems.PhReducers(c + 1).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2 Then
                            ' Ounces on both sides: the same six-place test as in the gram case,
                            ' and both outcomes are marked ounce_2.
                            If CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes1(c).Text)) <> Math.Round(StoredWeight, 6) Then
                                ChemWeight = CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes1(c).Text))
                                PoolSettings.CatalogStore.PhReducers(ChemsUsed(1)).Weight = Math.Round(ChemWeight, 6)
                                PoolSettings.CatalogStore.PhReducers(ChemsUsed(1)).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2
                            Else
                                PoolSettings.CatalogStore.PhReducers(ChemsUsed(1)).Weight = Math.Round(StoredWeight, 6)
                                PoolSettings.CatalogStore.PhReducers(ChemsUsed(1)).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2
                            End If
                        ElseIf isRunning = False And sChems.PhReducers(c + 1).Weight_Metric_US = PoolSettings.WeightUnit.gram_1 Then
                            ' Stored in gram_1 while saving in ounce_2: the entry is multiplied by
                            ' CurrentAlkalinity.Target and compared at two places. Example: entry
                            ' 2 with Target 10 gives 20.00, so a stored 20 is kept in gram_1,
                            ' while any other stored value makes the typed 2 be saved as ounce_2.
                            If Math.Round(Convert.ToDouble(CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes1(c).Text))) * PoolSettings.CurrentAlkalinity.Target, 2) <> Convert.ToDouble(Math.Round(StoredWeight, 2)) Then 'Ounce to grams
                                ChemWeight = CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes1(c).Text))
                                PoolSettings.CatalogStore.PhReducers(ChemsUsed(1)).Weight = Math.Round(ChemWeight, 6)
                                PoolSettings.CatalogStore.PhReducers(ChemsUsed(1)).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2
                            Else
                                PoolSettings.CatalogStore.PhReducers(ChemsUsed(1)).Weight = Math.Round(StoredWeight, 6)
                                PoolSettings.CatalogStore.PhReducers(ChemsUsed(1)).Weight_Metric_US = PoolSettings.WeightUnit.gram_1
                            End If
                        ElseIf sChems.PhReducers(c + 1).Weight_Metric_US = PoolSettings.WeightUnit.UNDEFINED Then
                            ' A stored record with an undefined unit takes the entered weight and
                            ' the current unit. A stored unit outside all these cases matches no
                            ' branch and leaves Weight and Weight_Metric_US at their defaults.
                            ChemWeight = CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes1(c).Text))
                            PoolSettings.CatalogStore.PhReducers(ChemsUsed(1)).Weight = Math.Round(ChemWeight, 6)
                            If isRunning = True Then
                                PoolSettings.CatalogStore.PhReducers(ChemsUsed(1)).Weight_Metric_US = PoolSettings.WeightUnit.gram_1
                            ElseIf isRunning = False Then
                                PoolSettings.CatalogStore.PhReducers(ChemsUsed(1)).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2
                            End If
                        End If
                    ElseIf isRunning = True Then
                        ' New row with no stored record: the entry is saved as typed, in the unit
                        ' that isRunning selects.
                        ChemWeight = CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes1(c).Text))
                        PoolSettings.CatalogStore.PhReducers(ChemsUsed(1)).Weight = Math.Round(ChemWeight, 6)
                        PoolSettings.CatalogStore.PhReducers(ChemsUsed(1)).Weight_Metric_US = PoolSettings.WeightUnit.gram_1
                    ElseIf isRunning = False Then 'default to english measure
                        ChemWeight = CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes1(c).Text))
                        PoolSettings.CatalogStore.PhReducers(ChemsUsed(1)).Weight = Math.Round(ChemWeight, 6)
                        PoolSettings.CatalogStore.PhReducers(ChemsUsed(1)).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2
                    End If
                Else
                    ' A hidden weight box saves weight 0 and unit 0, whatever the row held before.
                    PoolSettings.CatalogStore.PhReducers(ChemsUsed(1)).Weight = 0
                    PoolSettings.CatalogStore.PhReducers(ChemsUsed(1)).Weight_Metric_US = 0
                End If
            End If
        Next

        'iterate through all chem control groups
        For c As Integer = 0 To rowLimits(2)
            'iterate through controls until group is complete
            If ValidateRow(c, 2) And BrandBoxes2(c).Visible Then
                'increment count of each chem used
                ChemsUsed(2) += 1

                'increase size of Chems array
                ReDim Preserve PoolSettings.CatalogStore.PhIncreasers(ChemsUsed(2))
                ' The same flag shift as for pH reducers. Example: with 3 old increasers and row 1
                ' dropped, position 1 takes old flag 1 and position 2 takes old flag 3. Position 3
                ' is not restored later, because the new array ends at 2.
                If ChemsUsed(2) <= PoolSettings.CurrentCounters.PhIncreaserCount Then PhIncreasersAvailable(ChemsUsed(2)) = c < PoolSettings.CurrentCounters.PhIncreaserCount AndAlso PhIncreasersAvailable(c + 1)

                'fill record identity content
                PoolSettings.CatalogStore.PhIncreasers(ChemsUsed(2)).BrandName = BrandBoxes2(c).Text
                PoolSettings.CatalogStore.PhIncreasers(ChemsUsed(2)).Description = DescriptionBoxes2(c).Text
                PoolSettings.CatalogStore.PhIncreasers(ChemsUsed(2)).ChemName = ProductBoxes2(c).Text
                ' pH increasers carry the tag pHp. It must equal the Purpose that ChemicalProducts
                ' gives these products, or the lookup finds nothing.
                PoolSettings.CatalogStore.PhIncreasers(ChemsUsed(2)).Purpose = "pHp"

                'fill in concentration ratio
                If ConcentrationBoxes2(c).Enabled And ConcentrationBoxes2(c).Text <> Utilities.GetLocalizedString("X050") Then 'if the concentration is specified then process it
                    'remove the % suffix
                    sPcent = ConcentrationBoxes2(c).Text.Replace("%", "")

                    'convert the value to integer
                    nPcent = CInt(sPcent)

                    ' Concentration handling is the same as for pH reducers, including CInt's
                    ' rounding and its exception on non-numeric text.
                    PoolSettings.CatalogStore.PhIncreasers(ChemsUsed(2)).ConcentrPcent = nPcent
                End If

                ' The same first-match lookup against ChemicalProducts, now keyed on the pHp tag.
                ' An unmatched record keeps a ratio of 0.
                For j As Integer = 1 To PoolSettings.LastProductIndex
                    If PoolSettings.CatalogStore.PhIncreasers(ChemsUsed(2)).ChemName = PoolSettings.ChemicalProducts(j).Code And _
                    PoolSettings.CatalogStore.PhIncreasers(ChemsUsed(2)).Purpose = PoolSettings.ChemicalProducts(j).Purpose Then
                        PoolSettings.CatalogStore.PhIncreasers(ChemsUsed(2)).AddChemNames = PoolSettings.ChemicalProducts(j).Sku
                        PoolSettings.CatalogStore.PhIncreasers(ChemsUsed(2)).ChemFormImaqe = PoolSettings.ChemicalProducts(j).ImageIndex
                        PoolSettings.CatalogStore.PhIncreasers(ChemsUsed(2)).IsSolid = PoolSettings.ChemicalProducts(j).IsSolid

                        If PoolSettings.CatalogStore.PhIncreasers(ChemsUsed(2)).ConcentrPcent > 0 Then
                            If PoolSettings.CatalogStore.PhIncreasers(ChemsUsed(2)).ChemName = Utilities.GetLocalizedString("T0036") Then
                                PoolSettings.CatalogStore.PhIncreasers(ChemsUsed(2)).Density = PoolSettings.ChlorineDoseTable(PoolSettings.CatalogStore.PhIncreasers(ChemsUsed(2)).ConcentrPcent)
                            ElseIf PoolSettings.CatalogStore.PhIncreasers(ChemsUsed(2)).ChemName = Utilities.GetLocalizedString("T0038") Then
                                PoolSettings.CatalogStore.PhIncreasers(ChemsUsed(2)).Density = PoolSettings.PhDoseTable(PoolSettings.CatalogStore.PhIncreasers(ChemsUsed(2)).ConcentrPcent)
                            ElseIf PoolSettings.CatalogStore.PhIncreasers(ChemsUsed(2)).ChemName = Utilities.GetLocalizedString("T0028") Then
                                PoolSettings.CatalogStore.PhIncreasers(ChemsUsed(2)).Density = PoolSettings.AlkalinityDoseTable(PoolSettings.CatalogStore.PhIncreasers(ChemsUsed(2)).ConcentrPcent)
                            End If

                            ' Example: a catalogue ratio of 0.8 at 20 percent gives 0.8 × 5 = 4.0.
                            PoolSettings.CatalogStore.PhIncreasers(ChemsUsed(2)).EquivRatio = CSng(PoolSettings.ChemicalProducts(j).EquivRatio * (100 / PoolSettings.CatalogStore.PhIncreasers(ChemsUsed(2)).ConcentrPcent))
                            Exit For 'break
                        Else
                            PoolSettings.CatalogStore.PhIncreasers(ChemsUsed(2)).EquivRatio = PoolSettings.ChemicalProducts(j).EquivRatio
                        End If
                        Exit For 'break
                    End If
                Next

                ' Dosage and MaxDosage differ only in which increaser factor multiplies the same
                ' ratio. Example: PhIncreaserMaxFactor 3 with ratio 4 gives MaxDosage 12.
                PoolSettings.CatalogStore.PhIncreasers(ChemsUsed(2)).Dosage = PoolSettings.FlowCurveSettings.PhIncreaserFactor * PoolSettings.CatalogStore.PhIncreasers(ChemsUsed(2)).EquivRatio
                PoolSettings.CatalogStore.PhIncreasers(ChemsUsed(2)).MaxDosage = PoolSettings.FlowCurveSettings.PhIncreaserMaxFactor * PoolSettings.CatalogStore.PhIncreasers(ChemsUsed(2)).EquivRatio

                'for new record/chem, add unit shape to chem array
                For k As Integer = 1 To PoolSettings.LastReadingLabelIndex
                    ' Unit names follow the same label ranges as for pH reducers, read from
                    ' ReadingBoxes2.
                    If ReadingBoxes2(c).Text = PoolSettings.ReadingLabels(k) Then
                        If k <= PoolSettings.MonthIndex Then
                            PoolSettings.CatalogStore.PhIncreasers(ChemsUsed(2)).UnitSingle = PoolSettings.DoseUnitNames(2, 0)
                            PoolSettings.CatalogStore.PhIncreasers(ChemsUsed(2)).UnitPlural = PoolSettings.DoseUnitNames(2, 1)
                        ElseIf k <= PoolSettings.YearIndex Then
                            PoolSettings.CatalogStore.PhIncreasers(ChemsUsed(2)).UnitSingle = PoolSettings.DoseUnitNames(1, 0)
                            PoolSettings.CatalogStore.PhIncreasers(ChemsUsed(2)).UnitPlural = PoolSettings.DoseUnitNames(1, 1)
                        ElseIf k <= PoolSettings.DayIndex Then
                            PoolSettings.CatalogStore.PhIncreasers(ChemsUsed(2)).UnitSingle = PoolSettings.DoseUnitNames(k - (PoolSettings.DayIndex - PoolSettings.YearIndex), 0)
                            PoolSettings.CatalogStore.PhIncreasers(ChemsUsed(2)).UnitPlural = PoolSettings.DoseUnitNames(k - (PoolSettings.DayIndex - PoolSettings.YearIndex), 1)
                        End If
                        PoolSettings.CatalogStore.PhIncreasers(ChemsUsed(2)).UnitShape = ReadingBoxes2(c).Text
                        Exit For 'break when found
                    End If
                Next

                ' A hidden weight box stores 0. A visible one goes through the same
                ' stored-versus-entered rules as the pH reducers.
                If WeightBoxes2(c).Visible = True Then
                    ' Only rows below the old increaser count have a stored record to compare
                    ' with.
                    If c <= PoolSettings.CurrentCounters.PhIncreaserCount - 1 Then 'handle transition from metric to U.S. on existing file
                        ' pH increasers follow the reducers in file 5, so their records start
                        ' after PhReducerCount. Example: 3 reducers make row c = 0 read record 4
                        ' and row c = 1 read record 5.
                        FileGet(5, sChems.PhIncreasers(c + 1), c + 1 + PoolSettings.CurrentCounters.PhReducerCount)

                        'store into chem array
                        StoredWeight = sChems.PhIncreasers(c + 1).Weight

                        ' From here to the end of this block, the unit cases and comparisons match
                        ' the pH reducer block, using WeightBoxes2.
                        If isRunning = True And sChems.PhIncreasers(c + 1).Weight_Metric_US = PoolSettings.WeightUnit.gram_1 Then
                            If CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes2(c).Text)) <> Math.Round(StoredWeight, 6) Then 'user changed weight, use entered value
                                ChemWeight = CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes2(c).Text))
                                PoolSettings.CatalogStore.PhIncreasers(ChemsUsed(2)).Weight = Math.Round(ChemWeight, 6)
                                PoolSettings.CatalogStore.PhIncreasers(ChemsUsed(2)).Weight_Metric_US = PoolSettings.WeightUnit.gram_1
                            Else 'default to value in it's stored format
                                PoolSettings.CatalogStore.PhIncreasers(ChemsUsed(2)).Weight = Math.Round(StoredWeight, 6)
                                PoolSettings.CatalogStore.PhIncreasers(ChemsUsed(2)).Weight_Metric_US = PoolSettings.WeightUnit.gram_1
                            End If
                        ElseIf isRunning = True And sChems.PhIncreasers(c + 1).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2 Then
                            ' Example as before: entry 15 with Target 5 gives 3.00 against a
                            ' stored 3.0, so the stored ounce value stays.
                            If Math.Round(Convert.ToDouble(CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes2(c).Text))) / PoolSettings.CurrentAlkalinity.Target, 2) <> Convert.ToDouble(Math.Round(StoredWeight, 2)) Then 'user changed weight, use entered value
                                ChemWeight = CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes2(c).Text))
                                PoolSettings.CatalogStore.PhIncreasers(ChemsUsed(2)).Weight = Math.Round(ChemWeight, 6)
                                PoolSettings.CatalogStore.PhIncreasers(ChemsUsed(2)).Weight_Metric_US = PoolSettings.WeightUnit.gram_1
                            Else 'user did not change weight, use retrieved value
                                PoolSettings.CatalogStore.PhIncreasers(ChemsUsed(2)).Weight = Math.Round(StoredWeight, 6)
                                PoolSettings.CatalogStore.PhIncreasers(ChemsUsed(2)).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2
                            End If
                        ElseIf isRunning = False And sChems.PhIncreasers(c + 1).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2 Then
                            If CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes2(c).Text)) <> Math.Round(StoredWeight, 6) Then
                                ChemWeight = CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes2(c).Text))
                                PoolSettings.CatalogStore.PhIncreasers(ChemsUsed(2)).Weight = Math.Round(ChemWeight, 6)
                                PoolSettings.CatalogStore.PhIncreasers(ChemsUsed(2)).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2
                            Else
                                PoolSettings.CatalogStore.PhIncreasers(ChemsUsed(2)).Weight = Math.Round(StoredWeight, 6)
                                PoolSettings.CatalogStore.PhIncreasers(ChemsUsed(2)).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2
                            End If
                        ElseIf isRunning = False And sChems.PhIncreasers(c + 1).Weight_Metric_US = PoolSettings.WeightUnit.gram_1 Then
                            ' Multiplying by Target compares the entry with a stored gram value. A
                            ' mismatch at two places saves the typed value marked ounce_2.
                            If Math.Round(Convert.ToDouble(CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes2(c).Text))) * PoolSettings.CurrentAlkalinity.Target, 2) <> Convert.ToDouble(Math.Round(StoredWeight, 2)) Then 'Ounce to grams
                                ChemWeight = CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes2(c).Text))
                                PoolSettings.CatalogStore.PhIncreasers(ChemsUsed(2)).Weight = Math.Round(ChemWeight, 6)
                                PoolSettings.CatalogStore.PhIncreasers(ChemsUsed(2)).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2
                            Else
                                PoolSettings.CatalogStore.PhIncreasers(ChemsUsed(2)).Weight = Math.Round(StoredWeight, 6)
                                PoolSettings.CatalogStore.PhIncreasers(ChemsUsed(2)).Weight_Metric_US = PoolSettings.WeightUnit.gram_1
                            End If
                        ElseIf sChems.PhIncreasers(c + 1).Weight_Metric_US = PoolSettings.WeightUnit.UNDEFINED Then
                            ' Undefined stored unit: the entry is taken and marked with the
                            ' current unit.
                            ChemWeight = CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes2(c).Text))
                            PoolSettings.CatalogStore.PhIncreasers(ChemsUsed(2)).Weight = Math.Round(ChemWeight, 6)
                            If isRunning = True Then
                                PoolSettings.CatalogStore.PhIncreasers(ChemsUsed(2)).Weight_Metric_US = PoolSettings.WeightUnit.gram_1
                            ElseIf isRunning = False Then
                                PoolSettings.CatalogStore.PhIncreasers(ChemsUsed(2)).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2
                            End If
                        End If
                    ElseIf isRunning = True Then
                        ' Rows past the old increaser count are new and keep the typed weight.
                        ChemWeight = CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes2(c).Text))
                        PoolSettings.CatalogStore.PhIncreasers(ChemsUsed(2)).Weight = Math.Round(ChemWeight, 6)
                        PoolSettings.CatalogStore.PhIncreasers(ChemsUsed(2)).Weight_Metric_US = PoolSettings.WeightUnit.gram_1
                    ElseIf isRunning = False Then
                        ChemWeight = CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes2(c).Text))
                        PoolSettings.CatalogStore.PhIncreasers(ChemsUsed(2)).Weight = Math.Round(ChemWeight, 6)
                        PoolSettings.CatalogStore.PhIncreasers(ChemsUsed(2)).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2
                    End If
                Else
                    ' The same zero weight and zero unit for a hidden box as in the other
                    ' categories.
                    PoolSettings.CatalogStore.PhIncreasers(ChemsUsed(2)).Weight = 0
                    PoolSettings.CatalogStore.PhIncreasers(ChemsUsed(2)).Weight_Metric_US = 0
                End If
            End If
        Next

        'iterate through all chem control groups
        For c As Integer = 0 To rowLimits(3)
            'iterate through controls until group is complete
            If ValidateRow(c, 3) And BrandBoxes3(c).Visible Then
                'increment count of each chem used
                ChemsUsed(3) += 1

                'increase size of Chems array
                ReDim Preserve PoolSettings.CatalogStore.AlkalinityReducers(ChemsUsed(3))
                ' Flag shift for alkalinity reducers, bounded by the old AlkalinityReducerCount so
                ' it only touches slots the capture filled.
                If ChemsUsed(3) <= PoolSettings.CurrentCounters.AlkalinityReducerCount Then AlkalinityReducersAvailable(ChemsUsed(3)) = c < PoolSettings.CurrentCounters.AlkalinityReducerCount AndAlso AlkalinityReducersAvailable(c + 1)

                'fill record identity content
                PoolSettings.CatalogStore.AlkalinityReducers(ChemsUsed(3)).BrandName = BrandBoxes3(c).Text
                PoolSettings.CatalogStore.AlkalinityReducers(ChemsUsed(3)).Description = DescriptionBoxes3(c).Text
                PoolSettings.CatalogStore.AlkalinityReducers(ChemsUsed(3)).ChemName = ProductBoxes3(c).Text
                ' Alkalinity reducers use the tag TAm, which the lookup must find in
                ' ChemicalProducts.
                PoolSettings.CatalogStore.AlkalinityReducers(ChemsUsed(3)).Purpose = "TAm"

                'fill in concentration ratio
                If ConcentrationBoxes3(c).Enabled And ConcentrationBoxes3(c).Text <> Utilities.GetLocalizedString("X050") Then 'if the concentration is specified then process it
                    'remove the % suffix
                    sPcent = ConcentrationBoxes3(c).Text.Replace("%", "")

                    'convert the value to integer
                    nPcent = CInt(sPcent)

                    ' Concentration parsing here is the same as for both pH categories.
                    PoolSettings.CatalogStore.AlkalinityReducers(ChemsUsed(3)).ConcentrPcent = nPcent
                End If

                ' Alkalinity reducers go through the same density and ratio steps as both pH
                ' categories.
                For j As Integer = 1 To PoolSettings.LastProductIndex
                    If PoolSettings.CatalogStore.AlkalinityReducers(ChemsUsed(3)).ChemName = PoolSettings.ChemicalProducts(j).Code And _
                    PoolSettings.CatalogStore.AlkalinityReducers(ChemsUsed(3)).Purpose = PoolSettings.ChemicalProducts(j).Purpose Then
                        PoolSettings.CatalogStore.AlkalinityReducers(ChemsUsed(3)).AddChemNames = PoolSettings.ChemicalProducts(j).Sku
                        PoolSettings.CatalogStore.AlkalinityReducers(ChemsUsed(3)).ChemFormImaqe = PoolSettings.ChemicalProducts(j).ImageIndex
                        PoolSettings.CatalogStore.AlkalinityReducers(ChemsUsed(3)).IsSolid = PoolSettings.ChemicalProducts(j).IsSolid

                        If PoolSettings.CatalogStore.AlkalinityReducers(ChemsUsed(3)).ConcentrPcent > 0 Then
                            If PoolSettings.CatalogStore.AlkalinityReducers(ChemsUsed(3)).ChemName = Utilities.GetLocalizedString("T0036") Then
                                PoolSettings.CatalogStore.AlkalinityReducers(ChemsUsed(3)).Density = PoolSettings.ChlorineDoseTable(PoolSettings.CatalogStore.AlkalinityReducers(ChemsUsed(3)).ConcentrPcent)
                            ElseIf PoolSettings.CatalogStore.AlkalinityReducers(ChemsUsed(3)).ChemName = Utilities.GetLocalizedString("T0038") Then
                                PoolSettings.CatalogStore.AlkalinityReducers(ChemsUsed(3)).Density = PoolSettings.PhDoseTable(PoolSettings.CatalogStore.AlkalinityReducers(ChemsUsed(3)).ConcentrPcent)
                            ElseIf PoolSettings.CatalogStore.AlkalinityReducers(ChemsUsed(3)).ChemName = Utilities.GetLocalizedString("T0028") Then
                                PoolSettings.CatalogStore.AlkalinityReducers(ChemsUsed(3)).Density = PoolSettings.AlkalinityDoseTable(PoolSettings.CatalogStore.AlkalinityReducers(ChemsUsed(3)).ConcentrPcent)
                            End If

                            ' Example: a catalogue ratio of 2 at 50 percent gives 2 × 2 = 4.
                            PoolSettings.CatalogStore.AlkalinityReducers(ChemsUsed(3)).EquivRatio = CSng(PoolSettings.ChemicalProducts(j).EquivRatio * (100 / PoolSettings.CatalogStore.AlkalinityReducers(ChemsUsed(3)).ConcentrPcent))
                            Exit For 'break
                        Else
                            PoolSettings.CatalogStore.AlkalinityReducers(ChemsUsed(3)).EquivRatio = PoolSettings.ChemicalProducts(j).EquivRatio
                        End If
                        Exit For 'break
                    End If
                Next

                ' AlkalinityReducerFactor and its max factor scale the ratio. Example: a factor of
                ' 1.5 with ratio 4 gives Dosage 6.
                PoolSettings.CatalogStore.AlkalinityReducers(ChemsUsed(3)).Dosage = PoolSettings.FlowCurveSettings.AlkalinityReducerFactor * PoolSettings.CatalogStore.AlkalinityReducers(ChemsUsed(3)).EquivRatio
                PoolSettings.CatalogStore.AlkalinityReducers(ChemsUsed(3)).MaxDosage = PoolSettings.FlowCurveSettings.AlkalinityReducerMaxFactor * PoolSettings.CatalogStore.AlkalinityReducers(ChemsUsed(3)).EquivRatio

                'for new record/chem, add unit shape to chem array
                For k As Integer = 1 To PoolSettings.LastReadingLabelIndex
                    ' Unit names come from the label ranges already described, read from
                    ' ReadingBoxes3.
                    If ReadingBoxes3(c).Text = PoolSettings.ReadingLabels(k) Then
                        If k <= PoolSettings.MonthIndex Then
                            PoolSettings.CatalogStore.AlkalinityReducers(ChemsUsed(3)).UnitSingle = PoolSettings.DoseUnitNames(2, 0)
                            PoolSettings.CatalogStore.AlkalinityReducers(ChemsUsed(3)).UnitPlural = PoolSettings.DoseUnitNames(2, 1)
                        ElseIf k <= PoolSettings.YearIndex Then
                            PoolSettings.CatalogStore.AlkalinityReducers(ChemsUsed(3)).UnitSingle = PoolSettings.DoseUnitNames(1, 0)
                            PoolSettings.CatalogStore.AlkalinityReducers(ChemsUsed(3)).UnitPlural = PoolSettings.DoseUnitNames(1, 1)
                        ElseIf k <= PoolSettings.DayIndex Then
                            PoolSettings.CatalogStore.AlkalinityReducers(ChemsUsed(3)).UnitSingle = PoolSettings.DoseUnitNames(k - (PoolSettings.DayIndex - PoolSettings.YearIndex), 0)
                            PoolSettings.CatalogStore.AlkalinityReducers(ChemsUsed(3)).UnitPlural = PoolSettings.DoseUnitNames(k - (PoolSettings.DayIndex - PoolSettings.YearIndex), 1)
                        End If
                        PoolSettings.CatalogStore.AlkalinityReducers(ChemsUsed(3)).UnitShape = ReadingBoxes3(c).Text
                        Exit For 'break when found
                    End If
                Next

                ' Hidden weight boxes store 0. Visible ones follow the shared rules.
                If WeightBoxes3(c).Visible = True Then
                    ' Only rows below the old alkalinity reducer count read a stored record.
                    If c <= PoolSettings.CurrentCounters.AlkalinityReducerCount - 1 Then 'handle transition from metric to U.S. on existing file
                        ' The record number adds both pH counts. Example: 3 reducers and 2
                        ' increasers send row c = 0 to record 6.
                        FileGet(5, sChems.AlkalinityReducers(c + 1), c + 1 + PoolSettings.CurrentCounters.PhReducerCount + PoolSettings.CurrentCounters.PhIncreaserCount)

                        'store into chem array
                        StoredWeight = sChems.AlkalinityReducers(c + 1).Weight

                        ' Same weight rules as the pH reducer block, applied to WeightBoxes3.
                        If isRunning = True And sChems.AlkalinityReducers(c + 1).Weight_Metric_US = PoolSettings.WeightUnit.gram_1 Then
                            If CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes3(c).Text)) <> Math.Round(StoredWeight, 6) Then 'user changed weight, use entered value
                                ChemWeight = CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes3(c).Text))
                                PoolSettings.CatalogStore.AlkalinityReducers(ChemsUsed(3)).Weight = Math.Round(ChemWeight, 6)
                                PoolSettings.CatalogStore.AlkalinityReducers(ChemsUsed(3)).Weight_Metric_US = PoolSettings.WeightUnit.gram_1
                            Else 'default to value in it's stored format
                                PoolSettings.CatalogStore.AlkalinityReducers(ChemsUsed(3)).Weight = Math.Round(StoredWeight, 6)
                                PoolSettings.CatalogStore.AlkalinityReducers(ChemsUsed(3)).Weight_Metric_US = PoolSettings.WeightUnit.gram_1
                            End If
                        ElseIf isRunning = True And sChems.AlkalinityReducers(c + 1).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2 Then
                            ' Division by Target here, and multiplication in the gram case further
                            ' down; both round to two places before comparing.
                            If Math.Round(Convert.ToDouble(CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes3(c).Text))) / PoolSettings.CurrentAlkalinity.Target, 2) <> Convert.ToDouble(Math.Round(StoredWeight, 2)) Then 'user changed weight, use entered value
                                ChemWeight = CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes3(c).Text))
                                PoolSettings.CatalogStore.AlkalinityReducers(ChemsUsed(3)).Weight = Math.Round(ChemWeight, 6)
                                PoolSettings.CatalogStore.AlkalinityReducers(ChemsUsed(3)).Weight_Metric_US = PoolSettings.WeightUnit.gram_1
                            Else 'user did not change weight, use retrieved value
                                PoolSettings.CatalogStore.AlkalinityReducers(ChemsUsed(3)).Weight = Math.Round(StoredWeight, 6)
                                PoolSettings.CatalogStore.AlkalinityReducers(ChemsUsed(3)).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2
                            End If
                        ElseIf isRunning = False And sChems.AlkalinityReducers(c + 1).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2 Then
                            If CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes3(c).Text)) <> Math.Round(StoredWeight, 6) Then
                                ChemWeight = CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes3(c).Text))
                                PoolSettings.CatalogStore.AlkalinityReducers(ChemsUsed(3)).Weight = Math.Round(ChemWeight, 6)
                                PoolSettings.CatalogStore.AlkalinityReducers(ChemsUsed(3)).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2
                            Else
                                PoolSettings.CatalogStore.AlkalinityReducers(ChemsUsed(3)).Weight = Math.Round(StoredWeight, 6)
                                PoolSettings.CatalogStore.AlkalinityReducers(ChemsUsed(3)).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2
                            End If
                        ElseIf isRunning = False And sChems.AlkalinityReducers(c + 1).Weight_Metric_US = PoolSettings.WeightUnit.gram_1 Then
                            If Math.Round(Convert.ToDouble(CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes3(c).Text))) * PoolSettings.CurrentAlkalinity.Target, 2) <> Convert.ToDouble(Math.Round(StoredWeight, 2)) Then 'Ounce to grams
                                ChemWeight = CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes3(c).Text))
                                PoolSettings.CatalogStore.AlkalinityReducers(ChemsUsed(3)).Weight = Math.Round(ChemWeight, 6)
                                PoolSettings.CatalogStore.AlkalinityReducers(ChemsUsed(3)).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2
                            Else
                                PoolSettings.CatalogStore.AlkalinityReducers(ChemsUsed(3)).Weight = Math.Round(StoredWeight, 6)
                                PoolSettings.CatalogStore.AlkalinityReducers(ChemsUsed(3)).Weight_Metric_US = PoolSettings.WeightUnit.gram_1
                            End If
                        ElseIf sChems.AlkalinityReducers(c + 1).Weight_Metric_US = PoolSettings.WeightUnit.UNDEFINED Then
                            ' An undefined stored unit takes the entry and the current unit.
                            ChemWeight = CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes3(c).Text))
                            PoolSettings.CatalogStore.AlkalinityReducers(ChemsUsed(3)).Weight = Math.Round(ChemWeight, 6)
                            If isRunning = True Then
                                PoolSettings.CatalogStore.AlkalinityReducers(ChemsUsed(3)).Weight_Metric_US = PoolSettings.WeightUnit.gram_1
                            ElseIf isRunning = False Then
                                PoolSettings.CatalogStore.AlkalinityReducers(ChemsUsed(3)).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2
                            End If
                        End If
                    ElseIf isRunning = True Then
                        ' New alkalinity reducer rows keep the typed weight in the current unit.
                        ChemWeight = CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes3(c).Text))
                        PoolSettings.CatalogStore.AlkalinityReducers(ChemsUsed(3)).Weight = Math.Round(ChemWeight, 6)
                        PoolSettings.CatalogStore.AlkalinityReducers(ChemsUsed(3)).Weight_Metric_US = PoolSettings.WeightUnit.gram_1
                    ElseIf isRunning = False Then
                        ChemWeight = CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes3(c).Text))
                        PoolSettings.CatalogStore.AlkalinityReducers(ChemsUsed(3)).Weight = Math.Round(ChemWeight, 6)
                        PoolSettings.CatalogStore.AlkalinityReducers(ChemsUsed(3)).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2
                    End If
                Else
                    ' A hidden box stores weight 0 with unit 0.
                    PoolSettings.CatalogStore.AlkalinityReducers(ChemsUsed(3)).Weight = 0
                    PoolSettings.CatalogStore.AlkalinityReducers(ChemsUsed(3)).Weight_Metric_US = 0
                End If
            End If
        Next

        'iterate through all chem control groups
        For c As Integer = 0 To rowLimits(4)
            'iterate through controls until group is complete
            If ValidateRow(c, 4) And BrandBoxes4(c).Visible Then
                'increment count of each chem used
                ChemsUsed(4) += 1

                'increase size of Chems array
                ReDim Preserve PoolSettings.CatalogStore.AlkalinityIncreasers(ChemsUsed(4))
                ' Flag shift for alkalinity increasers, bounded by the old
                ' AlkalinityIncreaserCount.
                If ChemsUsed(4) <= PoolSettings.CurrentCounters.AlkalinityIncreaserCount Then AlkalinityIncreasersAvailable(ChemsUsed(4)) = c < PoolSettings.CurrentCounters.AlkalinityIncreaserCount AndAlso AlkalinityIncreasersAvailable(c + 1)

                'fill record identity content
                PoolSettings.CatalogStore.AlkalinityIncreasers(ChemsUsed(4)).BrandName = BrandBoxes4(c).Text
                PoolSettings.CatalogStore.AlkalinityIncreasers(ChemsUsed(4)).Description = DescriptionBoxes4(c).Text
                PoolSettings.CatalogStore.AlkalinityIncreasers(ChemsUsed(4)).ChemName = ProductBoxes4(c).Text
                ' Alkalinity increasers use the tag TAp for the lookup.
                PoolSettings.CatalogStore.AlkalinityIncreasers(ChemsUsed(4)).Purpose = "TAp"

                'fill in concentration ratio
                If ConcentrationBoxes4(c).Enabled And ConcentrationBoxes4(c).Text <> Utilities.GetLocalizedString("X050") Then 'if the concentration is specified then process it
                    'remove the % suffix
                    sPcent = ConcentrationBoxes4(c).Text.Replace("%", "")

                    'convert the value to integer
                    nPcent = CInt(sPcent)

                    ' Same concentration handling as the earlier categories.
                    PoolSettings.CatalogStore.AlkalinityIncreasers(ChemsUsed(4)).ConcentrPcent = nPcent
                End If

                ' The same first-match lookup, keyed on TAp, with the same density and ratio
                ' steps.
                For j As Integer = 1 To PoolSettings.LastProductIndex
                    If PoolSettings.CatalogStore.AlkalinityIncreasers(ChemsUsed(4)).ChemName = PoolSettings.ChemicalProducts(j).Code And _
                    PoolSettings.CatalogStore.AlkalinityIncreasers(ChemsUsed(4)).Purpose = PoolSettings.ChemicalProducts(j).Purpose Then
                        PoolSettings.CatalogStore.AlkalinityIncreasers(ChemsUsed(4)).AddChemNames = PoolSettings.ChemicalProducts(j).Sku
                        PoolSettings.CatalogStore.AlkalinityIncreasers(ChemsUsed(4)).ChemFormImaqe = PoolSettings.ChemicalProducts(j).ImageIndex
                        PoolSettings.CatalogStore.AlkalinityIncreasers(ChemsUsed(4)).IsSolid = PoolSettings.ChemicalProducts(j).IsSolid

                        If PoolSettings.CatalogStore.AlkalinityIncreasers(ChemsUsed(4)).ConcentrPcent > 0 Then
                            If PoolSettings.CatalogStore.AlkalinityIncreasers(ChemsUsed(4)).ChemName = Utilities.GetLocalizedString("T0036") Then
                                PoolSettings.CatalogStore.AlkalinityIncreasers(ChemsUsed(4)).Density = PoolSettings.ChlorineDoseTable(PoolSettings.CatalogStore.AlkalinityIncreasers(ChemsUsed(4)).ConcentrPcent)
                            ElseIf PoolSettings.CatalogStore.AlkalinityIncreasers(ChemsUsed(4)).ChemName = Utilities.GetLocalizedString("T0038") Then
                                PoolSettings.CatalogStore.AlkalinityIncreasers(ChemsUsed(4)).Density = PoolSettings.PhDoseTable(PoolSettings.CatalogStore.AlkalinityIncreasers(ChemsUsed(4)).ConcentrPcent)
                            ElseIf PoolSettings.CatalogStore.AlkalinityIncreasers(ChemsUsed(4)).ChemName = Utilities.GetLocalizedString("T0028") Then
                                PoolSettings.CatalogStore.AlkalinityIncreasers(ChemsUsed(4)).Density = PoolSettings.AlkalinityDoseTable(PoolSettings.CatalogStore.AlkalinityIncreasers(ChemsUsed(4)).ConcentrPcent)
                            End If

                            ' Example: a catalogue ratio of 1 at 25 percent gives 1 × 4 = 4.
                            PoolSettings.CatalogStore.AlkalinityIncreasers(ChemsUsed(4)).EquivRatio = CSng(PoolSettings.ChemicalProducts(j).EquivRatio * (100 / PoolSettings.CatalogStore.AlkalinityIncreasers(ChemsUsed(4)).ConcentrPcent))
                            Exit For 'break
                        Else
                            PoolSettings.CatalogStore.AlkalinityIncreasers(ChemsUsed(4)).EquivRatio = PoolSettings.ChemicalProducts(j).EquivRatio
                        End If
                        Exit For 'break
                    End If
                Next

                ' The increaser factors from FlowCurveSettings scale the ratio, in the same way as
                ' the other categories.
                PoolSettings.CatalogStore.AlkalinityIncreasers(ChemsUsed(4)).Dosage = PoolSettings.FlowCurveSettings.AlkalinityIncreaserFactor * PoolSettings.CatalogStore.AlkalinityIncreasers(ChemsUsed(4)).EquivRatio
                PoolSettings.CatalogStore.AlkalinityIncreasers(ChemsUsed(4)).MaxDosage = PoolSettings.FlowCurveSettings.AlkalinityIncreaserMaxFactor * PoolSettings.CatalogStore.AlkalinityIncreasers(ChemsUsed(4)).EquivRatio

                'for new record/chem, add unit shape to chem array
                For k As Integer = 1 To PoolSettings.LastReadingLabelIndex
                    ' Unit names follow the same label ranges, read from ReadingBoxes4.
                    If ReadingBoxes4(c).Text = PoolSettings.ReadingLabels(k) Then
                        If k <= PoolSettings.MonthIndex Then
                            PoolSettings.CatalogStore.AlkalinityIncreasers(ChemsUsed(4)).UnitSingle = PoolSettings.DoseUnitNames(2, 0)
                            PoolSettings.CatalogStore.AlkalinityIncreasers(ChemsUsed(4)).UnitPlural = PoolSettings.DoseUnitNames(2, 1)
                        ElseIf k <= PoolSettings.YearIndex Then
                            PoolSettings.CatalogStore.AlkalinityIncreasers(ChemsUsed(4)).UnitSingle = PoolSettings.DoseUnitNames(1, 0)
                            PoolSettings.CatalogStore.AlkalinityIncreasers(ChemsUsed(4)).UnitPlural = PoolSettings.DoseUnitNames(1, 1)
                        ElseIf k <= PoolSettings.DayIndex Then
                            PoolSettings.CatalogStore.AlkalinityIncreasers(ChemsUsed(4)).UnitSingle = PoolSettings.DoseUnitNames(k - (PoolSettings.DayIndex - PoolSettings.YearIndex), 0)
                            PoolSettings.CatalogStore.AlkalinityIncreasers(ChemsUsed(4)).UnitPlural = PoolSettings.DoseUnitNames(k - (PoolSettings.DayIndex - PoolSettings.YearIndex), 1)
                        End If
                        PoolSettings.CatalogStore.AlkalinityIncreasers(ChemsUsed(4)).UnitShape = ReadingBoxes4(c).Text
                        Exit For 'break when found
                    End If
                Next

                ' Hidden weight boxes store 0. Visible ones follow the shared rules.
                If WeightBoxes4(c).Visible = True Then
                    ' Only rows below the old alkalinity increaser count have a stored record.
                    If c <= PoolSettings.CurrentCounters.AlkalinityIncreaserCount - 1 Then 'handle transition from metric to U.S. on existing file
                        ' The record number adds three earlier counts. Example: 3, 2 and 4 earlier
                        ' records send row c = 0 to record 10.
                        FileGet(5, sChems.AlkalinityIncreasers(c + 1), c + 1 + PoolSettings.CurrentCounters.PhReducerCount + PoolSettings.CurrentCounters.PhIncreaserCount + PoolSettings.CurrentCounters.AlkalinityReducerCount)

                        'store into chem array
                        StoredWeight = sChems.AlkalinityIncreasers(c + 1).Weight

                        ' Same weight rules as the pH reducer block, applied to WeightBoxes4.
                        If isRunning = True And sChems.AlkalinityIncreasers(c + 1).Weight_Metric_US = PoolSettings.WeightUnit.gram_1 Then
                            ' Gram on both sides: a six-place comparison, and the unit stays
                            ' gram_1.
                            If CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes4(c).Text)) <> Math.Round(StoredWeight, 6) Then 'user changed weight, use entered value
                                ChemWeight = CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes4(c).Text))
                                PoolSettings.CatalogStore.AlkalinityIncreasers(ChemsUsed(4)).Weight = Math.Round(ChemWeight, 6)
                                PoolSettings.CatalogStore.AlkalinityIncreasers(ChemsUsed(4)).Weight_Metric_US = PoolSettings.WeightUnit.gram_1
                            Else 'default to value in it's stored format
                                PoolSettings.CatalogStore.AlkalinityIncreasers(ChemsUsed(4)).Weight = Math.Round(StoredWeight, 6)
                                PoolSettings.CatalogStore.AlkalinityIncreasers(ChemsUsed(4)).Weight_Metric_US = PoolSettings.WeightUnit.gram_1
                            End If
                        ElseIf isRunning = True And sChems.AlkalinityIncreasers(c + 1).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2 Then
                            ' The entry divided by Target is compared with the stored ounce weight
                            ' at two places.
                            If Math.Round(Convert.ToDouble(CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes4(c).Text))) / PoolSettings.CurrentAlkalinity.Target, 2) <> Convert.ToDouble(Math.Round(StoredWeight, 2)) Then 'user changed weight, use entered value
                                ChemWeight = CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes4(c).Text))
                                PoolSettings.CatalogStore.AlkalinityIncreasers(ChemsUsed(4)).Weight = Math.Round(ChemWeight, 6)
                                PoolSettings.CatalogStore.AlkalinityIncreasers(ChemsUsed(4)).Weight_Metric_US = PoolSettings.WeightUnit.gram_1
                            Else 'user did not change weight, use retrieved value
                                PoolSettings.CatalogStore.AlkalinityIncreasers(ChemsUsed(4)).Weight = Math.Round(StoredWeight, 6)
                                PoolSettings.CatalogStore.AlkalinityIncreasers(ChemsUsed(4)).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2
                            End If
                        ElseIf isRunning = False And sChems.AlkalinityIncreasers(c + 1).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2 Then
                            If CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes4(c).Text)) <> Math.Round(StoredWeight, 6) Then
                                ChemWeight = CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes4(c).Text))
                                PoolSettings.CatalogStore.AlkalinityIncreasers(ChemsUsed(4)).Weight = Math.Round(ChemWeight, 6)
                                PoolSettings.CatalogStore.AlkalinityIncreasers(ChemsUsed(4)).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2
                            Else
                                PoolSettings.CatalogStore.AlkalinityIncreasers(ChemsUsed(4)).Weight = Math.Round(StoredWeight, 6)
                                PoolSettings.CatalogStore.AlkalinityIncreasers(ChemsUsed(4)).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2
                            End If
                        ElseIf isRunning = False And sChems.AlkalinityIncreasers(c + 1).Weight_Metric_US = PoolSettings.WeightUnit.gram_1 Then
                            ' The entry times Target is compared with the stored gram weight at
                            ' two places.
                            If Math.Round(Convert.ToDouble(CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes4(c).Text))) * PoolSettings.CurrentAlkalinity.Target, 2) <> Convert.ToDouble(Math.Round(StoredWeight, 2)) Then 'Ounce to grams
                                ChemWeight = CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes4(c).Text))
                                PoolSettings.CatalogStore.AlkalinityIncreasers(ChemsUsed(4)).Weight = Math.Round(ChemWeight, 6)
                                PoolSettings.CatalogStore.AlkalinityIncreasers(ChemsUsed(4)).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2
                            Else
                                PoolSettings.CatalogStore.AlkalinityIncreasers(ChemsUsed(4)).Weight = Math.Round(StoredWeight, 6)
                                PoolSettings.CatalogStore.AlkalinityIncreasers(ChemsUsed(4)).Weight_Metric_US = PoolSettings.WeightUnit.gram_1
                            End If
                        ElseIf sChems.AlkalinityIncreasers(c + 1).Weight_Metric_US = PoolSettings.WeightUnit.UNDEFINED Then
                            ' An undefined stored unit takes the entry and the current unit.
                            ChemWeight = CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes4(c).Text))
                            PoolSettings.CatalogStore.AlkalinityIncreasers(ChemsUsed(4)).Weight = Math.Round(ChemWeight, 6)
                            If isRunning = True Then
                                PoolSettings.CatalogStore.AlkalinityIncreasers(ChemsUsed(4)).Weight_Metric_US = PoolSettings.WeightUnit.gram_1
                            ElseIf isRunning = False Then
                                PoolSettings.CatalogStore.AlkalinityIncreasers(ChemsUsed(4)).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2
                            End If
                        End If
                    ElseIf isRunning = True Then
                        ' New rows keep the typed weight in the unit that isRunning selects.
                        ChemWeight = CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes4(c).Text))
                        PoolSettings.CatalogStore.AlkalinityIncreasers(ChemsUsed(4)).Weight = Math.Round(ChemWeight, 6)
                        PoolSettings.CatalogStore.AlkalinityIncreasers(ChemsUsed(4)).Weight_Metric_US = PoolSettings.WeightUnit.gram_1
                    ElseIf isRunning = False Then
                        ChemWeight = CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes4(c).Text))
                        PoolSettings.CatalogStore.AlkalinityIncreasers(ChemsUsed(4)).Weight = Math.Round(ChemWeight, 6)
                        PoolSettings.CatalogStore.AlkalinityIncreasers(ChemsUsed(4)).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2
                    End If
                Else
                    ' A hidden box stores weight 0 with unit 0.
                    PoolSettings.CatalogStore.AlkalinityIncreasers(ChemsUsed(4)).Weight = 0
                    PoolSettings.CatalogStore.AlkalinityIncreasers(ChemsUsed(4)).Weight_Metric_US = 0
                End If
            End If
        Next

        'iterate through all chem control groups
        For c As Integer = 0 To rowLimits(5)
            'iterate through controls until group is complete
            If ValidateRow(c, 5) And BrandBoxes5(c).Visible Then
                'increment count of each chem used
                ChemsUsed(5) += 1

                'increase size of Chems array
                ReDim Preserve PoolSettings.CatalogStore.CalciumIncreasers(ChemsUsed(5))
                ' Flag shift for calcium increasers, bounded by the old CalciumIncreaserCount.
                If ChemsUsed(5) <= PoolSettings.CurrentCounters.CalciumIncreaserCount Then CalciumIncreasersAvailable(ChemsUsed(5)) = c < PoolSettings.CurrentCounters.CalciumIncreaserCount AndAlso CalciumIncreasersAvailable(c + 1)

                'fill record identity content
                PoolSettings.CatalogStore.CalciumIncreasers(ChemsUsed(5)).BrandName = BrandBoxes5(c).Text
                PoolSettings.CatalogStore.CalciumIncreasers(ChemsUsed(5)).Description = DescriptionBoxes5(c).Text
                PoolSettings.CatalogStore.CalciumIncreasers(ChemsUsed(5)).ChemName = ProductBoxes5(c).Text
                ' Calcium increasers use the tag CHp for the lookup.
                PoolSettings.CatalogStore.CalciumIncreasers(ChemsUsed(5)).Purpose = "CHp"

                'fill in concentration ratio
                If ConcentrationBoxes5(c).Enabled And ConcentrationBoxes5(c).Text <> Utilities.GetLocalizedString("X050") Then 'if the concentration is specified then process it
                    'remove the % suffix
                    sPcent = ConcentrationBoxes5(c).Text.Replace("%", "")

                    'convert the value to integer
                    nPcent = CInt(sPcent)

                    ' Same concentration handling as the earlier categories.
                    PoolSettings.CatalogStore.CalciumIncreasers(ChemsUsed(5)).ConcentrPcent = nPcent
                End If

                ' The same first-match lookup, keyed on CHp.
                For j As Integer = 1 To PoolSettings.LastProductIndex
                    If PoolSettings.CatalogStore.CalciumIncreasers(ChemsUsed(5)).ChemName = PoolSettings.ChemicalProducts(j).Code And _
                    PoolSettings.CatalogStore.CalciumIncreasers(ChemsUsed(5)).Purpose = PoolSettings.ChemicalProducts(j).Purpose Then
                        PoolSettings.CatalogStore.CalciumIncreasers(ChemsUsed(5)).AddChemNames = PoolSettings.ChemicalProducts(j).Sku
                        PoolSettings.CatalogStore.CalciumIncreasers(ChemsUsed(5)).ChemFormImaqe = PoolSettings.ChemicalProducts(j).ImageIndex
                        PoolSettings.CatalogStore.CalciumIncreasers(ChemsUsed(5)).IsSolid = PoolSettings.ChemicalProducts(j).IsSolid

                        ' Calcium increasers have no density step: a positive percent only scales
                        ' the ratio, so Density keeps its default 0.
                        If PoolSettings.CatalogStore.CalciumIncreasers(ChemsUsed(5)).ConcentrPcent > 0 Then
                            ' Example: a catalogue ratio of 3 at 60 percent gives 3 × 100 / 60 =
                            ' 5.
                            PoolSettings.CatalogStore.CalciumIncreasers(ChemsUsed(5)).EquivRatio = CSng(PoolSettings.ChemicalProducts(j).EquivRatio * (100 / PoolSettings.CatalogStore.CalciumIncreasers(ChemsUsed(5)).ConcentrPcent))
                            Exit For 'break
                        Else
                            PoolSettings.CatalogStore.CalciumIncreasers(ChemsUsed(5)).EquivRatio = PoolSettings.ChemicalProducts(j).EquivRatio
                        End If
                        Exit For 'break
                    End If
                Next

                ' CalciumIncreaserFactor and its max factor scale the ratio, in the same way as
                ' the other categories.
                PoolSettings.CatalogStore.CalciumIncreasers(ChemsUsed(5)).Dosage = PoolSettings.FlowCurveSettings.CalciumIncreaserFactor * PoolSettings.CatalogStore.CalciumIncreasers(ChemsUsed(5)).EquivRatio
                PoolSettings.CatalogStore.CalciumIncreasers(ChemsUsed(5)).MaxDosage = PoolSettings.FlowCurveSettings.CalciumIncreaserMaxFactor * PoolSettings.CatalogStore.CalciumIncreasers(ChemsUsed(5)).EquivRatio

                'for new record/chem, add unit shape to chem array
                For k As Integer = 1 To PoolSettings.LastReadingLabelIndex
                    ' Unit names follow the same label ranges, read from ReadingBoxes5.
                    If ReadingBoxes5(c).Text = PoolSettings.ReadingLabels(k) Then
                        If k <= PoolSettings.MonthIndex Then
                            PoolSettings.CatalogStore.CalciumIncreasers(ChemsUsed(5)).UnitSingle = PoolSettings.DoseUnitNames(2, 0)
                            PoolSettings.CatalogStore.CalciumIncreasers(ChemsUsed(5)).UnitPlural = PoolSettings.DoseUnitNames(2, 1)
                        ElseIf k <= PoolSettings.YearIndex Then
                            PoolSettings.CatalogStore.CalciumIncreasers(ChemsUsed(5)).UnitSingle = PoolSettings.DoseUnitNames(1, 0)
                            PoolSettings.CatalogStore.CalciumIncreasers(ChemsUsed(5)).UnitPlural = PoolSettings.DoseUnitNames(1, 1)
                        ElseIf k <= PoolSettings.DayIndex Then
                            PoolSettings.CatalogStore.CalciumIncreasers(ChemsUsed(5)).UnitSingle = PoolSettings.DoseUnitNames(k - (PoolSettings.DayIndex - PoolSettings.YearIndex), 0)
                            PoolSettings.CatalogStore.CalciumIncreasers(ChemsUsed(5)).UnitPlural = PoolSettings.DoseUnitNames(k - (PoolSettings.DayIndex - PoolSettings.YearIndex), 1)
                        End If
                        PoolSettings.CatalogStore.CalciumIncreasers(ChemsUsed(5)).UnitShape = ReadingBoxes5(c).Text
                        Exit For 'break when found
                    End If
                Next

                ' Hidden weight boxes store 0. Visible ones follow the shared rules.
                If WeightBoxes5(c).Visible = True Then
                    If c <= PoolSettings.CurrentCounters.CalciumIncreaserCount - 1 Then 'handle transition from metric to U.S. on existing file
                        ' The offset adds all four earlier counts. Example: 3 + 2 + 4 + 1 earlier
                        ' records send row c = 2 to record 13.
                        FileGet(5, sChems.CalciumIncreasers(c + 1), c + 1 + PoolSettings.CurrentCounters.PhReducerCount + PoolSettings.CurrentCounters.PhIncreaserCount + PoolSettings.CurrentCounters.AlkalinityReducerCount + PoolSettings.CurrentCounters.AlkalinityIncreaserCount)

                        'store into chem array
                        StoredWeight = sChems.CalciumIncreasers(c + 1).Weight

                        ' Same weight rules as the pH reducer block, applied to WeightBoxes5.
                        If isRunning = True And sChems.CalciumIncreasers(c + 1).Weight_Metric_US = PoolSettings.WeightUnit.gram_1 Then
                            If CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes5(c).Text)) <> Math.Round(StoredWeight, 6) Then 'user changed weight, use entered value
                                ChemWeight = CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes5(c).Text))
                                PoolSettings.CatalogStore.CalciumIncreasers(ChemsUsed(5)).Weight = Math.Round(ChemWeight, 6)
                                PoolSettings.CatalogStore.CalciumIncreasers(ChemsUsed(5)).Weight_Metric_US = PoolSettings.WeightUnit.gram_1
                            Else 'default to value in it's stored format
                                PoolSettings.CatalogStore.CalciumIncreasers(ChemsUsed(5)).Weight = Math.Round(StoredWeight, 6)
                                PoolSettings.CatalogStore.CalciumIncreasers(ChemsUsed(5)).Weight_Metric_US = PoolSettings.WeightUnit.gram_1
                            End If
                        ElseIf isRunning = True And sChems.CalciumIncreasers(c + 1).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2 Then
                            ' The entry divided by Target is compared with the stored ounce weight
                            ' at two places.
                            If Math.Round(Convert.ToDouble(CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes5(c).Text))) / PoolSettings.CurrentAlkalinity.Target, 2) <> Convert.ToDouble(Math.Round(StoredWeight, 2)) Then 'user changed weight, use entered value
                                ChemWeight = CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes5(c).Text))
                                PoolSettings.CatalogStore.CalciumIncreasers(ChemsUsed(5)).Weight = Math.Round(ChemWeight, 6)
                                PoolSettings.CatalogStore.CalciumIncreasers(ChemsUsed(5)).Weight_Metric_US = PoolSettings.WeightUnit.gram_1
                            Else 'user did not change weight, use retrieved value
                                PoolSettings.CatalogStore.CalciumIncreasers(ChemsUsed(5)).Weight = Math.Round(StoredWeight, 6)
                                PoolSettings.CatalogStore.CalciumIncreasers(ChemsUsed(5)).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2
                            End If
                        ElseIf isRunning = False And sChems.CalciumIncreasers(c + 1).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2 Then
                            If CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes5(c).Text)) <> Math.Round(StoredWeight, 6) Then
                                ChemWeight = CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes5(c).Text))
                                PoolSettings.CatalogStore.CalciumIncreasers(ChemsUsed(5)).Weight = Math.Round(ChemWeight, 6)
                                PoolSettings.CatalogStore.CalciumIncreasers(ChemsUsed(5)).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2
                            Else
                                PoolSettings.CatalogStore.CalciumIncreasers(ChemsUsed(5)).Weight = Math.Round(StoredWeight, 6)
                                PoolSettings.CatalogStore.CalciumIncreasers(ChemsUsed(5)).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2
                            End If
                        ElseIf isRunning = False And sChems.CalciumIncreasers(c + 1).Weight_Metric_US = PoolSettings.WeightUnit.gram_1 Then
                            ' The ounce-to-gram comparison works as in the other categories: the
                            ' entry times Target is compared with the stored gram value.
                            If Math.Round(Convert.ToDouble(CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes5(c).Text))) * PoolSettings.CurrentAlkalinity.Target, 2) <> Convert.ToDouble(Math.Round(StoredWeight, 2)) Then 'OZ to grams
                                ChemWeight = CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes5(c).Text))
                                PoolSettings.CatalogStore.CalciumIncreasers(ChemsUsed(5)).Weight = Math.Round(ChemWeight, 6)
                                PoolSettings.CatalogStore.CalciumIncreasers(ChemsUsed(5)).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2
                            Else
                                PoolSettings.CatalogStore.CalciumIncreasers(ChemsUsed(5)).Weight = Math.Round(StoredWeight, 6)
                                PoolSettings.CatalogStore.CalciumIncreasers(ChemsUsed(5)).Weight_Metric_US = PoolSettings.WeightUnit.gram_1
                            End If
                        ElseIf sChems.CalciumIncreasers(c + 1).Weight_Metric_US = PoolSettings.WeightUnit.UNDEFINED Then
                            ' An undefined stored unit takes the entry and the current unit.
                            ChemWeight = CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes5(c).Text))
                            PoolSettings.CatalogStore.CalciumIncreasers(ChemsUsed(5)).Weight = Math.Round(ChemWeight, 6)
                            If isRunning = True Then
                                PoolSettings.CatalogStore.CalciumIncreasers(ChemsUsed(5)).Weight_Metric_US = PoolSettings.WeightUnit.gram_1
                            ElseIf isRunning = False Then
                                PoolSettings.CatalogStore.CalciumIncreasers(ChemsUsed(5)).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2
                            End If
                        End If
                    ElseIf isRunning = True Then
                        ' New calcium rows keep the typed weight in the current unit.
                        ChemWeight = CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes5(c).Text))
                        PoolSettings.CatalogStore.CalciumIncreasers(ChemsUsed(5)).Weight = Math.Round(ChemWeight, 6)
                        PoolSettings.CatalogStore.CalciumIncreasers(ChemsUsed(5)).Weight_Metric_US = PoolSettings.WeightUnit.gram_1
                    ElseIf isRunning = False Then
                        ChemWeight = CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes5(c).Text))
                        PoolSettings.CatalogStore.CalciumIncreasers(ChemsUsed(5)).Weight = Math.Round(ChemWeight, 6)
                        PoolSettings.CatalogStore.CalciumIncreasers(ChemsUsed(5)).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2
                    End If
                Else
                    ' A hidden box stores weight 0 with unit 0.
                    PoolSettings.CatalogStore.CalciumIncreasers(ChemsUsed(5)).Weight = 0
                    PoolSettings.CatalogStore.CalciumIncreasers(ChemsUsed(5)).Weight_Metric_US = 0
                End If
            End If
        Next

        'iterate through all chem control groups
        For c As Integer = 0 To rowLimits(6)
            'iterate through controls until group is complete
            If ValidateRow(c, 6) And BrandBoxes6(c).Visible Then
                'increment count of each chem used
                ChemsUsed(6) += 1

                'increase size of Chems array
                ReDim Preserve PoolSettings.CatalogStore.CyanuricIncreasers(ChemsUsed(6))
                ' Flag shift for cyanuric increasers, bounded by the old CyanuricIncreaserCount.
                If ChemsUsed(6) <= PoolSettings.CurrentCounters.CyanuricIncreaserCount Then CyanuricIncreasersAvailable(ChemsUsed(6)) = c < PoolSettings.CurrentCounters.CyanuricIncreaserCount AndAlso CyanuricIncreasersAvailable(c + 1)

                'fill record identity content
                PoolSettings.CatalogStore.CyanuricIncreasers(ChemsUsed(6)).BrandName = BrandBoxes6(c).Text
                PoolSettings.CatalogStore.CyanuricIncreasers(ChemsUsed(6)).Description = DescriptionBoxes6(c).Text
                PoolSettings.CatalogStore.CyanuricIncreasers(ChemsUsed(6)).ChemName = ProductBoxes6(c).Text
                ' Cyanuric increasers use the tag ICA for the lookup.
                PoolSettings.CatalogStore.CyanuricIncreasers(ChemsUsed(6)).Purpose = "ICA"

                'fill in concentration ratio
                If ConcentrationBoxes6(c).Enabled And ConcentrationBoxes6(c).Text <> Utilities.GetLocalizedString("X050") Then 'if the concentration is specified then process it
                    'remove the % suffix
                    sPcent = ConcentrationBoxes6(c).Text.Replace("%", "")

                    'convert the value to integer
                    nPcent = CInt(sPcent)

                    ' Same concentration handling as the earlier categories.
                    PoolSettings.CatalogStore.CyanuricIncreasers(ChemsUsed(6)).ConcentrPcent = nPcent
                End If

                ' The same first-match lookup, keyed on ICA.
                For j As Integer = 1 To PoolSettings.LastProductIndex
                    If PoolSettings.CatalogStore.CyanuricIncreasers(ChemsUsed(6)).ChemName = PoolSettings.ChemicalProducts(j).Code And _
                    PoolSettings.CatalogStore.CyanuricIncreasers(ChemsUsed(6)).Purpose = PoolSettings.ChemicalProducts(j).Purpose Then
                        PoolSettings.CatalogStore.CyanuricIncreasers(ChemsUsed(6)).AddChemNames = PoolSettings.ChemicalProducts(j).Sku
                        PoolSettings.CatalogStore.CyanuricIncreasers(ChemsUsed(6)).ChemFormImaqe = PoolSettings.ChemicalProducts(j).ImageIndex
                        PoolSettings.CatalogStore.CyanuricIncreasers(ChemsUsed(6)).IsSolid = PoolSettings.ChemicalProducts(j).IsSolid

                        ' No density step here either: a positive percent only scales the ratio.
                        If PoolSettings.CatalogStore.CyanuricIncreasers(ChemsUsed(6)).ConcentrPcent > 0 Then
                            ' Example: a catalogue ratio of 2.5 at 50 percent gives 5.
                            PoolSettings.CatalogStore.CyanuricIncreasers(ChemsUsed(6)).EquivRatio = CSng(PoolSettings.ChemicalProducts(j).EquivRatio * (100 / PoolSettings.CatalogStore.CyanuricIncreasers(ChemsUsed(6)).ConcentrPcent))
                            Exit For 'break
                        Else
                            PoolSettings.CatalogStore.CyanuricIncreasers(ChemsUsed(6)).EquivRatio = PoolSettings.ChemicalProducts(j).EquivRatio
                        End If
                        Exit For 'break
                    End If
                Next

                ' Only Dosage is computed for this category. MaxDosage is never set, so it keeps
                ' the default of the new slot.
                PoolSettings.CatalogStore.CyanuricIncreasers(ChemsUsed(6)).Dosage = PoolSettings.FlowCurveSettings.CyanuricIncreaserFactor * PoolSettings.CatalogStore.CyanuricIncreasers(ChemsUsed(6)).EquivRatio

                'for new record/chem, add unit shape to chem array
                For k As Integer = 1 To PoolSettings.LastReadingLabelIndex
                    ' Unit names follow the same label ranges, read from ReadingBoxes6.
                    If ReadingBoxes6(c).Text = PoolSettings.ReadingLabels(k) Then
                        If k <= PoolSettings.MonthIndex Then
                            PoolSettings.CatalogStore.CyanuricIncreasers(ChemsUsed(6)).UnitSingle = PoolSettings.DoseUnitNames(2, 0)
                            PoolSettings.CatalogStore.CyanuricIncreasers(ChemsUsed(6)).UnitPlural = PoolSettings.DoseUnitNames(2, 1)
                        ElseIf k <= PoolSettings.YearIndex Then
                            PoolSettings.CatalogStore.CyanuricIncreasers(ChemsUsed(6)).UnitSingle = PoolSettings.DoseUnitNames(1, 0)
                            PoolSettings.CatalogStore.CyanuricIncreasers(ChemsUsed(6)).UnitPlural = PoolSettings.DoseUnitNames(1, 1)
                        ElseIf k <= PoolSettings.DayIndex Then
                            PoolSettings.CatalogStore.CyanuricIncreasers(ChemsUsed(6)).UnitSingle = PoolSettings.DoseUnitNames(k - (PoolSettings.DayIndex - PoolSettings.YearIndex), 0)
                            PoolSettings.CatalogStore.CyanuricIncreasers(ChemsUsed(6)).UnitPlural = PoolSettings.DoseUnitNames(k - (PoolSettings.DayIndex - PoolSettings.YearIndex), 1)
                        End If
                        PoolSettings.CatalogStore.CyanuricIncreasers(ChemsUsed(6)).UnitShape = ReadingBoxes6(c).Text
                        Exit For 'break when found
                    End If
                Next

                ' Hidden weight boxes store 0. Visible ones follow the shared rules.
                If WeightBoxes6(c).Visible = True Then
                    If c <= PoolSettings.CurrentCounters.CyanuricIncreaserCount - 1 Then 'handle transition from metric to U.S. on existing file
                        ' This is the last block in the file, so the offset adds all five earlier
                        ' counts. Example: 3, 2, 4, 1 and 2 earlier records send row c = 0 to
                        ' record 13.
                        FileGet(5, sChems.CyanuricIncreasers(c + 1), c + 1 + PoolSettings.CurrentCounters.PhReducerCount + PoolSettings.CurrentCounters.PhIncreaserCount + PoolSettings.CurrentCounters.AlkalinityReducerCount + PoolSettings.CurrentCounters.AlkalinityIncreaserCount + PoolSettings.CurrentCounters.CalciumIncreaserCount)

                        'store into chem array
                        StoredWeight = sChems.CyanuricIncreasers(c + 1).Weight

                        ' Same weight rules as the pH reducer block, applied to WeightBoxes6.
                        If isRunning = True And sChems.CyanuricIncreasers(c + 1).Weight_Metric_US = PoolSettings.WeightUnit.gram_1 Then
                            If CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes6(c).Text)) <> Math.Round(StoredWeight, 6) Then 'user changed weight, use entered value
                                ChemWeight = CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes6(c).Text))
                                PoolSettings.CatalogStore.CyanuricIncreasers(ChemsUsed(6)).Weight = Math.Round(ChemWeight, 6)
                                PoolSettings.CatalogStore.CyanuricIncreasers(ChemsUsed(6)).Weight_Metric_US = PoolSettings.WeightUnit.gram_1
                            Else 'default to value in it's stored format
                                PoolSettings.CatalogStore.CyanuricIncreasers(ChemsUsed(6)).Weight = Math.Round(StoredWeight, 6)
                                PoolSettings.CatalogStore.CyanuricIncreasers(ChemsUsed(6)).Weight_Metric_US = PoolSettings.WeightUnit.gram_1
                            End If
                        ElseIf isRunning = True And sChems.CyanuricIncreasers(c + 1).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2 Then
                            ' The entry divided by Target is compared with the stored ounce weight
                            ' at two places.
                            If Math.Round(Convert.ToDouble(CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes6(c).Text))) / PoolSettings.CurrentAlkalinity.Target, 2) <> Convert.ToDouble(Math.Round(StoredWeight, 2)) Then 'user changed weight, use entered value
                                ChemWeight = CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes6(c).Text))
                                PoolSettings.CatalogStore.CyanuricIncreasers(ChemsUsed(6)).Weight = Math.Round(ChemWeight, 6)
                                PoolSettings.CatalogStore.CyanuricIncreasers(ChemsUsed(6)).Weight_Metric_US = PoolSettings.WeightUnit.gram_1
                            Else 'user did not change weight, use retrieved value
                                PoolSettings.CatalogStore.CyanuricIncreasers(ChemsUsed(6)).Weight = Math.Round(StoredWeight, 6)
                                PoolSettings.CatalogStore.CyanuricIncreasers(ChemsUsed(6)).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2
                            End If
                        ElseIf isRunning = False And sChems.CyanuricIncreasers(c + 1).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2 Then
                            If CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes6(c).Text)) <> Math.Round(StoredWeight, 6) Then
                                ChemWeight = CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes6(c).Text))
                                PoolSettings.CatalogStore.CyanuricIncreasers(ChemsUsed(6)).Weight = Math.Round(ChemWeight, 6)
                                PoolSettings.CatalogStore.CyanuricIncreasers(ChemsUsed(6)).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2
                            Else
                                PoolSettings.CatalogStore.CyanuricIncreasers(ChemsUsed(6)).Weight = Math.Round(StoredWeight, 6)
                                PoolSettings.CatalogStore.CyanuricIncreasers(ChemsUsed(6)).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2
                            End If
                        ElseIf isRunning = False And sChems.CyanuricIncreasers(c + 1).Weight_Metric_US = PoolSettings.WeightUnit.gram_1 Then
                            ' The entry times Target is compared with the stored gram weight at
                            ' two places.
                            If Math.Round(Convert.ToDouble(CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes6(c).Text))) * PoolSettings.CurrentAlkalinity.Target, 2) <> Convert.ToDouble(Math.Round(StoredWeight, 2)) Then 'Ounce to grams
                                ChemWeight = CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes6(c).Text))
                                PoolSettings.CatalogStore.CyanuricIncreasers(ChemsUsed(6)).Weight = Math.Round(ChemWeight, 6)
                                PoolSettings.CatalogStore.CyanuricIncreasers(ChemsUsed(6)).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2
                            Else
                                PoolSettings.CatalogStore.CyanuricIncreasers(ChemsUsed(6)).Weight = Math.Round(StoredWeight, 6)
                                PoolSettings.CatalogStore.CyanuricIncreasers(ChemsUsed(6)).Weight_Metric_US = PoolSettings.WeightUnit.gram_1
                            End If
                        ElseIf sChems.CyanuricIncreasers(c + 1).Weight_Metric_US = PoolSettings.WeightUnit.UNDEFINED Then
                            ' An undefined stored unit takes the entry and the current unit.
                            ChemWeight = CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes6(c).Text))
                            PoolSettings.CatalogStore.CyanuricIncreasers(ChemsUsed(6)).Weight = Math.Round(ChemWeight, 6)
                            If isRunning = True Then
                                PoolSettings.CatalogStore.CyanuricIncreasers(ChemsUsed(6)).Weight_Metric_US = PoolSettings.WeightUnit.gram_1
                            ElseIf isRunning = False Then
                                PoolSettings.CatalogStore.CyanuricIncreasers(ChemsUsed(6)).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2
                            End If
                        End If
                    ElseIf isRunning = True Then
                        ' New cyanuric rows keep the typed weight in the current unit.
                        ChemWeight = CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes6(c).Text))
                        PoolSettings.CatalogStore.CyanuricIncreasers(ChemsUsed(6)).Weight = Math.Round(ChemWeight, 6)
                        PoolSettings.CatalogStore.CyanuricIncreasers(ChemsUsed(6)).Weight_Metric_US = PoolSettings.WeightUnit.gram_1
                    ElseIf isRunning = False Then
                        ChemWeight = CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes6(c).Text))
                        PoolSettings.CatalogStore.CyanuricIncreasers(ChemsUsed(6)).Weight = Math.Round(ChemWeight, 6)
                        PoolSettings.CatalogStore.CyanuricIncreasers(ChemsUsed(6)).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2
                    End If
                Else
                    ' A hidden box stores weight 0 with unit 0.
                    PoolSettings.CatalogStore.CyanuricIncreasers(ChemsUsed(6)).Weight = 0
                    PoolSettings.CatalogStore.CyanuricIncreasers(ChemsUsed(6)).Weight_Metric_US = 0
                End If
            End If
        Next

        ' Holds the answer to the incomplete-row question. It is read only when currentPage is
        ' above 0.
        Dim msgAns As DialogResult
        ' A non-zero currentPage at this point triggers the question. At 0 the save continues
        ' without asking.
        If currentPage > 0 Then
            Dim s1, s2 As String
            ' Page 1 uses key T0871 and any other page uses T0872. The chosen text is passed to
            ' message M150 with the "|2" marker, and the page number with "|1".
            If currentPage = 1 Then
                s1 = "T0871"
            Else
                s1 = "T0872"
            End If
            s2 = Utilities.GetLocalizedString(s1)
            ' Other open forms are closed before the message box appears, whichever answer
            ' follows.
            Utilities.CloseOpenForms()
            ' MessageBoxDefaultButton.Button2 makes No the default, so pressing Enter abandons the
            ' save. Yes carries on with the rows as they were kept.
            msgAns = MessageBox.Show(Utilities.GetLocalizedString("M150", "|1", CStr(currentPage), "|2", s2) & vbNewLine & vbNewLine &
                        Utilities.GetLocalizedString("M151"), Utilities.GetLocalizedString("M152"), MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
            ' No leaves before file 5 is deleted, so the stored records and counts stay as they
            ' were. The options record has already been written, though. CatalogStore gets back
            ' the arrays it had, which still match the stored records and counts.
            If msgAns = DialogResult.No Then
                PoolSettings.CatalogStore = storedCatalog
                ' currentPage is cleared again on the way out, as at the start of the method.
                currentPage = 0
                Exit Sub
            End If
        End If

        'close data file
        Try
            ' File 5 is closed and the store is deleted, so the records are written to a new file
            ' with nothing left from the old layout. The empty Catch lets the save go on if either
            ' step fails.
            FileClose(5)
            Kill(Application.StartupPath & "\" & PoolSettings.ResourceName09)
        Catch
        End Try

        'restore current availability state of chems (expunge old array of data source)
        Try
            ' The rebuilt records start with IsAvailable False, so the flags captured at the start
            ' are copied back. This uses the old counts; entry i gets the flag moved to position i
            ' while its row was kept above. If fewer rows were kept than before, the first index past
            ' the new array end throws. The empty Catch then ends this category only, after the
            ' earlier entries are restored. A category with no rows kept throws at i = 1.
            For i As Integer = 1 To PoolSettings.CurrentCounters.PhReducerCount
                PoolSettings.CatalogStore.PhReducers(i).IsAvailable = PhReducersAvailable(i)
            Next
        Catch
        End Try
        ' The other five categories restore their flags in the same way, each in its own Try, so a
        ' throw in one does not skip the rest.
        Try
            ' Bounded by the old PhIncreaserCount, because the counters are not replaced until
            ' after the records are written. New rows beyond that bound keep IsAvailable False.
            For i As Integer = 1 To PoolSettings.CurrentCounters.PhIncreaserCount
                PoolSettings.CatalogStore.PhIncreasers(i).IsAvailable = PhIncreasersAvailable(i)
            Next
        Catch
        End Try
        Try
            For i As Integer = 1 To PoolSettings.CurrentCounters.AlkalinityReducerCount
                PoolSettings.CatalogStore.AlkalinityReducers(i).IsAvailable = AlkalinityReducersAvailable(i)
            Next
        Catch
        End Try
        Try
            For i As Integer = 1 To PoolSettings.CurrentCounters.AlkalinityIncreaserCount
                PoolSettings.CatalogStore.AlkalinityIncreasers(i).IsAvailable = AlkalinityIncreasersAvailable(i)
            Next
        Catch
        End Try
        Try
            For i As Integer = 1 To PoolSettings.CurrentCounters.CalciumIncreaserCount
                PoolSettings.CatalogStore.CalciumIncreasers(i).IsAvailable = CalciumIncreasersAvailable(i)
            Next
        Catch
        End Try
        ' Cyanuric increasers come last. A throw here only stops their restore, and the file write
        ' still runs.
        Try
            For i As Integer = 1 To PoolSettings.CurrentCounters.CyanuricIncreaserCount
                PoolSettings.CatalogStore.CyanuricIncreasers(i).IsAvailable = CyanuricIncreasersAvailable(i)
            Next
        Catch
        End Try

        'Open data file.
        DatastorePath = Application.StartupPath & "\" & PoolSettings.ResourceName09
        ' Random mode with fixed 400-byte records. The record numbers used by FileGet on the next
        ' save count in units of this length.
        FileOpen(5, DatastorePath, OpenMode.Random, , , 400)

        'Save chemical records with available data
        'iterate chem array for each record
        For i As Integer = 1 To ChemsUsed(1)
            ' Record number -1 writes at the current position, so each put follows the previous
            ' one. pH reducers start at record 1 and the other categories follow in loop order,
            ' which is the layout the FileGet offsets expect.
            FilePut(5, PoolSettings.CatalogStore.PhReducers(i), -1)
        Next
        ' Every loop runs from 1 to its ChemsUsed count, so slot 0 of each array is never written.
        For i As Integer = 1 To ChemsUsed(2)
            FilePut(5, PoolSettings.CatalogStore.PhIncreasers(i), -1)
        Next
        For i As Integer = 1 To ChemsUsed(3)
            FilePut(5, PoolSettings.CatalogStore.AlkalinityReducers(i), -1)
        Next
        For i As Integer = 1 To ChemsUsed(4)
            FilePut(5, PoolSettings.CatalogStore.AlkalinityIncreasers(i), -1)
        Next
        For i As Integer = 1 To ChemsUsed(5)
            FilePut(5, PoolSettings.CatalogStore.CalciumIncreasers(i), -1)
        Next
        For i As Integer = 1 To ChemsUsed(6)
            FilePut(5, PoolSettings.CatalogStore.CyanuricIncreasers(i), -1)
        Next

        'reset record counect for each chemical type array
        PoolSettings.CurrentCounters.PhReducerCount = ChemsUsed(1)
        ' The counts are replaced only after the flag restore, which still needed the old counts.
        PoolSettings.CurrentCounters.PhIncreaserCount = ChemsUsed(2)
        PoolSettings.CurrentCounters.AlkalinityReducerCount = ChemsUsed(3)
        PoolSettings.CurrentCounters.AlkalinityIncreaserCount = ChemsUsed(4)
        PoolSettings.CurrentCounters.CalciumIncreaserCount = ChemsUsed(5)
        ' The new counts are written to record 1 of file number 1 right after this. They must
        ' match the record order just written, because the next save works out its FileGet offsets
        ' from them.
        PoolSettings.CurrentCounters.CyanuricIncreaserCount = ChemsUsed(6)

        'write record counts to file
        FilePut(1, PoolSettings.CurrentCounters, 1)

        ' Three independent flags each call one method on another form. Any combination may run,
        ' in this order.
        If PoolSettings.IsExporting = True Then
            My.Forms.PoolChemistryForm.PopulateBrandCheckLists()
        End If
        If PoolSettings.IsChanged = True Then
            My.Forms.AcidDemandForm.ApplyLocalizedText()
        End If
        If PoolSettings.IsSelected = True Then
            My.Forms.ChlorineDosageForm.LoadProductGrid()
        End If
        ' HasChanges is cleared only on this full path. A No answer exits earlier and leaves it
        ' unchanged.
        HasChanges = False

    End Sub

#End Region
End Class
