' Builds the localized dose and weight text for chemical adjustments, such as pH and total
' alkalinity, in the main volume unit and, for a metric/imperial pairing, in parentheses in the
' second unit. Every method reads shared state from PoolSettings and its catalog, so results
' depend on what is loaded there when they run. Weight text goes through the Utilities formatters,
' while dose text is the localized "T1301" string between two SpaceText values followed by
' FormatDoseVolume for a compound key. FormatWeightSuffix opens the parenthesised second-unit part
' and FormatSpeciesSuffix closes it, so the two are used as a pair. The form also disables the
' main toolbar while active, clears a visibility flag on disposal, and computes amounts between
' two levels.
Partial Public Class DosingForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the dosage text for an alkalinity change
    ''' </summary>
    ''' <param name="Precision">Dose amount</param>
    ''' <returns>String</returns>
    Private Function FormatAlkalinity(ByVal Precision As Decimal) As String
        Dim strRatio As String
        strRatio = ""

        ' The sign of BackupGeometry.Shape minus PoolShape.Shape picks the catalog. A positive
        ' difference uses AlkalinityIncreasers indexed by agentIndex with key "TAp", a negative
        ' one uses AlkalinityReducers indexed by allowChemDecrease with key "TAm", and equal
        ' values return the empty string.
        If PoolSettings.BackupGeometry.Shape - PoolSettings.PoolShape.Shape > 0 Then
            If PoolSettings.CatalogStore.AlkalinityIncreasers(agentIndex).ConcentrPcent > 0 Then
                ' CInt(Math.Floor(Precision + 0.5)) rounds halves upward before FormatDoseVolume
                ' converts the dose: 2.5 gives 3, 2.4 gives 2, and -2.5 gives -2. The main-unit
                ' ratio comes first and is never in parentheses.
                strRatio = strRatio & PoolSettings.SpaceText & Utilities.GetLocalizedString("T1301") & PoolSettings.SpaceText & FormatDoseVolume("TAp", PoolSettings.SecondaryProfile.MainParameters.Volume_Main, agentIndex, CInt(Math.Floor(Precision + 0.5)))
            End If
            ' The parenthesised second-unit text appears only for a metric/imperial pairing (main
            ' ≤ 3 with second 4, or main 4 with second 1 to 3). Every other pairing leaves just
            ' the main-unit part. Both inner branches close the parenthesis, with or without the
            ' ratio text. The raw Precision is shown here, not the rounded value passed to
            ' FormatDoseVolume.
            If PoolSettings.SecondaryProfile.MainParameters.Volume_Main <= 3 And PoolSettings.SecondaryProfile.MainParameters.Volume_Second = 4 Then
                strRatio = strRatio & " (" & Utilities.FormatImperialWeight(Precision.ToString)
                If PoolSettings.CatalogStore.AlkalinityIncreasers(agentIndex).ConcentrPcent > 0 Then
                    strRatio = strRatio & PoolSettings.SpaceText & Utilities.GetLocalizedString("T1301") & PoolSettings.SpaceText & FormatDoseVolume("TAp", PoolSettings.SecondaryProfile.MainParameters.Volume_Second, agentIndex, CInt(Math.Floor(Precision + 0.5))) & ")"
                Else
                    strRatio = strRatio & ")"
                End If
            ElseIf PoolSettings.SecondaryProfile.MainParameters.Volume_Main = 4 And (PoolSettings.SecondaryProfile.MainParameters.Volume_Second <= 3 And PoolSettings.SecondaryProfile.MainParameters.Volume_Second > 0) Then
                strRatio = strRatio & " (" & Utilities.FormatGramWithMeasure(Precision.ToString)
                If PoolSettings.CatalogStore.AlkalinityIncreasers(agentIndex).ConcentrPcent > 0 Then
                    strRatio = strRatio & PoolSettings.SpaceText & Utilities.GetLocalizedString("T1301") & PoolSettings.SpaceText & FormatDoseVolume("TAp", PoolSettings.SecondaryProfile.MainParameters.Volume_Second, agentIndex, CInt(Math.Floor(Precision + 0.5))) & ")"
                Else
                    strRatio = strRatio & ")"
                End If
            End If
        ElseIf PoolSettings.BackupGeometry.Shape - PoolSettings.PoolShape.Shape < 0 Then
            ' Mirrors the increaser branch step for step. Only the catalog, the index field and
            ' the compound key differ, so both directions produce the same text layout.
            If PoolSettings.CatalogStore.AlkalinityReducers(allowChemDecrease).ConcentrPcent > 0 Then
                strRatio = strRatio & PoolSettings.SpaceText & Utilities.GetLocalizedString("T1301") & PoolSettings.SpaceText & FormatDoseVolume("TAm", PoolSettings.SecondaryProfile.MainParameters.Volume_Main, allowChemDecrease, CInt(Math.Floor(Precision + 0.5)))
            End If
            ' The pairing test is the same one the increaser branch uses. A second unit of 0 or
            ' any pairing other than these two adds nothing after the main-unit ratio.
            If PoolSettings.SecondaryProfile.MainParameters.Volume_Main <= 3 And PoolSettings.SecondaryProfile.MainParameters.Volume_Second = 4 Then
                strRatio = strRatio & " (" & Utilities.FormatImperialWeight(Precision.ToString)
                If PoolSettings.CatalogStore.AlkalinityReducers(allowChemDecrease).ConcentrPcent > 0 Then
                    strRatio = strRatio & PoolSettings.SpaceText & Utilities.GetLocalizedString("T1301") & PoolSettings.SpaceText & FormatDoseVolume("TAm", PoolSettings.SecondaryProfile.MainParameters.Volume_Second, allowChemDecrease, CInt(Math.Floor(Precision + 0.5))) & ")"
                Else
                    strRatio = strRatio & ")"
                End If
            ElseIf PoolSettings.SecondaryProfile.MainParameters.Volume_Main = 4 And (PoolSettings.SecondaryProfile.MainParameters.Volume_Second <= 3 And PoolSettings.SecondaryProfile.MainParameters.Volume_Second > 0) Then
                strRatio = strRatio & " (" & Utilities.FormatGramWithMeasure(Precision.ToString)
                If PoolSettings.CatalogStore.AlkalinityReducers(allowChemDecrease).ConcentrPcent > 0 Then
                    strRatio = strRatio & PoolSettings.SpaceText & Utilities.GetLocalizedString("T1301") & PoolSettings.SpaceText & FormatDoseVolume("TAm", PoolSettings.SecondaryProfile.MainParameters.Volume_Second, allowChemDecrease, CInt(Math.Floor(Precision + 0.5))) & ")"
                Else
                    strRatio = strRatio & ")"
                End If
            End If
        End If
        ' When the concentration is zero or less and the units do not pair, the result is empty
        ' even though the Shape values differ.
        FormatAlkalinity = strRatio
    End Function

    ''' <summary>
    ''' Returns the equivalent weight text for a pH change
    ''' </summary>
    ''' <param name="Precision">Dose amount</param>
    ''' <param name="iWhichComp2">Index of the chemical</param>
    ''' <returns>String</returns>
    Private Function FormatEquivalent(ByVal Precision As Decimal, ByVal iWhichComp2 As Integer) As String
        Dim strRatio As String
        strRatio = ""

        ' The sign of BackupGeometry.Length minus PoolShape.Length selects PhIncreasers or
        ' PhReducers. FormatPh uses the same test, so for one iWhichComp both methods read the
        ' same catalog entry.
        If PoolSettings.BackupGeometry.Length - PoolSettings.PoolShape.Length > 0 Then
            If PoolSettings.SecondaryProfile.MainParameters.Volume_Main <= 3 Then

                ' Only the main unit is rendered. Volume_Main of 3 or less uses the gram formatter
                ' and 4 uses the imperial one; any other value leaves the result empty. Example:
                ' EquivRatio 1.2 and Precision 10 give 12, which passes through RoundToUnits
                ' before formatting.
                strRatio = Utilities.FormatGramWithMeasure(CStr(RoundToUnits(CDec(PoolSettings.CatalogStore.PhIncreasers(iWhichComp2).EquivRatio * Precision))))

            ElseIf PoolSettings.SecondaryProfile.MainParameters.Volume_Main = 4 Then

                strRatio = Utilities.FormatImperialWeight(CStr(RoundToUnits(CDec(PoolSettings.CatalogStore.PhIncreasers(iWhichComp2).EquivRatio * Precision))))
            End If
        ElseIf PoolSettings.BackupGeometry.Length - PoolSettings.PoolShape.Length < 0 Then
            If PoolSettings.SecondaryProfile.MainParameters.Volume_Main <= 3 Then

                ' The reducer side repeats the same conversion with the PhReducers entry. Equal
                ' Length values return the empty string.
                strRatio = Utilities.FormatGramWithMeasure(CStr(RoundToUnits(CDec(PoolSettings.CatalogStore.PhReducers(iWhichComp2).EquivRatio * Precision))))

            ElseIf PoolSettings.SecondaryProfile.MainParameters.Volume_Main = 4 Then

                strRatio = Utilities.FormatImperialWeight(CStr(RoundToUnits(CDec(PoolSettings.CatalogStore.PhReducers(iWhichComp2).EquivRatio * Precision))))
            End If
        End If
        FormatEquivalent = strRatio
    End Function


    ''' <summary>
    ''' Returns the dosage text for a pH change
    ''' </summary>
    ''' <param name="Precision">Dose amount</param>
    ''' <param name="iWhichComp">Index of the chemical</param>
    ''' <returns>String</returns>
    Private Function FormatPh(ByVal Precision As Decimal, ByVal iWhichComp As Integer) As String
        Dim strRatio As String

        ' Unlike FormatAlkalinity, the amount is scaled by the chemical's EquivRatio and rounded
        ' by RoundToUnits rather than floored to an integer. For EquivRatio 0.5 and Precision 30,
        ' every part of the text uses RoundToUnits(15).
        If PoolSettings.BackupGeometry.Length - PoolSettings.PoolShape.Length > 0 Then
            If PoolSettings.CatalogStore.PhIncreasers(iWhichComp).ConcentrPcent > 0 Then
                ' Both unit parts use the same converted amount, EquivRatio × Precision passed
                ' through RoundToUnits, so they describe one quantity in two units. A concentration
                ' of zero or less drops the ratio text but not the weight.
                strRatio = strRatio & PoolSettings.SpaceText & Utilities.GetLocalizedString("T1301") & PoolSettings.SpaceText & FormatDoseVolume("pHp", PoolSettings.SecondaryProfile.MainParameters.Volume_Main, iWhichComp, RoundToUnits(CDec(PoolSettings.CatalogStore.PhIncreasers(iWhichComp).EquivRatio * Precision)))

            End If

            ' This uses the same unit pairing as FormatAlkalinity. The weight inside the
            ' parenthesis is the converted amount, not the raw Precision that FormatAlkalinity
            ' shows there.
            If PoolSettings.SecondaryProfile.MainParameters.Volume_Main <= 3 And PoolSettings.SecondaryProfile.MainParameters.Volume_Second = 4 Then
                strRatio = strRatio & " (" & Utilities.FormatImperialWeight(CStr(RoundToUnits(CDec(PoolSettings.CatalogStore.PhIncreasers(iWhichComp).EquivRatio * Precision))))
                If PoolSettings.CatalogStore.PhIncreasers(iWhichComp).ConcentrPcent > 0 Then
                    strRatio = strRatio & PoolSettings.SpaceText & Utilities.GetLocalizedString("T1301") & PoolSettings.SpaceText & FormatDoseVolume("pHp", PoolSettings.SecondaryProfile.MainParameters.Volume_Second, iWhichComp, RoundToUnits(CDec(PoolSettings.CatalogStore.PhIncreasers(iWhichComp).EquivRatio * Precision))) & ")"
                Else
                    strRatio = strRatio & ")"
                End If
            ElseIf PoolSettings.SecondaryProfile.MainParameters.Volume_Main = 4 And (PoolSettings.SecondaryProfile.MainParameters.Volume_Second <= 3 And PoolSettings.SecondaryProfile.MainParameters.Volume_Second > 0) Then
                strRatio = strRatio & " (" & Utilities.FormatGramWithMeasure(CStr(RoundToUnits(CDec(PoolSettings.CatalogStore.PhIncreasers(iWhichComp).EquivRatio * Precision))))
                If PoolSettings.CatalogStore.PhIncreasers(iWhichComp).ConcentrPcent > 0 Then
                    strRatio = strRatio & PoolSettings.SpaceText & Utilities.GetLocalizedString("T1301") & PoolSettings.SpaceText & FormatDoseVolume("pHp", PoolSettings.SecondaryProfile.MainParameters.Volume_Second, iWhichComp, RoundToUnits(CDec(PoolSettings.CatalogStore.PhIncreasers(iWhichComp).EquivRatio * Precision))) & ")"
                Else
                    strRatio = strRatio & ")"
                End If
            End If
        ElseIf PoolSettings.BackupGeometry.Length - PoolSettings.PoolShape.Length < 0 Then
            ' Reducer direction, keyed "pHm". It uses the PhReducers entry at the same iWhichComp
            ' in all four places, including the concentration gates.
            If PoolSettings.CatalogStore.PhReducers(iWhichComp).ConcentrPcent > 0 Then
                strRatio = strRatio & PoolSettings.SpaceText & Utilities.GetLocalizedString("T1301") & PoolSettings.SpaceText & FormatDoseVolume("pHm", PoolSettings.SecondaryProfile.MainParameters.Volume_Main, iWhichComp, RoundToUnits(CDec(PoolSettings.CatalogStore.PhReducers(iWhichComp).EquivRatio * Precision)))
            End If

            ' As on the increaser side, either inner branch closes the parenthesis, so the text is
            ' balanced whether or not the ratio part is present.
            If PoolSettings.SecondaryProfile.MainParameters.Volume_Main <= 3 And PoolSettings.SecondaryProfile.MainParameters.Volume_Second = 4 Then
                strRatio = strRatio & " (" & Utilities.FormatImperialWeight(CStr(RoundToUnits(CDec(PoolSettings.CatalogStore.PhReducers(iWhichComp).EquivRatio * Precision))))
                If PoolSettings.CatalogStore.PhReducers(iWhichComp).ConcentrPcent > 0 Then
                    strRatio = strRatio & PoolSettings.SpaceText & Utilities.GetLocalizedString("T1301") & PoolSettings.SpaceText & FormatDoseVolume("pHm", PoolSettings.SecondaryProfile.MainParameters.Volume_Second, iWhichComp, RoundToUnits(CDec(PoolSettings.CatalogStore.PhReducers(iWhichComp).EquivRatio * Precision))) & ")"
                Else
                    strRatio = strRatio & ")"
                End If
            ElseIf PoolSettings.SecondaryProfile.MainParameters.Volume_Main = 4 And (PoolSettings.SecondaryProfile.MainParameters.Volume_Second <= 3 And PoolSettings.SecondaryProfile.MainParameters.Volume_Second > 0) Then
                strRatio = strRatio & " (" & Utilities.FormatGramWithMeasure(CStr(RoundToUnits(CDec(PoolSettings.CatalogStore.PhReducers(iWhichComp).EquivRatio * Precision))))
                If PoolSettings.CatalogStore.PhReducers(iWhichComp).ConcentrPcent > 0 Then
                    strRatio = strRatio & PoolSettings.SpaceText & Utilities.GetLocalizedString("T1301") & PoolSettings.SpaceText & FormatDoseVolume("pHm", PoolSettings.SecondaryProfile.MainParameters.Volume_Second, iWhichComp, RoundToUnits(CDec(PoolSettings.CatalogStore.PhReducers(iWhichComp).EquivRatio * Precision))) & ")"
                Else
                    strRatio = strRatio & ")"
                End If
            End If
        End If
        FormatPh = strRatio
    End Function

    ''' <summary>
    ''' Returns the weight text when the weight is already known
    ''' </summary>
    ''' <param name="WeightInGram">Weight in gram</param>
    ''' <param name="NoRounding">True to show the weight unrounded</param>
    ''' <returns>String</returns>
    Public Function FormatWeight(ByVal WeightInGram As Integer, ByVal NoRounding As Boolean) As String
        Dim strRatio As String
        strRatio = ""

        ' NoRounding changes only the metric formatter, FormatGramWeight instead of
        ' FormatGramWithMeasure. For Volume_Main 4 both flags give FormatImperialWeight, and a
        ' Volume_Main above 4 returns the empty string. The weight arrives as an Integer, so its
        ' text never carries fractional grams.
        If Not NoRounding Then
            If PoolSettings.SecondaryProfile.MainParameters.Volume_Main <= 3 Then

                strRatio = Utilities.FormatGramWithMeasure(WeightInGram.ToString)

            ElseIf PoolSettings.SecondaryProfile.MainParameters.Volume_Main = 4 Then

                strRatio = Utilities.FormatImperialWeight(WeightInGram.ToString)
            End If
        ElseIf NoRounding Then
            If PoolSettings.SecondaryProfile.MainParameters.Volume_Main <= 3 Then

                strRatio = Utilities.FormatGramWeight(WeightInGram.ToString)

            ElseIf PoolSettings.SecondaryProfile.MainParameters.Volume_Main = 4 Then

                strRatio = Utilities.FormatImperialWeight(WeightInGram.ToString)
            End If
        End If

        FormatWeight = strRatio
    End Function


    ''' <summary>
    ''' Returns the dosage text for one chemical in the main volume unit
    ''' </summary>
    ''' <param name="strCompound">Chemical key</param>
    ''' <param name="concentration">Concentration of the chemical</param>
    ''' <param name="iWhichComp">Index of the chemical</param>
    ''' <param name="WeightInGram">Weight in gram</param>
    ''' <returns>String</returns>
    Private Function FormatLabelPart(ByVal strCompound As String, ByVal concentration As Integer, ByVal iWhichComp As Integer, ByVal WeightInGram As Integer) As String
        Dim strRatio As String
        strRatio = ""

        ' The gate is the concentration argument rather than a catalog lookup, so the caller
        ' decides which ConcentrPcent applies; zero or less returns the empty string. The weight
        ' is divided by CurrentAlkalinity.Target and rounded by RoundToUnits, the same conversion
        ' the two suffix methods use, so the main-unit and second-unit parts state one amount.
        If concentration > 0 Then
            strRatio = PoolSettings.SpaceText & Utilities.GetLocalizedString("T1301") & PoolSettings.SpaceText & FormatDoseVolume(strCompound, PoolSettings.SecondaryProfile.MainParameters.Volume_Main, iWhichComp, RoundToUnits(CDec(WeightInGram / PoolSettings.CurrentAlkalinity.Target)))
        End If
        FormatLabelPart = strRatio
    End Function

    ''' <summary>
    ''' Calculates the amount needed between two levels
    ''' </summary>
    ''' <param name="dose">Dose per unit</param>
    ''' <param name="startLevel">Level at the start</param>
    ''' <param name="endLevel">Level at the end</param>
    ''' <param name="offset">Offset added to the flow rate</param>
    ''' <returns>Decimal</returns>
    Private Function CalculateSegmentAmount(ByVal dose As Decimal, ByVal startLevel As Decimal, ByVal endLevel As Decimal, ByVal offset As Integer) As Decimal
        ' The result is the level change times the dose times a factor evaluated once at the
        ' midpoint of the two levels. A reversed range, with endLevel below startLevel, gives a
        ' negative amount, and equal levels give zero whatever the factor.
        Dim factor As Decimal
        Dim amount As Decimal = endLevel - startLevel
        amount = amount * dose
        ' Example: startLevel 2 and endLevel 4 give an average of 3 and a change of 2, so dose 1.5
        ' yields an amount of 3 before the factor is applied.
        Dim average As Decimal = (startLevel + endLevel) / 2
        ' The factor is a cubic in the average level, PoolVolumeLitres + PoolLengthMetres·a +
        ' PoolWidthMetres·a² + PoolDepthMetres·a³, scaled by (offset + FlowRate) / TargetPh. With
        ' a = 3 the terms weigh 1, 3, 9 and 27. A TargetPh of zero makes the call throw instead of
        ' returning.
        factor = CDec((PoolSettings.PoolVolumeLitres + PoolSettings.PoolLengthMetres * CDbl(average) + PoolSettings.PoolWidthMetres * CDbl(average) * CDbl(average) + PoolSettings.PoolDepthMetres * CDbl(average) * CDbl(average) * CDbl(average)) * (offset + PoolSettings.FlowRate) / PoolSettings.TargetPh)
        amount = amount * factor
        CalculateSegmentAmount = amount
    End Function

    ''' <summary>
    ''' Returns the weight text in the second volume unit
    ''' </summary>
    ''' <param name="WeightInGram">Weight in gram</param>
    ''' <returns>String</returns>
    Public Function FormatWeightSuffix(ByVal WeightInGram As Integer) As String
        Dim strRatio As String
        strRatio = ""

        ' Only the two metric/imperial pairings open a parenthesis. For every other pairing the
        ' result is empty, and FormatSpeciesSuffix's condition also returns empty, so no unmatched
        ' bracket is produced by the pair.
        If PoolSettings.SecondaryProfile.MainParameters.Volume_Main <= 3 And PoolSettings.SecondaryProfile.MainParameters.Volume_Second = 4 Then
            ' The parenthesis opened here is left open. FormatSpeciesSuffix, under the same unit
            ' condition, returns the text that ends in ")". Integer / Integer gives a Double in
            ' VB, so the weight is not truncated before RoundToUnits: 1500 g with the unit factor 1000
            ' gives 1.5.
            strRatio = " (" & Utilities.FormatImperialWeight(CStr(RoundToUnits(CDec(WeightInGram / PoolSettings.CurrentAlkalinity.Target))))
        ElseIf PoolSettings.SecondaryProfile.MainParameters.Volume_Main = 4 And (PoolSettings.SecondaryProfile.MainParameters.Volume_Second <= 3 And PoolSettings.SecondaryProfile.MainParameters.Volume_Second > 0) Then
            ' The reverse pairing, main unit 4 with a second unit from 1 to 3, shows the metric
            ' weight inside the parenthesis. A second unit of 0 falls through to the empty string.
            strRatio = " (" & Utilities.FormatGramWithMeasure(CStr(RoundToUnits(CDec(WeightInGram / PoolSettings.CurrentAlkalinity.Target))))
        End If
        FormatWeightSuffix = strRatio
    End Function

    ''' <summary>
    ''' Returns the dosage text for one chemical in the second volume unit
    ''' </summary>
    ''' <param name="strCompound">Chemical key</param>
    ''' <param name="iWhichComp">Index of the chemical</param>
    ''' <param name="iWhichVol">Volume index</param>
    ''' <param name="WeightInGram">Weight in gram</param>
    ''' <returns>String</returns>
    Private Function FormatSpeciesSuffix(ByVal strCompound As String, ByVal iWhichComp As Integer, ByVal iWhichVol As Integer, ByVal WeightInGram As Integer) As String
        Dim strRatio As String
        strRatio = ""

        ' VB's And binds tighter than Or, so this reads (main ≤ 3 and second = 4) or (main = 4 and
        ' 0 < second ≤ 3). These are exactly FormatWeightSuffix's two cases. The trailing AndAlso
        ' test adds nothing for the first case, since a second unit of 4 is already positive.
        If (PoolSettings.SecondaryProfile.MainParameters.Volume_Main <= 3 And PoolSettings.SecondaryProfile.MainParameters.Volume_Second = 4 Or PoolSettings.SecondaryProfile.MainParameters.Volume_Main = 4 And PoolSettings.SecondaryProfile.MainParameters.Volume_Second <= 3 And PoolSettings.SecondaryProfile.MainParameters.Volume_Second > 0) AndAlso PoolSettings.SecondaryProfile.MainParameters.Volume_Second > 0 Then
            ' Each key checks the concentration in its own catalog but then makes the same
            ' FormatDoseVolume call with the key passed through unchanged. A key not listed here
            ' leaves the result empty.
            Select Case strCompound
                ' "CHp" and "CAp" both gate on the CalciumIncreasers entry, so the two keys differ
                ' only in what FormatDoseVolume does with them.
                Case "CHp"
                    If PoolSettings.CatalogStore.CalciumIncreasers(iWhichComp).ConcentrPcent > 0 Then
                        strRatio = PoolSettings.SpaceText & Utilities.GetLocalizedString("T1301") & PoolSettings.SpaceText & FormatDoseVolume(strCompound, PoolSettings.SecondaryProfile.MainParameters.Volume_Second, iWhichComp, RoundToUnits(CDec(WeightInGram / PoolSettings.CurrentAlkalinity.Target))) & ")"
                    Else
                        ' A concentration of zero or less still returns ")" so that the
                        ' parenthesis opened by FormatWeightSuffix is closed without a ratio.
                        strRatio = ")"
                    End If
                Case "CAp"
                    If PoolSettings.CatalogStore.CalciumIncreasers(iWhichComp).ConcentrPcent > 0 Then
                        strRatio = PoolSettings.SpaceText & Utilities.GetLocalizedString("T1301") & PoolSettings.SpaceText & FormatDoseVolume(strCompound, PoolSettings.SecondaryProfile.MainParameters.Volume_Second, iWhichComp, RoundToUnits(CDec(WeightInGram / PoolSettings.CurrentAlkalinity.Target))) & ")"
                    Else
                        strRatio = ")"
                    End If
                Case "pHp"
                    If PoolSettings.CatalogStore.PhIncreasers(iWhichComp).ConcentrPcent > 0 Then
                        strRatio = PoolSettings.SpaceText & Utilities.GetLocalizedString("T1301") & PoolSettings.SpaceText & FormatDoseVolume(strCompound, PoolSettings.SecondaryProfile.MainParameters.Volume_Second, iWhichComp, RoundToUnits(CDec(WeightInGram / PoolSettings.CurrentAlkalinity.Target))) & ")"
                    Else
                        strRatio = ")"
                    End If
                Case "pHm"
                    If PoolSettings.CatalogStore.PhReducers(iWhichComp).ConcentrPcent > 0 Then
                        strRatio = PoolSettings.SpaceText & Utilities.GetLocalizedString("T1301") & PoolSettings.SpaceText & FormatDoseVolume(strCompound, PoolSettings.SecondaryProfile.MainParameters.Volume_Second, iWhichComp, RoundToUnits(CDec(WeightInGram / PoolSettings.CurrentAlkalinity.Target))) & ")"
                    Else
                        strRatio = ")"
                    End If
                ' The alkalinity keys index the catalogs with iWhichComp here, whereas
                ' FormatAlkalinity uses the form's agentIndex and allowChemDecrease fields.
                Case "TAp"
                    If PoolSettings.CatalogStore.AlkalinityIncreasers(iWhichComp).ConcentrPcent > 0 Then
                        strRatio = PoolSettings.SpaceText & Utilities.GetLocalizedString("T1301") & PoolSettings.SpaceText & FormatDoseVolume(strCompound, PoolSettings.SecondaryProfile.MainParameters.Volume_Second, iWhichComp, RoundToUnits(CDec(WeightInGram / PoolSettings.CurrentAlkalinity.Target))) & ")"
                    Else
                        strRatio = ")"
                    End If
                Case "TAm"
                    If PoolSettings.CatalogStore.AlkalinityReducers(iWhichComp).ConcentrPcent > 0 Then
                        strRatio = PoolSettings.SpaceText & Utilities.GetLocalizedString("T1301") & PoolSettings.SpaceText & FormatDoseVolume(strCompound, PoolSettings.SecondaryProfile.MainParameters.Volume_Second, iWhichComp, RoundToUnits(CDec(WeightInGram / PoolSettings.CurrentAlkalinity.Target))) & ")"
                    Else
                        strRatio = ")"
                    End If
            End Select
        End If
        ' The ratio uses the same Target-divided, RoundToUnits-rounded amount as
        ' FormatWeightSuffix. Example: 1500 g with a Target of 1000 gives 1.5 in both parts.
        FormatSpeciesSuffix = strRatio
    End Function

    Private Sub DisableInputHandler(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' The main window's toolbar stays disabled while this form is active. It is re-enabled
        ' when focus moves away.
        App.Forms.MainForm3.MainToolStrip.Enabled = False
    End Sub

    Private Sub EnableInputHandler(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        App.Forms.MainForm3.MainToolStrip.Enabled = True
    End Sub

    ''' <summary>
    ''' Only disposal clears PoolSettings.IsVisible; neither the Activated nor the Deactivate
    ''' handler here touches the flag.
    ''' </summary>
    Private Sub ResetFlagHandler(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        PoolSettings.IsVisible = False
    End Sub


#Region "Ranges"
    ''' <summary>
    ''' Sets the pH and total alkalinity scroll values
    ''' </summary>
    ''' <param name="ph">pH value</param>
    ''' <param name="TotAlk">Total alkalinity</param>
    Private Sub SetScrollValues(ByVal ph As Single, ByVal TotAlk As Integer)
        ' Any exception from either assignment is swallowed. If the pH assignment throws, the
        ' total alkalinity value is not applied, and the method returns without signalling the
        ' failure.
        Try
            ' The pH is scaled by 100 so that two decimals fit an integer Value: 7.2 gives 720.
            ' CInt rounds to the nearest integer, with halves going to the even neighbour.
            App.Forms.PoolChemistryForm.hscpH.Value = CInt(ph * 100)
            App.Forms.PoolChemistryForm.hscTotAlk.Value = TotAlk
        Catch
        End Try
    End Sub

#End Region

End Class
