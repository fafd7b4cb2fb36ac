' Rescales the numbers typed into six columns of weight boxes on the main form, one column per
' chemical category. Each visible box's value is divided by PoolSettings.CurrentAlkalinity.Target
' and written back rounded to six decimals. For rows backed by a product, the product record is
' first read from file number 5. Its records lie in category order: pH reducers, pH increasers,
' alkalinity reducers, alkalinity increasers, calcium increasers, cyanuric increasers. The
' record's weight unit picks the branch, and ounce products may show their stored weight instead.
' File 5 must already be open for record access, and the box arrays and rowLimits must be filled,
' before this runs.
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Management
Imports Microsoft.Win32

Partial Public Class MainForm2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works in place on each box's Text. On the gram, metric and non-product paths, a second call
    ''' divides the value again. A box whose text fails to convert is cleared rather than left as it
    ''' was. Exceptions from FileGet, from indexing the box arrays or from reading Visible sit
    ''' outside the Try blocks, so they leave the method with the earlier columns already rewritten.
    ''' </summary>
    Private Sub LoadAndConvertEntries()

        ' Used only as a buffer for the records read below; nothing is written back to the file.
        Dim catalog As PoolSettings.ProductCatalog

        ' ReDim with the count as upper bound gives count + 1 elements. Index 0 is left unused so
        ' that box i maps to element i + 1, matching the one-based record number passed to
        ' FileGet. With a count of 3, elements 0 to 3 exist and boxes 0 to 2 fill elements 1 to 3.
        ReDim catalog.PhReducers(PoolSettings.CurrentCounters.PhReducerCount)
        ReDim catalog.PhIncreasers(PoolSettings.CurrentCounters.PhIncreaserCount)
        ReDim catalog.AlkalinityReducers(PoolSettings.CurrentCounters.AlkalinityReducerCount)
        ReDim catalog.AlkalinityIncreasers(PoolSettings.CurrentCounters.AlkalinityIncreaserCount)
        ReDim catalog.CalciumIncreasers(PoolSettings.CurrentCounters.CalciumIncreaserCount)
        ReDim catalog.CyanuricIncreasers(PoolSettings.CurrentCounters.CyanuricIncreaserCount)

        Dim test As Boolean = False
        ' If reading the first box of the first column throws, the method returns and no box is
        ' touched. Only this one box is probed; the other columns are assumed to exist up to their
        ' rowLimits entries.
        Try
            test = WeightBoxes1(0).Visible
        Catch ex As Exception
            Exit Sub
        End Try

        ' All six loops start at box 0, and rowLimits(k) is the last box index of column k,
        ' inclusive.
        Dim Start_no As Integer = 0

        ' Column 1 holds pH reducers; hidden boxes are skipped untouched.
        For i = Start_no To rowLimits(1)

            If WeightBoxes1(i).Visible Then
                ' Only the first PhReducerCount boxes have a product record. Later visible boxes
                ' fall to the Else branch and are divided without reading the file.
                If i <= PoolSettings.CurrentCounters.PhReducerCount - 1 Then
                    ' Record numbers are one-based and pH reducers come first in the file, so box
                    ' i reads record i + 1 with no offset.
                    FileGet(5, catalog.PhReducers(i + 1), (i + 1))
                    ' Gram and Metric products are treated identically: the box value is divided
                    ' by the target, so text "12" with a target of 4 becomes 3. A unit matching
                    ' none of the three branches leaves the box text unchanged.
                    If catalog.PhReducers(i + 1).Weight_Metric_US = PoolSettings.WeightUnit.gram_1 Then
                        Try
                            ' The text passes through the configured-separator replacement before
                            ' its implicit conversion to Single. A value typed with the configured
                            ' decimal separator therefore parses, and a failure in either step
                            ' lands in Catch.
                            Dim x As Single = Utilities.ReplaceConfiguredSeparator(WeightBoxes1(i).Text)
                            WeightBoxes1(i).Text = Math.Round(x / PoolSettings.CurrentAlkalinity.Target, 6)
                        Catch
                            ' Non-numeric text ends up as an empty box instead of raising.
                            WeightBoxes1(i).Text = ""
                        End Try
                    ElseIf catalog.PhReducers(i + 1).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2 Then
                        Try
                            ' Ounce branch: the quotient and the stored product weight are
                            ' compared, both rounded to two decimals. If they differ, the quotient
                            ' is written. If they agree, the stored weight is written at six
                            ' decimals, keeping its extra precision. Example: text "12" with
                            ' target 4 gives 3.00; a stored 2.996 also rounds to 3.00, so the box
                            ' shows 2.996, while a stored 2.5 leaves 3. The comparison uses
                            ' Decimal via CDec; the written quotient uses Single.
                            If Math.Round(CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes1(i).Text)) / PoolSettings.CurrentAlkalinity.Target, 2) <> Math.Round(catalog.PhReducers(i + 1).Weight, 2) Then
                                Dim x As Single = Utilities.ReplaceConfiguredSeparator(WeightBoxes1(i).Text)
                                WeightBoxes1(i).Text = Math.Round(x / PoolSettings.CurrentAlkalinity.Target, 6)
                            Else
                                WeightBoxes1(i).Text = Math.Round(catalog.PhReducers(i + 1).Weight, 6)
                            End If
                        Catch
                            WeightBoxes1(i).Text = ""
                        End Try
                    ElseIf catalog.PhReducers(i + 1).Weight_Metric_US = PoolSettings.WeightUnit.Metric Then
                        Try
                            Dim x As Single = Utilities.ReplaceConfiguredSeparator(WeightBoxes1(i).Text)
                            WeightBoxes1(i).Text = Math.Round(x / PoolSettings.CurrentAlkalinity.Target, 6)
                        Catch
                            WeightBoxes1(i).Text = ""
                        End Try
                    End If
                Else
                    ' Visible boxes past the product count have no record, so they are always
                    ' divided by the target.
                    Try
                        Dim x As Single = Utilities.ReplaceConfiguredSeparator(WeightBoxes1(i).Text)
                        WeightBoxes1(i).Text = Math.Round(x / PoolSettings.CurrentAlkalinity.Target, 6)
                    Catch
                        WeightBoxes1(i).Text = ""
                    End Try
                End If
            End If
        Next

        ' Column 2 holds pH increasers and repeats column 1's steps with WeightBoxes2 and
        ' catalog.PhIncreasers.
        For i = Start_no To rowLimits(2)

            If WeightBoxes2(i).Visible Then
                If i <= PoolSettings.CurrentCounters.PhIncreaserCount - 1 Then
                    ' pH increaser records follow all pH reducer records, so the record number is
                    ' offset by PhReducerCount. With 4 reducers, box 0 reads record 5.
                    FileGet(5, catalog.PhIncreasers(i + 1), (i + 1) + PoolSettings.CurrentCounters.PhReducerCount)
                    If catalog.PhIncreasers(i + 1).Weight_Metric_US = PoolSettings.WeightUnit.gram_1 Then
                        Try
                            Dim x As Single = Utilities.ReplaceConfiguredSeparator(WeightBoxes2(i).Text)
                            WeightBoxes2(i).Text = Math.Round(x / PoolSettings.CurrentAlkalinity.Target, 6)
                        Catch
                            WeightBoxes2(i).Text = ""
                        End Try
                    ElseIf catalog.PhIncreasers(i + 1).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2 Then
                        Try
                            If Math.Round(CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes2(i).Text)) / PoolSettings.CurrentAlkalinity.Target, 2) <> Math.Round(catalog.PhIncreasers(i + 1).Weight, 2) Then
                                Dim x As Single = Utilities.ReplaceConfiguredSeparator(WeightBoxes2(i).Text)
                                WeightBoxes2(i).Text = Math.Round(x / PoolSettings.CurrentAlkalinity.Target, 6)
                            Else
                                WeightBoxes2(i).Text = Math.Round(catalog.PhIncreasers(i + 1).Weight, 6)
                            End If
                        Catch
                            WeightBoxes2(i).Text = ""
                        End Try
                    ElseIf catalog.PhIncreasers(i + 1).Weight_Metric_US = PoolSettings.WeightUnit.Metric Then
                        Try
                            Dim x As Single = Utilities.ReplaceConfiguredSeparator(WeightBoxes2(i).Text)
                            WeightBoxes2(i).Text = Math.Round(x / PoolSettings.CurrentAlkalinity.Target, 6)
                        Catch
                            WeightBoxes2(i).Text = ""
                        End Try
                    End If
                Else
                    Try
                        Dim x As Single = Utilities.ReplaceConfiguredSeparator(WeightBoxes2(i).Text)
                        WeightBoxes2(i).Text = Math.Round(x / PoolSettings.CurrentAlkalinity.Target, 6)
                    Catch
                        WeightBoxes2(i).Text = ""
                    End Try
                End If
            End If
        Next

        ' Column 3, alkalinity reducers, same steps as column 1.
        For i = Start_no To rowLimits(3)
            If WeightBoxes3(i).Visible Then
                If i <= PoolSettings.CurrentCounters.AlkalinityReducerCount - 1 Then
                    ' Offset by the pH reducer and pH increaser counts; with 4 and 3, box 0 reads
                    ' record 8.
                    FileGet(5, catalog.AlkalinityReducers(i + 1), (i + 1) + PoolSettings.CurrentCounters.PhReducerCount + PoolSettings.CurrentCounters.PhIncreaserCount)
                    If catalog.AlkalinityReducers(i + 1).Weight_Metric_US = PoolSettings.WeightUnit.gram_1 Then
                        Try
                            Dim x As Single = Utilities.ReplaceConfiguredSeparator(WeightBoxes3(i).Text)
                            WeightBoxes3(i).Text = Math.Round(x / PoolSettings.CurrentAlkalinity.Target, 6)
                        Catch
                            WeightBoxes3(i).Text = ""
                        End Try
                    ElseIf catalog.AlkalinityReducers(i + 1).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2 Then
                        Try
                            If Math.Round(CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes3(i).Text)) / PoolSettings.CurrentAlkalinity.Target, 2) <> Math.Round(catalog.AlkalinityReducers(i + 1).Weight, 2) Then
                                Dim x As Single = Utilities.ReplaceConfiguredSeparator(WeightBoxes3(i).Text)
                                WeightBoxes3(i).Text = Math.Round(x / PoolSettings.CurrentAlkalinity.Target, 6)
                            Else
                                WeightBoxes3(i).Text = Math.Round(catalog.AlkalinityReducers(i + 1).Weight, 6)
                            End If
                        Catch
                            WeightBoxes3(i).Text = ""
                        End Try
                    ElseIf catalog.AlkalinityReducers(i + 1).Weight_Metric_US = PoolSettings.WeightUnit.Metric Then
                        Try
                            Dim x As Single = Utilities.ReplaceConfiguredSeparator(WeightBoxes3(i).Text)
                            WeightBoxes3(i).Text = Math.Round(x / PoolSettings.CurrentAlkalinity.Target, 6)
                        Catch
                            WeightBoxes3(i).Text = ""
                        End Try
                    End If
                Else
                    Try
                        Dim x As Single = Utilities.ReplaceConfiguredSeparator(WeightBoxes3(i).Text)
                        WeightBoxes3(i).Text = Math.Round(x / PoolSettings.CurrentAlkalinity.Target, 6)
                    Catch
                        WeightBoxes3(i).Text = ""
                    End Try
                End If
            End If
        Next

        ' Column 4, alkalinity increasers.
        For i = Start_no To rowLimits(4)
            If WeightBoxes4(i).Visible Then
                If i <= PoolSettings.CurrentCounters.AlkalinityIncreaserCount - 1 Then
                    ' The offset adds the alkalinity reducer count as well, so each category's
                    ' records start right after the previous category's block.
                    FileGet(5, catalog.AlkalinityIncreasers(i + 1), (i + 1) + PoolSettings.CurrentCounters.PhReducerCount + PoolSettings.CurrentCounters.PhIncreaserCount + PoolSettings.CurrentCounters.AlkalinityReducerCount)
                    If catalog.AlkalinityIncreasers(i + 1).Weight_Metric_US = PoolSettings.WeightUnit.gram_1 Then
                        Try
                            Dim x As Single = Utilities.ReplaceConfiguredSeparator(WeightBoxes4(i).Text)
                            WeightBoxes4(i).Text = Math.Round(x / PoolSettings.CurrentAlkalinity.Target, 6)
                        Catch
                            WeightBoxes4(i).Text = ""
                        End Try
                    ElseIf catalog.AlkalinityIncreasers(i + 1).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2 Then
                        Try
                            If Math.Round(CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes4(i).Text)) / PoolSettings.CurrentAlkalinity.Target, 2) <> Math.Round(catalog.AlkalinityIncreasers(i + 1).Weight, 2) Then
                                Dim x As Single = Utilities.ReplaceConfiguredSeparator(WeightBoxes4(i).Text)
                                WeightBoxes4(i).Text = Math.Round(x / PoolSettings.CurrentAlkalinity.Target, 6)
                            Else
                                WeightBoxes4(i).Text = Math.Round(catalog.AlkalinityIncreasers(i + 1).Weight, 6)
                            End If
                        Catch
                            WeightBoxes4(i).Text = ""
                        End Try
                    ElseIf catalog.AlkalinityIncreasers(i + 1).Weight_Metric_US = PoolSettings.WeightUnit.Metric Then
                        Try
                            Dim x As Single = Utilities.ReplaceConfiguredSeparator(WeightBoxes4(i).Text)
                            WeightBoxes4(i).Text = Math.Round(x / PoolSettings.CurrentAlkalinity.Target, 6)
                        Catch
                            WeightBoxes4(i).Text = ""
                        End Try
                    End If
                Else
                    Try
                        Dim x As Single = Utilities.ReplaceConfiguredSeparator(WeightBoxes4(i).Text)
                        WeightBoxes4(i).Text = Math.Round(x / PoolSettings.CurrentAlkalinity.Target, 6)
                    Catch
                        WeightBoxes4(i).Text = ""
                    End Try
                End If
            End If
        Next

        ' Column 5, calcium increasers.
        For i = Start_no To rowLimits(5)
            If WeightBoxes5(i).Visible Then
                If i <= PoolSettings.CurrentCounters.CalciumIncreaserCount - 1 Then
                    ' The offset sums the four preceding category counts.
                    FileGet(5, catalog.CalciumIncreasers(i + 1), (i + 1) + PoolSettings.CurrentCounters.PhReducerCount + PoolSettings.CurrentCounters.PhIncreaserCount + PoolSettings.CurrentCounters.AlkalinityReducerCount + PoolSettings.CurrentCounters.AlkalinityIncreaserCount)
                    If catalog.CalciumIncreasers(i + 1).Weight_Metric_US = PoolSettings.WeightUnit.gram_1 Then
                        Try
                            Dim x As Single = Utilities.ReplaceConfiguredSeparator(WeightBoxes5(i).Text)
                            WeightBoxes5(i).Text = Math.Round(x / PoolSettings.CurrentAlkalinity.Target, 6)
                        Catch
                            WeightBoxes5(i).Text = ""
                        End Try
                    ElseIf catalog.CalciumIncreasers(i + 1).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2 Then
                        Try
                            If Math.Round(CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes5(i).Text)) / PoolSettings.CurrentAlkalinity.Target, 2) <> Math.Round(catalog.CalciumIncreasers(i + 1).Weight, 2) Then
                                Dim x As Single = Utilities.ReplaceConfiguredSeparator(WeightBoxes5(i).Text)
                                WeightBoxes5(i).Text = Math.Round(x / PoolSettings.CurrentAlkalinity.Target, 6)
                            Else
                                WeightBoxes5(i).Text = Math.Round(catalog.CalciumIncreasers(i + 1).Weight, 6)
                            End If
                        Catch
                            WeightBoxes5(i).Text = ""
                        End Try
                    ElseIf catalog.CalciumIncreasers(i + 1).Weight_Metric_US = PoolSettings.WeightUnit.Metric Then
                        Try
                            Dim x As Single = Utilities.ReplaceConfiguredSeparator(WeightBoxes5(i).Text)
                            WeightBoxes5(i).Text = Math.Round(x / PoolSettings.CurrentAlkalinity.Target, 6)
                        Catch
                            WeightBoxes5(i).Text = ""
                        End Try
                    End If
                Else
                    Try
                        Dim x As Single = Utilities.ReplaceConfiguredSeparator(WeightBoxes5(i).Text)
                        WeightBoxes5(i).Text = Math.Round(x / PoolSettings.CurrentAlkalinity.Target, 6)
                    Catch
                        WeightBoxes5(i).Text = ""
                    End Try
                End If
            End If
        Next

        ' Column 6, cyanuric increasers, the last category in the file.
        For i = Start_no To rowLimits(6)
            If WeightBoxes6(i).Visible Then
                If i <= PoolSettings.CurrentCounters.CyanuricIncreaserCount - 1 Then
                    ' The offset sums all five preceding counts, so record numbers here run up to
                    ' the total of all six counts.
                    FileGet(5, catalog.CyanuricIncreasers(i + 1), (i + 1) + PoolSettings.CurrentCounters.PhReducerCount + PoolSettings.CurrentCounters.PhIncreaserCount + PoolSettings.CurrentCounters.AlkalinityReducerCount + PoolSettings.CurrentCounters.AlkalinityIncreaserCount + PoolSettings.CurrentCounters.CalciumIncreaserCount)
                    If catalog.CyanuricIncreasers(i + 1).Weight_Metric_US = PoolSettings.WeightUnit.gram_1 Then
                        Try
                            Dim x As Single = Utilities.ReplaceConfiguredSeparator(WeightBoxes6(i).Text)
                            WeightBoxes6(i).Text = Math.Round(x / PoolSettings.CurrentAlkalinity.Target, 6)
                        Catch
                            WeightBoxes6(i).Text = ""
                        End Try
                    ElseIf catalog.CyanuricIncreasers(i + 1).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2 Then
                        Try
                            If Math.Round(CDec(Utilities.ReplaceConfiguredSeparator(WeightBoxes6(i).Text)) / PoolSettings.CurrentAlkalinity.Target, 2) <> Math.Round(catalog.CyanuricIncreasers(i + 1).Weight, 2) Then
                                Dim x As Single = Utilities.ReplaceConfiguredSeparator(WeightBoxes6(i).Text)
                                WeightBoxes6(i).Text = Math.Round(x / PoolSettings.CurrentAlkalinity.Target, 6)
                            Else
                                ' As in the other columns, a stored ounce weight that agrees with
                                ' the quotient to two decimals replaces it.
                                WeightBoxes6(i).Text = Math.Round(catalog.CyanuricIncreasers(i + 1).Weight, 6)
                            End If
                        Catch
                            WeightBoxes6(i).Text = ""
                        End Try
                    ElseIf catalog.CyanuricIncreasers(i + 1).Weight_Metric_US = PoolSettings.WeightUnit.Metric Then
                        Try
                            Dim x As Single = Utilities.ReplaceConfiguredSeparator(WeightBoxes6(i).Text)
                            WeightBoxes6(i).Text = Math.Round(x / PoolSettings.CurrentAlkalinity.Target, 6)
                        Catch
                            WeightBoxes6(i).Text = ""
                        End Try
                    End If
                Else
                    Try
                        Dim x As Single = Utilities.ReplaceConfiguredSeparator(WeightBoxes6(i).Text)
                        WeightBoxes6(i).Text = Math.Round(x / PoolSettings.CurrentAlkalinity.Target, 6)
                    Catch
                        WeightBoxes6(i).Text = ""
                    End Try
                End If
            End If
        Next
    End Sub

End Class
