' Turns measured pool water readings into a dosing plan by filling PoolSettings.ProductDetailList
' with product rows through BuildDosageInstructions. PoolSettings.PoolShape holds the measured
' values and BackupGeometry the targets: Length is handled as pH, Shape as total alkalinity, Depth
' as calcium hardness, Capacity as the value on hscICA and txtICA, Width as temperature and
' Corners as the txtTDS value. In manual mode, each target that differs from its reading is
' approached in bolus steps, with one row per product. In automatic mode, the sign of
' Utilities.CalculateSaturationIndex selects a chain of plan builders. Their pipe-separated
' answers are read with GetPipeField and tried in order until one succeeds. Per-bolus amounts
' reach each row through the shared doseHistory array, and the form's text boxes, scroll bars,
' dosageUnit and correctionMode carry the results back.
Partial Public Class DosingForm
    Inherits Form

    ''' <summary>
    ''' Both normal exits set the cursor back to default and clear PoolSettings.IsRunning: the end
    ''' of the method, and the early return when a pH-raising step is too large. Several failure
    ''' paths clear IsRunning earlier while the calculation carries on.
    ''' </summary>
    Private Sub RunDosingCalculation()
        Me.Cursor = Cursors.WaitCursor
        Dim e, o, x, y, z As Decimal
        Dim BlendDepthTA, newPhStep, newPH, ExVolMatuAsh, PossibleBlend, EquiAmmOut As Decimal
        Dim checkdecA, delta_pHmoles, ExVolCaClear, ExVolCaDis As Decimal
        Dim recBlendDepth, ExVolCaDis1, MBOTobject, mTARGETpH, loopPH, stepPH As Decimal
        Dim acidTargetPH, boostAcidPH, combinedAcidPH, lowerExcess, phAtMax As Decimal
        Dim phOffsets(), phSteps() As Decimal
        ' iai carries the automatic-mode outcome to the summary at the end. 0 means no plan was
        ' applied and T1373 is shown. 1 means a plan was applied. 2 means a plan was applied but
        ' the summary reports, through T1374, the saturation index left at the final targets. 3
        ' marks that hardness or alkalinity was raised first, which stops every later plan that
        ' tests iai = 0 from running.
        Dim iai, bolusIndex, startValue, doseAmount, stepIndex, newTA As Integer
        Dim m, CAinDepth, l, intres, AddCaHbolus, subst, VolOneEqBolus, CausesTA As Integer
        Dim planIndex, ICAadd, hardnessBoluses, bolusCount, pHBoluses, bolusTotal, stepNo, newHardness, targetTA, startTA As Integer
        Dim alkSubtract, alkBoluses, alkPhPlus, alkNatural, hardnessSteps, directedSteps, acidTA, boostAcidTA, combinedAcidTA, reduceBoluses, baseHardness, alkalinityAtMax As Integer
        Dim TA_Targetset, AddICA, hardnessAdded, planFound, raiseFailed, needsAcid, directedFound As Boolean
        Dim hardnessShifted, hardnessFailed, combinedFailed, reduceFailed, boostFailed, boostNeedsAcid, combinedNeedsAcid, chemists As Boolean
        Dim koef, planText, taPlan, fullPlan, raisePlan, lowerPlan, directedPlan, acidPlan, boostPlan, reducePlan, hardnessPlan, combinedPlan, stepwisePlan As String
        Dim sTARGETpH, targetPH As Single
        Dim savedHardness As Object

        ' The product list restarts with only element 0. Rows are written from index 1 upward, the
        ' empty-list check in automatic mode scans 1 to rowCount, and the pH-step message below is
        ' written into the row at rowCount.
        rowCount = 0
        ReDim PoolSettings.ProductDetailList(rowCount)

        ' These are snapshots of the measured hardness, pH and alkalinity. The automatic searches
        ' below change PoolShape directly, because CalculateSaturationIndex reads its inputs from
        ' there. The snapshots restore those values at the end, and also when a lowering plan is
        ' rejected.
        x = PoolSettings.PoolShape.Depth
        y = PoolSettings.PoolShape.Length
        z = PoolSettings.PoolShape.Shape

        '------choose the products to use for each adjustment
        allowIntegerIncrease = FindIntegerAgentBrand(100, 110)
        ' Each pair is a start and end value in the direction the product must move the reading,
        ' for example pH 7.0 to 7.2 for a raiser and 7.0 to 6.8 for a reducer. The indices picked
        ' here select the catalog entries whose BrandName, EquivRatio and Dosage are used in the
        ' calculations below.
        allowDecimalIncrease = FindPhBrand(7D, 7.2D)
        allowDecimalDecrease = FindPhBrand(7D, 6.8D)
        agentIndex = FindAlkalinityBrand(100, 110)
        allowChemDecrease = FindAlkalinityBrand(100, 90)
        allowAlternateIncrease = FindAlternateAgentBrand(10, 20)

        ' Manual mode doses toward the targets held in BackupGeometry, in the order Capacity,
        ' hardness (Depth), alkalinity (Shape) and pH (Length). A target that no product can reach
        ' is set back to its reading, so its dosing block is skipped, and a note naming the
        ' missing product is added to dosageUnit and correctionMode.
        If App.Forms.PoolChemistryForm.radManual.Checked Then
            If PoolSettings.BackupGeometry.Capacity - PoolSettings.PoolShape.Capacity > 0 Then
                If Not CanApplyAlternateAgent(PoolSettings.PoolShape.Capacity, PoolSettings.BackupGeometry.Capacity, rowCount) Then
                    Me.Cursor = Cursors.Default
                    PoolSettings.BackupGeometry.Capacity = PoolSettings.PoolShape.Capacity
                    ' These two assignments replace any earlier text in dosageUnit and
                    ' correctionMode; every later missing-product note is appended to them with
                    ' '&'.
                    dosageUnit = "NO CA product!" & vbCrLf
                    correctionMode = Utilities.GetLocalizedString("T1367") & vbCrLf
                End If
            End If

            If PoolSettings.BackupGeometry.Capacity > PoolSettings.PoolShape.Capacity Then
                ' doseHistory is shared by every row, so it is cleared before each product's
                ' boluses are stored; amounts start at index 1 and index 0 stays unused throughout
                ' this method.
                ReDim doseHistory(0)
                m = 0
                ' ConvertVolumeUnits with mode 2 gives the volume that per-unit doses and the cap
                ' of 30 per unit are multiplied by. In manual mode, the mode 4 result of the same
                ' call goes to FindTargetLevelBetween and CalculateSegmentAmount instead. The
                ' volume comes from the customer profile chosen by nudPoolDescription.
                PossibleBlend = Utilities.ConvertVolumeUnits(PoolSettings.CustomerProfiles(CInt(App.Forms.PoolChemistryForm.nudPoolDescription.Value)).Balance, PoolSettings.SecondaryProfile.MainParameters.Volume_Main, 2)
                ' Example: volume 40, ICA 10 to 20 and CyanuricIncreaserFactor 1.5 give 600. CInt rounds halves
                ' to the nearest even number.
                CAinDepth = CInt((PossibleBlend * (PoolSettings.BackupGeometry.Capacity - PoolSettings.PoolShape.Capacity)) * PoolSettings.FlowCurveSettings.CyanuricIncreaserFactor)
                ' Capacity is dosed here as one bolus, so m is 1 and is passed to
                ' BuildDosageInstructions as the bolus count, matching the last doseHistory index
                ' filled.
                m = 1
                ReDim Preserve doseHistory(m)
                doseHistory(m) = CAinDepth
                rowCount = rowCount + 1
                ' Each product row is added only after the list has grown by one, so rowCount
                ' stays equal to its upper bound. Every BuildDosageInstructions below follows the same
                ' pattern.
                ReDim Preserve PoolSettings.ProductDetailList(rowCount)
                ' BuildDosageInstructions receives the row code, the product name, the start and
                ' end of the dosed value, and the start and end of the value the dose moves
                ' alongside it (0 here). It then receives the bolus count.
                BuildDosageInstructions("CAp", PoolSettings.CatalogStore.CyanuricIncreasers(allowAlternateIncrease).BrandName, PoolSettings.PoolShape.Capacity, PoolSettings.BackupGeometry.Capacity, 0, 0, m, 0, False)
            End If

            If PoolSettings.BackupGeometry.Depth - PoolSettings.PoolShape.Depth > 0 Then
                ' Same product check for hardness; a failure resets the hardness target to the
                ' reading and appends its note.
                If Not CanApplyIntegerAgent(PoolSettings.PoolShape.Depth, PoolSettings.BackupGeometry.Depth, rowCount) Then
                    Me.Cursor = Cursors.Default
                    PoolSettings.BackupGeometry.Depth = PoolSettings.PoolShape.Depth
                    dosageUnit = dosageUnit & "NO CH plus!" & vbCrLf
                    correctionMode = correctionMode & Utilities.GetLocalizedString("T1368") & vbCrLf
                End If
            End If
            If PoolSettings.BackupGeometry.Depth > PoolSettings.PoolShape.Depth Then
                ReDim doseHistory(0)
                l = 0
                PossibleBlend = Utilities.ConvertVolumeUnits(PoolSettings.CustomerProfiles(CInt(App.Forms.PoolChemistryForm.nudPoolDescription.Value)).Balance, PoolSettings.SecondaryProfile.MainParameters.Volume_Main, 2)
                ' The hardness dose is volume × rise × CalciumIncreaserFactor × EquivRatio,
                ' rounded by CInt. Example: volume 50, hardness 200 to 240, factor 1.5 and
                ' EquivRatio 1 give 50 × 40 × 1.5 = 3000, so EquiAmmOut is 60 per unit of volume.
                AddCaHbolus = CInt(PossibleBlend * (PoolSettings.BackupGeometry.Depth - PoolSettings.PoolShape.Depth) * (PoolSettings.FlowCurveSettings.CalciumIncreaserFactor * PoolSettings.CatalogStore.CalciumIncreasers(allowIntegerIncrease).EquivRatio))
                EquiAmmOut = AddCaHbolus / PossibleBlend
                ' EquivRatio cancels out of this limit, leaving 30 × CalciumIncreaserFactor per
                ' unit of volume. With factor 1.5 that is 45, so the 60 from the example above
                ' must be split. A dose at or under the limit becomes one bolus at index 1.
                If EquiAmmOut <= 30 * PoolSettings.CatalogStore.CalciumIncreasers(allowIntegerIncrease).EquivRatio / (PoolSettings.CatalogStore.CalciumIncreasers(allowIntegerIncrease).EquivRatio / PoolSettings.FlowCurveSettings.CalciumIncreaserFactor) Then
                    l = 1
                    ReDim Preserve doseHistory(l)
                    doseHistory(l) = AddCaHbolus
                Else
                    ' intres is the largest single bolus: volume × the per-unit limit, 50 × 45 =
                    ' 2250 in the example. The loop takes full boluses of intres and ends with the
                    ' remainder, so 3000 becomes 2250 then 750, and l ends at 2, the bolus count
                    ' passed on.
                    intres = CInt(PossibleBlend * (30 * PoolSettings.CatalogStore.CalciumIncreasers(allowIntegerIncrease).EquivRatio) / (PoolSettings.CatalogStore.CalciumIncreasers(allowIntegerIncrease).EquivRatio / PoolSettings.FlowCurveSettings.CalciumIncreaserFactor))
                    subst = AddCaHbolus
                    Do
                        l = l + 1
                        ReDim Preserve doseHistory(l)
                        If subst >= intres Then
                            doseHistory(l) = intres
                            subst = subst - intres
                        Else
                            doseHistory(l) = subst
                            subst = subst - subst
                        End If
                    Loop Until subst <= 0
                End If
                rowCount = rowCount + 1
                ReDim Preserve PoolSettings.ProductDetailList(rowCount)
                BuildDosageInstructions("CHp", PoolSettings.CatalogStore.CalciumIncreasers(allowIntegerIncrease).BrandName, PoolSettings.PoolShape.Depth, PoolSettings.BackupGeometry.Depth, 0, 0, l, 0, False)
            End If

            ' Unlike the two checks above, this one runs even when alkalinity is not being
            ' changed. On failure, IsRunning is cleared while the method carries on. The target is
            ' reset, with its note, only when it differs from the reading.
            If Not CanApplyAlkalinityChange(PoolSettings.PoolShape.Shape, PoolSettings.BackupGeometry.Shape, rowCount) Then
                Me.Cursor = Cursors.Default
                PoolSettings.IsRunning = False
                If PoolSettings.BackupGeometry.Shape > PoolSettings.PoolShape.Shape Then
                    PoolSettings.BackupGeometry.Shape = PoolSettings.PoolShape.Shape
                    dosageUnit = dosageUnit & "NO TA plus!" & vbCrLf
                    correctionMode = correctionMode & Utilities.GetLocalizedString("T1369") & vbCrLf
                ElseIf PoolSettings.BackupGeometry.Shape < PoolSettings.PoolShape.Shape Then
                    PoolSettings.BackupGeometry.Shape = PoolSettings.PoolShape.Shape
                    dosageUnit = dosageUnit & "NO TA minus!" & vbCrLf
                    correctionMode = correctionMode & Utilities.GetLocalizedString("T1370") & vbCrLf
                End If
            End If

            ' BlendDepthTA (mode 2) scales the alkalinity doses and the 30-per-unit cap.
            ' ExVolMatuAsh (mode 4) goes to FindTargetLevelBetween for the pH each alkalinity dose
            ' brings about.
            BlendDepthTA = Utilities.ConvertVolumeUnits(PoolSettings.CustomerProfiles(CInt(App.Forms.PoolChemistryForm.nudPoolDescription.Value)).Balance, PoolSettings.SecondaryProfile.MainParameters.Volume_Main, 2)
            stepIndex = 0
            ReDim doseHistory(0)
            ExVolMatuAsh = Utilities.ConvertVolumeUnits(PoolSettings.CustomerProfiles(CInt(App.Forms.PoolChemistryForm.nudPoolDescription.Value)).Balance, PoolSettings.SecondaryProfile.MainParameters.Volume_Main, 4)
            ' Alkalinity is dosed only when its target differs from the reading and hscTotAlk is
            ' enabled. The reading is stepped one unit at a time toward the target, and
            ' TA_Targetset records whether the target was reached within 20 boluses.
            If PoolSettings.PoolShape.Shape <> PoolSettings.BackupGeometry.Shape AndAlso App.Forms.PoolChemistryForm.hscTotAlk.Enabled Then
                TA_Targetset = False
                If PoolSettings.PoolShape.Shape < PoolSettings.BackupGeometry.Shape Then
                    startValue = PoolSettings.PoolShape.Shape
                    newTA = startValue
                    newPhStep = PoolSettings.PoolShape.Length
                    stepIndex = 1
                    ' startValue and newPhStep mark where the last closed bolus left alkalinity
                    ' and pH. newTA runs ahead of them one unit per pass, and e is the rise not
                    ' yet closed into a bolus.
                    Do
                        newTA = newTA + 1
                        e = newTA - startValue
                        ' The dose for the open rise is volume × product Dosage × e, made whole by
                        ' CInt. Example: volume 50 and Dosage 1.5 give 75 per unit of alkalinity.
                        doseAmount = CInt(BlendDepthTA * PoolSettings.CatalogStore.AlkalinityIncreasers(agentIndex).Dosage * e)
                        ' The dose is scaled by CurrentAlkalinity.Target and by both EquivRatio
                        ' values before FindTargetLevelBetween estimates the pH reached from
                        ' newPhStep. Subtracting newPhStep leaves only the change, which LimitDose
                        ' then adjusts under the 'TAp' key.
                        o = FindTargetLevelBetween(CDec(doseAmount / PoolSettings.CurrentAlkalinity.Target / (PoolSettings.ChemicalProducts(4).EquivRatio * PoolSettings.CatalogStore.AlkalinityIncreasers(agentIndex).EquivRatio)), newPhStep, ExVolMatuAsh, startValue, newTA) - newPhStep
                        o = CDec(LimitDose("TAp", o, CSng(newPhStep)))
                        newPH = newPhStep + o
                        ' A bolus is closed when the open rise reaches the target or its dose
                        ' reaches the cap of 30 × EquivRatio per unit of volume; until then newTA
                        ' keeps rising. Example: volume 50, 75 per unit and EquivRatio 1 give a
                        ' cap of 1500, reached after 20 units. So alkalinity 60 to 100 becomes two
                        ' boluses of 1500, closing at 80 and at 100.
                        If Not (newTA < PoolSettings.BackupGeometry.Shape And doseAmount < BlendDepthTA * (30 * PoolSettings.CatalogStore.AlkalinityIncreasers(agentIndex).EquivRatio)) Then
                            'no single dose may exceed 30 g/m3
                            bolusIndex = stepIndex
                            ReDim Preserve doseHistory(bolusIndex)
                            doseHistory(bolusIndex) = doseAmount
                            newPhStep = newPH
                            startValue = newTA
                            If newTA >= PoolSettings.BackupGeometry.Shape Then
                                TA_Targetset = True
                                Exit Do
                            Else
                                stepIndex = stepIndex + 1
                            End If
                        End If
                    Loop Until stepIndex > 20
                    ' stepIndex advances only on a bolus that falls short of the target, so the
                    ' loop stops after 20 boluses at most. If the 20th still falls short,
                    ' TA_Targetset stays False and the row ends at the alkalinity that bolus
                    ' reached. bolusIndex is the number of boluses stored in doseHistory.
                    rowCount = rowCount + 1
                    ReDim Preserve PoolSettings.ProductDetailList(rowCount)
                    BuildDosageInstructions("TAp", PoolSettings.CatalogStore.AlkalinityIncreasers(agentIndex).BrandName, PoolSettings.PoolShape.Shape, newTA, PoolSettings.PoolShape.Length, newPH, bolusIndex, 0, False)
                ElseIf PoolSettings.PoolShape.Shape > PoolSettings.BackupGeometry.Shape Then
                    startValue = PoolSettings.PoolShape.Shape
                    newTA = startValue
                    newPhStep = PoolSettings.PoolShape.Length
                    stepIndex = 1
                    Do
                        newTA = newTA - 1
                        e = startValue - newTA
                        doseAmount = CInt(BlendDepthTA * PoolSettings.CatalogStore.AlkalinityReducers(allowChemDecrease).Dosage * e)
                        o = FindTargetLevelBetween(CDec(doseAmount / PoolSettings.CurrentAlkalinity.Target * (PoolSettings.ChemicalProducts(10).EquivRatio / PoolSettings.CatalogStore.AlkalinityReducers(allowChemDecrease).EquivRatio)), newPhStep, ExVolMatuAsh, startValue, newTA) - newPhStep
                        newPH = newPhStep + o
                        If Not (newTA > PoolSettings.BackupGeometry.Shape And doseAmount < BlendDepthTA * (30 * PoolSettings.CatalogStore.AlkalinityReducers(allowChemDecrease).EquivRatio)) Then
                            bolusIndex = stepIndex
                            ReDim Preserve doseHistory(bolusIndex)
                            doseHistory(bolusIndex) = doseAmount
                            newPhStep = newPH
                            startValue = newTA
                            If newTA <= PoolSettings.BackupGeometry.Shape Then
                                TA_Targetset = True
                                Exit Do
                            Else
                                stepIndex = stepIndex + 1
                            End If
                        End If
                    Loop Until stepIndex > 20
                    rowCount = rowCount + 1
                    ReDim Preserve PoolSettings.ProductDetailList(rowCount)
                    BuildDosageInstructions("TAm", PoolSettings.CatalogStore.AlkalinityReducers(allowChemDecrease).BrandName, PoolSettings.PoolShape.Shape, newTA, PoolSettings.PoolShape.Length, newPH, bolusIndex, 0, False)
                End If

                ' The scroll bars are moved to the reached alkalinity and pH here only when the
                ' target was reached.
                If TA_Targetset Then SetScrollValues(CSng(newPH), newTA)
            End If

            ''''' pH High/Low
            If PoolSettings.PoolShape.Length <> PoolSettings.BackupGeometry.Length AndAlso App.Forms.PoolChemistryForm.hscpH.Enabled Then
                'bolus size checks
                If Not CanApplyPhChange(CDec(PoolSettings.PoolShape.Length), CDec(PoolSettings.BackupGeometry.Length), rowCount) Then
                    ' A pH target that no product can reach is reset to the reading with a note,
                    ' and IsRunning is cleared while the method carries on. The reset makes both
                    ' dosing branches below skip.
                    Me.Cursor = Cursors.Default
                    PoolSettings.IsRunning = False
                    If PoolSettings.BackupGeometry.Length > PoolSettings.PoolShape.Length Then
                        PoolSettings.BackupGeometry.Length = PoolSettings.PoolShape.Length
                        dosageUnit = dosageUnit & "NO pH plus!" & vbCrLf
                        correctionMode = correctionMode & Utilities.GetLocalizedString("T1371") & vbCrLf
                    ElseIf PoolSettings.BackupGeometry.Length < PoolSettings.PoolShape.Length Then
                        PoolSettings.BackupGeometry.Length = PoolSettings.PoolShape.Length
                        dosageUnit = dosageUnit & "NO pH minus!" & vbCrLf
                        correctionMode = correctionMode & Utilities.GetLocalizedString("T1372") & vbCrLf
                    End If
                End If 'end pH OK checks

                ' ExVolCaClear (mode 4) feeds CalculateSegmentAmount. ExVolCaDis (mode 2) sets the
                ' 30-per-unit bolus cap and turns a bolus into its alkalinity change.
                ExVolCaClear = Utilities.ConvertVolumeUnits(PoolSettings.CustomerProfiles(CInt(App.Forms.PoolChemistryForm.nudPoolDescription.Value)).Balance, PoolSettings.SecondaryProfile.MainParameters.Volume_Main, 4)
                ExVolCaDis = Utilities.ConvertVolumeUnits(PoolSettings.CustomerProfiles(CInt(App.Forms.PoolChemistryForm.nudPoolDescription.Value)).Balance, PoolSettings.SecondaryProfile.MainParameters.Volume_Main, 2)
                ' pH is raised in 0.01 steps from the reading. Alkalinity starts from
                ' PoolShape.Shape and moves with each closed bolus by CausesTA, and newTA is
                ' recomputed here, replacing any value left by the alkalinity block.
                If PoolSettings.PoolShape.Length < PoolSettings.BackupGeometry.Length Then
                    newPhStep = PoolSettings.PoolShape.Length
                    newPH = newPhStep
                    startValue = PoolSettings.PoolShape.Shape
                    stepIndex = 1
                    Do
                        newPH = newPH + 0.01
                        ' CalculateSegmentAmount is given the pH span from newPhStep to newPH and
                        ' the alkalinity at the last closed bolus. Dividing by TargetAlkalinity
                        ' and multiplying by the product's EquivRatio turns its result into a
                        ' dose, which RoundToUnits rounds before it is stored as an Integer.
                        e = CalculateSegmentAmount(ExVolCaClear, newPhStep, newPH, startValue)
                        delta_pHmoles = e / PoolSettings.TargetAlkalinity
                        VolOneEqBolus = RoundToUnits(CDec(PoolSettings.CatalogStore.PhIncreasers(allowDecimalIncrease).EquivRatio * CSng(delta_pHmoles)))
                        checkdecA = newPH - newPhStep
                        o = CDec(LimitDose("pHp", checkdecA, CSng(newPhStep)))
                        ' If the open pH rise is larger than LimitDose allows, the T1408 message
                        ' naming the target pH and product is written into the Symbol of the row
                        ' at rowCount (row 0 when no row was added). The method then returns at
                        ' once, before BuildReport, the text-box reload and the restore of
                        ' PoolShape at the end.
                        If checkdecA > o Then
                            PoolSettings.ProductDetailList(rowCount).Symbol = Utilities.GetLocalizedString("T1408", "|1", Format(PoolSettings.BackupGeometry.Length, "0.00"), "|2", PoolSettings.CatalogStore.PhIncreasers(allowDecimalIncrease).BrandName)
                            Me.Cursor = Cursors.Default
                            PoolSettings.IsRunning = False
                            Exit Sub
                        End If
                        CausesTA = 0
                        ' Products whose ChemName matches the Code of ChemicalProducts(1) or (2)
                        ' are counted as adding no alkalinity. For other products the bolus is
                        ' converted back into an alkalinity rise. Example: bolus 600,
                        ' AlkalinityIncreaserFactor 1.5, equal EquivRatio values and volume 50
                        ' give CInt(600 / 1.5 / 1 / 50) = 8.
                        If Not PoolSettings.CatalogStore.PhIncreasers(allowDecimalIncrease).ChemName = PoolSettings.ChemicalProducts(1).Code And Not PoolSettings.CatalogStore.PhIncreasers(allowDecimalIncrease).ChemName = PoolSettings.ChemicalProducts(2).Code Then
                            CausesTA = CInt(VolOneEqBolus / PoolSettings.FlowCurveSettings.AlkalinityIncreaserFactor / (PoolSettings.CatalogStore.PhIncreasers(allowDecimalIncrease).EquivRatio / PoolSettings.ChemicalProducts(4).EquivRatio) / ExVolCaDis)
                        End If
                        newTA = startValue + CausesTA
                        ' As in the alkalinity loop, a bolus closes when the target pH is reached
                        ' or the dose reaches 30 × EquivRatio per unit of ExVolCaDis. newPH is a
                        ' Decimal stepped by exact hundredths and is converted with CSng, so it is
                        ' compared as a Single with the Single target.
                        If Not (CSng(newPH) < PoolSettings.BackupGeometry.Length And VolOneEqBolus < ExVolCaDis * (30 * PoolSettings.CatalogStore.PhIncreasers(allowDecimalIncrease).EquivRatio)) Then
                            bolusIndex = stepIndex
                            ReDim Preserve doseHistory(bolusIndex)
                            doseHistory(bolusIndex) = VolOneEqBolus
                            newPhStep = newPH
                            startValue = newTA
                            If CSng(newPH) >= PoolSettings.BackupGeometry.Length Then
                                Exit Do
                            Else
                                stepIndex = stepIndex + 1
                            End If
                        End If
                    Loop Until stepIndex > 20
                    rowCount = rowCount + 1
                    ReDim Preserve PoolSettings.ProductDetailList(rowCount)
                    BuildDosageInstructions("pHp", PoolSettings.CatalogStore.PhIncreasers(allowDecimalIncrease).BrandName, PoolSettings.PoolShape.Length, newPH, PoolSettings.PoolShape.Shape, newTA, bolusIndex, 0, False)
                ElseIf PoolSettings.PoolShape.Length > PoolSettings.BackupGeometry.Length Then
                    ' Lowering pH mirrors the raising loop with the reducer. It has no LimitDose
                    ' stop, and every closed bolus lowers alkalinity by CausesTA, scaled by
                    ' ChemicalProducts(10).EquivRatio over the reducer's EquivRatio.
                    newPhStep = PoolSettings.PoolShape.Length
                    newPH = newPhStep
                    startValue = PoolSettings.PoolShape.Shape
                    stepIndex = 1
                    Do
                        newPH = newPH - 0.01
                        e = CalculateSegmentAmount(ExVolCaClear, newPhStep, newPH, startValue)
                        delta_pHmoles = e / PoolSettings.TargetChlorine
                        VolOneEqBolus = RoundToUnits(CDec(PoolSettings.CatalogStore.PhReducers(allowDecimalDecrease).EquivRatio * CSng(delta_pHmoles)))
                        checkdecA = newPH - newPhStep
                        CausesTA = 0
                        CausesTA = CInt(VolOneEqBolus / PoolSettings.FlowCurveSettings.AlkalinityReducerFactor * (PoolSettings.ChemicalProducts(10).EquivRatio / PoolSettings.CatalogStore.PhReducers(allowDecimalDecrease).EquivRatio) / ExVolCaDis)
                        newTA = startValue - CausesTA
                        If Not (CSng(newPH) > PoolSettings.BackupGeometry.Length And VolOneEqBolus < ExVolCaDis * (30 * PoolSettings.CatalogStore.PhReducers(allowDecimalDecrease).EquivRatio)) Then
                            bolusIndex = stepIndex
                            ReDim Preserve doseHistory(bolusIndex)
                            doseHistory(bolusIndex) = VolOneEqBolus
                            newPhStep = newPH
                            startValue = newTA
                            If CSng(newPH) <= PoolSettings.BackupGeometry.Length Then
                                Exit Do
                            Else
                                stepIndex = stepIndex + 1
                            End If
                        End If
                    Loop Until stepIndex > 20
                    rowCount = rowCount + 1
                    ReDim Preserve PoolSettings.ProductDetailList(rowCount)
                    BuildDosageInstructions("pHm", PoolSettings.CatalogStore.PhReducers(allowDecimalDecrease).BrandName, PoolSettings.PoolShape.Length, newPH, PoolSettings.PoolShape.Shape, newTA, bolusIndex, 0, False)
                End If
            End If
            ' The scroll bars follow the reached values whenever those differ from the targets
            ' held in BackupGeometry.
            If Not newTA = PoolSettings.BackupGeometry.Shape Or Not CSng(newPH) = PoolSettings.BackupGeometry.Length Then SetScrollValues(CSng(newPH), newTA)

            ' newPH and newTA start at 0 and stay 0 when their blocks are skipped, so these tests
            ' keep the existing targets in that case. Format with "0.00" rounds the reached pH to
            ' two decimals before it becomes the target.
            If newPH > 0 Then
                PoolSettings.BackupGeometry.Length = CSng(Format(newPH, "0.00"))
            End If
            If newTA > 0 Then
                PoolSettings.BackupGeometry.Shape = CInt(CSng(Format(newTA, "0.00")))
            End If

            App.Forms.PoolChemistryForm.ShowEndParameters()
        ElseIf App.Forms.PoolChemistryForm.radAutomatic.Checked Then
            ' Automatic mode searches for targets itself. recBlendDepth (mode 2) and ExVolCaDis1
            ' (mode 4) are the volumes passed to the plan builders below.
            recBlendDepth = Utilities.ConvertVolumeUnits(PoolSettings.CustomerProfiles(CInt(App.Forms.PoolChemistryForm.nudPoolDescription.Value)).Balance, PoolSettings.SecondaryProfile.MainParameters.Volume_Main, 2)
            ExVolCaDis1 = Utilities.ConvertVolumeUnits(PoolSettings.CustomerProfiles(CInt(App.Forms.PoolChemistryForm.nudPoolDescription.Value)).Balance, PoolSettings.SecondaryProfile.MainParameters.Volume_Main, 4)
            ' RestoreStabilizer answers with a pipe-separated string read field by field with
            ' GetPipeField. Field 2 says whether to add the Capacity product and field 3 gives an
            ' amount. The other plan builders below answer the same way, each with its own field
            ' layout.
            koef = RestoreStabilizer(recBlendDepth)
            planIndex = CInt(GetPipeField(koef, 1)) 'index
            AddICA = CBool(GetPipeField(koef, 2))
            ICAadd = CInt(GetPipeField(koef, 3)) 'ICA addon
            ' The Capacity row is written with one bolus. Any exception from setting hscICA is
            ' discarded, so the row stays even if the control cannot take the target value.
            If AddICA Then
                rowCount = rowCount + 1
                ReDim Preserve PoolSettings.ProductDetailList(rowCount)
                BuildDosageInstructions("CAp", PoolSettings.CatalogStore.CyanuricIncreasers(allowAlternateIncrease).BrandName, PoolSettings.PoolShape.Capacity, PoolSettings.BackupGeometry.Capacity, 0, 0, 1, 0, False)
                Try
                    App.Forms.PoolChemistryForm.hscICA.Value = PoolSettings.BackupGeometry.Capacity
                Catch ex As Exception
                End Try
                iai = 0
            End If

            ' The saturation index of the measured values picks the branch. Below zero runs the
            ' raising plans, above zero runs the lowering plans, and exactly zero adds no further
            ' rows, leaving iai at 0.
            MBOTobject = CDec(Utilities.CalculateSaturationIndex(PoolSettings.CurrentOptions.ShowTotals, PoolSettings.PoolShape.Length, PoolSettings.PoolShape.Width, PoolSettings.PoolShape.Depth, PoolSettings.PoolShape.Shape, PoolSettings.PoolShape.Capacity, PoolSettings.PoolShape.Corners))
            ' sTARGETpH keeps the measured pH as the base for the ±0.1 probes given to
            ' CanApplyPhChange. mTARGETpH starts as the index and is later overwritten by plan
            ' fields. The arrays below are cleared before the plan builders run, and labelIndexes
            ' is read back after the acid plans.
            sTARGETpH = PoolSettings.PoolShape.Length
            mTARGETpH = MBOTobject
            bolusCount = 0
            ReDim pendingDoses(0)
            pHBoluses = 0
            ReDim labelIndexes(0)
            startTA = PoolSettings.PoolShape.Shape
            targetTA = PoolSettings.PoolShape.Shape
            newHardness = 0
            ReDim doseHistory(0)

            'sanity check..
            If MBOTobject = 0 Then
                ' An index of exactly 0 with pH outside its limits is moved: pH is pushed 0.001
                ' further past the limit it already breaks and the index is recomputed, so such a
                ' reading can still reach one of the branches below. PoolShape.Length is restored
                ' from y at the end.
                If PoolSettings.PoolShape.Length < PoolSettings.Limits.MinPh Then
                    PoolSettings.PoolShape.Length = CSng(PoolSettings.PoolShape.Length - 0.001)
                    MBOTobject = CDec(Utilities.CalculateSaturationIndex(PoolSettings.CurrentOptions.ShowTotals, PoolSettings.PoolShape.Length, PoolSettings.PoolShape.Width, PoolSettings.PoolShape.Depth, PoolSettings.PoolShape.Shape, PoolSettings.PoolShape.Capacity, PoolSettings.PoolShape.Corners))
                ElseIf PoolSettings.PoolShape.Length > PoolSettings.Limits.MaxPh Then
                    PoolSettings.PoolShape.Length = CSng(PoolSettings.PoolShape.Length + 0.001)
                    MBOTobject = CDec(Utilities.CalculateSaturationIndex(PoolSettings.CurrentOptions.ShowTotals, PoolSettings.PoolShape.Length, PoolSettings.PoolShape.Width, PoolSettings.PoolShape.Depth, PoolSettings.PoolShape.Shape, PoolSettings.PoolShape.Capacity, PoolSettings.PoolShape.Corners))
                End If
            End If

            If MBOTobject < 0 Then
                ' The pair 100 to 110 is a fixed rise, not the readings. BuildStepPlan supplies
                ' whether hardness is added and with how many boluses. A hardness row sets iai to
                ' 3, which blocks the pH plans below but not the alkalinity check that follows.
                If CanApplyIntegerAgent(100, 110, rowCount) Then
                    planText = BuildStepPlan(MBOTobject, recBlendDepth)
                    planIndex = CInt(GetPipeField(planText, 1))
                    hardnessAdded = CBool(GetPipeField(planText, 2))
                    hardnessBoluses = CInt(GetPipeField(planText, 3))
                    If hardnessAdded Then
                        rowCount = rowCount + 1
                        ReDim Preserve PoolSettings.ProductDetailList(rowCount)
                        BuildDosageInstructions("CHp", PoolSettings.CatalogStore.CalciumIncreasers(allowIntegerIncrease).BrandName, PoolSettings.PoolShape.Depth, PoolSettings.BackupGeometry.Depth, 0, 0, hardnessBoluses, 0, False)
                        iai = 3
                    End If
                End If

                If PoolSettings.PoolShape.Shape < PoolSettings.Limits.MinAlkalinity And CanApplyAlkalinityChange(100, 110, rowCount) Then
                    ' The amount asked for is the gap to the lower alkalinity limit + 10. Example:
                    ' limit 100 and measured 60 ask for 50.
                    taPlan = PlanBufferIncrease(startTA, CInt(PoolSettings.Limits.MinAlkalinity + 10 - startTA), recBlendDepth, ExVolCaDis1)
                    ' Of the fields read here, only alkBoluses goes into the row; its start and
                    ' end values come from PoolShape and BackupGeometry.
                    planIndex = CInt(GetPipeField(taPlan, 1))
                    e = CDec(GetPipeField(taPlan, 2))
                    alkSubtract = CInt(GetPipeField(taPlan, 3))
                    alkBoluses = CInt(GetPipeField(taPlan, 4))
                    alkPhPlus = CInt(GetPipeField(taPlan, 5))
                    alkNatural = CInt(GetPipeField(taPlan, 6))
                    rowCount = rowCount + 1
                    ReDim Preserve PoolSettings.ProductDetailList(rowCount)
                    BuildDosageInstructions("TAp", PoolSettings.CatalogStore.AlkalinityIncreasers(agentIndex).BrandName, PoolSettings.PoolShape.Shape, PoolSettings.BackupGeometry.Shape, PoolSettings.PoolShape.Length, PoolSettings.BackupGeometry.Length, alkBoluses, 0, True)
                    iai = 3 'to avoid pH up dosing as well
                End If

                ' First pH plan: a raise of 0.1 from the measured pH is probed. BuildFullPlan
                ' answers with index, found flag, bolus count, target pH, target alkalinity and
                ' total boluses in fields 1 to 6.
                If iai = 0 Then
                    targetPH = CSng(sTARGETpH + 0.1)
                    If PoolSettings.PoolShape.Length <= PoolSettings.Limits.MaxPh And CanApplyPhChange(CDec(sTARGETpH), CDec(targetPH), rowCount) Then
                        fullPlan = BuildFullPlan(MBOTobject, recBlendDepth, ExVolCaDis1)
                        planIndex = CInt(GetPipeField(fullPlan, 1))
                        planFound = CBool(GetPipeField(fullPlan, 2))
                        bolusCount = CInt(GetPipeField(fullPlan, 3))
                        targetPH = CSng(GetPipeField(fullPlan, 4))
                        targetTA = CInt(GetPipeField(fullPlan, 5))
                        bolusTotal = CInt(GetPipeField(fullPlan, 6))
                        hardnessSteps = 0
                        ' This search runs when no plan fits the measured hardness, hardness is
                        ' below MaxHardness and a hardness raiser can be used. savedHardness keeps
                        ' the reading as an Object, and CInt turns it back when restoring.
                        If Not planFound And PoolSettings.PoolShape.Depth < PoolSettings.Limits.MaxHardness And CanApplyIntegerAgent(100, 110, rowCount) Then
                            newHardness = PoolSettings.PoolShape.Depth
                            savedHardness = PoolSettings.PoolShape.Depth
                            ' PoolShape.CaHardness is raised one unit at a time because
                            ' CalculateSaturationIndex takes hardness from PoolShape. The pH plan is
                            ' retried on each pass until one is found or hardness passes
                            ' MaxHardness.
                            Do
                                PoolSettings.PoolShape.Depth = PoolSettings.PoolShape.Depth + 1
                                loopPH = CDec(Utilities.CalculateSaturationIndex(PoolSettings.CurrentOptions.ShowTotals, PoolSettings.PoolShape.Length, PoolSettings.PoolShape.Width, PoolSettings.PoolShape.Depth, PoolSettings.PoolShape.Shape, PoolSettings.PoolShape.Capacity, PoolSettings.PoolShape.Corners))
                                targetPH = CSng(sTARGETpH + 0.1)
                                If PoolSettings.PoolShape.Length < PoolSettings.Limits.MaxPh And CanApplyPhChange(CDec(sTARGETpH), CDec(targetPH), rowCount) Then
                                    fullPlan = BuildFullPlan(loopPH, recBlendDepth, ExVolCaDis1)
                                    planIndex = CInt(GetPipeField(fullPlan, 1))
                                    planFound = CBool(GetPipeField(fullPlan, 2))
                                    bolusCount = CInt(GetPipeField(fullPlan, 3))
                                    targetPH = CSng(GetPipeField(fullPlan, 4))
                                    targetTA = CInt(GetPipeField(fullPlan, 5))
                                    bolusTotal = CInt(GetPipeField(fullPlan, 6))
                                End If
                            Loop While Not planFound And PoolSettings.PoolShape.Depth <= PoolSettings.Limits.MaxHardness
                            ' PoolShape.Depth goes back to the reading on both outcomes. On
                            ' success, the raised hardness becomes the target in
                            ' BackupGeometry.Depth, and SplitByEquivalence gives the number of
                            ' hardness boluses from reading to target.
                            If Not planFound Then
                                PoolSettings.PoolShape.Depth = CInt(savedHardness)
                            Else
                                PoolSettings.BackupGeometry.Depth = PoolSettings.PoolShape.Depth
                                PoolSettings.PoolShape.Depth = CInt(savedHardness)
                                hardnessSteps = SplitByEquivalence(PoolSettings.PoolShape.Depth, PoolSettings.BackupGeometry.Depth, recBlendDepth)
                            End If
                        End If
                        If planFound Then
                            PoolSettings.BackupGeometry.Length = targetPH
                        End If
                        If planFound Then
                            iai = 1
                        Else
                            iai = 0
                        End If
                    End If
                    ' Rows are written only when a plan was found and needs at most 20 boluses in
                    ' total. A CHp row comes first when the plan needed more hardness, followed by
                    ' the pHp row.
                    If bolusTotal <= 20 And iai = 1 Then
                        If PoolSettings.PoolShape.Depth < PoolSettings.BackupGeometry.Depth Then
                            rowCount = rowCount + 1
                            ReDim Preserve PoolSettings.ProductDetailList(rowCount)
                            BuildDosageInstructions("CHp", PoolSettings.CatalogStore.CalciumIncreasers(allowIntegerIncrease).BrandName, PoolSettings.PoolShape.Depth, PoolSettings.BackupGeometry.Depth, 0, 0, hardnessSteps, 0, True)
                            App.Forms.PoolChemistryForm.hscCaHard.Value = PoolSettings.BackupGeometry.Depth
                        End If
                        rowCount = rowCount + 1
                        ReDim Preserve PoolSettings.ProductDetailList(rowCount)
                        ' The plan's bolus count is replaced by SearchUpperSteps, which is given
                        ' BackupGeometry.Depth, so the pH boluses are worked out at the hardness
                        ' the CHp row reaches.
                        bolusCount = SearchUpperSteps(CDec(PoolSettings.PoolShape.Length), PoolSettings.PoolShape.Shape, PoolSettings.BackupGeometry.Depth, PoolSettings.PoolShape.Capacity, ExVolCaDis1, recBlendDepth)
                        BuildDosageInstructions("pHp", PoolSettings.CatalogStore.PhIncreasers(allowDecimalIncrease).BrandName, PoolSettings.PoolShape.Length, targetPH, PoolSettings.PoolShape.Shape, targetTA, bolusCount, 0, True)
                    End If
                End If

                ' Second plan: raise alkalinity, tried when alkalinity is inside its limits and a
                ' 1-unit rise is allowed. PlanBufferThenAcid gives nine fields: index, failed,
                ' needs acid, pH after the raise, pH after the acid, alkalinity after the raise,
                ' alkalinity after the acid, and the two bolus counts.
                If iai = 0 Then
                    startTA = PoolSettings.PoolShape.Shape
                    targetTA = startTA + 1
                    If PoolSettings.PoolShape.Shape < PoolSettings.Limits.MaxAlkalinity And CanApplyAlkalinityChange(startTA, targetTA, rowCount) AndAlso PoolSettings.PoolShape.Shape >= PoolSettings.Limits.MinAlkalinity Then
                        raisePlan = PlanBufferThenAcid(startTA, recBlendDepth, ExVolCaDis1)
                        planIndex = CInt(GetPipeField(raisePlan, 1))
                        raiseFailed = CBool(GetPipeField(raisePlan, 2))
                        needsAcid = CBool(GetPipeField(raisePlan, 3))
                        targetPH = CSng(GetPipeField(raisePlan, 4))
                        acidTargetPH = CDec(GetPipeField(raisePlan, 5))
                        targetTA = CInt(GetPipeField(raisePlan, 6))
                        acidTA = CInt(GetPipeField(raisePlan, 7))
                        bolusCount = CInt(GetPipeField(raisePlan, 8))
                        pHBoluses = CInt(GetPipeField(raisePlan, 9))
                        If raiseFailed Then
                            PoolSettings.IsRunning = False
                        End If
                        If Not raiseFailed Then
                            rowCount = rowCount + 1
                            ReDim Preserve PoolSettings.ProductDetailList(rowCount)
                            BuildDosageInstructions("TAp", PoolSettings.CatalogStore.AlkalinityIncreasers(agentIndex).BrandName, PoolSettings.PoolShape.Shape, targetTA, PoolSettings.PoolShape.Length, targetPH, bolusCount, 0, False)
                        End If
                        ' The acid row starts where the alkalinity row ends, at targetPH and
                        ' targetTA. Its amounts are copied from labelIndexes into doseHistory,
                        ' where every other row's amounts are placed before
                        ' BuildDosageInstructions. ReDim without Preserve clears the old entries
                        ' first.
                        If needsAcid Then
                            ReDim doseHistory(pHBoluses)
                            For kk As Integer = 1 To pHBoluses
                                doseHistory(kk) = labelIndexes(kk)
                            Next
                            rowCount = rowCount + 1
                            ReDim Preserve PoolSettings.ProductDetailList(rowCount)
                            BuildDosageInstructions("pHm", PoolSettings.CatalogStore.PhReducers(allowDecimalDecrease).BrandName, targetPH, acidTargetPH, targetTA, acidTA, pHBoluses, 0, False)
                        End If
                        If Not raiseFailed Then
                            iai = 1
                        End If
                        If needsAcid And Not raiseFailed Then
                            iai = 1
                        End If
                    End If
                End If

                ' Third plan, for pH above MaxPh: AdjustCalcium pairs a hardness rise with acid.
                ' Its fields give an excess value, the hardness boluses, the acid boluses and the
                ' new hardness.
                If iai = 0 AndAlso (PoolSettings.PoolShape.Length > PoolSettings.Limits.MaxPh And CanApplyPhChange(CDec(sTARGETpH), CDec(sTARGETpH - 0.1), rowCount) And CanApplyIntegerAgent(100, 110, rowCount)) Then
                    lowerPlan = AdjustCalcium(CDec(sTARGETpH), recBlendDepth, ExVolCaDis1)
                    planIndex = CInt(GetPipeField(lowerPlan, 1))
                    lowerExcess = CDec(GetPipeField(lowerPlan, 2))
                    hardnessBoluses = CInt(GetPipeField(lowerPlan, 3))
                    bolusCount = CInt(GetPipeField(lowerPlan, 4))
                    newHardness = CInt(GetPipeField(lowerPlan, 5))
                    ' An excess of 1 or more rejects the plan. hscpH holds pH × 100, so a pH of
                    ' 7.45 is set as 745.
                    If lowerExcess >= 1 Then
                        PoolSettings.BackupGeometry.Depth = CInt(x)
                        PoolSettings.PoolShape.Depth = CInt(x)
                        PoolSettings.BackupGeometry.Length = CSng(y)
                        PoolSettings.PoolShape.Length = CSng(y)
                        PoolSettings.BackupGeometry.Shape = CInt(z)
                        PoolSettings.PoolShape.Shape = CInt(z)
                        App.Forms.PoolChemistryForm.hscCaHard.Value = PoolSettings.BackupGeometry.Depth
                        App.Forms.PoolChemistryForm.hscpH.Value = CInt(PoolSettings.BackupGeometry.Length * 100)
                        App.Forms.PoolChemistryForm.hscTotAlk.Value = PoolSettings.BackupGeometry.Shape
                    Else
                        If bolusCount > 0 Then
                            ' PoolShape.Depth is set back to the snapshot so the CHp row starts
                            ' from the measured hardness. hscCaHard is set to newHardness whether
                            ' or not rows were written.
                            PoolSettings.PoolShape.Depth = CInt(x)
                            rowCount = rowCount + 1
                            ReDim Preserve PoolSettings.ProductDetailList(rowCount)
                            BuildDosageInstructions("CHp", PoolSettings.CatalogStore.CalciumIncreasers(allowIntegerIncrease).BrandName, PoolSettings.PoolShape.Depth, PoolSettings.BackupGeometry.Depth, 0, 0, hardnessBoluses, 0, True)
                            rowCount = rowCount + 1
                            ReDim Preserve PoolSettings.ProductDetailList(rowCount)
                            BuildDosageInstructions("pHm", PoolSettings.CatalogStore.PhReducers(allowDecimalDecrease).BrandName, PoolSettings.PoolShape.Length, PoolSettings.BackupGeometry.Length, PoolSettings.PoolShape.Shape, PoolSettings.BackupGeometry.Shape, bolusCount, 0, True)
                            iai = 1
                        End If
                        App.Forms.PoolChemistryForm.hscCaHard.Value = newHardness
                    End If
                End If

                ' Fourth plan: a directed pH plan. phOffsets holds -0.01 to -0.19 at indices 1 to
                ' 19, for example -0.03 at index 3. At or below MinPh, one call without an offset
                ' is made. Within the limits, the offsets are tried in order until field 2 reports
                ' a plan; given the outer test, one of the two branches always runs.
                If iai = 0 Then
                    targetPH = CSng(sTARGETpH + 0.1)
                    If PoolSettings.PoolShape.Length <= PoolSettings.Limits.MaxPh And CanApplyPhChange(CDec(sTARGETpH), CDec(targetPH), rowCount) Then
                        directedPlan = ""
                        ReDim phOffsets(19)
                        For stepNo = 1 To 19
                            phOffsets(stepNo) = CDec(stepNo * -0.01)
                        Next
                        If PoolSettings.PoolShape.Length <= PoolSettings.Limits.MinPh Then
                            directedPlan = BuildDirectedPlan(MBOTobject, recBlendDepth, ExVolCaDis1, True, 0D)
                        ElseIf PoolSettings.PoolShape.Length > PoolSettings.Limits.MinPh And PoolSettings.PoolShape.Length <= PoolSettings.Limits.MaxPh Then
                            For stepNo = 1 To 19
                                directedPlan = BuildDirectedPlan(MBOTobject, recBlendDepth, ExVolCaDis1, False, phOffsets(stepNo))
                                If CBool(GetPipeField(directedPlan, 2)) Then
                                    Exit For
                                End If
                            Next
                        End If
                        ' Fields 1 to 7 of the last directed plan are read: index, found, bolus
                        ' count, target pH, target alkalinity, total boluses, and a value whose
                        ' closeness to zero later decides between iai 1 and 2.
                        planIndex = CInt(GetPipeField(directedPlan, 1))
                        directedFound = CBool(GetPipeField(directedPlan, 2))
                        bolusCount = CInt(GetPipeField(directedPlan, 3))
                        targetPH = CSng(GetPipeField(directedPlan, 4))
                        targetTA = CInt(GetPipeField(directedPlan, 5))
                        bolusTotal = CInt(GetPipeField(directedPlan, 6))
                        mTARGETpH = CDec(CSng(GetPipeField(directedPlan, 7)))
                        directedSteps = 0
                        ' If still nothing is found, hardness is raised one unit at a time from
                        ' the reading, restarting from baseHardness for each offset in turn. A new
                        ' plan is built only while field 2 of the last plan is false. The outer
                        ' loop ends after its first pass when pH is below MinPh, since that call
                        ' takes no offset.
                        If Not directedFound And PoolSettings.PoolShape.Depth < PoolSettings.Limits.MaxHardness And CanApplyIntegerAgent(100, 110, rowCount) Then
                            baseHardness = PoolSettings.PoolShape.Depth
                            For stepNo = 1 To 19
                                PoolSettings.PoolShape.Depth = baseHardness
                                newHardness = PoolSettings.PoolShape.Depth
                                Do
                                    PoolSettings.PoolShape.Depth = PoolSettings.PoolShape.Depth + 1
                                    stepPH = CDec(Utilities.CalculateSaturationIndex(PoolSettings.CurrentOptions.ShowTotals, PoolSettings.PoolShape.Length, PoolSettings.PoolShape.Width, PoolSettings.PoolShape.Depth, PoolSettings.PoolShape.Shape, PoolSettings.PoolShape.Capacity, PoolSettings.PoolShape.Corners))
                                    targetPH = CSng(sTARGETpH + 0.1)
                                    If PoolSettings.PoolShape.Length < PoolSettings.Limits.MaxPh And CanApplyPhChange(CDec(sTARGETpH), CDec(targetPH), rowCount) Then
                                        If Not CBool(GetPipeField(directedPlan, 2)) Then
                                            If PoolSettings.PoolShape.Length < PoolSettings.Limits.MinPh Then
                                                directedPlan = BuildDirectedPlan(stepPH, recBlendDepth, ExVolCaDis1, True, 0D)
                                            ElseIf PoolSettings.PoolShape.Length >= PoolSettings.Limits.MinPh And PoolSettings.PoolShape.Length < PoolSettings.Limits.MaxPh Then
                                                directedPlan = BuildDirectedPlan(stepPH, recBlendDepth, ExVolCaDis1, False, phOffsets(stepNo))
                                            End If
                                        End If
                                        planIndex = CInt(GetPipeField(directedPlan, 1))
                                        directedFound = CBool(GetPipeField(directedPlan, 2))
                                        bolusCount = CInt(GetPipeField(directedPlan, 3))
                                        targetPH = CSng(GetPipeField(directedPlan, 4))
                                        targetTA = CInt(GetPipeField(directedPlan, 5))
                                        bolusTotal = CInt(GetPipeField(directedPlan, 6))
                                    End If
                                Loop While Not directedFound And PoolSettings.PoolShape.Depth <= PoolSettings.Limits.MaxHardness
                                If directedFound Or PoolSettings.PoolShape.Length < PoolSettings.Limits.MinPh Then
                                    Exit For
                                End If
                            Next
                            ' As in the first plan, PoolShape.Depth returns to the reading. On
                            ' success, the raised hardness becomes the target and directedSteps
                            ' counts its boluses.
                            If Not directedFound Then
                                PoolSettings.PoolShape.Depth = baseHardness
                            Else
                                PoolSettings.BackupGeometry.Depth = PoolSettings.PoolShape.Depth
                                PoolSettings.PoolShape.Depth = baseHardness
                                directedSteps = SplitByEquivalence(PoolSettings.PoolShape.Depth, PoolSettings.BackupGeometry.Depth, recBlendDepth)
                            End If
                        End If
                        If directedFound Then
                            PoolSettings.BackupGeometry.Length = targetPH
                        End If
                        If directedFound Then
                            ' A value strictly inside ±0.005 counts as balanced and gives iai = 1.
                            ' Anything else gives iai = 2, so the summary reports the index left
                            ' at the targets. Example: 0.004 gives 1 and 0.02 gives 2.
                            If mTARGETpH > -0.005 And mTARGETpH < 0.005 Then
                                iai = 1
                            Else
                                iai = 2
                            End If
                        Else
                            iai = 0
                        End If
                    End If
                    ' Rows are written as for the first plan: an optional CHp row, then a pHp row
                    ' whose bolus count SearchUpperSteps recomputes at the target hardness.
                    If bolusTotal <= 20 And (iai = 1 Or iai = 2) Then
                        If PoolSettings.PoolShape.Depth < PoolSettings.BackupGeometry.Depth Then
                            rowCount = rowCount + 1
                            ReDim Preserve PoolSettings.ProductDetailList(rowCount)
                            BuildDosageInstructions("CHp", PoolSettings.CatalogStore.CalciumIncreasers(allowIntegerIncrease).BrandName, PoolSettings.PoolShape.Depth, PoolSettings.BackupGeometry.Depth, 0, 0, directedSteps, 0, True)
                            App.Forms.PoolChemistryForm.hscCaHard.Value = PoolSettings.BackupGeometry.Depth
                        End If
                        rowCount = rowCount + 1
                        ReDim Preserve PoolSettings.ProductDetailList(rowCount)
                        bolusCount = SearchUpperSteps(CDec(PoolSettings.PoolShape.Length), PoolSettings.PoolShape.Shape, PoolSettings.BackupGeometry.Depth, PoolSettings.PoolShape.Capacity, ExVolCaDis1, recBlendDepth)
                        BuildDosageInstructions("pHp", PoolSettings.CatalogStore.PhIncreasers(allowDecimalIncrease).BrandName, PoolSettings.PoolShape.Length, targetPH, PoolSettings.PoolShape.Shape, targetTA, bolusCount, 0, True)
                    End If
                End If

                ' When no plan was applied, the text boxes are set back to the measured values, so
                ' the reload below turns the targets back into the readings.
                If iai = 0 Then
                    App.Forms.PoolChemistryForm.txtpH.Text = Format(PoolSettings.PoolShape.Length, "0.00")
                    App.Forms.PoolChemistryForm.txtTotAlkMain.Text = Format(PoolSettings.PoolShape.Shape, "0")
                    App.Forms.PoolChemistryForm.txtCaHardMain.Text = Format(PoolSettings.PoolShape.Depth, "0")
                End If
                ' BackupGeometry is reloaded from the text boxes, with temperature converted from
                ' Fahrenheit when Temperature_Main is 1. CSng and CInt throw on text that is not a
                ' number, and the empty Catch then skips the remaining assignments and
                ' ShowEndParameters.
                Try
                    PoolSettings.BackupGeometry.Length = CSng(App.Forms.PoolChemistryForm.txtpH.Text)
                    If PoolSettings.SecondaryProfile.MainParameters.Temperature_Main = 1 Then
                        PoolSettings.BackupGeometry.Width = Utilities.FahrenheitToCelsius(CSng(App.Forms.PoolChemistryForm.txtTempMain.Text))
                    Else
                        PoolSettings.BackupGeometry.Width = CSng(App.Forms.PoolChemistryForm.txtTempMain.Text)
                    End If
                    PoolSettings.BackupGeometry.Depth = CInt(App.Forms.PoolChemistryForm.txtCaHardMain.Text)
                    PoolSettings.BackupGeometry.Shape = CInt(App.Forms.PoolChemistryForm.txtTotAlkMain.Text)
                    PoolSettings.BackupGeometry.Corners = CInt(App.Forms.PoolChemistryForm.txtTDS.Text)
                    PoolSettings.BackupGeometry.Capacity = CInt(App.Forms.PoolChemistryForm.txtICA.Text)
                    App.Forms.PoolChemistryForm.ShowEndParameters()
                Catch ex As Exception
                End Try
            ElseIf MBOTobject > 0 Then
                ' For an index above zero, this branch starts with the same hardness and
                ' alkalinity steps as the other branch. Either one sets iai to 3, which skips
                ' every plan below.
                If CanApplyIntegerAgent(100, 110, rowCount) Then
                    planText = BuildStepPlan(MBOTobject, recBlendDepth)
                    planIndex = CInt(GetPipeField(planText, 1))
                    hardnessAdded = CBool(GetPipeField(planText, 2))
                    hardnessBoluses = CInt(GetPipeField(planText, 3))
                    If hardnessAdded Then
                        rowCount = rowCount + 1
                        ReDim Preserve PoolSettings.ProductDetailList(rowCount)
                        BuildDosageInstructions("CHp", PoolSettings.CatalogStore.CalciumIncreasers(allowIntegerIncrease).BrandName, PoolSettings.PoolShape.Depth, PoolSettings.BackupGeometry.Depth, 0, 0, hardnessBoluses, 0, False)
                        iai = 3
                    End If
                End If

                If PoolSettings.PoolShape.Shape < PoolSettings.Limits.MinAlkalinity And CanApplyAlkalinityChange(100, 110, rowCount) Then
                    taPlan = PlanBufferIncrease(startTA, CInt(PoolSettings.Limits.MinAlkalinity + 10 - startTA), recBlendDepth, ExVolCaDis1)
                    planIndex = CInt(GetPipeField(taPlan, 1))
                    e = CDec(GetPipeField(taPlan, 2))
                    alkSubtract = CInt(GetPipeField(taPlan, 3))
                    alkBoluses = CInt(GetPipeField(taPlan, 4))
                    alkPhPlus = CInt(GetPipeField(taPlan, 5))
                    alkNatural = CInt(GetPipeField(taPlan, 6))
                    rowCount = rowCount + 1
                    ReDim Preserve PoolSettings.ProductDetailList(rowCount)
                    BuildDosageInstructions("TAp", PoolSettings.CatalogStore.AlkalinityIncreasers(agentIndex).BrandName, PoolSettings.PoolShape.Shape, PoolSettings.BackupGeometry.Shape, PoolSettings.PoolShape.Length, PoolSettings.BackupGeometry.Length, alkBoluses, 0, True)
                    iai = 3 'to avoid pH up dosing as well
                End If

                ' hardnessFailed starts True and only a calcium plan below changes it. First acid
                ' plan: LowerPh gives index, pH, alkalinity and bolus count. The plan is used when
                ' pH ends inside its limits, alkalinity stays at or above MinAlkalinity and at
                ' most 20 boluses are needed. If alkalinity fell below MinAlkalinity instead,
                ' PlanAcidAfterBuffer is tried, which writes a TAp row before its pHm row.
                hardnessFailed = True
                If iai = 0 AndAlso (PoolSettings.PoolShape.Length > PoolSettings.Limits.MinPh And CanApplyPhChange(CDec(sTARGETpH), CDec(targetPH), rowCount)) Then
                    acidPlan = LowerPh(CDec(sTARGETpH), startTA, recBlendDepth, ExVolCaDis1)
                    planIndex = CInt(GetPipeField(acidPlan, 1))
                    targetPH = CSng(GetPipeField(acidPlan, 2))
                    targetTA = CInt(GetPipeField(acidPlan, 3))
                    bolusCount = CInt(GetPipeField(acidPlan, 4))

                    If targetPH >= PoolSettings.Limits.MinPh And targetPH <= PoolSettings.Limits.MaxPh And targetTA >= PoolSettings.Limits.MinAlkalinity And bolusCount <= 20 Then
                        iai = 1
                        rowCount = rowCount + 1
                        ReDim Preserve PoolSettings.ProductDetailList(rowCount)
                        BuildDosageInstructions("pHm", PoolSettings.CatalogStore.PhReducers(allowDecimalDecrease).BrandName, PoolSettings.PoolShape.Length, targetPH, PoolSettings.PoolShape.Shape, targetTA, bolusCount, 0, False)
                    ElseIf targetTA < PoolSettings.Limits.MinAlkalinity And CanApplyAlkalinityChange(100, 110, rowCount) Then
                        ' PlanAcidAfterBuffer uses the same nine-field layout as
                        ' PlanBufferThenAcid, and its acid row is built the same way from
                        ' labelIndexes.
                        boostPlan = PlanAcidAfterBuffer(startTA, recBlendDepth, ExVolCaDis1)
                        planIndex = CInt(GetPipeField(boostPlan, 1))
                        boostFailed = CBool(GetPipeField(boostPlan, 2))
                        boostNeedsAcid = CBool(GetPipeField(boostPlan, 3))
                        targetPH = CSng(GetPipeField(boostPlan, 4))
                        boostAcidPH = CDec(GetPipeField(boostPlan, 5))
                        targetTA = CInt(GetPipeField(boostPlan, 6))
                        boostAcidTA = CInt(GetPipeField(boostPlan, 7))
                        bolusCount = CInt(GetPipeField(boostPlan, 8))
                        pHBoluses = CInt(GetPipeField(boostPlan, 9))
                        If boostFailed Then
                            PoolSettings.IsRunning = False
                        End If
                        If Not boostFailed Then
                            rowCount = rowCount + 1
                            ReDim Preserve PoolSettings.ProductDetailList(rowCount)
                            BuildDosageInstructions("TAp", PoolSettings.CatalogStore.AlkalinityIncreasers(agentIndex).BrandName, PoolSettings.PoolShape.Shape, targetTA, PoolSettings.PoolShape.Length, targetPH, bolusCount, 0, False)
                        End If
                        If boostNeedsAcid Then
                            ReDim doseHistory(pHBoluses)
                            For kk As Integer = 1 To pHBoluses
                                doseHistory(kk) = labelIndexes(kk)
                            Next
                            rowCount = rowCount + 1
                            ReDim Preserve PoolSettings.ProductDetailList(rowCount)
                            BuildDosageInstructions("pHm", PoolSettings.CatalogStore.PhReducers(allowDecimalDecrease).BrandName, targetPH, boostAcidPH, targetTA, boostAcidTA, pHBoluses, 0, False)
                        End If
                        If Not boostFailed Then
                            iai = 1
                        End If
                        If boostNeedsAcid And Not boostFailed Then
                            iai = 1
                        End If
                    End If
                End If

                ' Second acid plan: LowerAlkalinity, tried when pH and alkalinity are above their
                ' minimums and a 5-unit drop is allowed. Its targets are written into
                ' BackupGeometry before the TAm row is built, because that row takes its end
                ' values from there.
                reduceFailed = True
                If iai = 0 AndAlso (PoolSettings.PoolShape.Length > PoolSettings.Limits.MinPh And PoolSettings.PoolShape.Shape > PoolSettings.Limits.MinAlkalinity And CanApplyAlkalinityChange(PoolSettings.PoolShape.Shape, PoolSettings.PoolShape.Shape - 5, rowCount)) Then
                    reducePlan = LowerAlkalinity(PoolSettings.PoolShape.Shape, PoolSettings.PoolShape.Length, recBlendDepth, ExVolCaDis1)
                    planIndex = CInt(GetPipeField(reducePlan, 1))
                    reduceFailed = CBool(GetPipeField(reducePlan, 2))
                    If Not reduceFailed Then
                        targetTA = CInt(GetPipeField(reducePlan, 3))
                        targetPH = CSng(GetPipeField(reducePlan, 4))
                        reduceBoluses = CInt(GetPipeField(reducePlan, 5))
                        iai = 1
                    End If
                    If iai = 1 Then
                        PoolSettings.BackupGeometry.Shape = targetTA
                        PoolSettings.BackupGeometry.Length = targetPH
                        rowCount = rowCount + 1
                        ReDim Preserve PoolSettings.ProductDetailList(rowCount)
                        BuildDosageInstructions("TAm", PoolSettings.CatalogStore.AlkalinityReducers(allowChemDecrease).BrandName, PoolSettings.PoolShape.Shape, PoolSettings.BackupGeometry.Shape, PoolSettings.PoolShape.Length, PoolSettings.BackupGeometry.Length, reduceBoluses, 0, True)
                    Else
                        iai = 0
                        reduceFailed = True
                    End If
                End If

                hardnessShifted = False
                combinedFailed = False
                ' This path is tried only when the acid plans left pH above MaxPh and hardness is
                ' below MinHardness. It also needs both a pH-lowering and a hardness-raising
                ' product.
                If iai = 0 AndAlso (targetPH > PoolSettings.Limits.MaxPh And PoolSettings.PoolShape.Depth < PoolSettings.Limits.MinHardness And (CanApplyPhChange(7D, 6.9D, rowCount) And CanApplyIntegerAgent(100, 110, rowCount))) Then
                    ' PlanCalciumIncrease gets MinHardness and the measured hardness x. The plan
                    ' is accepted only when field 3 is zero or below and BackupGeometry.Length
                    ' lies within the pH limits. Only a pHm row is written; the new hardness goes
                    ' into BackupGeometry.Depth and hscCaHard. A rejected plan puts the hardness
                    ' target back to x.
                    hardnessPlan = PlanCalciumIncrease(PoolSettings.Limits.MinHardness, x, recBlendDepth, ExVolCaDis1)
                    planIndex = CInt(GetPipeField(hardnessPlan, 1))
                    hardnessFailed = CBool(GetPipeField(hardnessPlan, 2))
                    mTARGETpH = CDec(GetPipeField(hardnessPlan, 3))
                    newHardness = CInt(CDec(GetPipeField(hardnessPlan, 4)))
                    hardnessBoluses = CInt(GetPipeField(hardnessPlan, 5))
                    bolusCount = CInt(GetPipeField(hardnessPlan, 6))
                    If Not hardnessFailed Then
                        If mTARGETpH <= 0 And PoolSettings.BackupGeometry.Length >= PoolSettings.Limits.MinPh And PoolSettings.BackupGeometry.Length <= PoolSettings.Limits.MaxPh Then
                            iai = 1
                            PoolSettings.BackupGeometry.Depth = newHardness
                            rowCount = rowCount + 1
                            ReDim Preserve PoolSettings.ProductDetailList(rowCount)
                            BuildDosageInstructions("pHm", PoolSettings.CatalogStore.PhReducers(allowDecimalDecrease).BrandName, PoolSettings.PoolShape.Length, PoolSettings.BackupGeometry.Length, PoolSettings.PoolShape.Shape, PoolSettings.BackupGeometry.Shape, bolusCount, 0, True)
                            App.Forms.PoolChemistryForm.hscCaHard.Value = PoolSettings.BackupGeometry.Depth 'change CA before moving the curve
                            SetScrollValues(PoolSettings.BackupGeometry.Length, PoolSettings.BackupGeometry.Shape)
                            hardnessShifted = True
                        Else
                            iai = 0
                            PoolSettings.BackupGeometry.Depth = CInt(x)
                            hardnessShifted = False
                        End If
                    End If
                End If

                ' Next plan: RaiseAlkalinity from the measured alkalinity, skipped when a calcium
                ' plan shifted the curve. Its fields are index, failed, alkalinity, pH, bolus
                ' count, needs acid, and then the acid's pH, alkalinity and bolus count.
                If iai = 0 Then
                    If PoolSettings.PoolShape.Shape < PoolSettings.Limits.MaxAlkalinity And Not hardnessShifted And (CanApplyAlkalinityChange(100, 110, rowCount) And CanApplyPhChange(7D, 6.9D, rowCount)) Then
                        combinedPlan = RaiseAlkalinity(startTA, targetPH, recBlendDepth, ExVolCaDis1)
                        planIndex = CInt(GetPipeField(combinedPlan, 1))
                        combinedFailed = CBool(GetPipeField(combinedPlan, 2))
                        targetTA = CInt(GetPipeField(combinedPlan, 3))
                        targetPH = CSng(GetPipeField(combinedPlan, 4))
                        bolusCount = CInt(GetPipeField(combinedPlan, 5))
                        combinedNeedsAcid = CBool(GetPipeField(combinedPlan, 6))
                        combinedAcidPH = CDec(GetPipeField(combinedPlan, 7))
                        combinedAcidTA = CInt(GetPipeField(combinedPlan, 8))
                        pHBoluses = CInt(GetPipeField(combinedPlan, 9))
                        ' A failed plan puts the pH and alkalinity targets back to the snapshots y
                        ' and z and moves the scroll bars to them. A plan that leaves alkalinity
                        ' at the reading adds no rows and leaves iai at 0.
                        If combinedFailed Then
                            iai = 0
                            PoolSettings.IsRunning = False
                            PoolSettings.BackupGeometry.Length = CSng(y)
                            PoolSettings.BackupGeometry.Shape = CInt(z)
                            SetScrollValues(PoolSettings.BackupGeometry.Length, PoolSettings.BackupGeometry.Shape)
                        ElseIf PoolSettings.PoolShape.Shape <> targetTA Then
                            iai = 1
                            rowCount = rowCount + 1
                            ReDim Preserve PoolSettings.ProductDetailList(rowCount)
                            BuildDosageInstructions("TAp", PoolSettings.CatalogStore.AlkalinityIncreasers(agentIndex).BrandName, PoolSettings.PoolShape.Shape, targetTA, PoolSettings.PoolShape.Length, targetPH, bolusCount, 0, False)
                            If combinedNeedsAcid Then
                                ReDim doseHistory(pHBoluses)
                                For kk As Integer = 1 To pHBoluses
                                    doseHistory(kk) = labelIndexes(kk)
                                Next
                                rowCount = rowCount + 1
                                ReDim Preserve PoolSettings.ProductDetailList(rowCount)
                                BuildDosageInstructions("pHm", PoolSettings.CatalogStore.PhReducers(allowDecimalDecrease).BrandName, targetPH, combinedAcidPH, targetTA, combinedAcidTA, pHBoluses, 0, False)
                            End If
                        End If
                    Else
                        combinedFailed = True
                    End If
                End If

                ' This is the same calcium plan as above, but aiming at MaxHardness, and here both
                ' the CHp and the pHm rows are written.
                If iai = 0 AndAlso (targetPH > PoolSettings.Limits.MaxPh And PoolSettings.PoolShape.Depth < PoolSettings.Limits.MaxHardness And (CanApplyIntegerAgent(100, 110, rowCount) And CanApplyPhChange(7D, 6.9D, CInt(rowCount = -1)))) Then
                    hardnessPlan = PlanCalciumIncrease(PoolSettings.Limits.MaxHardness, x, recBlendDepth, ExVolCaDis1)
                    planIndex = CInt(GetPipeField(hardnessPlan, 1))
                    hardnessFailed = CBool(GetPipeField(hardnessPlan, 2))
                    mTARGETpH = CDec(GetPipeField(hardnessPlan, 3))
                    newHardness = CInt(CDec(GetPipeField(hardnessPlan, 4)))
                    hardnessBoluses = CInt(GetPipeField(hardnessPlan, 5))
                    bolusCount = CInt(GetPipeField(hardnessPlan, 6))
                    If Not hardnessFailed Then
                        If mTARGETpH <= 0 And PoolSettings.BackupGeometry.Length >= PoolSettings.Limits.MinPh And PoolSettings.BackupGeometry.Length <= PoolSettings.Limits.MaxPh Then
                            PoolSettings.BackupGeometry.Depth = newHardness
                            rowCount = rowCount + 1
                            ReDim Preserve PoolSettings.ProductDetailList(rowCount)
                            BuildDosageInstructions("CHp", PoolSettings.CatalogStore.CalciumIncreasers(allowIntegerIncrease).BrandName, PoolSettings.PoolShape.Depth, PoolSettings.BackupGeometry.Depth, 0, 0, hardnessBoluses, 0, True)
                            rowCount = rowCount + 1
                            ReDim Preserve PoolSettings.ProductDetailList(rowCount)
                            BuildDosageInstructions("pHm", PoolSettings.CatalogStore.PhReducers(allowDecimalDecrease).BrandName, PoolSettings.PoolShape.Length, PoolSettings.BackupGeometry.Length, PoolSettings.PoolShape.Shape, PoolSettings.BackupGeometry.Shape, bolusCount, 0, True)
                            App.Forms.PoolChemistryForm.hscCaHard.Value = PoolSettings.BackupGeometry.Depth 'change CA before moving the curve
                            SetScrollValues(PoolSettings.BackupGeometry.Length, PoolSettings.BackupGeometry.Shape)
                            hardnessShifted = True
                            iai = 1
                        Else
                            PoolSettings.BackupGeometry.Depth = CInt(x)
                            hardnessShifted = False
                            iai = 0
                        End If
                    End If
                End If

                ' Last plan: stepwise acid. phSteps holds 0.01 to 0.19 at indices 1 to 19. With pH
                ' inside the limits, CalculateAcidDoses is called for each step in turn. The first
                ' answer with pH inside the limits, alkalinity at or above MinAlkalinity and at
                ' most 20 boluses is used; a success gives iai = 2 and becomes the target.
                If iai = 0 AndAlso (PoolSettings.PoolShape.Length > PoolSettings.Limits.MinPh And CanApplyPhChange(CDec(sTARGETpH), CDec(targetPH), rowCount)) Then
                    stepwisePlan = ""
                    ReDim phSteps(19)
                    For stepNo = 1 To 19
                        phSteps(stepNo) = CDec(stepNo * 0.01)
                    Next
                    If PoolSettings.PoolShape.Length <= PoolSettings.Limits.MaxPh Then
                        For stepNo = 1 To 19
                            stepwisePlan = CalculateAcidDoses(CDec(sTARGETpH), startTA, recBlendDepth, ExVolCaDis1, phSteps(stepNo), True, False)
                            planIndex = CInt(GetPipeField(stepwisePlan, 1))
                            targetPH = CSng(GetPipeField(stepwisePlan, 2))
                            targetTA = CInt(GetPipeField(stepwisePlan, 3))
                            bolusCount = CInt(GetPipeField(stepwisePlan, 4))
                            If targetPH >= PoolSettings.Limits.MinPh And targetPH <= PoolSettings.Limits.MaxPh And targetTA >= PoolSettings.Limits.MinAlkalinity And bolusCount <= 20 Then
                                Exit For
                            End If
                        Next
                        If targetPH >= PoolSettings.Limits.MinPh And targetPH <= PoolSettings.Limits.MaxPh And targetTA >= PoolSettings.Limits.MinAlkalinity And bolusCount <= 20 Then
                            iai = 2
                            rowCount = rowCount + 1
                            ReDim Preserve PoolSettings.ProductDetailList(rowCount)
                            BuildDosageInstructions("pHm", PoolSettings.CatalogStore.PhReducers(allowDecimalDecrease).BrandName, PoolSettings.PoolShape.Length, targetPH, PoolSettings.PoolShape.Shape, targetTA, bolusCount, 0, False)
                        Else
                            iai = 0
                        End If
                        If iai = 2 Then
                            PoolSettings.BackupGeometry.Length = targetPH
                            PoolSettings.BackupGeometry.Shape = targetTA
                        End If
                    ElseIf PoolSettings.PoolShape.Length > PoolSettings.Limits.MaxPh Then
                        ' With pH above MaxPh, the alkalinity left after lowering pH to MaxPh is
                        ' worked out, and the index at MaxPh is found from it. A negative index
                        ' there leads to one call with no step. Otherwise the steps are tried in
                        ' order, and each also needs field 5 not above its step.
                        alkalinityAtMax = CalculateAcidAlkalinity(PoolSettings.PoolShape.Length, CSng(PoolSettings.Limits.MaxPh), PoolSettings.PoolShape.Shape, ExVolCaDis1, recBlendDepth)
                        phAtMax = CDec(Utilities.CalculateSaturationIndex(PoolSettings.CurrentOptions.ShowTotals, CSng(PoolSettings.Limits.MaxPh), PoolSettings.PoolShape.Width, PoolSettings.PoolShape.Depth, alkalinityAtMax, PoolSettings.PoolShape.Capacity, PoolSettings.PoolShape.Corners))
                        If phAtMax < 0 Then
                            stepwisePlan = CalculateAcidDoses(CDec(sTARGETpH), startTA, recBlendDepth, ExVolCaDis1, 0D, False, True)
                            planIndex = CInt(GetPipeField(stepwisePlan, 1))
                            targetPH = CSng(GetPipeField(stepwisePlan, 2))
                            targetTA = CInt(GetPipeField(stepwisePlan, 3))
                            bolusCount = CInt(GetPipeField(stepwisePlan, 4))
                            If targetPH >= PoolSettings.Limits.MinPh And targetPH <= PoolSettings.Limits.MaxPh And targetTA >= PoolSettings.Limits.MinAlkalinity And bolusCount <= 20 Then
                                iai = 2
                                rowCount = rowCount + 1
                                ReDim Preserve PoolSettings.ProductDetailList(rowCount)
                                BuildDosageInstructions("pHm", PoolSettings.CatalogStore.PhReducers(allowDecimalDecrease).BrandName, PoolSettings.PoolShape.Length, targetPH, PoolSettings.PoolShape.Shape, targetTA, bolusCount, 0, False)
                            Else
                                iai = 0
                            End If
                            If iai = 2 Then
                                PoolSettings.BackupGeometry.Length = targetPH
                                PoolSettings.BackupGeometry.Shape = targetTA
                            End If
                        Else
                            For stepNo = 1 To 19
                                stepwisePlan = CalculateAcidDoses(CDec(sTARGETpH), startTA, recBlendDepth, ExVolCaDis1, phSteps(stepNo), False, False)
                                planIndex = CInt(GetPipeField(stepwisePlan, 1))
                                targetPH = CSng(GetPipeField(stepwisePlan, 2))
                                targetTA = CInt(GetPipeField(stepwisePlan, 3))
                                bolusCount = CInt(GetPipeField(stepwisePlan, 4))
                                mTARGETpH = CDec(GetPipeField(stepwisePlan, 5))
                                ' pH and field 5 are compared in whole hundredths through
                                ' CInt(value × 100), so a Single such as 7.1999998 counts as 7.20.
                                ' Example: at step 5 the limit is 5, so a field 5 of 0.04 (4)
                                ' passes, while 0.06 (6) moves on to step 6.
                                If CInt(targetPH * 100) >= CInt(PoolSettings.Limits.MinPh * 100) And targetPH <= PoolSettings.Limits.MaxPh And targetTA >= PoolSettings.Limits.MinAlkalinity And CInt(mTARGETpH * 100) <= phSteps(stepNo) * 100 And bolusCount <= 20 Then
                                    Exit For
                                End If
                            Next
                            ' After the loop, the last answer is checked again without the
                            ' per-step test but with field 5 at most 1.9. So an answer left after
                            ' all 19 steps can still be used.
                            If CInt(targetPH * 100) >= CInt(PoolSettings.Limits.MinPh * 100) And targetPH <= PoolSettings.Limits.MaxPh And targetTA >= PoolSettings.Limits.MinAlkalinity And bolusCount <= 20 And mTARGETpH <= 1.9 Then
                                iai = 2
                                rowCount = rowCount + 1
                                ReDim Preserve PoolSettings.ProductDetailList(rowCount)
                                BuildDosageInstructions("pHm", PoolSettings.CatalogStore.PhReducers(allowDecimalDecrease).BrandName, PoolSettings.PoolShape.Length, targetPH, PoolSettings.PoolShape.Shape, targetTA, bolusCount, 0, False)
                            Else
                                iai = 0
                            End If
                            If iai = 2 Then
                                PoolSettings.BackupGeometry.Length = targetPH
                                PoolSettings.BackupGeometry.Shape = targetTA
                            End If
                        End If
                    End If
                End If
            End If
        End If

        ' For both modes, BackupGeometry is reloaded from the form's text boxes, so the targets
        ' kept afterwards are whatever those boxes show. An empty txtICA gives 0; any other text
        ' that does not convert stops the remaining assignments through the empty Catch.
        Try
            PoolSettings.BackupGeometry.Length = CSng(App.Forms.PoolChemistryForm.txtpH.Text)
            If PoolSettings.SecondaryProfile.MainParameters.Temperature_Main = 1 Then
                PoolSettings.BackupGeometry.Width = Utilities.FahrenheitToCelsius(CSng(App.Forms.PoolChemistryForm.txtTempMain.Text))
            Else
                PoolSettings.BackupGeometry.Width = CSng(App.Forms.PoolChemistryForm.txtTempMain.Text)
            End If
            PoolSettings.BackupGeometry.Depth = CInt(App.Forms.PoolChemistryForm.txtCaHardMain.Text)
            PoolSettings.BackupGeometry.Shape = CInt(App.Forms.PoolChemistryForm.txtTotAlkMain.Text)
            PoolSettings.BackupGeometry.Corners = CInt(App.Forms.PoolChemistryForm.txtTDS.Text)
            If App.Forms.PoolChemistryForm.txtICA.Text.Trim() <> "" Then
                PoolSettings.BackupGeometry.Capacity = CInt(App.Forms.PoolChemistryForm.txtICA.Text)
            Else
                PoolSettings.BackupGeometry.Capacity = 0
            End If
            App.Forms.PoolChemistryForm.ShowEndParameters()
        Catch ex As Exception
        End Try

        ' The summary text follows iai, and for 1 both texts are left as they are. For 2, it shows
        ' the saturation index of the final targets in two decimals. For 3, the later tests
        ' overwrite correctionMode, so T1382 wins when alkalinity was raised with pH above MaxPh
        ' and hardness was raised too.
        If App.Forms.PoolChemistryForm.radAutomatic.Checked Then
            If iai = 0 Then
                dosageUnit = Utilities.GetLocalizedString("T1373")
                correctionMode = Utilities.GetLocalizedString("T1373")
            ElseIf iai = 2 Then
                correctionMode = Utilities.GetLocalizedString("T1374", "|1", Format(Utilities.CalculateSaturationIndex(PoolSettings.CurrentOptions.ShowTotals, PoolSettings.BackupGeometry.Length, PoolSettings.BackupGeometry.Width, PoolSettings.BackupGeometry.Depth, PoolSettings.BackupGeometry.Shape, PoolSettings.BackupGeometry.Capacity, PoolSettings.BackupGeometry.Corners), "0.00"))
                dosageUnit = correctionMode & vbLf & vbLf
            ElseIf iai = 3 Then
                If PoolSettings.BackupGeometry.Shape > PoolSettings.PoolShape.Shape And PoolSettings.BackupGeometry.Length > PoolSettings.Limits.MaxPh Then
                    correctionMode = Utilities.GetLocalizedString("T1375") & PoolSettings.SpaceText & Utilities.GetLocalizedString("T1376", "|1", Format(PoolSettings.BackupGeometry.Length, "0.00")) & PoolSettings.SpaceText & Utilities.GetLocalizedString("T1377") & vbCrLf & Utilities.GetLocalizedString("T1378") & PoolSettings.SpaceText & Utilities.GetLocalizedString("T1379")
                End If
                If PoolSettings.BackupGeometry.Depth > PoolSettings.PoolShape.Depth Then
                    correctionMode = Utilities.GetLocalizedString("T1380") & PoolSettings.SpaceText & Utilities.GetLocalizedString("T1381") & PoolSettings.SpaceText & Utilities.GetLocalizedString("T1379")
                End If
                If PoolSettings.BackupGeometry.Shape > PoolSettings.PoolShape.Shape And PoolSettings.BackupGeometry.Length > PoolSettings.Limits.MaxPh And PoolSettings.BackupGeometry.Depth > PoolSettings.PoolShape.Depth Then
                    correctionMode = Utilities.GetLocalizedString("T1382") & PoolSettings.SpaceText & Utilities.GetLocalizedString("T1381") & PoolSettings.SpaceText & Utilities.GetLocalizedString("T1379")
                End If
            End If
            ' A report is built only when some row from 1 to rowCount has a Category. With no rows
            ' the loop does not run, chemists stays True, and T1383 replaces both texts.
            chemists = True
            For Index1 As Integer = 1 To rowCount
                If PoolSettings.ProductDetailList(Index1).Category <> "" Then
                    chemists = False
                    Exit For
                End If
            Next
            If Not chemists Then
                BuildReport()
            Else
                dosageUnit = Utilities.GetLocalizedString("T1383")
                correctionMode = Utilities.GetLocalizedString("T1383")
            End If
        ElseIf App.Forms.PoolChemistryForm.radManual.Checked Then
            ' Manual mode builds the report without the Category check used in automatic mode.
            BuildReport()
        End If

        PoolSettings.PoolShape.Depth = CInt(x)
        PoolSettings.PoolShape.Length = CSng(y)
        PoolSettings.PoolShape.Shape = CInt(z)

        Me.Cursor = Cursors.Default
        PoolSettings.IsRunning = False

    End Sub

End Class
