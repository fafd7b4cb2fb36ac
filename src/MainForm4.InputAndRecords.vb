' Checks and rounds the values typed into an entry form, copies them into the shared
' PoolSettings.TreatmentLog buffer, appends that buffer as a numbered record and rebuilds
' PagesGrid from every stored record. PoolSettings.TreatmentLog is a single record shared by
' StoreFormIntoRecord, PersistRecord and ReloadRecords, and
' PoolSettings.CurrentCounters.PhosphateRemoverCount is both the record count and the last record
' number. StoreFormIntoRecord converts the text boxes with CDec, so ValidateInputs must succeed
' first; a save then runs StoreFormIntoRecord, PersistRecord and ReloadRecords in that order.
' ConfigureGrid creates the five columns that ReloadRecords fills by index, while RefreshSummary
' and ApplySelectionDefaults set labels and combo selections from the active profile.
Partial Public Class MainForm4
    Inherits Form

    ''' <summary>
    ''' Each failed check closes other open forms, shows a localized message and returns Nothing,
    ''' which a Boolean function returns as False. On success the numeric text boxes hold their
    ''' rounded values, ready for StoreFormIntoRecord.
    ''' </summary>
    Private Function ValidateInputs() As Boolean
        Dim i As Integer
        Dim Trial As Decimal
        Dim EnteredValue As Decimal

        If TitleTextBox.Text.Trim <> "" Then
            ' The trimmed title must not match the trimmed text in column 0 of any grid row, so a
            ' duplicate product name is rejected.
            For i = 0 To PagesGrid.RowCount - 1
                If TitleTextBox.Text.Trim = PagesGrid.Item(0, i).Value.Trim Then
                    Utilities.CloseOpenForms()
                    MessageBox.Show(Utilities.GetLocalizedString("M274") & vbCrLf & vbCrLf & Utilities.GetLocalizedString("M275"), Utilities.GetLocalizedString("M276"))
                    Return Nothing
                End If
            Next
        Else
            Utilities.CloseOpenForms()
            MessageBox.Show(Utilities.GetLocalizedString("M277"), Utilities.GetLocalizedString("M278"))
            Return Nothing
        End If

        If AuthorTextBox.Text.Trim <> "" Then
            Try
                ' Convert.ToInt32 on a Decimal rounds to the nearest integer, with ties going to
                ' the even one. For example, 1.23456 at index 1 becomes ToInt32(1234.56) / 1000 =
                ' 1.235, at index 2 it becomes ToInt32(123.456) / 100 = 1.23, and 2.5 at index 0
                ' becomes 2.
                Trial = CDec(Utilities.ReplaceConfiguredSeparator(AuthorTextBox.Text.Trim))
                If SourceComboBox.SelectedIndex >= 0 Then
                    If SourceComboBox.SelectedIndex = 0 Then
                        AuthorTextBox.Text = Convert.ToInt32(Trial)
                    ElseIf SourceComboBox.SelectedIndex = 1 Then
                        If Trial * 1000 <> Convert.ToInt32(Trial * 1000) Then
                            AuthorTextBox.Text = Convert.ToInt32(Trial * 1000) / 1000
                        Else
                            AuthorTextBox.Text = Trial
                        End If
                    ElseIf SourceComboBox.SelectedIndex = 2 Then
                        If Trial * 100 <> Convert.ToInt32(Trial * 100) Then
                            AuthorTextBox.Text = Convert.ToInt32(Trial * 100) / 100
                        Else
                            AuthorTextBox.Text = Trial
                        End If
                    End If

                    ' The rounded text is parsed again, so an entry such as 0.0004 at index 1,
                    ' which rounds to 0, is rejected as not positive.
                    If CDec(AuthorTextBox.Text) <= 0 Then
                        Utilities.CloseOpenForms()
                        MessageBox.Show(Utilities.GetLocalizedString("M279"), Utilities.GetLocalizedString("M280"))
                        Return Nothing
                    End If
                Else
                    Utilities.CloseOpenForms()
                    MessageBox.Show(Utilities.GetLocalizedString("M281"), Utilities.GetLocalizedString("M282"))
                    Return Nothing
                End If
            Catch ex As Exception
                Utilities.CloseOpenForms()
                MessageBox.Show(Utilities.GetLocalizedString("M283"), Utilities.GetLocalizedString("M284"))
                AuthorTextBox.Text = ""
                Return Nothing
            End Try
        Else
            Utilities.CloseOpenForms()
            MessageBox.Show(Utilities.GetLocalizedString("M285"), Utilities.GetLocalizedString("M286"))
            Return Nothing
        End If

        If NotesTextBox.Text.Trim <> "" Then
            Try
                Trial = CDec(Utilities.ReplaceConfiguredSeparator(NotesTextBox.Text.Trim))
                ' Index 1 of CopiesComboBox keeps two decimals and every other index rounds to a
                ' whole number, as FormatPerVolumeValue does, but here the result must be above
                ' zero.
                If CopiesComboBox.SelectedIndex >= 0 Then
                    If CopiesComboBox.SelectedIndex = 1 Then
                        If Trial * 100 <> Convert.ToInt32(Trial * 100) Then
                            NotesTextBox.Text = Convert.ToInt32(Trial * 100) / 100
                        Else
                            NotesTextBox.Text = Trial
                        End If
                    Else
                        NotesTextBox.Text = Convert.ToInt32(Trial)
                    End If

                    If CDec(NotesTextBox.Text) <= 0 Then
                        Utilities.CloseOpenForms()
                        MessageBox.Show(Utilities.GetLocalizedString("M287"), Utilities.GetLocalizedString("M288"))
                        Return Nothing
                    End If
                Else
                    Utilities.CloseOpenForms()
                    MessageBox.Show(Utilities.GetLocalizedString("M289"), Utilities.GetLocalizedString("M290"))
                    Return Nothing
                End If
            Catch ex As Exception
                Utilities.CloseOpenForms()
                MessageBox.Show(Utilities.GetLocalizedString("M291"), Utilities.GetLocalizedString("M284"))
                NotesTextBox.Text = ""
                Return Nothing
            End Try
        Else
            Utilities.CloseOpenForms()
            MessageBox.Show(Utilities.GetLocalizedString("M292"), Utilities.GetLocalizedString("M293"))
            Return Nothing
        End If

        ' The two radio buttons choose which of the last two grid columns the record will fill. If
        ' neither is checked, the function returns True without checking these fields.
        If DoubleRadioButton.Checked = True Then

            Try
                ' This test is not trimmed, so a box holding only spaces gets past it, fails CDec
                ' and ends in the catch block.
                If PathTextBox.Text <> "" Then
                    EnteredValue = CDec(Utilities.ReplaceConfiguredSeparator(PathTextBox.Text.Trim))
                    If ModeComboBox.SelectedIndex >= 0 Then
                        PathTextBox.Text = Convert.ToInt32(EnteredValue)
                        If CDec(PathTextBox.Text) <= 0 Then
                            Utilities.CloseOpenForms()
                            MessageBox.Show(Utilities.GetLocalizedString("M294"), Utilities.GetLocalizedString("M295"))
                            Return Nothing
                        End If
                    Else
                        Utilities.CloseOpenForms()
                        MessageBox.Show(Utilities.GetLocalizedString("M296"), Utilities.GetLocalizedString("M297"))
                        Return Nothing
                    End If
                Else
                    Utilities.CloseOpenForms()
                    MessageBox.Show(Utilities.GetLocalizedString("M298"), Utilities.GetLocalizedString("M299"))
                    Return Nothing
                End If
            Catch ex As Exception
                Utilities.CloseOpenForms()
                MessageBox.Show(Utilities.GetLocalizedString("M300"), Utilities.GetLocalizedString("M284"))
                PathTextBox.Text = ""
                Return Nothing
            End Try

            ' Clearing SearchTextBox and selecting index 1 makes StoreFormIntoRecord save Month as
            ' 0 and IsDone as False, so only the Day and Operator pair is kept.
            SearchTextBox.Text = ""
            PrinterComboBox.SelectedIndex = 1

        ElseIf SingleRadioButton.Checked = True Then

            ' Index 0 of PrinterComboBox is the only case that needs a number. The value is
            ' rounded to a whole number and may be zero, unlike PathTextBox, which must be
            ' positive.
            If PrinterComboBox.SelectedIndex = 0 Then
                If SearchTextBox.Text.Trim = "" Then
                    Utilities.CloseOpenForms()
                    MessageBox.Show(Utilities.GetLocalizedString("M301"), Utilities.GetLocalizedString("M302"))
                    Return Nothing
                End If
            End If

            Try
                If PrinterComboBox.SelectedIndex = 0 Then
                    EnteredValue = CDec(Utilities.ReplaceConfiguredSeparator(SearchTextBox.Text.Trim))
                    SearchTextBox.Text = Convert.ToInt32(EnteredValue)
                    If CDec(SearchTextBox.Text) < 0 Then
                        Utilities.CloseOpenForms()
                        MessageBox.Show(Utilities.GetLocalizedString("M303"), Utilities.GetLocalizedString("M295"))
                        Return Nothing
                    End If
                Else
                    SearchTextBox.Text = ""
                End If
            Catch ex As Exception
                Utilities.CloseOpenForms()
                MessageBox.Show(Utilities.GetLocalizedString("M304"), Utilities.GetLocalizedString("M284"))
                SearchTextBox.Text = ""
                Return Nothing
            End Try

            If FormatComboBox.SelectedIndex < 0 Then
                Utilities.CloseOpenForms()
                MessageBox.Show(Utilities.GetLocalizedString("M305"), Utilities.GetLocalizedString("M297"))
                Return Nothing
            Else
                ' Clearing PathTextBox makes StoreFormIntoRecord save Day as 0 and IsPaid as
                ' False.
                PathTextBox.Text = ""
            End If
        End If

        Return True

    End Function

    ''' <summary>
    ''' Select Case compares the unit text with the listed settings in order, and the first match
    ''' wins. For example, 2.5 with ChemicalFormulas(1) returns 2500. A unit that matches none of
    ''' them falls through and returns the Decimal default of 0.
    ''' </summary>
    Private Function ToBaseUnit(ByVal OldMaximum As String, ByVal Old_Code As String) As Decimal
        Select Case Old_Code
            Case PoolSettings.DoseUnitNames(2, 0)
                Return OldMaximum
            Case PoolSettings.ChemicalFormulas(1)
                Return OldMaximum * 1000
            Case PoolSettings.CurrentReadings.TemperatureNote
                Return OldMaximum * PoolSettings.CurrentReadings.Temperature
        End Select

    End Function

    ''' <summary>
    ''' 250 with ChemicalFormulas(1) gives 0.25, and with ChemicalFormulas(4) it is scaled by the
    ''' current Chlorine reading and divided by 1,000,000. An unmatched code returns 0.
    ''' </summary>
    Private Function FromBaseUnit(ByVal Old_Value As String, ByVal Old_Code As String) As Decimal
        Select Case Old_Code
            Case PoolSettings.ChemicalFormulas(1)
                Return Old_Value / 1000
            Case PoolSettings.ChemicalFormulas(2)
                Return Old_Value
            Case PoolSettings.ChemicalFormulas(3)
                Return Old_Value * PoolSettings.DensityFactor / 1000
            Case PoolSettings.ChemicalFormulas(4)
                Return Old_Value * PoolSettings.CurrentReadings.Chlorine / 1000 / 1000
        End Select

    End Function

    ''' <summary>
    ''' Unit is assigned before Cost, and Notes before Discount, because each conversion reads the
    ''' field that was just set.
    ''' </summary>
    Private Sub StoreFormIntoRecord()
        PoolSettings.TreatmentLog.Product = TitleTextBox.Text.Trim
        PoolSettings.TreatmentLog.Amount = CDec(AuthorTextBox.Text)
        PoolSettings.TreatmentLog.Unit = SourceComboBox.Text
        PoolSettings.TreatmentLog.Total = CDec(NotesTextBox.Text)
        PoolSettings.TreatmentLog.Cost = ToBaseUnit(PoolSettings.TreatmentLog.Amount, PoolSettings.TreatmentLog.Unit)
        PoolSettings.TreatmentLog.Notes = CopiesComboBox.Text
        PoolSettings.TreatmentLog.Discount = FromBaseUnit(PoolSettings.TreatmentLog.Total, PoolSettings.TreatmentLog.Notes)

        ' Day and Month arrive as text and are converted implicitly. IsPaid depends only on Day
        ' being positive, which matches the double-mode check in ValidateInputs.
        If PathTextBox.Text <> "" Then
            PoolSettings.TreatmentLog.Day = PathTextBox.Text
        Else
            PoolSettings.TreatmentLog.Day = 0
        End If
        If PoolSettings.TreatmentLog.Day > 0 Then
            PoolSettings.TreatmentLog.IsPaid = True
        Else
            PoolSettings.TreatmentLog.IsPaid = False
        End If

        If ModeComboBox.SelectedIndex >= 0 Then
            PoolSettings.TreatmentLog.[Operator] = ModeComboBox.Text
        Else
            ' With no selection, the first list item is stored, so Operator and Period are never
            ' left empty.
            PoolSettings.TreatmentLog.[Operator] = ModeComboBox.Items(0).ToString
        End If

        If SearchTextBox.Text <> "" Then
            PoolSettings.TreatmentLog.Month = SearchTextBox.Text
        Else
            PoolSettings.TreatmentLog.Month = 0
        End If

        If PrinterComboBox.SelectedIndex = 0 Then
            PoolSettings.TreatmentLog.IsDone = True
        Else
            PoolSettings.TreatmentLog.IsDone = False
        End If

        If FormatComboBox.SelectedIndex >= 0 Then
            PoolSettings.TreatmentLog.Period = FormatComboBox.Text
        Else
            PoolSettings.TreatmentLog.Period = FormatComboBox.Items(0).ToString
        End If
    End Sub

    ''' <summary>
    ''' The counter is incremented first, so the new record goes to record number count, and the
    ''' records stay numbered 1 to count. The counters are then written to record 1 of file number
    ''' 1, so the stored count matches the records. FilePut needs both file numbers to be open for
    ''' random access.
    ''' </summary>
    Private Sub PersistRecord()
        PoolSettings.CurrentCounters.PhosphateRemoverCount = PoolSettings.CurrentCounters.PhosphateRemoverCount + 1
        FilePut(13, PoolSettings.TreatmentLog, PoolSettings.CurrentCounters.PhosphateRemoverCount)
        FilePut(1, PoolSettings.CurrentCounters, _
               1)
    End Sub

    ''' <summary>
    ''' Each record is read into the shared TreatmentLog buffer, so after the loop that buffer holds
    ''' the last record and no longer holds any form values stored earlier.
    ''' </summary>
    Public Sub ReloadRecords()
        PagesGrid.Rows.Clear()
        ' No cell editor may open on the first row while it is still empty (the edit leaves EditOnEnter on);
        ' its empty text would be written back when the grid loses focus.
        PagesGrid.EditMode = DataGridViewEditMode.EditProgrammatically

        ' Grid row c - 1 shows record c. Column 3 is filled only for paid records and column 4
        ' only for done records, so a record with neither flag leaves both empty.
        For c As Integer = 1 To CInt(PoolSettings.CurrentCounters.PhosphateRemoverCount)
            PagesGrid.Rows.Add()
            FileGet(13, PoolSettings.TreatmentLog, CInt(c))
            PagesGrid.Item(0, c - 1).Value = PoolSettings.TreatmentLog.Product
            PagesGrid.Item(1, c - 1).Value = PoolSettings.TreatmentLog.Amount & PoolSettings.SpaceText & PoolSettings.TreatmentLog.Unit
            PagesGrid.Item(2, c - 1).Value = PoolSettings.TreatmentLog.Total & PoolSettings.SpaceText & PoolSettings.TreatmentLog.Notes

            If PoolSettings.TreatmentLog.IsPaid = True Then
                PagesGrid.Item(3, c - 1).Value = PoolSettings.TreatmentLog.Day & PoolSettings.SpaceText & PoolSettings.TreatmentLog.[Operator]
            ElseIf PoolSettings.TreatmentLog.IsDone = True Then
                PagesGrid.Item(4, c - 1).Value = PoolSettings.TreatmentLog.Month & PoolSettings.SpaceText & PoolSettings.TreatmentLog.Period
            End If

        Next

        ' Every row is deselected, so no record looks chosen after a reload.
        For i As Integer = 0 To PagesGrid.Rows.Count - 1
            PagesGrid.Rows(i).Selected = False
        Next

        ' The grid is made read-only and white only when there are records. With no rows, the help
        ' and close buttons are hidden and a different prompt is shown.
        If PagesGrid.Rows.Count > 0 Then

            HelpToolButton.Visible = True
            CloseToolButton.Visible = True
            MarginLabel.Text = Utilities.GetLocalizedString("T1251")
            CloseToolButton.ToolTipText = Utilities.GetLocalizedString("T0382")
            PagesGrid.DefaultCellStyle.BackColor = Color.White
            PagesGrid.ReadOnly = True

        Else

            HelpToolButton.Visible = False
            CloseToolButton.Visible = False
            MarginLabel.Text = Utilities.GetLocalizedString("T0394")

        End If

    End Sub

    ''' <summary>
    ''' The rounding matches SourceComboBox in ValidateInputs, but the unit is found by item text,
    ''' not by index. The string "False" is returned for text that cannot be parsed, for a unit that
    ''' matches no item (Result stays 0) and for any result of zero. For example, "0.0004" with
    ''' Items(1) rounds to 0 and returns "False". Negative values are returned as they are.
    ''' </summary>
    Private Function FormatVolumeValue(ByVal Value As String, ByVal Unit As String) As String
        Dim Result As Decimal
        Try
            Dim Trial As Decimal = CDec(Utilities.ReplaceConfiguredSeparator(Value))
            If Unit = SourceComboBox.Items(0).ToString Then
                Result = Convert.ToInt32(Trial)
            ElseIf Unit = SourceComboBox.Items(1).ToString Then
                If Trial * 1000 <> Convert.ToInt32(Trial * 1000) Then
                    Result = Convert.ToInt32(Trial * 1000) / 1000
                Else
                    Result = Trial
                End If
            ElseIf Unit = SourceComboBox.Items(2).ToString Then
                If Trial * 100 <> Convert.ToInt32(Trial * 100) Then
                    Result = Convert.ToInt32(Trial * 100) / 100
                Else
                    Result = Trial
                End If
            End If
        Catch ex As Exception
            Return "False"
        End Try

        If Result = 0 Then
            Return "False"
        End If
        Return Result
    End Function

    ''' <summary>
    ''' Items(1) keeps two decimals and every other unit rounds to an integer. Only negative results
    ''' return "False", so zero is accepted here.
    ''' </summary>
    Private Function FormatPerVolumeValue(ByVal Value As String, ByVal Unit As String) As String
        Dim Result As Decimal
        Try
            Dim Trial As Decimal = CDec(Utilities.ReplaceConfiguredSeparator(Value))
            If Unit = CopiesComboBox.Items(1).ToString Then
                If Trial * 100 <> Convert.ToInt32(Trial * 100) Then
                    Result = Convert.ToInt32(Trial * 100) / 100
                Else
                    Result = Trial
                End If
            Else
                Result = Convert.ToInt32(Trial)
            End If
        Catch ex As Exception
            Return "False"
        End Try

        If Result < 0 Then
            Return "False"
        End If
        Return Result
    End Function

    ''' <summary>
    ''' CInt parses the text and rounds it, so "2.5" becomes 2. "Reduction" must be positive,
    ''' "Maximum" must not be negative, and any other kind accepts any integer. Text that cannot be
    ''' parsed returns "False".
    ''' </summary>
    Private Function ValidateLimitValue(ByVal Value As String, ByVal Kind As String) As String
        Dim Result As Decimal
        Try
            Result = CInt(Value)
        Catch ex As Exception
            Return "False"
        End Try

        If Kind = "Reduction" Then
            If Result <= 0 Then
                Return "False"
            End If
        ElseIf Kind = "Maximum" AndAlso Result < 0 Then
            Return "False"
        End If
        Return Result
    End Function

    ''' <summary>
    ''' The column order must match the indices 0 to 4 that ReloadRecords writes to.
    ''' </summary>
    Private Sub ConfigureGrid()

        PagesGrid.Columns.Clear()
        PagesGrid.Rows.Clear()
        PagesGrid.Columns.Add("Brandname", Utilities.GetLocalizedString("T0370"))
        PagesGrid.Columns.Add("Dosage", Utilities.GetLocalizedString("T1252"))
        PagesGrid.Columns.Add("PerVolume", Utilities.GetLocalizedString("T1253"))
        PagesGrid.Columns.Add("Reduction", Utilities.GetLocalizedString("T1254"))
        PagesGrid.Columns.Add("MaxConcentration", Utilities.GetLocalizedString("T1255"))

        PagesGrid.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders

        ' PoolSettings.SelectedRowIndex is used as the loop variable, so after this method it
        ' holds the column count, 5, and no longer any earlier value.
        For PoolSettings.SelectedRowIndex = 0 To 4
            PagesGrid.Columns(PoolSettings.SelectedRowIndex).DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft
        Next

        ' The widths add up to 97.5 percent of the grid's current width, so a 400-pixel grid gets
        ' a 150-pixel first column and 60-pixel others.
        PagesGrid.Columns(0).Width = PagesGrid.Width * 0.375
        PagesGrid.Columns(1).Width = PagesGrid.Width * 0.15
        PagesGrid.Columns(2).Width = PagesGrid.Width * 0.15
        PagesGrid.Columns(3).Width = PagesGrid.Width * 0.15
        PagesGrid.Columns(4).Width = PagesGrid.Width * 0.15
        PagesGrid.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft
        PagesGrid.AllowUserToOrderColumns = False
        ' With Programmatic sort mode, a header click does not sort by itself, so row index c - 1
        ' keeps matching record c.
        For PoolSettings.SelectedRowIndex = 0 To PagesGrid.Columns.Count - 1
            PagesGrid.Columns(PoolSettings.SelectedRowIndex).SortMode = DataGridViewColumnSortMode.Programmatic
        Next

    End Sub

    ''' <summary>
    ''' The profile shown is picked by the value of SecondNumericUpDown2 on MainForm, rounded by
    ''' Convert.ToInt32.
    ''' </summary>
    Public Sub RefreshSummary()

        If Utilities.HasAnyRegistrationValue() Then
            ElapsedLabel.Text = PoolSettings.ActiveCustomer.Street2 & vbCr & PoolSettings.ActiveCustomer.Mobile & " " & PoolSettings.ActiveCustomer.Phone2 & vbCr & PoolSettings.ActiveCustomer.Website & " " & PoolSettings.ActiveCustomer.Company2
        Else
            ElapsedLabel.Text = ""
        End If

        TotalLabel.Text = ""

        If PoolSettings.ActiveCustomer.PoolCount > 0 Then
            If PoolSettings.CustomerProfiles(Convert.ToInt32(My.Forms.MainForm.SecondNumericUpDown2.Value)).Balance > 0 Then
                TotalLabel.Text = Utilities.GetLocalizedString("T0263", "|1", PoolSettings.CustomerProfiles(Convert.ToInt32(My.Forms.MainForm.SecondNumericUpDown2.Value)).Number) & vbCrLf & Utilities.GetLocalizedString("T0264", "|1", PoolSettings.CustomerProfiles(Convert.ToInt32(My.Forms.MainForm.SecondNumericUpDown2.Value)).Name)
                ' Two decimals are shown only when Volume_Main is 2 and the balance is under 25,
                ' so 12.3 shows as 12.30 while 30.6 shows as 31. The unit label is set in every
                ' branch, even when the value is left empty.
                If PoolSettings.SecondaryProfile.MainParameters.Volume_Main = 2 And PoolSettings.CustomerProfiles(Convert.ToInt32(My.Forms.MainForm.SecondNumericUpDown2.Value)).Balance < 25 Then
                    CountTextBox.Text = Format(PoolSettings.CustomerProfiles(Convert.ToInt32(My.Forms.MainForm.SecondNumericUpDown2.Value)).Balance, "0.00")
                Else
                    CountTextBox.Text = Format(PoolSettings.CustomerProfiles(Convert.ToInt32(My.Forms.MainForm.SecondNumericUpDown2.Value)).Balance, "0")
                End If
                CountLabel.Text = PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.MainParameters.Volume_Main)
            Else
                TotalLabel.Text = ""
                CountTextBox.Text = ""
                CountLabel.Text = PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.MainParameters.Volume_Main)
            End If
        Else
            TotalLabel.Text = ""
            CountTextBox.Text = ""
            CountLabel.Text = PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.MainParameters.Volume_Main)
        End If

    End Sub

    Public Sub ApplySelectionDefaults()

        If PoolSettings.SecondaryProfile.MainParameters.Volume_Main = 4 Then
            SourceComboBox.SelectedItem = SourceComboBox.Items(2)
        Else
            SourceComboBox.SelectedItem = SourceComboBox.Items(0)
        End If

        ' The list index is Volume_Main - 1, so Volume_Main must be from 1 to the item count of
        ' CopiesComboBox, or the lookup throws.
        CopiesComboBox.SelectedItem = CopiesComboBox.Items(PoolSettings.SecondaryProfile.MainParameters.Volume_Main - 1)

        If PoolSettings.SecondaryProfile.MainParameters.Volume_Main = 4 Then
            ModeComboBox.SelectedItem = ModeComboBox.Items(0)
        Else
            ModeComboBox.SelectedItem = ModeComboBox.Items(1)
        End If

        ' Volume_Main 4 selects the first format and orientation and any other value selects the
        ' second. PreviewLabel always shows the orientation that was just chosen.
        If PoolSettings.SecondaryProfile.MainParameters.Volume_Main = 4 Then
            FormatComboBox.SelectedItem = FormatComboBox.Items(0)
            OrientationComboBox.SelectedItem = OrientationComboBox.Items(0)
            PreviewLabel.Text = OrientationComboBox.Items(0)
        Else
            FormatComboBox.SelectedItem = FormatComboBox.Items(1)
            OrientationComboBox.SelectedItem = OrientationComboBox.Items(1)
            PreviewLabel.Text = OrientationComboBox.Items(1)
        End If

    End Sub
End Class
