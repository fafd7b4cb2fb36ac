' Converts the quantities in six groups of weight boxes on MainForm2 by multiplying each visible
' box by PoolSettings.CurrentAlkalinity.Target and rounding to two decimals. The groups run in a
' fixed order: pH reducers, pH increasers, alkalinity reducers, alkalinity increasers, calcium
' increasers and cyanuric increasers. A row that belongs to a catalogue product first has that
' product's record read from random-access file 5. The record's stored unit then decides which
' branch rescales the box. Records sit in the file category after category, so each group's record
' numbers are offset by the counts of all groups before it. Rows past a category's product count
' are scaled without any record, and a box whose text cannot be converted is cleared.
Imports System.Runtime.InteropServices.Marshal
Imports Microsoft.VisualBasic.ApplicationServices


Partial Public Class MainForm2
    Inherits Form

    ''' <summary>
    ''' Rescales every visible quantity box by CurrentAlkalinity.Target and rounds it to two
    ''' decimals. The boxes are overwritten, so each call applies the factor again, and the factor
    ''' must already match the direction of the switch. Hidden boxes are not touched and keep their
    ''' old unit. Record file number 5 must be open for random access before this runs.
    ''' </summary>
    Private Sub ConvertUnits()
        ' The buffer only receives records read back from file 5 during this call. It is local and
        ' never written out, so everything read into it is discarded when the method returns.
        Dim buffer As New PoolSettings.ProductCatalog
        ' Each ReDim uses the category count as the upper bound, which gives count + 1 slots. Slot
        ' 0 stays unused because rows are read into index Element + 1, so with PhReducerCount = 3,
        ' rows 0, 1 and 2 land in slots 1, 2 and 3.
        ReDim buffer.PhReducers(PoolSettings.CurrentCounters.PhReducerCount)
        ReDim buffer.PhIncreasers(PoolSettings.CurrentCounters.PhIncreaserCount)
        ReDim buffer.AlkalinityReducers(PoolSettings.CurrentCounters.AlkalinityReducerCount)
        ReDim buffer.AlkalinityIncreasers(PoolSettings.CurrentCounters.AlkalinityIncreaserCount)
        ReDim buffer.CalciumIncreasers(PoolSettings.CurrentCounters.CalciumIncreaserCount)
        ReDim buffer.CyanuricIncreasers(PoolSettings.CurrentCounters.CyanuricIncreaserCount)

        ' Reading the first box of the first group guards against the box arrays not being built
        ' yet. If that read throws, the method returns before any box is changed or any record is
        ' read.
        Try

            Dim ph = Me.WeightBoxes1(0).Visible()
        Catch
            Exit Sub
        End Try

        ' rowLimits(1) is the inclusive upper row index of the first group, so rowLimits(1) = 4
        ' visits rows 0 to 4. Hidden rows are skipped, and their text keeps whatever unit it had.
        For Element = 0 To rowLimits(1)
            If Me.WeightBoxes1(Element).Visible Then
                ' Only the first PhReducerCount rows are backed by catalogue records. With a count
                ' of 3, rows 0 to 2 take this branch, and row 3 onward falls to the Else branch,
                ' which scales without looking at a stored unit.
                If Element <= PoolSettings.CurrentCounters.PhReducerCount - 1 Then
                    ' FileGet reads a whole record into the buffer slot by its 1-based record
                    ' number. pH reducers occupy the first records of the file, so row 0 reads
                    ' record 1 and row 2 reads record 3.
                    FileGet(5, buffer.PhReducers(Element + 1), Element + 1)

                    ' The product's stored unit picks the branch. If the unit is none of ounce_2,
                    ' gram_1 or 0, none of the three branches runs and the box keeps its current
                    ' text unscaled.
                    If buffer.PhReducers(Element + 1).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2 Then
                        Dim number As Single
                        Try
                            ' The text from Utilities.ReplaceConfiguredSeparator is converted to
                            ' Single implicitly, using the current culture. Empty or non-numeric
                            ' text throws here, and the Catch below handles it. Example: text 4
                            ' with a Target of 0.5 becomes 2.
                            number = (Utilities.ReplaceConfiguredSeparator(Me.WeightBoxes1(Element).Text))
                            ' Assigning the rounded number to Text converts it back to a string
                            ' implicitly, so it is written with the current culture's decimal
                            ' separator.
                            Me.WeightBoxes1(Element).Text = Math.Round(number * PoolSettings.CurrentAlkalinity.Target, 2)
                            ' Continue For ends this row at once, so the gram and zero-unit checks
                            ' below are never evaluated for an ounce product.
                            Continue For
                        Catch
                            ' A failed conversion leaves the box empty rather than keeping the
                            ' old, unscaled text next to already converted rows.
                            Me.WeightBoxes1(Element).Text = ""
                            Continue For
                        End Try

                    End If


                    ' This branch has no Continue For after it, so control goes on to the
                    ' zero-unit check. That check only acts when the stored unit equals 0.
                    If buffer.PhReducers(Element + 1).Weight_Metric_US = PoolSettings.WeightUnit.gram_1 Then
                        Try
                            ' The scaled text, computed through CDec, is compared with the stored
                            ' Weight, both rounded to two decimals. When they differ, the scaled
                            ' Single value is written. When they match, the catalogue weight
                            ' itself is written. Example: text 2 with a Target of 0.5 gives 1.00,
                            ' and a stored Weight of 1 takes the Else branch.
                            If Math.Round(CDec(Utilities.ReplaceConfiguredSeparator(Me.WeightBoxes1(Element).Text)) * PoolSettings.CurrentAlkalinity.Target, 2) <> Math.Round(buffer.PhReducers(Element + 1).Weight, 2) Then

                                Dim number As Single
                                number = (Utilities.ReplaceConfiguredSeparator(Me.WeightBoxes1(Element).Text))
                                Me.WeightBoxes1(Element).Text = Math.Round(number * PoolSettings.CurrentAlkalinity.Target, 2)
                            Else
                                ' Writing the stored Weight ties the box back to the catalogue
                                ' record whenever the scaled value lands on it.
                                Me.WeightBoxes1(Element).Text = Math.Round(buffer.PhReducers(Element + 1).Weight, 2)
                            End If

                        Catch
                            ' Any exception in the CDec conversion, the comparison or the
                            ' assignment clears the box, just as in the ounce branch.
                            Me.WeightBoxes1(Element).Text = ""
                        End Try

                    End If

                    ' A stored unit of 0 is scaled exactly like ounce_2. On failure the Catch
                    ' clears the box without Continue For, which changes nothing because this is
                    ' the last step of the row.
                    If buffer.PhReducers(Element + 1).Weight_Metric_US = 0 Then
                        Try
                            Dim number As Single
                            number = (Utilities.ReplaceConfiguredSeparator(Me.WeightBoxes1(Element).Text))
                            Me.WeightBoxes1(Element).Text = Math.Round(number * PoolSettings.CurrentAlkalinity.Target, 2)
                            Continue For
                        Catch
                            Me.WeightBoxes1(Element).Text = ""

                        End Try

                    End If

                Else
                    '---------------EGYÉBKÉNT VAGY FOGALOM- VAGY MENNYISÉGÉRTELMEZETLEM ELEMRŐL VAN SZÓ
                    Try
                        ' Rows past the product count have no record to consult, so they are
                        ' always scaled when visible. An empty box throws during conversion and
                        ' stays empty through the Catch.
                        Dim number As Single
                        number = (Utilities.ReplaceConfiguredSeparator(Me.WeightBoxes1(Element).Text))
                        Me.WeightBoxes1(Element).Text = Math.Round(number * PoolSettings.CurrentAlkalinity.Target, 2)

                    Catch
                        Me.WeightBoxes1(Element).Text = ""
                    End Try

                End If

            End If

        Next

        ' The second group repeats the first group's steps for pH increasers. Its row range is
        ' bounded by rowLimits(2) and split at PhIncreaserCount.
        For Element = 0 To rowLimits(2)
            If Me.WeightBoxes2(Element).Visible Then
                If Element <= PoolSettings.CurrentCounters.PhIncreaserCount - 1 Then
                    ' Record numbers continue after all pH reducer records. With PhReducerCount =
                    ' 3, row 0 of this group reads record 4 and row 1 reads record 5.
                    FileGet(5, buffer.PhIncreasers(Element + 1), _
                            Element + 1 + PoolSettings.CurrentCounters.PhReducerCount)

                    If buffer.PhIncreasers(Element + 1).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2 Then
                        Dim number As Single
                        Try
                            number = (Utilities.ReplaceConfiguredSeparator(Me.WeightBoxes2(Element).Text))
                            Me.WeightBoxes2(Element).Text = Math.Round(number * PoolSettings.CurrentAlkalinity.Target, 2)
                            Continue For
                        Catch
                            Me.WeightBoxes2(Element).Text = ""
                            Continue For
                        End Try

                    End If


                    If buffer.PhIncreasers(Element + 1).Weight_Metric_US = PoolSettings.WeightUnit.gram_1 Then
                        Try
                            ' The comparison here uses the pH increaser's stored Weight. A match
                            ' writes that weight, and a mismatch writes the freshly scaled value.
                            If Math.Round(CDec(Utilities.ReplaceConfiguredSeparator(Me.WeightBoxes2(Element).Text)) * PoolSettings.CurrentAlkalinity.Target, 2) <> Math.Round(buffer.PhIncreasers(Element + 1).Weight, 2) Then

                                Dim number As Single
                                number = (Utilities.ReplaceConfiguredSeparator(Me.WeightBoxes2(Element).Text))
                                Me.WeightBoxes2(Element).Text = Math.Round(number * PoolSettings.CurrentAlkalinity.Target, 2)
                            Else
                                Me.WeightBoxes2(Element).Text = Math.Round(buffer.PhIncreasers(Element + 1).Weight, 2)

                            End If

                        Catch
                            Me.WeightBoxes2(Element).Text = ""
                        End Try

                    End If

                    ' A unit of 0 is scaled and the row ends, mirroring the ounce branch above.
                    If buffer.PhIncreasers(Element + 1).Weight_Metric_US = 0 Then
                        Try
                            Dim number As Single
                            number = (Utilities.ReplaceConfiguredSeparator(Me.WeightBoxes2(Element).Text))
                            Me.WeightBoxes2(Element).Text = Math.Round(number * PoolSettings.CurrentAlkalinity.Target, 2)
                            Continue For
                        Catch
                            Me.WeightBoxes2(Element).Text = ""

                        End Try

                    End If

                Else
                    '---------------EGYÉBKÉNT VAGY FOGALOM- VAGY MENNYISÉGÉRTELMEZETLEM ELEMRŐL VAN SZÓ
                    Try
                        ' Rows beyond PhIncreaserCount are scaled unconditionally, and
                        ' unconvertible text is cleared.
                        Dim number As Single
                        number = (Utilities.ReplaceConfiguredSeparator(Me.WeightBoxes2(Element).Text))
                        Me.WeightBoxes2(Element).Text = Math.Round(number * PoolSettings.CurrentAlkalinity.Target, 2)

                    Catch
                        Me.WeightBoxes2(Element).Text = ""
                    End Try

                End If

            End If

        Next


        ' The third group handles alkalinity reducers, bounded by rowLimits(3) and split at
        ' AlkalinityReducerCount.
        For Element = 0 To rowLimits(3)
            If Me.WeightBoxes3(Element).Visible Then
                If Element <= PoolSettings.CurrentCounters.AlkalinityReducerCount - 1 Then
                    ' The offset adds both pH counts. With 3 reducers and 2 increasers, row 1 of
                    ' this group reads record 2 + 3 + 2 = 7.
                    FileGet(5, buffer.AlkalinityReducers(Element + 1), _
                            Element + 1 + PoolSettings.CurrentCounters.PhReducerCount + PoolSettings.CurrentCounters.PhIncreaserCount)

                    If buffer.AlkalinityReducers(Element + 1).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2 Then
                        Dim number As Single
                        Try
                            number = (Utilities.ReplaceConfiguredSeparator(Me.WeightBoxes3(Element).Text))
                            Me.WeightBoxes3(Element).Text = Math.Round(number * PoolSettings.CurrentAlkalinity.Target, 2)
                            Continue For
                        Catch
                            Me.WeightBoxes3(Element).Text = ""
                            Continue For
                        End Try

                    End If


                    If buffer.AlkalinityReducers(Element + 1).Weight_Metric_US = PoolSettings.WeightUnit.gram_1 Then
                        Try
                            ' If the scaled text rounds to the same two decimals as the stored
                            ' alkalinity reducer Weight, the stored value is written.
                            If Math.Round(CDec(Utilities.ReplaceConfiguredSeparator(Me.WeightBoxes3(Element).Text)) * PoolSettings.CurrentAlkalinity.Target, 2) <> Math.Round(buffer.AlkalinityReducers(Element + 1).Weight, 2) Then

                                Dim number As Single
                                number = (Utilities.ReplaceConfiguredSeparator(Me.WeightBoxes3(Element).Text))
                                Me.WeightBoxes3(Element).Text = Math.Round(number * PoolSettings.CurrentAlkalinity.Target, 2)
                            Else
                                Me.WeightBoxes3(Element).Text = Math.Round(buffer.AlkalinityReducers(Element + 1).Weight, 2)

                            End If

                        Catch
                            Me.WeightBoxes3(Element).Text = ""
                        End Try

                    End If

                    ' As in the other groups, only a stored unit of exactly 0 reaches this
                    ' scaling. Other unmatched units leave the box as it was.
                    If buffer.AlkalinityReducers(Element + 1).Weight_Metric_US = 0 Then
                        Try
                            Dim number As Single
                            number = (Utilities.ReplaceConfiguredSeparator(Me.WeightBoxes3(Element).Text))
                            Me.WeightBoxes3(Element).Text = Math.Round(number * PoolSettings.CurrentAlkalinity.Target, 2)
                            Continue For
                        Catch
                            Me.WeightBoxes3(Element).Text = ""

                        End Try

                    End If

                Else
                    '---------------EGYÉBKÉNT VAGY FOGALOM- VAGY MENNYISÉGÉRTELMEZETLEM ELEMRŐL VAN SZÓ
                    Try
                        Dim number As Single
                        number = (Utilities.ReplaceConfiguredSeparator(Me.WeightBoxes3(Element).Text))
                        Me.WeightBoxes3(Element).Text = Math.Round(number * PoolSettings.CurrentAlkalinity.Target, 2)

                    Catch
                        Me.WeightBoxes3(Element).Text = ""
                    End Try

                End If

            End If

        Next

        ' The fourth group handles alkalinity increasers, bounded by rowLimits(4) and split at
        ' AlkalinityIncreaserCount.
        For Element = 0 To rowLimits(4)
            If Me.WeightBoxes4(Element).Visible Then
                If Element <= PoolSettings.CurrentCounters.AlkalinityIncreaserCount - 1 Then
                    ' Alkalinity increaser records follow the three earlier categories. With
                    ' counts 3, 2 and 1, row 0 reads record 1 + 3 + 2 + 1 = 7.
                    FileGet(5, buffer.AlkalinityIncreasers(Element + 1), _
                            Element + 1 + PoolSettings.CurrentCounters.PhReducerCount + PoolSettings.CurrentCounters.PhIncreaserCount + PoolSettings.CurrentCounters.AlkalinityReducerCount)

                    If buffer.AlkalinityIncreasers(Element + 1).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2 Then
                        Dim number As Single
                        Try
                            number = (Utilities.ReplaceConfiguredSeparator(Me.WeightBoxes4(Element).Text))
                            Me.WeightBoxes4(Element).Text = Math.Round(number * PoolSettings.CurrentAlkalinity.Target, 2)
                            Continue For
                        Catch
                            Me.WeightBoxes4(Element).Text = ""
                            Continue For
                        End Try

                    End If


                    If buffer.AlkalinityIncreasers(Element + 1).Weight_Metric_US = PoolSettings.WeightUnit.gram_1 Then
                        Try
                            ' The two-decimal match against the stored alkalinity increaser Weight
                            ' decides between the stored and the scaled value.
                            If Math.Round(CDec(Utilities.ReplaceConfiguredSeparator(Me.WeightBoxes4(Element).Text)) * PoolSettings.CurrentAlkalinity.Target, 2) <> Math.Round(buffer.AlkalinityIncreasers(Element + 1).Weight, 2) Then

                                Dim number As Single
                                number = (Utilities.ReplaceConfiguredSeparator(Me.WeightBoxes4(Element).Text))
                                Me.WeightBoxes4(Element).Text = Math.Round(number * PoolSettings.CurrentAlkalinity.Target, 2)
                            Else
                                Me.WeightBoxes4(Element).Text = Math.Round(buffer.AlkalinityIncreasers(Element + 1).Weight, 2)

                            End If

                        Catch
                            Me.WeightBoxes4(Element).Text = ""
                        End Try

                    End If

                    If buffer.AlkalinityIncreasers(Element + 1).Weight_Metric_US = 0 Then
                        Try
                            Dim number As Single
                            number = (Utilities.ReplaceConfiguredSeparator(Me.WeightBoxes4(Element).Text))
                            Me.WeightBoxes4(Element).Text = Math.Round(number * PoolSettings.CurrentAlkalinity.Target, 2)
                            Continue For
                        Catch
                            Me.WeightBoxes4(Element).Text = ""

                        End Try

                    End If

                Else
                    '---------------EGYÉBKÉNT VAGY FOGALOM- VAGY MENNYISÉGÉRTELMEZETLEM ELEMRŐL VAN SZÓ
                    Try
                        Dim number As Single
                        number = (Utilities.ReplaceConfiguredSeparator(Me.WeightBoxes4(Element).Text))
                        ' Rows past AlkalinityIncreaserCount have no record read and are scaled
                        ' directly.
                        Me.WeightBoxes4(Element).Text = Math.Round(number * PoolSettings.CurrentAlkalinity.Target, 2)

                    Catch
                        Me.WeightBoxes4(Element).Text = ""
                    End Try

                End If

            End If

        Next

        ' The fifth group handles calcium increasers, bounded by rowLimits(5) and split at
        ' CalciumIncreaserCount.
        For Element = 0 To rowLimits(5)
            If Me.WeightBoxes5(Element).Visible Then
                If Element <= PoolSettings.CurrentCounters.CalciumIncreaserCount - 1 Then
                    ' The offset now sums four counts. With counts 3, 2, 1 and 2, row 0 reads
                    ' record 1 + 8 = 9.
                    FileGet(5, buffer.CalciumIncreasers(Element + 1), _
                            Element + 1 + PoolSettings.CurrentCounters.PhReducerCount + PoolSettings.CurrentCounters.PhIncreaserCount + PoolSettings.CurrentCounters.AlkalinityReducerCount _
                                   + PoolSettings.CurrentCounters.AlkalinityIncreaserCount)

                    If buffer.CalciumIncreasers(Element + 1).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2 Then
                        Dim number As Single
                        Try
                            number = (Utilities.ReplaceConfiguredSeparator(Me.WeightBoxes5(Element).Text))
                            Me.WeightBoxes5(Element).Text = Math.Round(number * PoolSettings.CurrentAlkalinity.Target, 2)
                            Continue For
                        Catch
                            Me.WeightBoxes5(Element).Text = ""
                            Continue For
                        End Try

                    End If


                    If buffer.CalciumIncreasers(Element + 1).Weight_Metric_US = PoolSettings.WeightUnit.gram_1 Then
                        Try
                            ' The stored calcium increaser Weight is written when the scaled value
                            ' rounds to it, and the scaled value otherwise.
                            If Math.Round(CDec(Utilities.ReplaceConfiguredSeparator(Me.WeightBoxes5(Element).Text)) * PoolSettings.CurrentAlkalinity.Target, 2) <> Math.Round(buffer.CalciumIncreasers(Element + 1).Weight, 2) Then

                                Dim number As Single
                                number = (Utilities.ReplaceConfiguredSeparator(Me.WeightBoxes5(Element).Text))
                                Me.WeightBoxes5(Element).Text = Math.Round(number * PoolSettings.CurrentAlkalinity.Target, 2)
                            Else
                                Me.WeightBoxes5(Element).Text = Math.Round(buffer.CalciumIncreasers(Element + 1).Weight, 2)

                            End If

                        Catch
                            Me.WeightBoxes5(Element).Text = ""
                        End Try

                    End If

                    If buffer.CalciumIncreasers(Element + 1).Weight_Metric_US = 0 Then
                        Try
                            Dim number As Single
                            number = (Utilities.ReplaceConfiguredSeparator(Me.WeightBoxes5(Element).Text))
                            Me.WeightBoxes5(Element).Text = Math.Round(number * PoolSettings.CurrentAlkalinity.Target, 2)
                            Continue For
                        Catch
                            Me.WeightBoxes5(Element).Text = ""

                        End Try

                    End If

                Else
                    '---------------EGYÉBKÉNT VAGY FOGALOM- VAGY MENNYISÉGÉRTELMEZETLEM ELEMRŐL VAN SZÓ
                    Try
                        Dim number As Single
                        number = (Utilities.ReplaceConfiguredSeparator(Me.WeightBoxes5(Element).Text))
                        ' Calcium rows without a catalogue record are scaled directly, and
                        ' unconvertible text is cleared.
                        Me.WeightBoxes5(Element).Text = Math.Round(number * PoolSettings.CurrentAlkalinity.Target, 2)

                    Catch
                        Me.WeightBoxes5(Element).Text = ""
                    End Try

                End If

            End If

        Next

        ' The last group handles cyanuric increasers, bounded by rowLimits(6) and split at
        ' CyanuricIncreaserCount.
        For Element = 0 To rowLimits(6)
            If Me.WeightBoxes6(Element).Visible Then
                If Element <= PoolSettings.CurrentCounters.CyanuricIncreaserCount - 1 Then
                    ' Cyanuric increasers are the last category in the file, so their records
                    ' start after the sum of all five earlier counts. The highest record read is
                    ' the total of all six counts.
                    FileGet(5, buffer.CyanuricIncreasers(Element + 1), _
                            Element + 1 + PoolSettings.CurrentCounters.PhReducerCount + PoolSettings.CurrentCounters.PhIncreaserCount + PoolSettings.CurrentCounters.AlkalinityReducerCount _
                                   + PoolSettings.CurrentCounters.AlkalinityIncreaserCount + PoolSettings.CurrentCounters.CalciumIncreaserCount)

                    If buffer.CyanuricIncreasers(Element + 1).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2 Then
                        Dim number As Single
                        Try
                            number = (Utilities.ReplaceConfiguredSeparator(Me.WeightBoxes6(Element).Text))
                            Me.WeightBoxes6(Element).Text = Math.Round(number * PoolSettings.CurrentAlkalinity.Target, 2)
                            Continue For
                        Catch
                            Me.WeightBoxes6(Element).Text = ""
                            Continue For
                        End Try

                    End If


                    If buffer.CyanuricIncreasers(Element + 1).Weight_Metric_US = PoolSettings.WeightUnit.gram_1 Then
                        Try
                            ' The stored cyanuric increaser Weight is used when the scaled value
                            ' matches it at two decimals.
                            If Math.Round(CDec(Utilities.ReplaceConfiguredSeparator(Me.WeightBoxes6(Element).Text)) * PoolSettings.CurrentAlkalinity.Target, 2) <> Math.Round(buffer.CyanuricIncreasers(Element + 1).Weight, 2) Then

                                Dim number As Single
                                number = (Utilities.ReplaceConfiguredSeparator(Me.WeightBoxes6(Element).Text))
                                Me.WeightBoxes6(Element).Text = Math.Round(number * PoolSettings.CurrentAlkalinity.Target, 2)
                            Else
                                Me.WeightBoxes6(Element).Text = Math.Round(buffer.CyanuricIncreasers(Element + 1).Weight, 2)

                            End If

                        Catch
                            Me.WeightBoxes6(Element).Text = ""
                        End Try

                    End If

                    ' A unit of 0 scales the box and ends the row. This is the final unit check of
                    ' the final group.
                    If buffer.CyanuricIncreasers(Element + 1).Weight_Metric_US = 0 Then
                        Try
                            Dim number As Single
                            number = (Utilities.ReplaceConfiguredSeparator(Me.WeightBoxes6(Element).Text))
                            Me.WeightBoxes6(Element).Text = Math.Round(number * PoolSettings.CurrentAlkalinity.Target, 2)
                            Continue For
                        Catch
                            Me.WeightBoxes6(Element).Text = ""

                        End Try

                    End If

                Else
                    '---------------EGYÉBKÉNT VAGY FOGALOM- VAGY MENNYISÉGÉRTELMEZETLEM ELEMRŐL VAN SZÓ
                    Try
                        Dim number As Single
                        number = (Utilities.ReplaceConfiguredSeparator(Me.WeightBoxes6(Element).Text))
                        ' Rows past CyanuricIncreaserCount are scaled without a record. Once this
                        ' loop ends, every visible box in all six groups has been multiplied once
                        ' by the current Target.
                        Me.WeightBoxes6(Element).Text = Math.Round(number * PoolSettings.CurrentAlkalinity.Target, 2)

                    Catch
                        Me.WeightBoxes6(Element).Text = ""
                    End Try

                End If

            End If

        Next

    End Sub

End Class
