' Chooses chemical brands for the dosing form and turns dose amounts into displayed quantities.
' The brand finders pick a catalog entry for each chemical, return its index (entries run from 1,
' and 0 means none), and write a lone available brand's name into the shared PoolSettings.LabelSet
' so the lookup matches it. The CanApply functions gate increases and decreases on form fields,
' two of which LimitDose also uses as catalog indices when it caps an amount against
' ChemicalProducts. FindTargetLevel and FindTargetLevelBetween step toward the level a dose
' reaches, and the Format functions render amounts as metric or imperial text according to a unit
' mode.
Partial Public Class DosingForm
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

    ''' <summary>
    ''' Scales by CurrentAlkalinity.Target and rounds half up through Floor(x + 0.5): a value of
    ''' 2.35 with Target 10 gives Floor(24) = 24, while -2.35 gives Floor(-23) = -23, so halves
    ''' always move toward positive infinity.
    ''' </summary>
    Private Function RoundToUnits(value As Decimal) As Integer
        Return CInt(Math.Floor(CDbl(value) * PoolSettings.CurrentAlkalinity.Target + 0.5))
    End Function

    ''' <summary>
    ''' Turns an amount into a volume by dividing it by the chosen brand's Density: 500 with Density
    ''' 1.25 passes "400" to the formatter. The kind picks the catalog, with pHp and pHm using the
    ''' pH increasers and reducers and TAp and TAm the alkalinity ones, so brandIndex must be valid
    ''' in that catalog. A unitMode of 3 or below gives metric text and 4 gives imperial text.
    ''' </summary>
    Private Function FormatDoseVolume(kind As String, unitMode As Integer, brandIndex As Integer, amount As Integer) As String
        Dim result As String
        Select Case kind
            Case "pHp"
                If unitMode <= 3 Then
                    Return Utilities.FormatMillilitresAndLitres(CStr(amount / PoolSettings.CatalogStore.PhIncreasers(brandIndex).Density))
                End If
                If unitMode = 4 Then
                    Return Utilities.FormatImperialVolume(CStr(amount / PoolSettings.CatalogStore.PhIncreasers(brandIndex).Density))
                End If
            Case "pHm"
                If unitMode <= 3 Then
                    Return Utilities.FormatMillilitresAndLitres(CStr(amount / PoolSettings.CatalogStore.PhReducers(brandIndex).Density))
                End If
                If unitMode = 4 Then
                    Return Utilities.FormatImperialVolume(CStr(amount / PoolSettings.CatalogStore.PhReducers(brandIndex).Density))
                End If
            Case "TAp"
                If unitMode <= 3 Then
                    Return Utilities.FormatMillilitresAndLitres(CStr(amount / PoolSettings.CatalogStore.AlkalinityIncreasers(brandIndex).Density))
                End If
                If unitMode = 4 Then
                    Return Utilities.FormatImperialVolume(CStr(amount / PoolSettings.CatalogStore.AlkalinityIncreasers(brandIndex).Density))
                End If
            Case "TAm"
                If unitMode <= 3 Then
                    Return Utilities.FormatMillilitresAndLitres(CStr(amount / PoolSettings.CatalogStore.AlkalinityReducers(brandIndex).Density))
                End If
                If unitMode = 4 Then
                    Return Utilities.FormatImperialVolume(CStr(amount / PoolSettings.CatalogStore.AlkalinityReducers(brandIndex).Density))
                End If
        End Select
        ' Any other kind, or a unitMode above 4, reaches this line with result never assigned, so
        ' the function returns Nothing.
        Return result
    End Function

    ''' <summary>
    ''' Only increases are blocked: the result is False when target exceeds current and
    ''' allowIntegerIncrease is 0, and equal values or decreases always pass.
    ''' </summary>
    Private Function CanApplyIntegerAgent(current As Integer, target As Integer, index As Integer) As Boolean
        If target - current > 0 AndAlso allowIntegerIncrease = 0 Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Same rule as CanApplyIntegerAgent, but gated by allowAlternateIncrease.
    ''' </summary>
    Private Function CanApplyAlternateAgent(current As Integer, target As Integer, index As Integer) As Boolean
        If target - current > 0 AndAlso allowAlternateIncrease = 0 Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' An increase needs a nonzero agentIndex. LimitDose reads that field as the
    ''' AlkalinityIncreasers index, so a zero index rules out an increase. A decrease needs a
    ''' nonzero allowChemDecrease, and equal values always pass.
    ''' </summary>
    Private Function CanApplyAlkalinityChange(current As Integer, target As Integer, index As Integer) As Boolean
        If target - current > 0 Then
            If agentIndex = 0 Then
                Return False
            End If
        ElseIf target - current < 0 AndAlso allowChemDecrease = 0 Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Decimal counterpart for pH: allowDecimalIncrease gates a rise and allowDecimalDecrease gates
    ''' a fall. LimitDose also reads allowDecimalIncrease as the PhIncreasers index.
    ''' </summary>
    Private Function CanApplyPhChange(current As Decimal, target As Decimal, index As Integer) As Boolean
        If target - current > 0D Then
            If allowDecimalIncrease = 0 Then
                Return False
            End If
        ElseIf target - current < 0D AndAlso allowDecimalDecrease = 0 Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Walks the level from start in steps of 0.0001 until the dose it implies lands within 1% of
    ''' dose. The direction is up when BackupGeometry.Shape is above PoolShape.Shape and down when
    ''' it is below. Equal levels return 0 without searching.
    ''' </summary>
    Private Function FindTargetLevel(dose As Decimal, start As Decimal, factor As Decimal) As Decimal
        Dim volume As Decimal, result As Decimal
        Dim steps As Long
        Dim delta As Decimal, achieved As Decimal
        Dim level As Decimal = start
        Dim average As Decimal
        ' Each trial level moves 0.0001 from start. achieved is (level - start) * factor * volume
        ' divided by TargetAlkalinity on this upward branch.
        If PoolSettings.BackupGeometry.Shape > PoolSettings.PoolShape.Shape Then
            Do
                steps += 1
                ' The step is added in Double and converted back to Decimal, so level carries the
                ' Double sum's rounding.
                level = CDec(CDbl(level) + 0.0001)
                delta = level - start
                delta = delta * factor
                average = (start + level) / 2D
                ' Volume is a cubic in the midpoint of start and the trial level, so each step
                ' re-evaluates it over the span covered. This volume is then scaled by
                ' (PoolShape.Shape + FlowRate) / TargetPh.
                volume = CDec((PoolSettings.PoolVolumeLitres + PoolSettings.PoolLengthMetres * CDbl(average) + PoolSettings.PoolWidthMetres * CDbl(average) * CDbl(average) + PoolSettings.PoolDepthMetres * CDbl(average) * CDbl(average) * CDbl(average)) * (PoolSettings.PoolShape.Shape + PoolSettings.FlowRate) / PoolSettings.TargetPh)
                delta = delta * volume
                achieved = CDec(CDbl(delta) / PoolSettings.TargetAlkalinity)
                ' At 300000 steps, which is a span of 30 in level, the search stops and returns
                ' 1000 instead of a level.
                If steps = 300000 Then
                    Return 1000D
                End If
            Loop Until CDbl(achieved) < 1.01 * CDbl(dose) And CDbl(achieved) > CDbl(dose) / 1.01
            Return level
        End If
        If PoolSettings.BackupGeometry.Shape < PoolSettings.PoolShape.Shape Then
            Do
                steps += 1
                ' The downward walk makes level - start negative. Unlike the upward branch,
                ' achieved here is divided by TargetChlorine.
                level = CDec(CDbl(level) - 0.0001)
                delta = level - start
                delta = delta * factor
                average = (start + level) / 2D
                volume = CDec((PoolSettings.PoolVolumeLitres + PoolSettings.PoolLengthMetres * CDbl(average) + PoolSettings.PoolWidthMetres * CDbl(average) * CDbl(average) + PoolSettings.PoolDepthMetres * CDbl(average) * CDbl(average) * CDbl(average)) * (PoolSettings.PoolShape.Shape + PoolSettings.FlowRate) / PoolSettings.TargetPh)
                delta = delta * volume
                achieved = CDec(CDbl(delta) / PoolSettings.TargetChlorine)
                If steps = 300000 Then
                    Return 1000D
                End If
            Loop Until CDbl(achieved) < 1.01 * CDbl(dose) And CDbl(achieved) > CDbl(dose) / 1.01
            Return level
        End If
        Return result
    End Function

    ''' <summary>
    ''' Works like FindTargetLevel, but targetLevel against baseLevel picks the direction, and
    ''' baseLevel replaces PoolShape.Shape in the volume scale. Equal levels return 0.
    ''' </summary>
    Private Function FindTargetLevelBetween(dose As Decimal, start As Decimal, factor As Decimal, baseLevel As Integer, targetLevel As Integer) As Decimal
        Dim volume As Decimal, result As Decimal
        Dim steps As Long
        Dim delta As Decimal, achieved As Decimal
        Dim level As Decimal = start
        Dim average As Decimal
        ' Same search as FindTargetLevel. The integer baseLevel is added to FlowRate in the volume
        ' scale, so callers control both the direction and the scale.
        If targetLevel > baseLevel Then
            Do
                steps += 1
                level = CDec(CDbl(level) + 0.0001)
                delta = level - start
                delta = delta * factor
                average = (start + level) / 2D
                volume = CDec((PoolSettings.PoolVolumeLitres + PoolSettings.PoolLengthMetres * CDbl(average) + PoolSettings.PoolWidthMetres * CDbl(average) * CDbl(average) + PoolSettings.PoolDepthMetres * CDbl(average) * CDbl(average) * CDbl(average)) * (baseLevel + PoolSettings.FlowRate) / PoolSettings.TargetPh)
                delta = delta * volume
                achieved = CDec(CDbl(delta) / PoolSettings.TargetAlkalinity)
                ' Same 300000-step limit and 1000 return as FindTargetLevel.
                If steps = 300000 Then
                    Return 1000D
                End If
            Loop Until CDbl(achieved) < 1.01 * CDbl(dose) And CDbl(achieved) > CDbl(dose) / 1.01
            Return level
        End If
        If targetLevel < baseLevel Then
            Do
                steps += 1
                level = CDec(CDbl(level) - 0.0001)
                delta = level - start
                delta = delta * factor
                average = (start + level) / 2D
                volume = CDec((PoolSettings.PoolVolumeLitres + PoolSettings.PoolLengthMetres * CDbl(average) + PoolSettings.PoolWidthMetres * CDbl(average) * CDbl(average) + PoolSettings.PoolDepthMetres * CDbl(average) * CDbl(average) * CDbl(average)) * (baseLevel + PoolSettings.FlowRate) / PoolSettings.TargetPh)
                delta = delta * volume
                ' As in FindTargetLevel, the downward branch divides by TargetChlorine, not
                ' TargetAlkalinity.
                achieved = CDec(CDbl(delta) / PoolSettings.TargetChlorine)
                If steps = 300000 Then
                    Return 1000D
                End If
            Loop Until CDbl(achieved) < 1.01 * CDbl(dose) And CDbl(achieved) > CDbl(dose) / 1.01
            Return level
        End If
        Return result
    End Function

    ''' <summary>
    ''' Picks a calcium increaser brand by name held in LabelSet.Label5. For example, if only entry
    ''' 2 of three is available, Label5 becomes entry 2's name and 2 is returned.
    ''' </summary>
    Private Function FindIntegerAgentBrand(current As Integer, target As Integer) As Integer
        Dim index As Integer, lastIndex As Integer, available As Integer
        Dim found As Boolean = False
        For index = 1 To CInt(PoolSettings.CurrentCounters.CalciumIncreaserCount)
            If PoolSettings.CatalogStore.CalciumIncreasers(index).IsAvailable AndAlso PoolSettings.CatalogStore.CalciumIncreasers(index).IsAvailable Then
                available += 1
                lastIndex = index
            End If
        Next
        ' Only a single available brand overwrites Label5. With none or several, Label5 keeps
        ' whatever name it already held, and the second pass matches against that.
        If available = 1 Then
            PoolSettings.LabelSet.Label5 = PoolSettings.CatalogStore.CalciumIncreasers(lastIndex).BrandName
        End If
        ' Returns the first available entry whose BrandName equals the label. Exit For leaves
        ' index on the match. Without a match the loop ends past the count, which is why a
        ' separate flag decides the result.
        For index = 1 To CInt(PoolSettings.CurrentCounters.CalciumIncreaserCount)
            If PoolSettings.CatalogStore.CalciumIncreasers(index).IsAvailable AndAlso PoolSettings.CatalogStore.CalciumIncreasers(index).BrandName = PoolSettings.LabelSet.Label5 Then
                found = True
                Exit For
            End If
        Next
        ' Zero signals that no brand was chosen. Callers that store this value must treat 0 as
        ' having no brand.
        If Not found Then
            Return 0
        End If
        Return index
    End Function

    ''' <summary>
    ''' Same selection as FindIntegerAgentBrand, over the cyanuric increasers and LabelSet.Label6.
    ''' </summary>
    Private Function FindAlternateAgentBrand(current As Integer, target As Integer) As Integer
        Dim index As Integer, lastIndex As Integer, available As Integer
        Dim found As Boolean = False
        For index = 1 To CInt(PoolSettings.CurrentCounters.CyanuricIncreaserCount)
            If PoolSettings.CatalogStore.CyanuricIncreasers(index).IsAvailable AndAlso PoolSettings.CatalogStore.CyanuricIncreasers(index).IsAvailable Then
                available += 1
                lastIndex = index
            End If
        Next
        If available = 1 Then
            PoolSettings.LabelSet.Label6 = PoolSettings.CatalogStore.CyanuricIncreasers(lastIndex).BrandName
        End If
        For index = 1 To CInt(PoolSettings.CurrentCounters.CyanuricIncreaserCount)
            If PoolSettings.CatalogStore.CyanuricIncreasers(index).IsAvailable AndAlso PoolSettings.CatalogStore.CyanuricIncreasers(index).BrandName = PoolSettings.LabelSet.Label6 Then
                found = True
                Exit For
            End If
        Next
        If Not found Then
            Return 0
        End If
        Return index
    End Function

    ''' <summary>
    ''' The sign of target - current picks the catalog: increasers matched through Label3, reducers
    ''' through Label4. Each follows the same single-brand rule as FindIntegerAgentBrand.
    ''' </summary>
    Private Function FindAlkalinityBrand(current As Integer, target As Integer) As Integer
        Dim index As Integer, lastIndex As Integer, available As Integer
        Dim found As Boolean = False
        Dim result As Integer
        If target - current > 0 Then
            For index = 1 To CInt(PoolSettings.CurrentCounters.AlkalinityIncreaserCount)
                If PoolSettings.CatalogStore.AlkalinityIncreasers(index).IsAvailable AndAlso PoolSettings.CatalogStore.AlkalinityIncreasers(index).IsAvailable Then
                    available += 1
                    lastIndex = index
                End If
            Next
            If available = 1 Then
                PoolSettings.LabelSet.Label3 = PoolSettings.CatalogStore.AlkalinityIncreasers(lastIndex).BrandName
            End If
            For index = 1 To CInt(PoolSettings.CurrentCounters.AlkalinityIncreaserCount)
                If PoolSettings.CatalogStore.AlkalinityIncreasers(index).IsAvailable AndAlso PoolSettings.CatalogStore.AlkalinityIncreasers(index).BrandName = PoolSettings.LabelSet.Label3 Then
                    found = True
                    Exit For
                End If
            Next
            If Not found Then
                Return 0
            End If
            Return index
        End If
        ' The available and lastIndex counters start from zero here because the increase branch
        ' has already returned when it ran.
        If target - current < 0 Then
            For index = 1 To CInt(PoolSettings.CurrentCounters.AlkalinityReducerCount)
                If PoolSettings.CatalogStore.AlkalinityReducers(index).IsAvailable AndAlso PoolSettings.CatalogStore.AlkalinityReducers(index).IsAvailable Then
                    available += 1
                    lastIndex = index
                End If
            Next
            If available = 1 Then
                PoolSettings.LabelSet.Label4 = PoolSettings.CatalogStore.AlkalinityReducers(lastIndex).BrandName
            End If
            For index = 1 To CInt(PoolSettings.CurrentCounters.AlkalinityReducerCount)
                If PoolSettings.CatalogStore.AlkalinityReducers(index).IsAvailable AndAlso PoolSettings.CatalogStore.AlkalinityReducers(index).BrandName = PoolSettings.LabelSet.Label4 Then
                    found = True
                    Exit For
                End If
            Next
            If Not found Then
                Return 0
            End If
            Return index
        End If
        ' Equal current and target skip both searches and return the default 0.
        Return result
    End Function

    ''' <summary>
    ''' The pH version of FindAlkalinityBrand: a rise uses PhIncreasers with Label1 and a fall uses
    ''' PhReducers with Label2. Decimal comparison lets small pH differences still pick a direction.
    ''' </summary>
    Private Function FindPhBrand(current As Decimal, target As Decimal) As Integer
        Dim index As Integer, lastIndex As Integer, available As Integer
        Dim found As Boolean = False
        Dim result As Integer
        If target - current > 0D Then
            For index = 1 To CInt(PoolSettings.CurrentCounters.PhIncreaserCount)
                If PoolSettings.CatalogStore.PhIncreasers(index).IsAvailable Then
                    available += 1
                    lastIndex = index
                End If
            Next
            If available = 1 Then
                PoolSettings.LabelSet.Label1 = PoolSettings.CatalogStore.PhIncreasers(lastIndex).BrandName
            End If
            For index = 1 To CInt(PoolSettings.CurrentCounters.PhIncreaserCount)
                If PoolSettings.CatalogStore.PhIncreasers(index).IsAvailable AndAlso PoolSettings.CatalogStore.PhIncreasers(index).BrandName = PoolSettings.LabelSet.Label1 Then
                    found = True
                    Exit For
                End If
            Next
            If Not found Then
                Return 0
            End If
            Return index
        End If
        If target - current < 0D Then
            For index = 1 To CInt(PoolSettings.CurrentCounters.PhReducerCount)
                If PoolSettings.CatalogStore.PhReducers(index).IsAvailable Then
                    available += 1
                    lastIndex = index
                End If
            Next
            If available = 1 Then
                PoolSettings.LabelSet.Label2 = PoolSettings.CatalogStore.PhReducers(lastIndex).BrandName
            End If
            For index = 1 To CInt(PoolSettings.CurrentCounters.PhReducerCount)
                If PoolSettings.CatalogStore.PhReducers(index).IsAvailable AndAlso PoolSettings.CatalogStore.PhReducers(index).BrandName = PoolSettings.LabelSet.Label2 Then
                    found = True
                    Exit For
                End If
            Next
            If Not found Then
                Return 0
            End If
            Return index
        End If
        Return result
    End Function

    ''' <summary>
    ''' Caps a TAp or pHp amount at the stock left for its product. The brand's ChemName is matched
    ''' against the Code of ChemicalProducts entries 30 through 34, and the first match decides the
    ''' result.
    ''' </summary>
    Private Function LimitDose(kind As String, amount As Decimal, used As Single) As Single
        For index As Integer = 30 To 34
            If kind = "TAp" Then
                If PoolSettings.CatalogStore.AlkalinityIncreasers(agentIndex).ChemName = PoolSettings.ChemicalProducts(index).Code Then
                    If PoolSettings.ChemicalProducts(index).UnitCost > 0F Then
                        ' The cap is UnitCost - used. With UnitCost 5, used 3.5 and amount 2, the
                        ' amount becomes 1.5. If used already exceeds UnitCost, the capped amount
                        ' is negative.
                        If CSng(amount) > PoolSettings.ChemicalProducts(index).UnitCost - used Then
                            amount = CDec(PoolSettings.ChemicalProducts(index).UnitCost - used)
                        End If
                    End If
                    Exit For
                End If
            ElseIf kind = "pHp" AndAlso PoolSettings.CatalogStore.PhIncreasers(allowDecimalIncrease).ChemName = PoolSettings.ChemicalProducts(index).Code Then
                ' A UnitCost of zero or less means no cap, and the loop still ends at the first
                ' match.
                If PoolSettings.ChemicalProducts(index).UnitCost > 0F Then
                    If CSng(amount) > PoolSettings.ChemicalProducts(index).UnitCost - used Then
                        amount = CDec(PoolSettings.ChemicalProducts(index).UnitCost - used)
                    End If
                End If
                Exit For
            End If
        Next
        ' Other kinds, or no matching product, return the amount unchanged apart from the
        ' conversion to Single.
        Return CSng(amount)
    End Function

    ''' <summary>
    ''' Unlike FormatDoseVolume, the unit mode comes from
    ''' SecondaryProfile.MainParameters.Volume_Main rather than a parameter: 3 or below gives grams
    ''' and 4 gives imperial weight.
    ''' </summary>
    Private Function FormatDoseWeight(value As Decimal) As String
        Dim result As String = ""
        If PoolSettings.SecondaryProfile.MainParameters.Volume_Main <= 3 Then
            result = Utilities.FormatGramWithMeasure(value.ToString())
        ElseIf PoolSettings.SecondaryProfile.MainParameters.Volume_Main = 4 Then
            result = Utilities.FormatImperialWeight(value.ToString())
        End If
        ' Any other mode returns the empty string the result started with.
        Return result
    End Function

End Class
