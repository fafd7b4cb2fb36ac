' Fills the analyses grid on AnalysesTableForm with one row per stored test record that belongs to
' the active customer and to the pool chosen by SecondNumericUpDown2. Records are read one by one
' from file number 3, so that file must already be open before PopulateResultsGrid is called. Each
' row's grid cells are then read back into PoolSettings.DefaultGeometry, which feeds
' Utilities.CalculateSaturationIndex for the saturation index column. PoolSettings.ReadCount and
' PoolSettings.ExposureHours are rebuilt on every call to map grid rows back to record numbers.
' The filled grid row count is finally handed to AnalysesTableForm.CopyGridValues.
Imports System.IO
Imports System.Management

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form


#Region " Displays water chemistry readings in grid for the selected customer and pool "
    ''' <summary>
    ''' Rebuilds the grid from scratch on every call, so any row state in the grid or in
    ''' ReadCount/ExposureHours from an earlier call is discarded first.
    ''' </summary>
    Public Sub PopulateResultsGrid()
        ' i and a are reused in the loop for the customer and pool numbers parsed from each
        ' record; a also seeds the starting record index.
        Dim i, a, m As Integer
        Dim RecordCount As Integer = 0
        Dim tot_Cl_minus_free_Cl As Single
        Dim DataRecord As PoolSettings.TestResults
        Dim l_header As String = ""
        Dim l_loc As String = ""
        Dim l_stage As String
        Dim chloramine_str As String = ""
        l_stage = ""
        tot_Cl_minus_free_Cl = 0.0
        ' ReadCount starts at -1 so that the first matching record brings it to 0, the first index
        ' of ExposureHours; WriteCount and DaysSinceTest are reset the same way.
        PoolSettings.ReadCount = -1
        PoolSettings.ExposureHours = New Integer(0) {}
        PoolSettings.WriteCount = -1 : PoolSettings.DaysSinceTest = New Integer(0) {}
        Me.Cursor = Cursors.WaitCursor
        My.Forms.AnalysesTableForm.DataGrid.Rows.Clear()
        ' The header is built only from the non-empty contact fields; for example, with Street2
        ' empty, Mobile "0123" and Phone2 "0456" it becomes "0123 0456".
        If PoolSettings.ActiveCustomer.Street2 = "" Then
        Else : l_header = PoolSettings.ActiveCustomer.Street2 & " - "
        End If
        If PoolSettings.ActiveCustomer.Mobile = "" Then
        Else : l_header = l_header & PoolSettings.ActiveCustomer.Mobile & " "
        End If
        If PoolSettings.ActiveCustomer.Phone2 = "" Then
        Else : l_header = l_header & PoolSettings.ActiveCustomer.Phone2
        End If
        ' The pool location suffix is added only when the selected profile has a name, giving for
        ' example " (Garden)".
        If PoolSettings.CustomerProfiles(SecondNumericUpDown2.Value).Name = "" Then
        Else : l_loc = " (" & PoolSettings.CustomerProfiles(SecondNumericUpDown2.Value).Name & ")"
        End If
        My.Forms.AnalysesTableForm.CustomerIdLabel.Text = (Utilities.GetLocalizedString("T0605") & PoolSettings.SpaceText & PoolSettings.ActiveCustomer.CustomerId & " (" & l_header & ")")
        My.Forms.AnalysesTableForm.PoolIdLabel.Text = (Utilities.GetLocalizedString("T0606") & PoolSettings.SpaceText & PoolSettings.CustomerProfiles(SecondNumericUpDown2.Value).Number) & l_loc
        chloramine_str = ""
        ' Record numbers passed to FileGet start at 1, so the loop runs over records 1 through
        ' SeriesCount inclusive; a SeriesCount of 0 leaves the grid empty.
        a = 1
        m = PoolSettings.CurrentCounters.SeriesCount
        PoolSettings.SelectedRowIndex = a
        While (PoolSettings.SelectedRowIndex <= m)
            ' Reads the record at SelectedRowIndex into DataRecord, overwriting every field, so no
            ' value carries over from the previous record.
            FileGet(3, DataRecord, PoolSettings.SelectedRowIndex)
            ' Only records whose IsValid flag is False are considered for display.
            If DataRecord.IsValid = False Then

                ' The owning customer and pool are both parsed from the Sample text, and a record
                ' is shown only when both match the current selection.
                i = Utilities.ExtractCustomerNumber(DataRecord.Sample)
                a = Utilities.ExtractPoolNumber(DataRecord.Sample)

                If i = PoolSettings.ActiveCustomer.CustomerId And a = PoolSettings.CustomerProfiles(SecondNumericUpDown2.Value).Number Then

                    My.Forms.AnalysesTableForm.DataGrid.Rows.Add()
                    RecordCount = RecordCount + 1
                    ' Rows are numbered 1, 2, 3... in their header cells, independent of the
                    ' record number in the file.
                    My.Forms.AnalysesTableForm.DataGrid.Rows(RecordCount - 1).HeaderCell.Value = CStr(RecordCount)
                    My.Forms.AnalysesTableForm.DataGrid.Item(0, RecordCount - 1).Value = DataRecord.TestedOn.ToShortDateString
                    My.Forms.AnalysesTableForm.DataGrid.Item(1, RecordCount - 1).Value = DataRecord.TestedOn.ToShortTimeString
                    ' A reading equal to PoolSettings.CompanyName or empty leaves its cell blank;
                    ' the same test guards every reading column below.
                    If DataRecord.Values.Free_Cl <> PoolSettings.CompanyName And DataRecord.Values.Free_Cl <> "" Then
                        My.Forms.AnalysesTableForm.DataGrid.Item(2, RecordCount - 1).Value = Utilities.ReplaceConfiguredSeparator(DataRecord.Values.Free_Cl)
                        ' A reading's own timestamp is shown as a tooltip only when it is later
                        ' than 1 January 1980, so unset dates add no tooltip.
                        If DataRecord.Values.Free_Cl_DateT > #1/1/1980# Then
                            My.Forms.AnalysesTableForm.DataGrid.Item(2, RecordCount - 1).ToolTipText = DataRecord.Values.Free_Cl_DateT.ToShortDateString & "  " & DataRecord.Values.Free_Cl_DateT.ToShortTimeString
                        End If
                    End If
                    If DataRecord.Values.Tot_Cl <> PoolSettings.CompanyName And DataRecord.Values.Tot_Cl <> "" Then
                        My.Forms.AnalysesTableForm.DataGrid.Item(3, RecordCount - 1).Value = Utilities.ReplaceConfiguredSeparator(DataRecord.Values.Tot_Cl)
                        If DataRecord.Values.Tot_Cl_DateT > #1/1/1980# Then
                            My.Forms.AnalysesTableForm.DataGrid.Item(3, RecordCount - 1).ToolTipText = DataRecord.Values.Tot_Cl_DateT.ToShortDateString & "  " & DataRecord.Values.Tot_Cl_DateT.ToShortTimeString
                        End If
                    End If
                    ' Column 4 is filled only when both free and total chlorine readings are
                    ' present.
                    If (DataRecord.Values.Free_Cl <> PoolSettings.CompanyName And DataRecord.Values.Free_Cl <> "") And (DataRecord.Values.Tot_Cl <> PoolSettings.CompanyName And DataRecord.Values.Tot_Cl <> "") Then
                        Try
                            ' For example, total 1.50 and free 1.20 give 0.30, shown as "0.30"; a
                            ' reading that fails CSng raises an exception that is swallowed,
                            ' leaving the cell blank.
                            tot_Cl_minus_free_Cl = CSng(Utilities.ReplaceConfiguredSeparator(DataRecord.Values.Tot_Cl)) - CSng(Utilities.ReplaceConfiguredSeparator(DataRecord.Values.Free_Cl))
                            ' A negative difference, where free exceeds total, is not shown.
                            If tot_Cl_minus_free_Cl >= 0 Then
                                chloramine_str = Format(tot_Cl_minus_free_Cl, "0.00")
                                My.Forms.AnalysesTableForm.DataGrid.Item(4, RecordCount - 1).Value = chloramine_str
                            End If
                        Catch ex As Exception

                        End Try
                    End If
                    If DataRecord.Values.Bromine <> PoolSettings.CompanyName And DataRecord.Values.Bromine <> "" Then
                        My.Forms.AnalysesTableForm.DataGrid.Item(5, RecordCount - 1).Value = Utilities.ReplaceConfiguredSeparator(DataRecord.Values.Bromine)
                        If DataRecord.Values.Bromine_DateT > #1/1/1980# Then
                            My.Forms.AnalysesTableForm.DataGrid.Item(5, RecordCount - 1).ToolTipText = DataRecord.Values.Bromine_DateT.ToShortDateString & "  " & DataRecord.Values.Bromine_DateT.ToShortTimeString
                        End If
                    End If
                    If DataRecord.Values.pH <> PoolSettings.CompanyName And DataRecord.Values.pH <> "" Then
                        My.Forms.AnalysesTableForm.DataGrid.Item(6, RecordCount - 1).Value = Utilities.ReplaceConfiguredSeparator(DataRecord.Values.pH)
                        If DataRecord.Values.pH_DateT > #1/1/1980# Then
                            My.Forms.AnalysesTableForm.DataGrid.Item(6, RecordCount - 1).ToolTipText = DataRecord.Values.pH_DateT.ToShortDateString & "  " & DataRecord.Values.pH_DateT.ToShortTimeString
                        End If
                    End If
                    If DataRecord.Values.Tot_Alk <> PoolSettings.CompanyName And DataRecord.Values.Tot_Alk <> "" Then
                        My.Forms.AnalysesTableForm.DataGrid.Item(7, RecordCount - 1).Value = Utilities.ReplaceConfiguredSeparator(DataRecord.Values.Tot_Alk)
                        If DataRecord.Values.Tot_Alk_DateT > #1/1/1980# Then
                            My.Forms.AnalysesTableForm.DataGrid.Item(7, RecordCount - 1).ToolTipText = DataRecord.Values.Tot_Alk_DateT.ToShortDateString & "  " & DataRecord.Values.Tot_Alk_DateT.ToShortTimeString
                        End If
                    End If
                    If DataRecord.Values.Ca_Hard <> PoolSettings.CompanyName And DataRecord.Values.Ca_Hard <> "" Then
                        My.Forms.AnalysesTableForm.DataGrid.Item(8, RecordCount - 1).Value = Utilities.ReplaceConfiguredSeparator(DataRecord.Values.Ca_Hard)
                        If DataRecord.Values.Ca_Hard_DateT > #1/1/1980# Then
                            My.Forms.AnalysesTableForm.DataGrid.Item(8, RecordCount - 1).ToolTipText = DataRecord.Values.Ca_Hard_DateT.ToShortDateString & "  " & DataRecord.Values.Ca_Hard_DateT.ToShortTimeString
                        End If
                    End If
                    If DataRecord.Values.ICA <> PoolSettings.CompanyName And DataRecord.Values.ICA <> "" Then
                        My.Forms.AnalysesTableForm.DataGrid.Item(9, RecordCount - 1).Value = Utilities.ReplaceConfiguredSeparator(DataRecord.Values.ICA)
                        If DataRecord.Values.ICA_DateT > #1/1/1980# Then
                            My.Forms.AnalysesTableForm.DataGrid.Item(9, RecordCount - 1).ToolTipText = DataRecord.Values.ICA_DateT.ToShortDateString & "  " & DataRecord.Values.ICA_DateT.ToShortTimeString
                        End If
                    End If
                    ' TDS has no timestamp tooltip, unlike the other readings.
                    If DataRecord.Values.TDS <> PoolSettings.CompanyName And DataRecord.Values.TDS <> "" Then
                        My.Forms.AnalysesTableForm.DataGrid.Item(10, RecordCount - 1).Value = Utilities.ReplaceConfiguredSeparator(DataRecord.Values.TDS)
                    End If
                    ' chloramine_str is reused here as the temperature text for column 11.
                    chloramine_str = ""
                    ' When Temperature_Main is 1 the stored Celsius value is shown in Fahrenheit
                    ' with no decimals (25 becomes "77"); otherwise it stays Celsius with one
                    ' decimal ("25.0"). Any failed conversion leaves the cell blank.
                    If PoolSettings.SecondaryProfile.MainParameters.Temperature_Main = 1 Then
                        Try
                            chloramine_str = Utilities.ReplaceConfiguredSeparator(DataRecord.Values.Temp_C)               ' get temperature in degrees C 
                            chloramine_str = Format(Utilities.CelsiusToFahrenheit(CSng(chloramine_str)), "0") ' Format to 0 dp
                        Catch
                            chloramine_str = ""
                        End Try
                    Else
                        Try
                            chloramine_str = Utilities.ReplaceConfiguredSeparator(DataRecord.Values.Temp_C)               ' get temperature in degrees C 
                            chloramine_str = Format(CSng(chloramine_str), "0.0")
                        Catch
                            chloramine_str = ""
                        End Try
                    End If
                    My.Forms.AnalysesTableForm.DataGrid.Item(11, RecordCount - 1).Value = chloramine_str
                    ' Acid demand goes to column 13; column 12 is filled later from the saturation
                    ' index.
                    If DataRecord.Values.Acid_Demand <> PoolSettings.CompanyName And DataRecord.Values.Acid_Demand <> "" Then
                        My.Forms.AnalysesTableForm.DataGrid.Item(13, RecordCount - 1).Value = Utilities.ReplaceConfiguredSeparator(DataRecord.Values.Acid_Demand)
                    End If
                    ' The grid cells just filled are read back into DefaultGeometry: pH into
                    ' Length, alkalinity into Shape, calcium hardness into Depth, ICA into
                    ' Capacity, TDS into Corners and temperature into Width.
                    PoolSettings.DefaultGeometry.Length = CSng(My.Forms.AnalysesTableForm.DataGrid.Item(6, RecordCount - 1).Value)
                    If My.Forms.AnalysesTableForm.DataGrid.Item(7, RecordCount - 1).Value <> "" Then
                        ' An empty cell stores -1 in the matching field, which the saturation
                        ' index calculation receives unchanged.
                        PoolSettings.DefaultGeometry.Shape = CInt(CSng(My.Forms.AnalysesTableForm.DataGrid.Item(7, RecordCount - 1).Value))
                    Else : PoolSettings.DefaultGeometry.Shape = -1
                    End If
                    If My.Forms.AnalysesTableForm.DataGrid.Item(8, RecordCount - 1).Value <> "" Then
                        PoolSettings.DefaultGeometry.Depth = CInt(CSng(My.Forms.AnalysesTableForm.DataGrid.Item(8, RecordCount - 1).Value))
                    Else : PoolSettings.DefaultGeometry.Depth = -1
                    End If
                    ' Capacity is reset to -1 on an empty ICA cell only when ShowTotals is True;
                    ' otherwise it keeps whatever value it last held, possibly from an earlier
                    ' row.
                    If My.Forms.AnalysesTableForm.DataGrid.Item(9, RecordCount - 1).Value <> "" Then
                        PoolSettings.DefaultGeometry.Capacity = CInt(CSng(My.Forms.AnalysesTableForm.DataGrid.Item(9, RecordCount - 1).Value))
                    Else : If PoolSettings.CurrentOptions.ShowTotals = True Then
                            PoolSettings.DefaultGeometry.Capacity = -1
                        End If
                    End If
                    If My.Forms.AnalysesTableForm.DataGrid.Item(10, RecordCount - 1).Value <> "" Then
                        PoolSettings.DefaultGeometry.Corners = CInt(CSng(My.Forms.AnalysesTableForm.DataGrid.Item(10, RecordCount - 1).Value))
                    Else : PoolSettings.DefaultGeometry.Corners = -1
                    End If
                    If My.Forms.AnalysesTableForm.DataGrid.Item(11, RecordCount - 1).Value <> "" Then        ' code can't replace this because the temp stored is '' not -1
                        Dim csngtemp As Single                                              '  as per default chem file write
                        csngtemp = CSng(My.Forms.AnalysesTableForm.DataGrid.Item(11, RecordCount - 1).Value)
                        ' Column 11 may hold Fahrenheit, so it is converted back to Celsius before
                        ' being stored in Width; a Temperature_Main of neither 1 nor 2 leaves
                        ' Width unchanged.
                        If PoolSettings.SecondaryProfile.MainParameters.Temperature_Main = 1 Then
                            PoolSettings.DefaultGeometry.Width = Utilities.FahrenheitToCelsius(csngtemp)
                        ElseIf PoolSettings.SecondaryProfile.MainParameters.Temperature_Main = 2 Then
                            PoolSettings.DefaultGeometry.Width = csngtemp
                        End If
                    Else : PoolSettings.DefaultGeometry.Width = -1.0!
                    End If

                    Dim saturationIndexText As String
                    ' With ShowNotes on and no TDS reading (Corners = -1), 1000 is passed in place
                    ' of Corners.
                    If PoolSettings.CurrentOptions.ShowNotes = True And PoolSettings.DefaultGeometry.Corners = -1 Then
                        saturationIndexText = Format(Utilities.CalculateSaturationIndex(PoolSettings.CurrentOptions.ShowTotals, PoolSettings.DefaultGeometry.Length, PoolSettings.DefaultGeometry.Width, PoolSettings.DefaultGeometry.Depth, PoolSettings.DefaultGeometry.Shape, PoolSettings.DefaultGeometry.Capacity, 1000), "0.00")
                    Else : saturationIndexText = Format(Utilities.CalculateSaturationIndex(PoolSettings.CurrentOptions.ShowTotals, PoolSettings.DefaultGeometry.Length, PoolSettings.DefaultGeometry.Width, PoolSettings.DefaultGeometry.Depth, PoolSettings.DefaultGeometry.Shape, PoolSettings.DefaultGeometry.Capacity, PoolSettings.DefaultGeometry.Corners), "0.00")
                    End If
                    ' A result of -1000, formatted as "-1000.00", converts back equal to -1000 and
                    ' leaves the saturation index cell blank.
                    If saturationIndexText <> -1000 Then
                        My.Forms.AnalysesTableForm.DataGrid.Item(12, RecordCount - 1).Value = saturationIndexText
                    Else : My.Forms.AnalysesTableForm.DataGrid.Item(12, RecordCount - 1).Value = ""
                    End If
                    'at least 1 match found
                    PoolSettings.ReadCount = PoolSettings.ReadCount + 1

                    ' ExposureHours grows by one slot per displayed row and keeps that row's file
                    ' record number, so after records 1 and 4 match it holds {1, 4} and ReadCount
                    ' is 1.
                    ReDim Preserve PoolSettings.ExposureHours(PoolSettings.ReadCount)
                    PoolSettings.ExposureHours(PoolSettings.ReadCount) = PoolSettings.SelectedRowIndex
                End If
            End If
            ' The index advances for every record, matched or not, and ends at SeriesCount + 1
            ' when the loop exits.
            PoolSettings.SelectedRowIndex = PoolSettings.SelectedRowIndex + 1
        End While
        ' RecordCount equals the number of grid rows added, which is ReadCount + 1.
        My.Forms.AnalysesTableForm.CopyGridValues(RecordCount)
        Me.Cursor = Cursors.Default
    End Sub
#End Region

End Class
