' Plans chemical dose sequences for the dosing form by simulating water chemistry in small steps:
' pH is lowered in 0.0001 decrements for acid, and alkalinity is raised one unit at a time for
' buffer. Each candidate step is scored with Utilities.CalculateSaturationIndex, and
' per-application doses are capped at volume * 30 * the product's EquivRatio. Accepted doses go
' into the shared doseHistory array, and acid-limit doses go into labelIndexes; both are ReDim'd
' at the start of each plan and filled from index 1. On success a plan pushes its final pH and
' alkalinity to SetScrollValues. The result is returned as a pipe-delimited string whose leading
' code (4, 5, 6 or 9) tells the caller which field layout follows.
Partial Public Class DosingForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns "4|pH|alkalinity|doseCount" when a plan succeeds. Only the not-keepInRange path can
    ''' return "5|…|saturation" on failure or add saturation to a "4" result. reachTarget selects a
    ''' search down to targetIndex; otherwise keepInRange selects a search for saturation inside
    ''' ±0.2.
    ''' </summary>
    Private Function CalculateAcidDoses(ByVal ph As Decimal, ByVal alkalinity As Integer, ByVal volume As Decimal, ByVal factor As Decimal, ByVal targetIndex As Decimal, ByVal reachTarget As Boolean, ByVal keepInRange As Boolean) As String
        Dim segment As Decimal
        Dim doseCount As Integer = 0
        ' doseHistory is a class-level array shared with the other planners; slot 0 stays unused,
        ' and accepted doses are stored from index 1 upward.
        ReDim doseHistory(0)
        Dim dose, stepNo As Integer
        Dim startPh As Single
        Dim startAlkalinity As Integer = alkalinity
        startPh = CSng(ph)
        Dim newPh As Single = CSng(ph)
        Dim saturation As Decimal
        Dim newAlkalinity As Integer = 0
        Dim alkalinityDrop, ppm As Decimal

        If reachTarget Then
            stepNo = 1
            Do
                ' Each pass lowers the candidate pH by 0.0001, so 7.6 becomes 7.5999 on the first
                ' pass; Single precision means the stored value may differ slightly in the last
                ' digit.
                newPh = CSng(newPh - 0.0001)
                ' The segment is measured from the last accepted pH (ph) to the candidate, so the
                ' dose covers only the span not yet recorded; ph moves forward only when a step is
                ' accepted.
                segment = CalculateSegmentAmount(factor, ph, CDec(newPh), alkalinity)
                ppm = CDec(segment / PoolSettings.TargetChlorine)
                dose = RoundToUnits(CDec(PoolSettings.CatalogStore.PhReducers(allowDecimalDecrease).EquivRatio * ppm))
                ' Estimates the alkalinity lost to this acid dose, scaled by the ratio of the two
                ' products' EquivRatio values and divided by volume so it is expressed per unit of
                ' water.
                alkalinityDrop = CDec(dose / PoolSettings.FlowCurveSettings.AlkalinityReducerFactor * (PoolSettings.ChemicalProducts(10).EquivRatio / PoolSettings.CatalogStore.PhReducers(allowDecimalDecrease).EquivRatio) / volume)
                newAlkalinity = CInt(alkalinity - alkalinityDrop)
                saturation = CDec(Utilities.CalculateSaturationIndex(PoolSettings.CurrentOptions.ShowTotals, newPh, PoolSettings.PoolShape.Width, PoolSettings.PoolShape.Depth, newAlkalinity, PoolSettings.PoolShape.Capacity, PoolSettings.PoolShape.Corners))
                ' A step is accepted once saturation reaches targetIndex or the dose reaches the
                ' per-application cap. For example, volume 40 with EquivRatio 1.5 gives a cap of
                ' 1800. Rejected passes do not advance stepNo, so the search keeps widening the
                ' segment.
                If Not (saturation > targetIndex And dose < volume * (30 * PoolSettings.CatalogStore.PhReducers(allowDecimalDecrease).EquivRatio)) Then
                    doseCount = stepNo
                    ReDim Preserve doseHistory(doseCount)
                    doseHistory(doseCount) = dose
                    ph = CDec(newPh)
                    alkalinity = newAlkalinity
                    ' The plan stops only when the target is met without going below MinPh; a step
                    ' accepted only because of the dose cap records one capped application and
                    ' continues from the new pH.
                    If saturation <= targetIndex And newPh >= PoolSettings.Limits.MinPh Then
                        SetScrollValues(newPh, newAlkalinity)
                        Exit Do
                    End If
                    stepNo = stepNo + 1
                    ' At most 20 accepted applications are recorded; after that the loop ends and
                    ' the last values are reported in the same "4" format.
                    If stepNo > 20 Then
                        Exit Do
                    End If
                End If
            Loop
            Return "4|" & newPh.ToString & "|" & newAlkalinity.ToString & "|" & doseCount.ToString
        ElseIf Not reachTarget Then
            If keepInRange Then
                ' Restarts from the entry pH and alkalinity so this search does not depend on any
                ' earlier simulation state.
                newPh = startPh
                ph = CDec(startPh)
                alkalinity = startAlkalinity
                stepNo = 1
                Do
                    newPh = CSng(newPh - 0.0001)
                    segment = CalculateSegmentAmount(factor, ph, CDec(newPh), alkalinity)
                    ppm = CDec(segment / PoolSettings.TargetChlorine)
                    dose = RoundToUnits(CDec(PoolSettings.CatalogStore.PhReducers(allowDecimalDecrease).EquivRatio * ppm))
                    alkalinityDrop = CDec(dose / PoolSettings.FlowCurveSettings.AlkalinityReducerFactor * (PoolSettings.ChemicalProducts(10).EquivRatio / PoolSettings.CatalogStore.PhReducers(allowDecimalDecrease).EquivRatio) / volume)
                    newAlkalinity = CInt(alkalinity - alkalinityDrop)
                    saturation = CDec(Utilities.CalculateSaturationIndex(PoolSettings.CurrentOptions.ShowTotals, newPh, PoolSettings.PoolShape.Width, PoolSettings.PoolShape.Depth, newAlkalinity, PoolSettings.PoolShape.Capacity, PoolSettings.PoolShape.Corners))
                    ' Steps are accepted as soon as the candidate pH is at or below MaxPh or the
                    ' dose exceeds the cap; above MaxPh the span keeps widening without recording
                    ' anything.
                    If newPh <= PoolSettings.Limits.MaxPh Or dose > volume * (30 * PoolSettings.CatalogStore.PhReducers(allowDecimalDecrease).EquivRatio) Then
                        doseCount = stepNo
                        ReDim Preserve doseHistory(doseCount)
                        doseHistory(doseCount) = dose
                        ph = CDec(newPh)
                        alkalinity = newAlkalinity
                        ' Success needs saturation strictly inside -0.2 to 0.2 and pH within the
                        ' Min/Max limits. Otherwise, after 20 accepted steps, control falls
                        ' through to the final return with the plain "4" layout.
                        If saturation > -0.2 And saturation < 0.2 And newPh <= PoolSettings.Limits.MaxPh And newPh >= PoolSettings.Limits.MinPh Then
                            SetScrollValues(newPh, newAlkalinity)
                            Return "4|" & newPh.ToString & "|" & newAlkalinity.ToString & "|" & doseCount.ToString
                        End If
                        stepNo = stepNo + 1
                        If stepNo > 20 Then
                            Exit Do
                        End If
                    End If
                Loop
            ElseIf Not keepInRange Then
                newPh = startPh
                ph = CDec(startPh)
                alkalinity = startAlkalinity
                stepNo = 1
                Do
                    newPh = CSng(newPh - 0.0001)
                    segment = CalculateSegmentAmount(factor, ph, CDec(newPh), alkalinity)
                    ppm = CDec(segment / PoolSettings.TargetChlorine)
                    dose = RoundToUnits(CDec(PoolSettings.CatalogStore.PhReducers(allowDecimalDecrease).EquivRatio * ppm))
                    alkalinityDrop = CDec(dose / PoolSettings.FlowCurveSettings.AlkalinityReducerFactor * (PoolSettings.ChemicalProducts(10).EquivRatio / PoolSettings.CatalogStore.PhReducers(allowDecimalDecrease).EquivRatio) / volume)
                    newAlkalinity = CInt(alkalinity - alkalinityDrop)
                    saturation = CDec(Utilities.CalculateSaturationIndex(PoolSettings.CurrentOptions.ShowTotals, newPh, PoolSettings.PoolShape.Width, PoolSettings.PoolShape.Depth, newAlkalinity, PoolSettings.PoolShape.Capacity, PoolSettings.PoolShape.Corners))
                    ' Accepts a step when pH has reached MinPh, saturation has dropped to 0 or
                    ' below, or the dose exceeds the cap.
                    If newPh <= PoolSettings.Limits.MinPh Or saturation <= 0 Or dose > volume * (30 * PoolSettings.CatalogStore.PhReducers(allowDecimalDecrease).EquivRatio) Then
                        doseCount = stepNo
                        ReDim Preserve doseHistory(doseCount)
                        doseHistory(doseCount) = dose
                        ph = CDec(newPh)
                        alkalinity = newAlkalinity
                        ' Saturation is floored to hundredths before the comparison. With
                        ' targetIndex 0, a saturation of 0.009 gives floor(0.9) = 0 and passes. pH
                        ' is compared in rounded hundredths, so 7.1999 becomes 720 and meets a
                        ' MinPh of 7.2.
                        If Math.Floor(saturation * 100) <= targetIndex * 100 And newPh <= PoolSettings.Limits.MaxPh And CInt(newPh * 100) >= CInt(PoolSettings.Limits.MinPh * 100) Then
                            SetScrollValues(newPh, newAlkalinity)
                            Return "4|" & newPh.ToString & "|" & newAlkalinity.ToString & "|" & doseCount.ToString & "|" & saturation.ToString
                        End If
                        stepNo = stepNo + 1
                        If stepNo > 20 Then
                            Exit Do
                        End If
                    End If
                Loop
                ' The "5" code reports that 20 accepted steps passed without meeting the target
                ' and includes the last saturation.
                Return "5|" & newPh.ToString & "|" & newAlkalinity.ToString & "|" & doseCount.ToString & "|" & saturation.ToString
            End If
        End If
        Return "4|" & newPh.ToString & "|" & newAlkalinity.ToString & "|" & doseCount.ToString
    End Function

    ''' <summary>
    ''' Two-phase plan. First it raises alkalinity with buffer until saturation is no longer
    ''' negative. Then, if that pushes pH above MaxPh, it keeps adding buffer while simulating acid
    ''' at each level to find a combination that brings pH back below MaxPh with saturation at or
    ''' below 0. It returns
    ''' "9|outOfRange|limitReached|newPh|testPh|newAlkalinity|testAlkalinity|doseCount|labelCount".
    ''' </summary>
    Private Function PlanBufferThenAcid(ByVal alkalinity As Integer, ByVal volume As Decimal, ByVal factor As Decimal) As String
        Dim testPh As Decimal
        Dim testAlkalinity As Integer
        Dim outOfRange, limitReached As Boolean
        Dim amount, phChange As Decimal
        Dim doseCount, labelCount, pendingCount, acidDose, bufferDose, stepNo As Integer
        Dim newPh As Single
        Dim saturation As Decimal
        Dim newAlkalinity As Integer
        ' PoolSettings.PoolShape.Length supplies the starting pH value for both phases.
        Dim currentPh As Single = PoolSettings.PoolShape.Length
        doseCount = 0
        pendingCount = 0
        ReDim pendingDoses(0)
        labelCount = 0
        ReDim labelIndexes(0)
        Dim alkalinityDrop As Decimal = 0
        ReDim doseHistory(0)
        newAlkalinity = alkalinity
        currentPh = PoolSettings.PoolShape.Length
        stepNo = 1
        Do
            ' Alkalinity rises one unit per pass, and amount is measured from the last accepted
            ' alkalinity, so bufferDose grows until a step is accepted.
            newAlkalinity = newAlkalinity + 1
            amount = newAlkalinity - alkalinity
            ' For example, volume 40, Dosage 1.5 and amount 3 give a buffer dose of 180, truncated
            ' to an integer by CInt.
            bufferDose = CInt(volume * PoolSettings.CatalogStore.AlkalinityIncreasers(agentIndex).Dosage * amount)
            ' FindTargetLevelBetween gives the pH reached after this buffer dose, and subtracting
            ' currentPh turns it into a change; LimitDose with "TAp" then bounds that change.
            phChange = CDec(CSng(FindTargetLevelBetween(CDec(bufferDose / PoolSettings.CurrentAlkalinity.Target / (PoolSettings.ChemicalProducts(4).EquivRatio * PoolSettings.CatalogStore.AlkalinityIncreasers(agentIndex).EquivRatio)), CDec(currentPh), factor, alkalinity, newAlkalinity)) - currentPh)
            phChange = CDec(LimitDose("TAp", phChange, currentPh))
            newPh = currentPh + phChange
            saturation = CDec(Utilities.CalculateSaturationIndex(PoolSettings.CurrentOptions.ShowTotals, newPh, PoolSettings.PoolShape.Width, PoolSettings.PoolShape.Depth, newAlkalinity, PoolSettings.PoolShape.Capacity, PoolSettings.PoolShape.Corners))
            ' Accepted once saturation is no longer below -0.005 or the buffer dose reaches its
            ' cap; rejected passes keep growing the same dose without using a step.
            If Not (saturation < -0.005 And bufferDose < volume * (30 * PoolSettings.CatalogStore.AlkalinityIncreasers(agentIndex).EquivRatio)) Then
                doseCount = stepNo
                ReDim Preserve doseHistory(doseCount)
                doseHistory(doseCount) = bufferDose
                currentPh = newPh
                alkalinity = newAlkalinity
                ' Phase one ends as soon as saturation passes -0.005, leaving newPh and
                ' newAlkalinity as the buffered state.
                If saturation > -0.005 Then
                    Exit Do
                End If
                stepNo = stepNo + 1
                If stepNo > 20 Then
                    Exit Do
                End If
            End If
        Loop
        outOfRange = False
        limitReached = False
        Dim ppm As Decimal
        Dim innerStep, carryDose As Integer
        Dim testSaturation As Decimal
        Dim stepPh As Single
        Dim stepAlkalinity As Integer
        If newPh > PoolSettings.Limits.MaxPh Then
            ' CanApplyPhChange decides whether the acid phase may run; if it refuses, outOfRange
            ' is set and the phase-one results are returned.
            If CanApplyPhChange(7D, 6.9D, rowCount) Then
                carryDose = 0
                ' A final buffer dose below the cap is carried forward, so the next accepted
                ' buffer amount replaces that entry instead of adding a new application.
                If doseCount > 0 AndAlso doseHistory(doseCount) < volume * (30 * PoolSettings.CatalogStore.AlkalinityIncreasers(agentIndex).EquivRatio) Then
                    carryDose = doseHistory(doseCount)
                End If
                stepNo = 1
                Do
                    newAlkalinity = newAlkalinity + 1
                    ' MaxAlkalinity bounds the outer search; crossing it marks the plan out of
                    ' range and leaves the loop.
                    If newAlkalinity > PoolSettings.Limits.MaxAlkalinity Then
                        outOfRange = True
                        Exit Do
                    End If
                    amount = newAlkalinity - alkalinity
                    bufferDose = CInt(volume * PoolSettings.CatalogStore.AlkalinityIncreasers(agentIndex).Dosage * amount)
                    phChange = CDec(CSng(FindTargetLevelBetween(CDec(bufferDose / PoolSettings.CurrentAlkalinity.Target / (PoolSettings.ChemicalProducts(4).EquivRatio * PoolSettings.CatalogStore.AlkalinityIncreasers(agentIndex).EquivRatio)), CDec(currentPh), factor, alkalinity, newAlkalinity)) - currentPh)
                    phChange = CDec(LimitDose("TAp", phChange, currentPh))
                    newPh = currentPh + phChange
                    testAlkalinity = newAlkalinity
                    stepAlkalinity = newAlkalinity
                    testPh = CDec(newPh)
                    stepPh = newPh
                    ' The acid labels are rebuilt for each alkalinity candidate, so labelCount
                    ' always describes only the acid run simulated last.
                    pendingCount = 0
                    ReDim pendingDoses(pendingCount)
                    labelCount = 0
                    ReDim labelIndexes(labelCount)
                    innerStep = 1
                    Do
                        ' The inner loop simulates acid from the candidate pH in 0.0001 steps, in
                        ' the same way as CalculateAcidDoses, but it keeps its own stepPh and
                        ' stepAlkalinity base.
                        testPh = CDec(testPh - 0.0001)
                        amount = CalculateSegmentAmount(factor, CDec(stepPh), testPh, stepAlkalinity)
                        ppm = CDec(amount / PoolSettings.TargetChlorine)
                        acidDose = RoundToUnits(CDec(PoolSettings.CatalogStore.PhReducers(allowDecimalDecrease).EquivRatio * ppm))
                        alkalinityDrop = CDec(acidDose / PoolSettings.FlowCurveSettings.AlkalinityReducerFactor * (PoolSettings.ChemicalProducts(10).EquivRatio / PoolSettings.CatalogStore.PhReducers(allowDecimalDecrease).EquivRatio) / volume)
                        testAlkalinity = CInt(stepAlkalinity - alkalinityDrop)
                        testSaturation = CDec(Utilities.CalculateSaturationIndex(PoolSettings.CurrentOptions.ShowTotals, CSng(testPh), PoolSettings.PoolShape.Width, PoolSettings.PoolShape.Depth, testAlkalinity, PoolSettings.PoolShape.Capacity, PoolSettings.PoolShape.Corners))
                        ' An inner step is accepted on saturation at or below 0, on pH more than
                        ' 0.1 under MaxPh, or on an acid dose above the cap.
                        If testSaturation <= 0 Or testPh < PoolSettings.Limits.MaxPh - 0.1 Or acidDose > volume * (30 * PoolSettings.CatalogStore.PhReducers(allowDecimalDecrease).EquivRatio) Then
                            ' Each over-cap acid dose is kept as a label so the caller can report
                            ' it as a separate acid application.
                            If acidDose > volume * (30 * PoolSettings.CatalogStore.PhReducers(allowDecimalDecrease).EquivRatio) Then
                                labelCount = labelCount + 1
                                ReDim Preserve labelIndexes(labelCount)
                                labelIndexes(labelCount) = acidDose
                            End If
                            ' Reaching saturation at or below 0 while pH is under MaxPh counts as
                            ' success for this candidate; the closing acid dose is labelled, and
                            ' limitReached stops the search.
                            If testSaturation <= 0 And testPh < PoolSettings.Limits.MaxPh Then
                                labelCount = labelCount + 1
                                ReDim Preserve labelIndexes(labelCount)
                                labelIndexes(labelCount) = acidDose
                                limitReached = True
                                Exit Do
                            End If
                            If testSaturation <= 0 Then
                                Exit Do
                            End If
                            ' The accepted step becomes the base for the next segment, so later
                            ' acid doses cover only the remaining pH span.
                            stepPh = CSng(testPh)
                            stepAlkalinity = testAlkalinity
                            innerStep = innerStep + 1
                            If innerStep > 20 Then
                                Exit Do
                            End If
                        End If
                    Loop
                    ' While no candidate succeeds and the combined buffer dose stays under the
                    ' cap, nothing is recorded and the next alkalinity level is tried with a
                    ' larger cumulative dose.
                    If Not limitReached And bufferDose + carryDose < volume * (30 * PoolSettings.CatalogStore.AlkalinityIncreasers(agentIndex).EquivRatio) Then
                        Continue Do
                    End If
                    ' A new entry is added only when nothing was carried; otherwise the carried
                    ' dose and the new buffer amount overwrite the last entry as a single
                    ' application.
                    If carryDose = 0 Then
                        doseCount = doseCount + 1
                        ReDim Preserve doseHistory(doseCount)
                    End If
                    doseHistory(doseCount) = bufferDose + carryDose
                    carryDose = 0
                    currentPh = newPh
                    alkalinity = newAlkalinity
                    ' Uses the same test as limitReached, so a successful inner run reports the
                    ' acid-adjusted pH and alkalinity to the scroll values and returns at once.
                    If testSaturation <= 0 And testPh < PoolSettings.Limits.MaxPh Then
                        SetScrollValues(CSng(testPh), testAlkalinity)
                        Return "9|" & outOfRange.ToString & "|" & limitReached.ToString & "|" & newPh.ToString & "|" & testPh.ToString & "|" & newAlkalinity.ToString & "|" & testAlkalinity.ToString & "|" & doseCount.ToString & "|" & labelCount.ToString
                    End If
                    stepNo = stepNo + 1
                    If stepNo > 20 Then
                        Exit Do
                    End If
                Loop
            Else
                outOfRange = CBool("True")
            End If
        Else
            ' When phase one leaves pH at or below MaxPh, no acid phase is needed, and the result
            ' is reported with testPh and testAlkalinity still at 0.
            If newPh < PoolSettings.Limits.MinPh Or newPh > PoolSettings.Limits.MaxPh Then
                outOfRange = True
            End If
            SetScrollValues(newPh, newAlkalinity)
            Return "9|" & outOfRange.ToString & "|" & limitReached.ToString & "|" & newPh.ToString & "|" & testPh.ToString & "|" & newAlkalinity.ToString & "|" & testAlkalinity.ToString & "|" & doseCount.ToString & "|" & labelCount.ToString
        End If
        ' Reached after the outer loop exits on MaxAlkalinity or after 20 recorded applications
        ' without success.
        Return "9|" & outOfRange.ToString & "|" & limitReached.ToString & "|" & newPh.ToString & "|" & testPh.ToString & "|" & newAlkalinity.ToString & "|" & testAlkalinity.ToString & "|" & doseCount.ToString & "|" & labelCount.ToString
    End Function

    ''' <summary>
    ''' Runs only the buffer-plus-acid search of PlanBufferThenAcid. It starts from the current pH
    ''' and the given alkalinity, with an extra requirement that the alkalinity left after acid
    ''' stays more than 15 above MinAlkalinity. It returns the same "9" field layout.
    ''' </summary>
    Private Function PlanAcidAfterBuffer(ByVal alkalinity As Integer, ByVal volume As Decimal, ByVal factor As Decimal) As String
        Dim newPh As Single
        Dim testPh As Decimal
        Dim newAlkalinity, testAlkalinity As Integer
        Dim outOfRange, limitReached As Boolean
        Dim amount, phChange As Decimal
        Dim doseCount, labelCount, pendingCount, acidDose, bufferDose, stepNo As Integer
        Dim currentPh As Single = PoolSettings.PoolShape.Length
        doseCount = 0
        pendingCount = 0
        ReDim pendingDoses(0)
        labelCount = 0
        ReDim labelIndexes(0)
        Dim alkalinityDrop As Decimal = 0
        ReDim doseHistory(0)
        outOfRange = False
        limitReached = False
        Dim ppm As Decimal
        Dim innerStep, carryDose As Integer
        Dim testSaturation As Decimal
        Dim stepPh As Single
        Dim stepAlkalinity As Integer
        ' If CanApplyPhChange refuses, the method returns immediately with outOfRange set, newPh
        ' at 0 and nothing simulated.
        If CanApplyPhChange(7D, 6.9D, rowCount) Then
            carryDose = 0
            ' doseCount is still 0 at this point, so carryDose stays 0 and every accepted buffer
            ' dose becomes a new doseHistory entry.
            If doseCount > 0 AndAlso doseHistory(doseCount) < volume * (30 * PoolSettings.CatalogStore.AlkalinityIncreasers(agentIndex).EquivRatio) Then
                carryDose = doseHistory(doseCount)
            End If
            newAlkalinity = alkalinity
            stepNo = 1
            Do
                newAlkalinity = newAlkalinity + 1
                ' MaxAlkalinity bounds the search; crossing it ends the plan with outOfRange set.
                If newAlkalinity > PoolSettings.Limits.MaxAlkalinity Then
                    outOfRange = True
                    Exit Do
                End If
                amount = newAlkalinity - alkalinity
                bufferDose = CInt(volume * PoolSettings.CatalogStore.AlkalinityIncreasers(agentIndex).Dosage * amount)
                phChange = CDec(CSng(FindTargetLevelBetween(CDec(bufferDose / PoolSettings.CurrentAlkalinity.Target / (PoolSettings.ChemicalProducts(4).EquivRatio * PoolSettings.CatalogStore.AlkalinityIncreasers(agentIndex).EquivRatio)), CDec(currentPh), factor, alkalinity, newAlkalinity)) - currentPh)
                phChange = CDec(LimitDose("TAp", phChange, currentPh))
                newPh = currentPh + phChange
                testAlkalinity = newAlkalinity
                stepAlkalinity = newAlkalinity
                testPh = CDec(newPh)
                stepPh = newPh
                pendingCount = 0
                ReDim pendingDoses(pendingCount)
                labelCount = 0
                ReDim labelIndexes(labelCount)
                innerStep = 1
                Do
                    testPh = CDec(testPh - 0.0001)
                    amount = CalculateSegmentAmount(factor, CDec(stepPh), testPh, stepAlkalinity)
                    ppm = CDec(amount / PoolSettings.TargetChlorine)
                    acidDose = RoundToUnits(CDec(PoolSettings.CatalogStore.PhReducers(allowDecimalDecrease).EquivRatio * ppm))
                    alkalinityDrop = CDec(acidDose / PoolSettings.FlowCurveSettings.AlkalinityReducerFactor * (PoolSettings.ChemicalProducts(10).EquivRatio / PoolSettings.CatalogStore.PhReducers(allowDecimalDecrease).EquivRatio) / volume)
                    testAlkalinity = CInt(stepAlkalinity - alkalinityDrop)
                    testSaturation = CDec(Utilities.CalculateSaturationIndex(PoolSettings.CurrentOptions.ShowTotals, CSng(testPh), PoolSettings.PoolShape.Width, PoolSettings.PoolShape.Depth, testAlkalinity, PoolSettings.PoolShape.Capacity, PoolSettings.PoolShape.Corners))
                    ' Unlike PlanBufferThenAcid, there is no test for pH 0.1 below MaxPh here, so
                    ' inner steps are recorded only on saturation at or below 0 or on an over-cap
                    ' acid dose.
                    If testSaturation <= 0 Or acidDose > volume * (30 * PoolSettings.CatalogStore.PhReducers(allowDecimalDecrease).EquivRatio) Then
                        If acidDose > volume * (30 * PoolSettings.CatalogStore.PhReducers(allowDecimalDecrease).EquivRatio) Then
                            labelCount = labelCount + 1
                            ReDim Preserve labelIndexes(labelCount)
                            labelIndexes(labelCount) = acidDose
                        End If
                        ' With MinAlkalinity 60, the remaining alkalinity must be at least 76; a
                        ' lower result ends the inner run without success, and the next buffer
                        ' level is tried.
                        If testSaturation <= 0 And testPh < PoolSettings.Limits.MaxPh And testAlkalinity > PoolSettings.Limits.MinAlkalinity + 15 Then
                            labelCount = labelCount + 1
                            ReDim Preserve labelIndexes(labelCount)
                            labelIndexes(labelCount) = acidDose
                            limitReached = True
                            Exit Do
                        End If
                        If testSaturation <= 0 Then
                            Exit Do
                        End If
                        stepPh = CSng(testPh)
                        stepAlkalinity = testAlkalinity
                        innerStep = innerStep + 1
                        If innerStep > 20 Then
                            Exit Do
                        End If
                    End If
                Loop
                ' Unsuccessful candidates under the buffer cap are skipped without using an outer
                ' step, so the loop ends through MaxAlkalinity or through recorded capped doses.
                If Not limitReached And bufferDose + carryDose < volume * (30 * PoolSettings.CatalogStore.AlkalinityIncreasers(agentIndex).EquivRatio) Then
                    Continue Do
                End If
                If carryDose = 0 Then
                    doseCount = doseCount + 1
                    ReDim Preserve doseHistory(doseCount)
                End If
                doseHistory(doseCount) = bufferDose + carryDose
                carryDose = 0
                currentPh = newPh
                alkalinity = newAlkalinity
                ' Repeats the success test, including the alkalinity floor, before publishing the
                ' acid-adjusted values.
                If testSaturation <= 0 And testPh < PoolSettings.Limits.MaxPh And testAlkalinity > PoolSettings.Limits.MinAlkalinity + 15 Then
                    SetScrollValues(CSng(testPh), testAlkalinity)
                    Return "9|" & outOfRange.ToString & "|" & limitReached.ToString & "|" & newPh.ToString & "|" & testPh.ToString & "|" & newAlkalinity.ToString & "|" & testAlkalinity.ToString & "|" & doseCount.ToString & "|" & labelCount.ToString
                End If
                stepNo = stepNo + 1
                If stepNo > 20 Then
                    Exit Do
                End If
            Loop
        Else
            outOfRange = CBool("True")
            Return "9|" & outOfRange.ToString & "|" & limitReached.ToString & "|" & newPh.ToString & "|" & testPh.ToString & "|" & newAlkalinity.ToString & "|" & testAlkalinity.ToString & "|" & doseCount.ToString & "|" & labelCount.ToString
        End If
        ' Returned when the search exhausts MaxAlkalinity or 20 recorded buffer applications
        ' without success.
        Return "9|" & outOfRange.ToString & "|" & limitReached.ToString & "|" & newPh.ToString & "|" & testPh.ToString & "|" & newAlkalinity.ToString & "|" & testAlkalinity.ToString & "|" & doseCount.ToString & "|" & labelCount.ToString
    End Function

    ''' <summary>
    ''' Plans a fixed alkalinity increase as buffer applications split at the per-application cap,
    ''' stores the predicted pH and alkalinity in BackupGeometry, and returns
    ''' "6|increase|totalDose|portionCount|portion|remainder".
    ''' </summary>
    Private Function PlanBufferIncrease(ByVal alkalinity As Integer, ByVal increase As Integer, ByVal volume As Decimal, ByVal factor As Decimal) As String
        Dim phChange As Decimal
        Dim portion, portionCount, remainder, reportedDose, totalDose, i As Integer
        ' The total buffer is volume × Dosage × increase; for example, volume 40, Dosage 1.5 and
        ' increase 10 give 600.
        totalDose = CInt(volume * PoolSettings.CatalogStore.AlkalinityIncreasers(agentIndex).Dosage * increase)
        ' The pH after the whole dose comes from FindTargetLevelBetween, using PoolShape.Shape as
        ' the base level and PoolShape.Length as the starting pH; LimitDose then bounds the
        ' change.
        phChange = CDec(CSng(FindTargetLevelBetween(CDec(totalDose / PoolSettings.CurrentAlkalinity.Target / (PoolSettings.ChemicalProducts(4).EquivRatio * PoolSettings.CatalogStore.AlkalinityIncreasers(agentIndex).EquivRatio)), CDec(PoolSettings.PoolShape.Length), factor, PoolSettings.PoolShape.Shape, PoolSettings.PoolShape.Shape + increase)) - PoolSettings.PoolShape.Length)
        phChange = CDec(LimitDose("TAp", phChange, PoolSettings.PoolShape.Length))
        PoolSettings.BackupGeometry.Length = PoolSettings.PoolShape.Length + phChange
        PoolSettings.BackupGeometry.Shape = alkalinity + increase
        ' Full capped portions are counted first. For example, a total of 4000 with a portion of
        ' 1500 gives 2 portions and a remainder of 1000.
        portionCount = CInt(Math.Floor(totalDose / (volume * (30 * PoolSettings.CatalogStore.AlkalinityIncreasers(agentIndex).EquivRatio))))
        portion = CInt(volume * (30 * PoolSettings.CatalogStore.AlkalinityIncreasers(agentIndex).EquivRatio))
        remainder = totalDose - portionCount * portion
        reportedDose = totalDose
        SetScrollValues(PoolSettings.BackupGeometry.Length, PoolSettings.BackupGeometry.Shape)
        ' A non-zero remainder becomes one extra final entry, so 4000 gives doseHistory 1500,
        ' 1500, 1000 and a portionCount of 3; a total of 3000 gives exactly two entries of 1500.
        If remainder <> 0 Then
            portionCount = portionCount + 1
            ReDim doseHistory(portionCount)
            For i = 1 To portionCount - 1
                doseHistory(i) = portion
            Next
            doseHistory(portionCount) = remainder
        Else
            ReDim doseHistory(portionCount)
            For i = 1 To portionCount
                doseHistory(i) = portion
            Next
        End If
        ' The reported total is the uncapped sum, while portionCount includes any remainder entry.
        Return "6|" & increase.ToString & "|" & reportedDose.ToString & "|" & portionCount.ToString & "|" & portion.ToString & "|" & remainder.ToString
    End Function

End Class
