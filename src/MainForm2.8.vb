Partial Public Class MainForm2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sizes RowPanel7, centres it across the form and places it next to the panel of the chosen
    ''' step. A PanelNumber outside 1 to 6 leaves y at 0, so the panel sits at the top edge.
    ''' </summary>
    Public Sub PlaceRowPanel(ByVal PanelNumber As Integer)
        Dim panelLocation As Point
        ' The width follows ZoomFactor but the height follows ScaleFactor, so the two sides can
        ' scale differently.
        Dim panelSize As Size = New Size(CInt(330 * PoolSettings.ZoomFactor), CInt(180 * PoolSettings.ScaleFactor))
        RowPanel7.Size = panelSize
        ' The size must be set before this line because x uses the new width. For example, with a
        ' form 1000 wide and ZoomFactor 1.5 the width is 495, and x = CInt(252.5) = 252, because
        ' CInt rounds halves to even.
        Dim x As Integer = CInt((Me.Size.Width - RowPanel7.Size.Width) / 2)
        Dim y As Integer
        Select Case PanelNumber
            Case 1
                ' For steps 1 to 4 the panel goes 2 pixels below the step panel.
                y = Step1Panel.Location.Y + Step1Panel.Size.Height + 2
            Case 2
                y = Step2Panel.Location.Y + Step2Panel.Size.Height + 2
            Case 3
                y = Step3Panel.Location.Y + Step3Panel.Size.Height + 2
            Case 4
                y = Step4Panel.Location.Y + Step4Panel.Size.Height + 2
            Case 5
                ' For steps 5 and 6 the panel's bottom edge goes 2 pixels above the step panel's
                ' top.
                y = Step5Panel.Location.Y - RowPanel7.Size.Height - 2
            Case 6
                y = Step6Panel.Location.Y - RowPanel7.Size.Height - 2
        End Select
        panelLocation = New Point(x, y)
        RowPanel7.Location = panelLocation
    End Sub

    ''' <summary>
    ''' Checks one row of the given step. It returns True only when the text box and the product
    ''' combo box are both filled and, if the value box is visible, that box holds a number. Any
    ''' other stepNumber returns False.
    ''' </summary>
    Private Function ValidateRow(ByVal rowIndex As Integer, ByVal stepNumber As Integer) As Boolean
        Dim isValid As Boolean
        Dim enteredValue As Single = 0
        Select Case stepNumber
            Case 1
                ' A fully blank row is rejected without being counted. A half-filled row is
                ' rejected and adds one to currentPage. For example, text "3" with no product adds
                ' 1 and returns False.
                If Trim(FirstBoxes(rowIndex).Text) = "" Or Trim(KnobOne(rowIndex).Text) = "" Then
                    If Not (Trim(FirstBoxes(rowIndex).Text) = "" And Trim(KnobOne(rowIndex).Text) = "") Then
                        currentPage += 1
                    End If
                    Return False
                End If
                ' The value box is hidden whenever a row is shown or built, so it is only checked
                ' when something else has made it visible.
                If PHMinusBoxes(rowIndex).Visible Then
                    ' A visible but empty value box counts as one problem.
                    If Trim(PHMinusBoxes(rowIndex).Text) = "" Then
                        currentPage += 1
                        Return False
                    End If
                    Try
                        ' On success the box is rewritten with CStr of the parsed Single, so the
                        ' text takes the current culture's form and trailing zeros are dropped.
                        enteredValue = CSng(Utilities.ReplaceConfiguredSeparator(PHMinusBoxes(rowIndex).Text))
                        PHMinusBoxes(rowIndex).Text = CStr(enteredValue)
                    Catch ex As Exception
                        PHMinusBoxes(rowIndex).Text = ""
                        currentPage += 1
                        isValid = False
                        Exit Select
                    End Try
                End If
                Return True
            Case 2
                ' Step 2 runs the same checks on LampTwo, KnobTwo and PHPlusBoxes.
                If Trim(LampTwo(rowIndex).Text) = "" Or Trim(KnobTwo(rowIndex).Text) = "" Then
                    If Not (Trim(LampTwo(rowIndex).Text) = "" And Trim(KnobTwo(rowIndex).Text) = "") Then
                        currentPage += 1
                    End If
                    Return False
                End If
                If PHPlusBoxes(rowIndex).Visible Then
                    If Trim(PHPlusBoxes(rowIndex).Text) = "" Then
                        currentPage += 1
                        Return False
                    End If
                    Try
                        enteredValue = CSng(Utilities.ReplaceConfiguredSeparator(PHPlusBoxes(rowIndex).Text))
                        PHPlusBoxes(rowIndex).Text = CStr(enteredValue)
                    Catch ex As Exception
                        PHPlusBoxes(rowIndex).Text = ""
                        currentPage += 1
                        isValid = False
                        Exit Select
                    End Try
                End If
                Return True
            Case 3
                ' Step 3 runs the same checks on LampThree, KnobThree and Row3Values.
                If Trim(LampThree(rowIndex).Text) = "" Or Trim(KnobThree(rowIndex).Text) = "" Then
                    If Not (Trim(LampThree(rowIndex).Text) = "" And Trim(KnobThree(rowIndex).Text) = "") Then
                        currentPage += 1
                    End If
                    Return False
                End If
                If Row3Values(rowIndex).Visible Then
                    If Trim(Row3Values(rowIndex).Text) = "" Then
                        currentPage += 1
                        Return False
                    End If
                    Try
                        enteredValue = CSng(Utilities.ReplaceConfiguredSeparator(Row3Values(rowIndex).Text))
                        Row3Values(rowIndex).Text = CStr(enteredValue)
                    Catch ex As Exception
                        Row3Values(rowIndex).Text = ""
                        currentPage += 1
                        isValid = False
                        Exit Select
                    End Try
                End If
                Return True
            Case 4
                ' Step 4 runs the same checks on FourthBoxes, KnobFour and QuaternaryBoxes.
                If Trim(FourthBoxes(rowIndex).Text) = "" Or Trim(KnobFour(rowIndex).Text) = "" Then
                    If Not (Trim(FourthBoxes(rowIndex).Text) = "" And Trim(KnobFour(rowIndex).Text) = "") Then
                        currentPage += 1
                    End If
                    Return False
                End If
                If QuaternaryBoxes(rowIndex).Visible Then
                    If Trim(QuaternaryBoxes(rowIndex).Text) = "" Then
                        currentPage += 1
                        Return False
                    End If
                    Try
                        enteredValue = CSng(Utilities.ReplaceConfiguredSeparator(QuaternaryBoxes(rowIndex).Text))
                        QuaternaryBoxes(rowIndex).Text = CStr(enteredValue)
                    Catch ex As Exception
                        QuaternaryBoxes(rowIndex).Text = ""
                        currentPage += 1
                        isValid = False
                        Exit Select
                    End Try
                End If
                Return True
            Case 5
                ' Step 5 runs the same checks on LampFive, KnobFive and CHPlusBoxes.
                If Trim(LampFive(rowIndex).Text) = "" Or Trim(KnobFive(rowIndex).Text) = "" Then
                    If Not (Trim(LampFive(rowIndex).Text) = "" And Trim(KnobFive(rowIndex).Text) = "") Then
                        currentPage += 1
                    End If
                    Return False
                End If
                If CHPlusBoxes(rowIndex).Visible Then
                    If Trim(CHPlusBoxes(rowIndex).Text) = "" Then
                        currentPage += 1
                        Return False
                    End If
                    Try
                        enteredValue = CSng(Utilities.ReplaceConfiguredSeparator(CHPlusBoxes(rowIndex).Text))
                        CHPlusBoxes(rowIndex).Text = CStr(enteredValue)
                    Catch ex As Exception
                        CHPlusBoxes(rowIndex).Text = ""
                        currentPage += 1
                        isValid = False
                        Exit Select
                    End Try
                End If
                Return True
            Case 6
                ' Step 6 runs the same checks on LampSix, KnobSix and ICAPlusBoxes.
                If Trim(LampSix(rowIndex).Text) = "" Or Trim(KnobSix(rowIndex).Text) = "" Then
                    If Not (Trim(LampSix(rowIndex).Text) = "" And Trim(KnobSix(rowIndex).Text) = "") Then
                        currentPage += 1
                    End If
                    Return False
                End If
                If ICAPlusBoxes(rowIndex).Visible Then
                    If Trim(ICAPlusBoxes(rowIndex).Text) = "" Then
                        currentPage += 1
                        Return False
                    End If
                    Try
                        enteredValue = CSng(Utilities.ReplaceConfiguredSeparator(ICAPlusBoxes(rowIndex).Text))
                        ICAPlusBoxes(rowIndex).Text = CStr(enteredValue)
                    Catch ex As Exception
                        ICAPlusBoxes(rowIndex).Text = ""
                        currentPage += 1
                        isValid = False
                        Exit Select
                    End Try
                End If
                Return True
        End Select
        ' This is reached only after a failed conversion or an unknown step. isValid is never set
        ' True, so the result here is always False.
        Return isValid
    End Function

    ''' <summary>
    ''' Puts the same localized status text on six ChoiceSeven labels, at indexes 13, 27, 41, 55, 69
    ''' and 83, which is every 14th label from 13.
    ''' </summary>
    Private Sub SetChoiceSevenText(ByVal useFirstText As Boolean)
        Dim statusText As String
        If useFirstText Then
            statusText = Utilities.GetLocalizedString("X052")
        Else
            statusText = Utilities.GetLocalizedString("X053")
        End If
        ' The loop counter is PoolSettings.SelectedColumnIndex itself, so it holds 6 after the
        ' loop for any code that reads it later.
        For PoolSettings.SelectedColumnIndex = 0 To 5
            ChoiceSeven(13 + PoolSettings.SelectedColumnIndex * 14).Text = statusText
        Next
    End Sub

    ''' <summary>
    ''' Shows the next already-built row of step 1 if there is one; otherwise builds a new row under
    ''' the last one. On both paths the new row's text box gets focus and the counters move on.
    ''' </summary>
    Private Sub AddStep1Row()
        ActivePanel = Step1Panel
        Dim rowTop, productIndex As Integer
        ' For example, with rowLimits(1) = 4 and currentCounts(1) = 2, row 2 is shown and the
        ' count moves to 3. Once currentCounts(1) reaches 5, every further call builds a row.
        If currentCounts(1) <= rowLimits(1) Then
            ' Rows shown on this path keep whatever product list they already hold; the list is
            ' filled only when a row is built below.
            ChoiceOne(currentCounts(1)).Visible = True
            FirstBoxes(currentCounts(1)).Visible = True
            LampSeven(currentCounts(1)).Visible = True
            KnobOne(currentCounts(1)).Visible = True
            MeterOne(currentCounts(1)).Visible = True
            Row1Buttons(currentCounts(1)).Visible = True
            KnobSeven(currentCounts(1)).Visible = True
            PHMinusBoxes(currentCounts(1)).Visible = False
            Row1Helps(currentCounts(1)).Visible = True
            FirstBoxes(currentCounts(1)).Focus()
            currentCounts(1) += 1
        Else
            ' The last row is focused and pending messages are processed before its Y position is
            ' read, so the new row is placed one rowHeight below where that row ends up.
            FirstBoxes(rowLimits(1)).Focus()
            Application.DoEvents()
            rowTop = FirstBoxes(rowLimits(1)).Location.Y
            ' All nine controls of the new row share the top rowTop + rowHeight and take their
            ' columns from columnX and columnWidths indexes 1 to 9.
            ChoiceOne.AddLabel(rowTop + rowHeight, columnX(1), columnWidths(1), ControlHeight)
            FirstBoxes.AddTextBox(rowTop + rowHeight, columnX(2), columnWidths(2))
            LampSeven.AddTextEntry(rowTop + rowHeight, columnX(3), columnWidths(3))
            KnobOne.AddProductBox1(rowTop + rowHeight, columnX(4), columnWidths(4))
            MeterOne.AddDomainUpDown(rowTop + rowHeight, columnX(5), columnWidths(5))
            Row1Buttons.AddPictureBox(rowTop + rowHeight, columnX(6), columnWidths(6), ControlHeight)
            KnobSeven.AddReadingBox1(rowTop + rowHeight, columnX(7), columnWidths(7))
            PHMinusBoxes.AddHiddenTextBox(rowTop + rowHeight, columnX(8), columnWidths(8))
            Row1Helps.AddStepPictureOne(rowTop + rowHeight, columnX(9), columnWidths(9), ControlHeight)
            ' Only products 1 to LastProductIndex of type "pHm" are offered. If
            ' LastProductIndex is below 1, the list stays empty.
            For productIndex = 1 To PoolSettings.LastProductIndex
                If PoolSettings.ChemicalProducts(productIndex).Barcode = "pHm" Then
                    ' The new combo box is reached at rowLimits(1) + 1, so each Add call above
                    ' must append exactly one control to its collection.
                    KnobOne(rowLimits(1) + 1).Items.Add(PoolSettings.ChemicalProducts(productIndex).Code)
                End If
            Next
            HintToolTip.SetToolTip(Row1Helps(rowLimits(1) + 1), Utilities.GetLocalizedString("T0879"))
            FirstBoxes(rowLimits(1) + 1).Focus()
            ' After building, currentCounts = rowLimits + 1, so the next call builds again. For
            ' example, rowLimits 5 becomes 6 and currentCounts becomes 7.
            rowLimits(1) += 1
            currentCounts(1) = rowLimits(1) + 1
        End If
    End Sub

    ''' <summary>
    ''' Same as AddStep1Row for step 2, offering products of type "pHp" and keeping PHPlusBoxes
    ''' hidden.
    ''' </summary>
    Private Sub AddStep2Row()
        ActivePanel = Step2Panel
        Dim rowTop, productIndex As Integer
        If currentCounts(2) <= rowLimits(2) Then
            ChoiceTwo(currentCounts(2)).Visible = True
            LampTwo(currentCounts(2)).Visible = True
            LampEight(currentCounts(2)).Visible = True
            KnobTwo(currentCounts(2)).Visible = True
            MeterTwo(currentCounts(2)).Visible = True
            Row2Buttons(currentCounts(2)).Visible = True
            KnobEight(currentCounts(2)).Visible = True
            PHPlusBoxes(currentCounts(2)).Visible = False
            Row2Helps(currentCounts(2)).Visible = True
            LampTwo(currentCounts(2)).Focus()
            currentCounts(2) += 1
        Else
            ' As in step 1, the Y position is read only after focusing and processing pending
            ' messages.
            LampTwo(rowLimits(2)).Focus()
            Application.DoEvents()
            rowTop = LampTwo(rowLimits(2)).Location.Y
            ChoiceTwo.AddLabel(rowTop + rowHeight, columnX(1), columnWidths(1), ControlHeight)
            LampTwo.AddTextBox(rowTop + rowHeight, columnX(2), columnWidths(2))
            LampEight.AddTextEntry(rowTop + rowHeight, columnX(3), columnWidths(3))
            KnobTwo.AddProductBox2(rowTop + rowHeight, columnX(4), columnWidths(4))
            MeterTwo.AddDomainUpDown(rowTop + rowHeight, columnX(5), columnWidths(5))
            Row2Buttons.AddPictureBox(rowTop + rowHeight, columnX(6), columnWidths(6), ControlHeight)
            KnobEight.AddReadingBox2(rowTop + rowHeight, columnX(7), columnWidths(7))
            PHPlusBoxes.AddHiddenTextBox(rowTop + rowHeight, columnX(8), columnWidths(8))
            Row2Helps.AddStepPictureTwo(rowTop + rowHeight, columnX(9), columnWidths(9), ControlHeight)
            For productIndex = 1 To PoolSettings.LastProductIndex
                If PoolSettings.ChemicalProducts(productIndex).Barcode = "pHp" Then
                    KnobTwo(rowLimits(2) + 1).Items.Add(PoolSettings.ChemicalProducts(productIndex).Code)
                End If
            Next
            HintToolTip.SetToolTip(Row2Helps(rowLimits(2) + 1), Utilities.GetLocalizedString("T0879"))
            LampTwo(rowLimits(2) + 1).Focus()
            ' currentCounts(2) ends one past the new limit, so the next call builds another row.
            rowLimits(2) += 1
            currentCounts(2) = rowLimits(2) + 1
        End If
    End Sub

    ''' <summary>
    ''' Same as AddStep1Row for step 3, offering products of type "TAm" and keeping Row3Values
    ''' hidden.
    ''' </summary>
    Private Sub AddStep3Row()
        ActivePanel = Step3Panel
        Dim rowTop, productIndex As Integer
        If currentCounts(3) <= rowLimits(3) Then
            ChoiceThree(currentCounts(3)).Visible = True
            LampThree(currentCounts(3)).Visible = True
            LampNine(currentCounts(3)).Visible = True
            KnobThree(currentCounts(3)).Visible = True
            MeterThree(currentCounts(3)).Visible = True
            Row3Buttons(currentCounts(3)).Visible = True
            KnobNine(currentCounts(3)).Visible = True
            Row3Values(currentCounts(3)).Visible = False
            Row3Helps(currentCounts(3)).Visible = True
            LampThree(currentCounts(3)).Focus()
            currentCounts(3) += 1
        Else
            ' As in step 1, the Y position is read only after focusing and processing pending
            ' messages.
            LampThree(rowLimits(3)).Focus()
            Application.DoEvents()
            rowTop = LampThree(rowLimits(3)).Location.Y
            ChoiceThree.AddLabel(rowTop + rowHeight, columnX(1), columnWidths(1), ControlHeight)
            LampThree.AddTextBox(rowTop + rowHeight, columnX(2), columnWidths(2))
            LampNine.AddTextEntry(rowTop + rowHeight, columnX(3), columnWidths(3))
            KnobThree.AddProductBox3(rowTop + rowHeight, columnX(4), columnWidths(4))
            MeterThree.AddDomainUpDown(rowTop + rowHeight, columnX(5), columnWidths(5))
            Row3Buttons.AddPictureBox(rowTop + rowHeight, columnX(6), columnWidths(6), ControlHeight)
            KnobNine.AddReadingBox3(rowTop + rowHeight, columnX(7), columnWidths(7))
            Row3Values.AddHiddenTextBox(rowTop + rowHeight, columnX(8), columnWidths(8))
            Row3Helps.AddStepPictureThree(rowTop + rowHeight, columnX(9), columnWidths(9), ControlHeight)
            For productIndex = 1 To PoolSettings.LastProductIndex
                If PoolSettings.ChemicalProducts(productIndex).Barcode = "TAm" Then
                    KnobThree(rowLimits(3) + 1).Items.Add(PoolSettings.ChemicalProducts(productIndex).Code)
                End If
            Next
            HintToolTip.SetToolTip(Row3Helps(rowLimits(3) + 1), Utilities.GetLocalizedString("T0879"))
            LampThree(rowLimits(3) + 1).Focus()
            ' currentCounts(3) ends one past the new limit, so the next call builds another row.
            rowLimits(3) += 1
            currentCounts(3) = rowLimits(3) + 1
        End If
    End Sub

    ''' <summary>
    ''' Same as AddStep1Row for step 4, offering products of type "TAp" and keeping QuaternaryBoxes
    ''' hidden.
    ''' </summary>
    Private Sub AddStep4Row()
        ActivePanel = Step4Panel
        Dim rowTop, productIndex As Integer
        If currentCounts(4) <= rowLimits(4) Then
            ChoiceFour(currentCounts(4)).Visible = True
            FourthBoxes(currentCounts(4)).Visible = True
            LampTen(currentCounts(4)).Visible = True
            KnobFour(currentCounts(4)).Visible = True
            MeterFour(currentCounts(4)).Visible = True
            Row4Buttons(currentCounts(4)).Visible = True
            KnobTen(currentCounts(4)).Visible = True
            QuaternaryBoxes(currentCounts(4)).Visible = False
            Row4Helps(currentCounts(4)).Visible = True
            FourthBoxes(currentCounts(4)).Focus()
            currentCounts(4) += 1
        Else
            ' As in step 1, the Y position is read only after focusing and processing pending
            ' messages.
            FourthBoxes(rowLimits(4)).Focus()
            Application.DoEvents()
            rowTop = FourthBoxes(rowLimits(4)).Location.Y
            ChoiceFour.AddLabel(rowTop + rowHeight, columnX(1), columnWidths(1), ControlHeight)
            FourthBoxes.AddTextBox(rowTop + rowHeight, columnX(2), columnWidths(2))
            LampTen.AddTextEntry(rowTop + rowHeight, columnX(3), columnWidths(3))
            KnobFour.AddProductBox4(rowTop + rowHeight, columnX(4), columnWidths(4))
            MeterFour.AddDomainUpDown(rowTop + rowHeight, columnX(5), columnWidths(5))
            Row4Buttons.AddPictureBox(rowTop + rowHeight, columnX(6), columnWidths(6), ControlHeight)
            KnobTen.AddReadingBox4(rowTop + rowHeight, columnX(7), columnWidths(7))
            QuaternaryBoxes.AddHiddenTextBox(rowTop + rowHeight, columnX(8), columnWidths(8))
            Row4Helps.AddStepPictureFour(rowTop + rowHeight, columnX(9), columnWidths(9), ControlHeight)
            For productIndex = 1 To PoolSettings.LastProductIndex
                If PoolSettings.ChemicalProducts(productIndex).Barcode = "TAp" Then
                    KnobFour(rowLimits(4) + 1).Items.Add(PoolSettings.ChemicalProducts(productIndex).Code)
                End If
            Next
            HintToolTip.SetToolTip(Row4Helps(rowLimits(4) + 1), Utilities.GetLocalizedString("T0879"))
            FourthBoxes(rowLimits(4) + 1).Focus()
            ' currentCounts(4) ends one past the new limit, so the next call builds another row.
            rowLimits(4) += 1
            currentCounts(4) = rowLimits(4) + 1
        End If
    End Sub

    ''' <summary>
    ''' Same as AddStep1Row for step 5, offering products of type "CHp" and keeping CHPlusBoxes
    ''' hidden.
    ''' </summary>
    Private Sub AddStep5Row()
        ActivePanel = Step5Panel
        Dim rowTop, productIndex As Integer
        If currentCounts(5) <= rowLimits(5) Then
            ChoiceFive(currentCounts(5)).Visible = True
            LampFive(currentCounts(5)).Visible = True
            LampEleven(currentCounts(5)).Visible = True
            KnobFive(currentCounts(5)).Visible = True
            MeterFive(currentCounts(5)).Visible = True
            Row5Buttons(currentCounts(5)).Visible = True
            KnobEleven(currentCounts(5)).Visible = True
            CHPlusBoxes(currentCounts(5)).Visible = False
            Row5Helps(currentCounts(5)).Visible = True
            LampFive(currentCounts(5)).Focus()
            currentCounts(5) += 1
        Else
            ' As in step 1, the Y position is read only after focusing and processing pending
            ' messages.
            LampFive(rowLimits(5)).Focus()
            Application.DoEvents()
            rowTop = LampFive(rowLimits(5)).Location.Y
            ChoiceFive.AddLabel(rowTop + rowHeight, columnX(1), columnWidths(1), ControlHeight)
            LampFive.AddTextBox(rowTop + rowHeight, columnX(2), columnWidths(2))
            LampEleven.AddTextEntry(rowTop + rowHeight, columnX(3), columnWidths(3))
            KnobFive.AddProductBox5(rowTop + rowHeight, columnX(4), columnWidths(4))
            MeterFive.AddDomainUpDown(rowTop + rowHeight, columnX(5), columnWidths(5))
            Row5Buttons.AddPictureBox(rowTop + rowHeight, columnX(6), columnWidths(6), ControlHeight)
            KnobEleven.AddReadingBox5(rowTop + rowHeight, columnX(7), columnWidths(7))
            CHPlusBoxes.AddHiddenTextBox(rowTop + rowHeight, columnX(8), columnWidths(8))
            Row5Helps.AddStepPictureFive(rowTop + rowHeight, columnX(9), columnWidths(9), ControlHeight)
            For productIndex = 1 To PoolSettings.LastProductIndex
                If PoolSettings.ChemicalProducts(productIndex).Barcode = "CHp" Then
                    KnobFive(rowLimits(5) + 1).Items.Add(PoolSettings.ChemicalProducts(productIndex).Code)
                End If
            Next
            HintToolTip.SetToolTip(Row5Helps(rowLimits(5) + 1), Utilities.GetLocalizedString("T0879"))
            LampFive(rowLimits(5) + 1).Focus()
            ' currentCounts(5) ends one past the new limit, so the next call builds another row.
            rowLimits(5) += 1
            currentCounts(5) = rowLimits(5) + 1
        End If
    End Sub
End Class
