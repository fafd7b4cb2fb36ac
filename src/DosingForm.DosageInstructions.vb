' Turns a measured value and a target value into dosing instructions for one product row. A short
' code selects the product family and direction, and the method fills the text fields of
' PoolSettings.ProductDetailList(rowCount) and sets flags in pageFlags and rowSelected. Doses are
' kept in the non-local array doseHistory, indexed from 1: entries 1 to layerCount-1 are full
' layers and the last entry is a final layer. Each branch first rebalances these layers, then a
' shared section reshapes them into whole product units with Utilities.SplitDoseQuantities and
' renders weights, volumes and unit counts. Callers must make rowCount a valid ProductDetailList
' index and, except when left_test reloads it, must fill doseHistory before the call.
Option Strict Off
Option Explicit On
Partial Public Class DosingForm
    Inherits System.Windows.Forms.Form
#Region "Assessment Formulas"
    ''' <summary>
    ''' Every path returns an empty string, so the real output is what gets written into
    ''' ProductDetailList(rowCount), pageFlags(rowCount), rowSelected(rowCount) and doseHistory.
    ''' Str_Renamed picks the branch. TR is inserted into the whole-unit and unrealistic-dose
    ''' messages. The Level pair drives the displayed change, and the Dose pair drives handling
    ''' notes and limit warnings. layerCount is passed ByVal, so rebalancing changes only the local
    ''' count, while doseHistory keeps the reshaped doses after the call.
    ''' </summary>
    Private Function BuildDosageInstructions(ByVal Str_Renamed As String, ByVal TR As String, ByVal currentLevel As Decimal, ByVal targetLevel As Decimal, ByVal currentDose As Decimal, ByVal targetDose As Decimal, ByVal layerCount As Integer, ByVal layerIndex As Integer, ByVal left_test As Boolean) As Object
        ' Both levels are rounded to two decimals before they are compared, so levels that agree
        ' to two decimals count as no change, and the row is left untouched.
        If Math.Round(targetLevel, 2) - Math.Round(currentLevel, 2) = 0 Then
            Return ""
        End If
        ' Keeps the unit text in TextParameters in step with the numeric Concentr_Main setting.
        ' Values other than 1 and 2 leave the text as it was. Several Brand and Handling lines
        ' below append this text after an amount.
        Select Case PoolSettings.SecondaryProfile.MainParameters.Concentr_Main
            Case 1
                PoolSettings.SecondaryProfile.TextParameters.Concentr_Main = PoolSettings.ChemicalNames(1)
            Case 2
                PoolSettings.SecondaryProfile.TextParameters.Concentr_Main = PoolSettings.ChemicalNames(2)
        End Select

        ' zax becomes True only after SplitDoseQuantities has been asked to reshape the doses in
        ' the one-to-five-layer paths. It is passed to FormatWeight so those texts can reflect the
        ' reshaping.
        Dim zax As Boolean
        ' StartEtage ends up as the dose of one full layer. concentration and productIndex end up
        ' as the catalogue percentage and the catalogue index of the chosen product.
        Dim StartEtage, i, concentration As Integer
        Dim layers As Integer()
        Dim productIndex As Integer
        Dim volumeText, comboText, warningText, Protocol_sequence As String
        ' SNP holds the catalogue Weight of one product unit. Every unit-count step in the shared
        ' section is guarded by SNP > 0, so a zero weight skips unit counting and splitting
        ' entirely.
        Dim SNP As Single
        ' wp accumulates the doses of the full layers, so wp + doseHistory(layerCount) is the
        ' whole dose throughout the shared section.
        Dim wp As Integer
        Dim resultStr As String = ""
        ' Each branch fills TabStr slots. The shared section reads slots 9, 12, 14, 15 and 16: 14
        ' and 15 are the singular and plural unit names, and 9, 12 and 16 feed the statement built
        ' for six or more layers.
        Dim TabStr(20) As String
        Dim wholeUnitStr As String
        Dim layerText, lastLayerText As String
        ' prod_addition holds one display string per layer, in layer order, for
        ' Utilities.ParseWeightText.
        Dim prod_addition As String()
        ' prod_combi_str is declared Object, so under Option Strict Off its comparisons and
        ' concatenations below are resolved at run time.
        Dim prod_combi_str As Object
        Dim prod_combi_str2 As String

        i = 0
        wp = 0
        StartEtage = 0
        ' Protocol_sequence keeps the code for the formatting helpers. Later tests use both it and
        ' Str_Renamed, and the two always hold the same value.
        Protocol_sequence = Str_Renamed
        concentration = 0
        productIndex = 0
        ' Grows both flag arrays so that rowCount is a valid index, keeping the flags of earlier
        ' rows. The flags for this row are set only in the shared section.
        ReDim Preserve pageFlags(rowCount)
        ReDim Preserve rowSelected(rowCount)

        '===============================================================================================
        'START CALCULATION
        '===============================================================================================
        If Str_Renamed = "CHp" Then

            ' With left_test set, the doses are reloaded from lineCounts. ReDim without Preserve
            ' discards the previous doses, and index 0 stays unused. Without left_test,
            ' doseHistory keeps what the caller left in it.
            If left_test Then
                ReDim doseHistory(layerCount)
                For i = 1 To layerCount
                    doseHistory(i) = lineCounts(i)
                Next
            End If

            ' Name is a fixed label, Category is the brand of the calcium product selected by
            ' allowIntegerIncrease, and Brand states the size of the rise in the main
            ' concentration unit.
            PoolSettings.ProductDetailList(rowCount).Name = Utilities.GetLocalizedString("T1302")
            PoolSettings.ProductDetailList(rowCount).Category = PoolSettings.CatalogStore.CalciumIncreasers(allowIntegerIncrease).BrandName
            ' Format with "0" rounds the rise to a whole number for display. The raising codes
            ' subtract current from target so the amount is positive.
            volumeText = Format(targetLevel - currentLevel, "0") 'volume to add
            PoolSettings.ProductDetailList(rowCount).Brand = Utilities.GetLocalizedString("T1303", "|1", volumeText & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.TextParameters.Concentr_Main)
            PoolSettings.ProductDetailList(rowCount).Warning = Utilities.GetLocalizedString("T1304") & PoolSettings.SpaceText & Utilities.GetLocalizedString("T1305")
            TabStr(14) = PoolSettings.CatalogStore.CalciumIncreasers(allowIntegerIncrease).UnitSingle
            TabStr(15) = PoolSettings.CatalogStore.CalciumIncreasers(allowIntegerIncrease).UnitPlural
            ' The unit weight of the product drives every unit-count and splitting step in the
            ' shared section.
            SNP = CSng(PoolSettings.CatalogStore.CalciumIncreasers(allowIntegerIncrease).Weight)
            TabStr(0) = Utilities.GetLocalizedString("T1306") & PoolSettings.SpaceText
            TabStr(1) = Utilities.GetLocalizedString("T1307")
            TabStr(3) = PoolSettings.SpaceText & Utilities.GetLocalizedString("T1308") & PoolSettings.SpaceText & Utilities.GetLocalizedString("T1309") & vbCrLf & Utilities.GetLocalizedString("T1310")
            ' Symbol repeats the texts placed in TabStr(1) and TabStr(3), joined with spaces and a
            ' line break.
            PoolSettings.ProductDetailList(rowCount).Symbol = Utilities.GetLocalizedString("T1307") & PoolSettings.SpaceText & Utilities.GetLocalizedString("T1308") & PoolSettings.SpaceText & Utilities.GetLocalizedString("T1309") & vbCrLf & Utilities.GetLocalizedString("T1310")
            TabStr(2) = Format(targetLevel - currentLevel, "0")
            ' The last layer's dose is formatted here, before the rebalancing below changes it.
            TabStr(5) = Format(doseHistory(layerCount), "#,##0")
            TabStr(7) = Format(targetLevel, "0")
            TabStr(9) = Utilities.GetLocalizedString("T1311")
            TabStr(12) = PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main)
            ' Rounds the target minus 20 to the nearest ten, using banker's rounding on the
            ' tenths. A target of 300 gives 28, so 280. A target of 315 gives 29.5, which rounds
            ' to 30, so 300.
            TabStr(16) = Utilities.GetLocalizedString("T1318", "|1", CStr(Int(Math.Round((targetLevel - 20) / 10, MidpointRounding.ToEven) * 10)))
            TabStr(13) = ""

            ' Rebalances the layers before any unit splitting. A tiny last layer is folded into
            ' the full layers, and a nearly full last layer is spread evenly with a new empty
            ' layer appended. Anything in between is left as it is.
            If layerCount > 1 Then
                ' When the last layer holds at most a tenth of the first, its dose is shared among
                ' the full layers. With doses 500, 500 and 40, each full layer gets CInt(500 + 40
                ' / 2) = 520, and the last layer becomes 0.
                If doseHistory(layerCount) <= 0.1 * doseHistory(1) Then
                    For i = 1 To layerCount - 1
                        doseHistory(i) = CInt(doseHistory(i) + doseHistory(layerCount) / (layerCount - 1))
                    Next
                    doseHistory(layerCount) = 0
                    ' With only two layers, folding leaves a single layer, so the count drops and
                    ' the array shrinks. Doses 500 and 40 become one layer of 540. wp then stays
                    ' 0, because the summing loop below runs from 1 to 0.
                    If layerCount = 2 Then 'dans ce cas pas de deuxieme essai
                        layerCount -= 1
                        ReDim Preserve doseHistory(layerCount)
                    End If
                ElseIf doseHistory(layerCount) > 0.9 * doseHistory(1) Then
                    'Ajoute un etage
                    Dim layerSum As Integer
                    ' The last layer is above nine tenths of the first here. All doses are
                    ' averaged, and an empty layer is appended so that every dose counts as a full
                    ' layer. For example, 500 and 480 sum to 980, each becomes 490, and layerCount
                    ' goes from 2 to 3 with doseHistory(3) = 0.
                    For i = 1 To layerCount
                        layerSum += doseHistory(i)
                    Next
                    For i = 1 To layerCount
                        doseHistory(i) = CInt(layerSum / layerCount)
                    Next
                    layerCount += 1
                    ReDim Preserve doseHistory(layerCount)
                    doseHistory(layerCount) = 0
                End If
                ' wp sums the full layers, and StartEtage is their mean rounded by CInt. Both stay
                ' 0 when only one layer is left.
                For i = 1 To layerCount - 1
                    wp += doseHistory(i)
                Next
                If layerCount > 1 Then
                    StartEtage = CInt(wp / (layerCount - 1))
                End If
            End If
            ' concentration and productIndex tell FormatLabelPart, FormatSpeciesSuffix and
            ' FormatDoseVolume which catalogue entry the amounts belong to.
            concentration = PoolSettings.CatalogStore.CalciumIncreasers(allowIntegerIncrease).ConcentrPcent
            productIndex = allowIntegerIncrease

        ElseIf Str_Renamed = "CAp" Then

            ' The cyanuric branch follows the same flow as CHp, but doseHistory is never reloaded
            ' here, so the caller's doses are used directly.
            PoolSettings.ProductDetailList(rowCount).Name = Utilities.GetLocalizedString("T1313")
            PoolSettings.ProductDetailList(rowCount).Category = PoolSettings.CatalogStore.CyanuricIncreasers(allowAlternateIncrease).BrandName
            volumeText = Format(targetLevel - currentLevel, "0") 'volume to add
            PoolSettings.ProductDetailList(rowCount).Brand = Utilities.GetLocalizedString("T1314", "|1", volumeText & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.TextParameters.Concentr_Main)
            TabStr(14) = PoolSettings.CatalogStore.CyanuricIncreasers(allowAlternateIncrease).UnitSingle
            TabStr(15) = PoolSettings.CatalogStore.CyanuricIncreasers(allowAlternateIncrease).UnitPlural
            ' The unit weight comes from the CyanuricIncreasers entry selected by
            ' allowAlternateIncrease.
            SNP = CSng(PoolSettings.CatalogStore.CyanuricIncreasers(allowAlternateIncrease).Weight)
            TabStr(0) = Utilities.GetLocalizedString("T1315") & PoolSettings.SpaceText
            ' A Weight of zero and a positive Weight select different Hazard and Symbol texts. A
            ' zero weight also makes SNP zero, so this product skips unit counting later.
            If PoolSettings.CatalogStore.CyanuricIncreasers(allowAlternateIncrease).Weight = 0 Then
                Dim TempStr As String
                PoolSettings.ProductDetailList(rowCount).Hazard = Utilities.GetLocalizedString("T1316") & PoolSettings.SpaceText & Utilities.GetLocalizedString("T1317") & vbCrLf
                ' The temperature put into TempStr is 60 followed by ProductDescriptions(2) for
                ' Temperature_Main 2. For Temperature_Main 1, it is 60 passed through
                ' CelsiusToFahrenheit, followed by ProductDescriptions(1).
                If PoolSettings.SecondaryProfile.MainParameters.Temperature_Main = 2 Then
                    TempStr = Utilities.GetLocalizedString("T1318", "|1", "60" & PoolSettings.ProductDescriptions(2))
                ElseIf PoolSettings.SecondaryProfile.MainParameters.Temperature_Main = 1 Then
                    TempStr = Utilities.GetLocalizedString("T1318", "|1", CStr(Utilities.CelsiusToFahrenheit(60)) & PoolSettings.ProductDescriptions(1))
                End If
                ' Hazard is extended, not replaced, so the brand and temperature sentence follows
                ' the opening sentence set just above.
                PoolSettings.ProductDetailList(rowCount).Hazard &= Utilities.GetLocalizedString("T1319", "|1", PoolSettings.CatalogStore.CyanuricIncreasers(allowAlternateIncrease).BrandName, "|2", TempStr) & PoolSettings.SpaceText & Utilities.GetLocalizedString("T1320")
                PoolSettings.ProductDetailList(rowCount).Symbol = Utilities.GetLocalizedString("T1321") & PoolSettings.SpaceText & Utilities.GetLocalizedString("T1308") & PoolSettings.SpaceText & Utilities.GetLocalizedString("T1309") & vbCrLf & Utilities.GetLocalizedString("T1322")
            ElseIf PoolSettings.CatalogStore.CyanuricIncreasers(allowAlternateIncrease).Weight > 0 Then
                ' For units with a weight, the hazard text names the brand and the plural unit
                ' instead of a temperature.
                PoolSettings.ProductDetailList(rowCount).Hazard = Utilities.GetLocalizedString("T1323", "|1", PoolSettings.CatalogStore.CyanuricIncreasers(allowAlternateIncrease).BrandName, "|2", PoolSettings.CatalogStore.CyanuricIncreasers(allowAlternateIncrease).UnitPlural)
                PoolSettings.ProductDetailList(rowCount).Symbol = Utilities.GetLocalizedString("T1324") & PoolSettings.SpaceText & Utilities.GetLocalizedString("T1325") & PoolSettings.SpaceText & Utilities.GetLocalizedString("T1309") & vbCrLf & Utilities.GetLocalizedString("T1326")
            End If
            TabStr(2) = Format(targetLevel - currentLevel, "0")
            ' As in the CHp branch, the last dose is captured before rebalancing.
            TabStr(5) = Format(doseHistory(layerCount), "#,##0")
            TabStr(7) = Format(targetLevel, "0")
            TabStr(9) = Utilities.GetLocalizedString("T0321")
            TabStr(12) = PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main)
            TabStr(13) = ""
            ' Same rebalancing as in the CHp branch: fold a last layer of at most a tenth of the
            ' first, or spread and append when it is above nine tenths.
            If layerCount > 1 Then
                If doseHistory(layerCount) <= 0.1 * doseHistory(1) Then
                    For i = 1 To layerCount - 1
                        doseHistory(i) = CInt(doseHistory(i) + doseHistory(layerCount) / (layerCount - 1))
                    Next
                    doseHistory(layerCount) = 0
                    If layerCount = 2 Then 'dans ce cas pas de deuxieme essai
                        layerCount -= 1
                        ReDim Preserve doseHistory(layerCount)
                    End If
                ElseIf doseHistory(layerCount) > 0.9 * doseHistory(1) Then
                    'Ajoute un etage
                    Dim layerSum As Integer
                    For i = 1 To layerCount
                        layerSum += doseHistory(i)
                    Next
                    For i = 1 To layerCount
                        doseHistory(i) = CInt(layerSum / layerCount)
                    Next
                    layerCount += 1
                    ReDim Preserve doseHistory(layerCount)
                    doseHistory(layerCount) = 0
                End If
                For i = 1 To layerCount - 1
                    wp += doseHistory(i)
                Next
                If layerCount > 1 Then
                    StartEtage = CInt(wp / (layerCount - 1))
                End If
            End If
            ' No TabStr(16) estimate is built in this branch, unlike the other raising codes.
            concentration = PoolSettings.CatalogStore.CyanuricIncreasers(allowAlternateIncrease).ConcentrPcent
            productIndex = allowAlternateIncrease

        ElseIf Str_Renamed = "TAp" Then

            ' The alkalinity increase uses agentIndex to select the AlkalinityIncreasers entry.
            PoolSettings.ProductDetailList(rowCount).Name = Utilities.GetLocalizedString("T1327")
            PoolSettings.ProductDetailList(rowCount).Category = PoolSettings.CatalogStore.AlkalinityIncreasers(agentIndex).BrandName
            volumeText = Format(targetLevel - currentLevel, "0") 'volume to add
            PoolSettings.ProductDetailList(rowCount).Brand = Utilities.GetLocalizedString("T1328", "|1", volumeText & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.TextParameters.Concentr_Main)
            ' The Handling note with the dose difference is written only for a difference of at
            ' least 0.01, formatted to two decimals. Smaller changes leave Handling as it was.
            If targetDose - currentDose >= 0.01 Then
                PoolSettings.ProductDetailList(rowCount).Handling = Utilities.GetLocalizedString("T1329") & PoolSettings.SpaceText
                PoolSettings.ProductDetailList(rowCount).Handling &= Format(targetDose - currentDose, "0.00")
            End If
            PoolSettings.ProductDetailList(rowCount).Warning = Utilities.GetLocalizedString("T1304") & PoolSettings.SpaceText & Utilities.GetLocalizedString("T1330")
            TabStr(14) = PoolSettings.CatalogStore.AlkalinityIncreasers(agentIndex).UnitSingle
            TabStr(15) = PoolSettings.CatalogStore.AlkalinityIncreasers(agentIndex).UnitPlural
            SNP = CSng(PoolSettings.CatalogStore.AlkalinityIncreasers(agentIndex).Weight)
            TabStr(0) = Utilities.GetLocalizedString("T1331") & PoolSettings.SpaceText
            TabStr(1) = Utilities.GetLocalizedString("T1332") & PoolSettings.SpaceText
            TabStr(2) = Format(targetLevel - currentLevel, "0")
            ' TabStr(3) and TabStr(6) both hold the dose change to two decimals, and TabStr(8)
            ' holds the target dose to one decimal.
            TabStr(3) = Format(targetDose - currentDose, "0.00") 'dosage
            TabStr(5) = Format(doseHistory(layerCount), "#,##0")
            TabStr(6) = Format(targetDose - currentDose, "0.00")
            TabStr(7) = Format(targetLevel, "0")
            TabStr(8) = Format(targetDose, "0.0")
            TabStr(9) = Utilities.GetLocalizedString("X063")
            TabStr(10) = Utilities.GetLocalizedString("X064")
            TabStr(12) = PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main)
            ' Same rounding to tens as in the CHp branch: a target of 90 gives 70 / 10 = 7, so 70.
            TabStr(16) = Utilities.GetLocalizedString("T1318", "|1", CStr(Int(Math.Round((targetLevel - 20) / 10, MidpointRounding.ToEven) * 10)))
            TabStr(13) = ""

            ' Same layer rebalancing as in the CHp branch, applied to the caller's doseHistory.
            If layerCount > 1 Then
                If doseHistory(layerCount) <= 0.1 * doseHistory(1) Then
                    For i = 1 To layerCount - 1
                        doseHistory(i) = CInt(doseHistory(i) + doseHistory(layerCount) / (layerCount - 1))
                    Next
                    doseHistory(layerCount) = 0
                    If layerCount = 2 Then 'dans ce cas pas de deuxieme essai
                        layerCount -= 1
                        ReDim Preserve doseHistory(layerCount)
                    End If
                ElseIf doseHistory(layerCount) > 0.9 * doseHistory(1) Then
                    'Ajoute un etage
                    Dim layerSum As Integer
                    For i = 1 To layerCount
                        layerSum += doseHistory(i)
                    Next
                    For i = 1 To layerCount
                        doseHistory(i) = CInt(layerSum / layerCount)
                    Next
                    layerCount += 1
                    ReDim Preserve doseHistory(layerCount)
                    doseHistory(layerCount) = 0
                End If
                For i = 1 To layerCount - 1
                    wp += doseHistory(i)
                Next
                If layerCount > 1 Then
                    StartEtage = CInt(wp / (layerCount - 1))
                End If
            End If
            concentration = PoolSettings.CatalogStore.AlkalinityIncreasers(agentIndex).ConcentrPcent
            productIndex = agentIndex

        ElseIf Str_Renamed = "TAm" Then

            ' Lowering alkalinity uses allowChemDecrease to select the AlkalinityReducers entry.
            PoolSettings.ProductDetailList(rowCount).Name = Utilities.GetLocalizedString("T1333")
            PoolSettings.ProductDetailList(rowCount).Category = PoolSettings.CatalogStore.AlkalinityReducers(allowChemDecrease).BrandName
            ' The lowering codes reverse the subtraction so the shown amount stays positive. A
            ' current level of 150 with a target of 120 shows "30".
            volumeText = Format(currentLevel - targetLevel, "0") 'volume to take out
            PoolSettings.ProductDetailList(rowCount).Brand = Utilities.GetLocalizedString("T1334", "|1", volumeText & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.TextParameters.Concentr_Main)
            ' As in the raising branch, the note appears only for a difference of at least 0.01,
            ' computed as current minus target.
            If currentDose - targetDose >= 0.01 Then
                PoolSettings.ProductDetailList(rowCount).Handling = Utilities.GetLocalizedString("T1335") & PoolSettings.SpaceText
                PoolSettings.ProductDetailList(rowCount).Handling &= Format(currentDose - targetDose, "0.00")
            End If
            PoolSettings.ProductDetailList(rowCount).Warning = Utilities.GetLocalizedString("T1304") & PoolSettings.SpaceText & Utilities.GetLocalizedString("T1330")
            TabStr(14) = PoolSettings.CatalogStore.AlkalinityReducers(allowChemDecrease).UnitSingle
            TabStr(15) = PoolSettings.CatalogStore.AlkalinityReducers(allowChemDecrease).UnitPlural
            SNP = CSng(PoolSettings.CatalogStore.AlkalinityReducers(allowChemDecrease).Weight)
            TabStr(0) = Utilities.GetLocalizedString("T1336") & PoolSettings.SpaceText
            TabStr(1) = Utilities.GetLocalizedString("T1337") & PoolSettings.SpaceText
            TabStr(2) = Format(currentLevel - targetLevel, "0")
            TabStr(3) = Format(currentDose - targetDose, "0.00") 'dosage
            TabStr(5) = Format(doseHistory(layerCount), "#,##0")
            TabStr(6) = Format(currentDose - targetDose, "0.00")
            TabStr(7) = Format(targetLevel, "0")
            TabStr(8) = Format(targetDose, "0.0")
            TabStr(9) = Utilities.GetLocalizedString("X063")
            TabStr(10) = Utilities.GetLocalizedString("X064")
            TabStr(12) = PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main)
            TabStr(13) = ""
            ' Rounds the target plus 20 to the nearest ten and uses the lowering key T1338. A
            ' target of 80 gives 100 / 10 = 10, so 100.
            TabStr(16) = Utilities.GetLocalizedString("T1338", "|1", CStr(Int(Math.Round((targetLevel + 20) / 10, MidpointRounding.ToEven) * 10)))
            ' Same layer rebalancing as in the CHp branch.
            If layerCount > 1 Then
                If doseHistory(layerCount) <= 0.1 * doseHistory(1) Then
                    For i = 1 To layerCount - 1
                        doseHistory(i) = CInt(doseHistory(i) + doseHistory(layerCount) / (layerCount - 1))
                    Next
                    doseHistory(layerCount) = 0
                    If layerCount = 2 Then 'dans ce cas pas de deuxieme essai
                        layerCount -= 1
                        ReDim Preserve doseHistory(layerCount)
                    End If
                ElseIf doseHistory(layerCount) > 0.9 * doseHistory(1) Then
                    'Ajoute un etage
                    Dim layerSum As Integer
                    For i = 1 To layerCount
                        layerSum += doseHistory(i)
                    Next
                    For i = 1 To layerCount
                        doseHistory(i) = CInt(layerSum / layerCount)
                    Next
                    layerCount += 1
                    ReDim Preserve doseHistory(layerCount)
                    doseHistory(layerCount) = 0
                End If
                For i = 1 To layerCount - 1
                    wp += doseHistory(i)
                Next
                If layerCount > 1 Then
                    StartEtage = CInt(wp / (layerCount - 1))
                End If
            End If
            concentration = PoolSettings.CatalogStore.AlkalinityReducers(allowChemDecrease).ConcentrPcent
            productIndex = allowChemDecrease

        ElseIf Str_Renamed = "pHp" Then

            ' With left_test set, the pH-raising doses are reloaded from columnWidths, discarding
            ' the previous array.
            If left_test Then
                ReDim doseHistory(layerCount)
                For i = 1 To layerCount
                    doseHistory(i) = columnWidths(i)
                Next
            End If

            PoolSettings.ProductDetailList(rowCount).Name = Utilities.GetLocalizedString("T1339")
            PoolSettings.ProductDetailList(rowCount).Category = PoolSettings.CatalogStore.PhIncreasers(allowDecimalIncrease).BrandName
            ' pH changes are shown with two decimals, and unlike the other codes the Brand text
            ' gets no unit appended.
            volumeText = Format(targetLevel - currentLevel, "0.00")
            PoolSettings.ProductDetailList(rowCount).Brand = Utilities.GetLocalizedString("T1340", "|1", volumeText)
            PoolSettings.ProductDetailList(rowCount).Warning = Utilities.GetLocalizedString("T1304") & PoolSettings.SpaceText & Utilities.GetLocalizedString("T1330")
            ' In the pH branches, the Handling note is written only for a dose difference of at
            ' least 1. The difference is rounded to a whole number and followed by the main
            ' concentration unit and a full stop. The high-dosage check at the end may replace or
            ' clear it.
            If targetDose - currentDose >= 1 Then
                PoolSettings.ProductDetailList(rowCount).Handling = Utilities.GetLocalizedString("T1341") & PoolSettings.SpaceText
                PoolSettings.ProductDetailList(rowCount).Handling &= Format(targetDose - currentDose, "0")
                PoolSettings.ProductDetailList(rowCount).Handling &= PoolSettings.SpaceText & PoolSettings.SecondaryProfile.TextParameters.Concentr_Main & "."
            End If

            TabStr(14) = PoolSettings.CatalogStore.PhIncreasers(allowDecimalIncrease).UnitSingle
            TabStr(15) = PoolSettings.CatalogStore.PhIncreasers(allowDecimalIncrease).UnitPlural
            SNP = CSng(PoolSettings.CatalogStore.PhIncreasers(allowDecimalIncrease).Weight)
            TabStr(0) = Utilities.GetLocalizedString("T1342") & PoolSettings.SpaceText
            TabStr(1) = Utilities.GetLocalizedString("T1343") & PoolSettings.SpaceText
            TabStr(2) = Format(targetLevel - currentLevel, "0.00")
            TabStr(3) = Format(targetDose - currentDose, "0") 'dosage
            TabStr(5) = Format(doseHistory(layerCount), "#,##0")
            TabStr(6) = Format(targetDose - currentDose, "0") 'dosage
            ' The pH target is shown with one decimal, and the target dose as a whole number.
            TabStr(7) = Format(targetLevel, "0.0")
            TabStr(8) = Format(targetDose, "0")
            TabStr(9) = Utilities.GetLocalizedString("X064")
            TabStr(10) = Utilities.GetLocalizedString("X063")
            ' The pH codes put the chemical name in TabStr(13) and blank TabStr(12). The statement
            ' built for six or more layers therefore gets no chemical name from TabStr(12).
            TabStr(13) = PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main)
            TabStr(12) = ""
            ' Same layer rebalancing as in the CHp branch, on the doses as loaded above.
            If layerCount > 1 Then
                If doseHistory(layerCount) <= 0.1 * doseHistory(1) Then
                    For i = 1 To layerCount - 1
                        doseHistory(i) = CInt(doseHistory(i) + doseHistory(layerCount) / (layerCount - 1))
                    Next
                    doseHistory(layerCount) = 0
                    If layerCount = 2 Then 'dans ce cas pas de deuxieme essai
                        layerCount -= 1
                        ReDim Preserve doseHistory(layerCount)
                    End If
                ElseIf doseHistory(layerCount) > 0.9 * doseHistory(1) Then
                    'Ajoute un etage
                    Dim layerSum As Integer
                    For i = 1 To layerCount
                        layerSum += doseHistory(i)
                    Next
                    For i = 1 To layerCount
                        doseHistory(i) = CInt(layerSum / layerCount)
                    Next
                    layerCount += 1
                    ReDim Preserve doseHistory(layerCount)
                    doseHistory(layerCount) = 0
                End If
                For i = 1 To layerCount - 1
                    wp += doseHistory(i)
                Next
                If layerCount > 1 Then
                    StartEtage = CInt(wp / (layerCount - 1))
                End If
            End If
            ' For six or more layers, counted after rebalancing, an intermediate pH is estimated
            ' for TabStr(16). ying is the change per layer, and ApStr is the level reached after
            ' all but k layers. For example, current 7.0, target 7.6 and six layers give ying =
            ' 0.1 and k = 2, so 7.0 + 0.1 × 4 = 7.4.
            If layerCount >= 6 Then 'add table reco pour 6 etages et plus
                Dim ying As Single
                Dim ApStr As String
                ying = CSng((targetLevel - currentLevel) / layerCount)
                ApStr = ""
                ' Steps of 0.05 or less use a k one larger than the steps above 0.05. Within each
                ' case, k grows by one at 10, 15 and 20 layers.
                If ying <= 0.05 Then
                    If layerCount < 10 Then
                        ApStr = Format(CSng(currentLevel) + ying * (layerCount - 3), "0.0")
                    ElseIf layerCount < 15 Then
                        ApStr = Format(CSng(currentLevel) + ying * (layerCount - 4), "0.0")
                    ElseIf layerCount < 20 Then
                        ApStr = Format(CSng(currentLevel) + ying * (layerCount - 5), "0.0")
                    ElseIf layerCount >= 20 Then
                        ApStr = Format(CSng(currentLevel) + ying * (layerCount - 6), "0.0")
                    End If
                ElseIf ying > 0.05 Then
                    If layerCount < 10 Then
                        ' Larger steps use k = 2 below 10 layers, 3 below 15, 4 below 20, and 5
                        ' from 20 layers on.
                        ApStr = Format(CSng(currentLevel) + ying * (layerCount - 2), "0.0")
                    ElseIf layerCount < 15 Then
                        ApStr = Format(CSng(currentLevel) + ying * (layerCount - 3), "0.0")
                    ElseIf layerCount < 20 Then
                        ApStr = Format(CSng(currentLevel) + ying * (layerCount - 4), "0.0")
                    ElseIf layerCount >= 20 Then
                        ApStr = Format(CSng(currentLevel) + ying * (layerCount - 5), "0.0")
                    End If
                End If
                ' The estimate uses the same raising key T1318 as the CHp and TAp targets.
                TabStr(16) = Utilities.GetLocalizedString("T1318", "|1", ApStr)
            End If
            ' pH products carry their own ConcentrPcent. When it is positive, the shared section
            ' adds liquid volumes per layer.
            concentration = PoolSettings.CatalogStore.PhIncreasers(allowDecimalIncrease).ConcentrPcent
            productIndex = allowDecimalIncrease

        ElseIf Str_Renamed = "pHm" Then

            ' With left_test set, the pH-lowering doses are reloaded from rowOffsets, discarding
            ' the previous array.
            If left_test Then
                ReDim doseHistory(layerCount)
                For i = 1 To layerCount
                    doseHistory(i) = rowOffsets(i)
                Next
            End If
            PoolSettings.ProductDetailList(rowCount).Name = Utilities.GetLocalizedString("T1344")
            PoolSettings.ProductDetailList(rowCount).Category = PoolSettings.CatalogStore.PhReducers(allowDecimalDecrease).BrandName
            ' The fall is shown as current minus target with two decimals, with no unit.
            volumeText = Format(currentLevel - targetLevel, "0.00")
            PoolSettings.ProductDetailList(rowCount).Brand = Utilities.GetLocalizedString("T1345", "|1", volumeText)
            PoolSettings.ProductDetailList(rowCount).Warning = Utilities.GetLocalizedString("T1304") & PoolSettings.SpaceText & Utilities.GetLocalizedString("T1330")
            ' Same rule as in pHp: the note needs a fall of at least 1 and may later be replaced
            ' or cleared by the high-dosage check.
            If currentDose - targetDose >= 1 Then
                PoolSettings.ProductDetailList(rowCount).Handling = Utilities.GetLocalizedString("T1346") & PoolSettings.SpaceText
                PoolSettings.ProductDetailList(rowCount).Handling &= Format(currentDose - targetDose, "0")
                PoolSettings.ProductDetailList(rowCount).Handling &= PoolSettings.SpaceText & PoolSettings.SecondaryProfile.TextParameters.Concentr_Main & "."
            End If
            TabStr(14) = PoolSettings.CatalogStore.PhReducers(allowDecimalDecrease).UnitSingle
            TabStr(15) = PoolSettings.CatalogStore.PhReducers(allowDecimalDecrease).UnitPlural
            SNP = CSng(PoolSettings.CatalogStore.PhReducers(allowDecimalDecrease).Weight)
            TabStr(0) = Utilities.GetLocalizedString("T1347") & PoolSettings.SpaceText
            TabStr(1) = Utilities.GetLocalizedString("T1348") & PoolSettings.SpaceText
            TabStr(2) = Format(targetLevel - currentLevel, "0.00")
            TabStr(3) = Format(targetDose - currentDose, "0") 'dosage
            TabStr(5) = Format(doseHistory(layerCount), "#,##0")
            TabStr(6) = Format(targetDose - currentDose, "0") 'dosage
            TabStr(7) = Format(targetLevel, "0.0")
            TabStr(8) = Format(targetDose, "0")
            TabStr(9) = Utilities.GetLocalizedString("X064")
            TabStr(10) = Utilities.GetLocalizedString("X063")
            TabStr(13) = PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main)
            TabStr(12) = ""
            ' Same layer rebalancing as in the CHp branch.
            If layerCount > 1 Then
                If doseHistory(layerCount) <= 0.1 * doseHistory(1) Then
                    For i = 1 To layerCount - 1
                        doseHistory(i) = CInt(doseHistory(i) + doseHistory(layerCount) / (layerCount - 1))
                    Next
                    doseHistory(layerCount) = 0
                    If layerCount = 2 Then 'dans ce cas pas de deuxieme essai
                        layerCount -= 1
                        ReDim Preserve doseHistory(layerCount)
                    End If
                ElseIf doseHistory(layerCount) > 0.9 * doseHistory(1) Then
                    'Ajoute un etage
                    Dim layerSum As Integer
                    For i = 1 To layerCount
                        layerSum += doseHistory(i)
                    Next
                    For i = 1 To layerCount
                        doseHistory(i) = CInt(layerSum / layerCount)
                    Next
                    layerCount += 1
                    ReDim Preserve doseHistory(layerCount)
                    doseHistory(layerCount) = 0
                End If
                For i = 1 To layerCount - 1
                    wp += doseHistory(i)
                Next
                If layerCount > 1 Then
                    StartEtage = CInt(wp / (layerCount - 1))
                End If
            End If
            ' Mirrors the pHp estimate but subtracts the per-layer step from the current level.
            ' Current 7.8, target 7.2 and six layers give ying = 0.1 and k = 2, so 7.8 − 0.1 × 4 =
            ' 7.4.
            If layerCount >= 6 Then
                Dim ying As Single
                Dim ApStr As String
                ying = CSng((currentLevel - targetLevel) / layerCount)
                ApStr = ""
                If ying <= 0.05 Then
                    If layerCount < 10 Then
                        ApStr = Format(CSng(currentLevel) - ying * (layerCount - 3), "0.0")
                    ElseIf layerCount < 15 Then
                        ApStr = Format(CSng(currentLevel) - ying * (layerCount - 4), "0.0")
                    ElseIf layerCount < 20 Then
                        ApStr = Format(CSng(currentLevel) - ying * (layerCount - 5), "0.0")
                    ElseIf layerCount >= 20 Then
                        ApStr = Format(CSng(currentLevel) - ying * (layerCount - 6), "0.0")
                    End If
                ElseIf ying > 0.05 Then
                    If layerCount < 10 Then
                        ApStr = Format(CSng(currentLevel) - ying * (layerCount - 2), "0.0")
                    ElseIf layerCount < 15 Then
                        ApStr = Format(CSng(currentLevel) - ying * (layerCount - 3), "0.0")
                    ElseIf layerCount < 20 Then
                        ApStr = Format(CSng(currentLevel) - ying * (layerCount - 4), "0.0")
                    ElseIf layerCount >= 20 Then
                        ApStr = Format(CSng(currentLevel) - ying * (layerCount - 5), "0.0")
                    End If
                End If
                ' The lowering estimate uses key T1338, like TAm.
                TabStr(16) = Utilities.GetLocalizedString("T1338", "|1", ApStr)
            End If
            concentration = PoolSettings.CatalogStore.PhReducers(allowDecimalDecrease).ConcentrPcent
            productIndex = allowDecimalDecrease
        End If

        '-----calculate product combination
        comboText = ""
        ' wholeUnitStr is the exact text that each FormatTabletCount result is compared with
        ' below. Equality leads to appending this message and setting pageFlags. Inequality leads
        ' to re-splitting the doses with SplitDoseQuantities.
        wholeUnitStr = Utilities.GetLocalizedString("T0931", "|1", TR, "|2", TabStr(15)) & vbCrLf & Utilities.GetLocalizedString("T0932")
        warningText = ""
        zax = False
        ' In the single-layer case the whole dose is added at once. wp is 0 on this path, because
        ' it is only summed while more than one layer remains, so the total passed on equals
        ' doseHistory(1).
        If layerCount = 1 Then 'cas ou on fait le mel dans un meme etage
            If SNP > 0 Then
                ' Volume_Main is cast to PoolSettings.VolumeUnit so that the unit count uses the
                ' configured unit system.
                comboText = Utilities.FormatTabletCount(CType(PoolSettings.SecondaryProfile.MainParameters.Volume_Main, PoolSettings.VolumeUnit), PoolSettings.ProductDetailList(rowCount).Category, CDec(SNP), CDec(wp + doseHistory(layerCount)), TabStr(14), TabStr(15))
            End If
            If SNP > 0 And comboText <> wholeUnitStr Then
                ' SplitDoseQuantities is asked for layerCount + 1 = 2 parts, but only element 1 of
                ' the result is kept, as the dose of the single layer. doseHistory is then rebuilt
                ' without Preserve, so no other entries survive.
                layers = Utilities.SplitDoseQuantities(wp + doseHistory(layerCount), doseHistory(layerCount), layerCount + 1, CDec(SNP), TR, TabStr(14), TabStr(15))
                layerCount = 1
                ReDim doseHistory(layerCount)
                doseHistory(1) = CInt(layers.GetValue(1))
                zax = True
            End If
            'Add prod combination text
            PoolSettings.ProductDetailList(rowCount).Description2 = FormatWeight(doseHistory(layerCount), zax)
            If SNP > 0 And comboText <> wholeUnitStr Then
                ' The unit count is redone for the new dose, this time with
                ' PoolSettings.VolumeUnit.CubicMeters_2 instead of the Volume_Main setting. It is
                ' placed before the weight, joined by " - ".
                comboText = Utilities.FormatTabletCount(PoolSettings.VolumeUnit.CubicMeters_2, PoolSettings.ProductDetailList(rowCount).Category, CDec(SNP), CDec(doseHistory(layerCount)), TabStr(14), TabStr(15))
                If comboText <> "" Then
                    PoolSettings.ProductDetailList(rowCount).Description2 = comboText & " - " & PoolSettings.ProductDetailList(rowCount).Description2
                Else
                    PoolSettings.ProductDetailList(rowCount).Description2 = PoolSettings.ProductDetailList(rowCount).Description2
                End If
            End If
            ' These three helpers append the product label, the weight suffix and the species
            ' suffix for the same dose. The texts below use the same trio in the same order.
            PoolSettings.ProductDetailList(rowCount).Description2 &= FormatLabelPart(Protocol_sequence, concentration, productIndex, doseHistory(layerCount))
            PoolSettings.ProductDetailList(rowCount).Description2 &= FormatWeightSuffix(doseHistory(layerCount))
            PoolSettings.ProductDetailList(rowCount).Description2 &= FormatSpeciesSuffix(Protocol_sequence, productIndex, concentration, doseHistory(layerCount))
            'Add combo
            If SNP > 0 And comboText = wholeUnitStr Then
                ' When the count equals the whole-unit message, the message goes on its own line,
                ' and the row is flagged in pageFlags.
                PoolSettings.ProductDetailList(rowCount).Description2 &= vbCrLf & comboText
                pageFlags(rowCount) = True
            End If
        ElseIf layerCount <= 5 And layerCount > 0 Then
            ' prod_combi_str and prod_combi_str2 collect unit counts for a full layer and for the
            ' last layer. They stay empty unless units are counted and the count differs from the
            ' whole-unit message.
            prod_combi_str = ""
            prod_combi_str2 = ""
            If SNP > 0 Then
                comboText = Utilities.FormatTabletCount(CType(PoolSettings.SecondaryProfile.MainParameters.Volume_Main, PoolSettings.VolumeUnit), PoolSettings.ProductDetailList(rowCount).Category, CDec(SNP), CDec(wp + doseHistory(layerCount)), TabStr(14), TabStr(15))
            End If
            If SNP > 0 And comboText <> wholeUnitStr Then
                ' Here StartEtage and layerCount are passed so the split can keep the layer
                ' structure. Element 0 of the result is read as the new number of layers, and the
                ' following elements as their doses.
                layers = Utilities.SplitDoseQuantities(wp + doseHistory(layerCount), StartEtage, layerCount, CDec(SNP), TR, TabStr(14), TabStr(15))
                ' layers.GetValue returns Object, so this comparison is resolved at run time. With
                ' more than one layer returned, doseHistory is rebuilt from the result, and wp is
                ' set to (layerCount - 1) times the first dose, treating all full layers as equal.
                If layers.GetValue(0) > 1 Then
                    layerCount = CInt(layers.GetValue(0))
                    ReDim doseHistory(layerCount)
                    For i = 1 To layerCount - 1
                        doseHistory(i) = CInt(layers.GetValue(i))
                    Next
                    wp = (layerCount - 1) * doseHistory(1)
                    StartEtage = doseHistory(1)
                    doseHistory(layerCount) = CInt(layers.GetValue(layerCount))
                    ' If the final dose equals a full layer's dose, an empty layer is appended.
                    ' That dose then counts among the full layers, and no separate last-layer
                    ' Disposal text is written.
                    If doseHistory(layerCount) = doseHistory(1) Then
                        layerCount += 1
                        ReDim Preserve doseHistory(layerCount)
                        doseHistory(layerCount) = 0
                    End If
                ElseIf layers.GetValue(0) = 1 Then
                    ' A single returned layer becomes one full layer plus an empty last layer.
                    ' This keeps the two-slot shape that the per-layer texts below expect.
                    layerCount = 2
                    ReDim doseHistory(layerCount)
                    doseHistory(1) = CInt(layers.GetValue(1))
                    doseHistory(2) = 0
                    wp = doseHistory(1)
                    StartEtage = doseHistory(1)
                ElseIf layers.GetValue(0) = 0 Then 'Message dose non realiste
                    ' A count of 0 leaves the layers as they were and only prepares the warning.
                    ' The warning is added to Signal further down.
                    warningText = Utilities.GetLocalizedString("T1349", "|1", TR & PoolSettings.SpaceText & TabStr(15)) & vbCrLf & Utilities.GetLocalizedString("T1350")
                End If
                ' zax is set whenever a split was attempted, including the warning case.
                zax = True
            End If
            'add product combination text
            PoolSettings.ProductDetailList(rowCount).Description2 = FormatWeight(wp + doseHistory(layerCount), zax)
            PoolSettings.ProductDetailList(rowCount).Description2 &= FormatLabelPart(Protocol_sequence, concentration, productIndex, wp + doseHistory(layerCount))
            PoolSettings.ProductDetailList(rowCount).Description2 &= FormatWeightSuffix(wp + doseHistory(layerCount))
            PoolSettings.ProductDetailList(rowCount).Description2 &= FormatSpeciesSuffix(Protocol_sequence, productIndex, concentration, wp + doseHistory(layerCount))
            layerText = ""
            lastLayerText = ""
            ' prod_addition gets layerCount slots, indexed 0 to layerCount - 1, and is refilled
            ' before each ParseWeightText call below.
            prod_addition = New String(layerCount - 1) {}
            ' When SNP is 0, metric settings (Volume_Main below 4) use FormatGramWithMeasure.
            ' Otherwise they use FormatGramWeight. Setting 4 uses FormatImperialWeight in both
            ' cases, and settings above 4 leave both texts empty.
            If SNP = 0 Then
                If PoolSettings.SecondaryProfile.MainParameters.Volume_Main < 4 Then
                    layerText = Utilities.FormatGramWithMeasure(CStr(StartEtage))
                    lastLayerText = Utilities.FormatGramWithMeasure(CStr(doseHistory(layerCount)))
                ElseIf PoolSettings.SecondaryProfile.MainParameters.Volume_Main = 4 Then
                    layerText = Utilities.FormatImperialWeight(CStr(StartEtage))
                    lastLayerText = Utilities.FormatImperialWeight(CStr(doseHistory(layerCount)))
                End If
                ' After the For loop, i equals layerCount - 1, so the following SetValue puts the
                ' last-layer text in the final slot. With three layers, slots 0 and 1 hold the
                ' full-layer text and slot 2 the last layer's.
                For i = 0 To layerCount - 2
                    prod_addition.SetValue(layerText, i)
                Next
                prod_addition.SetValue(lastLayerText, i)
                ' ParseWeightText receives the weight kind, the main unit system, the per-layer
                ' strings and layerCount - 1, which is the number of full layers.
                PoolSettings.ProductDetailList(rowCount).Description2 = Utilities.ParseWeightText(Utilities.WeightOrVolumeKind.Weight_1, CType(PoolSettings.SecondaryProfile.MainParameters.Volume_Main, PoolSettings.VolumeUnit), prod_addition, layerCount - 1)
            Else
                If PoolSettings.SecondaryProfile.MainParameters.Volume_Main < 4 Then
                    layerText = Utilities.FormatGramWeight(CStr(StartEtage))
                    lastLayerText = Utilities.FormatGramWeight(CStr(doseHistory(layerCount)))
                ElseIf PoolSettings.SecondaryProfile.MainParameters.Volume_Main = 4 Then
                    layerText = Utilities.FormatImperialWeight(CStr(StartEtage))
                    lastLayerText = Utilities.FormatImperialWeight(CStr(doseHistory(layerCount)))
                End If
                For i = 0 To layerCount - 2
                    prod_addition.SetValue(layerText, i)
                Next
                prod_addition.SetValue(lastLayerText, i)
                ' Same layout as the SNP = 0 case above, with only the metric formatter differing.
                PoolSettings.ProductDetailList(rowCount).Description2 = Utilities.ParseWeightText(Utilities.WeightOrVolumeKind.Weight_1, CType(PoolSettings.SecondaryProfile.MainParameters.Volume_Main, PoolSettings.VolumeUnit), prod_addition, layerCount - 1)
            End If
            If SNP > 0 And comboText <> wholeUnitStr Then
                ' prod_combi_str counts the units in one full layer. prod_combi_str2 counts those
                ' of the last layer, and only when that layer holds a positive dose.
                prod_combi_str = Utilities.FormatTabletCount(CType(PoolSettings.SecondaryProfile.MainParameters.Volume_Main, PoolSettings.VolumeUnit), PoolSettings.ProductDetailList(rowCount).Category, CDec(SNP), CDec(StartEtage), TabStr(14), TabStr(15))
                If layerCount > 1 And doseHistory(layerCount) > 0 Then
                    prod_combi_str2 = Utilities.FormatTabletCount(CType(PoolSettings.SecondaryProfile.MainParameters.Volume_Main, PoolSettings.VolumeUnit), PoolSettings.ProductDetailList(rowCount).Category, CDec(SNP), CDec(doseHistory(layerCount)), TabStr(14), TabStr(15))
                End If
            End If

            'complete total product concentration
            If concentration > 0 Then
                layerText = FormatDoseVolume(Protocol_sequence, PoolSettings.SecondaryProfile.MainParameters.Volume_Main, productIndex, StartEtage)
                lastLayerText = FormatDoseVolume(Protocol_sequence, PoolSettings.SecondaryProfile.MainParameters.Volume_Main, productIndex, doseHistory(layerCount))
                For i = 0 To layerCount - 2
                    prod_addition.SetValue(layerText, i)
                Next
                prod_addition.SetValue(lastLayerText, i)
                PoolSettings.ProductDetailList(rowCount).Description2 &= PoolSettings.SpaceText & Utilities.GetLocalizedString("T1301") & PoolSettings.SpaceText
                PoolSettings.ProductDetailList(rowCount).Description2 &= Utilities.ParseWeightText(Utilities.WeightOrVolumeKind.Volume_2, CType(PoolSettings.SecondaryProfile.MainParameters.Volume_Main, PoolSettings.VolumeUnit), prod_addition, layerCount - 1)
            End If
            'Add secundary product quantity
            If PoolSettings.SecondaryProfile.MainParameters.Volume_Second > 0 And Not (PoolSettings.SecondaryProfile.MainParameters.Volume_Main = PoolSettings.SecondaryProfile.MainParameters.Volume_Second) And (PoolSettings.SecondaryProfile.MainParameters.Volume_Main = 4 Or PoolSettings.SecondaryProfile.MainParameters.Volume_Second = 4) Then
                ' Volume_Second below 4 formats with the metric measure helper, and 4 formats
                ' imperially.
                If PoolSettings.SecondaryProfile.MainParameters.Volume_Second < 4 Then
                    layerText = Utilities.FormatGramWithMeasure(CStr(StartEtage))
                    lastLayerText = Utilities.FormatGramWithMeasure(CStr(doseHistory(layerCount)))
                ElseIf PoolSettings.SecondaryProfile.MainParameters.Volume_Second = 4 Then
                    layerText = Utilities.FormatImperialWeight(CStr(StartEtage))
                    lastLayerText = Utilities.FormatImperialWeight(CStr(doseHistory(layerCount)))
                End If
                For i = 0 To layerCount - 2
                    prod_addition.SetValue(layerText, i)
                Next
                prod_addition.SetValue(lastLayerText, i)
                PoolSettings.ProductDetailList(rowCount).Description2 &= PoolSettings.SpaceText & "("
                PoolSettings.ProductDetailList(rowCount).Description2 &= Utilities.ParseWeightText(Utilities.WeightOrVolumeKind.Weight_1, CType(PoolSettings.SecondaryProfile.MainParameters.Volume_Second, PoolSettings.VolumeUnit), prod_addition, layerCount - 1)
                ' The closing parenthesis is written in both arms, so the bracket stays balanced
                ' with or without the volume part.
                If concentration > 0 Then
                    layerText = FormatDoseVolume(Protocol_sequence, PoolSettings.SecondaryProfile.MainParameters.Volume_Second, productIndex, StartEtage)
                    lastLayerText = FormatDoseVolume(Protocol_sequence, PoolSettings.SecondaryProfile.MainParameters.Volume_Second, productIndex, doseHistory(layerCount))
                    For i = 0 To layerCount - 2
                        prod_addition.SetValue(layerText, i)
                    Next
                    prod_addition.SetValue(lastLayerText, i)
                    PoolSettings.ProductDetailList(rowCount).Description2 &= PoolSettings.SpaceText & Utilities.GetLocalizedString("T1301") & PoolSettings.SpaceText
                    PoolSettings.ProductDetailList(rowCount).Description2 &= Utilities.ParseWeightText(Utilities.WeightOrVolumeKind.Volume_2, CType(PoolSettings.SecondaryProfile.MainParameters.Volume_Second, PoolSettings.VolumeUnit), prod_addition, layerCount - 1)
                    PoolSettings.ProductDetailList(rowCount).Description2 &= ")"
                Else
                    PoolSettings.ProductDetailList(rowCount).Description2 &= ")"
                End If
            End If

            'Add combo
            If SNP > 0 And comboText = wholeUnitStr Then
                ' Same whole-unit handling as in the single-layer case: the message goes on its
                ' own line and pageFlags marks the row.
                PoolSettings.ProductDetailList(rowCount).Description2 &= vbCrLf & comboText
                pageFlags(rowCount) = True
            End If
            'add product combination text for first layers
            If SNP > 0 And comboText <> wholeUnitStr Then
                If prod_combi_str <> "" And prod_combi_str <> wholeUnitStr Then
                    PoolSettings.ProductDetailList(rowCount).Storage = CStr(prod_combi_str & " - " & FormatWeight(StartEtage, zax))
                Else
                    PoolSettings.ProductDetailList(rowCount).Storage = FormatWeight(StartEtage, zax)
                End If
            Else
                PoolSettings.ProductDetailList(rowCount).Storage = FormatWeight(StartEtage, zax)
            End If
            PoolSettings.ProductDetailList(rowCount).Storage &= FormatLabelPart(Protocol_sequence, concentration, productIndex, StartEtage)
            PoolSettings.ProductDetailList(rowCount).Storage &= FormatWeightSuffix(StartEtage)
            PoolSettings.ProductDetailList(rowCount).Storage &= FormatSpeciesSuffix(Protocol_sequence, productIndex, concentration, StartEtage)
            ' Usage is the number of full layers. The last slot is not counted.
            PoolSettings.ProductDetailList(rowCount).Usage = CStr(layerCount - 1)
            'add product combination text for last layer
            If doseHistory(layerCount) > 0 Then
                If SNP > 0 And comboText <> wholeUnitStr Then
                    If prod_combi_str <> "" And prod_combi_str <> wholeUnitStr Then
                        PoolSettings.ProductDetailList(rowCount).Disposal = prod_combi_str2 & " - " & FormatWeight(doseHistory(layerCount), zax)
                    Else
                        PoolSettings.ProductDetailList(rowCount).Disposal = FormatWeight(doseHistory(layerCount), zax)
                    End If
                Else
                    PoolSettings.ProductDetailList(rowCount).Disposal = FormatWeight(doseHistory(layerCount), zax)
                End If
                PoolSettings.ProductDetailList(rowCount).Disposal &= FormatLabelPart(Protocol_sequence, concentration, productIndex, doseHistory(layerCount))
                PoolSettings.ProductDetailList(rowCount).Disposal &= FormatWeightSuffix(doseHistory(layerCount))
                PoolSettings.ProductDetailList(rowCount).Disposal &= FormatSpeciesSuffix(Protocol_sequence, productIndex, concentration, doseHistory(layerCount))
            End If
            ' The unrealistic-dose warning is appended to Signal, and rowSelected marks the row.
            If SNP > 0 And warningText <> "" Then
                PoolSettings.ProductDetailList(rowCount).Signal &= warningText
                rowSelected(rowCount) = True
            End If
        ElseIf layerCount > 0 Then
            'Total prod quantity
            If layerCount = 6 And doseHistory(layerCount) = 0 Then
                PoolSettings.ProductDetailList(rowCount).Usage = CStr(layerCount - 1)
            ElseIf layerCount >= 6 Then
                PoolSettings.ProductDetailList(rowCount).Usage = CStr(layerCount)
            End If
            ' Unlike the two-to-five-layer case, the split runs whenever SNP > 0, with no
            ' comparison against wholeUnitStr. FormatWeight then gets False instead of zax.
            If SNP > 0 Then
                layers = Utilities.SplitDoseQuantities(wp + doseHistory(layerCount), StartEtage, layerCount, CDec(SNP), TR, TabStr(14), TabStr(15))
                ' This result handling is the same as in the two-to-five-layer case: more than one
                ' layer rebuilds doseHistory, one layer becomes a full layer plus an empty one,
                ' and 0 only prepares the warning.
                If layers.GetValue(0) > 1 Then
                    layerCount = CInt(layers.GetValue(0))
                    ReDim doseHistory(layerCount)
                    For i = 1 To layerCount - 1
                        doseHistory(i) = CInt(layers.GetValue(i))
                    Next
                    wp = (layerCount - 1) * doseHistory(1)
                    StartEtage = doseHistory(1)
                    doseHistory(layerCount) = CInt(layers.GetValue(layerCount))
                    If doseHistory(layerCount) = doseHistory(1) Then
                        layerCount += 1
                        ReDim Preserve doseHistory(layerCount)
                        doseHistory(layerCount) = 0
                    End If
                ElseIf layers.GetValue(0) = 1 Then
                    layerCount = 2
                    ReDim doseHistory(layerCount)
                    doseHistory(1) = CInt(layers.GetValue(1))
                    doseHistory(2) = 0
                    wp = doseHistory(1)
                    StartEtage = doseHistory(1)
                ElseIf layers.GetValue(0) = 0 Then 'Message dose non realiste
                    warningText = Utilities.GetLocalizedString("T1349", "|1", TR & PoolSettings.SpaceText & TabStr(15)) & vbCrLf & Utilities.GetLocalizedString("T1350")
                End If
            End If
            'add product combination text
            PoolSettings.ProductDetailList(rowCount).Description2 = FormatWeight(wp + doseHistory(layerCount), False)
            PoolSettings.ProductDetailList(rowCount).Description2 &= FormatLabelPart(Protocol_sequence, concentration, productIndex, wp + doseHistory(layerCount))
            PoolSettings.ProductDetailList(rowCount).Description2 &= FormatWeightSuffix(wp + doseHistory(layerCount))
            PoolSettings.ProductDetailList(rowCount).Description2 &= FormatSpeciesSuffix(Protocol_sequence, productIndex, concentration, wp + doseHistory(layerCount))
            ' Storage here is the dose of layer layerCount - 1, the last full layer, rather than
            ' StartEtage.
            PoolSettings.ProductDetailList(rowCount).Storage = FormatWeight(doseHistory(layerCount - 1), False)
            PoolSettings.ProductDetailList(rowCount).Storage &= FormatLabelPart(Protocol_sequence, concentration, productIndex, doseHistory(layerCount - 1))
            PoolSettings.ProductDetailList(rowCount).Storage &= FormatWeightSuffix(doseHistory(layerCount - 1))
            PoolSettings.ProductDetailList(rowCount).Storage &= FormatSpeciesSuffix(Protocol_sequence, productIndex, concentration, doseHistory(layerCount - 1))
            If Protocol_sequence = "TAp" Or Protocol_sequence = "pHp" Or Protocol_sequence = "CHp" Then
                TabStr(11) = Utilities.GetLocalizedString("T1312")
            ElseIf Protocol_sequence = "TAm" Or Protocol_sequence = "pHm" Then
                TabStr(11) = Utilities.GetLocalizedString("T1351")
            End If
            ' Statement is extended, not replaced. It combines the Storage text, TabStr(9), and
            ' TabStr(16) followed by TabStr(12). For pH codes, TabStr(16) holds the estimate from
            ' the six-or-more-layer block, because this branch is only reached with at least six
            ' layers.
            PoolSettings.ProductDetailList(rowCount).Statement &= Utilities.GetLocalizedString("T1352", "|1", PoolSettings.ProductDetailList(rowCount).Storage, "|2", TabStr(9), "|3", TabStr(16) & PoolSettings.SpaceText & TabStr(12))
            ' The closing sentence T1353 is added only when no unrealistic-dose warning was built.
            If warningText = "" Then
                PoolSettings.ProductDetailList(rowCount).Statement &= vbCrLf & Utilities.GetLocalizedString("T1353")
            End If

            If SNP > 0 And warningText <> "" Then
                PoolSettings.ProductDetailList(rowCount).Signal &= warningText
                rowSelected(rowCount) = True
            End If
            'look for high dosage warning
            If Str_Renamed = "pHp" Or Str_Renamed = "pHm" Then
                ' Raising case: a rise of at least 1 starting below the maximum. If the target
                ' stays at or below the maximum, Handling keeps the note written in the pH branch.
                If targetDose - currentDose >= 1 And currentDose < PoolSettings.Limits.MaxAlkalinity Then
                    If targetDose > PoolSettings.Limits.MaxAlkalinity Then
                        ' The excess over the maximum chooses the message: below 50, below 100, or
                        ' 100 and above.
                        If targetDose - PoolSettings.Limits.MaxAlkalinity < 50 Then
                            PoolSettings.ProductDetailList(rowCount).Handling = Utilities.GetLocalizedString("T1354", "|1", CStr(PoolSettings.Limits.MaxAlkalinity) & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.TextParameters.Concentr_Main)
                        ElseIf targetDose - PoolSettings.Limits.MaxAlkalinity < 100 Then
                            PoolSettings.ProductDetailList(rowCount).Handling = Utilities.GetLocalizedString("T1355", "|1", CStr(PoolSettings.Limits.MaxAlkalinity) & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.TextParameters.Concentr_Main)
                        ElseIf targetDose - PoolSettings.Limits.MaxAlkalinity >= 100 Then
                            Dim prog_high_result As Integer
                            ' For an excess of 100 or more, the quoted target is floored: to tens
                            ' when the excess is below 250, to hundreds otherwise. With
                            ' MaxAlkalinity 150, a target of 327 gives 320, and a target of 437
                            ' gives 400.
                            If targetDose - PoolSettings.Limits.MaxAlkalinity < 250 Then
                                prog_high_result = CInt(Math.Floor(targetDose / 10) * 10)
                            Else
                                prog_high_result = CInt(Math.Floor(targetDose / 100) * 100)
                            End If
                            PoolSettings.ProductDetailList(rowCount).Handling = Utilities.GetLocalizedString("T1356", "|1", CStr(prog_high_result) & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.TextParameters.Concentr_Main)
                        End If
                    End If
                ElseIf currentDose - targetDose >= 1 And currentDose > PoolSettings.Limits.MinAlkalinity Then
                    ' Lowering case: a fall of at least 1 starting above the minimum. T1357 and
                    ' T1358 replace Handling only when the target goes below the minimum.
                    If targetDose < PoolSettings.Limits.MinAlkalinity Then
                        PoolSettings.ProductDetailList(rowCount).Handling = Utilities.GetLocalizedString("T1357", "|1", CStr(PoolSettings.Limits.MinAlkalinity) & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.TextParameters.Concentr_Main)
                        PoolSettings.ProductDetailList(rowCount).Handling &= PoolSettings.SpaceText & Utilities.GetLocalizedString("T1358")
                    End If
                Else
                    ' When neither case applies, Handling is cleared, including any note written
                    ' in the pH branch.
                    PoolSettings.ProductDetailList(rowCount).Handling = ""
                End If
            ElseIf Str_Renamed = "TAp" Or Str_Renamed = "TAm" Then
                ' For the alkalinity codes, a note is set only when three conditions hold: the
                ' target exceeds Limits.MaxPh, the AlkalinityIncreasers entry at agentIndex has
                ' the same ChemName as the Code of ChemicalProducts(30), and the target rounded to
                ' two decimals equals that product's UnitCost.
                If targetDose > PoolSettings.Limits.MaxPh AndAlso PoolSettings.CatalogStore.AlkalinityIncreasers(agentIndex).ChemName = PoolSettings.ChemicalProducts(30).Code Then
                    If CSng(Math.Round(targetDose, 2)) = PoolSettings.ChemicalProducts(30).UnitCost Then
                        PoolSettings.ProductDetailList(rowCount).Handling = Utilities.GetLocalizedString("T1359", "|1", PoolSettings.ChemicalProducts(30).UnitCost)
                    End If
                End If
            End If
        End If
        ' resultStr never changes after its declaration, so the caller always receives an empty
        ' string here.
        Return resultStr
    End Function
#End Region
End Class
