' Plans pool chemical doses by stepping one quantity at a time (a PoolShape level by whole units,
' or pH downward by 0.0001 or 0.01) and recomputing Utilities.CalculateSaturationIndex or an acid
' amount until a target or a PoolSettings.Limits bound is reached. Large doses are split into
' portions capped at volume × 30 × the product's EquivRatio, and committed portions are written to
' the class-level doseHistory array from index 1 upward. Work is gated by the CanApply… checks
' with rowCount, and a successful finish passes the final pH and level to SetScrollValues. Every
' planner returns a pipe-delimited string whose first field is its total field count, e.g.
' "4|pH|level|index" has four fields.
Partial Public Class DosingForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Raises PoolShape.Depth in steps of one until the saturation index reaches (Length − MaxPh)
    ''' plus a margin, then retries with a margin 0.05 larger. Depth is written back, so later
    ''' passes start from the new level. When Depth is already at or above MinHardness, no pass does
    ''' any work, and level, splitCount and searchResult are returned as 0.
    ''' </summary>
    Private Function AdjustCalcium(ByVal ph As Decimal, ByVal volume As Decimal, ByVal reference As Decimal) As String
        Dim blocked As Boolean = True
        Dim level As Integer
        Dim splitCount As Integer
        Dim lowerPh As Decimal
        Dim balance As Decimal
        Dim margin As Decimal
        Dim searchResult As Integer
        ' Margin grows by exactly 0.05 in Decimal arithmetic, so the outer loop ends after at most
        ' 20 passes (0.05 × 20 = 1.00) unless the BackupGeometry range check is met first.
        margin = 0

        Do
            margin += 0.05
            If PoolSettings.PoolShape.Depth < PoolSettings.Limits.MinHardness Then
                ' The Else branches of this check and of the next one can each set blocked to
                ' False, so blocked ends False if either branch reaches its Else.
                If Not CanApplyIntegerAgent(PoolSettings.PoolShape.Depth, PoolSettings.BackupGeometry.Depth, rowCount) Then
                    Me.Cursor = Cursors.Default
                Else
                    blocked = False
                End If
                lowerPh = ph - 0.1
                ' And does not short-circuit, so CanApplyPhChange is called even when Length is
                ' not above MinPh.
                If PoolSettings.PoolShape.Length > PoolSettings.Limits.MinPh And CanApplyPhChange(ph, lowerPh, rowCount) Then
                    Me.Cursor = Cursors.Default
                Else
                    blocked = False
                End If


                level = PoolSettings.PoolShape.Depth
                Do
                    ' A blocked run leaves level at the starting Depth and skips
                    ' SplitByEquivalence and the write-back below.
                    If blocked = True Then Exit Do
                    level += 1

                    balance = Utilities.CalculateSaturationIndex(PoolSettings.CurrentOptions.ShowTotals, PoolSettings.PoolShape.Length, PoolSettings.PoolShape.Width, level, PoolSettings.PoolShape.Shape, PoolSettings.PoolShape.Capacity, PoolSettings.PoolShape.Corners)
                Loop While balance < 0 + (PoolSettings.PoolShape.Length - PoolSettings.Limits.MaxPh) + margin And level < PoolSettings.Limits.MaxHardness
                If blocked = False Then
                    splitCount = SplitByEquivalence(PoolSettings.PoolShape.Depth, level, volume)
                    PoolSettings.PoolShape.Depth = level
                End If

                searchResult = SearchLowerSteps(PoolSettings.PoolShape.Length, PoolSettings.PoolShape.Shape, level, PoolSettings.PoolShape.Capacity, reference, volume)
            End If
        Loop Until ((PoolSettings.BackupGeometry.Length >= PoolSettings.Limits.MinPh) And (PoolSettings.BackupGeometry.Length <= PoolSettings.Limits.MaxPh) And (PoolSettings.BackupGeometry.Shape >= PoolSettings.Limits.MinAlkalinity) And (PoolSettings.BackupGeometry.Depth <= PoolSettings.Limits.MaxHardness)) Or margin >= 1
        ' Five fields: the count, the final margin, splitCount, searchResult and level.
        Return "5|" + margin.ToString + "|" + splitCount.ToString + "|" + searchResult.ToString + "|" + level.ToString

    End Function
    ''' <summary>
    ''' Walks pH down in 0.0001 steps from ph and converts each segment into a rounded acid dose and
    ''' the alkalinity drop that dose causes. A segment is committed when the saturation index
    ''' reaches 0 or the dose reaches the per-portion cap, and the next segment then starts from the
    ''' committed pH and level.
    ''' </summary>
    Private Function LowerPh(ByVal ph As Decimal, ByVal level As Integer, ByVal volume As Decimal, ByVal reference As Decimal) As String
        Dim amount As Decimal
        Dim lastIndex As Integer = 0
        Dim stepCount As Integer
        ' Resets doseHistory to one element; committed portions are stored from index 1.
        ReDim doseHistory(0)
        Dim acidDose As Integer
        Dim newPh As Single
        Dim newLevel As Integer
        Dim balance As Decimal
        Dim drop As Decimal
        Dim acidAmount As Decimal
        newPh = ph

        stepCount = 1
        Do
            newPh -= 0.0001
            amount = CalculateSegmentAmount(reference, ph, newPh, level)
            acidAmount = amount / PoolSettings.TargetChlorine
            acidDose = RoundToUnits(PoolSettings.CatalogStore.PhReducers(allowDecimalDecrease).EquivRatio * acidAmount)
            ' Acid dose is turned back into an alkalinity drop per unit of volume. Assigning it to
            ' the Integer newLevel rounds to the nearest whole number, with halves going to the
            ' even value.
            drop = acidDose / PoolSettings.FlowCurveSettings.AlkalinityReducerFactor * (PoolSettings.ChemicalProducts(10).EquivRatio / PoolSettings.CatalogStore.PhReducers(allowDecimalDecrease).EquivRatio) / volume
            newLevel = level - drop
            balance = Utilities.CalculateSaturationIndex(PoolSettings.CurrentOptions.ShowTotals, newPh, PoolSettings.PoolShape.Width, PoolSettings.PoolShape.Depth, newLevel, PoolSettings.PoolShape.Capacity, PoolSettings.PoolShape.Corners)
            ' A portion is committed only when the index has reached 0 or the dose is at least
            ' volume × 30 × EquivRatio. Example: a volume of 50 with EquivRatio 1 gives a cap of
            ' 1500.
            If Not (balance > 0 And acidDose < CSng(volume) * (30 * PoolSettings.CatalogStore.PhReducers(allowDecimalDecrease).EquivRatio)) Then
                lastIndex = stepCount
                ReDim Preserve doseHistory(lastIndex)
                doseHistory(lastIndex) = acidDose
                ph = newPh
                level = newLevel
                ' Stops only when the pH is still at or above MinPh. Otherwise stepping continues
                ' until the 20-portion cap.
                If balance <= 0 And newPh >= PoolSettings.Limits.MinPh Then
                    SetScrollValues(newPh, newLevel)
                    Exit Do
                End If
                stepCount = stepCount + 1
                If stepCount > 20 Then Exit Do
            End If
        Loop
        Return "4|" + newPh.ToString + "|" + newLevel.ToString + "|" + lastIndex.ToString

    End Function
    ''' <summary>
    ''' Raises the Depth level one unit per pass, recording SplitByEquivalence and SearchLowerSteps
    ''' results each time. It stops at maxLevel, or once BackupGeometry.Length is at or below MaxPh.
    ''' Within this method, that value is set only before the loop.
    ''' </summary>
    Private Function PlanCalciumIncrease(ByVal maxLevel As Int64, ByVal dose As Decimal, ByVal volume As Decimal, ByVal reference As Decimal) As String
        Dim blocked As Boolean = True
        Dim splitCount As Integer
        Dim stepSize As Integer
        Dim searchResult As Integer = 0
        Dim level As Integer = 0
        ' A failed check leaves blocked True, and the method returns with level equal to Depth and
        ' balance 0.
        If Not CanApplyIntegerAgent(PoolSettings.PoolShape.Depth, PoolSettings.PoolShape.Depth + 10, rowCount) Then
            Me.Cursor = Cursors.Default
            blocked = True
        Else
            blocked = False
        End If

        stepSize = 1
        splitCount = 0
        level = PoolSettings.PoolShape.Depth
        PoolSettings.BackupGeometry.Length = PoolSettings.PoolShape.Length
        PoolSettings.BackupGeometry.Shape = PoolSettings.PoolShape.Shape
        Dim balance As Decimal
        If blocked = False Then
            Do
                level += stepSize
                balance = Utilities.CalculateSaturationIndex(PoolSettings.CurrentOptions.ShowTotals, PoolSettings.PoolShape.Length, PoolSettings.PoolShape.Width, level, PoolSettings.PoolShape.Shape, PoolSettings.PoolShape.Capacity, PoolSettings.PoolShape.Corners)
                If blocked = False Then splitCount = SplitByEquivalence(PoolSettings.PoolShape.Depth, level, volume)
                searchResult = SearchLowerSteps(PoolSettings.PoolShape.Length, PoolSettings.PoolShape.Shape, level, PoolSettings.PoolShape.Capacity, reference, volume)
                ' This second index uses the BackupGeometry pH and Shape values, and it is the one
                ' returned.
                balance = Utilities.CalculateSaturationIndex(PoolSettings.CurrentOptions.ShowTotals, PoolSettings.BackupGeometry.Length, PoolSettings.PoolShape.Width, level, PoolSettings.BackupGeometry.Shape, PoolSettings.PoolShape.Capacity, PoolSettings.PoolShape.Corners)
            Loop While level < maxLevel And PoolSettings.BackupGeometry.Length > PoolSettings.Limits.MaxPh
        End If
        Return "6|" + blocked.ToString & "|" + balance.ToString + "|" + level.ToString + "|" + splitCount.ToString + "|" + searchResult.ToString
    End Function
    ''' <summary>
    ''' Raises alkalinity one unit per pass, derives the resulting pH rise, and then simulates acid
    ''' in 0.0001 pH steps to see whether that pH can be brought back under MaxPh with a
    ''' non-positive index. The alkalinity dose grows with level − startLevel until it reaches its
    ''' cap or the acid simulation succeeds. It is then committed to doseHistory, and the next
    ''' portion starts from the new level and pH.
    ''' </summary>
    Private Function RaiseAlkalinity(ByVal startLevel As Integer, ByVal ph As Single, ByVal volume As Decimal, ByVal reference As Decimal) As String
        Dim historyIndex As Integer
        Dim labelIndex As Integer
        Dim acidPh As Decimal
        Dim acidLevel As Integer
        Dim noAlkalinityProduct As Boolean = True
        Dim noPhProduct As Boolean = True
        Dim limitReached As Boolean = False
        If Not CanApplyAlkalinityChange(PoolSettings.PoolShape.Shape, PoolSettings.PoolShape.Shape + 10, rowCount) Then
            Me.Cursor = Cursors.Default
        Else
            noAlkalinityProduct = False
        End If
        ' Both products must be usable. If either check fails, the fallback return with fixed
        ' True, False and zero fields is used.
        If Not CanApplyPhChange(PoolSettings.PoolShape.Length, PoolSettings.PoolShape.Length - 0.1, rowCount) Then
            Me.Cursor = Cursors.Default
        Else
            noPhProduct = False
        End If
        Dim amount As Integer
        Dim phChange As Decimal
        Dim pendingIndex As Integer
        Dim acidDose As Integer
        Dim dose As Integer
        Dim stepCount As Integer
        Dim level As Integer = PoolSettings.PoolShape.Shape
        Dim currentPh As Single
        Dim alkalinityDrop As Decimal
        PoolSettings.BackupGeometry.Length = PoolSettings.PoolShape.Length
        PoolSettings.BackupGeometry.Shape = PoolSettings.PoolShape.Shape
        Dim acidAmount As Decimal
        Dim merged As Boolean
        Dim innerSteps As Integer
        Dim carriedDose As Integer
        Dim balance As Decimal
        Dim stepPh As Single
        Dim stepLevel As Integer
        If Not (noAlkalinityProduct) And Not (noPhProduct) Then
            level = startLevel
            currentPh = PoolSettings.PoolShape.Length
            merged = False
            If ph > PoolSettings.Limits.MaxPh Then
                carriedDose = 0
                ' historyIndex is a fresh local starting at 0, so this carry-over condition is
                ' false on entry.
                If historyIndex > 0 AndAlso doseHistory(historyIndex) < CSng(volume) * (30 * PoolSettings.CatalogStore.AlkalinityIncreasers(agentIndex).EquivRatio) Then carriedDose = doseHistory(historyIndex)
                stepCount = 1
                Do
                    level += 1
                    If level > PoolSettings.Limits.MaxAlkalinity Then
                        limitReached = True
                        Exit Do
                    End If
                    amount = level - startLevel
                    ' Example: volume 40 and Dosage 1.5 give 60 per unit. With EquivRatio 1 the
                    ' cap is 1200, which is reached at amount 20.
                    dose = CSng(volume) * PoolSettings.CatalogStore.AlkalinityIncreasers(agentIndex).Dosage * amount
                    phChange = CSng(FindTargetLevelBetween(dose / PoolSettings.CurrentAlkalinity.Target / (PoolSettings.ChemicalProducts(4).EquivRatio * PoolSettings.CatalogStore.AlkalinityIncreasers(agentIndex).EquivRatio), currentPh, reference, startLevel, level) - currentPh)
                    ' LimitDose clips the pH change keyed by "TAp" before it is applied to
                    ' currentPh.
                    phChange = LimitDose("TAp", phChange, currentPh)
                    ph = currentPh + phChange
                    acidLevel = level
                    stepLevel = level

                    acidPh = ph
                    stepPh = ph
                    pendingIndex = 0
                    ' pendingDoses and labelIndexes are reset each pass; labelIndexes collects
                    ' acid doses from index 1.
                    ReDim pendingDoses(pendingIndex)
                    labelIndex = 0
                    ReDim labelIndexes(labelIndex)
                    innerSteps = 1
                    Do
                        acidPh -= 0.0001
                        amount = CalculateSegmentAmount(reference, stepPh, acidPh, stepLevel)
                        acidAmount = amount / PoolSettings.TargetChlorine
                        acidDose = RoundToUnits(PoolSettings.CatalogStore.PhReducers(allowDecimalDecrease).EquivRatio * acidAmount)
                        alkalinityDrop = acidDose / PoolSettings.FlowCurveSettings.AlkalinityReducerFactor * (PoolSettings.ChemicalProducts(10).EquivRatio / PoolSettings.CatalogStore.PhReducers(allowDecimalDecrease).EquivRatio) / volume
                        acidLevel = stepLevel - alkalinityDrop
                        balance = Utilities.CalculateSaturationIndex(PoolSettings.CurrentOptions.ShowTotals, CSng(acidPh), PoolSettings.PoolShape.Width, PoolSettings.PoolShape.Depth, acidLevel, PoolSettings.PoolShape.Capacity, PoolSettings.PoolShape.Corners)
                        ' A segment is evaluated when the index reaches 0, the pH falls more than
                        ' 0.1 below MaxPh, or the acid dose exceeds its cap. Otherwise stepping
                        ' continues from the same segment start.
                        If balance <= 0 Or CDbl(acidPh) < CDbl(PoolSettings.Limits.MaxPh) - 0.1 Or acidDose > CSng(volume) * (30 * PoolSettings.CatalogStore.PhReducers(allowDecimalDecrease).EquivRatio) Then
                            If acidDose > CSng(volume) * (30 * PoolSettings.CatalogStore.PhReducers(allowDecimalDecrease).EquivRatio) Then
                                labelIndex += 1
                                ReDim Preserve labelIndexes(labelIndex)
                                labelIndexes(labelIndex) = acidDose
                            End If
                            If balance <= 0 And acidPh < PoolSettings.Limits.MaxPh Then
                                labelIndex += 1
                                ReDim Preserve labelIndexes(labelIndex)
                                labelIndexes(labelIndex) = acidDose
                                merged = True
                                ' Jumps into the commit block and skips the alkalinity cap test,
                                ' so the current dose is stored even if it is below the cap.
                                GoTo samenvoegen
                            End If
                            If balance <= 0 Then Exit Do

                            stepPh = acidPh
                            stepLevel = acidLevel


                            innerSteps += 1
                            If innerSteps > 20 Then Exit Do
                        End If
                    Loop

                    ' Commits the accumulated alkalinity portion once it reaches volume × 30 ×
                    ' EquivRatio. A carried dose reuses the last doseHistory slot instead of
                    ' appending.
                    If dose + carriedDose >= CSng(volume) * (30 * PoolSettings.CatalogStore.AlkalinityIncreasers(agentIndex).EquivRatio) Then
samenvoegen:
                        If carriedDose = 0 Then
                            historyIndex += 1
                            ReDim Preserve doseHistory(historyIndex)
                        End If
                        doseHistory(historyIndex) = dose + carriedDose
                        carriedDose = 0
                        currentPh = ph
                        startLevel = level
                        ' Finishes only when the acid step both reached a non-positive index and
                        ' brought pH below MaxPh; any other commit continues with the next
                        ' portion.
                        If balance <= 0 And acidPh < PoolSettings.Limits.MaxPh Then
                            SetScrollValues(acidPh, acidLevel)
                            Exit Do
                        End If
                        stepCount += 1
                        If stepCount > 20 Then Exit Do
                    End If
                Loop
            End If

            ' Nine fields: count, limitReached, level, ph, historyIndex, merged, the last acid pH
            ' and level, and labelIndex.
            Return "9|" + limitReached.ToString + "|" + level.ToString + "|" + ph.ToString + "|" + historyIndex.ToString + "|" + merged.ToString + "|" + acidPh.ToString + "|" + acidLevel.ToString + "|" + labelIndex.ToString

        End If
        Return "9|True|" + level.ToString + "|" + ph.ToString + "|" + historyIndex.ToString + "|False|0|0|0"
    End Function
    ''' <summary>
    ''' Lowers alkalinity one unit per pass from PoolShape.Shape and derives the pH drop from the
    ''' reducer dose accumulated since startLevel. A portion is committed when the index falls to
    ''' 0.005 or below, or when the dose reaches its cap. It returns the final level and pH, and
    ''' calls SetScrollValues unless a limit was crossed.
    ''' </summary>
    Private Function LowerAlkalinity(ByVal startLevel As Integer, ByVal ph As Single, ByVal volume As Decimal, ByVal reference As Decimal) As String
        Dim limitReached As Boolean = False
        Dim balance As Decimal
        Dim phChange As Decimal
        Dim amount As Integer
        Dim stepCount As Integer
        Dim historyIndex As Integer
        Dim dose As Integer
        Dim newPh As Single
        Dim level As Integer
        level = PoolSettings.PoolShape.Shape
        newPh = ph
        Dim carriedDose As Integer
        ' If ph is already at or below MinPh, no step runs, and level is returned as
        ' PoolShape.Shape.
        If newPh > CSng(PoolSettings.Limits.MinPh) Then

            carriedDose = 0
            If historyIndex > 0 AndAlso doseHistory(historyIndex) < CSng(volume) * (30 * PoolSettings.CatalogStore.AlkalinityReducers(allowChemDecrease).EquivRatio) Then carriedDose = doseHistory(historyIndex)

            stepCount = 1
            Do
                level -= 1
                If level < PoolSettings.Limits.MinAlkalinity Or newPh < CSng(PoolSettings.Limits.MinPh) Then
                    limitReached = True
                    Exit Do
                End If
                ' amount counts from the startLevel argument, while level started from
                ' PoolShape.Shape; after each commit startLevel moves to level.
                amount = startLevel - level
                dose = CSng(volume) * PoolSettings.CatalogStore.AlkalinityReducers(allowChemDecrease).Dosage * amount
                phChange = CSng(FindTargetLevelBetween(dose / PoolSettings.CurrentAlkalinity.Target * (PoolSettings.ChemicalProducts(10).EquivRatio / PoolSettings.CatalogStore.AlkalinityReducers(allowChemDecrease).EquivRatio), ph, reference, startLevel, level) - ph)
                newPh = ph + phChange
                balance = CSng(Utilities.CalculateSaturationIndex(PoolSettings.CurrentOptions.ShowTotals, newPh, PoolSettings.PoolShape.Width, PoolSettings.PoolShape.Depth, level, PoolSettings.PoolShape.Capacity, PoolSettings.PoolShape.Corners))
                ' Uses a 0.005 tolerance instead of 0 as the stopping index.
                If Not (CDbl(balance) > 0.005 And dose + carriedDose < CSng(volume) * (30 * PoolSettings.CatalogStore.AlkalinityReducers(allowChemDecrease).EquivRatio)) Then
                    If carriedDose = 0 Then
                        historyIndex += 1
                        ReDim Preserve doseHistory(historyIndex)
                    End If
                    doseHistory(historyIndex) = dose + carriedDose
                    carriedDose = 0
                    ph = newPh
                    startLevel = level
                    If CDbl(balance) <= 0.005 Then
                        Exit Do
                    End If
                    stepCount += 1
                    If stepCount > 20 Then Exit Do
                End If
            Loop
        End If
        ' The result is checked against the upper limits as well, so a result outside either range
        ' suppresses SetScrollValues.
        If level > PoolSettings.Limits.MaxAlkalinity Or newPh > CSng(PoolSettings.Limits.MaxPh) Then limitReached = True
        If limitReached = False Then SetScrollValues(newPh, level)
        Return "5|" + limitReached.ToString + "|" + level.ToString + "|" + newPh.ToString + "|" + historyIndex.ToString

    End Function
    ''' <summary>
    ''' Returns the alkalinity left after lowering pH from startPh to targetPh with acid. It steps
    ''' 0.01 pH at a time, committing a portion at the target or at the dose cap, and sums the
    ''' committed doses. The whole total is then converted back into one Integer alkalinity drop.
    ''' </summary>
    Private Function CalculateAcidAlkalinity(ByVal startPh As Single, ByVal targetPh As Single, ByVal level As Integer, ByVal reference As Decimal, ByVal volume As Decimal) As Integer
        Dim amount As Integer
        Dim fromPh As Single
        fromPh = startPh
        Dim toPh As Single
        toPh = startPh
        Dim stepLevel As Integer
        stepLevel = level
        Dim nextLevel As Integer
        Dim drop As Integer = 0
        Dim stepCount As Integer = 1
        Dim acidDose As Integer
        Dim totalDose As Integer
        Dim acidAmount As Integer = 0
        Do
            toPh -= 0.01
            amount = CalculateSegmentAmount(reference, fromPh, toPh, stepLevel)
            ' acidAmount is an Integer here, so the segment amount is rounded to a whole number
            ' before RoundToUnits.
            acidAmount = amount / PoolSettings.TargetChlorine

            acidDose = RoundToUnits(PoolSettings.CatalogStore.PhReducers(allowDecimalDecrease).EquivRatio * acidAmount)
            nextLevel = stepLevel - acidDose / PoolSettings.FlowCurveSettings.AlkalinityReducerFactor * (PoolSettings.ChemicalProducts(10).EquivRatio / PoolSettings.CatalogStore.PhReducers(allowDecimalDecrease).EquivRatio) / volume

            ' Only committed portions add to totalDose, and a portion starts from the previous
            ' commit's pH and level.
            If Not (toPh > targetPh And acidDose < volume * (30 * PoolSettings.CatalogStore.PhReducers(allowDecimalDecrease).EquivRatio)) Then
                totalDose += acidDose

                fromPh = toPh
                stepLevel = nextLevel
                If toPh <= targetPh Then
                    Exit Do
                End If
                stepCount += 1
                If stepCount > 20 Then Exit Do
            End If
        Loop
        ' Example: a totalDose of 600, with a reducer factor and ratio of 1 and a volume of 50,
        ' gives a drop of 12, so the result is level − 12.
        drop = totalDose / PoolSettings.FlowCurveSettings.AlkalinityReducerFactor * (PoolSettings.ChemicalProducts(10).EquivRatio / PoolSettings.CatalogStore.PhReducers(allowDecimalDecrease).EquivRatio) / volume
        Return level - drop
    End Function
    ''' <summary>
    ''' Replaces doseHistory with the single stabilizer dose needed to raise Capacity back up to the
    ''' BackupGeometry value, when that value is higher and the alternate agent is available.
    ''' </summary>
    Private Function RestoreStabilizer(ByVal volume As Decimal) As String
        Dim added As Boolean = False
        If CanApplyAlternateAgent(10, 20, 0) And PoolSettings.BackupGeometry.Capacity > PoolSettings.PoolShape.Capacity Then
            ' Example: volume 50, a capacity gap of 10 and Dosage 2 give a dose of 1000, rounded
            ' to an Integer.
            Dim dose As Integer = volume * (PoolSettings.BackupGeometry.Capacity - PoolSettings.PoolShape.Capacity) * PoolSettings.CatalogStore.CyanuricIncreasers(allowAlternateIncrease).Dosage
            ReDim doseHistory(1)
            doseHistory(1) = dose
            Return "3|True|" + dose.ToString
        End If
        ' added is never set, so this fallback always reports False and a zero dose.
        Return "3|" + added.ToString + "|0"
    End Function
End Class
