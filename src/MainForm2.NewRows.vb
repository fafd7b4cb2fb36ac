' Manages the rows of entry controls in the six step panels of the form: it places RowPanel7 next
' to a chosen step panel, checks one row of entries, writes one status text to a set of header
' labels, and adds rows to steps 1 to 5. Each AddStepNRow routine either shows a row that already
' exists but is hidden, or builds a new row of controls below the last one and fills its product
' list from PoolSettings.ChemicalProducts. The add routines share per-step state in slot N of
' currentCounts and rowLimits. They also set ActivePanel to the step's panel. ValidateRow reads
' the same BrandBoxesN, ProductBoxesN and WeightBoxesN collections, and it adds 1 to currentPage
' for each row that is filled in only partly or wrongly.
Partial Public Class MainForm2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Gives RowPanel7 a new size, centres it across the form, and then puts it 2 pixels below the
    ''' panel for steps 1 to 4, or 2 pixels above the panel for steps 5 and 6. For example, with a
    ''' form width of 800 and a ZoomFactor of 1.5, the width becomes 495 and x = CInt(152.5) = 152,
    ''' because CInt rounds halves to the even number.
    ''' </summary>
    Public Sub PlaceRowPanel(ByVal PanelNumber As Integer)
        Dim panelLocation As Point
        ' The width follows ZoomFactor and the height follows ScaleFactor, so the two sides can
        ' scale differently. With both factors at 1, the panel is 330 by 180.
        Dim panelSize As Size = New Size(CInt(330 * PoolSettings.ZoomFactor), CInt(180 * PoolSettings.ScaleFactor))
        RowPanel7.Size = panelSize
        ' The size must be set before this line, because x and the above-panel y values both read
        ' the new size. Me.Size is the form's outer size, borders included.
        Dim x As Integer = CInt((Me.Size.Width - RowPanel7.Size.Width) / 2)
        Dim y As Integer
        ' A PanelNumber outside 1 to 6 matches no case, so y stays 0 and the panel goes to the top
        ' edge of the form.
        Select Case PanelNumber
            Case 1
                y = Step1Panel.Location.Y + Step1Panel.Size.Height + 2
            Case 2
                y = Step2Panel.Location.Y + Step2Panel.Size.Height + 2
            Case 3
                y = Step3Panel.Location.Y + Step3Panel.Size.Height + 2
            Case 4
                y = Step4Panel.Location.Y + Step4Panel.Size.Height + 2
            Case 5
                ' For steps 5 and 6 the panel sits above its step panel, so its own height is
                ' subtracted. A panel 180 high above a step panel at y 400 gets y = 218.
                y = Step5Panel.Location.Y - RowPanel7.Size.Height - 2
            Case 6
                y = Step6Panel.Location.Y - RowPanel7.Size.Height - 2
        End Select
        panelLocation = New Point(x, y)
        RowPanel7.Location = panelLocation
    End Sub

    ''' <summary>
    ''' Returns True only when the brand and product boxes of the row both have non-blank text and,
    ''' if the weight box is visible, its text converts to a Single. A row with both the brand and
    ''' the product blank returns False without counting. Every other failure adds 1 to currentPage,
    ''' so a caller can tell empty rows from bad ones. A stepNumber outside 1 to 6 returns False.
    ''' </summary>
    Private Function ValidateRow(ByVal rowIndex As Integer, ByVal stepNumber As Integer) As Boolean
        ' isValid is never set to True. It is read only when the code leaves the Select early, so
        ' that path always gives False.
        Dim isValid As Boolean
        Dim enteredValue As Single = 0
        Select Case stepNumber
            Case 1
                ' VB's Or and And evaluate both sides. For example, brand "Acme" with a blank
                ' product makes the outer test True and the inner Not(False And True) True, so the
                ' row is counted. When both are blank, the inner test is False and nothing is
                ' counted.
                If Trim(BrandBoxes1(rowIndex).Text) = "" Or Trim(ProductBoxes1(rowIndex).Text) = "" Then
                    If Not (Trim(BrandBoxes1(rowIndex).Text) = "" And Trim(ProductBoxes1(rowIndex).Text) = "") Then
                        currentPage += 1
                    End If
                    Return False
                End If
                ' The weight check runs only while the weight box is visible. The add routines
                ' below show rows with their weight box hidden, so those rows skip this check
                ' unless other code shows the box.
                If WeightBoxes1(rowIndex).Visible Then
                    If Trim(WeightBoxes1(rowIndex).Text) = "" Then
                        currentPage += 1
                        Return False
                    End If
                    Try
                        ' The configured separator is replaced before CSng parses the text in the
                        ' current culture. CStr then writes the value back in normalised form, so
                        ' in a culture with "." as the decimal separator, "1.50" becomes "1.5".
                        enteredValue = CSng(Utilities.ReplaceConfiguredSeparator(WeightBoxes1(rowIndex).Text))
                        WeightBoxes1(rowIndex).Text = CStr(enteredValue)
                    Catch ex As Exception
                        ' An unparsable weight is cleared so the user must type it again. It is
                        ' counted, and Exit Select jumps to the final Return with isValid still
                        ' False.
                        WeightBoxes1(rowIndex).Text = ""
                        currentPage += 1
                        isValid = False
                        Exit Select
                    End Try
                End If
                Return True
            Case 2
                ' Step 2 runs the same checks on BrandBoxes2, ProductBoxes2 and WeightBoxes2.
                If Trim(BrandBoxes2(rowIndex).Text) = "" Or Trim(ProductBoxes2(rowIndex).Text) = "" Then
                    If Not (Trim(BrandBoxes2(rowIndex).Text) = "" And Trim(ProductBoxes2(rowIndex).Text) = "") Then
                        currentPage += 1
                    End If
                    Return False
                End If
                If WeightBoxes2(rowIndex).Visible Then
                    If Trim(WeightBoxes2(rowIndex).Text) = "" Then
                        currentPage += 1
                        Return False
                    End If
                    Try
                        enteredValue = CSng(Utilities.ReplaceConfiguredSeparator(WeightBoxes2(rowIndex).Text))
                        WeightBoxes2(rowIndex).Text = CStr(enteredValue)
                    Catch ex As Exception
                        WeightBoxes2(rowIndex).Text = ""
                        currentPage += 1
                        isValid = False
                        Exit Select
                    End Try
                End If
                Return True
            Case 3
                ' Step 3 runs the same checks on BrandBoxes3, ProductBoxes3 and WeightBoxes3.
                If Trim(BrandBoxes3(rowIndex).Text) = "" Or Trim(ProductBoxes3(rowIndex).Text) = "" Then
                    If Not (Trim(BrandBoxes3(rowIndex).Text) = "" And Trim(ProductBoxes3(rowIndex).Text) = "") Then
                        currentPage += 1
                    End If
                    Return False
                End If
                If WeightBoxes3(rowIndex).Visible Then
                    If Trim(WeightBoxes3(rowIndex).Text) = "" Then
                        currentPage += 1
                        Return False
                    End If
                    Try
                        enteredValue = CSng(Utilities.ReplaceConfiguredSeparator(WeightBoxes3(rowIndex).Text))
                        WeightBoxes3(rowIndex).Text = CStr(enteredValue)
                    Catch ex As Exception
                        WeightBoxes3(rowIndex).Text = ""
                        currentPage += 1
                        isValid = False
                        Exit Select
                    End Try
                End If
                Return True
            Case 4
                ' Step 4 runs the same checks on BrandBoxes4, ProductBoxes4 and WeightBoxes4.
                If Trim(BrandBoxes4(rowIndex).Text) = "" Or Trim(ProductBoxes4(rowIndex).Text) = "" Then
                    If Not (Trim(BrandBoxes4(rowIndex).Text) = "" And Trim(ProductBoxes4(rowIndex).Text) = "") Then
                        currentPage += 1
                    End If
                    Return False
                End If
                If WeightBoxes4(rowIndex).Visible Then
                    If Trim(WeightBoxes4(rowIndex).Text) = "" Then
                        currentPage += 1
                        Return False
                    End If
                    Try
                        enteredValue = CSng(Utilities.ReplaceConfiguredSeparator(WeightBoxes4(rowIndex).Text))
                        WeightBoxes4(rowIndex).Text = CStr(enteredValue)
                    Catch ex As Exception
                        WeightBoxes4(rowIndex).Text = ""
                        currentPage += 1
                        isValid = False
                        Exit Select
                    End Try
                End If
                Return True
            Case 5
                ' Step 5 runs the same checks on BrandBoxes5, ProductBoxes5 and WeightBoxes5.
                If Trim(BrandBoxes5(rowIndex).Text) = "" Or Trim(ProductBoxes5(rowIndex).Text) = "" Then
                    If Not (Trim(BrandBoxes5(rowIndex).Text) = "" And Trim(ProductBoxes5(rowIndex).Text) = "") Then
                        currentPage += 1
                    End If
                    Return False
                End If
                If WeightBoxes5(rowIndex).Visible Then
                    If Trim(WeightBoxes5(rowIndex).Text) = "" Then
                        currentPage += 1
                        Return False
                    End If
                    Try
                        enteredValue = CSng(Utilities.ReplaceConfiguredSeparator(WeightBoxes5(rowIndex).Text))
                        WeightBoxes5(rowIndex).Text = CStr(enteredValue)
                    Catch ex As Exception
                        WeightBoxes5(rowIndex).Text = ""
                        currentPage += 1
                        isValid = False
                        Exit Select
                    End Try
                End If
                Return True
            Case 6
                ' Step 6 runs the same checks on BrandBoxes6, ProductBoxes6 and WeightBoxes6.
                If Trim(BrandBoxes6(rowIndex).Text) = "" Or Trim(ProductBoxes6(rowIndex).Text) = "" Then
                    If Not (Trim(BrandBoxes6(rowIndex).Text) = "" And Trim(ProductBoxes6(rowIndex).Text) = "") Then
                        currentPage += 1
                    End If
                    Return False
                End If
                If WeightBoxes6(rowIndex).Visible Then
                    If Trim(WeightBoxes6(rowIndex).Text) = "" Then
                        currentPage += 1
                        Return False
                    End If
                    Try
                        enteredValue = CSng(Utilities.ReplaceConfiguredSeparator(WeightBoxes6(rowIndex).Text))
                        WeightBoxes6(rowIndex).Text = CStr(enteredValue)
                    Catch ex As Exception
                        WeightBoxes6(rowIndex).Text = ""
                        currentPage += 1
                        isValid = False
                        Exit Select
                    End Try
                End If
                Return True
        End Select
        ' Reached only after a failed weight conversion or when stepNumber is not 1 to 6. Every
        ' valid or empty row returns inside its case.
        Return isValid
    End Function

    ''' <summary>
    ''' Puts the same localized status text on six HeaderLabels labels, at indexes 13, 27, 41, 55, 69
    ''' and 83, which is every 14th label from 13.
    ''' </summary>
    Private Sub SetChoiceSevenText(ByVal useFirstText As Boolean)
        Dim statusText As String
        ' The flag picks one of two localized strings. The same text then goes to all six labels.
        If useFirstText Then
            statusText = Utilities.GetLocalizedString("X052")
        Else
            statusText = Utilities.GetLocalizedString("X053")
        End If
        ' PoolSettings.SelectedColumnIndex itself is the loop counter, so this shared setting is
        ' overwritten and left at 6 when the loop ends. Code that reads it afterwards sees 6, not
        ' its earlier value.
        For PoolSettings.SelectedColumnIndex = 0 To 5
            HeaderLabels(13 + PoolSettings.SelectedColumnIndex * 14).Text = statusText
        Next
    End Sub

    ''' <summary>
    ''' Slot 1 of currentCounts is the index of the next row to show, and slot 1 of rowLimits is the
    ''' highest index that has controls. If a built row is still hidden, it is shown. Otherwise a
    ''' new row is built at index rowLimits(1) + 1. For example, with the limit 3 and the count 2,
    ''' row 2 is shown and the count becomes 3. With the limit 3 and the count 4, row 4 is built,
    ''' the limit becomes 4 and the count becomes 5.
    ''' </summary>
    Private Sub AddStep1Row()
        ' ActivePanel is left at Step1Panel whichever branch runs.
        ActivePanel = Step1Panel
        Dim rowTop, productIndex As Integer
        If currentCounts(1) <= rowLimits(1) Then
            RowNumberLabels1(currentCounts(1)).Visible = True
            BrandBoxes1(currentCounts(1)).Visible = True
            DescriptionBoxes1(currentCounts(1)).Visible = True
            ProductBoxes1(currentCounts(1)).Visible = True
            ConcentrationBoxes1(currentCounts(1)).Visible = True
            ProductPictures1(currentCounts(1)).Visible = True
            ReadingBoxes1(currentCounts(1)).Visible = True
            ' Rows that are shown again keep the weight box hidden, so ValidateRow skips the
            ' weight check for them.
            WeightBoxes1(currentCounts(1)).Visible = False
            HelpPictures1(currentCounts(1)).Visible = True
            ' Focus goes to the brand box of the row just shown. The count is raised only after
            ' that, because it is the index of that row.
            BrandBoxes1(currentCounts(1)).Focus()
            currentCounts(1) += 1
        Else
            ' Focus moves to the brand box of the last built row, and DoEvents handles queued
            ' window messages, such as layout changes from that move, before Location.Y is read.
            ' rowTop therefore reflects the row's current position in the panel.
            BrandBoxes1(rowLimits(1)).Focus()
            Application.DoEvents()
            rowTop = BrandBoxes1(rowLimits(1)).Location.Y
            ' Each of the nine collections gets one control on the same new line at rowTop +
            ' rowHeight, using slots 1 to 9 of columnX and columnWidths. For example, rowTop 120
            ' and rowHeight 25 put the row at y 145.
            RowNumberLabels1.AddLabel(rowTop + rowHeight, columnX(1), columnWidths(1), ControlHeight)
            BrandBoxes1.AddTextBox(rowTop + rowHeight, columnX(2), columnWidths(2))
            DescriptionBoxes1.AddTextEntry(rowTop + rowHeight, columnX(3), columnWidths(3))
            ProductBoxes1.AddProductBox1(rowTop + rowHeight, columnX(4), columnWidths(4))
            ConcentrationBoxes1.AddDomainUpDown(rowTop + rowHeight, columnX(5), columnWidths(5))
            ProductPictures1.AddPictureBox(rowTop + rowHeight, columnX(6), columnWidths(6), ControlHeight)
            ReadingBoxes1.AddReadingBox1(rowTop + rowHeight, columnX(7), columnWidths(7))
            ' The new weight box is created hidden, which matches the path that shows existing
            ' rows.
            WeightBoxes1.AddHiddenTextBox(rowTop + rowHeight, columnX(8), columnWidths(8))
            HelpPictures1.AddStepPictureOne(rowTop + rowHeight, columnX(9), columnWidths(9), ControlHeight)
            ' Only products 1 to LastProductIndex of type "pHm" are offered. If
            ' LastProductIndex is below 1, the list stays empty.
            For productIndex = 1 To PoolSettings.LastProductIndex
                If PoolSettings.ChemicalProducts(productIndex).Purpose = "pHm" Then
                    ' This index assumes each Add call above placed its control at rowLimits(1) +
                    ' 1. rowLimits(1) is raised only afterwards, so until then that index names
                    ' the new row.
                    ProductBoxes1(rowLimits(1) + 1).Items.Add(PoolSettings.ChemicalProducts(productIndex).Code)
                End If
            Next
            ' Only newly built help pictures get the tooltip here. Rows that are shown again keep
            ' whatever tooltip they had.
            HintToolTip.SetToolTip(HelpPictures1(rowLimits(1) + 1), Utilities.GetLocalizedString("T0879"))
            BrandBoxes1(rowLimits(1) + 1).Focus()
            ' rowLimits must be raised before currentCounts is set from it. The count then ends
            ' one past the new limit, so the next call builds another row instead of showing one.
            rowLimits(1) += 1
            currentCounts(1) = rowLimits(1) + 1
        End If
    End Sub

    ''' <summary>
    ''' Same as AddStep1Row for step 2, offering products of type "pHp" and keeping WeightBoxes2
    ''' hidden.
    ''' </summary>
    Private Sub AddStep2Row()
        ActivePanel = Step2Panel
        Dim rowTop, productIndex As Integer
        ' Step 2 uses slot 2 of currentCounts and rowLimits. Using another slot would show or
        ' build rows in the wrong step.
        If currentCounts(2) <= rowLimits(2) Then
            RowNumberLabels2(currentCounts(2)).Visible = True
            BrandBoxes2(currentCounts(2)).Visible = True
            DescriptionBoxes2(currentCounts(2)).Visible = True
            ProductBoxes2(currentCounts(2)).Visible = True
            ConcentrationBoxes2(currentCounts(2)).Visible = True
            ProductPictures2(currentCounts(2)).Visible = True
            ReadingBoxes2(currentCounts(2)).Visible = True
            ' As in step 1, the weight box of a row that is shown again stays hidden.
            WeightBoxes2(currentCounts(2)).Visible = False
            HelpPictures2(currentCounts(2)).Visible = True
            BrandBoxes2(currentCounts(2)).Focus()
            currentCounts(2) += 1
        Else
            ' The DoEvents that follows the focus change must run before Location.Y is read, so
            ' that the new row is placed from the last row's current position.
            BrandBoxes2(rowLimits(2)).Focus()
            Application.DoEvents()
            rowTop = BrandBoxes2(rowLimits(2)).Location.Y
            RowNumberLabels2.AddLabel(rowTop + rowHeight, columnX(1), columnWidths(1), ControlHeight)
            BrandBoxes2.AddTextBox(rowTop + rowHeight, columnX(2), columnWidths(2))
            DescriptionBoxes2.AddTextEntry(rowTop + rowHeight, columnX(3), columnWidths(3))
            ProductBoxes2.AddProductBox2(rowTop + rowHeight, columnX(4), columnWidths(4))
            ConcentrationBoxes2.AddDomainUpDown(rowTop + rowHeight, columnX(5), columnWidths(5))
            ProductPictures2.AddPictureBox(rowTop + rowHeight, columnX(6), columnWidths(6), ControlHeight)
            ReadingBoxes2.AddReadingBox2(rowTop + rowHeight, columnX(7), columnWidths(7))
            WeightBoxes2.AddHiddenTextBox(rowTop + rowHeight, columnX(8), columnWidths(8))
            HelpPictures2.AddStepPictureTwo(rowTop + rowHeight, columnX(9), columnWidths(9), ControlHeight)
            ' If PoolSettings.LastProductIndex is below 1, the loop does not run and the new
            ' product list stays empty.
            For productIndex = 1 To PoolSettings.LastProductIndex
                If PoolSettings.ChemicalProducts(productIndex).Purpose = "pHp" Then
                    ProductBoxes2(rowLimits(2) + 1).Items.Add(PoolSettings.ChemicalProducts(productIndex).Code)
                End If
            Next
            HintToolTip.SetToolTip(HelpPictures2(rowLimits(2) + 1), Utilities.GetLocalizedString("T0879"))
            BrandBoxes2(rowLimits(2) + 1).Focus()
            ' The limit is raised first and the count is set one past it, keeping the rule that
            ' every row up to rowLimits(2) exists.
            rowLimits(2) += 1
            currentCounts(2) = rowLimits(2) + 1
        End If
    End Sub

    ''' <summary>
    ''' Same as AddStep1Row for step 3, offering products of type "TAm" and keeping WeightBoxes3
    ''' hidden.
    ''' </summary>
    Private Sub AddStep3Row()
        ActivePanel = Step3Panel
        Dim rowTop, productIndex As Integer
        ' Step 3 uses slot 3 of both arrays. Showing a row raises only currentCounts(3), and
        ' building a row raises both.
        If currentCounts(3) <= rowLimits(3) Then
            RowNumberLabels3(currentCounts(3)).Visible = True
            BrandBoxes3(currentCounts(3)).Visible = True
            DescriptionBoxes3(currentCounts(3)).Visible = True
            ProductBoxes3(currentCounts(3)).Visible = True
            ConcentrationBoxes3(currentCounts(3)).Visible = True
            ProductPictures3(currentCounts(3)).Visible = True
            ReadingBoxes3(currentCounts(3)).Visible = True
            WeightBoxes3(currentCounts(3)).Visible = False
            HelpPictures3(currentCounts(3)).Visible = True
            BrandBoxes3(currentCounts(3)).Focus()
            currentCounts(3) += 1
        Else
            ' Focus and DoEvents come before the position is read, as in step 1. The new row is
            ' placed one rowHeight below BrandBoxes3(rowLimits(3)).
            BrandBoxes3(rowLimits(3)).Focus()
            Application.DoEvents()
            rowTop = BrandBoxes3(rowLimits(3)).Location.Y
            RowNumberLabels3.AddLabel(rowTop + rowHeight, columnX(1), columnWidths(1), ControlHeight)
            BrandBoxes3.AddTextBox(rowTop + rowHeight, columnX(2), columnWidths(2))
            DescriptionBoxes3.AddTextEntry(rowTop + rowHeight, columnX(3), columnWidths(3))
            ProductBoxes3.AddProductBox3(rowTop + rowHeight, columnX(4), columnWidths(4))
            ConcentrationBoxes3.AddDomainUpDown(rowTop + rowHeight, columnX(5), columnWidths(5))
            ProductPictures3.AddPictureBox(rowTop + rowHeight, columnX(6), columnWidths(6), ControlHeight)
            ReadingBoxes3.AddReadingBox3(rowTop + rowHeight, columnX(7), columnWidths(7))
            WeightBoxes3.AddHiddenTextBox(rowTop + rowHeight, columnX(8), columnWidths(8))
            HelpPictures3.AddStepPictureThree(rowTop + rowHeight, columnX(9), columnWidths(9), ControlHeight)
            ' The product list of the new row is filled from entries 1 to LastProductIndex that
            ' match the step's type, in their order in ChemicalProducts.
            For productIndex = 1 To PoolSettings.LastProductIndex
                If PoolSettings.ChemicalProducts(productIndex).Purpose = "TAm" Then
                    ProductBoxes3(rowLimits(3) + 1).Items.Add(PoolSettings.ChemicalProducts(productIndex).Code)
                End If
            Next
            HintToolTip.SetToolTip(HelpPictures3(rowLimits(3) + 1), Utilities.GetLocalizedString("T0879"))
            BrandBoxes3(rowLimits(3) + 1).Focus()
            ' Raising rowLimits and then setting currentCounts one past it means the next
            ' AddStep3Row call builds another row.
            rowLimits(3) += 1
            currentCounts(3) = rowLimits(3) + 1
        End If
    End Sub

    ''' <summary>
    ''' Same as AddStep1Row for step 4, offering products of type "TAp" and keeping WeightBoxes4
    ''' hidden.
    ''' </summary>
    Private Sub AddStep4Row()
        ActivePanel = Step4Panel
        Dim rowTop, productIndex As Integer
        ' Step 4 uses slot 4 of both arrays. A hidden row is shown only while currentCounts(4) is
        ' not above rowLimits(4).
        If currentCounts(4) <= rowLimits(4) Then
            RowNumberLabels4(currentCounts(4)).Visible = True
            BrandBoxes4(currentCounts(4)).Visible = True
            DescriptionBoxes4(currentCounts(4)).Visible = True
            ProductBoxes4(currentCounts(4)).Visible = True
            ConcentrationBoxes4(currentCounts(4)).Visible = True
            ProductPictures4(currentCounts(4)).Visible = True
            ReadingBoxes4(currentCounts(4)).Visible = True
            WeightBoxes4(currentCounts(4)).Visible = False
            HelpPictures4(currentCounts(4)).Visible = True
            BrandBoxes4(currentCounts(4)).Focus()
            currentCounts(4) += 1
        Else
            ' The new row's top comes from the brand box at rowLimits(4) after DoEvents has
            ' handled the focus change.
            BrandBoxes4(rowLimits(4)).Focus()
            Application.DoEvents()
            rowTop = BrandBoxes4(rowLimits(4)).Location.Y
            RowNumberLabels4.AddLabel(rowTop + rowHeight, columnX(1), columnWidths(1), ControlHeight)
            BrandBoxes4.AddTextBox(rowTop + rowHeight, columnX(2), columnWidths(2))
            DescriptionBoxes4.AddTextEntry(rowTop + rowHeight, columnX(3), columnWidths(3))
            ProductBoxes4.AddProductBox4(rowTop + rowHeight, columnX(4), columnWidths(4))
            ConcentrationBoxes4.AddDomainUpDown(rowTop + rowHeight, columnX(5), columnWidths(5))
            ProductPictures4.AddPictureBox(rowTop + rowHeight, columnX(6), columnWidths(6), ControlHeight)
            ReadingBoxes4.AddReadingBox4(rowTop + rowHeight, columnX(7), columnWidths(7))
            WeightBoxes4.AddHiddenTextBox(rowTop + rowHeight, columnX(8), columnWidths(8))
            HelpPictures4.AddStepPictureFour(rowTop + rowHeight, columnX(9), columnWidths(9), ControlHeight)
            ' Only products whose Purpose matches exactly are added. The comparison is a plain
            ' string equality.
            For productIndex = 1 To PoolSettings.LastProductIndex
                If PoolSettings.ChemicalProducts(productIndex).Purpose = "TAp" Then
                    ProductBoxes4(rowLimits(4) + 1).Items.Add(PoolSettings.ChemicalProducts(productIndex).Code)
                End If
            Next
            HintToolTip.SetToolTip(HelpPictures4(rowLimits(4) + 1), Utilities.GetLocalizedString("T0879"))
            BrandBoxes4(rowLimits(4) + 1).Focus()
            ' Same order as in the other steps: the limit is raised first, then the count is set
            ' one past it.
            rowLimits(4) += 1
            currentCounts(4) = rowLimits(4) + 1
        End If
    End Sub

    ''' <summary>
    ''' Same as AddStep1Row for step 5, offering products of type "CHp" and keeping WeightBoxes5
    ''' hidden.
    ''' </summary>
    Private Sub AddStep5Row()
        ActivePanel = Step5Panel
        Dim rowTop, productIndex As Integer
        ' Step 5 uses slot 5 of both arrays, and the row index comes from currentCounts(5) before
        ' it is raised.
        If currentCounts(5) <= rowLimits(5) Then
            RowNumberLabels5(currentCounts(5)).Visible = True
            BrandBoxes5(currentCounts(5)).Visible = True
            DescriptionBoxes5(currentCounts(5)).Visible = True
            ProductBoxes5(currentCounts(5)).Visible = True
            ConcentrationBoxes5(currentCounts(5)).Visible = True
            ProductPictures5(currentCounts(5)).Visible = True
            ReadingBoxes5(currentCounts(5)).Visible = True
            WeightBoxes5(currentCounts(5)).Visible = False
            HelpPictures5(currentCounts(5)).Visible = True
            BrandBoxes5(currentCounts(5)).Focus()
            currentCounts(5) += 1
        Else
            ' The new row is placed rowHeight below BrandBoxes5(rowLimits(5)), read after
            ' DoEvents.
            BrandBoxes5(rowLimits(5)).Focus()
            Application.DoEvents()
            rowTop = BrandBoxes5(rowLimits(5)).Location.Y
            RowNumberLabels5.AddLabel(rowTop + rowHeight, columnX(1), columnWidths(1), ControlHeight)
            BrandBoxes5.AddTextBox(rowTop + rowHeight, columnX(2), columnWidths(2))
            DescriptionBoxes5.AddTextEntry(rowTop + rowHeight, columnX(3), columnWidths(3))
            ProductBoxes5.AddProductBox5(rowTop + rowHeight, columnX(4), columnWidths(4))
            ConcentrationBoxes5.AddDomainUpDown(rowTop + rowHeight, columnX(5), columnWidths(5))
            ProductPictures5.AddPictureBox(rowTop + rowHeight, columnX(6), columnWidths(6), ControlHeight)
            ReadingBoxes5.AddReadingBox5(rowTop + rowHeight, columnX(7), columnWidths(7))
            WeightBoxes5.AddHiddenTextBox(rowTop + rowHeight, columnX(8), columnWidths(8))
            HelpPictures5.AddStepPictureFive(rowTop + rowHeight, columnX(9), columnWidths(9), ControlHeight)
            ' Entries of ChemicalProducts from 1 to LastProductIndex are checked, and only those
            ' matching the step's type are listed in the new row.
            For productIndex = 1 To PoolSettings.LastProductIndex
                If PoolSettings.ChemicalProducts(productIndex).Purpose = "CHp" Then
                    ProductBoxes5(rowLimits(5) + 1).Items.Add(PoolSettings.ChemicalProducts(productIndex).Code)
                End If
            Next
            HintToolTip.SetToolTip(HelpPictures5(rowLimits(5) + 1), Utilities.GetLocalizedString("T0879"))
            BrandBoxes5(rowLimits(5) + 1).Focus()
            ' The limit is raised to the new row's index, and the count is set one past it, so
            ' every row from the start to rowLimits(5) now exists.
            rowLimits(5) += 1
            currentCounts(5) = rowLimits(5) + 1
        End If
    End Sub
End Class
