' Builds a plain-text dosing report for one row of one of six panels of chemical-entry controls on
' the form. For the chosen panel it reads that row's brand, product, concentration, reading and
' amount boxes and calls ValidateRow before any calculation. It then looks the product up in
' PoolSettings.ChemicalProducts by code and by the panel's purpose tag. The matched entry's
' EquivRatio, scaled by the concentration, gives a dose, and an optional dose-table entry gives a
' strength. A panel-specific FlowCurveSettings factor turns these into an amount, and the form's
' isRunning flag picks gram-and-ml or ounce output for every panel.
Partial Public Class MainForm2
    Inherits Form

    ''' <summary>
    ''' RowIndex selects the row within each panel's control arrays. PanelNumber, from 1 to 6,
    ''' selects which set of arrays, purpose tag and FlowCurveSettings factor is used. Every case
    ''' builds the text in the same order: header, product reference, reading, optional strength
    ''' line, amount, then the dose trailer on the same line as the amount.
    ''' </summary>
    Public Function BuildRowReport(ByVal RowIndex As Integer, ByVal PanelNumber As Integer) As String
        Dim row As Integer = RowIndex
        ' Used for every line break. The header is followed by a blank line, and the product
        ' reference and the reading line each end with one break.
        Dim newLine As String = vbCrLf

        ' percent and strength start at zero on each call. They stay zero when the concentration
        ' box is disabled or shows the X050 text, or when the product is not one of the three
        ' dose-table products, and the later percent > 0 and strength > 0 tests depend on that.
        Dim percent As Integer, strength As Single
        Dim volume As Single = 0
        ' dose stays 0 when no catalog entry matches, so the gram amount then prints as 0.00 and
        ' the trailer as 0.0000.
        Dim dose As Single = 0
        Dim percentText As String
        Dim category As String
        Dim report As String = ""

        ' Each case is a self-contained copy of the same steps. Only the control arrays, the
        ' purpose tag and the FlowCurveSettings factor differ, so a change to the layout or the
        ' arithmetic has to be repeated in all six cases.
        Select Case PanelNumber

            Case 1
                ' An empty brand box makes the header use the localized T0873 text instead.
                If BrandBoxes1(row).Text <> "" Then
                    report = BrandBoxes1(row).Text
                Else
                    report = Utilities.GetLocalizedString("T0873")
                End If
                ' Validation runs after the header is chosen, so a row that fails still reports
                ' its brand. The early return skips the lookup and every amount, and ends with the
                ' H071 and H072 texts separated by a blank line.
                If Not ValidateRow(row, PanelNumber) Then
                    Return report & Utilities.GetLocalizedString("X051") & Utilities.GetLocalizedString("H071") & newLine & newLine & Utilities.GetLocalizedString("H072")
                End If
                ' X051 sits between the header and the product code here and again before the
                ' amount further down.
                report = report & Utilities.GetLocalizedString("X051") & ProductBoxes1(row).Text
                ' Panel 1 only considers catalog entries whose Purpose is pHm. A product code
                ' listed only under another purpose is not found from this panel.
                category = "pHm"
                ' Concentration is read only when the box is enabled and does not show the X050
                ' text. The percent sign is removed and CInt converts the rest. Non-numeric text
                ' makes CInt throw, and a fraction is rounded to the nearest integer with ties to
                ' even, so 12.5% is used as 12 while the header still shows 12.5.
                If ConcentrationBoxes1(row).Enabled And Not ConcentrationBoxes1(row).Text = Utilities.GetLocalizedString("X050") Then
                    percentText = ConcentrationBoxes1(row).Text.Replace("%", "")
                    percent = CInt(percentText)
                    ' The separate space literal plus the space inside the bracket literal put two
                    ' spaces before the bracket, e.g. a code followed by "  (12%)".
                    report = report & " " & " (" & percentText & "%)"
                End If
                report = report & newLine & newLine

                ' Products are searched from index 1 up to LastProductIndex. A product beyond
                ' that index is never matched.
                For i = 1 To PoolSettings.LastProductIndex
                    ' Both code and purpose must match, and Exit For stops at the first such
                    ' entry, so a later duplicate with the same code and purpose is ignored. With
                    ' no match, dose and strength stay 0 and the H073 line is left out.
                    If ProductBoxes1(row).Text = PoolSettings.ChemicalProducts(i).Code And category = PoolSettings.ChemicalProducts(i).Purpose Then
                        ' The H073 text is requested with the |1 token and the entry's Sku, and
                        ' this product line ends with one break.
                        report = report & Utilities.GetLocalizedString("H073", "|1", PoolSettings.ChemicalProducts(i).Sku) & newLine
                        ' percent serves twice: as a direct index into one of the dose tables and
                        ' as the divisor scaling EquivRatio. It must therefore lie within the
                        ' bounds of whichever table is indexed.
                        If percent > 0 Then
                            ' Only products whose code equals the localized T0036, T0038 or T0028
                            ' text get a strength. Any other code leaves strength at 0, which
                            ' suppresses both the strength line and the volume figure.
                            Select Case ProductBoxes1(row).Text
                                Case Utilities.GetLocalizedString("T0036")
                                    ' The table is chosen by the product text alone, not by the
                                    ' panel, so the same three tables serve all six panels.
                                    strength = PoolSettings.ChlorineDoseTable(percent)

                                Case Utilities.GetLocalizedString("T0038")
                                    strength = PoolSettings.PhDoseTable(percent)

                                Case Utilities.GetLocalizedString("T0028")
                                    strength = PoolSettings.AlkalinityDoseTable(percent)
                            End Select
                            ' 100 / percent is floating-point division, so weaker products get a
                            ' larger dose. EquivRatio 1.5 at 50% gives 1.5 * 2 = 3.0, at 100% it
                            ' stays 1.5, and at 25% it becomes 6.0.
                            dose = PoolSettings.ChemicalProducts(i).EquivRatio * (100 / percent)
                        Else
                            ' With no usable concentration the entry's EquivRatio is taken
                            ' unscaled, the same result as a 100% product.
                            dose = PoolSettings.ChemicalProducts(i).EquivRatio
                        End If
                        Exit For
                    End If
                Next
                ' The reading line is written whether or not a catalog entry matched.
                report = report & Utilities.GetLocalizedString("T0878") & PoolSettings.SpaceText & ReadingBoxes1(row).Text
                ' The amount box is appended only while visible. Its text is copied as entered,
                ' and only the unit label follows isRunning: g when True, oz otherwise.
                If WeightBoxes1(row).Visible Then
                    If isRunning Then
                        report = report & "   (" & WeightBoxes1(row).Text & " g)"
                    ElseIf isRunning = False Then
                        report = report & "   (" & WeightBoxes1(row).Text & " oz)"
                    End If
                End If
                report = report & newLine
                ' The strength line appears only after a dose table gave a positive value, with
                ' three decimals, e.g. 1.2 prints as 1.200.
                If strength > 0 Then
                    report = report & Utilities.GetLocalizedString("T0874") & " = " & Format(strength, "0.000") & newLine
                End If
                ' No break follows the amount, so the dose trailer appended at the end continues
                ' this same line.
                report = report & Utilities.GetLocalizedString("X051")

                ' With isRunning True the amount is PhReducerFactor times dose in grams, and that
                ' amount divided by strength gives the ml figure. Factor 10 and dose 3.0 give
                ' 30.00 g, and with strength 1.2 the volume is 30 / 1.2 = 25.00 ml.
                If isRunning Then
                    report = report & Utilities.GetLocalizedString("T0875") & PoolSettings.SpaceText & Format(PoolSettings.FlowCurveSettings.PhReducerFactor * dose, "0.00") & " g"
                    If strength > 0 Then
                        volume = (PoolSettings.FlowCurveSettings.PhReducerFactor * dose) / strength
                        report = report & "    (" & Format(volume, "0.00") & " ml)"
                    End If
                ElseIf isRunning = False Then
                    ' Ounces are the same grams divided by CurrentAlkalinity.Target. With
                    ' 28.35 there, 56.7 g prints as 2.0000 oz.
                    report = report & Utilities.GetLocalizedString("T0875") & PoolSettings.SpaceText & Format(PoolSettings.FlowCurveSettings.PhReducerFactor * dose / PoolSettings.CurrentAlkalinity.Target, "0.0000") & " oz"
                    ' In ounce mode the same grams-per-strength volume is divided by
                    ' CurrentReadings.Temperature and labelled with TemperatureNote instead of ml.
                    ' For example, a volume of 25 with Temperature 5 prints 5.0000.
                    If strength > 0 Then
                        volume = (PoolSettings.FlowCurveSettings.PhReducerFactor * dose) / strength
                        report = report & "    (" & Format(volume / PoolSettings.CurrentReadings.Temperature, "0.0000") & " " & PoolSettings.CurrentReadings.TemperatureNote & ")"
                    End If
                End If

                ' The trailer shows the raw dose, before any FlowCurveSettings factor, with four
                ' decimals. Two SpaceText pads sit before T0876 and two before T0877, e.g. dose 3
                ' prints as 3.0000.
                report = report & PoolSettings.SpaceText & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0876") & PoolSettings.SpaceText & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0877") & " = " & Format(dose, "0.0000")
                ' Every case returns on its own, so the final Return is reached only for a panel
                ' number outside 1 to 6.
                Return report


            ' Panel 2 follows panel 1 step for step, with the *2 control arrays, the pHp purpose
            ' tag and PhIncreaserFactor.
            Case 2
                If BrandBoxes2(row).Text <> "" Then
                    report = BrandBoxes2(row).Text
                Else
                    report = Utilities.GetLocalizedString("T0873")
                End If
                ' The same ValidateRow call, given panel 2, decides whether this row gets amounts
                ' or only the H071 and H072 texts.
                If Not ValidateRow(row, PanelNumber) Then
                    Return report & Utilities.GetLocalizedString("X051") & Utilities.GetLocalizedString("H071") & newLine & newLine & Utilities.GetLocalizedString("H072")
                End If
                report = report & Utilities.GetLocalizedString("X051") & ProductBoxes2(row).Text
                ' Only entries tagged pHp are candidates, so the same product code can resolve
                ' here to a different entry, with its own Sku and EquivRatio, than in panel 1.
                category = "pHp"
                If ConcentrationBoxes2(row).Enabled And Not ConcentrationBoxes2(row).Text = Utilities.GetLocalizedString("X050") Then
                    percentText = ConcentrationBoxes2(row).Text.Replace("%", "")
                    ' A disabled box or the X050 text leaves percent at 0, so dose below becomes
                    ' the plain EquivRatio.
                    percent = CInt(percentText)
                    report = report & " " & " (" & percentText & "%)"
                End If
                report = report & newLine & newLine

                For i = 1 To PoolSettings.LastProductIndex
                    ' First match on code plus pHp wins, and the search covers indexes 1 to
                    ' LastProductIndex as in panel 1.
                    If ProductBoxes2(row).Text = PoolSettings.ChemicalProducts(i).Code And category = PoolSettings.ChemicalProducts(i).Purpose Then
                        report = report & Utilities.GetLocalizedString("H073", "|1", PoolSettings.ChemicalProducts(i).Sku) & newLine
                        If percent > 0 Then
                            Select Case ProductBoxes2(row).Text
                                Case Utilities.GetLocalizedString("T0036")
                                    strength = PoolSettings.ChlorineDoseTable(percent)

                                Case Utilities.GetLocalizedString("T0038")
                                    strength = PoolSettings.PhDoseTable(percent)

                                Case Utilities.GetLocalizedString("T0028")
                                    strength = PoolSettings.AlkalinityDoseTable(percent)

                            End Select
                            ' EquivRatio 0.8 at 40% gives 0.8 * 2.5 = 2.0.
                            dose = PoolSettings.ChemicalProducts(i).EquivRatio * (100 / percent)
                        Else
                            dose = PoolSettings.ChemicalProducts(i).EquivRatio
                        End If
                        Exit For
                    End If
                Next

                report = report & Utilities.GetLocalizedString("T0878") & PoolSettings.SpaceText & ReadingBoxes2(row).Text
                ' The unit label on WeightBoxes2 switches with isRunning exactly as in panel 1.
                If WeightBoxes2(row).Visible Then
                    If isRunning Then
                        report = report & "   (" & WeightBoxes2(row).Text & " g)"
                    ElseIf isRunning = False Then
                        report = report & "   (" & WeightBoxes2(row).Text & " oz)"
                    End If
                End If
                report = report & newLine
                If strength > 0 Then
                    report = report & Utilities.GetLocalizedString("T0874") & " = " & Format(strength, "0.000") & newLine
                End If
                report = report & Utilities.GetLocalizedString("X051")
                If isRunning Then
                    ' PhIncreaserFactor replaces PhReducerFactor in both the grams and the volume.
                    ' Factor 4 with dose 2.0 gives 8.00 g, and strength 0.5 gives 16.00 ml.
                    report = report & Utilities.GetLocalizedString("T0875") & PoolSettings.SpaceText & Format(PoolSettings.FlowCurveSettings.PhIncreaserFactor * dose, "0.00") & " g"
                    If strength > 0 Then
                        volume = (PoolSettings.FlowCurveSettings.PhIncreaserFactor * dose) / strength
                        report = report & "    (" & Format(volume, "0.00") & " ml)"
                    End If
                ElseIf isRunning = False Then
                    ' The ounce figure divides by the same shared CurrentAlkalinity.Target as the
                    ' other panels, so changing that target changes the ounce output of every
                    ' panel.
                    report = report & Utilities.GetLocalizedString("T0875") & PoolSettings.SpaceText & Format(PoolSettings.FlowCurveSettings.PhIncreaserFactor * dose / PoolSettings.CurrentAlkalinity.Target, "0.0000") & " oz"
                    If strength > 0 Then
                        volume = (PoolSettings.FlowCurveSettings.PhIncreaserFactor * dose) / strength
                        ' CurrentReadings.Temperature is also shared PoolSettings state, so its
                        ' value at the moment of the call sets this printed figure.
                        report = report & "    (" & Format(volume / PoolSettings.CurrentReadings.Temperature, "0.0000") & " " & PoolSettings.CurrentReadings.TemperatureNote & ")"
                    End If
                End If

                ' The trailer uses the unscaled dose, so it is identical for panels whose matched
                ' entries share an EquivRatio and percent, whatever their factors.
                report = report & PoolSettings.SpaceText & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0876") & PoolSettings.SpaceText & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0877") & " = " & Format(dose, "0.0000")
                Return report

            ' Panel 3 uses the *3 control arrays, the TAm purpose tag and AlkalinityReducerFactor.
            Case 3
                If BrandBoxes3(row).Text <> "" Then
                    report = BrandBoxes3(row).Text
                Else
                    report = Utilities.GetLocalizedString("T0873")
                End If
                If Not ValidateRow(row, PanelNumber) Then
                    Return report & Utilities.GetLocalizedString("X051") & Utilities.GetLocalizedString("H071") & newLine & newLine & Utilities.GetLocalizedString("H072")
                End If
                report = report & Utilities.GetLocalizedString("X051") & ProductBoxes3(row).Text
                ' A product code is found in this panel only if an entry with that code is tagged
                ' TAm.
                category = "TAm"
                If ConcentrationBoxes3(row).Enabled And Not ConcentrationBoxes3(row).Text = Utilities.GetLocalizedString("X050") Then
                    percentText = ConcentrationBoxes3(row).Text.Replace("%", "")
                    ' A value such as 30% becomes 30 and is used as both the table index and the
                    ' divisor of 100.
                    percent = CInt(percentText)
                    report = report & " " & " (" & percentText & "%)"
                End If
                report = report & newLine & newLine

                For i = 1 To PoolSettings.LastProductIndex
                    If ProductBoxes3(row).Text = PoolSettings.ChemicalProducts(i).Code And category = PoolSettings.ChemicalProducts(i).Purpose Then
                        report = report & Utilities.GetLocalizedString("H073", "|1", PoolSettings.ChemicalProducts(i).Sku) & newLine
                        ' When percent is 0 no dose table is consulted, so even a T0028 product
                        ' gets no strength line or volume from this panel.
                        If percent > 0 Then
                            Select Case ProductBoxes3(row).Text
                                Case Utilities.GetLocalizedString("T0036")
                                    strength = PoolSettings.ChlorineDoseTable(percent)

                                Case Utilities.GetLocalizedString("T0038")
                                    strength = PoolSettings.PhDoseTable(percent)

                                Case Utilities.GetLocalizedString("T0028")
                                    strength = PoolSettings.AlkalinityDoseTable(percent)

                            End Select
                            ' EquivRatio 2 at 80% gives 2 * 1.25 = 2.5.
                            dose = PoolSettings.ChemicalProducts(i).EquivRatio * (100 / percent)
                        Else
                            dose = PoolSettings.ChemicalProducts(i).EquivRatio
                        End If
                        ' Leaving at the first match keeps the H073 line from being appended more
                        ' than once.
                        Exit For
                    End If
                Next
                report = report & Utilities.GetLocalizedString("T0878") & PoolSettings.SpaceText & ReadingBoxes3(row).Text
                ' The amount box for this panel is WeightBoxes3. Its unit follows isRunning as in
                ' the other panels.
                If WeightBoxes3(row).Visible Then
                    If isRunning Then
                        report = report & "   (" & WeightBoxes3(row).Text & " g)"
                    ElseIf isRunning = False Then
                        report = report & "   (" & WeightBoxes3(row).Text & " oz)"
                    End If
                End If
                report = report & newLine
                If strength > 0 Then
                    report = report & Utilities.GetLocalizedString("T0874") & " = " & Format(strength, "0.000") & newLine
                End If
                report = report & Utilities.GetLocalizedString("X051")
                If isRunning Then
                    ' AlkalinityReducerFactor scales the dose here. Factor 2.5 and dose 4 give
                    ' 10.00 g.
                    report = report & Utilities.GetLocalizedString("T0875") & PoolSettings.SpaceText & Format(PoolSettings.FlowCurveSettings.AlkalinityReducerFactor * dose, "0.00") & " g"
                    If strength > 0 Then
                        ' With that 10 g and strength 2, the volume is 5.00 ml.
                        volume = (PoolSettings.FlowCurveSettings.AlkalinityReducerFactor * dose) / strength
                        report = report & "    (" & Format(volume, "0.00") & " ml)"
                    End If
                ElseIf isRunning = False Then
                    ' Four decimals are kept in ounce mode against two in gram mode.
                    report = report & Utilities.GetLocalizedString("T0875") & PoolSettings.SpaceText & Format(PoolSettings.FlowCurveSettings.AlkalinityReducerFactor * dose / PoolSettings.CurrentAlkalinity.Target, "0.0000") & " oz"
                    If strength > 0 Then
                        volume = (PoolSettings.FlowCurveSettings.AlkalinityReducerFactor * dose) / strength
                        report = report & "    (" & Format(volume / PoolSettings.CurrentReadings.Temperature, "0.0000") & " " & PoolSettings.CurrentReadings.TemperatureNote & ")"
                    End If
                End If

                ' The trailer closes the amount line with the unscaled dose.
                report = report & PoolSettings.SpaceText & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0876") & PoolSettings.SpaceText & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0877") & " = " & Format(dose, "0.0000")
                Return report


            ' Panel 4 uses the *4 control arrays, the TAp purpose tag and
            ' AlkalinityIncreaserFactor.
            Case 4
                If BrandBoxes4(row).Text <> "" Then
                    report = BrandBoxes4(row).Text
                Else
                    report = Utilities.GetLocalizedString("T0873")
                End If
                ' A failed check here returns before the TAp lookup, so no Sku or amount appears.
                If Not ValidateRow(row, PanelNumber) Then
                    Return report & Utilities.GetLocalizedString("X051") & Utilities.GetLocalizedString("H071") & newLine & newLine & Utilities.GetLocalizedString("H072")
                End If
                report = report & Utilities.GetLocalizedString("X051") & ProductBoxes4(row).Text
                ' Only entries with Purpose TAp can match in this panel.
                category = "TAp"
                If ConcentrationBoxes4(row).Enabled And Not ConcentrationBoxes4(row).Text = Utilities.GetLocalizedString("X050") Then
                    percentText = ConcentrationBoxes4(row).Text.Replace("%", "")
                    ' The integer percent must be positive and within table bounds to be used as
                    ' an index below.
                    percent = CInt(percentText)
                    report = report & " " & " (" & percentText & "%)"
                End If
                report = report & newLine & newLine

                For i = 1 To PoolSettings.LastProductIndex
                    If ProductBoxes4(row).Text = PoolSettings.ChemicalProducts(i).Code And category = PoolSettings.ChemicalProducts(i).Purpose Then
                        ' The product line appears once, for the first TAp entry with this code.
                        report = report & Utilities.GetLocalizedString("H073", "|1", PoolSettings.ChemicalProducts(i).Sku) & newLine
                        If percent > 0 Then
                            Select Case ProductBoxes4(row).Text
                                Case Utilities.GetLocalizedString("T0036")
                                    strength = PoolSettings.ChlorineDoseTable(percent)

                                Case Utilities.GetLocalizedString("T0038")
                                    strength = PoolSettings.PhDoseTable(percent)

                                Case Utilities.GetLocalizedString("T0028")
                                    strength = PoolSettings.AlkalinityDoseTable(percent)

                            End Select
                            ' EquivRatio 1.2 at 60% gives about 1.2 * 1.667 = 2.0.
                            dose = PoolSettings.ChemicalProducts(i).EquivRatio * (100 / percent)
                        Else
                            dose = PoolSettings.ChemicalProducts(i).EquivRatio
                        End If
                        Exit For
                    End If
                Next

                report = report & Utilities.GetLocalizedString("T0878") & PoolSettings.SpaceText & ReadingBoxes4(row).Text
                ' The WeightBoxes4 text is shown as entered, and only its unit label depends on
                ' isRunning.
                If WeightBoxes4(row).Visible Then
                    If isRunning Then
                        report = report & "   (" & WeightBoxes4(row).Text & " g)"
                    ElseIf isRunning = False Then
                        report = report & "   (" & WeightBoxes4(row).Text & " oz)"
                    End If
                End If
                report = report & newLine
                ' Skipped when no dose table applied, leaving the reading line directly followed
                ' by the X051 text.
                If strength > 0 Then
                    report = report & Utilities.GetLocalizedString("T0874") & " = " & Format(strength, "0.000") & newLine
                End If
                report = report & Utilities.GetLocalizedString("X051")
                If isRunning Then
                    ' AlkalinityIncreaserFactor scales the dose. Factor 3 and dose 2.0 give 6.00
                    ' g.
                    report = report & Utilities.GetLocalizedString("T0875") & PoolSettings.SpaceText & Format(PoolSettings.FlowCurveSettings.AlkalinityIncreaserFactor * dose, "0.00") & " g"
                    If strength > 0 Then
                        ' With 6 g and strength 1.5, the volume is 4.00 ml.
                        volume = (PoolSettings.FlowCurveSettings.AlkalinityIncreaserFactor * dose) / strength
                        report = report & "    (" & Format(volume, "0.00") & " ml)"
                    End If
                ElseIf isRunning = False Then
                    ' The ounce conversion depends on CurrentAlkalinity.Target in this panel as in
                    ' all others.
                    report = report & Utilities.GetLocalizedString("T0875") & PoolSettings.SpaceText & Format(PoolSettings.FlowCurveSettings.AlkalinityIncreaserFactor * dose / PoolSettings.CurrentAlkalinity.Target, "0.0000") & " oz"
                    If strength > 0 Then
                        volume = (PoolSettings.FlowCurveSettings.AlkalinityIncreaserFactor * dose) / strength
                        report = report & "    (" & Format(volume / PoolSettings.CurrentReadings.Temperature, "0.0000") & " " & PoolSettings.CurrentReadings.TemperatureNote & ")"
                    End If
                End If
                ' The dose trailer ends the report with no final line break.
                report = report & PoolSettings.SpaceText & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0876") & PoolSettings.SpaceText & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0877") & " = " & Format(dose, "0.0000")
                Return report

            ' Panel 5 uses the *5 control arrays, the CHp purpose tag and CalciumIncreaserFactor.
            Case 5
                If BrandBoxes5(row).Text <> "" Then
                    report = BrandBoxes5(row).Text
                Else
                    report = Utilities.GetLocalizedString("T0873")
                End If
                If Not ValidateRow(row, PanelNumber) Then
                    Return report & Utilities.GetLocalizedString("X051") & Utilities.GetLocalizedString("H071") & newLine & newLine & Utilities.GetLocalizedString("H072")
                End If
                report = report & Utilities.GetLocalizedString("X051") & ProductBoxes5(row).Text
                ' Catalog entries tagged CHp are the only candidates from this panel.
                category = "CHp"
                If ConcentrationBoxes5(row).Enabled And Not ConcentrationBoxes5(row).Text = Utilities.GetLocalizedString("X050") Then
                    percentText = ConcentrationBoxes5(row).Text.Replace("%", "")
                    ' CInt conversion here follows the same rounding and failure behaviour as in
                    ' panel 1.
                    percent = CInt(percentText)
                    report = report & " " & " (" & percentText & "%)"
                End If
                report = report & newLine & newLine

                For i = 1 To PoolSettings.LastProductIndex
                    If ProductBoxes5(row).Text = PoolSettings.ChemicalProducts(i).Code And category = PoolSettings.ChemicalProducts(i).Purpose Then
                        report = report & Utilities.GetLocalizedString("H073", "|1", PoolSettings.ChemicalProducts(i).Sku) & newLine
                        If percent > 0 Then
                            ' The dose table chosen still depends only on the product text
                            ' compared with T0036, T0038 and T0028.
                            Select Case ProductBoxes5(row).Text
                                Case Utilities.GetLocalizedString("T0036")
                                    strength = PoolSettings.ChlorineDoseTable(percent)

                                Case Utilities.GetLocalizedString("T0038")
                                    strength = PoolSettings.PhDoseTable(percent)

                                Case Utilities.GetLocalizedString("T0028")
                                    strength = PoolSettings.AlkalinityDoseTable(percent)

                            End Select
                            ' EquivRatio 5 at 50% gives 5 * 2 = 10.
                            dose = PoolSettings.ChemicalProducts(i).EquivRatio * (100 / percent)
                        Else
                            dose = PoolSettings.ChemicalProducts(i).EquivRatio
                        End If
                        Exit For
                    End If
                Next

                report = report & Utilities.GetLocalizedString("T0878") & PoolSettings.SpaceText & ReadingBoxes5(row).Text
                ' WeightBoxes5 is appended with g or oz according to isRunning, only while
                ' visible.
                If WeightBoxes5(row).Visible Then
                    If isRunning Then
                        report = report & "   (" & WeightBoxes5(row).Text & " g)"
                    ElseIf isRunning = False Then
                        report = report & "   (" & WeightBoxes5(row).Text & " oz)"
                    End If
                End If
                report = report & newLine
                If strength > 0 Then
                    report = report & Utilities.GetLocalizedString("T0874") & " = " & Format(strength, "0.000") & newLine
                End If
                report = report & Utilities.GetLocalizedString("X051")
                If isRunning Then
                    ' CalciumIncreaserFactor scales the dose. Factor 1.5 and dose 10 give 15.00 g.
                    report = report & Utilities.GetLocalizedString("T0875") & PoolSettings.SpaceText & Format(PoolSettings.FlowCurveSettings.CalciumIncreaserFactor * dose, "0.00") & " g"
                    If strength > 0 Then
                        ' With 15 g and strength 3, the volume is 5.00 ml.
                        volume = (PoolSettings.FlowCurveSettings.CalciumIncreaserFactor * dose) / strength
                        report = report & "    (" & Format(volume, "0.00") & " ml)"
                    End If
                ElseIf isRunning = False Then
                    ' The ounce amount divides the same gram figure by CurrentAlkalinity.Target.
                    report = report & Utilities.GetLocalizedString("T0875") & PoolSettings.SpaceText & Format(PoolSettings.FlowCurveSettings.CalciumIncreaserFactor * dose / PoolSettings.CurrentAlkalinity.Target, "0.0000") & " oz"
                    If strength > 0 Then
                        volume = (PoolSettings.FlowCurveSettings.CalciumIncreaserFactor * dose) / strength
                        report = report & "    (" & Format(volume / PoolSettings.CurrentReadings.Temperature, "0.0000") & " " & PoolSettings.CurrentReadings.TemperatureNote & ")"
                    End If
                End If

                ' The trailer still shows 10.0000 for the example above, since the factor is not
                ' applied to it.
                report = report & PoolSettings.SpaceText & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0876") & PoolSettings.SpaceText & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0877") & " = " & Format(dose, "0.0000")
                Return report

            ' Panel 6 uses the *6 control arrays, the ICA purpose tag and CyanuricIncreaserFactor.
            Case 6
                If BrandBoxes6(row).Text <> "" Then
                    report = BrandBoxes6(row).Text
                Else
                    report = Utilities.GetLocalizedString("T0873")
                End If
                If Not ValidateRow(row, PanelNumber) Then
                    Return report & Utilities.GetLocalizedString("X051") & Utilities.GetLocalizedString("H071") & newLine & newLine & Utilities.GetLocalizedString("H072")
                End If
                report = report & Utilities.GetLocalizedString("X051") & ProductBoxes6(row).Text
                ' Only entries with Purpose ICA can match in this panel.
                category = "ICA"
                If ConcentrationBoxes6(row).Enabled And Not ConcentrationBoxes6(row).Text = Utilities.GetLocalizedString("X050") Then
                    percentText = ConcentrationBoxes6(row).Text.Replace("%", "")
                    ' The converted percent drives both the table lookup and the division of 100
                    ' below.
                    percent = CInt(percentText)
                    report = report & " " & " (" & percentText & "%)"
                End If
                report = report & newLine & newLine

                For i = 1 To PoolSettings.LastProductIndex
                    ' Without a match dose stays 0, so this panel then prints a zero gram amount
                    ' and a 0.0000 trailer.
                    If ProductBoxes6(row).Text = PoolSettings.ChemicalProducts(i).Code And category = PoolSettings.ChemicalProducts(i).Purpose Then
                        report = report & Utilities.GetLocalizedString("H073", "|1", PoolSettings.ChemicalProducts(i).Sku) & newLine
                        If percent > 0 Then
                            Select Case ProductBoxes6(row).Text
                                Case Utilities.GetLocalizedString("T0036")
                                    strength = PoolSettings.ChlorineDoseTable(percent)

                                Case Utilities.GetLocalizedString("T0038")
                                    strength = PoolSettings.PhDoseTable(percent)

                                Case Utilities.GetLocalizedString("T0028")
                                    strength = PoolSettings.AlkalinityDoseTable(percent)

                            End Select
                            ' EquivRatio 0.5 at 20% gives 0.5 * 5 = 2.5.
                            dose = PoolSettings.ChemicalProducts(i).EquivRatio * (100 / percent)
                        Else
                            dose = PoolSettings.ChemicalProducts(i).EquivRatio
                        End If
                        Exit For
                    End If
                Next

                report = report & Utilities.GetLocalizedString("T0878") & PoolSettings.SpaceText & ReadingBoxes6(row).Text
                ' The unit label follows isRunning exactly as in the other five panels.
                If WeightBoxes6(row).Visible Then
                    If isRunning Then
                        report = report & "   (" & WeightBoxes6(row).Text & " g)"
                    ElseIf isRunning = False Then
                        report = report & "   (" & WeightBoxes6(row).Text & " oz)"
                    End If
                End If
                report = report & newLine
                If strength > 0 Then
                    report = report & Utilities.GetLocalizedString("T0874") & " = " & Format(strength, "0.000") & newLine
                End If
                report = report & Utilities.GetLocalizedString("X051")
                If isRunning Then
                    ' CyanuricIncreaserFactor scales the dose. Factor 2 and dose 2.5 give 5.00 g.
                    report = report & Utilities.GetLocalizedString("T0875") & PoolSettings.SpaceText & Format(PoolSettings.FlowCurveSettings.CyanuricIncreaserFactor * dose, "0.00") & " g"
                    If strength > 0 Then
                        ' With 5 g and strength 0.25, the volume is 20.00 ml.
                        volume = (PoolSettings.FlowCurveSettings.CyanuricIncreaserFactor * dose) / strength
                        report = report & "    (" & Format(volume, "0.00") & " ml)"
                    End If
                ElseIf isRunning = False Then
                    report = report & Utilities.GetLocalizedString("T0875") & PoolSettings.SpaceText & Format(PoolSettings.FlowCurveSettings.CyanuricIncreaserFactor * dose / PoolSettings.CurrentAlkalinity.Target, "0.0000") & " oz"
                    If strength > 0 Then
                        volume = (PoolSettings.FlowCurveSettings.CyanuricIncreaserFactor * dose) / strength
                        ' In ounce mode the same volume is divided by CurrentReadings.Temperature
                        ' and labelled with TemperatureNote.
                        report = report & "    (" & Format(volume / PoolSettings.CurrentReadings.Temperature, "0.0000") & " " & PoolSettings.CurrentReadings.TemperatureNote & ")"
                    End If
                End If

                ' The last panel's trailer uses the same SpaceText padding and four-decimal dose
                ' as every other panel.
                report = report & PoolSettings.SpaceText & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0876") & PoolSettings.SpaceText & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0877") & " = " & Format(dose, "0.0000")
                Return report

        End Select

        ' Reached only when PanelNumber is outside 1 to 6. No case ran, so report still holds its
        ' initial value.
        Return report

    End Function

End Class
