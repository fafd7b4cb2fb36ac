' Decides whether an equilibration run should go ahead, and shows the readings before and after
' it. ConfirmEquilibration reads the measured values from PoolSettings.PoolShape. It may ask the
' user to raise the ICA value when a stabilizer product is available. It then writes the pH and
' alkalinity limits for the pool's sanitizer, usage and surface into PoolSettings.Limits, and
' copies the starting values into PoolSettings.BackupGeometry before returning whether to
' continue. ShowStartParameters displays PoolShape and ShowEndParameters displays BackupGeometry,
' so the end panel reflects what ConfirmEquilibration stored. The other methods place the dosing
' and product-selection forms relative to MainForm3, save changed option flags and hide the form
' on closing unless PoolSettings.ShowHelp is set, and load the pool-number selector from the
' active customer.
Partial Public Class PoolChemistryForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns False when the user declines a prompt, or when the readings already sit in the
    ''' tightest saturation band. It returns True on every other path, including every path where
    ''' the ICA value was raised. Once the temperature prompt is passed, PoolSettings.Limits and
    ''' BackupGeometry are written, and they keep those values even if False is returned afterwards.
    ''' </summary>
    Private Function ConfirmEquilibration() As Boolean

        Dim result As DialogResult
        Dim hasStabilizer As Boolean
        Dim stabilizerCount As Long
        Dim hasHardnessProduct As Boolean
        Dim hardnessCount, count2, count1, count4, count3 As Long
        Dim poolMaxIca As Integer
        Dim icaValue, calciumHardness As Long
        Dim i, poolIndex, saturationIndex As Integer
        Dim phValue As Decimal
        Dim hasProduct2, hasProduct1 As Boolean
        Dim saturationValue As Decimal
        Dim alkalinity As Long
        Dim hasProduct4, hasProduct3 As Boolean

        ' Each catalog list is walked from index 1 up to its counter in CurrentCounters. A counter
        ' of 0 skips the loop, so the flag stays False and the count stays 0.
        For i = 1 To PoolSettings.CurrentCounters.PhReducerCount
            If PoolSettings.CatalogStore.PhReducers(i).IsAvailable = True Then
                hasProduct1 = True

                count1 += 1

            End If

        Next i

        For i = 1 To PoolSettings.CurrentCounters.PhIncreaserCount
            If PoolSettings.CatalogStore.PhIncreasers(i).IsAvailable = True Then
                hasProduct2 = True

                count2 += 1

            End If

        Next i


        For i = 1 To PoolSettings.CurrentCounters.AlkalinityReducerCount
            If PoolSettings.CatalogStore.AlkalinityReducers(i).IsAvailable = True Then
                hasProduct3 = True

                count3 += 1

            End If

        Next i

        For i = 1 To PoolSettings.CurrentCounters.AlkalinityIncreaserCount
            If PoolSettings.CatalogStore.AlkalinityIncreasers(i).IsAvailable = True Then
                hasProduct4 = True

                count4 += 1

            End If

        Next i

        For i = 1 To PoolSettings.CurrentCounters.CalciumIncreaserCount
            If PoolSettings.CatalogStore.CalciumIncreasers(i).IsAvailable = True Then
                ' hasHardnessProduct decides whether calciumHardness may later be lifted to
                ' Limits.MinHardness.
                hasHardnessProduct = True

                hardnessCount += 1

            End If

        Next i

        For i = 1 To PoolSettings.CurrentCounters.CyanuricIncreaserCount
            If PoolSettings.CatalogStore.CyanuricIncreasers(i).IsAvailable = True Then

                ' hasStabilizer gates the whole ICA prompt block below. With no available cyanuric
                ' product, the measured ICA is kept as it is.
                hasStabilizer = True
                stabilizerCount += 1

            End If

        Next i
        ' The saturation value is computed once, from the current readings and
        ' CurrentOptions.ShowTotals, before any ICA change. It is later scaled into
        ' saturationIndex for the band checks.
        saturationValue = Utilities.CalculateSaturationIndex(PoolSettings.CurrentOptions.ShowTotals, PoolSettings.PoolShape.Length, PoolSettings.PoolShape.Width, PoolSettings.PoolShape.Depth, PoolSettings.PoolShape.Shape, PoolSettings.PoolShape.Capacity, PoolSettings.PoolShape.Corners)
        ' The PoolShape fields hold the readings: Length is treated as pH, Shape as alkalinity,
        ' Depth as calcium hardness and Capacity as ICA. This matches how ShowStartParameters
        ' labels them and how the final checks compare them.
        phValue = PoolSettings.PoolShape.Length
        alkalinity = PoolSettings.PoolShape.Shape
        calciumHardness = PoolSettings.PoolShape.Depth
        icaValue = PoolSettings.PoolShape.Capacity
        ' poolIndex selects the CustomerProfiles entry whose sanitizer, usage and surface drive
        ' every limit chosen below.
        poolIndex = Convert.ToInt32(My.Forms.MainForm.SecondNumericUpDown2.Value)

        ' Width is the temperature reading. Above Limits.MaxTemperature the user must confirm.
        ' DefaultButton2 makes No the default, and No ends the method before any limit or backup
        ' value is written.
        If PoolSettings.PoolShape.Width > PoolSettings.Limits.MaxTemperature Then

            result = MsgBox(Utilities.GetLocalizedString("M181"), MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "")

            If result = Windows.Forms.DialogResult.No Then
                Return (False)
            End If

        End If


        If hasStabilizer = True Then
            ' ICA prompts apply only with an available stabilizer product and a Chlorine_1 or
            ' SaltChlorination_3 sanitizer. Both prompt branches below can therefore rely on one
            ' of their two MsgBox calls setting result.
            If PoolSettings.CustomerProfiles(poolIndex).SanitizerKind = PoolSettings.Sanitizer.Chlorine_1 Or PoolSettings.CustomerProfiles(poolIndex).SanitizerKind = PoolSettings.Sanitizer.SaltChlorination_3 Then

                ' For a usage outside the four cases, poolMaxIca stays 0. That suppresses both
                ' prompts, since they need poolMaxIca above 0 or above 15.
                Select Case PoolSettings.CustomerProfiles(poolIndex).Usage
                    Case PoolSettings.PoolUsage.Family_1 ' Maximun Differential Concentrations of ICA Parameters
                        poolMaxIca = PoolSettings.SecondaryProfile.PoolLimits.PrivatePool.MaxICA
                    Case PoolSettings.PoolUsage.Residential_2
                        poolMaxIca = PoolSettings.SecondaryProfile.PoolLimits.ResidentialPool.MaxICA
                    Case PoolSettings.PoolUsage.Hotel_etc_3
                        poolMaxIca = PoolSettings.SecondaryProfile.PoolLimits.Hotel_School_Camping_Resort_Pool.MaxICA
                    Case PoolSettings.PoolUsage.Public_4
                        poolMaxIca = PoolSettings.SecondaryProfile.PoolLimits.PublicPool.MaxICA
                End Select

                ' Prompts are shown only when CurrentOptions.ShowLogo is True; otherwise icaValue
                ' stays at the measured Capacity.
                If PoolSettings.CurrentOptions.ShowLogo = True Then
                    ' A reading of exactly 0 prompts whenever the profile allows any ICA. Yes sets
                    ' icaValue to the smaller of poolMaxIca and Limits.MaxCyanuric: 75 and 50 give
                    ' 50, while 40 and 50 give 40.
                    If icaValue = 0 Then
                        If poolMaxIca > 0 Then
                            '-----Set Maximum ICA Concentration
                            If PoolSettings.CustomerProfiles(poolIndex).SanitizerKind = PoolSettings.Sanitizer.Chlorine_1 Then
                                result = MsgBox(Utilities.GetLocalizedString("M182"), MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "")

                            ElseIf PoolSettings.CustomerProfiles(poolIndex).SanitizerKind = PoolSettings.Sanitizer.SaltChlorination_3 Then
                                ' For salt chlorination the same question is extended with two
                                ' more localized strings joined by PoolSettings.SpaceText.
                                result = MsgBox(Utilities.GetLocalizedString("M182") & vbCrLf & vbCrLf & Utilities.GetLocalizedString("M185") & PoolSettings.SpaceText & Utilities.GetLocalizedString("M186"), MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "")

                            End If

                            ' Any answer other than Yes leaves icaValue at the measured reading.
                            If result = Windows.Forms.DialogResult.Yes Then
                                If poolMaxIca > PoolSettings.Limits.MaxCyanuric Then
                                    icaValue = PoolSettings.Limits.MaxCyanuric

                                Else
                                    icaValue = poolMaxIca

                                End If

                            End If

                        End If

                    ElseIf icaValue < 10 Then
                        ' This second case covers readings below 10, which includes negative
                        ' values, and prompts only when the profile maximum exceeds 15. The clamp
                        ' on Yes matches the zero case, so a reading of 5 with poolMaxIca 30 and
                        ' MaxCyanuric 100 becomes 30.
                        If poolMaxIca > 15 Then
                            If PoolSettings.CustomerProfiles(poolIndex).SanitizerKind = PoolSettings.Sanitizer.Chlorine_1 Then
                                result = MsgBox(Utilities.GetLocalizedString("M183"), MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "")

                            ElseIf PoolSettings.CustomerProfiles(poolIndex).SanitizerKind = PoolSettings.Sanitizer.SaltChlorination_3 Then
                                result = MsgBox(Utilities.GetLocalizedString("M183") & vbCrLf & vbCrLf & Utilities.GetLocalizedString("M185") & PoolSettings.SpaceText & Utilities.GetLocalizedString("M186"), MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "")

                            End If

                            If result = Windows.Forms.DialogResult.Yes Then
                                If poolMaxIca > PoolSettings.Limits.MaxCyanuric Then
                                    icaValue = PoolSettings.Limits.MaxCyanuric

                                Else
                                    icaValue = poolMaxIca

                                End If

                            End If

                        End If

                    End If

                End If

            End If

        End If

        ' The minimum is applied to the local copy only, and only when a hardness product is
        ' available. PoolShape.Depth keeps the measured value.
        If calciumHardness < PoolSettings.Limits.MinHardness Then
            If hasHardnessProduct = True Then
                calciumHardness = PoolSettings.Limits.MinHardness

            End If
        End If
        ' 'New Lines For pH Max and Min Calc in GLOBAL Module
        If icaValue > 0 And PoolSettings.CustomerProfiles(poolIndex).SanitizerKind = PoolSettings.Sanitizer.Chlorine_1 Then

            ' icaValue here is the value after any accepted prompt. Accepting a raise therefore
            ' switches a chlorine pool from the MinpH/MaxpH pair to MinpH_ICA/MaxpH_ICA. The
            ' chosen pair is written into the shared PoolSettings.Limits and bounds the pH check
            ' at the end of this method.
            Select Case PoolSettings.CustomerProfiles(poolIndex).Usage

                Case PoolSettings.PoolUsage.Family_1
                    PoolSettings.Limits.MinPh = PoolSettings.SecondaryProfile.PoolLimits.PrivatePool.MinpH_ICA
                    PoolSettings.Limits.MaxPh = PoolSettings.SecondaryProfile.PoolLimits.PrivatePool.MaxpH_ICA

                Case PoolSettings.PoolUsage.Residential_2
                    PoolSettings.Limits.MinPh = PoolSettings.SecondaryProfile.PoolLimits.ResidentialPool.MinpH_ICA
                    PoolSettings.Limits.MaxPh = PoolSettings.SecondaryProfile.PoolLimits.ResidentialPool.MaxpH_ICA

                Case PoolSettings.PoolUsage.Hotel_etc_3
                    PoolSettings.Limits.MinPh = PoolSettings.SecondaryProfile.PoolLimits.Hotel_School_Camping_Resort_Pool.MinpH_ICA
                    PoolSettings.Limits.MaxPh = PoolSettings.SecondaryProfile.PoolLimits.Hotel_School_Camping_Resort_Pool.MaxpH_ICA

                Case PoolSettings.PoolUsage.Public_4
                    PoolSettings.Limits.MinPh = PoolSettings.SecondaryProfile.PoolLimits.PublicPool.MinpH_ICA
                    PoolSettings.Limits.MaxPh = PoolSettings.SecondaryProfile.PoolLimits.PublicPool.MaxpH_ICA

            End Select

        ElseIf icaValue = 0 And PoolSettings.CustomerProfiles(poolIndex).SanitizerKind = PoolSettings.Sanitizer.Chlorine_1 Then

            ' Chlorine with ICA exactly 0 uses the plain MinpH/MaxpH pair of the usage profile.
            Select Case PoolSettings.CustomerProfiles(poolIndex).Usage
                Case PoolSettings.PoolUsage.Family_1

                    PoolSettings.Limits.MinPh = PoolSettings.SecondaryProfile.PoolLimits.PrivatePool.MinpH
                    PoolSettings.Limits.MaxPh = PoolSettings.SecondaryProfile.PoolLimits.PrivatePool.MaxpH

                Case PoolSettings.PoolUsage.Residential_2

                    PoolSettings.Limits.MinPh = PoolSettings.SecondaryProfile.PoolLimits.ResidentialPool.MinpH
                    PoolSettings.Limits.MaxPh = PoolSettings.SecondaryProfile.PoolLimits.ResidentialPool.MaxpH

                Case PoolSettings.PoolUsage.Hotel_etc_3

                    PoolSettings.Limits.MinPh = PoolSettings.SecondaryProfile.PoolLimits.Hotel_School_Camping_Resort_Pool.MinpH
                    PoolSettings.Limits.MaxPh = PoolSettings.SecondaryProfile.PoolLimits.Hotel_School_Camping_Resort_Pool.MaxpH

                Case PoolSettings.PoolUsage.Public_4

                    PoolSettings.Limits.MinPh = PoolSettings.SecondaryProfile.PoolLimits.PublicPool.MinpH
                    PoolSettings.Limits.MaxPh = PoolSettings.SecondaryProfile.PoolLimits.PublicPool.MaxpH

            End Select

        ElseIf PoolSettings.CustomerProfiles(poolIndex).SanitizerKind = PoolSettings.Sanitizer.Bromine_2 Then

            ' Bromine_2 uses the _Br pair whatever icaValue is.
            Select Case PoolSettings.CustomerProfiles(poolIndex).Usage

                Case PoolSettings.PoolUsage.Family_1
                    PoolSettings.Limits.MinPh = PoolSettings.SecondaryProfile.PoolLimits.PrivatePool.MinpH_Br
                    PoolSettings.Limits.MaxPh = PoolSettings.SecondaryProfile.PoolLimits.PrivatePool.MaxpH_Br

                Case PoolSettings.PoolUsage.Residential_2
                    PoolSettings.Limits.MinPh = PoolSettings.SecondaryProfile.PoolLimits.ResidentialPool.MinpH_Br
                    PoolSettings.Limits.MaxPh = PoolSettings.SecondaryProfile.PoolLimits.ResidentialPool.MaxpH_Br

                Case PoolSettings.PoolUsage.Hotel_etc_3
                    PoolSettings.Limits.MinPh = PoolSettings.SecondaryProfile.PoolLimits.Hotel_School_Camping_Resort_Pool.MinpH_Br
                    PoolSettings.Limits.MaxPh = PoolSettings.SecondaryProfile.PoolLimits.Hotel_School_Camping_Resort_Pool.MaxpH_Br

                Case PoolSettings.PoolUsage.Public_4
                    PoolSettings.Limits.MinPh = PoolSettings.SecondaryProfile.PoolLimits.PublicPool.MinpH_Br
                    PoolSettings.Limits.MaxPh = PoolSettings.SecondaryProfile.PoolLimits.PublicPool.MaxpH_Br

            End Select

        ElseIf icaValue > 0 And PoolSettings.CustomerProfiles(poolIndex).SanitizerKind = PoolSettings.Sanitizer.SaltChlorination_3 Then

            ' Salt chlorination follows chlorine: ICA above 0 picks the _ICA pair, and exactly 0
            ' picks the plain pair in the next branch.
            Select Case PoolSettings.CustomerProfiles(poolIndex).Usage

                Case PoolSettings.PoolUsage.Family_1
                    PoolSettings.Limits.MinPh = PoolSettings.SecondaryProfile.PoolLimits.PrivatePool.MinpH_ICA
                    PoolSettings.Limits.MaxPh = PoolSettings.SecondaryProfile.PoolLimits.PrivatePool.MaxpH_ICA

                Case PoolSettings.PoolUsage.Residential_2
                    PoolSettings.Limits.MinPh = PoolSettings.SecondaryProfile.PoolLimits.ResidentialPool.MinpH_ICA
                    PoolSettings.Limits.MaxPh = PoolSettings.SecondaryProfile.PoolLimits.ResidentialPool.MaxpH_ICA

                Case PoolSettings.PoolUsage.Hotel_etc_3
                    PoolSettings.Limits.MinPh = PoolSettings.SecondaryProfile.PoolLimits.Hotel_School_Camping_Resort_Pool.MinpH_ICA
                    PoolSettings.Limits.MaxPh = PoolSettings.SecondaryProfile.PoolLimits.Hotel_School_Camping_Resort_Pool.MaxpH_ICA

                Case PoolSettings.PoolUsage.Public_4
                    PoolSettings.Limits.MinPh = PoolSettings.SecondaryProfile.PoolLimits.PublicPool.MinpH_ICA
                    PoolSettings.Limits.MaxPh = PoolSettings.SecondaryProfile.PoolLimits.PublicPool.MaxpH_ICA

            End Select

        ElseIf icaValue = 0 And PoolSettings.CustomerProfiles(poolIndex).SanitizerKind = PoolSettings.Sanitizer.SaltChlorination_3 Then

            Select Case PoolSettings.CustomerProfiles(poolIndex).Usage
                Case PoolSettings.PoolUsage.Family_1
                    PoolSettings.Limits.MinPh = PoolSettings.SecondaryProfile.PoolLimits.PrivatePool.MinpH
                    PoolSettings.Limits.MaxPh = PoolSettings.SecondaryProfile.PoolLimits.PrivatePool.MaxpH

                Case PoolSettings.PoolUsage.Residential_2
                    PoolSettings.Limits.MinPh = PoolSettings.SecondaryProfile.PoolLimits.ResidentialPool.MinpH
                    PoolSettings.Limits.MaxPh = PoolSettings.SecondaryProfile.PoolLimits.ResidentialPool.MaxpH

                Case PoolSettings.PoolUsage.Hotel_etc_3
                    PoolSettings.Limits.MinPh = PoolSettings.SecondaryProfile.PoolLimits.Hotel_School_Camping_Resort_Pool.MinpH
                    PoolSettings.Limits.MaxPh = PoolSettings.SecondaryProfile.PoolLimits.Hotel_School_Camping_Resort_Pool.MaxpH

                Case PoolSettings.PoolUsage.Public_4
                    PoolSettings.Limits.MinPh = PoolSettings.SecondaryProfile.PoolLimits.PublicPool.MinpH
                    PoolSettings.Limits.MaxPh = PoolSettings.SecondaryProfile.PoolLimits.PublicPool.MaxpH

            End Select

        ElseIf PoolSettings.CustomerProfiles(poolIndex).SanitizerKind = PoolSettings.Sanitizer.Other_4 Then

            ' Other_4 takes the plain pair whatever icaValue is.
            Select Case PoolSettings.CustomerProfiles(poolIndex).Usage
                Case PoolSettings.PoolUsage.Family_1
                    PoolSettings.Limits.MinPh = PoolSettings.SecondaryProfile.PoolLimits.PrivatePool.MinpH
                    PoolSettings.Limits.MaxPh = PoolSettings.SecondaryProfile.PoolLimits.PrivatePool.MaxpH

                Case PoolSettings.PoolUsage.Residential_2
                    PoolSettings.Limits.MinPh = PoolSettings.SecondaryProfile.PoolLimits.ResidentialPool.MinpH
                    PoolSettings.Limits.MaxPh = PoolSettings.SecondaryProfile.PoolLimits.ResidentialPool.MaxpH

                Case PoolSettings.PoolUsage.Hotel_etc_3
                    PoolSettings.Limits.MinPh = PoolSettings.SecondaryProfile.PoolLimits.Hotel_School_Camping_Resort_Pool.MinpH
                    PoolSettings.Limits.MaxPh = PoolSettings.SecondaryProfile.PoolLimits.Hotel_School_Camping_Resort_Pool.MaxpH

                Case PoolSettings.PoolUsage.Public_4
                    PoolSettings.Limits.MinPh = PoolSettings.SecondaryProfile.PoolLimits.PublicPool.MinpH
                    PoolSettings.Limits.MaxPh = PoolSettings.SecondaryProfile.PoolLimits.PublicPool.MaxpH

            End Select

        ElseIf PoolSettings.CustomerProfiles(poolIndex).SanitizerKind = PoolSettings.Sanitizer.None_5 Then

            ' With no sanitizer, the limits come from PoolSettings.MinPhValue and MaxPhValue
            ' instead of a usage profile. Any sanitizer or usage not matched above leaves
            ' Limits.MinPh and MaxPh at whatever they held before this call.
            PoolSettings.Limits.MinPh = PoolSettings.MinPhValue
            PoolSettings.Limits.MaxPh = PoolSettings.MaxPhValue

        End If

        ' The surface picks the alkalinity range: the first list uses the NotConcrete pair and the
        ' second the Concrete pair. Each pair is stored both in ConcreteMin/ConcreteMax and,
        ' through CInt, in MinAlkalinity/MaxAlkalinity, which the final checks compare against.
        ' CInt rounds a fraction to the nearest whole number, halves to even. A surface in neither
        ' list leaves all four values unchanged.
        Select Case PoolSettings.CustomerProfiles(poolIndex).Surface

            Case PoolSettings.PoolSurface.PCVliner_1, PoolSettings.PoolSurface.PolyestMonobloc_2, PoolSettings.PoolSurface.StainlessSteel_4, _
                 PoolSettings.PoolSurface.Fibreglass_6, PoolSettings.PoolSurface.Painted_7

                PoolSettings.Limits.ConcreteMin = PoolSettings.ConcreteLimit.MinNotConcrete
                PoolSettings.Limits.MinAlkalinity = CInt(PoolSettings.Limits.ConcreteMin)
                PoolSettings.Limits.ConcreteMax = PoolSettings.ConcreteLimit.MaxNotConcrete
                PoolSettings.Limits.MaxAlkalinity = CInt(PoolSettings.Limits.ConcreteMax)

            Case PoolSettings.PoolSurface.Tiled_3, PoolSettings.PoolSurface.PolymerCement_5, PoolSettings.PoolSurface.Unsurfaced_8, PoolSettings.PoolSurface.Marble_9

                PoolSettings.Limits.ConcreteMin = PoolSettings.ConcreteLimit.MinConcrete
                PoolSettings.Limits.MinAlkalinity = CInt(PoolSettings.Limits.ConcreteMin)
                PoolSettings.Limits.ConcreteMax = PoolSettings.ConcreteLimit.MaxConcrete
                PoolSettings.Limits.MaxAlkalinity = CInt(PoolSettings.Limits.ConcreteMax)

        End Select

        ' -----Set starting values for comparison in final equilibration
        PoolSettings.BackupGeometry.Length = PoolSettings.PoolShape.Length
        PoolSettings.BackupGeometry.Width = PoolSettings.PoolShape.Width
        PoolSettings.BackupGeometry.Depth = PoolSettings.PoolShape.Depth
        PoolSettings.BackupGeometry.Shape = PoolSettings.PoolShape.Shape
        PoolSettings.BackupGeometry.Corners = PoolSettings.PoolShape.Corners
        ' Capacity gets icaValue, not the measured reading. BackupGeometry therefore carries any
        ' ICA target accepted in the prompts, and ShowEndParameters later displays it.
        PoolSettings.BackupGeometry.Capacity = icaValue

        ' Scaling by 100 turns the saturation value into whole hundredths. For example, 0.07 gives
        ' 7, and -0.125 gives -12.5, which CInt rounds to even as -12. The bands below are
        ' therefore ±0.01, ±0.10 and ±0.20.
        saturationIndex = CInt(saturationValue * 100)

        ' The band checks run only when icaValue still equals the measured Capacity, that is when
        ' no ICA raise was accepted. A changed ICA skips them, and the method returns True.
        If icaValue = PoolSettings.PoolShape.Capacity Then
            ' Each band also requires pH (Length, compared as Single) inside Limits.MinPh..MaxPh
            ' and alkalinity (Shape) inside MinAlkalinity..MaxAlkalinity, all set above. Bands are
            ' tested tightest first, so an index of 5 fails this test and matches the ±10 band.
            ' This tightest band stops the run with an error box and gives the user no choice.
            If (saturationIndex >= -1 And saturationIndex <= 1) And
                (PoolSettings.PoolShape.Length >= CSng(PoolSettings.Limits.MinPh) And PoolSettings.PoolShape.Length <= CSng(PoolSettings.Limits.MaxPh)) And
                (PoolSettings.PoolShape.Shape >= PoolSettings.Limits.MinAlkalinity And PoolSettings.PoolShape.Shape <= PoolSettings.Limits.MaxAlkalinity) Then
                Utilities.CloseOpenForms()
                MessageBox.Show(Utilities.GetLocalizedString("M187") & vbCrLf & vbCrLf & Utilities.GetLocalizedString("M188"), Utilities.GetLocalizedString("M189"), _
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return (False)
            ElseIf (saturationIndex >= -10 And saturationIndex <= 10) And
                (PoolSettings.PoolShape.Length >= CSng(PoolSettings.Limits.MinPh) And PoolSettings.PoolShape.Length <= CSng(PoolSettings.Limits.MaxPh)) And
                (PoolSettings.PoolShape.Shape >= PoolSettings.Limits.MinAlkalinity And PoolSettings.PoolShape.Shape <= PoolSettings.Limits.MaxAlkalinity) Then
                Utilities.CloseOpenForms()
                ' In the ±0.10 band the user may still proceed: No is the default button and
                ' returns False, while Yes returns True.
                result = MessageBox.Show(Utilities.GetLocalizedString("M187") & vbCrLf & vbCrLf &
                                    Utilities.GetLocalizedString("M190") & vbCrLf & vbCrLf &
                                     Utilities.GetLocalizedString("M191"), Utilities.GetLocalizedString("M189"), MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
                If result = Windows.Forms.DialogResult.No Then
                    Return (False)

                Else
                    Return (True)

                End If
            ElseIf (saturationIndex >= -20 And saturationIndex <= 20) And
                (PoolSettings.PoolShape.Length >= CSng(PoolSettings.Limits.MinPh) And PoolSettings.PoolShape.Length <= CSng(PoolSettings.Limits.MaxPh)) And
                (PoolSettings.PoolShape.Shape >= PoolSettings.Limits.MinAlkalinity And PoolSettings.PoolShape.Shape <= PoolSettings.Limits.MaxAlkalinity) Then
                Utilities.CloseOpenForms()
                ' The ±0.20 band asks the same way, with an information icon and different
                ' localized text.
                result = MessageBox.Show(Utilities.GetLocalizedString("M192") & vbCrLf & vbCrLf &
                                     Utilities.GetLocalizedString("M191"), Utilities.GetLocalizedString("M193"), MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2)
                If result = Windows.Forms.DialogResult.No Then
                    Return (False)
                Else
                    Return (True)
                End If

            End If
        End If
        ' Reached when the ICA changed, when pH or alkalinity is out of range, or when the index
        ' lies outside ±20; no message is shown.
        Return (True)

    End Function

    Public Sub HideParameterGroups()

        ' Hides both panels that ShowStartParameters and ShowEndParameters make visible.
        grpStartParams.Visible = False
        grpEndParams.Visible = False

    End Sub

    Public Sub ShowStartParameters()

        ' The "0.00" format rounds pH to two decimals, so 7.456 shows as 7.46.
        lblpHStartVal.Text = Format(PoolSettings.PoolShape.Length, "0.00")
        ' Temperature_Main chooses the unit. A value of 1 shows the reading passed through
        ' Utilities.CelsiusToFahrenheit as a whole number, and 2 shows it as stored with one
        ' decimal. Any other value leaves the temperature labels as they were.
        If PoolSettings.SecondaryProfile.MainParameters.Temperature_Main = 1 Then
            lblTempStartVal.Text = Format(Utilities.CelsiusToFahrenheit(PoolSettings.PoolShape.Width), "0")
            lblTempUnitStart.Text = PoolSettings.ProductDescriptions(1)
        ElseIf PoolSettings.SecondaryProfile.MainParameters.Temperature_Main = 2 Then
            lblTempStartVal.Text = Format(PoolSettings.PoolShape.Width, "0.0")
            lblTempUnitStart.Text = PoolSettings.ProductDescriptions(2)
        End If
        ' Every unit label takes the same ChemicalNames entry, indexed by Concentr_Main. The
        ' whole-number readings are assigned to Text through implicit conversion.
        lblCHStartVal.Text = PoolSettings.PoolShape.Depth
        lblppm1.Text = PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main)
        lblTAStartVal.Text = PoolSettings.PoolShape.Shape
        lblppm2.Text = PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main)
        lblTDSStartVal.Text = PoolSettings.PoolShape.Corners
        lblppm3.Text = PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main)
        lblICAStartVal.Text = PoolSettings.PoolShape.Capacity
        lblppm4.Text = PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main)
        grpStartParams.Visible = True
    End Sub

    Public Sub ShowEndParameters()
        ' Follows the same layout as ShowStartParameters but reads BackupGeometry. The values
        ' shown are therefore those ConfirmEquilibration stored, including any ICA it raised.
        ' Called before ConfirmEquilibration, it shows whatever BackupGeometry held earlier.
        lblpHEndVal.Text = Format(PoolSettings.BackupGeometry.Length, "0.00")
        If PoolSettings.SecondaryProfile.MainParameters.Temperature_Main = 1 Then
            lblTempEndVal.Text = Format(Utilities.CelsiusToFahrenheit(PoolSettings.BackupGeometry.Width), "0")
            lblTempUnitEnd.Text = PoolSettings.ProductDescriptions(1)
        ElseIf PoolSettings.SecondaryProfile.MainParameters.Temperature_Main = 2 Then
            lblTempEndVal.Text = Format(PoolSettings.BackupGeometry.Width, "0.0")
            lblTempUnitEnd.Text = PoolSettings.ProductDescriptions(2)
        End If
        lblCHEndVal.Text = PoolSettings.BackupGeometry.Depth
        lblppm5.Text = PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main)
        lblTAEndVal.Text = PoolSettings.BackupGeometry.Shape
        lblppm6.Text = PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main)
        lblTDSEndVal.Text = PoolSettings.BackupGeometry.Corners
        lblppm7.Text = PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main)
        lblICAEndVal.Text = PoolSettings.BackupGeometry.Capacity
        lblppm8.Text = PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main)
        grpEndParams.Visible = True

    End Sub

    Private Sub ShowSideForm()

        ' This form's Top is added to MainForm3's Top. For example, 100 + 50 + 220 places the side
        ' form at 370.
        My.Forms.ProductSelectionForm.Top = My.Forms.MainForm3.Top + Me.Top + 220
        ' TopMost keeps the product form above the other forms. Only Top is set, so its horizontal
        ' position is left as it was.
        My.Forms.ProductSelectionForm.TopMost = True
        My.Forms.ProductSelectionForm.Show()

    End Sub

    Public Sub ShowCenteredForm()

        ' Centers DosingForm horizontally over this form, treating this form's Left as an offset
        ' from MainForm3. For example, 100 + 50 + 600/2 - 400/2 gives 250. The divisions yield
        ' Double, which is rounded to Integer on assignment, halves to even.
        My.Forms.DosingForm.Left = My.Forms.MainForm3.Left + Me.Left + (Me.Width / 2) - (My.Forms.DosingForm.Width / 2)
        ' Top is placed 70 pixels below this form's position, again measured from MainForm3's Top.
        My.Forms.DosingForm.Top = My.Forms.MainForm3.Top + Me.Top + 70
        My.Forms.DosingForm.TopMost = True
        My.Forms.DosingForm.Show()

    End Sub

    Private Sub PoolChemistryForm_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing

        ' The four cached fields hold the option flags as they were last saved. The options record
        ' is written only when at least one flag differs, so closing without changes does no file
        ' I/O.
        If PoolSettings.CurrentOptions.ShowColumns <> isPrinting Or PoolSettings.CurrentOptions.ShowTotals <> _isSorted Or PoolSettings.CurrentOptions.ShowNotes <> _isModified Or PoolSettings.CurrentOptions.ShowLogo <> _icaStabilizationFlag Then
            ' FilePut writes CurrentOptions as record 1 of file number 6, which must already be
            ' open. An unopened file number raises an error here.
            FilePut(6, PoolSettings.CurrentOptions, 1)
            ' Refreshing the caches after the write keeps the next close from rewriting unchanged
            ' options.
            isPrinting = PoolSettings.CurrentOptions.ShowColumns
            _isSorted = PoolSettings.CurrentOptions.ShowTotals
            _isModified = PoolSettings.CurrentOptions.ShowNotes
            _icaStabilizationFlag = PoolSettings.CurrentOptions.ShowLogo
        End If

        ' Unless ShowHelp is True, closing is cancelled and the form is hidden. The same instance
        ' and its controls then survive for the next Show.
        If PoolSettings.ShowHelp = False Then

            e.Cancel = True
            Me.Hide()

        End If

    End Sub

    Public Sub InitPoolDescription()

        ' With no pools the selector is pinned to 1, so it still holds a valid value.
        If PoolSettings.ActiveCustomer.PoolCount > 0 Then

            ' NumericUpDown throws when Value falls outside Minimum..Maximum, so the pool number
            ' here must lie between 1 and PoolCount.
            nudPoolDescription.Minimum = 1
            nudPoolDescription.Maximum = PoolSettings.ActiveCustomer.PoolCount
            ' IsEnabled is cleared before Value is assigned. Assigning a different Value raises
            ' ValueChanged, so any handler of that event runs with the flag already False.
            PoolSettings.IsEnabled = False
            nudPoolDescription.Value = My.Forms.MainForm.SecondNumericUpDown2.Value

        Else

            ' Setting Maximum to 1 also pulls Minimum and Value down to 1 if they were higher, so
            ' assigning Value = 1 is always in range.
            nudPoolDescription.Maximum = 1
            PoolSettings.IsEnabled = False
            nudPoolDescription.Value = 1

        End If

    End Sub

End Class
