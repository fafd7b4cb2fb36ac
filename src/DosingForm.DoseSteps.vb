' Builds the per-product dosing text and works out how chemical doses are split into steps.
' BuildReport appends one text block per product to dosageUnit. The split and search functions
' each rebuild one class-level Integer array (lineCounts, fontSizes, rowOffsets, columnWidths or
' doseHistory) as a 1-based list of step doses, leaving element 0 unused, and return how many
' steps they wrote. The pH searches raise or lower pH in 0.0001 increments, cap each step at
' volumeFactor × 30 × the product's EquivRatio, and stop after at most 20 steps. They also write
' reached values back into PoolSettings.BackupGeometry and through SetScrollValues. The plan
' builders report results as pipe-separated strings whose fields GetPipeField reads by 1-based
' position.
Partial Public Class DosingForm
    Inherits Form

    ''' <summary>
    ''' Walks products 1 to rowCount and appends each one's block to dosageUnit without clearing it
    ''' first. In VB an empty string compares equal to Nothing, so products with an empty Name are
    ''' skipped as well as unset ones.
    ''' </summary>
    Private Sub BuildReport()

        For index = 1 To rowCount
            If PoolSettings.ProductDetailList(index).Name <> Nothing Then
                dosageUnit = dosageUnit & PoolSettings.ProductDetailList(index).Name & vbCrLf
                dosageUnit = dosageUnit & Utilities.GetLocalizedString("T1360") & PoolSettings.SpaceText & PoolSettings.ProductDetailList(index).Category & vbCrLf
                dosageUnit = dosageUnit & PoolSettings.ProductDetailList(index).Brand & vbCrLf
                ' Usage picks the block layout. A blank Usage gives the T1361 line, "3" takes the
                ' second branch and "8" the third. CInt rounds, so "5.4" counts as 5, and
                ' non-numeric text makes CInt throw.
                If Trim(PoolSettings.ProductDetailList(index).Usage) = "" Then
                    dosageUnit = dosageUnit & Utilities.GetLocalizedString("T1361") & PoolSettings.SpaceText & PoolSettings.ProductDetailList(index).Description2 & vbCrLf
                ElseIf CInt(PoolSettings.ProductDetailList(index).Usage) <= 5 Then
                    dosageUnit = dosageUnit & Utilities.GetLocalizedString("T1362") & PoolSettings.SpaceText & PoolSettings.ProductDetailList(index).Description2 & vbCrLf
                    dosageUnit = dosageUnit & PoolSettings.ProductDetailList(index).Warning & vbCrLf
                    ' This line has no line break of its own. The If below ends it, either after
                    ' the Disposal text or with a bare vbCrLf.
                    dosageUnit = dosageUnit & Utilities.GetLocalizedString("T1361") & PoolSettings.SpaceText & PoolSettings.ProductDetailList(index).Usage & " x " & PoolSettings.ProductDetailList(index).Storage
                    If Trim(PoolSettings.ProductDetailList(index).Disposal) <> "" Then
                        dosageUnit = dosageUnit & PoolSettings.SpaceText & Utilities.GetLocalizedString("T1363") & PoolSettings.SpaceText & PoolSettings.ProductDetailList(index).Disposal & vbCrLf
                    Else : dosageUnit = dosageUnit & vbCrLf
                    End If
                ElseIf CInt(PoolSettings.ProductDetailList(index).Usage) > 5 Then
                    dosageUnit = dosageUnit & Utilities.GetLocalizedString("T1364") & PoolSettings.SpaceText & PoolSettings.ProductDetailList(index).Description2 & vbCrLf
                    dosageUnit = dosageUnit & PoolSettings.ProductDetailList(index).Warning & vbCrLf
                    dosageUnit = dosageUnit & PoolSettings.ProductDetailList(index).Statement & vbCrLf
                End If
                ' Handling and hazard text is added only for rows whose pageFlags entry is False.
                If pageFlags(index) = False Then
                    dosageUnit = dosageUnit & PoolSettings.ProductDetailList(index).Handling & vbCrLf
                    ' When another product follows, the code checks whether the next product's
                    ' Category matches the BrandName of any calcium increaser in catalog entries 1
                    ' to CalciumIncreaserCount.
                    If rowCount > index Then
                        Dim found As Boolean = False
                        For brand = 1 To PoolSettings.CurrentCounters.CalciumIncreaserCount
                            If PoolSettings.ProductDetailList(index + 1).Category = PoolSettings.CatalogStore.CalciumIncreasers(brand).BrandName Then
                                found = True
                                Exit For
                            End If
                        Next brand
                        If found = False Then
                            dosageUnit = dosageUnit & PoolSettings.ProductDetailList(index).Hazard & vbCrLf
                            ' The symbol line is added only when PoolShape and BackupGeometry
                            ' differ in Length or Shape. Or evaluates both comparisons.
                            If PoolSettings.PoolShape.Length <> PoolSettings.BackupGeometry.Length Or PoolSettings.PoolShape.Shape <> PoolSettings.BackupGeometry.Shape Then dosageUnit = dosageUnit & Utilities.GetLocalizedString("T1365") & PoolSettings.SpaceText & PoolSettings.ProductDetailList(index).Symbol & vbCrLf
                        Else
                            ' This writes back into the stored product, not just the text. Each
                            ' run of BuildReport appends the T1366 note to that product's Hazard
                            ' again.
                            PoolSettings.ProductDetailList(index).Hazard = PoolSettings.ProductDetailList(index).Hazard & vbCrLf & Utilities.GetLocalizedString("T1366", "|1", PoolSettings.ProductDetailList(index).Category)
                            dosageUnit = dosageUnit & PoolSettings.ProductDetailList(index).Hazard & vbCrLf
                        End If
                        found = False
                    ElseIf rowCount = index Then
                        dosageUnit = dosageUnit & PoolSettings.ProductDetailList(index).Hazard & vbCrLf
                    End If
                End If
                ' A blank line separates product blocks.
                dosageUnit = dosageUnit & vbCrLf
            End If
        Next
    End Sub

    ''' <summary>
    ''' Stores the target in BackupGeometry.Depth and computes the calcium increaser dose for the
    ''' rise from PoolShape.Depth. It then splits that dose into equal capped portions in
    ''' lineCounts(1..count) and returns count. startValue is not read.
    ''' </summary>
    Private Function SplitByEquivalence(ByVal startValue As Integer, ByVal targetValue As Integer, ByVal volume As Decimal) As Integer
        Dim remaining As Integer, count As Integer, portion As Integer
        lineCounts = New Integer(0) {}
        count = 0
        ' This must come before the dose formula, which reads BackupGeometry.Depth back.
        PoolSettings.BackupGeometry.Depth = targetValue
        ' The total dose is volume × rise × CalciumIncreaserFactor × EquivRatio. For example, volume 10,
        ' rise 50, factor 1.5 and ratio 2 give 1500. Single results are rounded to Integer on
        ' assignment.
        remaining = Convert.ToSingle(volume * (PoolSettings.BackupGeometry.Depth - PoolSettings.PoolShape.Depth)) * (PoolSettings.FlowCurveSettings.CalciumIncreaserFactor * PoolSettings.CatalogStore.CalciumIncreasers(allowIntegerIncrease).EquivRatio)
        ' The threshold reduces to 30 × CalciumIncreaserFactor per unit of volume, and the portion to
        ' volume × 30 × CalciumIncreaserFactor. With the numbers above, 1500 / 10 = 150 > 45, so the dose
        ' splits into 450, 450, 450 and 150, and the function returns 4.
        If Convert.ToSingle(remaining / volume) <= 30 * PoolSettings.CatalogStore.CalciumIncreasers(allowIntegerIncrease).EquivRatio / (PoolSettings.CatalogStore.CalciumIncreasers(allowIntegerIncrease).EquivRatio / PoolSettings.FlowCurveSettings.CalciumIncreaserFactor) Then
            ' A dose under the threshold becomes a single entry. With positive factors, a target
            ' at or below the current value also lands here, giving one entry of zero or less.
            count = count + 1
            ReDim Preserve lineCounts(count)
            lineCounts(count) = remaining
        Else
            ' The Single result is rounded to Integer when assigned, and every full entry holds
            ' exactly this value.
            portion = Convert.ToSingle(volume) * (30 * PoolSettings.CatalogStore.CalciumIncreasers(allowIntegerIncrease).EquivRatio) / (PoolSettings.CatalogStore.CalciumIncreasers(allowIntegerIncrease).EquivRatio / PoolSettings.FlowCurveSettings.CalciumIncreaserFactor)
            Do
                count = count + 1
                ReDim Preserve lineCounts(count)
                ' Do…Loop While runs at least once. The final entry takes whatever is left below
                ' one portion, and setting remaining to zero ends the loop.
                If remaining >= portion Then
                    lineCounts(count) = portion
                    remaining = remaining - portion
                Else
                    lineCounts(count) = remaining
                    remaining = remaining - remaining
                End If
            Loop While remaining > 0
        End If
        Return count
    End Function

    ''' <summary>
    ''' Uses the same split as SplitByEquivalence, but for the alkalinity increaser at agentIndex.
    ''' It stores the target in BackupGeometry.Shape and fills fontSizes. For example, volume 10,
    ''' rise 20 and Dosage 2 give 400. That is 40 per unit of volume, which with EquivRatio 1
    ''' exceeds 30, so the entries are 300 and 100 and the function returns 2.
    ''' </summary>
    Private Function SplitByDosage(ByVal startValue As Integer, ByVal targetValue As Integer, ByVal volume As Decimal) As Integer
        Dim portion As Integer, count As Integer, remaining As Integer
        fontSizes = New Integer(0) {}
        count = 0
        PoolSettings.BackupGeometry.Shape = targetValue
        ' The total scales by the product's Dosage alone, with no FlowCurveSettings factor.
        remaining = Convert.ToSingle(volume * (PoolSettings.BackupGeometry.Shape - PoolSettings.PoolShape.Shape)) * PoolSettings.CatalogStore.AlkalinityIncreasers(agentIndex).Dosage
        ' The threshold per unit of volume is 30 × EquivRatio. An Integer divided by a Decimal is
        ' a Decimal division, so a zero volume throws here.
        If Convert.ToSingle(remaining / volume) <= 30 * PoolSettings.CatalogStore.AlkalinityIncreasers(agentIndex).EquivRatio Then
            count = count + 1
            ReDim Preserve fontSizes(count)
            fontSizes(count) = remaining
        Else
            portion = Convert.ToSingle(volume) * (30 * PoolSettings.CatalogStore.AlkalinityIncreasers(agentIndex).EquivRatio)
            Do
                count = count + 1
                ReDim Preserve fontSizes(count)
                If remaining >= portion Then
                    fontSizes(count) = portion
                    remaining = remaining - portion
                Else
                    fontSizes(count) = remaining
                    remaining = remaining - remaining
                End If
            Loop While remaining > 0
        End If
        Return count
    End Function

    ''' <summary>
    ''' Lowers pH from startPh in 0.0001 increments, recording one dose per step in rowOffsets. A
    ''' step ends when the saturation result drops to zero or below, or when its dose reaches
    ''' volumeFactor × 30 × the reducer's EquivRatio. Each later step starts from the pH and
    ''' alkalinity the previous one reached, for at most 20 steps.
    ''' </summary>
    Private Function SearchLowerSteps(ByVal startPh As Decimal, ByVal alkalinity As Integer, ByVal calcium As Integer, ByVal cyanuric As Integer, ByVal volume As Decimal, ByVal volumeFactor As Decimal) As Integer
        ' stepIndex and result are Object, so the loop counter and the result comparisons are
        ' late-bound.
        Dim stepCount As Integer = 0, dose As Integer, newAlkalinity As Integer = 0, stepIndex As Object, result As Object
        Dim currentPh As Single, segment As Decimal, demand As Decimal, alkalinityDrop As Decimal = 0
        rowOffsets = New Integer(0) {}
        currentPh = Convert.ToSingle(startPh)
        For stepIndex = 1 To 20
            Do
                ' currentPh is not reset between steps, so each step continues from where the last
                ' one stopped.
                currentPh = currentPh - 0.0001
                segment = CalculateSegmentAmount(volume, startPh, currentPh, alkalinity)
                ' The segment amount is divided by TargetChlorine, scaled by the reducer's
                ' EquivRatio and rounded by RoundToUnits into a dose.
                demand = segment / PoolSettings.TargetChlorine
                dose = RoundToUnits(PoolSettings.CatalogStore.PhReducers(allowDecimalDecrease).EquivRatio * demand)
                ' The dose is converted back into an alkalinity drop. This drop is measured from
                ' the alkalinity at the start of the current step, not from the original value.
                alkalinityDrop = dose / PoolSettings.FlowCurveSettings.AlkalinityReducerFactor * (PoolSettings.ChemicalProducts(10).EquivRatio / PoolSettings.CatalogStore.PhReducers(allowDecimalDecrease).EquivRatio) / volumeFactor
                newAlkalinity = alkalinity - alkalinityDrop
                ' The inner loop continues while this result stays above zero and the dose is
                ' still under the step cap.
                result = Utilities.CalculateSaturationIndex(PoolSettings.CurrentOptions.ShowTotals, currentPh, PoolSettings.PoolShape.Width, calcium, newAlkalinity, cyanuric, PoolSettings.PoolShape.Corners)
            Loop While result > 0 And dose < Convert.ToSingle(volumeFactor) * (30 * PoolSettings.CatalogStore.PhReducers(allowDecimalDecrease).EquivRatio)
            ' A step is recorded whether it ended on the result or on the dose cap.
            stepCount = stepIndex
            ReDim Preserve rowOffsets(stepCount)
            rowOffsets(stepCount) = dose
            startPh = currentPh
            alkalinity = newAlkalinity
            ' Reaching zero or below ends the search. The reached pH and alkalinity go into
            ' BackupGeometry.Length and Shape and onto the scroll values.
            If result <= 0 Then
                PoolSettings.BackupGeometry.Length = currentPh
                PoolSettings.BackupGeometry.Shape = newAlkalinity
                SetScrollValues(currentPh, newAlkalinity)
                Exit For
            End If
        Next
        ' A plan that ends below MinAlkalinity returns 0 steps. rowOffsets still holds the
        ' computed doses.
        If newAlkalinity < PoolSettings.Limits.MinAlkalinity Then stepCount = 0
        Return stepCount
    End Function

    ''' <summary>
    ''' Raises pH in 0.0001 increments toward BackupGeometry.Length, which the caller must set
    ''' first. It records one dose per step in columnWidths and returns the step count, with no
    ''' alkalinity floor check. If startPh is already at or above the target, the post-test loop
    ''' still takes one increment and the function returns 1.
    ''' </summary>
    Private Function SearchUpperSteps(ByVal startPh As Decimal, ByVal alkalinity As Integer, ByVal calcium As Integer, ByVal cyanuric As Integer, ByVal volume As Decimal, ByVal volumeFactor As Decimal) As Integer
        Dim stepCount As Integer = 0, dose As Integer = 0, newAlkalinity As Integer, alkalinityRise As Decimal, phRise As Decimal, riseLimit As Decimal
        Dim currentPh As Single, segment As Decimal
        columnWidths = New Integer(0) {}
        For stepIndex = 1 To 20
            currentPh = Convert.ToSingle(startPh)
            Do
                currentPh = currentPh + 0.0001
                segment = CalculateSegmentAmount(volume, startPh, currentPh, alkalinity)
                ' Unlike the lowering search, demand here is divided by TargetAlkalinity.
                Dim demand As Decimal = segment / PoolSettings.TargetAlkalinity
                dose = RoundToUnits(PoolSettings.CatalogStore.PhIncreasers(allowDecimalIncrease).EquivRatio * demand)
                phRise = currentPh - Convert.ToSingle(startPh)
                riseLimit = LimitDose("pHp", phRise, PoolSettings.PoolShape.Length)
                If phRise > riseLimit Then phRise = riseLimit
                ' Alkalinity rises only when the increaser's ChemName differs from both
                ' ChemicalProducts(1).Code and ChemicalProducts(2).Code. Otherwise newAlkalinity
                ' equals the step's starting alkalinity.
                If PoolSettings.CatalogStore.PhIncreasers(allowDecimalIncrease).ChemName <> PoolSettings.ChemicalProducts(1).Code And PoolSettings.CatalogStore.PhIncreasers(allowDecimalIncrease).ChemName <> PoolSettings.ChemicalProducts(2).Code Then
                    alkalinityRise = dose / PoolSettings.FlowCurveSettings.AlkalinityIncreaserFactor / (PoolSettings.CatalogStore.PhIncreasers(allowDecimalIncrease).EquivRatio / PoolSettings.ChemicalProducts(4).EquivRatio) / volumeFactor
                Else : alkalinityRise = 0
                End If
                newAlkalinity = alkalinity + alkalinityRise
            Loop While currentPh < PoolSettings.BackupGeometry.Length And dose < Convert.ToSingle(volumeFactor) * (30 * PoolSettings.CatalogStore.PhIncreasers(allowDecimalIncrease).EquivRatio)
            stepCount = stepIndex
            ReDim Preserve columnWidths(stepCount)
            columnWidths(stepCount) = dose
            startPh = currentPh
            alkalinity = newAlkalinity
            ' Reaching the target ends the search. A step that stopped on the dose cap leads to
            ' another step, up to 20 in all.
            If currentPh >= PoolSettings.BackupGeometry.Length Then Exit For
        Next
        Return stepCount
    End Function

    ''' <summary>
    ''' Returns the 1-based fieldIndex-th field of a pipe-separated string, or "" when there are
    ''' fewer fields or fieldIndex is below 1. For example, field 3 of "6|True|3|7.4" is "3".
    ''' </summary>
    Private Function GetPipeField(ByVal text As String, ByVal fieldIndex As Integer) As String
        Dim separator As Integer, position As Integer = 0, field As Integer = 0, value As String
        Do
            ' InStr is 1-based and returns 0 when no pipe follows, so the last field runs to the
            ' end of the text.
            separator = InStr(position + 1, text, "|")
            If separator <= 0 Then
                value = Mid(text, position + 1, text.Length - position)
                field = field + 1
            Else
                field = field + 1
                value = Mid(text, position + 1, separator - (position + 1))
            End If
            ' Once separator is 0 the loop ends after this field is checked, so an empty text
            ' yields one empty field.
            position = separator
            If field = fieldIndex Then Return value
        Loop While separator > 0
        Return ""
    End Function

    ''' <summary>
    ''' Runs only when PoolShape.Depth is below MinHardness and CanApplyIntegerAgent agrees. It
    ''' finds the first hardness from MinHardness upward whose saturation result is non-negative,
    ''' then splits the calcium dose into doseHistory. It returns "3|True|count", or "3|False|0"
    ''' when it does not run. startValue only seeds result.
    ''' </summary>
    Private Function BuildStepPlan(ByVal startValue As Decimal, ByVal volume As Decimal) As String
        Dim cancelled As Boolean, result As Decimal = startValue, hardness As Integer
        Dim count As Integer, total As Integer, portion As Integer, remaining As Integer
        hardness = 0
        doseHistory = New Integer(0) {}
        cancelled = True
        If PoolSettings.PoolShape.Depth < PoolSettings.Limits.MinHardness Then
            If CanApplyIntegerAgent(PoolSettings.PoolShape.Depth, PoolSettings.BackupGeometry.Depth, rowCount) = False Then
                ' When refused, the cursor is restored and cancelled stays True, so the search
                ' loop below exits at once and the function reports False.
                Me.Cursor = Cursors.Default
            Else
                cancelled = False
            End If
            ' Starting one below MinHardness makes the first test use MinHardness itself.
            hardness = PoolSettings.Limits.MinHardness - 1
            Do
                If cancelled Then Exit Do
                hardness = hardness + 1
                ' The loop ends at the first hardness giving a result of zero or above, or at
                ' MaxHardness. The last hardness tested is used either way.
                result = Utilities.CalculateSaturationIndex(PoolSettings.CurrentOptions.ShowTotals, PoolSettings.PoolShape.Length, PoolSettings.PoolShape.Width, hardness, PoolSettings.PoolShape.Shape, PoolSettings.PoolShape.Capacity, PoolSettings.PoolShape.Corners)
            Loop While result < 0 And hardness < PoolSettings.Limits.MaxHardness
        End If
        If cancelled = False Then
            doseHistory = New Integer(0) {}
            count = 0
            PoolSettings.BackupGeometry.Depth = hardness
            ' Same split as SplitByEquivalence, in portions of volume × 30 × CalciumIncreaserFactor.
            total = Convert.ToSingle(volume * (PoolSettings.BackupGeometry.Depth - PoolSettings.PoolShape.Depth)) * (PoolSettings.FlowCurveSettings.CalciumIncreaserFactor * PoolSettings.CatalogStore.CalciumIncreasers(allowIntegerIncrease).EquivRatio)
            If Convert.ToSingle(total / volume) <= 30 * PoolSettings.CatalogStore.CalciumIncreasers(allowIntegerIncrease).EquivRatio / (PoolSettings.CatalogStore.CalciumIncreasers(allowIntegerIncrease).EquivRatio / PoolSettings.FlowCurveSettings.CalciumIncreaserFactor) Then
                count = count + 1
                ReDim Preserve doseHistory(count)
                doseHistory(count) = total
            Else
                portion = Convert.ToSingle(volume) * (30 * PoolSettings.CatalogStore.CalciumIncreasers(allowIntegerIncrease).EquivRatio) / (PoolSettings.CatalogStore.CalciumIncreasers(allowIntegerIncrease).EquivRatio / PoolSettings.FlowCurveSettings.CalciumIncreaserFactor)
                remaining = total
                Do
                    count = count + 1
                    ReDim Preserve doseHistory(count)
                    If remaining >= portion Then
                        doseHistory(count) = portion
                        remaining = remaining - portion
                    Else
                        doseHistory(count) = remaining
                        remaining = remaining - remaining
                    End If
                Loop While remaining > 0
            End If
            App.Forms.PoolChemistryForm.hscCaHard.Value = hardness
            ' The first field is the field count, the second is success and the third is the
            ' number of doseHistory entries.
            Return "3|True|" & count.ToString
        Else
            Return "3|False|0"
        End If
    End Function

    ''' <summary>
    ''' Raises pH from PoolShape.Length, treating PoolShape.Shape as the starting alkalinity, and
    ''' records one dose per attempt in doseHistory. It accepts the first attempt whose saturation
    ''' result is at least 0, whose pH lies within MinPh..MaxPh and whose alkalinity is at least
    ''' MinAlkalinity. It returns "6|ok|count|pH|alkalinity|attempt".
    ''' </summary>
    Private Function BuildFullPlan(ByVal startValue As Decimal, ByVal volumeFactor As Decimal, ByVal volume As Decimal) As String
        Dim segment As Decimal, count As Integer = 0, demand As Decimal, dose As Integer, attempt As Integer
        Dim alkalinityRise As Decimal, currentPh As Single, phResult As Decimal, newAlkalinity As Integer
        Dim basePh As Single = PoolSettings.PoolShape.Length
        phResult = startValue
        Dim baseAlkalinity As Integer = PoolSettings.PoolShape.Shape
        newAlkalinity = PoolSettings.PoolShape.Shape
        doseHistory = New Integer(0) {}
        currentPh = basePh
        ' attempt is the step number, and count always equals it after each step.
        attempt = 1
        Do
            Do
                currentPh = currentPh + 0.0001
                segment = CalculateSegmentAmount(volume, basePh, currentPh, baseAlkalinity)
                demand = segment / PoolSettings.TargetAlkalinity
                dose = RoundToUnits(PoolSettings.CatalogStore.PhIncreasers(allowDecimalIncrease).EquivRatio * demand)
                ' For the two excluded products, newAlkalinity keeps its previous value.
                If PoolSettings.CatalogStore.PhIncreasers(allowDecimalIncrease).ChemName <> PoolSettings.ChemicalProducts(1).Code And PoolSettings.CatalogStore.PhIncreasers(allowDecimalIncrease).ChemName <> PoolSettings.ChemicalProducts(2).Code Then
                    alkalinityRise = dose / PoolSettings.FlowCurveSettings.AlkalinityIncreaserFactor / (PoolSettings.CatalogStore.PhIncreasers(allowDecimalIncrease).EquivRatio / PoolSettings.ChemicalProducts(4).EquivRatio) / volumeFactor
                    newAlkalinity = baseAlkalinity + alkalinityRise
                End If
                ' PoolShape.Depth fills the calcium position and PoolShape.Capacity the position
                ' SearchLowerSteps gives cyanuric.
                phResult = Utilities.CalculateSaturationIndex(PoolSettings.CurrentOptions.ShowTotals, currentPh, PoolSettings.PoolShape.Width, PoolSettings.PoolShape.Depth, newAlkalinity, PoolSettings.PoolShape.Capacity, PoolSettings.PoolShape.Corners)
            Loop While phResult < 0 And dose < Convert.ToSingle(volumeFactor) * (30 * PoolSettings.CatalogStore.PhIncreasers(allowDecimalIncrease).EquivRatio)
            ' The inner loop stopped because the result reached zero or above or the dose hit its
            ' cap.
            count = attempt
            ReDim Preserve doseHistory(count)
            doseHistory(count) = dose
            basePh = currentPh
            baseAlkalinity = newAlkalinity
            ' Once the result is zero or above but pH or alkalinity is out of range, the post-test
            ' inner loop runs once per attempt, so each remaining attempt advances pH by a single
            ' 0.0001 increment.
            If phResult >= 0 And currentPh <= PoolSettings.Limits.MaxPh And currentPh >= PoolSettings.Limits.MinPh And newAlkalinity >= PoolSettings.Limits.MinAlkalinity Then
                SetScrollValues(currentPh, newAlkalinity)
                Return "6|True|" & count.ToString & "|" & currentPh.ToString & "|" & newAlkalinity.ToString & "|" & attempt.ToString
            End If
            attempt = attempt + 1
            ' After 20 failed attempts, count is 20 and attempt is 21, and both appear in the
            ' failure string.
            If attempt > 20 Then
                Exit Do
            End If
        Loop
        Return "6|False|" & count.ToString & "|" & currentPh.ToString & "|" & newAlkalinity.ToString & "|" & attempt.ToString
    End Function

    ''' <summary>
    ''' Raises pH from PoolShape.Length in up to 20 attempts, recording each dose in doseHistory,
    ''' and returns seven pipe fields with the last saturation result at the end. With reachMinimum
    ''' it steps until pH reaches MinPh and accepts a non-negative result within MinPh..MaxPh.
    ''' Otherwise it steps until the result reaches targetValue or pH reaches MaxPh, and accepts a
    ''' result of at least targetValue within that range.
    ''' </summary>
    Private Function BuildDirectedPlan(ByVal startValue As Decimal, ByVal volumeFactor As Decimal, ByVal volume As Decimal, ByVal reachMinimum As Boolean, ByVal targetValue As Decimal) As String
        Dim segment As Decimal, count As Integer, dose As Integer, attempt As Integer
        Dim originalPh As Single, originalAlkalinity As Integer, currentPh As Single, phResult As Decimal, newAlkalinity As Integer
        Dim basePh As Single = PoolSettings.PoolShape.Length
        phResult = startValue
        count = 0
        Dim baseAlkalinity As Integer = PoolSettings.PoolShape.Shape
        newAlkalinity = PoolSettings.PoolShape.Shape
        doseHistory = New Integer(0) {}
        originalAlkalinity = PoolSettings.PoolShape.Shape
        originalPh = PoolSettings.PoolShape.Length
        ' If pH already starts at or above MinPh, each inner loop runs once and adds a single
        ' 0.0001 increment.
        If reachMinimum Then
            currentPh = basePh
            attempt = 1
            Do
                Do
                    currentPh = currentPh + 0.0001
                    segment = CalculateSegmentAmount(volume, basePh, currentPh, baseAlkalinity)
                    Dim demand As Decimal = segment / PoolSettings.TargetAlkalinity
                    dose = RoundToUnits(PoolSettings.CatalogStore.PhIncreasers(allowDecimalIncrease).EquivRatio * demand)
                    If PoolSettings.CatalogStore.PhIncreasers(allowDecimalIncrease).ChemName <> PoolSettings.ChemicalProducts(1).Code And PoolSettings.CatalogStore.PhIncreasers(allowDecimalIncrease).ChemName <> PoolSettings.ChemicalProducts(2).Code Then
                        Dim alkalinityRise As Decimal = dose / PoolSettings.FlowCurveSettings.AlkalinityIncreaserFactor / (PoolSettings.CatalogStore.PhIncreasers(allowDecimalIncrease).EquivRatio / PoolSettings.ChemicalProducts(4).EquivRatio) / volumeFactor
                        newAlkalinity = baseAlkalinity + alkalinityRise
                    End If
                    ' The inner loop here is bounded by MinPh and the dose cap, not by the result.
                    phResult = Utilities.CalculateSaturationIndex(PoolSettings.CurrentOptions.ShowTotals, currentPh, PoolSettings.PoolShape.Width, PoolSettings.PoolShape.Depth, newAlkalinity, PoolSettings.PoolShape.Capacity, PoolSettings.PoolShape.Corners)
                Loop While currentPh < PoolSettings.Limits.MinPh And dose < Convert.ToSingle(volumeFactor) * (30 * PoolSettings.CatalogStore.PhIncreasers(allowDecimalIncrease).EquivRatio)
                count = attempt
                ReDim Preserve doseHistory(count)
                doseHistory(count) = dose
                basePh = currentPh
                baseAlkalinity = newAlkalinity
                ' Unlike BuildFullPlan, acceptance here does not check MinAlkalinity.
                If phResult >= 0 And currentPh <= PoolSettings.Limits.MaxPh And currentPh >= PoolSettings.Limits.MinPh Then
                    SetScrollValues(currentPh, newAlkalinity)
                    Return "6|True|" & count.ToString & "|" & currentPh.ToString & "|" & newAlkalinity.ToString & "|" & attempt.ToString & "|" & phResult.ToString
                End If
                attempt = attempt + 1
                If attempt > 20 Then
                    Exit Do
                End If
            Loop
        Else
            If reachMinimum = False Then
                ' Starts from the unmodified PoolShape values read at entry.
                currentPh = originalPh
                basePh = originalPh
                baseAlkalinity = originalAlkalinity
                attempt = 1
                Do
                    Do
                        currentPh = currentPh + 0.0001
                        segment = CalculateSegmentAmount(volume, basePh, currentPh, baseAlkalinity)
                        Dim demand As Decimal = segment / PoolSettings.TargetAlkalinity
                        dose = RoundToUnits(PoolSettings.CatalogStore.PhIncreasers(allowDecimalIncrease).EquivRatio * demand)
                        If PoolSettings.CatalogStore.PhIncreasers(allowDecimalIncrease).ChemName <> PoolSettings.ChemicalProducts(1).Code And PoolSettings.CatalogStore.PhIncreasers(allowDecimalIncrease).ChemName <> PoolSettings.ChemicalProducts(2).Code Then
                            Dim alkalinityRise As Decimal = dose / PoolSettings.FlowCurveSettings.AlkalinityIncreaserFactor / (PoolSettings.CatalogStore.PhIncreasers(allowDecimalIncrease).EquivRatio / PoolSettings.ChemicalProducts(4).EquivRatio) / volumeFactor
                            newAlkalinity = baseAlkalinity + alkalinityRise
                        End If
                        ' The inner loop stops at targetValue, at MaxPh or at the dose cap,
                        ' whichever comes first.
                        phResult = Utilities.CalculateSaturationIndex(PoolSettings.CurrentOptions.ShowTotals, currentPh, PoolSettings.PoolShape.Width, PoolSettings.PoolShape.Depth, newAlkalinity, PoolSettings.PoolShape.Capacity, PoolSettings.PoolShape.Corners)
                    Loop While phResult < targetValue And currentPh < PoolSettings.Limits.MaxPh And dose < Convert.ToSingle(volumeFactor) * (30 * PoolSettings.CatalogStore.PhIncreasers(allowDecimalIncrease).EquivRatio)
                    count = attempt
                    ReDim Preserve doseHistory(count)
                    doseHistory(count) = dose
                    basePh = currentPh
                    baseAlkalinity = newAlkalinity
                    ' A pH that reached MaxPh without meeting targetValue is not accepted, so the
                    ' remaining attempts each add one increment until attempt passes 20.
                    If phResult >= targetValue And currentPh <= PoolSettings.Limits.MaxPh And currentPh >= PoolSettings.Limits.MinPh Then
                        SetScrollValues(currentPh, newAlkalinity)
                        Return "6|True|" & count.ToString & "|" & currentPh.ToString & "|" & newAlkalinity.ToString & "|" & attempt.ToString & "|" & phResult.ToString
                    End If
                    attempt = attempt + 1
                    If attempt > 20 Then
                        Exit Do
                    End If
                Loop
            End If
        End If
        ' On failure the string carries count 20, attempt 21 and the last pH, alkalinity and
        ' result reached.
        Return "6|False|" & count.ToString & "|" & currentPh.ToString & "|" & newAlkalinity.ToString & "|" & attempt.ToString & "|" & phResult.ToString
    End Function

End Class
