' Handles the reading-entry controls for pH, temperature, CaHard, TotAlk, TDS and ICA, along with
' the mode, check-box and interpretation-label events. Each keystroke is filtered as it is typed.
' On LostFocus the typed value is range-checked and written into the paired scroll bar. That
' scroll bar's ValueChanged handler then rewrites the text boxes, and their TextChanged handlers
' call GenerateInterpretation. Temperature, CaHard and TotAlk each have a main and a second box,
' both derived from one scroll value through Utilities conversions chosen by
' PoolSettings.SecondaryProfile.MainParameters. Clicks reveal lblInterpretation, and
' TimInterpretation hides it again.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class PoolChemistryForm
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Accepts digits, backspace and the characters held in PoolSettings.ReportTitle and
    ''' PoolSettings.ReportFooter. Any other key is swallowed by setting Handled.
    ''' </summary>
    Private Sub PhKeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtpH.KeyPress
        ' Asc gives the character code: 48 to 57 are the digits 0 to 9, and 8 is backspace.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		If ((KeyAscii < 48) Or (KeyAscii > 57)) And (KeyAscii <> 8) And (eventArgs.KeyChar <> PoolSettings.ReportTitle) And (eventArgs.KeyChar <> PoolSettings.ReportFooter) Then
			eventArgs.Handled = True
		Else
            ' For keys other than backspace, the text as it would read after the key is passed
            ' through ReplaceConfiguredSeparator and assigned to a Double. With Option Strict Off,
            ' a result that doesn't convert throws, and the Catch rejects the key.
            Try
                If KeyAscii <> 8 Then
                    Dim InputCheck As Double = Utilities.ReplaceConfiguredSeparator(txtpH.Text & eventArgs.KeyChar)
                End If
            Catch
                eventArgs.Handled = True
			End Try
		End If
    End Sub

    ''' <summary>
    ''' On leaving the box, the separator is normalised and values outside 6 to 9 are blanked.
    ''' Otherwise the pH is stored in hscpH as hundredths, so 7.45 becomes 745. Empty or unparseable
    ''' text makes CDbl throw, and the empty Catch leaves the box as typed. A value outside hscpH's
    ''' own Minimum/Maximum is dropped the same way.
    ''' </summary>
    Private Sub PhValidate(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtpH.LostFocus
        Try
            txtpH.Text = Utilities.ReplaceConfiguredSeparator(txtpH.Text)

            If CDbl(txtpH.Text) < 6 Or CDbl(txtpH.Text) > 9 Then
                txtpH.Text = ""
            Else
                hscpH.Value = CInt(CDbl(Utilities.ReplaceConfiguredSeparator(txtpH.Text)) * 100)
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Fires for typed and programmatic changes alike, so every rewrite of the box recomputes the
    ''' interpretation.
    ''' </summary>
    Private Sub PhChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtpH.TextChanged
        GenerateInterpretation()
    End Sub

    ''' <summary>
    ''' Rewrites both temperature boxes from one scroll value whose scale follows Temperature_Main.
    ''' In mode 1 the value is shown as it is; in mode 2 it is read as tenths, so 255 displays as
    ''' 25.5.
    ''' </summary>
    Private Sub UpdateTemperatureText(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles hscTemp.ValueChanged
        If PoolSettings.SecondaryProfile.MainParameters.Temperature_Main = 1 Then
            txtTempMain.Text = VB.Format(hscTemp.Value, "0")
        ElseIf PoolSettings.SecondaryProfile.MainParameters.Temperature_Main = 2 Then
            txtTempMain.Text = VB.Format(hscTemp.Value / 10, "0.0")
        End If

        ' The second box converts the same value. When Temperature_Second is 1, the value is
        ' divided by 10 and passed to CelsiusToFahrenheit; when it is 2, the raw value goes to
        ' FahrenheitToCelsius. Any other code leaves the box untouched.
        If PoolSettings.SecondaryProfile.MainParameters.Temperature_Second = 1 Then
            txtTempSecond.Text = VB.Format(Utilities.CelsiusToFahrenheit(CSng(hscTemp.Value / 10)), "0")
        ElseIf PoolSettings.SecondaryProfile.MainParameters.Temperature_Second = 2 Then
            txtTempSecond.Text = VB.Format(Utilities.FahrenheitToCelsius(hscTemp.Value), "0.0")
        End If

    End Sub

    ''' <summary>
    ''' The main box shows the raw value, and the second box gets the ConvertConcentration result
    ''' for CaH_2 in the unit set by Concentr_Second. The main-box write raises ParametersChanged
    ''' and thus GenerateInterpretation.
    ''' </summary>
    Private Sub CaHardScrolled(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles hscCaHard.ValueChanged
        txtCaHardMain.Text = VB.Format(hscCaHard.Value, "0")
        txtCaHardSecond.Text = Utilities.ConvertConcentration(hscCaHard.Value, Utilities.UnitConversionMode.MainToSecond, PoolSettings.SecondaryProfile.MainParameters.Concentr_Second, Utilities.ConcentrationTarget.CaH_2)

    End Sub

    Private Sub TotAlkScrolled(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles hscTotAlk.ValueChanged

        txtTotAlkMain.Text = VB.Format(hscTotAlk.Value, "0")
        txtTotAlkSecond.Text = Utilities.ConvertConcentration(hscTotAlk.Value, Utilities.UnitConversionMode.MainToSecond, PoolSettings.SecondaryProfile.MainParameters.Concentr_Second, Utilities.ConcentrationTarget.TA_1)

        ' In manual mode, while grpStartParams is visible and PoolSettings.IsRunning is false, any
        ' TotAlk change locks the pH controls and swaps tsbStartParameters for tsbStartParamReset.
        ' The automatic branch of ModeChanged re-enables them.
        If (radManual.Checked) And (grpStartParams.Visible = True) And (Not PoolSettings.IsRunning) Then
            hscpH.Enabled = False
            txtpH.Enabled = False

            tsbStartParameters.Visible = False
            tsbStartParamReset.Visible = True
        End If

    End Sub

    Private Sub TdsScrolled(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles hscTDS.ValueChanged
        txtTDS.Text = VB.Format(hscTDS.Value, "0")
    End Sub

    Private Sub IcaScrolled(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles hscICA.ValueChanged
        txtICA.Text = VB.Format(hscICA.Value, "0")
    End Sub

    ''' <summary>
    ''' Only digits and backspace get through, so this box takes whole numbers only; separator
    ''' characters are refused here, unlike in txtpH.
    ''' </summary>
    Private Sub CaHardKeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtCaHardMain.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        If ((KeyAscii < 48) Or (KeyAscii > 57)) And (KeyAscii <> 8) Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Accepts 0 to 1000 and hands the number to hscCaHard, whose ValueChanged handler rewrites
    ''' both boxes; out-of-range input clears both. Empty text makes CDbl throw and is silently
    ''' ignored.
    ''' </summary>
    Private Sub CaHardValidate(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCaHardMain.LostFocus
        Try
            If CDbl(txtCaHardMain.Text) < 0 Or CDbl(txtCaHardMain.Text) > 1000 Then
                txtCaHardMain.Text = ""
                txtCaHardSecond.Text = ""
            Else
                ' Setting Value to the number the scroll bar already holds raises no ValueChanged,
                ' so the second box is not refreshed in that case.
                hscCaHard.Value = CInt(txtCaHardMain.Text)

            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub TotAlkKeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTotAlkMain.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        If ((KeyAscii < 48) Or (KeyAscii > 57)) And (KeyAscii <> 8) Then
            eventArgs.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Same pattern as CaHardValidate, with an upper limit of 800.
    ''' </summary>
    Private Sub TotAlkValidate(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTotAlkMain.LostFocus
        Try
            If CDbl(txtTotAlkMain.Text) < 0 Or CDbl(txtTotAlkMain.Text) > 800 Then
                txtTotAlkMain.Text = ""
                txtTotAlkSecond.Text = ""
            Else
                hscTotAlk.Value = CInt(txtTotAlkMain.Text)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub TotAlkChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTotAlkMain.TextChanged
        GenerateInterpretation()
    End Sub

    Private Sub TdsKeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTDS.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        If ((KeyAscii < 48) Or (KeyAscii > 57)) And (KeyAscii <> 8) Then
            eventArgs.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Range 0 to 12000. Only txtTDS is cleared, since TDS has a single box.
    ''' </summary>
    Private Sub TdsValidate(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTDS.LostFocus
        Try
            If CDbl(txtTDS.Text) < 0 Or CDbl(txtTDS.Text) > 12000 Then
                txtTDS.Text = ""
            Else
                hscTDS.Value = CInt(txtTDS.Text)
            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub TdsChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTDS.TextChanged
        GenerateInterpretation()
    End Sub

    Private Sub IcaKeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtICA.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        If ((KeyAscii < 48) Or (KeyAscii > 57)) And (KeyAscii <> 8) Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Range 0 to 300 for the single ICA box.
    ''' </summary>
    Private Sub IcaValidate(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtICA.LostFocus
        Try
            If CDbl(txtICA.Text) < 0 Or CDbl(txtICA.Text) > 300 Then
                txtICA.Text = ""
            Else
                hscICA.Value = CInt(txtICA.Text)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub IcaChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtICA.TextChanged
        GenerateInterpretation()
    End Sub

    ''' <summary>
    ''' The filter depends on Temperature_Main. Mode 2 allows the ReportTitle/ReportFooter
    ''' characters and checks that the resulting text converts; mode 1 allows whole digits only. Any
    ''' other mode code lets every key through.
    ''' </summary>
    Private Sub TempMainKeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTempMain.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        If PoolSettings.SecondaryProfile.MainParameters.Temperature_Main = 2 Then
            If ((KeyAscii < 48) Or (KeyAscii > 57)) And (KeyAscii <> 8) And (eventArgs.KeyChar <> PoolSettings.ReportTitle) And (eventArgs.KeyChar <> PoolSettings.ReportFooter) Then
                eventArgs.Handled = True
            Else
                Try
                    If KeyAscii <> 8 Then
                        Dim InputCheck As Double = Utilities.ReplaceConfiguredSeparator(txtTempMain.Text & eventArgs.KeyChar)
                    End If
                Catch
                    eventArgs.Handled = True
                End Try
            End If
        ElseIf PoolSettings.SecondaryProfile.MainParameters.Temperature_Main = 1 Then
            If ((KeyAscii < 48) Or (KeyAscii > 57)) And (KeyAscii <> 8) Then
                eventArgs.Handled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Mode 2 accepts 2 to 50 and stores tenths, so 25.5 becomes 255. Mode 1 accepts 36 to 122 and
    ''' stores the number directly. These match the scales UpdateTemperatureText reads back.
    ''' </summary>
    Private Sub TempMainValidate(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTempMain.LostFocus
        Try
            If PoolSettings.SecondaryProfile.MainParameters.Temperature_Main = 2 Then

                txtTempMain.Text = Utilities.ReplaceConfiguredSeparator(txtTempMain.Text)

                If CDbl(txtTempMain.Text) < 2 Or CDbl(txtTempMain.Text) > 50 Then
                    txtTempMain.Text = ""
                    txtTempSecond.Text = ""
                Else
                    hscTemp.Value = CInt(CDbl(txtTempMain.Text) * 10)
                End If
            ElseIf PoolSettings.SecondaryProfile.MainParameters.Temperature_Main = 1 Then

                If CDbl(txtTempMain.Text) < 36 Or CDbl(txtTempMain.Text) > 122 Then
                    txtTempMain.Text = ""
                    txtTempSecond.Text = ""
                Else
                    hscTemp.Value = CInt(txtTempMain.Text)
                End If
            End If

        Catch ex As Exception
        End Try
    End Sub

    Private Sub TempMainChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTempMain.TextChanged
        GenerateInterpretation()
    End Sub

    Private Sub TempSecondKeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTempSecond.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        If PoolSettings.SecondaryProfile.MainParameters.Temperature_Second = 2 Then
            If ((KeyAscii < 48) Or (KeyAscii > 57)) And (KeyAscii <> 8) And (eventArgs.KeyChar <> PoolSettings.ReportTitle) And (eventArgs.KeyChar <> PoolSettings.ReportFooter) Then
                eventArgs.Handled = True
            Else
                Try
                    If KeyAscii <> 8 Then
                        Dim InputCheck As Double = Utilities.ReplaceConfiguredSeparator(txtTempSecond.Text & eventArgs.KeyChar)
                    End If
                Catch
                    eventArgs.Handled = True
                End Try
            End If
        ElseIf PoolSettings.SecondaryProfile.MainParameters.Temperature_Second = 1 Then
            If ((KeyAscii < 48) Or (KeyAscii > 57)) And (KeyAscii <> 8) Then
                eventArgs.Handled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Converts the second-unit entry back to the scroll scale. Mode 1 accepts 36 to 122, converts
    ''' with FahrenheitToCelsius and multiplies by 10, with CInt rounding halves to even. Mode 2
    ''' accepts 2 to 50 and stores CelsiusToFahrenheit of it, rounded by CInt.
    ''' </summary>
    Private Sub TempSecondValidate(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTempSecond.LostFocus
        Try
            If PoolSettings.SecondaryProfile.MainParameters.Temperature_Second = 1 Then
                ' Empty text is checked first, so clearing the second box also clears the main box
                ' instead of reaching CDbl's exception.
                If txtTempSecond.Text = "" Then
                    txtTempMain.Text = ""
                ElseIf CDbl(txtTempSecond.Text) < 36 Or CDbl(txtTempSecond.Text) > 122 Then
                    txtTempSecond.Text = ""
                    txtTempMain.Text = ""
                Else
                    hscTemp.Value = CInt(Utilities.FahrenheitToCelsius(CSng(txtTempSecond.Text)) * 10)
                End If
            ElseIf PoolSettings.SecondaryProfile.MainParameters.Temperature_Second = 2 Then
                If txtTempSecond.Text = "" Then
                    txtTempMain.Text = ""
                Else
                    txtTempSecond.Text = Utilities.ReplaceConfiguredSeparator(txtTempSecond.Text)
                    If CDbl(txtTempSecond.Text) < 2 Or CDbl(txtTempSecond.Text) > 50 Then
                        txtTempSecond.Text = ""
                        txtTempMain.Text = ""
                    Else
                        hscTemp.Value = CInt(Utilities.CelsiusToFahrenheit(CSng(txtTempSecond.Text)))
                    End If
                End If

            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Unlike txtCaHardMain, this box also accepts the ReportTitle/ReportFooter characters and
    ''' applies the same would-be-text conversion check as PhKeyPress.
    ''' </summary>
    Private Sub CaHardSecondKeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtCaHardSecond.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        If ((KeyAscii < 48) Or (KeyAscii > 57)) And (KeyAscii <> 8) And (eventArgs.KeyChar <> PoolSettings.ReportTitle) And (eventArgs.KeyChar <> PoolSettings.ReportFooter) Then
            eventArgs.Handled = True
        Else
            Try
                If KeyAscii <> 8 Then
                    Dim InputCheck As Double = Utilities.ReplaceConfiguredSeparator(txtCaHardSecond.Text & eventArgs.KeyChar)
                End If
            Catch
                eventArgs.Handled = True
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Converts the typed second-unit value back with SecondToMain and rounds it with CInt. The
    ''' result is range-checked in main units (0 to 1000), not as typed. If the scroll value
    ''' changes, CaHardScrolled then replaces the typed text with the re-converted value.
    ''' </summary>
    Private Sub CaHardSecondValidate(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCaHardSecond.LostFocus
        Try
            If txtCaHardSecond.Text = "" Then
                txtCaHardMain.Text = ""
            Else
                    txtCaHardSecond.Text = Utilities.ReplaceConfiguredSeparator(txtCaHardSecond.Text)

                    Dim concentrValue As Integer
                    concentrValue = CInt(Utilities.ConvertConcentration(CSng(txtCaHardSecond.Text), Utilities.UnitConversionMode.SecondToMain, PoolSettings.SecondaryProfile.MainParameters.Concentr_Second, Utilities.ConcentrationTarget.CaH_2))

                    If concentrValue < 0 Or concentrValue > 1000 Then
                        txtCaHardSecond.Text = ""
                        txtCaHardMain.Text = ""
                    Else
                        hscCaHard.Value = concentrValue
                    End If
                End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub TotAlkSecondKeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTotAlkSecond.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        If ((KeyAscii < 48) Or (KeyAscii > 57)) And (KeyAscii <> 8) And (eventArgs.KeyChar <> PoolSettings.ReportTitle) And (eventArgs.KeyChar <> PoolSettings.ReportFooter) Then
            eventArgs.Handled = True
        Else
            Try
                If KeyAscii <> 8 Then
                    Dim InputCheck As Double = Utilities.ReplaceConfiguredSeparator(txtTotAlkSecond.Text & eventArgs.KeyChar)
                End If
            Catch
                eventArgs.Handled = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same conversion path as CaHardSecondValidate, using TA_1 and a main-unit limit of 800.
    ''' </summary>
    Private Sub TotAlkSecondValidate(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTotAlkSecond.LostFocus
        Try
            If txtTotAlkSecond.Text = "" Then
                txtTotAlkMain.Text = ""
            Else
                    txtTotAlkSecond.Text = Utilities.ReplaceConfiguredSeparator(txtTotAlkSecond.Text)

                    Dim concentrValue As Integer
                    concentrValue = CInt(Utilities.ConvertConcentration(CSng(txtTotAlkSecond.Text), Utilities.UnitConversionMode.SecondToMain, PoolSettings.SecondaryProfile.MainParameters.Concentr_Second, Utilities.ConcentrationTarget.TA_1))

                    If concentrValue < 0 Or concentrValue > 800 Then
                        txtTotAlkSecond.Text = ""
                        txtTotAlkMain.Text = ""
                    Else
                        hscTotAlk.Value = concentrValue
                    End If
                End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Handles only radAutomatic.CheckedChanged, which fires both when it gains and when it loses
    ''' the check. The manual branch therefore runs when radAutomatic turns unchecked while
    ''' radManual is checked.
    ''' </summary>
    Private Sub ModeChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles radAutomatic.CheckedChanged
        If radAutomatic.Checked = True Then
            grpStartParameters.Enabled = False

            grpStartCorrection.Text = Utilities.GetLocalizedString("T1063")
            tsbStartCorrection.ToolTipText = Utilities.GetLocalizedString("T1064")

            tsbStartParameters.Visible = True
            tsbStartParamReset.Visible = False

            ' Re-enables the TotAlk and pH controls that TotAlkScrolled may have locked in manual
            ' mode.
            hscTotAlk.Enabled = True
            txtTotAlkMain.Enabled = True
            txtTotAlkSecond.Enabled = True

            hscpH.Enabled = True
            txtpH.Enabled = True

        ElseIf radManual.Checked = True Then
            ' Manual mode opens grpStartParameters but leaves the pH and TotAlk controls as they
            ' are; the locking happens later in TotAlkScrolled.
            grpStartParameters.Enabled = True

            grpStartCorrection.Text = Utilities.GetLocalizedString("T1082")
            tsbStartCorrection.ToolTipText = Utilities.GetLocalizedString("T1084")

            tsbStartParameters.Visible = True
            tsbStartParamReset.Visible = False
        End If

    End Sub

    Private Sub ParametersChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCaHardMain.TextChanged
        GenerateInterpretation()
    End Sub
    ''' <summary>
    ''' Checking saves the current scroll value in _savedTdsValue, forces 1000 and locks both TDS
    ''' controls; unchecking restores the saved value. These value changes flow through TdsScrolled
    ''' and TdsChanged, so the interpretation is updated before RecalculateGridResults runs.
    ''' </summary>
    Private Sub TdsUnknownChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkTDSunknown.CheckedChanged
        
        If chkTDSunknown.Checked = True Then

            _savedTdsValue = hscTDS.Value
            hscTDS.Value = 1000

            txtTDS.Enabled = False
            hscTDS.Enabled = False

            ' ShowNotes follows the check state directly.
            PoolSettings.CurrentOptions.ShowNotes = True
        ElseIf chkTDSunknown.Checked = False Then
            txtTDS.Enabled = True
            hscTDS.Value = _savedTdsValue
            hscTDS.Enabled = True

            PoolSettings.CurrentOptions.ShowNotes = False
        End If

        RecalculateGridResults()

    End Sub

    ''' <summary>
    ''' Works as a one-shot: the timer switches itself off, hides the interpretation label and
    ''' restores the click prompt from resource T1067.
    ''' </summary>
    Private Sub HideInterpretation(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TimInterpretation.Tick
        TimInterpretation.Enabled = False

        lblInterpretation.Visible = False

        lblClickForComment.Text = Utilities.GetLocalizedString("T1067")
        lblClickForComment.Visible = True
    End Sub


    ''' <summary>
    ''' ShowTotals mirrors the check box. The interpretation is regenerated before the grid is
    ''' recalculated.
    ''' </summary>
    Private Sub TaCorrectionChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkTAcorrection.CheckedChanged
        If chkTAcorrection.Checked = True Then
            PoolSettings.CurrentOptions.ShowTotals = True
        Else
            PoolSettings.CurrentOptions.ShowTotals = False
        End If

        GenerateInterpretation()
        RecalculateGridResults()
    End Sub


    ''' <summary>
    ''' Switching Enabled off and on restarts TimInterpretation. The label therefore stays visible
    ''' for a full interval counted from the latest click, and the click prompt is hidden meanwhile.
    ''' </summary>
    Private Sub ShowInterpretation1(ByVal sender As Object, ByVal e As System.EventArgs) Handles FlagGreen.Click
        lblInterpretation.Visible = True
        TimInterpretation.Enabled = False
        TimInterpretation.Enabled = True

        lblClickForComment.Text = ""
        lblClickForComment.Visible = False
    End Sub

    ''' <summary>
    ''' Same show-and-restart behaviour for FlagOrange clicks.
    ''' </summary>
    Private Sub ShowInterpretation2(ByVal sender As Object, ByVal e As System.EventArgs) Handles FlagOrange.Click
        lblInterpretation.Visible = True
        TimInterpretation.Enabled = False
        TimInterpretation.Enabled = True

        lblClickForComment.Text = ""
        lblClickForComment.Visible = False
    End Sub
    ''' <summary>
    ''' Same behaviour for FlagRed clicks.
    ''' </summary>
    Private Sub ShowInterpretation3(ByVal sender As Object, ByVal e As System.EventArgs) Handles FlagRed.Click
        lblInterpretation.Visible = True
        TimInterpretation.Enabled = False
        TimInterpretation.Enabled = True

        lblClickForComment.Text = ""
        lblClickForComment.Visible = False
    End Sub

    ''' <summary>
    ''' Same behaviour for FlagWarning clicks.
    ''' </summary>
    Private Sub ShowInterpretation4(ByVal sender As Object, ByVal e As System.EventArgs) Handles FlagWarning.Click
        lblInterpretation.Visible = True
        TimInterpretation.Enabled = False
        TimInterpretation.Enabled = True

        lblClickForComment.Text = ""
        lblClickForComment.Visible = False
    End Sub


    ''' <summary>
    ''' Clicks on grpSI, lblSI_is and lblSIvalue run the same routine as the flags.
    ''' </summary>
    Private Sub ShowInterpretation5(ByVal sender As Object, ByVal e As System.EventArgs) Handles grpSI.Click
        lblInterpretation.Visible = True
        TimInterpretation.Enabled = False
        TimInterpretation.Enabled = True

        lblClickForComment.Text = ""
        lblClickForComment.Visible = False
    End Sub

    Private Sub ShowInterpretation6(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSI_is.Click
        lblInterpretation.Visible = True
        TimInterpretation.Enabled = False
        TimInterpretation.Enabled = True

        lblClickForComment.Text = ""
        lblClickForComment.Visible = False
    End Sub

    Private Sub ShowInterpretation7(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSIvalue.Click
        lblInterpretation.Visible = True
        TimInterpretation.Enabled = False
        TimInterpretation.Enabled = True

        lblClickForComment.Text = ""
        lblClickForComment.Visible = False
    End Sub

    ''' <summary>
    ''' Clicking the prompt itself also reveals the label. The prompt stays hidden until
    ''' HideInterpretation restores it.
    ''' </summary>
    Private Sub ShowInterpretation8(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblClickForComment.Click
        lblInterpretation.Visible = True
        TimInterpretation.Enabled = False
        TimInterpretation.Enabled = True

        lblClickForComment.Text = ""
        lblClickForComment.Visible = False
    End Sub
End Class
