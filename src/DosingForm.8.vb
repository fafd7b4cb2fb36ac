Partial Public Class DosingForm
    Inherits Form

    Private Sub RunDosingCalculation()
        ' Every path out of this method sets the cursor back, including the early exit during
        ' pH-plus dosing.
        Me.Cursor = Cursors.WaitCursor
        Dim e, o, x, y, z As Decimal
        Dim BlendDepthTA, newPhStep, newPH, ExVolMatuAsh, PossibleBlend, EquiAmmOut As Decimal
        Dim checkdecA, delta_pHmoles, ExVolCaClear, ExVolCaDis As Decimal
        Dim recBlendDepth, ExVolCaDis1, MBOTobject, mTARGETpH, loopPH, stepPH As Decimal
        Dim acidTargetPH, boostAcidPH, combinedAcidPH, lowerExcess, phAtMax As Decimal
        Dim phOffsets(), phSteps() As Decimal
        ' iai carries the automatic-mode outcome between stages. 0 means nothing has been planned
        ' yet, 1 means a plan was accepted, 2 means a plan was accepted and the report quotes the
        ' remaining corrected value (T1374), and 3 means only a hardness or alkalinity preparation
        ' was planned. Every later stage runs only while it is still 0, and the message choice
        ' near the end reads it.
        Dim iai, bolusIndex, startValue, doseAmount, stepIndex, newTA As Integer
        Dim m, CAinDepth, l, intres, AddCaHbolus, subst, VolOneEqBolus, CausesTA As Integer
        Dim planIndex, ICAadd, hardnessBoluses, bolusCount, pHBoluses, bolusTotal, stepNo, newHardness, targetTA, startTA As Integer
        Dim alkSubtract, alkBoluses, alkPhPlus, alkNatural, hardnessSteps, directedSteps, acidTA, boostAcidTA, combinedAcidTA, reduceBoluses, baseHardness, alkalinityAtMax As Integer
        Dim TA_Targetset, AddICA, hardnessAdded, planFound, raiseFailed, needsAcid, directedFound As Boolean
        Dim hardnessShifted, hardnessFailed, combinedFailed, reduceFailed, boostFailed, boostNeedsAcid, combinedNeedsAcid, chemists As Boolean
        Dim koef, planText, taPlan, fullPlan, raisePlan, lowerPlan, directedPlan, acidPlan, boostPlan, reducePlan, hardnessPlan, combinedPlan, stepwisePlan As String
        Dim sTARGETpH, targetPH As Single
        Dim savedHardness As Object

        ' The row list restarts with only index 0. Rows are numbered from 1, and rowCount always
        ' equals the upper bound of ProductDetailList.
        rowCount = 0
        ReDim PoolSettings.ProductDetailList(rowCount)

        ' These are snapshots of the measured hardness, pH and alkalinity. The automatic searches
        ' below change PoolShape directly, because CalculatePhCorrected reads its inputs from
        ' there. The snapshots restore those values at the end, and also when a lowering plan is
        ' rejected.
        x = PoolSettings.PoolShape.CaHardness
        y = PoolSettings.PoolShape.PH
        z = PoolSettings.PoolShape.TotalAlkalinity

        '------choose the products to use for each adjustment
        allowIntegerIncrease = FindHardnessProduct(100, 110)
        allowDecimalIncrease = FindPhProduct(7D, 7.2D)
        allowDecimalDecrease = FindPhProduct(7D, 6.8D)
        agentIndex = FindAlkalinityProduct(100, 110)
        allowChemDecrease = FindAlkalinityProduct(100, 90)
        allowAlternateIncrease = FindIcaProduct(10, 20)

        ' Manual mode doses toward the targets set on the scrollbars. Automatic mode works out its
        ' own targets from the corrected pH value.
        If App.Forms.ChemicalListForm.radManual.Checked Then
            ' If no ICA product can make the rise, the target is set back to the current value so
            ' the dosing block below is skipped. This first message assigns dosageUnit and
            ' correctionMode, and the later ones append to them.
            If PoolSettings.BackupGeometry.Ica - PoolSettings.PoolShape.Ica > 0 Then
                If Not CanDoseIca(PoolSettings.PoolShape.Ica, PoolSettings.BackupGeometry.Ica, rowCount) Then
                    Me.Cursor = Cursors.Default
                    PoolSettings.BackupGeometry.Ica = PoolSettings.PoolShape.Ica
                    dosageUnit = "NO CA product!" & vbCrLf
                    correctionMode = Utilities.GetLocalizedString("T1367") & vbCrLf
                End If
            End If

            ' ICA is always given as one bolus. doseHistory is used from index 1, and its slot 0
            ' stays unused.
            If PoolSettings.BackupGeometry.Ica > PoolSettings.PoolShape.Ica Then
                ReDim doseHistory(0)
                m = 0
                PossibleBlend = Utilities.ConvertVolumeUnits(PoolSettings.CustomerProfiles(CInt(App.Forms.ChemicalListForm.nudPoolDescription.Value)).Volume, PoolSettings.PoolConfig.VolumeKind.Volume_Main, 2)
                ' Example: volume 40, ICA 10 to 20 and IcaFactor 1.5 give 600. CInt rounds halves
                ' to the nearest even number.
                CAinDepth = CInt((PossibleBlend * (PoolSettings.BackupGeometry.Ica - PoolSettings.PoolShape.Ica)) * PoolSettings.FlowCurveSettings.IcaFactor)
                m = 1
                ReDim Preserve doseHistory(m)
                doseHistory(m) = CAinDepth
                rowCount = rowCount + 1
                ' Each product row is added only after the list has grown by one, so rowCount
                ' stays equal to its upper bound. Every AddProductRow below follows the same
                ' pattern.
                ReDim Preserve PoolSettings.ProductDetailList(rowCount)
                AddProductRow("CAp", PoolSettings.CatalogStore.IcaProducts(allowAlternateIncrease).BrandName, PoolSettings.PoolShape.Ica, PoolSettings.BackupGeometry.Ica, 0, 0, m, 0, False)
            End If

            If PoolSettings.BackupGeometry.CaHardness - PoolSettings.PoolShape.CaHardness > 0 Then
                If Not CanDoseHardness(PoolSettings.PoolShape.CaHardness, PoolSettings.BackupGeometry.CaHardness, rowCount) Then
                    Me.Cursor = Cursors.Default
                    PoolSettings.BackupGeometry.CaHardness = PoolSettings.PoolShape.CaHardness
                    dosageUnit = dosageUnit & "NO CH plus!" & vbCrLf
                    correctionMode = correctionMode & Utilities.GetLocalizedString("T1368") & vbCrLf
                End If
            End If
            If PoolSettings.BackupGeometry.CaHardness > PoolSettings.PoolShape.CaHardness Then
                ReDim doseHistory(0)
                l = 0
                PossibleBlend = Utilities.ConvertVolumeUnits(PoolSettings.CustomerProfiles(CInt(App.Forms.ChemicalListForm.nudPoolDescription.Value)).Volume, PoolSettings.PoolConfig.VolumeKind.Volume_Main, 2)
                AddCaHbolus = CInt(PossibleBlend * (PoolSettings.BackupGeometry.CaHardness - PoolSettings.PoolShape.CaHardness) * (PoolSettings.FlowCurveSettings.HardnessFactor * PoolSettings.CatalogStore.HardnessProducts(allowIntegerIncrease).EquivRatio))
                EquiAmmOut = AddCaHbolus / PossibleBlend
                ' The limit simplifies to 30 * HardnessFactor per unit volume, because EquivRatio
                ' cancels. It is the existing 30 g/m3 single-dose rule expressed in product
                ' amount.
                If EquiAmmOut <= 30 * PoolSettings.CatalogStore.HardnessProducts(allowIntegerIncrease).EquivRatio / (PoolSettings.CatalogStore.HardnessProducts(allowIntegerIncrease).EquivRatio / PoolSettings.FlowCurveSettings.HardnessFactor) Then
                    l = 1
                    ReDim Preserve doseHistory(l)
                    doseHistory(l) = AddCaHbolus
                Else
                    ' This is the largest single hardness dose. Example: volume 50, HardnessFactor
                    ' 2 gives intres 3000. A total of 7000 is then recorded as 3000, 3000 and
                    ' 1000, leaving l = 3.
                    intres = CInt(PossibleBlend * (30 * PoolSettings.CatalogStore.HardnessProducts(allowIntegerIncrease).EquivRatio) / (PoolSettings.CatalogStore.HardnessProducts(allowIntegerIncrease).EquivRatio / PoolSettings.FlowCurveSettings.HardnessFactor))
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
                AddProductRow("CHp", PoolSettings.CatalogStore.HardnessProducts(allowIntegerIncrease).BrandName, PoolSettings.PoolShape.CaHardness, PoolSettings.BackupGeometry.CaHardness, 0, 0, l, 0, False)
            End If

            ' This check runs even when alkalinity is unchanged. On failure, the target is pulled
            ' back to the measured value in whichever direction was asked for.
            If Not CanDoseAlkalinity(PoolSettings.PoolShape.TotalAlkalinity, PoolSettings.BackupGeometry.TotalAlkalinity, rowCount) Then
                Me.Cursor = Cursors.Default
                PoolSettings.IsRunning = False
                If PoolSettings.BackupGeometry.TotalAlkalinity > PoolSettings.PoolShape.TotalAlkalinity Then
                    PoolSettings.BackupGeometry.TotalAlkalinity = PoolSettings.PoolShape.TotalAlkalinity
                    dosageUnit = dosageUnit & "NO TA plus!" & vbCrLf
                    correctionMode = correctionMode & Utilities.GetLocalizedString("T1369") & vbCrLf
                ElseIf PoolSettings.BackupGeometry.TotalAlkalinity < PoolSettings.PoolShape.TotalAlkalinity Then
                    PoolSettings.BackupGeometry.TotalAlkalinity = PoolSettings.PoolShape.TotalAlkalinity
                    dosageUnit = dosageUnit & "NO TA minus!" & vbCrLf
                    correctionMode = correctionMode & Utilities.GetLocalizedString("T1370") & vbCrLf
                End If
            End If

            BlendDepthTA = Utilities.ConvertVolumeUnits(PoolSettings.CustomerProfiles(CInt(App.Forms.ChemicalListForm.nudPoolDescription.Value)).Volume, PoolSettings.PoolConfig.VolumeKind.Volume_Main, 2)
            stepIndex = 0
            ReDim doseHistory(0)
            ExVolMatuAsh = Utilities.ConvertVolumeUnits(PoolSettings.CustomerProfiles(CInt(App.Forms.ChemicalListForm.nudPoolDescription.Value)).Volume, PoolSettings.PoolConfig.VolumeKind.Volume_Main, 4)
            ' Alkalinity is dosed only when the target differs and the alkalinity scrollbar is
            ' enabled.
            If PoolSettings.PoolShape.TotalAlkalinity <> PoolSettings.BackupGeometry.TotalAlkalinity AndAlso App.Forms.ChemicalListForm.hscTotAlk.Enabled Then
                TA_Targetset = False
                If PoolSettings.PoolShape.TotalAlkalinity < PoolSettings.BackupGeometry.TotalAlkalinity Then
                    startValue = PoolSettings.PoolShape.TotalAlkalinity
                    newTA = startValue
                    newPhStep = PoolSettings.PoolShape.PH
                    stepIndex = 1
                    ' Alkalinity is walked one unit per pass. The dose e covers only the units
                    ' added since the last recorded bolus, so each bolus is sized on its own. If
                    ' the target is not reached within 20 boluses, newTA stops short, TA_Targetset
                    ' stays False, and the row shows the value actually reached.
                    Do
                        newTA = newTA + 1
                        e = newTA - startValue
                        doseAmount = CInt(BlendDepthTA * PoolSettings.CatalogStore.AlkalinityPlusProducts(agentIndex).Dosage * e)
                        ' The pH effect is computed from the pH at the start of the current bolus
                        ' (newPhStep) over the whole bolus, not from the previous one-unit step.
                        o = CalculatePhAfterAlkalinity(CDec(doseAmount / PoolSettings.CurrentAlkalinity.Divisor / (PoolSettings.ChemicalProducts(4).Equivalence / PoolSettings.CatalogStore.AlkalinityPlusProducts(agentIndex).EquivRatio)), newPhStep, ExVolMatuAsh, startValue, newTA) - newPhStep
                        o = CDec(LimitPhStep("TAp", o, CSng(newPhStep)))
                        newPH = newPhStep + o
                        ' A bolus is closed when the target is reached or when its dose hits the
                        ' per-dose cap. Example: volume 50, EquivRatio 1 and Dosage 75 per unit
                        ' give a cap of 1500. That cap is reached at e = 20, so a rise of 50
                        ' splits into 20 + 20 + 10.
                        If Not (newTA < PoolSettings.BackupGeometry.TotalAlkalinity And doseAmount < BlendDepthTA * (30 * PoolSettings.CatalogStore.AlkalinityPlusProducts(agentIndex).EquivRatio)) Then
                            'no single dose may exceed 30 g/m3
                            bolusIndex = stepIndex
                            ReDim Preserve doseHistory(bolusIndex)
                            doseHistory(bolusIndex) = doseAmount
                            ' The next bolus starts from where this one ended. Without these two
                            ' moves, e and the pH effect would keep growing from the measured
                            ' values.
                            newPhStep = newPH
                            startValue = newTA
                            If newTA >= PoolSettings.BackupGeometry.TotalAlkalinity Then
                                TA_Targetset = True
                                Exit Do
                            Else
                                stepIndex = stepIndex + 1
                            End If
                        End If
                    Loop Until stepIndex > 20
                    rowCount = rowCount + 1
                    ReDim Preserve PoolSettings.ProductDetailList(rowCount)
                    AddProductRow("TAp", PoolSettings.CatalogStore.AlkalinityPlusProducts(agentIndex).BrandName, PoolSettings.PoolShape.TotalAlkalinity, newTA, PoolSettings.PoolShape.PH, newPH, bolusIndex, 0, False)
                ElseIf PoolSettings.PoolShape.TotalAlkalinity > PoolSettings.BackupGeometry.TotalAlkalinity Then
                    startValue = PoolSettings.PoolShape.TotalAlkalinity
                    newTA = startValue
                    newPhStep = PoolSettings.PoolShape.PH
                    stepIndex = 1
                    Do
                        newTA = newTA - 1
                        e = startValue - newTA
                        doseAmount = CInt(BlendDepthTA * PoolSettings.CatalogStore.AlkalinityMinusProducts(allowChemDecrease).Dosage * e)
                        o = CalculatePhAfterAlkalinity(CDec(doseAmount / PoolSettings.CurrentAlkalinity.Divisor * (PoolSettings.ChemicalProducts(10).Equivalence / PoolSettings.CatalogStore.AlkalinityMinusProducts(allowChemDecrease).EquivRatio)), newPhStep, ExVolMatuAsh, startValue, newTA) - newPhStep
                        newPH = newPhStep + o
                        If Not (newTA > PoolSettings.BackupGeometry.TotalAlkalinity And doseAmount < BlendDepthTA * (30 * PoolSettings.CatalogStore.AlkalinityMinusProducts(allowChemDecrease).EquivRatio)) Then
                            bolusIndex = stepIndex
                            ReDim Preserve doseHistory(bolusIndex)
                            doseHistory(bolusIndex) = doseAmount
                            newPhStep = newPH
                            startValue = newTA
                            If newTA <= PoolSettings.BackupGeometry.TotalAlkalinity Then
                                TA_Targetset = True
                                Exit Do
                            Else
                                stepIndex = stepIndex + 1
                            End If
                        End If
                    Loop Until stepIndex > 20
                    rowCount = rowCount + 1
                    ReDim Preserve PoolSettings.ProductDetailList(rowCount)
                    AddProductRow("TAm", PoolSettings.CatalogStore.AlkalinityMinusProducts(allowChemDecrease).BrandName, PoolSettings.PoolShape.TotalAlkalinity, newTA, PoolSettings.PoolShape.PH, newPH, bolusIndex, 0, False)
                End If

                ' The scrollbars follow the result only when the alkalinity target was actually
                ' reached.
                If TA_Targetset Then SetScrollValues(CSng(newPH), newTA)
            End If

            ''''' pH High/Low
            If PoolSettings.PoolShape.PH <> PoolSettings.BackupGeometry.PH AndAlso App.Forms.ChemicalListForm.hscpH.Enabled Then
                'bolus size checks
                If Not CanDosePh(CDec(PoolSettings.PoolShape.PH), CDec(PoolSettings.BackupGeometry.PH), rowCount) Then
                    Me.Cursor = Cursors.Default
                    PoolSettings.IsRunning = False
                    If PoolSettings.BackupGeometry.PH > PoolSettings.PoolShape.PH Then
                        PoolSettings.BackupGeometry.PH = PoolSettings.PoolShape.PH
                        dosageUnit = dosageUnit & "NO pH plus!" & vbCrLf
                        correctionMode = correctionMode & Utilities.GetLocalizedString("T1371") & vbCrLf
                    ElseIf PoolSettings.BackupGeometry.PH < PoolSettings.PoolShape.PH Then
                        PoolSettings.BackupGeometry.PH = PoolSettings.PoolShape.PH
                        dosageUnit = dosageUnit & "NO pH minus!" & vbCrLf
                        correctionMode = correctionMode & Utilities.GetLocalizedString("T1372") & vbCrLf
                    End If
                End If 'end pH OK checks

                ExVolCaClear = Utilities.ConvertVolumeUnits(PoolSettings.CustomerProfiles(CInt(App.Forms.ChemicalListForm.nudPoolDescription.Value)).Volume, PoolSettings.PoolConfig.VolumeKind.Volume_Main, 4)
                ExVolCaDis = Utilities.ConvertVolumeUnits(PoolSettings.CustomerProfiles(CInt(App.Forms.ChemicalListForm.nudPoolDescription.Value)).Volume, PoolSettings.PoolConfig.VolumeKind.Volume_Main, 2)
                If PoolSettings.PoolShape.PH < PoolSettings.BackupGeometry.PH Then
                    newPhStep = PoolSettings.PoolShape.PH
                    newPH = newPhStep
                    startValue = PoolSettings.PoolShape.TotalAlkalinity
                    stepIndex = 1
                    Do
                        ' pH advances in fixed 0.01 steps, so the loop stops on the first step at
                        ' or past the target. A target with more than two decimals is slightly
                        ' overshot.
                        newPH = newPH + 0.01
                        ' The amount covers the segment from the pH at the start of the current
                        ' bolus to the trial pH. It uses the alkalinity at the start of that
                        ' bolus.
                        e = CalculateSegmentAmount(ExVolCaClear, newPhStep, newPH, startValue)
                        delta_pHmoles = e / PoolSettings.TargetAlkalinity
                        VolOneEqBolus = RoundDose(CDec(PoolSettings.CatalogStore.PhPlusProducts(allowDecimalIncrease).EquivRatio * CSng(delta_pHmoles)))
                        checkdecA = newPH - newPhStep
                        o = CDec(LimitPhStep("pHp", checkdecA, CSng(newPhStep)))
                        ' The whole run stops when the next 0.01 pH step exceeds what LimitPhStep
                        ' allows for the pH-plus product. The message goes into the Symbol of the
                        ' last row added. Exiting here also skips the BackupGeometry re-read and
                        ' the report at the end.
                        If checkdecA > o Then
                            PoolSettings.ProductDetailList(rowCount).Symbol = Utilities.GetLocalizedString("T1408", "|1", Format(PoolSettings.BackupGeometry.PH, "0.00"), "|2", PoolSettings.CatalogStore.PhPlusProducts(allowDecimalIncrease).BrandName)
                            Me.Cursor = Cursors.Default
                            PoolSettings.IsRunning = False
                            Exit Sub
                        End If
                        CausesTA = 0
                        ' A pH-plus product matching ChemicalProducts(1) or (2) is treated as
                        ' adding no alkalinity. Any other product adds CausesTA units for the dose
                        ' accumulated in this bolus.
                        If Not PoolSettings.CatalogStore.PhPlusProducts(allowDecimalIncrease).ChemName = PoolSettings.ChemicalProducts(1).ProductName And Not PoolSettings.CatalogStore.PhPlusProducts(allowDecimalIncrease).ChemName = PoolSettings.ChemicalProducts(2).ProductName Then
                            CausesTA = CInt(VolOneEqBolus / PoolSettings.FlowCurveSettings.PhPlusFactor / (PoolSettings.CatalogStore.PhPlusProducts(allowDecimalIncrease).EquivRatio / PoolSettings.ChemicalProducts(4).Equivalence) / ExVolCaDis)
                        End If
                        newTA = startValue + CausesTA
                        ' As in the alkalinity loop, a bolus is recorded when the target pH is
                        ' reached or the dose reaches the 30 g/m3 cap. The comparison is made in
                        ' Single precision against the Single target.
                        If Not (CSng(newPH) < PoolSettings.BackupGeometry.PH And VolOneEqBolus < ExVolCaDis * (30 * PoolSettings.CatalogStore.PhPlusProducts(allowDecimalIncrease).EquivRatio)) Then
                            bolusIndex = stepIndex
                            ReDim Preserve doseHistory(bolusIndex)
                            doseHistory(bolusIndex) = VolOneEqBolus
                            newPhStep = newPH
                            startValue = newTA
                            If CSng(newPH) >= PoolSettings.BackupGeometry.PH Then
                                Exit Do
                            Else
                                stepIndex = stepIndex + 1
                            End If
                        End If
                    Loop Until stepIndex > 20
                    rowCount = rowCount + 1
                    ReDim Preserve PoolSettings.ProductDetailList(rowCount)
                    AddProductRow("pHp", PoolSettings.CatalogStore.PhPlusProducts(allowDecimalIncrease).BrandName, PoolSettings.PoolShape.PH, newPH, PoolSettings.PoolShape.TotalAlkalinity, newTA, bolusIndex, 0, False)
                ElseIf PoolSettings.PoolShape.PH > PoolSettings.BackupGeometry.PH Then
                    newPhStep = PoolSettings.PoolShape.PH
                    newPH = newPhStep
                    startValue = PoolSettings.PoolShape.TotalAlkalinity
                    stepIndex = 1
                    Do
                        newPH = newPH - 0.01
                        e = CalculateSegmentAmount(ExVolCaClear, newPhStep, newPH, startValue)
                        delta_pHmoles = e / PoolSettings.TargetChlorine
                        VolOneEqBolus = RoundDose(CDec(PoolSettings.CatalogStore.PhMinusProducts(allowDecimalDecrease).EquivRatio * CSng(delta_pHmoles)))
                        checkdecA = newPH - newPhStep
                        CausesTA = 0
                        CausesTA = CInt(VolOneEqBolus / PoolSettings.FlowCurveSettings.PhMinusFactor * (PoolSettings.ChemicalProducts(10).Equivalence / PoolSettings.CatalogStore.PhMinusProducts(allowDecimalDecrease).EquivRatio) / ExVolCaDis)
                        newTA = startValue - CausesTA
                        If Not (CSng(newPH) > PoolSettings.BackupGeometry.PH And VolOneEqBolus < ExVolCaDis * (30 * PoolSettings.CatalogStore.PhMinusProducts(allowDecimalDecrease).EquivRatio)) Then
                            bolusIndex = stepIndex
                            ReDim Preserve doseHistory(bolusIndex)
                            doseHistory(bolusIndex) = VolOneEqBolus
                            newPhStep = newPH
                            startValue = newTA
                            If CSng(newPH) <= PoolSettings.BackupGeometry.PH Then
                                Exit Do
                            Else
                                stepIndex = stepIndex + 1
                            End If
                        End If
                    Loop Until stepIndex > 20
                    rowCount = rowCount + 1
                    ReDim Preserve PoolSettings.ProductDetailList(rowCount)
                    AddProductRow("pHm", PoolSettings.CatalogStore.PhMinusProducts(allowDecimalDecrease).BrandName, PoolSettings.PoolShape.PH, newPH, PoolSettings.PoolShape.TotalAlkalinity, newTA, bolusIndex, 0, False)
                End If
            End If
            ' pH dosing can shift alkalinity, and either loop can stop short after 20 boluses. The
            ' scrollbars are then moved to the values actually reached.
            If Not newTA = PoolSettings.BackupGeometry.TotalAlkalinity Or Not CSng(newPH) = PoolSettings.BackupGeometry.PH Then SetScrollValues(CSng(newPH), newTA)

            ' newPH and newTA stay 0 when neither loop ran. These guards keep the existing targets
            ' in that case.
            If newPH > 0 Then
                ' Rounding to two decimals goes through Format and CSng, which both use the
                ' current culture, so the value parses back.
                PoolSettings.BackupGeometry.PH = CSng(Format(newPH, "0.00"))
            End If
            If newTA > 0 Then
                PoolSettings.BackupGeometry.TotalAlkalinity = CInt(CSng(Format(newTA, "0.00")))
            End If

            App.Forms.ChemicalListForm.UpdateTargets()
        ElseIf App.Forms.ChemicalListForm.radAutomatic.Checked Then
            recBlendDepth = Utilities.ConvertVolumeUnits(PoolSettings.CustomerProfiles(CInt(App.Forms.ChemicalListForm.nudPoolDescription.Value)).Volume, PoolSettings.PoolConfig.VolumeKind.Volume_Main, 2)
            ExVolCaDis1 = Utilities.ConvertVolumeUnits(PoolSettings.CustomerProfiles(CInt(App.Forms.ChemicalListForm.nudPoolDescription.Value)).Volume, PoolSettings.PoolConfig.VolumeKind.Volume_Main, 4)
            ' Plan builders return pipe-separated fields, read by GetPipeField from position 1.
            ' Field positions must match the builder exactly.
            koef = BuildIcaPlan(recBlendDepth)
            planIndex = CInt(GetPipeField(koef, 1)) 'index
            AddICA = CBool(GetPipeField(koef, 2))
            ICAadd = CInt(GetPipeField(koef, 3)) 'ICA addon
            If AddICA Then
                rowCount = rowCount + 1
                ReDim Preserve PoolSettings.ProductDetailList(rowCount)
                AddProductRow("CAp", PoolSettings.CatalogStore.IcaProducts(allowAlternateIncrease).BrandName, PoolSettings.PoolShape.Ica, PoolSettings.BackupGeometry.Ica, 0, 0, 1, 0, False)
                Try
                    ' ScrollBar.Value throws when the value is outside Minimum..Maximum. The empty
                    ' Catch leaves the scrollbar where it was.
                    App.Forms.ChemicalListForm.hscICA.Value = PoolSettings.BackupGeometry.Ica
                Catch ex As Exception
                End Try
                ' The ICA row alone does not count as a plan. The pH and alkalinity stages still
                ' run.
                iai = 0
            End If

            ' The sign of the corrected value picks the strategy. Below zero, pH plus, alkalinity
            ' plus and hardness are tried. Above zero, acid and alkalinity minus are tried first.
            MBOTobject = CDec(Utilities.CalculatePhCorrected(PoolSettings.CurrentOptions.UseCorrection, PoolSettings.PoolShape.PH, PoolSettings.PoolShape.Temperature, PoolSettings.PoolShape.CaHardness, PoolSettings.PoolShape.TotalAlkalinity, PoolSettings.PoolShape.Ica, PoolSettings.PoolShape.Tds))
            sTARGETpH = PoolSettings.PoolShape.PH
            mTARGETpH = MBOTobject
            bolusCount = 0
            ReDim pendingDoses(0)
            pHBoluses = 0
            ReDim labelIndexes(0)
            startTA = PoolSettings.PoolShape.TotalAlkalinity
            targetTA = PoolSettings.PoolShape.TotalAlkalinity
            newHardness = 0
            ReDim doseHistory(0)

            'sanity check..
            If MBOTobject = 0 Then
                If PoolSettings.PoolShape.PH < PoolSettings.Limits.MinPh Then
                    PoolSettings.PoolShape.PH = CSng(PoolSettings.PoolShape.PH - 0.001)
                    MBOTobject = CDec(Utilities.CalculatePhCorrected(PoolSettings.CurrentOptions.UseCorrection, PoolSettings.PoolShape.PH, PoolSettings.PoolShape.Temperature, PoolSettings.PoolShape.CaHardness, PoolSettings.PoolShape.TotalAlkalinity, PoolSettings.PoolShape.Ica, PoolSettings.PoolShape.Tds))
                ElseIf PoolSettings.PoolShape.PH > PoolSettings.Limits.MaxPh Then
                    PoolSettings.PoolShape.PH = CSng(PoolSettings.PoolShape.PH + 0.001)
                    MBOTobject = CDec(Utilities.CalculatePhCorrected(PoolSettings.CurrentOptions.UseCorrection, PoolSettings.PoolShape.PH, PoolSettings.PoolShape.Temperature, PoolSettings.PoolShape.CaHardness, PoolSettings.PoolShape.TotalAlkalinity, PoolSettings.PoolShape.Ica, PoolSettings.PoolShape.Tds))
                End If
            End If

            If MBOTobject < 0 Then
                ' The fixed rising pair is the same one used to pick the hardness product. It
                ' tests only that a hardness raise is possible, not this pool's values.
                If CanDoseHardness(100, 110, rowCount) Then
                    planText = BuildStepPlan(MBOTobject, recBlendDepth)
                    planIndex = CInt(GetPipeField(planText, 1))
                    hardnessAdded = CBool(GetPipeField(planText, 2))
                    hardnessBoluses = CInt(GetPipeField(planText, 3))
                    If hardnessAdded Then
                        rowCount = rowCount + 1
                        ReDim Preserve PoolSettings.ProductDetailList(rowCount)
                        AddProductRow("CHp", PoolSettings.CatalogStore.HardnessProducts(allowIntegerIncrease).BrandName, PoolSettings.PoolShape.CaHardness, PoolSettings.BackupGeometry.CaHardness, 0, 0, hardnessBoluses, 0, False)
                        iai = 3
                    End If
                End If

                If PoolSettings.PoolShape.TotalAlkalinity < PoolSettings.Limits.MinAlkalinity And CanDoseAlkalinity(100, 110, rowCount) Then
                    ' The amount asked for is the gap to IdealAlkalinity + 10. Example: ideal 100
                    ' and measured 60 ask for 50.
                    taPlan = BuildAlkalinityPlan(startTA, CInt(PoolSettings.Limits.IdealAlkalinity + 10 - startTA), recBlendDepth, ExVolCaDis1)
                    planIndex = CInt(GetPipeField(taPlan, 1))
                    e = CDec(GetPipeField(taPlan, 2))
                    alkSubtract = CInt(GetPipeField(taPlan, 3))
                    alkBoluses = CInt(GetPipeField(taPlan, 4))
                    alkPhPlus = CInt(GetPipeField(taPlan, 5))
                    alkNatural = CInt(GetPipeField(taPlan, 6))
                    rowCount = rowCount + 1
                    ReDim Preserve PoolSettings.ProductDetailList(rowCount)
                    AddProductRow("TAp", PoolSettings.CatalogStore.AlkalinityPlusProducts(agentIndex).BrandName, PoolSettings.PoolShape.TotalAlkalinity, PoolSettings.BackupGeometry.TotalAlkalinity, PoolSettings.PoolShape.PH, PoolSettings.BackupGeometry.PH, alkBoluses, 0, True)
                    iai = 3 'to avoid pH up dosing as well
                End If

                If iai = 0 Then
                    targetPH = CSng(sTARGETpH + 0.1)
                    If PoolSettings.PoolShape.PH <= PoolSettings.Limits.MaxPh And CanDosePh(CDec(sTARGETpH), CDec(targetPH), rowCount) Then
                        fullPlan = BuildFullPlan(MBOTobject, recBlendDepth, ExVolCaDis1)
                        planIndex = CInt(GetPipeField(fullPlan, 1))
                        planFound = CBool(GetPipeField(fullPlan, 2))
                        bolusCount = CInt(GetPipeField(fullPlan, 3))
                        targetPH = CSng(GetPipeField(fullPlan, 4))
                        targetTA = CInt(GetPipeField(fullPlan, 5))
                        bolusTotal = CInt(GetPipeField(fullPlan, 6))
                        hardnessSteps = 0
                        If Not planFound And PoolSettings.PoolShape.CaHardness < PoolSettings.Limits.MaxHardness And CanDoseHardness(100, 110, rowCount) Then
                            newHardness = PoolSettings.PoolShape.CaHardness
                            savedHardness = PoolSettings.PoolShape.CaHardness
                            ' PoolShape.CaHardness is raised one unit at a time because
                            ' CalculatePhCorrected takes hardness from PoolShape. The pH plan is
                            ' retried on each pass until one is found or hardness passes
                            ' MaxHardness.
                            Do
                                PoolSettings.PoolShape.CaHardness = PoolSettings.PoolShape.CaHardness + 1
                                loopPH = CDec(Utilities.CalculatePhCorrected(PoolSettings.CurrentOptions.UseCorrection, PoolSettings.PoolShape.PH, PoolSettings.PoolShape.Temperature, PoolSettings.PoolShape.CaHardness, PoolSettings.PoolShape.TotalAlkalinity, PoolSettings.PoolShape.Ica, PoolSettings.PoolShape.Tds))
                                targetPH = CSng(sTARGETpH + 0.1)
                                If PoolSettings.PoolShape.PH < PoolSettings.Limits.MaxPh And CanDosePh(CDec(sTARGETpH), CDec(targetPH), rowCount) Then
                                    fullPlan = BuildFullPlan(loopPH, recBlendDepth, ExVolCaDis1)
                                    planIndex = CInt(GetPipeField(fullPlan, 1))
                                    planFound = CBool(GetPipeField(fullPlan, 2))
                                    bolusCount = CInt(GetPipeField(fullPlan, 3))
                                    targetPH = CSng(GetPipeField(fullPlan, 4))
                                    targetTA = CInt(GetPipeField(fullPlan, 5))
                                    bolusTotal = CInt(GetPipeField(fullPlan, 6))
                                End If
                            Loop While Not planFound And PoolSettings.PoolShape.CaHardness <= PoolSettings.Limits.MaxHardness
                            ' PoolShape must be given back the measured hardness on both paths.
                            ' When a plan is found, the hardness it needed first becomes the
                            ' BackupGeometry target.
                            If Not planFound Then
                                PoolSettings.PoolShape.CaHardness = CInt(savedHardness)
                            Else
                                PoolSettings.BackupGeometry.CaHardness = PoolSettings.PoolShape.CaHardness
                                PoolSettings.PoolShape.CaHardness = CInt(savedHardness)
                                hardnessSteps = SplitByEquivalence(PoolSettings.PoolShape.CaHardness, PoolSettings.BackupGeometry.CaHardness, recBlendDepth)
                            End If
                        End If
                        If planFound Then
                            PoolSettings.BackupGeometry.PH = targetPH
                        End If
                        If planFound Then
                            iai = 1
                        Else
                            iai = 0
                        End If
                    End If
                    ' The hardness row must come before pH plus, because SearchUpperSteps is given
                    ' the raised target hardness. Its count replaces the bolus count from the
                    ' plan.
                    If bolusTotal <= 20 And iai = 1 Then
                        If PoolSettings.PoolShape.CaHardness < PoolSettings.BackupGeometry.CaHardness Then
                            rowCount = rowCount + 1
                            ReDim Preserve PoolSettings.ProductDetailList(rowCount)
                            AddProductRow("CHp", PoolSettings.CatalogStore.HardnessProducts(allowIntegerIncrease).BrandName, PoolSettings.PoolShape.CaHardness, PoolSettings.BackupGeometry.CaHardness, 0, 0, hardnessSteps, 0, True)
                            App.Forms.ChemicalListForm.hscCaHard.Value = PoolSettings.BackupGeometry.CaHardness
                        End If
                        rowCount = rowCount + 1
                        ReDim Preserve PoolSettings.ProductDetailList(rowCount)
                        bolusCount = SearchUpperSteps(CDec(PoolSettings.PoolShape.PH), PoolSettings.PoolShape.TotalAlkalinity, PoolSettings.BackupGeometry.CaHardness, PoolSettings.PoolShape.Ica, ExVolCaDis1, recBlendDepth)
                        AddProductRow("pHp", PoolSettings.CatalogStore.PhPlusProducts(allowDecimalIncrease).BrandName, PoolSettings.PoolShape.PH, targetPH, PoolSettings.PoolShape.TotalAlkalinity, targetTA, bolusCount, 0, True)
                    End If
                End If

                If iai = 0 Then
                    startTA = PoolSettings.PoolShape.TotalAlkalinity
                    targetTA = startTA + 1
                    If PoolSettings.PoolShape.TotalAlkalinity < PoolSettings.Limits.MaxAlkalinity And CanDoseAlkalinity(startTA, targetTA, rowCount) AndAlso PoolSettings.PoolShape.TotalAlkalinity >= PoolSettings.Limits.MinAlkalinity Then
                        raisePlan = BuildAlkalinityRaisePlan(startTA, recBlendDepth, ExVolCaDis1)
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
                            AddProductRow("TAp", PoolSettings.CatalogStore.AlkalinityPlusProducts(agentIndex).BrandName, PoolSettings.PoolShape.TotalAlkalinity, targetTA, PoolSettings.PoolShape.PH, targetPH, bolusCount, 0, False)
                        End If
                        If needsAcid Then
                            ' The acid follow-up takes its bolus amounts from labelIndexes,
                            ' entries 1 to pHBoluses. doseHistory is rebuilt to that size before
                            ' the row is added.
                            ReDim doseHistory(pHBoluses)
                            For kk As Integer = 1 To pHBoluses
                                doseHistory(kk) = labelIndexes(kk)
                            Next
                            rowCount = rowCount + 1
                            ReDim Preserve PoolSettings.ProductDetailList(rowCount)
                            AddProductRow("pHm", PoolSettings.CatalogStore.PhMinusProducts(allowDecimalDecrease).BrandName, targetPH, acidTargetPH, targetTA, acidTA, pHBoluses, 0, False)
                        End If
                        If Not raiseFailed Then
                            iai = 1
                        End If
                        If needsAcid And Not raiseFailed Then
                            iai = 1
                        End If
                    End If
                End If

                If iai = 0 AndAlso (PoolSettings.PoolShape.PH > PoolSettings.Limits.MaxPh And CanDosePh(CDec(sTARGETpH), CDec(sTARGETpH - 0.1), rowCount) And CanDoseHardness(100, 110, rowCount)) Then
                    lowerPlan = BuildPhLowerPlan(CDec(sTARGETpH), recBlendDepth, ExVolCaDis1)
                    planIndex = CInt(GetPipeField(lowerPlan, 1))
                    lowerExcess = CDec(GetPipeField(lowerPlan, 2))
                    hardnessBoluses = CInt(GetPipeField(lowerPlan, 3))
                    bolusCount = CInt(GetPipeField(lowerPlan, 4))
                    newHardness = CInt(GetPipeField(lowerPlan, 5))
                    ' An excess of 1 or more rejects the lowering plan. Every target and scrollbar
                    ' is set back to the measured hardness, pH and alkalinity.
                    If lowerExcess >= 1 Then
                        PoolSettings.BackupGeometry.CaHardness = CInt(x)
                        PoolSettings.PoolShape.CaHardness = CInt(x)
                        PoolSettings.BackupGeometry.PH = CSng(y)
                        PoolSettings.PoolShape.PH = CSng(y)
                        PoolSettings.BackupGeometry.TotalAlkalinity = CInt(z)
                        PoolSettings.PoolShape.TotalAlkalinity = CInt(z)
                        App.Forms.ChemicalListForm.hscCaHard.Value = PoolSettings.BackupGeometry.CaHardness
                        ' The pH scrollbar works in hundredths, so 7.45 is stored as 745.
                        App.Forms.ChemicalListForm.hscpH.Value = CInt(PoolSettings.BackupGeometry.PH * 100)
                        App.Forms.ChemicalListForm.hscTotAlk.Value = PoolSettings.BackupGeometry.TotalAlkalinity
                    Else
                        If bolusCount > 0 Then
                            ' Hardness is set back to the measured value so that the row runs from
                            ' measured to target hardness.
                            PoolSettings.PoolShape.CaHardness = CInt(x)
                            rowCount = rowCount + 1
                            ReDim Preserve PoolSettings.ProductDetailList(rowCount)
                            AddProductRow("CHp", PoolSettings.CatalogStore.HardnessProducts(allowIntegerIncrease).BrandName, PoolSettings.PoolShape.CaHardness, PoolSettings.BackupGeometry.CaHardness, 0, 0, hardnessBoluses, 0, True)
                            rowCount = rowCount + 1
                            ReDim Preserve PoolSettings.ProductDetailList(rowCount)
                            AddProductRow("pHm", PoolSettings.CatalogStore.PhMinusProducts(allowDecimalDecrease).BrandName, PoolSettings.PoolShape.PH, PoolSettings.BackupGeometry.PH, PoolSettings.PoolShape.TotalAlkalinity, PoolSettings.BackupGeometry.TotalAlkalinity, bolusCount, 0, True)
                            iai = 1
                        End If
                        ' The hardness scrollbar is set to the plan's hardness even when no
                        ' boluses were planned.
                        App.Forms.ChemicalListForm.hscCaHard.Value = newHardness
                    End If
                End If

                If iai = 0 Then
                    targetPH = CSng(sTARGETpH + 0.1)
                    If PoolSettings.PoolShape.PH <= PoolSettings.Limits.MaxPh And CanDosePh(CDec(sTARGETpH), CDec(targetPH), rowCount) Then
                        directedPlan = ""
                        ' Offsets run from -0.01 to -0.19. Index 0 is left unused.
                        ReDim phOffsets(19)
                        For stepNo = 1 To 19
                            phOffsets(stepNo) = CDec(stepNo * -0.01)
                        Next
                        ' At or below MinPh only one directed plan is tried with no offset. Inside
                        ' the limits, offsets are tried in order until one gives a plan.
                        If PoolSettings.PoolShape.PH <= PoolSettings.Limits.MinPh Then
                            directedPlan = BuildDirectedPlan(MBOTobject, recBlendDepth, ExVolCaDis1, True, 0D)
                        ElseIf PoolSettings.PoolShape.PH > PoolSettings.Limits.MinPh And PoolSettings.PoolShape.PH <= PoolSettings.Limits.MaxPh Then
                            For stepNo = 1 To 19
                                directedPlan = BuildDirectedPlan(MBOTobject, recBlendDepth, ExVolCaDis1, False, phOffsets(stepNo))
                                If CBool(GetPipeField(directedPlan, 2)) Then
                                    Exit For
                                End If
                            Next
                        End If
                        planIndex = CInt(GetPipeField(directedPlan, 1))
                        directedFound = CBool(GetPipeField(directedPlan, 2))
                        bolusCount = CInt(GetPipeField(directedPlan, 3))
                        targetPH = CSng(GetPipeField(directedPlan, 4))
                        targetTA = CInt(GetPipeField(directedPlan, 5))
                        bolusTotal = CInt(GetPipeField(directedPlan, 6))
                        mTARGETpH = CDec(CSng(GetPipeField(directedPlan, 7)))
                        directedSteps = 0
                        If Not directedFound And PoolSettings.PoolShape.CaHardness < PoolSettings.Limits.MaxHardness And CanDoseHardness(100, 110, rowCount) Then
                            baseHardness = PoolSettings.PoolShape.CaHardness
                            ' Each offset restarts the hardness climb from the measured hardness,
                            ' so the climbs do not build on each other.
                            For stepNo = 1 To 19
                                PoolSettings.PoolShape.CaHardness = baseHardness
                                newHardness = PoolSettings.PoolShape.CaHardness
                                Do
                                    PoolSettings.PoolShape.CaHardness = PoolSettings.PoolShape.CaHardness + 1
                                    stepPH = CDec(Utilities.CalculatePhCorrected(PoolSettings.CurrentOptions.UseCorrection, PoolSettings.PoolShape.PH, PoolSettings.PoolShape.Temperature, PoolSettings.PoolShape.CaHardness, PoolSettings.PoolShape.TotalAlkalinity, PoolSettings.PoolShape.Ica, PoolSettings.PoolShape.Tds))
                                    targetPH = CSng(sTARGETpH + 0.1)
                                    If PoolSettings.PoolShape.PH < PoolSettings.Limits.MaxPh And CanDosePh(CDec(sTARGETpH), CDec(targetPH), rowCount) Then
                                        If Not CBool(GetPipeField(directedPlan, 2)) Then
                                            If PoolSettings.PoolShape.PH < PoolSettings.Limits.MinPh Then
                                                directedPlan = BuildDirectedPlan(stepPH, recBlendDepth, ExVolCaDis1, True, 0D)
                                            ElseIf PoolSettings.PoolShape.PH >= PoolSettings.Limits.MinPh And PoolSettings.PoolShape.PH < PoolSettings.Limits.MaxPh Then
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
                                Loop While Not directedFound And PoolSettings.PoolShape.CaHardness <= PoolSettings.Limits.MaxHardness
                                ' Below MinPh there is only the single no-offset attempt, so
                                ' further offsets are not tried.
                                If directedFound Or PoolSettings.PoolShape.PH < PoolSettings.Limits.MinPh Then
                                    Exit For
                                End If
                            Next
                            If Not directedFound Then
                                PoolSettings.PoolShape.CaHardness = baseHardness
                            Else
                                PoolSettings.BackupGeometry.CaHardness = PoolSettings.PoolShape.CaHardness
                                PoolSettings.PoolShape.CaHardness = baseHardness
                                directedSteps = SplitByEquivalence(PoolSettings.PoolShape.CaHardness, PoolSettings.BackupGeometry.CaHardness, recBlendDepth)
                            End If
                        End If
                        If directedFound Then
                            PoolSettings.BackupGeometry.PH = targetPH
                        End If
                        If directedFound Then
                            ' A remaining corrected value within ±0.005 counts as reaching the
                            ' target (iai 1). Anything larger is accepted with the residual
                            ' reported (iai 2).
                            If mTARGETpH > -0.005 And mTARGETpH < 0.005 Then
                                iai = 1
                            Else
                                iai = 2
                            End If
                        Else
                            iai = 0
                        End If
                    End If
                    If bolusTotal <= 20 And (iai = 1 Or iai = 2) Then
                        If PoolSettings.PoolShape.CaHardness < PoolSettings.BackupGeometry.CaHardness Then
                            rowCount = rowCount + 1
                            ReDim Preserve PoolSettings.ProductDetailList(rowCount)
                            AddProductRow("CHp", PoolSettings.CatalogStore.HardnessProducts(allowIntegerIncrease).BrandName, PoolSettings.PoolShape.CaHardness, PoolSettings.BackupGeometry.CaHardness, 0, 0, directedSteps, 0, True)
                            App.Forms.ChemicalListForm.hscCaHard.Value = PoolSettings.BackupGeometry.CaHardness
                        End If
                        rowCount = rowCount + 1
                        ReDim Preserve PoolSettings.ProductDetailList(rowCount)
                        bolusCount = SearchUpperSteps(CDec(PoolSettings.PoolShape.PH), PoolSettings.PoolShape.TotalAlkalinity, PoolSettings.BackupGeometry.CaHardness, PoolSettings.PoolShape.Ica, ExVolCaDis1, recBlendDepth)
                        AddProductRow("pHp", PoolSettings.CatalogStore.PhPlusProducts(allowDecimalIncrease).BrandName, PoolSettings.PoolShape.PH, targetPH, PoolSettings.PoolShape.TotalAlkalinity, targetTA, bolusCount, 0, True)
                    End If
                End If

                If iai = 0 Then
                    App.Forms.ChemicalListForm.txtpH.Text = Format(PoolSettings.PoolShape.PH, "0.00")
                    App.Forms.ChemicalListForm.txtTotAlkMain.Text = Format(PoolSettings.PoolShape.TotalAlkalinity, "0")
                    App.Forms.ChemicalListForm.txtCaHardMain.Text = Format(PoolSettings.PoolShape.CaHardness, "0")
                End If
                ' Text that fails to convert throws. The empty Catch keeps whichever
                ' BackupGeometry fields were already assigned.
                Try
                    PoolSettings.BackupGeometry.PH = CSng(App.Forms.ChemicalListForm.txtpH.Text)
                    If PoolSettings.PoolConfig.VolumeKind.Temperature_Main = 1 Then
                        PoolSettings.BackupGeometry.Temperature = Utilities.FahrenheitToCelsius(CSng(App.Forms.ChemicalListForm.txtTempMain.Text))
                    Else
                        PoolSettings.BackupGeometry.Temperature = CSng(App.Forms.ChemicalListForm.txtTempMain.Text)
                    End If
                    PoolSettings.BackupGeometry.CaHardness = CInt(App.Forms.ChemicalListForm.txtCaHardMain.Text)
                    PoolSettings.BackupGeometry.TotalAlkalinity = CInt(App.Forms.ChemicalListForm.txtTotAlkMain.Text)
                    PoolSettings.BackupGeometry.Tds = CInt(App.Forms.ChemicalListForm.txtTDS.Text)
                    PoolSettings.BackupGeometry.Ica = CInt(App.Forms.ChemicalListForm.txtICA.Text)
                    App.Forms.ChemicalListForm.UpdateTargets()
                Catch ex As Exception
                End Try
            ElseIf MBOTobject > 0 Then
                If CanDoseHardness(100, 110, rowCount) Then
                    planText = BuildStepPlan(MBOTobject, recBlendDepth)
                    planIndex = CInt(GetPipeField(planText, 1))
                    hardnessAdded = CBool(GetPipeField(planText, 2))
                    hardnessBoluses = CInt(GetPipeField(planText, 3))
                    If hardnessAdded Then
                        rowCount = rowCount + 1
                        ReDim Preserve PoolSettings.ProductDetailList(rowCount)
                        AddProductRow("CHp", PoolSettings.CatalogStore.HardnessProducts(allowIntegerIncrease).BrandName, PoolSettings.PoolShape.CaHardness, PoolSettings.BackupGeometry.CaHardness, 0, 0, hardnessBoluses, 0, False)
                        iai = 3
                    End If
                End If

                If PoolSettings.PoolShape.TotalAlkalinity < PoolSettings.Limits.MinAlkalinity And CanDoseAlkalinity(100, 110, rowCount) Then
                    taPlan = BuildAlkalinityPlan(startTA, CInt(PoolSettings.Limits.IdealAlkalinity + 10 - startTA), recBlendDepth, ExVolCaDis1)
                    planIndex = CInt(GetPipeField(taPlan, 1))
                    e = CDec(GetPipeField(taPlan, 2))
                    alkSubtract = CInt(GetPipeField(taPlan, 3))
                    alkBoluses = CInt(GetPipeField(taPlan, 4))
                    alkPhPlus = CInt(GetPipeField(taPlan, 5))
                    alkNatural = CInt(GetPipeField(taPlan, 6))
                    rowCount = rowCount + 1
                    ReDim Preserve PoolSettings.ProductDetailList(rowCount)
                    AddProductRow("TAp", PoolSettings.CatalogStore.AlkalinityPlusProducts(agentIndex).BrandName, PoolSettings.PoolShape.TotalAlkalinity, PoolSettings.BackupGeometry.TotalAlkalinity, PoolSettings.PoolShape.PH, PoolSettings.BackupGeometry.PH, alkBoluses, 0, True)
                    iai = 3 'to avoid pH up dosing as well
                End If

                hardnessFailed = True
                If iai = 0 AndAlso (PoolSettings.PoolShape.PH > PoolSettings.Limits.MinPh And CanDosePh(CDec(sTARGETpH), CDec(targetPH), rowCount)) Then
                    acidPlan = BuildAcidPlan(CDec(sTARGETpH), startTA, recBlendDepth, ExVolCaDis1)
                    planIndex = CInt(GetPipeField(acidPlan, 1))
                    targetPH = CSng(GetPipeField(acidPlan, 2))
                    targetTA = CInt(GetPipeField(acidPlan, 3))
                    bolusCount = CInt(GetPipeField(acidPlan, 4))

                    ' A plan is accepted only if the target pH is within the limits, alkalinity
                    ' stays at least MinAlkalinity, and there are at most 20 boluses.
                    If targetPH >= PoolSettings.Limits.MinPh And targetPH <= PoolSettings.Limits.MaxPh And targetTA >= PoolSettings.Limits.MinAlkalinity And bolusCount <= 20 Then
                        iai = 1
                        rowCount = rowCount + 1
                        ReDim Preserve PoolSettings.ProductDetailList(rowCount)
                        AddProductRow("pHm", PoolSettings.CatalogStore.PhMinusProducts(allowDecimalDecrease).BrandName, PoolSettings.PoolShape.PH, targetPH, PoolSettings.PoolShape.TotalAlkalinity, targetTA, bolusCount, 0, False)
                    ElseIf targetTA < PoolSettings.Limits.MinAlkalinity And CanDoseAlkalinity(100, 110, rowCount) Then
                        boostPlan = BuildAlkalinityBoostPlan(startTA, recBlendDepth, ExVolCaDis1)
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
                            AddProductRow("TAp", PoolSettings.CatalogStore.AlkalinityPlusProducts(agentIndex).BrandName, PoolSettings.PoolShape.TotalAlkalinity, targetTA, PoolSettings.PoolShape.PH, targetPH, bolusCount, 0, False)
                        End If
                        If boostNeedsAcid Then
                            ReDim doseHistory(pHBoluses)
                            For kk As Integer = 1 To pHBoluses
                                doseHistory(kk) = labelIndexes(kk)
                            Next
                            rowCount = rowCount + 1
                            ReDim Preserve PoolSettings.ProductDetailList(rowCount)
                            AddProductRow("pHm", PoolSettings.CatalogStore.PhMinusProducts(allowDecimalDecrease).BrandName, targetPH, boostAcidPH, targetTA, boostAcidTA, pHBoluses, 0, False)
                        End If
                        If Not boostFailed Then
                            iai = 1
                        End If
                        If boostNeedsAcid And Not boostFailed Then
                            iai = 1
                        End If
                    End If
                End If

                reduceFailed = True
                ' A drop of 5 only probes whether an alkalinity-minus product can act from the
                ' measured value.
                If iai = 0 AndAlso (PoolSettings.PoolShape.PH > PoolSettings.Limits.MinPh And PoolSettings.PoolShape.TotalAlkalinity > PoolSettings.Limits.MinAlkalinity And CanDoseAlkalinity(PoolSettings.PoolShape.TotalAlkalinity, PoolSettings.PoolShape.TotalAlkalinity - 5, rowCount)) Then
                    reducePlan = BuildAlkalinityReducePlan(PoolSettings.PoolShape.TotalAlkalinity, PoolSettings.PoolShape.PH, recBlendDepth, ExVolCaDis1)
                    planIndex = CInt(GetPipeField(reducePlan, 1))
                    reduceFailed = CBool(GetPipeField(reducePlan, 2))
                    If Not reduceFailed Then
                        targetTA = CInt(GetPipeField(reducePlan, 3))
                        targetPH = CSng(GetPipeField(reducePlan, 4))
                        reduceBoluses = CInt(GetPipeField(reducePlan, 5))
                        iai = 1
                    End If
                    If iai = 1 Then
                        PoolSettings.BackupGeometry.TotalAlkalinity = targetTA
                        PoolSettings.BackupGeometry.PH = targetPH
                        rowCount = rowCount + 1
                        ReDim Preserve PoolSettings.ProductDetailList(rowCount)
                        AddProductRow("TAm", PoolSettings.CatalogStore.AlkalinityMinusProducts(allowChemDecrease).BrandName, PoolSettings.PoolShape.TotalAlkalinity, PoolSettings.BackupGeometry.TotalAlkalinity, PoolSettings.PoolShape.PH, PoolSettings.BackupGeometry.PH, reduceBoluses, 0, True)
                    Else
                        iai = 0
                        reduceFailed = True
                    End If
                End If

                hardnessShifted = False
                combinedFailed = False
                ' This path is tried only when the acid plans left pH above MaxPh and hardness is
                ' below IdealHardness. It also needs both a pH-lowering and a hardness-raising
                ' product.
                If iai = 0 AndAlso (targetPH > PoolSettings.Limits.MaxPh And PoolSettings.PoolShape.CaHardness < PoolSettings.Limits.IdealHardness And (CanDosePh(7D, 6.9D, rowCount) And CanDoseHardness(100, 110, rowCount))) Then
                    hardnessPlan = BuildHardnessPlan(PoolSettings.Limits.IdealHardness, x, recBlendDepth, ExVolCaDis1)
                    planIndex = CInt(GetPipeField(hardnessPlan, 1))
                    hardnessFailed = CBool(GetPipeField(hardnessPlan, 2))
                    mTARGETpH = CDec(GetPipeField(hardnessPlan, 3))
                    newHardness = CInt(CDec(GetPipeField(hardnessPlan, 4)))
                    hardnessBoluses = CInt(GetPipeField(hardnessPlan, 5))
                    bolusCount = CInt(GetPipeField(hardnessPlan, 6))
                    If Not hardnessFailed Then
                        ' The plan is used only if it leaves no positive corrected value and the
                        ' pH target it leaves in BackupGeometry is within the limits.
                        If mTARGETpH <= 0 And PoolSettings.BackupGeometry.PH >= PoolSettings.Limits.MinPh And PoolSettings.BackupGeometry.PH <= PoolSettings.Limits.MaxPh Then
                            iai = 1
                            PoolSettings.BackupGeometry.CaHardness = newHardness
                            rowCount = rowCount + 1
                            ReDim Preserve PoolSettings.ProductDetailList(rowCount)
                            AddProductRow("pHm", PoolSettings.CatalogStore.PhMinusProducts(allowDecimalDecrease).BrandName, PoolSettings.PoolShape.PH, PoolSettings.BackupGeometry.PH, PoolSettings.PoolShape.TotalAlkalinity, PoolSettings.BackupGeometry.TotalAlkalinity, bolusCount, 0, True)
                            App.Forms.ChemicalListForm.hscCaHard.Value = PoolSettings.BackupGeometry.CaHardness 'change CA before moving the curve
                            SetScrollValues(PoolSettings.BackupGeometry.PH, PoolSettings.BackupGeometry.TotalAlkalinity)
                            hardnessShifted = True
                        Else
                            iai = 0
                            PoolSettings.BackupGeometry.CaHardness = CInt(x)
                            hardnessShifted = False
                        End If
                    End If
                End If

                If iai = 0 Then
                    If PoolSettings.PoolShape.TotalAlkalinity < PoolSettings.Limits.UpperAlkalinity And Not hardnessShifted And (CanDoseAlkalinity(100, 110, rowCount) And CanDosePh(7D, 6.9D, rowCount)) Then
                        combinedPlan = BuildCombinedPlan(startTA, targetPH, recBlendDepth, ExVolCaDis1)
                        planIndex = CInt(GetPipeField(combinedPlan, 1))
                        combinedFailed = CBool(GetPipeField(combinedPlan, 2))
                        targetTA = CInt(GetPipeField(combinedPlan, 3))
                        targetPH = CSng(GetPipeField(combinedPlan, 4))
                        bolusCount = CInt(GetPipeField(combinedPlan, 5))
                        combinedNeedsAcid = CBool(GetPipeField(combinedPlan, 6))
                        combinedAcidPH = CDec(GetPipeField(combinedPlan, 7))
                        combinedAcidTA = CInt(GetPipeField(combinedPlan, 8))
                        pHBoluses = CInt(GetPipeField(combinedPlan, 9))
                        ' A failed combined plan puts the pH and alkalinity targets back to the
                        ' measured values and moves the scrollbars to match.
                        If combinedFailed Then
                            iai = 0
                            PoolSettings.IsRunning = False
                            PoolSettings.BackupGeometry.PH = CSng(y)
                            PoolSettings.BackupGeometry.TotalAlkalinity = CInt(z)
                            SetScrollValues(PoolSettings.BackupGeometry.PH, PoolSettings.BackupGeometry.TotalAlkalinity)
                        ElseIf PoolSettings.PoolShape.TotalAlkalinity <> targetTA Then
                            iai = 1
                            rowCount = rowCount + 1
                            ReDim Preserve PoolSettings.ProductDetailList(rowCount)
                            AddProductRow("TAp", PoolSettings.CatalogStore.AlkalinityPlusProducts(agentIndex).BrandName, PoolSettings.PoolShape.TotalAlkalinity, targetTA, PoolSettings.PoolShape.PH, targetPH, bolusCount, 0, False)
                            If combinedNeedsAcid Then
                                ReDim doseHistory(pHBoluses)
                                For kk As Integer = 1 To pHBoluses
                                    doseHistory(kk) = labelIndexes(kk)
                                Next
                                rowCount = rowCount + 1
                                ReDim Preserve PoolSettings.ProductDetailList(rowCount)
                                AddProductRow("pHm", PoolSettings.CatalogStore.PhMinusProducts(allowDecimalDecrease).BrandName, targetPH, combinedAcidPH, targetTA, combinedAcidTA, pHBoluses, 0, False)
                            End If
                        End If
                    Else
                        combinedFailed = True
                    End If
                End If

                If iai = 0 AndAlso (targetPH > PoolSettings.Limits.MaxPh And PoolSettings.PoolShape.CaHardness < PoolSettings.Limits.MaxHardness And (CanDoseHardness(100, 110, rowCount) And CanDosePh(7D, 6.9D, CInt(rowCount = -1)))) Then
                    hardnessPlan = BuildHardnessPlan(PoolSettings.Limits.MaxHardness, x, recBlendDepth, ExVolCaDis1)
                    planIndex = CInt(GetPipeField(hardnessPlan, 1))
                    hardnessFailed = CBool(GetPipeField(hardnessPlan, 2))
                    mTARGETpH = CDec(GetPipeField(hardnessPlan, 3))
                    newHardness = CInt(CDec(GetPipeField(hardnessPlan, 4)))
                    hardnessBoluses = CInt(GetPipeField(hardnessPlan, 5))
                    bolusCount = CInt(GetPipeField(hardnessPlan, 6))
                    If Not hardnessFailed Then
                        If mTARGETpH <= 0 And PoolSettings.BackupGeometry.PH >= PoolSettings.Limits.MinPh And PoolSettings.BackupGeometry.PH <= PoolSettings.Limits.MaxPh Then
                            PoolSettings.BackupGeometry.CaHardness = newHardness
                            rowCount = rowCount + 1
                            ReDim Preserve PoolSettings.ProductDetailList(rowCount)
                            AddProductRow("CHp", PoolSettings.CatalogStore.HardnessProducts(allowIntegerIncrease).BrandName, PoolSettings.PoolShape.CaHardness, PoolSettings.BackupGeometry.CaHardness, 0, 0, hardnessBoluses, 0, True)
                            rowCount = rowCount + 1
                            ReDim Preserve PoolSettings.ProductDetailList(rowCount)
                            AddProductRow("pHm", PoolSettings.CatalogStore.PhMinusProducts(allowDecimalDecrease).BrandName, PoolSettings.PoolShape.PH, PoolSettings.BackupGeometry.PH, PoolSettings.PoolShape.TotalAlkalinity, PoolSettings.BackupGeometry.TotalAlkalinity, bolusCount, 0, True)
                            App.Forms.ChemicalListForm.hscCaHard.Value = PoolSettings.BackupGeometry.CaHardness 'change CA before moving the curve
                            SetScrollValues(PoolSettings.BackupGeometry.PH, PoolSettings.BackupGeometry.TotalAlkalinity)
                            hardnessShifted = True
                            iai = 1
                        Else
                            PoolSettings.BackupGeometry.CaHardness = CInt(x)
                            hardnessShifted = False
                            iai = 0
                        End If
                    End If
                End If

                If iai = 0 AndAlso (PoolSettings.PoolShape.PH > PoolSettings.Limits.MinPh And CanDosePh(CDec(sTARGETpH), CDec(targetPH), rowCount)) Then
                    stepwisePlan = ""
                    ' Steps run from 0.01 to 0.19 and are tried smallest first. Any accepted
                    ' result is reported with its residual (iai 2).
                    ReDim phSteps(19)
                    For stepNo = 1 To 19
                        phSteps(stepNo) = CDec(stepNo * 0.01)
                    Next
                    If PoolSettings.PoolShape.PH <= PoolSettings.Limits.MaxPh Then
                        For stepNo = 1 To 19
                            stepwisePlan = BuildStepwiseAcidPlan(CDec(sTARGETpH), startTA, recBlendDepth, ExVolCaDis1, phSteps(stepNo), True, False)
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
                            AddProductRow("pHm", PoolSettings.CatalogStore.PhMinusProducts(allowDecimalDecrease).BrandName, PoolSettings.PoolShape.PH, targetPH, PoolSettings.PoolShape.TotalAlkalinity, targetTA, bolusCount, 0, False)
                        Else
                            iai = 0
                        End If
                        If iai = 2 Then
                            PoolSettings.BackupGeometry.PH = targetPH
                            PoolSettings.BackupGeometry.TotalAlkalinity = targetTA
                        End If
                    ElseIf PoolSettings.PoolShape.PH > PoolSettings.Limits.MaxPh Then
                        ' Alkalinity is estimated at MaxPh. A negative corrected value there
                        ' allows one acid plan straight to that point.
                        alkalinityAtMax = CalculateAlkalinityAtPh(PoolSettings.PoolShape.PH, CSng(PoolSettings.Limits.MaxPh), PoolSettings.PoolShape.TotalAlkalinity, ExVolCaDis1, recBlendDepth)
                        phAtMax = CDec(Utilities.CalculatePhCorrected(PoolSettings.CurrentOptions.UseCorrection, CSng(PoolSettings.Limits.MaxPh), PoolSettings.PoolShape.Temperature, PoolSettings.PoolShape.CaHardness, alkalinityAtMax, PoolSettings.PoolShape.Ica, PoolSettings.PoolShape.Tds))
                        If phAtMax < 0 Then
                            stepwisePlan = BuildStepwiseAcidPlan(CDec(sTARGETpH), startTA, recBlendDepth, ExVolCaDis1, 0D, False, True)
                            planIndex = CInt(GetPipeField(stepwisePlan, 1))
                            targetPH = CSng(GetPipeField(stepwisePlan, 2))
                            targetTA = CInt(GetPipeField(stepwisePlan, 3))
                            bolusCount = CInt(GetPipeField(stepwisePlan, 4))
                            If targetPH >= PoolSettings.Limits.MinPh And targetPH <= PoolSettings.Limits.MaxPh And targetTA >= PoolSettings.Limits.MinAlkalinity And bolusCount <= 20 Then
                                iai = 2
                                rowCount = rowCount + 1
                                ReDim Preserve PoolSettings.ProductDetailList(rowCount)
                                AddProductRow("pHm", PoolSettings.CatalogStore.PhMinusProducts(allowDecimalDecrease).BrandName, PoolSettings.PoolShape.PH, targetPH, PoolSettings.PoolShape.TotalAlkalinity, targetTA, bolusCount, 0, False)
                            Else
                                iai = 0
                            End If
                            If iai = 2 Then
                                PoolSettings.BackupGeometry.PH = targetPH
                                PoolSettings.BackupGeometry.TotalAlkalinity = targetTA
                            End If
                        Else
                            For stepNo = 1 To 19
                                stepwisePlan = BuildStepwiseAcidPlan(CDec(sTARGETpH), startTA, recBlendDepth, ExVolCaDis1, phSteps(stepNo), False, False)
                                planIndex = CInt(GetPipeField(stepwisePlan, 1))
                                targetPH = CSng(GetPipeField(stepwisePlan, 2))
                                targetTA = CInt(GetPipeField(stepwisePlan, 3))
                                bolusCount = CInt(GetPipeField(stepwisePlan, 4))
                                mTARGETpH = CDec(GetPipeField(stepwisePlan, 5))
                                ' pH is compared in whole hundredths so that Single rounding does
                                ' not reject a boundary value. Example: 7.199999 * 100 becomes
                                ' 720, which matches a MinPh of 7.2. The residual must also be
                                ' within the current step: 0.034 gives 3, which is at most 5 for a
                                ' step of 0.05.
                                If CInt(targetPH * 100) >= CInt(PoolSettings.Limits.MinPh * 100) And targetPH <= PoolSettings.Limits.MaxPh And targetTA >= PoolSettings.Limits.MinAlkalinity And CInt(mTARGETpH * 100) <= phSteps(stepNo) * 100 And bolusCount <= 20 Then
                                    Exit For
                                End If
                            Next
                            ' After the loop, the step-size test on the residual is replaced by
                            ' the fixed 1.9 bound. The result of the last step tried is therefore
                            ' still used when no earlier step met the stricter test.
                            If CInt(targetPH * 100) >= CInt(PoolSettings.Limits.MinPh * 100) And targetPH <= PoolSettings.Limits.MaxPh And targetTA >= PoolSettings.Limits.MinAlkalinity And bolusCount <= 20 And mTARGETpH <= 1.9 Then
                                iai = 2
                                rowCount = rowCount + 1
                                ReDim Preserve PoolSettings.ProductDetailList(rowCount)
                                AddProductRow("pHm", PoolSettings.CatalogStore.PhMinusProducts(allowDecimalDecrease).BrandName, PoolSettings.PoolShape.PH, targetPH, PoolSettings.PoolShape.TotalAlkalinity, targetTA, bolusCount, 0, False)
                            Else
                                iai = 0
                            End If
                            If iai = 2 Then
                                PoolSettings.BackupGeometry.PH = targetPH
                                PoolSettings.BackupGeometry.TotalAlkalinity = targetTA
                            End If
                        End If
                    End If
                End If
            End If
        End If

        ' The BackupGeometry targets are always re-read from the text boxes here. This replaces
        ' targets that the plans above wrote into BackupGeometry. If any conversion throws, the
        ' fields assigned before it keep their new values and the rest keep their old ones.
        Try
            PoolSettings.BackupGeometry.PH = CSng(App.Forms.ChemicalListForm.txtpH.Text)
            If PoolSettings.PoolConfig.VolumeKind.Temperature_Main = 1 Then
                PoolSettings.BackupGeometry.Temperature = Utilities.FahrenheitToCelsius(CSng(App.Forms.ChemicalListForm.txtTempMain.Text))
            Else
                PoolSettings.BackupGeometry.Temperature = CSng(App.Forms.ChemicalListForm.txtTempMain.Text)
            End If
            PoolSettings.BackupGeometry.CaHardness = CInt(App.Forms.ChemicalListForm.txtCaHardMain.Text)
            PoolSettings.BackupGeometry.TotalAlkalinity = CInt(App.Forms.ChemicalListForm.txtTotAlkMain.Text)
            PoolSettings.BackupGeometry.Tds = CInt(App.Forms.ChemicalListForm.txtTDS.Text)
            ' A blank ICA box gives 0 instead of a conversion error, so the fields before it are
            ' not left half updated for that reason.
            If App.Forms.ChemicalListForm.txtICA.Text.Trim() <> "" Then
                PoolSettings.BackupGeometry.Ica = CInt(App.Forms.ChemicalListForm.txtICA.Text)
            Else
                PoolSettings.BackupGeometry.Ica = 0
            End If
            App.Forms.ChemicalListForm.UpdateTargets()
        Catch ex As Exception
        End Try

        ' Each iai outcome gets its own text. Under iai 3 the later checks overwrite
        ' correctionMode, so the last one that matches wins.
        If App.Forms.ChemicalListForm.radAutomatic.Checked Then
            If iai = 0 Then
                dosageUnit = Utilities.GetLocalizedString("T1373")
                correctionMode = Utilities.GetLocalizedString("T1373")
            ElseIf iai = 2 Then
                correctionMode = Utilities.GetLocalizedString("T1374", "|1", Format(Utilities.CalculatePhCorrected(PoolSettings.CurrentOptions.UseCorrection, PoolSettings.BackupGeometry.PH, PoolSettings.BackupGeometry.Temperature, PoolSettings.BackupGeometry.CaHardness, PoolSettings.BackupGeometry.TotalAlkalinity, PoolSettings.BackupGeometry.Ica, PoolSettings.BackupGeometry.Tds), "0.00"))
                dosageUnit = correctionMode & vbLf & vbLf
            ElseIf iai = 3 Then
                If PoolSettings.BackupGeometry.TotalAlkalinity > PoolSettings.PoolShape.TotalAlkalinity And PoolSettings.BackupGeometry.PH > PoolSettings.Limits.MaxPh Then
                    correctionMode = Utilities.GetLocalizedString("T1375") & PoolSettings.SpaceText & Utilities.GetLocalizedString("T1376", "|1", Format(PoolSettings.BackupGeometry.PH, "0.00")) & PoolSettings.SpaceText & Utilities.GetLocalizedString("T1377") & vbCrLf & Utilities.GetLocalizedString("T1378") & PoolSettings.SpaceText & Utilities.GetLocalizedString("T1379")
                End If
                If PoolSettings.BackupGeometry.CaHardness > PoolSettings.PoolShape.CaHardness Then
                    correctionMode = Utilities.GetLocalizedString("T1380") & PoolSettings.SpaceText & Utilities.GetLocalizedString("T1381") & PoolSettings.SpaceText & Utilities.GetLocalizedString("T1379")
                End If
                If PoolSettings.BackupGeometry.TotalAlkalinity > PoolSettings.PoolShape.TotalAlkalinity And PoolSettings.BackupGeometry.PH > PoolSettings.Limits.MaxPh And PoolSettings.BackupGeometry.CaHardness > PoolSettings.PoolShape.CaHardness Then
                    correctionMode = Utilities.GetLocalizedString("T1382") & PoolSettings.SpaceText & Utilities.GetLocalizedString("T1381") & PoolSettings.SpaceText & Utilities.GetLocalizedString("T1379")
                End If
            End If
            ' Row 0 is never filled, so the check starts at 1. With no rows, or no row that has a
            ' Category, the report is skipped and both texts get T1383.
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
        ElseIf App.Forms.ChemicalListForm.radManual.Checked Then
            BuildReport()
        End If

        ' PoolShape must hold the measured values again for the next run, because the automatic
        ' searches and the pH nudge changed it.
        PoolSettings.PoolShape.CaHardness = CInt(x)
        PoolSettings.PoolShape.PH = CSng(y)
        PoolSettings.PoolShape.TotalAlkalinity = CInt(z)

        Me.Cursor = Cursors.Default
        PoolSettings.IsRunning = False

    End Sub

End Class
