' Lays out the water-balance reading boxes and their unit labels, moves the reading sliders, and
' turns the typed readings into a saturation index shown with a coloured flag and localized text.
' The unit codes, parsed readings, pool geometry, product catalogs and customer profiles all live
' in PoolSettings, which these methods read and write. ApplyScrollBarPositions resets the
' temperature slider to its minimum, so ScrollNumbers has to run after it to put the slider back
' at a reading. GenerateInterpretation parses into PoolSettings.FillSettings, while
' CheckInputDataSI fills a PoolGeometry that CheckInputDataSItoProposedData and
' CheckIfInputValueAreDifferent then use. CheckIfInputValueAreDifferent pushes accepted changes
' back onto the sliders.
Partial Public Class PoolChemistryForm
    Inherits Form

    ''' <summary>
    ''' Places each reading box inside its panel and sets the unit captions. A box is centred when
    ''' only one unit is configured, or split to the panel's two edges when a second unit is set. It
    ''' also sets the temperature slider's range for the main unit.
    ''' </summary>
    Public Sub ApplyScrollBarPositions()

        '-- set textbox position
        txtpH.Left = pnlpH.Left + (pnlpH.Width / 2) - (txtpH.Width / 2)

        ' A non-zero second temperature unit switches to two boxes. The main box sits on the
        ' panel's left edge with its label 2 px to its right. The second box sits on the right
        ' edge with its label 2 px to its left.
        If PoolSettings.SecondaryProfile.MainParameters.Temperature_Second <> 0 Then
            txtTempMain.Left = pnlTemp.Left
            lblTempMain.Left = txtTempMain.Left + txtTempMain.Width + 2
            txtTempSecond.Left = pnlTemp.Left + pnlTemp.Width - txtTempSecond.Width
            lblTempSecond.Left = txtTempSecond.Left - lblTempSecond.Width - 2

            ' Both temperature unit codes index ProductDescriptions directly, so each code must be
            ' a valid index there.
            lblTempMain.Text = PoolSettings.ProductDescriptions(PoolSettings.SecondaryProfile.MainParameters.Temperature_Main)
            lblTempSecond.Text = PoolSettings.ProductDescriptions(PoolSettings.SecondaryProfile.MainParameters.Temperature_Second)

            txtTempSecond.Visible = True
            lblTempSecond.Visible = True
        Else
            ' With one unit the main box is centred and the second box and label are hidden. Their
            ' text is left as it was.
            txtTempMain.Left = pnlTemp.Left + (pnlTemp.Width / 2) - (txtTempMain.Width / 2)
            lblTempMain.Left = txtTempMain.Left + txtTempMain.Width + 2

            lblTempMain.Text = PoolSettings.ProductDescriptions(PoolSettings.SecondaryProfile.MainParameters.Temperature_Main)

            txtTempSecond.Visible = False
            lblTempSecond.Visible = False
        End If

        'define the max/min of the temperature slider
        'in fahrenheit | min 36 to max 122
        'in celcius  | min 20 to max 509
        If PoolSettings.SecondaryProfile.MainParameters.Temperature_Main = 1 Then
            'Fahreinheit
            hscTemp.Minimum = 36
            hscTemp.Maximum = 122
            ' Value is reset to Minimum on every call, so any earlier slider position is lost. If
            ' Temperature_Main is neither 1 nor 2, the range and value are left unchanged.
            hscTemp.Value = 36
            hscTemp.SmallChange = 1
            hscTemp.LargeChange = 1
        ElseIf PoolSettings.SecondaryProfile.MainParameters.Temperature_Main = 2 Then
            'Celcius
            hscTemp.Minimum = 20
            ' The Celsius slider counts tenths of a degree, since ScrollNumbers and
            ' CheckIfInputValueAreDifferent scale by 10. So 20 to 509 spans 2.0 to 50.9 degrees,
            ' and LargeChange 10 moves one whole degree.
            hscTemp.Maximum = 509
            hscTemp.Value = 20
            hscTemp.SmallChange = 1
            hscTemp.LargeChange = 10
        End If

        ' -- apply the setting for concentration unit
        Dim CaHardSecondAcronym As String = ""
        Dim TAcaCO3SecondAcronym As String = ""

        ' The second concentration unit code picks a ChemicalNames entry for each reading, and
        ' hardness and alkalinity differ for codes 2 (4 vs 6) and 3 (5 vs 7). A code outside 1 to
        ' 5 leaves both captions empty, yet the second boxes and labels are still shown.
        If PoolSettings.SecondaryProfile.MainParameters.Concentr_Second <> 0 Then
            Select Case PoolSettings.SecondaryProfile.MainParameters.Concentr_Second
                Case 1 ' ppm
                    CaHardSecondAcronym = PoolSettings.ChemicalNames(3)
                    TAcaCO3SecondAcronym = PoolSettings.ChemicalNames(3)
                Case 2  'mg/L
                    CaHardSecondAcronym = PoolSettings.ChemicalNames(4)
                    TAcaCO3SecondAcronym = PoolSettings.ChemicalNames(6)
                Case 3 ' mval
                    CaHardSecondAcronym = PoolSettings.ChemicalNames(5)
                    TAcaCO3SecondAcronym = PoolSettings.ChemicalNames(7)
                Case 4 ' ppth
                    CaHardSecondAcronym = PoolSettings.ChemicalNames(9)
                    TAcaCO3SecondAcronym = PoolSettings.ChemicalNames(9)
                Case 5 'ppb
                    CaHardSecondAcronym = PoolSettings.ChemicalNames(8)
                    TAcaCO3SecondAcronym = PoolSettings.ChemicalNames(8)
            End Select

            'Main unit parameters position for Water Hardness
            txtCaHardMain.Left = pnlCaHard.Left
            lblCaHardMain.Left = txtCaHardMain.Left + txtCaHardMain.Width + 2
            ' The main concentration code indexes ChemicalNames directly, and the caption ends in
            ' " (CaCO" so that the two labels placed next can complete it.
            lblCaHardMain.Text = PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main) & " (CaCO"
            ' Width is read only after Text is set, so lbl_CH_3 follows the width the label has
            ' with its new text. It overlaps by 5 px, and the bracket label overlaps lbl_CH_3 by 4
            ' px, so the three pieces line up as one caption.
            lbl_CH_3.Left = lblCaHardMain.Left + lblCaHardMain.Width - 5
            lbl_CH_CloseBracket.Left = lbl_CH_3.Left + lbl_CH_3.Width - 4


            'Second Unit parameter position for Water Hardness
            txtCaHardSecond.Left = pnlCaHard.Left + pnlCaHard.Width - txtCaHardSecond.Width
            ' The second label is placed against the left side of its box: its own width plus 2 px
            ' to the left of it.
            lblCaHardSecond.Left = txtCaHardSecond.Left - lblCaHardSecond.Width - 2
            lblCaHardSecond.Text = CaHardSecondAcronym

            txtCaHardSecond.Visible = True
            lblCaHardSecond.Visible = True

            'Main unit parameters position for Total Alkalinity
            txtTotAlkMain.Left = pnlTotAlk.Left
            lblTotAlkMain.Left = txtTotAlkMain.Left + txtTotAlkMain.Width + 2

            'Second Unit parameter position for Total Alkalinity
            txtTotAlkSecond.Left = pnlTotAlk.Left + pnlTotAlk.Width - txtTotAlkSecond.Width
            lblTotAlkSecond.Left = txtTotAlkSecond.Left - lblTotAlkSecond.Width - 2

            ' Alkalinity follows the same chain, and here too Text is set before
            ' lblTotAlkMain.Width is read for lbl_TA_3.
            lblTotAlkMain.Text = PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main) & " (CaCO"
            lbl_TA_3.Left = lblTotAlkMain.Left + lblTotAlkMain.Width - 5
            lbl_TA_CloseBracket.Left = lbl_TA_3.Left + lbl_TA_3.Width - 4

            lblTotAlkSecond.Text = TAcaCO3SecondAcronym

            txtTotAlkSecond.Visible = True
            lblTotAlkSecond.Visible = True

        Else

            'position for Calcium Hardness
            txtCaHardMain.Left = pnlCaHard.Left + (pnlCaHard.Width / 2) - (txtCaHardMain.Width / 2)
            lblCaHardMain.Left = txtCaHardMain.Left + txtCaHardMain.Width + 2
            lblCaHardMain.Text = PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main) & " (CaCO"
            lbl_CH_3.Left = lblCaHardMain.Left + lblCaHardMain.Width - 5
            lbl_CH_CloseBracket.Left = lbl_CH_3.Left + lbl_CH_3.Width - 4

            txtCaHardSecond.Visible = False
            lblCaHardSecond.Visible = False

            'position for Total Alkalinity
            txtTotAlkMain.Left = pnlTotAlk.Left + (pnlTotAlk.Width / 2) - (txtTotAlkMain.Width / 2)
            lblTotAlkMain.Left = txtTotAlkMain.Left + txtTotAlkMain.Width + 2

            lblTotAlkMain.Text = PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main) & " (CaCO"
            lbl_TA_3.Left = lblTotAlkMain.Left + lblTotAlkMain.Width - 5
            lbl_TA_CloseBracket.Left = lbl_TA_3.Left + lbl_TA_3.Width - 4

            txtTotAlkSecond.Visible = False
            lblTotAlkSecond.Visible = False

        End If

        'position for Total Dissolved Solids
        txtTDS.Left = pnlTDS.Left + (pnlTDS.Width / 2) - (txtTDS.Width / 2)
        lblTDS.Left = txtTDS.Left + txtTDS.Width + 2
        lblTDS.Text = PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main)

        'position for Cyanuric Acid
        txtICA.Left = pnlICA.Left + (pnlICA.Width / 2) - (txtICA.Width / 2)
        lblICA.Left = txtICA.Left + txtICA.Width + 2
        lblICA.Text = PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main)

    End Sub

    ''' <summary>
    ''' Moves the temperature slider to a reading given in the unit intTemperatureMainUnit,
    ''' converted to the slider's current unit. It then steps the hardness and alkalinity sliders
    ''' off and back so that their change handling runs again. A True null flag clears the
    ''' temperature boxes or skips that slider.
    ''' </summary>
    Public Sub ScrollNumbers(ByVal booTempIsNull As Boolean, _
                   ByVal booCHIsNull As Boolean, _
                   ByVal booTAIsNull As Boolean, _
                   ByVal intTemperatureMainUnit As Integer, _
                   ByVal intTemperatureMainValueScrollbar As Integer)

        ' A converted temperature is held within the slider's range. Any other value outside a
        ' slider's Minimum to Maximum throws here, and the empty Catch then skips every remaining
        ' step without notice.
        Try

            'Scroll Temperature
            If booTempIsNull = False Then
                ' Unit 2 means the incoming value is on the Celsius tenths scale, so it is divided
                ' by 10 before conversion; for example, 250 passes 25.0 degrees. Only converted
                ' results are clamped into the slider's range. A unit code other than 1 or 2, on
                ' either side, leaves the slider where it is.
                If intTemperatureMainUnit = 2 Then 'change only the slider to Celcius position
                    'change the position of the slider
                    If PoolSettings.SecondaryProfile.MainParameters.Temperature_Main = 2 Then 'celcius
                        hscTemp.Value = intTemperatureMainValueScrollbar
                    ElseIf PoolSettings.SecondaryProfile.MainParameters.Temperature_Main = 1 Then 'farheinheit
                        hscTemp.Value = Math.Max(hscTemp.Minimum, Math.Min(hscTemp.Maximum, Utilities.CelsiusToFahrenheit(intTemperatureMainValueScrollbar / 10)))
                    End If
                ElseIf intTemperatureMainUnit = 1 Then  'change only the slider to Fareinheit position
                    'change the position of the slider
                    If PoolSettings.SecondaryProfile.MainParameters.Temperature_Main = 2 Then 'celcius
                        ' The Fahrenheit reading is converted to Celsius and multiplied by 10 onto
                        ' the tenths scale before clamping.
                        hscTemp.Value = Math.Max(hscTemp.Minimum, Math.Min(hscTemp.Maximum, Utilities.FahrenheitToCelsius(intTemperatureMainValueScrollbar) * 10))
                    ElseIf PoolSettings.SecondaryProfile.MainParameters.Temperature_Main = 1 Then 'Farehinheit
                        hscTemp.Value = intTemperatureMainValueScrollbar
                    End If
                End If
            ElseIf booTempIsNull = True Then
                ' A null temperature only blanks both boxes; the slider keeps its position.
                txtTempMain.Text = ""
                txtTempSecond.Text = ""
            End If

            'Scroll Calcium Hardness
            If booCHIsNull = False Then
                ' Stepping +1 then -1 (or -1 then +1 at Maximum) ends on the same value but raises
                ' ValueChanged twice, so whatever the form does on a change runs again. The order
                ' keeps both steps within range. If Minimum equals Maximum, the -1 throws and the
                ' Catch ends the method.
                If hscCaHard.Value < hscCaHard.Maximum Then 'basically it adds 1
                    hscCaHard.Value += 1
                    hscCaHard.Value -= 1
                Else 'basically it substracts 1
                    hscCaHard.Value -= 1
                    hscCaHard.Value += 1
                End If
            End If

            'Scroll Total Alkalinity
            If booTAIsNull = False Then

                ' Same round-trip nudge as for calcium hardness, so the alkalinity value also ends
                ' where it started.
                If hscTotAlk.Value < hscTotAlk.Maximum Then 'basically it adds 1
                    hscTotAlk.Value += 1
                    hscTotAlk.Value -= 1
                Else 'basically it substracts 1
                    hscTotAlk.Value -= 1
                    hscTotAlk.Value += 1
                End If
            End If

        Catch

        End Try

    End Sub

    ''' <summary>
    ''' Shows exactly one of the five flag images and hides the other four. An AlertLevel value not
    ''' listed leaves every flag as it was.
    ''' </summary>
    Private Sub ChangeColorFlag(ByVal NewColor As AlertLevel)

        Select Case NewColor

            Case AlertLevel.Gray
                FlagGray.Visible = True
                FlagGreen.Visible = False
                FlagOrange.Visible = False
                FlagRed.Visible = False
                FlagWarning.Visible = False
            Case AlertLevel.Green
                FlagGray.Visible = False
                FlagGreen.Visible = True
                FlagOrange.Visible = False
                FlagRed.Visible = False
                FlagWarning.Visible = False
            Case AlertLevel.Orange
                FlagGray.Visible = False
                FlagGreen.Visible = False
                FlagOrange.Visible = True
                FlagRed.Visible = False
                FlagWarning.Visible = False
            Case AlertLevel.Red
                FlagGray.Visible = False
                FlagGreen.Visible = False
                FlagOrange.Visible = False
                FlagRed.Visible = True
                FlagWarning.Visible = False
            Case AlertLevel.Warning
                FlagGray.Visible = False
                FlagGreen.Visible = False
                FlagOrange.Visible = False
                FlagRed.Visible = False
                FlagWarning.Visible = True

        End Select

    End Sub

    ''' <summary>
    ''' Requires pH, temperature, hardness, alkalinity and TDS, with cyanuric acid optional. It
    ''' parses them into PoolSettings.FillSettings, computes the saturation index and shows it to
    ''' two decimals with a flag colour and localized advice. Missing input, input that fails to
    ''' parse, or the -1000 result all reset the display to the gray, blank state.
    ''' </summary>
    Public Sub GenerateInterpretation()

        Dim SngTempMain As Single
        Dim DecSIvalue As Decimal
        Dim CyanicAc As Integer

        'manage missing or not needed data
        CyanicAc = 0

        ' `And` evaluates all five tests. Any empty box leads to the Else branch, which hides the
        ' comment label but, unlike the other two reset paths, does not clear its text.
        If txtpH.Text <> "" And _
                txtTempMain.Text <> "" And _
                txtCaHardMain.Text <> "" And _
                txtTotAlkMain.Text <> "" And _
                txtTDS.Text <> "" Then

            Try

                ' When the CyA box is empty, -1 is passed if the TA-correction option (ShowTotals) is on and 0
                ' otherwise. CheckInputDataSI uses the same rule.
                If PoolSettings.CurrentOptions.ShowTotals = True And txtICA.Text = "" Then
                    CyanicAc = -1
                ElseIf txtICA.Text <> "" Then
                    CyanicAc = CType(txtICA.Text, Integer)
                End If

                ' The FillSettings fields hold readings under their own names: Width is pH, Height
                ' is temperature in the main unit, MinSize is hardness, MaxSize is alkalinity,
                ' StepSize is TDS and Count is cyanuric acid. Fields are written as each box
                ' parses, so a later failure leaves the earlier ones updated.
                PoolSettings.FillSettings.Width = CType(txtpH.Text, Single)
                PoolSettings.FillSettings.Height = CType(txtTempMain.Text, Single)
                PoolSettings.FillSettings.MinSize = CType(txtCaHardMain.Text, Integer)
                PoolSettings.FillSettings.MaxSize = CType(txtTotAlkMain.Text, Integer)
                PoolSettings.FillSettings.StepSize = CType(txtTDS.Text, Integer)
                PoolSettings.FillSettings.Count = CyanicAc

            Catch

                ' Any conversion failure clears the index and advice, shows the gray flag and
                ' leaves without calculating.
                lblSIvalue.Text = ""
                ChangeColorFlag(AlertLevel.Gray)
                lblInterpretation.Visible = False
                lblInterpretation.BackColor = Nothing
                lblInterpretation.Text = ""
                lblClickForComment.Text = ""
                lblClickForComment.Visible = False
                Exit Sub

            End Try

        Else


            lblSIvalue.Text = ""
            ChangeColorFlag(AlertLevel.Gray)
            lblInterpretation.Visible = False
            lblInterpretation.BackColor = Nothing
            lblInterpretation.Text = ""
            lblClickForComment.Visible = False

            Exit Sub

        End If


        Dim bAnswer As Boolean = False

        ' The correction flag here follows the checkbox, whereas CheckInputDataSI always passes
        ' True and CheckInputDataSItoProposedData passes ShowTotals.
        If (chkTAcorrection.Checked = True) Then
            bAnswer = True
        End If

        ' Only unit 1 is converted; every other code, including 0, is treated as Celsius.
        If PoolSettings.SecondaryProfile.MainParameters.Temperature_Main = 1 Then
            SngTempMain = Utilities.FahrenheitToCelsius(PoolSettings.FillSettings.Height)
        Else
            SngTempMain = PoolSettings.FillSettings.Height
        End If

        ' Multiplying by 100, applying CInt and dividing by 100 rounds to two decimals
        ' half-to-even: 0.1449 becomes 14.49, then 14, then 0.14, and 0.125 becomes 12.5, then 12,
        ' then 0.12. The -1000 result becomes exactly -100000 and back, so the next test still
        ' matches it.
        DecSIvalue = CDec(CInt(100 * Utilities.CalculateSaturationIndex(bAnswer, PoolSettings.FillSettings.Width, SngTempMain, PoolSettings.FillSettings.MinSize, PoolSettings.FillSettings.MaxSize, PoolSettings.FillSettings.Count, PoolSettings.FillSettings.StepSize)))

        DecSIvalue = DecSIvalue / 100

        ' -1000 is the result that marks no usable index, so the display goes back to gray and
        ' blank.
        If DecSIvalue = -1000 Then
            lblSIvalue.Text = ""
            ChangeColorFlag(AlertLevel.Gray)
            lblInterpretation.Visible = False
            lblInterpretation.BackColor = Nothing
            lblInterpretation.Text = ""
            lblClickForComment.Text = ""
            lblClickForComment.Visible = False
            Exit Sub
        End If

        ' Shown with two fixed decimals, so 0.1 is displayed as 0.10.
        lblSIvalue.Text = Format(CDec(DecSIvalue), "0.00")

        'Test for the SI value Green
        If CType(DecSIvalue, Double) > -0.2 And CType(DecSIvalue, Double) < 0.2 Then

            ChangeColorFlag(AlertLevel.Green)

            lblInterpretation.BackColor = Color.Green
            lblInterpretation.Text = Utilities.GetLocalizedString("T1031")

            'Test for SI value orange
        ElseIf CType(DecSIvalue, Double) > -0.5 And CType(DecSIvalue, Double) < 0.5 Then

            ' The bands work on distance from zero: below 0.2 is green, below 0.5 orange, below 1
            ' red, and anything else the warning flag. A boundary value falls into the outer band,
            ' so 0.20 is orange and 1.00 is a warning. The sign picks the text, so -0.35 shows
            ' T1033 and +0.35 shows T1035.
            ChangeColorFlag(AlertLevel.Orange)
            lblInterpretation.BackColor = Color.DarkOrange


            If DecSIvalue < 0 Then
                lblInterpretation.Text = Utilities.GetLocalizedString("T1032") & vbCr & Utilities.GetLocalizedString("T1033") _
                                                                 & vbCr & Utilities.GetLocalizedString("T1034")
            Else
                lblInterpretation.Text = Utilities.GetLocalizedString("T1032") & vbCr & Utilities.GetLocalizedString("T1035") _
                                                                 & vbCr & Utilities.GetLocalizedString("T1034")
            End If

            'Test for SI value Red
        ElseIf DecSIvalue > -1 And DecSIvalue < 1 Then

            ChangeColorFlag(AlertLevel.Red)
            lblInterpretation.BackColor = Color.Red

            If DecSIvalue < 0 Then
                lblInterpretation.Text = Utilities.GetLocalizedString("T1036") & vbCr & Utilities.GetLocalizedString("T1037") _
                                                                & vbCr & Utilities.GetLocalizedString("T1038")
            Else
                lblInterpretation.Text = Utilities.GetLocalizedString("T1039") & vbCr & Utilities.GetLocalizedString("T1037") _
                                                                & vbCr & Utilities.GetLocalizedString("T1038")
            End If

        ElseIf DecSIvalue <= -1 Or DecSIvalue >= 1 Then
            ' The warning band is only reached from 1 away from zero, and it uses the same red
            ' background as the red band, with a different flag.
            ChangeColorFlag(AlertLevel.Warning)
            lblInterpretation.BackColor = Color.Red

            If DecSIvalue < 0 Then
                lblInterpretation.Text = Utilities.GetLocalizedString("T1040") & vbCr & Utilities.GetLocalizedString("T1037") _
                                                                & vbCr & Utilities.GetLocalizedString("T1041")
            Else
                lblInterpretation.Text = Utilities.GetLocalizedString("T1042") & vbCr & Utilities.GetLocalizedString("T1037") _
                                                                & vbCr & Utilities.GetLocalizedString("T1041")
            End If

        End If

        lblInterpretation.Visible = True

        'timer on the the color
        TimInterpretation.Enabled = False
        ' Disabling and then enabling restarts the timer's interval, so each new interpretation
        ' gets a full period.
        TimInterpretation.Enabled = True

        'set the comment label
        lblClickForComment.Text = ""
        ' The comment label is cleared and hidden after every successful interpretation.
        lblClickForComment.Visible = False

    End Sub

    ''' <summary>
    ''' For each of the six product catalogs, copies the BrandName of the first available item into
    ''' the matching LabelSet field. Items are read from index 1 up to the count, so index 0 is
    ''' never used. A count of 0, or no available item, leaves that label with its previous value.
    ''' </summary>
    Public Sub CheckedAndUpdateParameterAvailability()

        Dim intCounter As Integer

        ' Exit For stops at the first available item, so later available items in the same catalog
        ' are never considered.
        For intCounter = 1 To CInt(PoolSettings.CurrentCounters.PhIncreaserCount)
            If PoolSettings.CatalogStore.PhIncreasers(intCounter).IsAvailable Then
                PoolSettings.LabelSet.Label1 = PoolSettings.CatalogStore.PhIncreasers(intCounter).BrandName
                Exit For
            End If
        Next
        For intCounter = 1 To CInt(PoolSettings.CurrentCounters.PhReducerCount)
            If PoolSettings.CatalogStore.PhReducers(intCounter).IsAvailable Then
                PoolSettings.LabelSet.Label2 = PoolSettings.CatalogStore.PhReducers(intCounter).BrandName
                Exit For
            End If
        Next
        For intCounter = 1 To CInt(PoolSettings.CurrentCounters.AlkalinityIncreaserCount)
            If PoolSettings.CatalogStore.AlkalinityIncreasers(intCounter).IsAvailable Then
                PoolSettings.LabelSet.Label3 = PoolSettings.CatalogStore.AlkalinityIncreasers(intCounter).BrandName
                Exit For
            End If
        Next
        For intCounter = 1 To CInt(PoolSettings.CurrentCounters.AlkalinityReducerCount)
            If PoolSettings.CatalogStore.AlkalinityReducers(intCounter).IsAvailable Then
                PoolSettings.LabelSet.Label4 = PoolSettings.CatalogStore.AlkalinityReducers(intCounter).BrandName
                Exit For
            End If
        Next
        For intCounter = 1 To CInt(PoolSettings.CurrentCounters.CalciumIncreaserCount)
            If PoolSettings.CatalogStore.CalciumIncreasers(intCounter).IsAvailable Then
                PoolSettings.LabelSet.Label5 = PoolSettings.CatalogStore.CalciumIncreasers(intCounter).BrandName
                Exit For
            End If
        Next
        For intCounter = 1 To CInt(PoolSettings.CurrentCounters.CyanuricIncreaserCount)
            If PoolSettings.CatalogStore.CyanuricIncreasers(intCounter).IsAvailable Then
                PoolSettings.LabelSet.Label6 = PoolSettings.CatalogStore.CyanuricIncreasers(intCounter).BrandName
                Exit For
            End If
        Next

    End Sub

    ''' <summary>
    ''' Copies the readings into the PoolGeometry fields passed to CalculateSaturationIndex. Length is
    ''' pH, Width is the Celsius temperature, Depth is calcium hardness, Shape is total alkalinity,
    ''' Corners is TDS and Capacity is cyanuric acid. Each field is written as it is read, so on
    ''' False the passed geometry may be partly updated.
    ''' </summary>
    Private Function CheckInputDataSI(ByRef Attributes As PoolSettings.PoolGeometry) As Boolean

        Try

            Attributes.Length = CSng(txtpH.Text)

            ' A unit code other than 1 or 2 leaves Width unchanged from whatever the geometry held
            ' before.
            If PoolSettings.SecondaryProfile.MainParameters.Temperature_Main = 2 Then 'Celsius
                Attributes.Width = CSng(txtTempMain.Text)
            ElseIf PoolSettings.SecondaryProfile.MainParameters.Temperature_Main = 1 Then 'Fareheinheit
                ' The Fahrenheit text goes through CInt, which rounds to whole degrees
                ' half-to-even before conversion, so "77.5" becomes 78 and "76.5" becomes 76.
                ' Celsius text keeps its fraction through CSng.
                Attributes.Width = Utilities.FahrenheitToCelsius(CInt(txtTempMain.Text))
            End If

            Attributes.Depth = CInt(txtCaHardMain.Text)
            Attributes.Shape = CInt(txtTotAlkMain.Text)
            Attributes.Corners = CInt(txtTDS.Text)

            If txtICA.Text <> "" Then
                Attributes.Capacity = CInt(txtICA.Text)
            ElseIf PoolSettings.CurrentOptions.ShowTotals = True Then
                Attributes.Capacity = -1
            Else
                Attributes.Capacity = 0
            End If
            ' This trial run always passes True for the correction flag and is used only to spot
            ' the -1000 result. Its value is not stored.
            Dim sngSItest As Single = Utilities.CalculateSaturationIndex(True, Attributes.Length, Attributes.Width, Attributes.Depth, Attributes.Shape, Attributes.Capacity, Attributes.Corners)


            If sngSItest = -1000 Then Return False

            Return True

        Catch

            ' Any conversion failure in the box texts above also ends up returning False.
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Fills the shared PoolSettings.PoolShape in place through CheckInputDataSI's ByRef parameter,
    ''' so on failure it may be partly updated. With Flag 1 it also shows the accepted label and
    ''' starts that label's timer; any other Flag value just returns True.
    ''' </summary>
    Private Function CheckInputDataSItoProposedData(ByVal Flag As Integer) As Boolean

        If CheckInputDataSI(PoolSettings.PoolShape) Then

            Dim decSInew As Single = Utilities.CalculateSaturationIndex(PoolSettings.CurrentOptions.ShowTotals, PoolSettings.PoolShape.Length, PoolSettings.PoolShape.Width, PoolSettings.PoolShape.Depth, PoolSettings.PoolShape.Shape, PoolSettings.PoolShape.Capacity, PoolSettings.PoolShape.Corners)

            If Flag = 1 Then

                'raise flag to self correction
                lblStartParamAccepted.Visible = True
                'set the timer for StartParamAccepted
                timStartParamAccepted.Enabled = True

            End If

            Return True

        Else

            ' Other open forms are closed before the message box, so the message is not left
            ' behind them.
            Utilities.CloseOpenForms()
            MessageBox.Show(Utilities.GetLocalizedString("M158"), Utilities.GetLocalizedString("M159"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Return False

        End If

    End Function

    ''' <summary>
    ''' Returns True only once the customer window is loaded (IsPrinting), with the customer's pool count
    ''' at least 1 and the selected pool's volume, usage and name filled in. For the automatic
    ''' correction its surface and sanitizer must also be set. Anything else returns False.
    ''' </summary>
    Private Function isConsistentReadyForcalculation(ByVal boothresholdInOutValuesEntered As Boolean) As Boolean

        If PoolSettings.IsPrinting Then

            If PoolSettings.ActiveCustomer.PoolCount >= 1 And boothresholdInOutValuesEntered Then

                ' The numeric up-down value picks the profile through Convert.ToInt32, which
                ' rounds half-to-even. Because `And` does not short-circuit, the profile is read
                ' for every condition even after one fails.
                If PoolSettings.CustomerProfiles(System.Convert.ToInt32(nudPoolDescription.Value)).Balance > 0D _
                    And PoolSettings.CustomerProfiles(System.Convert.ToInt32(nudPoolDescription.Value)).Usage > 0 _
                    And PoolSettings.CustomerProfiles(System.Convert.ToInt32(nudPoolDescription.Value)).Surface > 0 _
                    And PoolSettings.CustomerProfiles(System.Convert.ToInt32(nudPoolDescription.Value)).SanitizerKind > 0 _
                    And PoolSettings.CustomerProfiles(System.Convert.ToInt32(nudPoolDescription.Value)).Name <> "" Then
                    Return True

                End If

            ElseIf PoolSettings.ActiveCustomer.PoolCount >= 1 And Not boothresholdInOutValuesEntered Then

                If PoolSettings.CustomerProfiles(System.Convert.ToInt32(nudPoolDescription.Value)).Balance > 0D _
                   And PoolSettings.CustomerProfiles(System.Convert.ToInt32(nudPoolDescription.Value)).Usage > 0 _
                   And PoolSettings.CustomerProfiles(System.Convert.ToInt32(nudPoolDescription.Value)).Name <> "" Then
                    Return True
                End If

            End If

        End If

        'no threshold used and one next case
        Return False

    End Function

    ''' <summary>
    ''' Compares fresh readings (attributesIn) with kept ones (attributesKeep). Temperature (Width)
    ''' and TDS (Corners) are reported on any change, and hardness (Depth) and cyanuric acid
    ''' (Capacity) only when they rise. Each report shows a message, copies the new value into
    ''' attributesKeep and moves that slider. Every check runs, so one call can show up to four
    ''' messages, and True means none fired.
    ''' </summary>
    Private Function CheckIfInputValueAreDifferent(ByVal attributesIn As PoolSettings.PoolGeometry, ByVal attributesKeep As PoolSettings.PoolGeometry) As Boolean

        Dim strKeepValue As String
        Dim boolResult As Boolean = True

        If attributesIn.Width <> attributesKeep.Width Then

            ' A kept value below the new one picks M160, and one above picks M161. Equal values
            ' never reach this point.
            If attributesKeep.Width < attributesIn.Width Then
                strKeepValue = Utilities.GetLocalizedString("M160")
            Else
                strKeepValue = Utilities.GetLocalizedString("M161")
            End If
            Utilities.CloseOpenForms()
            MessageBox.Show(strKeepValue & PoolSettings.SpaceText & Utilities.GetLocalizedString("M162") & vbCrLf & vbCrLf & Utilities.GetLocalizedString("M163"), Utilities.GetLocalizedString("M164"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            attributesKeep.Width = attributesIn.Width
            ' Width is in Celsius. A Fahrenheit slider gets the converted value, and a Celsius
            ' slider gets tenths, so 25.3 becomes 253. Any other unit code leaves the slider
            ' alone.
            If PoolSettings.SecondaryProfile.MainParameters.Temperature_Main = 1 Then 'change the position of the slider
                hscTemp.Value = Utilities.CelsiusToFahrenheit(attributesIn.Width)
            ElseIf PoolSettings.SecondaryProfile.MainParameters.Temperature_Main = 2 Then

                hscTemp.Value = attributesIn.Width * 10
            End If
            boolResult = False

        End If

        If attributesIn.Corners <> attributesKeep.Corners Then

            If attributesKeep.Corners < attributesIn.Corners Then
                strKeepValue = Utilities.GetLocalizedString("M165") & vbCrLf & Utilities.GetLocalizedString("M166") & vbCrLf & Utilities.GetLocalizedString("M167")
            Else
                strKeepValue = Utilities.GetLocalizedString("M168") & vbCrLf & Utilities.GetLocalizedString("M169") & vbCrLf & Utilities.GetLocalizedString("M170")
            End If

            Utilities.CloseOpenForms()
            MessageBox.Show(strKeepValue & vbCrLf & vbCrLf & Utilities.GetLocalizedString("M171"), Utilities.GetLocalizedString("M172"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            attributesKeep.Corners = attributesIn.Corners
            ' The TDS slider takes the reading as is, with no scaling.
            hscTDS.Value = attributesIn.Corners
            boolResult = False

        End If

        If attributesIn.Depth > attributesKeep.Depth Then
            Utilities.CloseOpenForms()
            MessageBox.Show(Utilities.GetLocalizedString("M173") & PoolSettings.SpaceText & Utilities.GetLocalizedString("M174") & vbCrLf & vbCrLf & _
                            Utilities.GetLocalizedString("M175"), Utilities.GetLocalizedString("M176"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            attributesKeep.Depth = attributesIn.Depth
            hscCaHard.Value = attributesIn.Depth
            boolResult = False

        End If

        ' Capacity is -1 when the cyanuric acid box was empty with ShowTotals on, so a kept -1
        ' followed by any entered value counts as a rise.
        If attributesIn.Capacity > attributesKeep.Capacity Then

            Utilities.CloseOpenForms()
            Dim dr As DialogResult = MessageBox.Show(Utilities.GetLocalizedString("M177") & vbCrLf & Utilities.GetLocalizedString("M178") & vbCrLf & vbCrLf & Utilities.GetLocalizedString("M179"), Utilities.GetLocalizedString("M180"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            attributesKeep.Capacity = attributesIn.Capacity
            hscICA.Value = attributesIn.Capacity
            boolResult = False

        End If

        Return boolResult

    End Function

End Class
