' Calculates a dosing amount for the product selected in PagesGrid and sets up the form's controls
' when it loads. CalculateResult reads the volume and two dose fields, checks them, and reads the
' matching product record from file number 13. It picks a dosing mode from that record, confirms
' low maximum doses with the user, and writes the formatted amount into HeaderTextBox.
' HandleFormLoad fills labels, lists and print margins, and sets PoolSettings.IsReadOnly, which
' HandleFormClosed resets. The isDirty field stays True while load runs so the radio toggle
' handler ignores the initial check. The key handlers keep the combo boxes selectable only by
' arrow keys or mouse.
Partial Public Class MainForm4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every rejected input ends the same way: CloseOpenForms runs before the message box,
    ''' HeaderTextBox is cleared so no earlier result stays visible, and the sub exits.
    ''' </summary>
    Public Sub CalculateResult()
        '--- berechnet die Dosis und trägt diese in den rechten kleinen Rahmen ein ---

        Dim answer As DialogResult
        ' Stays Nothing when no mode branch matches, for example when IsDone is True but Month is
        ' 0. Select Case then matches no case, resultText stays Nothing and the header ends up
        ' empty.
        Dim Dosing_Mode As String
        Dim Product_Ind As Integer
        Dim Index As Integer
        Dim amount As Long
        Dim Reduzierung As Integer
        Dim currentDose As Integer
        Dim maxDose As Integer
        Dim volume As Decimal
        Dim resultText As String
        Dim enteredVolume As Decimal

        If CountTextBox.Text <> "" Then
            ' The separator is normalised and written back into the box before CDec parses it, so
            ' the user sees the text that was actually parsed.
            CountTextBox.Text = Utilities.ReplaceConfiguredSeparator(CountTextBox.Text)
            Try
                enteredVolume = CDec(CountTextBox.Text)
                ' The limits are checked after converting from the configured main unit into unit
                ' 2. The limit is then converted back into the main unit and formatted with
                ' "#,###", so the message quotes it in the user's own unit.
                If Utilities.ConvertVolumeUnits(enteredVolume, PoolSettings.SecondaryProfile.MainParameters.Volume_Main, 2) > 25000 Then
                    Utilities.CloseOpenForms()
                    MessageBox.Show(Utilities.GetLocalizedString("M001", "|1", Format(CLng(Utilities.ConvertVolumeUnits(25000, 2, PoolSettings.SecondaryProfile.MainParameters.Volume_Main)), "#,###"), "|2", CountLabel.Text), Utilities.GetLocalizedString("M002"), MessageBoxButtons.OK)
                    CountTextBox.Text = ""
                    HeaderTextBox.Text = ""
                    Exit Sub
                ElseIf Utilities.ConvertVolumeUnits(enteredVolume, PoolSettings.SecondaryProfile.MainParameters.Volume_Main, 2) < 4 Then
                    Utilities.CloseOpenForms()
                    MessageBox.Show(Utilities.GetLocalizedString("M003", "|1", Format(CLng(Utilities.ConvertVolumeUnits(4, 2, PoolSettings.SecondaryProfile.MainParameters.Volume_Main)), "#,###"), "|2", CountLabel.Text), Utilities.GetLocalizedString("M004"), MessageBoxButtons.OK)
                    CountTextBox.Text = ""
                    HeaderTextBox.Text = ""
                    Exit Sub
                End If
                ' Only values within 4 to 25000 in unit 2 get here, and this converted value is
                ' what the amount formulas use.
                volume = Utilities.ConvertVolumeUnits(enteredVolume, PoolSettings.SecondaryProfile.MainParameters.Volume_Main, 2)
            Catch
                CountTextBox.Text = ""
                Utilities.CloseOpenForms()
                MessageBox.Show(Utilities.GetLocalizedString("M005"), Utilities.GetLocalizedString("M006"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                HeaderTextBox.Text = ""
                Exit Sub
            End Try
        Else
            Utilities.CloseOpenForms()
            MessageBox.Show(Utilities.GetLocalizedString("M007"), Utilities.GetLocalizedString("M008"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            HeaderTextBox.Text = ""
            Exit Sub
        End If

        ' A value that is not an integer clears the box and exits without a message. An empty box
        ' is shown as "0", and maxDose keeps its default of 0, which triggers the low-dose prompt
        ' further down.
        If PageRangeTextBox.Text <> "" Then                                                   ' 1. Max. Dosierung (falls eingegeben)
            Try
                maxDose = CInt(PageRangeTextBox.Text.Trim)
            Catch
                PageRangeTextBox.Text = ""
                HeaderTextBox.Text = ""
                Exit Sub
            End Try
        Else
            PageRangeTextBox.Text = "0"
        End If

        ' Follows the same pattern for the current dose: bad text is cleared silently, and empty
        ' text becomes "0" with currentDose left at 0.
        If MarginTextBox.Text <> "" Then                                                      ' 2. Aktuelle Dosierung (falls eingegeben)
            Try
                currentDose = CInt(MarginTextBox.Text)
            Catch
                MarginTextBox.Text = ""
                HeaderTextBox.Text = ""
                Exit Sub
            End Try
        Else
            MarginTextBox.Text = "0"
        End If

        If PagesGrid.RowCount = 0 Then
            Utilities.CloseOpenForms()
            MessageBox.Show(Utilities.GetLocalizedString("M306"), Utilities.GetLocalizedString("M307"))       ' There are no products in the database. Please first arrange a product.
            HeaderTextBox.Text = ""
            Exit Sub
        End If

        ' Takes the first selected row. If no row is selected, the loop runs to completion and VB
        ' leaves the counter one past the end. For example, with 3 rows and no selection,
        ' Product_Ind ends at 3, which is what the check below detects.
        For Product_Ind = 0 To PagesGrid.RowCount - 1                                         ' Produkt ermitteln
            If PagesGrid.Rows(Product_Ind).Selected Then
                Index = Product_Ind
                Exit For
            End If
        Next
        If Product_Ind = PagesGrid.RowCount Then
            Utilities.CloseOpenForms()
            MessageBox.Show(Utilities.GetLocalizedString("M308"), Utilities.GetLocalizedString("M309"))       ' Please mark the product for which you wish to perform the calculation!
            HeaderTextBox.Text = ""
            Exit Sub
        End If

        ' FileGet record numbers are 1-based, so grid row 0 reads record 1. File number 13 must
        ' already be open for random access when this runs.
        FileGet(13, PoolSettings.TreatmentLog, Index + 1)                                      ' Produkt-Record von Disk lesen

        ' The reduction mode is tested first, so a record that also meets the repeat condition is
        ' still treated as a reduction. In both modes, maxDose must exceed currentDose. For
        ' example, 50 and 50 give 0, which is rejected.
        If PoolSettings.TreatmentLog.Day > 0 And PoolSettings.TreatmentLog.IsPaid Then          ' Produkt mit Dosisreduzierung
            Dosing_Mode = "Reduction"
            Reduzierung = maxDose - currentDose
            If Reduzierung <= 0 Then
                Utilities.CloseOpenForms()
                MessageBox.Show(Utilities.GetLocalizedString("M310"), Utilities.GetLocalizedString("M311"))
                HeaderTextBox.Text = ""
                Exit Sub
            End If
        ElseIf PoolSettings.TreatmentLog.Month > 0 And PoolSettings.TreatmentLog.IsDone = True Then   ' Produkt mit Wiederholungsdosierung
            Dosing_Mode = "Repeat"
            Reduzierung = maxDose - currentDose
            If Reduzierung <= 0 Then
                Utilities.CloseOpenForms()
                MessageBox.Show(Utilities.GetLocalizedString("M310"), Utilities.GetLocalizedString("M311"))
                HeaderTextBox.Text = ""
                Exit Sub
            End If
        ElseIf PoolSettings.TreatmentLog.IsDone = False Then
            Dosing_Mode = "Single"
        End If

        ' Doses from 101 to 300 ask for confirmation with M318, and 100 or below, including 0, ask
        ' with M321. Both prompts default to No. A dose above 300 gets no prompt.
        If maxDose > 100 And maxDose <= 300 Then
            Utilities.CloseOpenForms()
            answer = MessageBox.Show(Utilities.GetLocalizedString("M318") & vbCrLf & vbCrLf & Utilities.GetLocalizedString("M319"), Utilities.GetLocalizedString("M320"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If answer = DialogResult.No Then
                HeaderTextBox.Text = ""
                Exit Sub
            End If
        ElseIf maxDose <= 100 Then
            Utilities.CloseOpenForms()
            answer = MessageBox.Show(Utilities.GetLocalizedString("M321") & PoolSettings.SpaceText & Utilities.GetLocalizedString("M322") & vbCrLf & vbCrLf & Utilities.GetLocalizedString("M319"), Utilities.GetLocalizedString("M320"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If answer = DialogResult.No Then
                HeaderTextBox.Text = ""
                Exit Sub
            End If
        End If

        ' In every mode, the amount is formatted with two unit formatters. Unit code 4 as the main
        ' unit puts the imperial text first, adding the metric text in parentheses when the second
        ' unit is 1 to 3. Any other main unit puts the metric text first, adding the imperial text
        ' when the second unit is 4.
        Select Case Dosing_Mode
            Case "Reduction"
                resultText = Utilities.GetLocalizedString("T1256", _
                                    "|1", CStr(Reduzierung) & PoolSettings.SpaceText & PreviewLabel.Text, _
                                    "|2", CStr(maxDose) & PoolSettings.SpaceText & OrientationComboBox.Text, _
                                    "|3", CStr(currentDose) & PoolSettings.SpaceText & PreviewLabel.Text, _
                                    "|4", PoolSettings.TreatmentLog.Product) & _
                                    vbCrLf & vbCrLf
                Try
                    ' The amount is the dose gap spread over Day, times Cost, times volume per
                    ' Discount. For example, gap 30, Day 10, Cost 2, volume 1000 and Discount 100
                    ' give 30/10 = 3, then 3·2 = 6, then 6·10 = 60. CLng rounds to the nearest
                    ' whole number, with halves going to the even number. Day is above 0 in this
                    ' mode.
                    amount = CLng(Reduzierung / PoolSettings.TreatmentLog.Day * CDbl(PoolSettings.TreatmentLog.Cost) * CDbl(volume / PoolSettings.TreatmentLog.Discount))
                Catch
                    Utilities.CloseOpenForms()
                    MessageBox.Show(Utilities.GetLocalizedString("M312", _
                                              "|1", Chr(34) & PoolSettings.TreatmentLog.Product & Chr(34)), Utilities.GetLocalizedString("M260"))
                    HeaderTextBox.Text = ""
                    Exit Sub
                End Try
                If PoolSettings.SecondaryProfile.MainParameters.Volume_Main = 4 Then
                    resultText &= Utilities.FormatImperialVolume(amount.ToString())
                    If PoolSettings.SecondaryProfile.MainParameters.Volume_Second > 0 And PoolSettings.SecondaryProfile.MainParameters.Volume_Second < 4 Then
                        resultText = resultText & PoolSettings.SpaceText & "(" & Utilities.FormatMillilitresAndLitres(amount.ToString()) & ")"
                    End If
                Else
                    resultText &= Utilities.FormatMillilitresAndLitres(amount.ToString())
                    If PoolSettings.SecondaryProfile.MainParameters.Volume_Second = 4 Then
                        resultText = resultText & " (" & Utilities.FormatImperialVolume(amount.ToString()) & ")"
                    End If
                End If
                resultText = resultText & vbCrLf & vbCrLf & Utilities.GetLocalizedString("T1257")
            ' The repeat amount does not depend on the dose gap; only the validation above uses
            ' it. The text adds a T1259 line that quotes the current dose.
            Case "Repeat"
                resultText = Utilities.GetLocalizedString("T1258", "|1", PoolSettings.TreatmentLog.Product) & _
                          vbCrLf & vbCrLf
                Try
                    ' Uses Cost times volume per Discount. For example, Cost 2, volume 1000 and
                    ' Discount 100 give 20.
                    amount = CLng(PoolSettings.TreatmentLog.Cost * (volume / PoolSettings.TreatmentLog.Discount))
                Catch
                    Utilities.CloseOpenForms()
                    MessageBox.Show(Utilities.GetLocalizedString("M312", _
                                              "|1", Chr(34) & PoolSettings.TreatmentLog.Product & Chr(34)), Utilities.GetLocalizedString("M260"))
                    HeaderTextBox.Text = ""
                    Exit Sub
                End Try
                If PoolSettings.SecondaryProfile.MainParameters.Volume_Main = 4 Then
                    resultText &= Utilities.FormatImperialVolume(amount.ToString())
                    If PoolSettings.SecondaryProfile.MainParameters.Volume_Second > 0 And PoolSettings.SecondaryProfile.MainParameters.Volume_Second < 4 Then
                        resultText = resultText & PoolSettings.SpaceText & "(" & Utilities.FormatMillilitresAndLitres(amount.ToString()) & ")"
                    End If
                Else
                    resultText &= Utilities.FormatMillilitresAndLitres(amount.ToString())
                    If PoolSettings.SecondaryProfile.MainParameters.Volume_Second = 4 Then
                        resultText = resultText & PoolSettings.SpaceText & "(" & Utilities.FormatImperialVolume(amount.ToString()) & ")"
                    End If
                End If
                resultText = resultText & vbCrLf & vbCrLf & Utilities.GetLocalizedString("T1257") & vbCrLf & Utilities.GetLocalizedString("T1259", "|1", CStr(currentDose) & PoolSettings.SpaceText & PreviewLabel.Text)
            ' Uses the same formula and layout as the repeat mode, but without the closing
            ' current-dose line.
            Case "Single"
                resultText = Utilities.GetLocalizedString("T1258", "|1", PoolSettings.TreatmentLog.Product) & _
                          vbCrLf & vbCrLf
                Try
                    amount = CLng(PoolSettings.TreatmentLog.Cost * (volume / PoolSettings.TreatmentLog.Discount))
                Catch
                    Utilities.CloseOpenForms()
                    MessageBox.Show(Utilities.GetLocalizedString("M312", _
                                              "|1", Chr(34) & PoolSettings.TreatmentLog.Product & Chr(34)), Utilities.GetLocalizedString("M260"))
                    HeaderTextBox.Text = ""
                    Exit Sub
                End Try
                If PoolSettings.SecondaryProfile.MainParameters.Volume_Main = 4 Then
                    resultText &= Utilities.FormatImperialVolume(amount.ToString())
                    If PoolSettings.SecondaryProfile.MainParameters.Volume_Second > 0 And PoolSettings.SecondaryProfile.MainParameters.Volume_Second < 4 Then
                        resultText = resultText & PoolSettings.SpaceText & "(" & Utilities.FormatMillilitresAndLitres(amount.ToString()) & ")"
                    End If
                Else
                    resultText &= Utilities.FormatMillilitresAndLitres(amount.ToString())
                    If PoolSettings.SecondaryProfile.MainParameters.Volume_Second = 4 Then
                        resultText = resultText & PoolSettings.SpaceText & "(" & Utilities.FormatImperialVolume(amount.ToString()) & ")"
                    End If
                End If
                resultText = resultText & vbCrLf & vbCrLf & Utilities.GetLocalizedString("T1257")
        End Select

        ' Reached only on success, or with Nothing when no dosing mode was set.
        HeaderTextBox.Text = resultText
    End Sub

#Region "Initialisierung Form (Designfestlegung)"

    ''' <summary>
    ''' Clears the shared read-only flag that HandleFormLoad sets, so other code no longer sees this
    ''' form as open.
    ''' </summary>
    Private Sub HandleFormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        PoolSettings.IsReadOnly = False
    End Sub

    ''' <summary>
    ''' The setup order matters. isDirty is True from the radio default until the end, so
    ''' HandleViewToggleChanged ignores the programmatic check. The auto-save timer starts only
    ''' after the grid, summary and margins are in place.
    ''' </summary>
    Private Sub HandleFormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load     ' Init-Sub
        ' This is the shared PoolSettings flag, not this form's isDirty field. When it is set, the
        ' form uses font-based scaling and sizes itself.
        If PoolSettings.IsDirty Then
            Me.AutoScaleMode = Windows.Forms.AutoScaleMode.Font
            Me.AutoSize = True
        End If

        Utilities.CenterFormOnParent(Me)
        Me.Text = Utilities.GetLocalizedString("T1260")
        ' Stays True until HandleFormClosed runs.
        PoolSettings.IsReadOnly = True
        CloseToolButton.Image = IconList.Images(0)
        SaveToolButton.ToolTipText = Utilities.GetLocalizedString("T1261")
        PrintToolButton.ToolTipText = Utilities.GetLocalizedString("T1262")
        HelpToolButton.ToolTipText = Utilities.GetLocalizedString("T1263")
        CloseToolButton.ToolTipText = Utilities.GetLocalizedString("T1264")
        MarginLabel.Text = Utilities.GetLocalizedString("T1251")

        ' Rechter Rahmen
        TitleLabel.Text = Utilities.GetLocalizedString("T1265")                                ' aktuelle tägliche Dosis
        NotesLabel.Text = Utilities.GetLocalizedString("T1266")                                ' max. zugelassene Dosierungen pro Tag
        SourceComboBox.Items.Add("ml")
        SourceComboBox.Items.Add("L")
        SourceComboBox.Items.Add(PoolSettings.CurrentReadings.TemperatureNote)
        SourceLabel.Text = Utilities.GetLocalizedString("T1267")                               ' Menge
        AuthorLabel.Text = Utilities.GetLocalizedString("T1268")                               ' Behälter
        PathLabel.Text = Utilities.GetLocalizedString("T1269")                                 ' Aquarium
        ModeLabel.Text = Utilities.GetLocalizedString("T1270")                                 ' Filter

        ' Adds elements 1 to 4 of ChemicalFormulas, which must therefore have at least five slots.
        For i As Integer = 1 To 4
            CopiesComboBox.Items.Add(PoolSettings.ChemicalFormulas(i))
        Next

        TagLabel.Text = Utilities.GetLocalizedString("T1271")                                  ' Konzentration

        DoubleRadioButton.Text = Utilities.GetLocalizedString("T1272")                         ' Tropfen/Strich
        SingleRadioButton.Text = Utilities.GetLocalizedString("T1273")                         ' Konzentration

        ModeComboBox.Items.Add(Utilities.GetLocalizedString("X061"))
        ModeComboBox.Items.Add(Utilities.GetLocalizedString("X062"))
        OrientationComboBox.Items.Add(Utilities.GetLocalizedString("X061"))
        OrientationComboBox.Items.Add("µg/L")

        ' Format
        RadioLabel.Text = Utilities.GetLocalizedString("T1274")                                ' Produktmarke pro Zeile
        GridLabel.Text = Utilities.GetLocalizedString("T1275")
        HintLabel.Text = Utilities.GetLocalizedString("T1276")                                 ' Orientierung

        PrinterComboBox.Items.Add(Utilities.GetLocalizedString("X019"))
        PrinterComboBox.Items.Add(Utilities.GetLocalizedString("X020"))
        ' Selecting item 0 raises SelectedIndexChanged, so HandleModeSelectionChanged enables
        ' SearchTextBox and FormatComboBox at startup.
        PrinterComboBox.SelectedItem = PrinterComboBox.Items.Item(0)
        FormatComboBox.Items.Add(Utilities.GetLocalizedString("X061"))
        FormatComboBox.Items.Add(Utilities.GetLocalizedString("X062"))

        ' RadioPanel sits exactly over TagPanel, and the radio buttons choose which of the two is
        ' shown in that spot.
        RadioPanel.Left = TagPanel.Left
        RadioPanel.Top = TagPanel.Top

        ' Keeps HandleViewToggleChanged from acting on the CheckedChanged event raised by the next
        ' line.
        isDirty = True
        DoubleRadioButton.Checked = True

        RangeLabel.Text = Utilities.GetLocalizedString("T0358")                                ' Druckbefehle
        ApplyButton.Text = Utilities.GetLocalizedString("T1218")                               ' Tabellenkopf

        FromLabel.Text = Utilities.GetLocalizedString("T1277")
        ToLabel.Text = Utilities.GetLocalizedString("T1278")

        ' Runs before the grid is reloaded. ApplySelectionDefaults and RefreshSummary run after
        ' ReloadRecords, so they see the reloaded rows.
        ConfigureGrid()

        ReloadRecords()                                                                        ' Produktegrid aktualisieren
        ApplySelectionDefaults()                                                               ' Dosierbuttons anpassen
        RefreshSummary()
        ProgressLabel.Text = Utilities.GetLocalizedString("T0357")                             ' Max number of lines to print

        ' Sets maxTicks from the number of loaded rows: 0 rows give 31, 1 row gives 9, 2 or 3 rows
        ' give 7, and 4 or more give 1.
        If PagesGrid.RowCount = 0 Then
            maxTicks = 31
        ElseIf PagesGrid.RowCount = 1 Then
            maxTicks = 9
        ElseIf PagesGrid.RowCount < 4 Then
            maxTicks = 7
        Else
            maxTicks = 1
        End If

        ' Any exception while setting a margin is swallowed. Margins set before the failure keep
        ' their new values, and the rest keep their defaults.
        Try
            PageDocument.DefaultPageSettings.Margins.Top = PoolSettings.CurrentOptions.AuthorWidth
            PageDocument.DefaultPageSettings.Margins.Left = PoolSettings.CurrentOptions.AuthorRows
            PageDocument.DefaultPageSettings.Margins.Right = PoolSettings.CurrentOptions.AuthorIndent
            PageDocument.DefaultPageSettings.Margins.Bottom = PoolSettings.CurrentOptions.AuthorSpacing
        Catch
        End Try

        ' The view toggle reacts to user changes from here on.
        isDirty = False
        AutoSaveTimer.Enabled = True
    End Sub

    ''' <summary>
    ''' Marks every key except Up and Down as handled, so only the arrow keys reach the combo box
    ''' for changing the selection.
    ''' </summary>
    Private Sub HandleFirstFieldKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles PrinterComboBox.KeyDown
        If e.KeyCode <> Keys.Down And e.KeyCode <> Keys.Up Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Discards every typed character, so no text can be typed into the box.
    ''' </summary>
    Private Sub HandleFirstFieldKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles PrinterComboBox.KeyPress
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Index 0 enables the search box and the format list, and index 1 disables them. Any other
    ''' index, such as -1 when nothing is selected, leaves them unchanged.
    ''' </summary>
    Private Sub HandleModeSelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrinterComboBox.SelectedIndexChanged
        If PrinterComboBox.SelectedIndex = 0 Then
            SearchTextBox.Enabled = True
            FormatComboBox.Enabled = True
        ElseIf PrinterComboBox.SelectedIndex = 1 Then
            SearchTextBox.Enabled = False
            FormatComboBox.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Shows TagPanel when DoubleRadioButton is checked and RadioPanel otherwise. BringToFront
    ''' keeps the visible panel on top of the one it overlaps.
    ''' </summary>
    Private Sub HandleViewToggleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DoubleRadioButton.CheckedChanged
        If isDirty Then Exit Sub

        If DoubleRadioButton.Checked = True Then
            TagPanel.Visible = True
            RadioPanel.Visible = False
            TagPanel.BringToFront()
        ElseIf DoubleRadioButton.Checked = False Then
            TagPanel.Visible = False
            RadioPanel.Visible = True
            RadioPanel.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Clears the inputs, stops RefreshTimer, and shows the entry panels along with whichever
    ''' overlapping panel matches the radio choice. It then enables PrintToolButton, which saves,
    ''' and disables SaveToolButton until that save.
    ''' </summary>
    Private Sub HandleEditClick(ByVal sender As Object, ByVal e As EventArgs) Handles SaveToolButton.Click      ' Aktionstaste "Neu"
        ResetControls()
        RefreshTimer.Enabled = False
        ProgressLabel.Visible = False
        ErrorLabel.Visible = False
        OptionsPanel.Visible = True
        FooterPanel.Visible = True
        If DoubleRadioButton.Checked = True Then
            TagPanel.Visible = FooterPanel.Visible
            RadioPanel.Visible = Not FooterPanel.Visible
        ElseIf DoubleRadioButton.Checked = False Then
            TagPanel.Visible = Not FooterPanel.Visible
            RadioPanel.Visible = FooterPanel.Visible
        End If
        TitleTextBox.Focus()
        PrintToolButton.Enabled = True
        SaveToolButton.Enabled = False
    End Sub

    ''' <summary>
    ''' Nothing is written unless ValidateInputs returns True. The form is copied into the record
    ''' before PersistRecord writes it, and the grid is reloaded afterwards so it shows the stored
    ''' data.
    ''' </summary>
    Private Sub HandleSaveClick(ByVal sender As Object, ByVal e As EventArgs) Handles PrintToolButton.Click     ' Aktionstaste "Speichern"
        If ValidateInputs() = False Then Exit Sub
        StoreFormIntoRecord()
        PersistRecord()
        ReloadRecords()
    End Sub

    ''' <summary>
    ''' Marks every key except Up and Down as handled for SourceComboBox, so only the arrow keys
    ''' change its selection.
    ''' </summary>
    Private Sub HandleSecondFieldKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles SourceComboBox.KeyDown
        If e.KeyCode <> Keys.Down And e.KeyCode <> Keys.Up Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Discards every typed character in SourceComboBox.
    ''' </summary>
    Private Sub HandleSecondFieldKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles SourceComboBox.KeyPress
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Lets only Up and Down through to CopiesComboBox, so the ChemicalFormulas entries can be
    ''' chosen but not edited.
    ''' </summary>
    Private Sub HandleThirdFieldKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles CopiesComboBox.KeyDown
        If e.KeyCode <> Keys.Down And e.KeyCode <> Keys.Up Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Discards every typed character in CopiesComboBox.
    ''' </summary>
    Private Sub HandleThirdFieldKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles CopiesComboBox.KeyPress
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Lets only Up and Down through to ModeComboBox.
    ''' </summary>
    Private Sub HandleFourthFieldKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles ModeComboBox.KeyDown
        If e.KeyCode <> Keys.Down And e.KeyCode <> Keys.Up Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Discards every typed character in ModeComboBox.
    ''' </summary>
    Private Sub HandleFourthFieldKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles ModeComboBox.KeyPress
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Lets only Up and Down through to FormatComboBox.
    ''' </summary>
    Private Sub HandleFifthFieldKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles FormatComboBox.KeyDown
        If e.KeyCode <> Keys.Down And e.KeyCode <> Keys.Up Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Discards every typed character in FormatComboBox, so only the two localized entries can be
    ''' chosen.
    ''' </summary>
    Private Sub HandleFifthFieldKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles FormatComboBox.KeyPress
        e.Handled = True
    End Sub

#End Region

End Class
