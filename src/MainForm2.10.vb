Partial Class MainForm2
    Inherits Form

    ''' <summary>
    ''' Load handler for the dosing screen. It sets captions, computes the column grid, builds one
    ''' empty entry row and the header labels for each of the six chemicals, reads the saved
    ''' counters, picks grams or ounces, then fills and adds rows from the catalog. The refresh
    ''' timer is started only after all of that.
    ''' </summary>
    Private Sub InitializeForm(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim aa As Integer
        Dim stng As String
        Dim lp As Integer
        Dim lp1 As Integer
        Dim NNN As Integer

        Utilities.CenterFormOnParent(Me)
        Me.Text = Utilities.GetLocalizedString("T0006")
        ' ToolButton1 has its own tip; ToolButton2 to 13 alternate between the T0881 and T0882
        ' tips.
        ToolButton1.ToolTipText = Utilities.GetLocalizedString("T0880")
        ToolButton2.ToolTipText = Utilities.GetLocalizedString("T0881")
        ToolButton3.ToolTipText = Utilities.GetLocalizedString("T0882")
        ToolButton4.ToolTipText = Utilities.GetLocalizedString("T0881")
        ToolButton5.ToolTipText = Utilities.GetLocalizedString("T0882")
        ToolButton6.ToolTipText = Utilities.GetLocalizedString("T0881")
        ToolButton7.ToolTipText = Utilities.GetLocalizedString("T0882")
        ToolButton8.ToolTipText = Utilities.GetLocalizedString("T0881")
        ToolButton9.ToolTipText = Utilities.GetLocalizedString("T0882")
        ToolButton10.ToolTipText = Utilities.GetLocalizedString("T0881")
        ToolButton11.ToolTipText = Utilities.GetLocalizedString("T0882")
        ToolButton12.ToolTipText = Utilities.GetLocalizedString("T0881")
        ToolButton13.ToolTipText = Utilities.GetLocalizedString("T0882")
        FirstOption.Text = Utilities.GetLocalizedString("T0883")
        SecondOption.Text = Utilities.GetLocalizedString("T0884")
        CaptionLabel.Text = Utilities.GetLocalizedString("T0885")
        DetailLabel.Text = Utilities.GetLocalizedString("T0886")
        Label1.Text = Utilities.GetLocalizedString("T0887")
        Label2.Text = Utilities.GetLocalizedString("T0888")
        Label3.Text = Utilities.GetLocalizedString("T0889")
        Label4.Text = Utilities.GetLocalizedString("T0890")

        ' Both arrays have bounds 0 to 6 and are used at indexes 1 to 6, one per chemical row, so
        ' index 0 stays unused.
        rowLimits = New Integer(6) {}
        currentCounts = New Integer(6) {}

        ' All row geometry follows the height of TitleTextBox. With a height of 20, rowHeight is
        ' 25.
        ControlHeight = TitleTextBox.Size.Height
        ' columnIndex is the horizontal gap added after every column, not an index.
        columnIndex = 10
        cellPadding = 5
        rowHeight = ControlHeight + cellPadding

        ' Bounds 0 to 9; columns are numbered 1 to 9 and index 0 is unused.
        columnX = New Integer(9) {}
        columnWidths = New Integer(9) {}
        columnX(1) = 1
        columnWidths(1) = 25
        columnWidths(2) = 155
        columnWidths(3) = 185
        columnWidths(4) = 185
        columnWidths(5) = 55
        columnWidths(6) = 53
        columnWidths(7) = 90
        columnWidths(8) = 55
        ' The help picture column is as wide as a control is high, so that picture is square.
        columnWidths(9) = ControlHeight
        ' Each column starts after the previous column's width plus the gap. columnX(2) = 1 + 25 +
        ' 10 = 36 and columnX(3) = 36 + 155 + 10 = 201. The loop stops at 8 because columnX has no
        ' slot 10. It uses the shared PoolSettings.SelectedRowIndex as its counter, which ends at
        ' 9 here and again after the header loops below.
        For PoolSettings.SelectedRowIndex = 1 To 8
            columnX(PoolSettings.SelectedRowIndex + 1) = columnX(PoolSettings.SelectedRowIndex) + columnWidths(PoolSettings.SelectedRowIndex) + columnIndex
        Next

        ' One collection holds the header labels of all six rows, so its indexes run on from row
        ' to row.
        ChoiceSeven = New LabelCollection(Me)

        ' SelectedColumnIndex is used as the row number 0 to 5 and is left at 6 when the loop
        ' ends. Every value in that range matches a Case, so PreviewPanel is always assigned
        ' before the labels are added.
        For PoolSettings.SelectedColumnIndex = 0 To 5
            Select Case PoolSettings.SelectedColumnIndex
                Case 0
                    PreviewPanel = RowPanel1
                Case 1
                    PreviewPanel = RowPanel2
                Case 2
                    PreviewPanel = RowPanel3
                Case 3
                    PreviewPanel = RowPanel4
                Case 4
                    PreviewPanel = RowPanel5
                Case 5
                    PreviewPanel = RowPanel6
            End Select

            ' First header line, at y 3, with one label for each of columns 2 to 8.
            For PoolSettings.SelectedRowIndex = 2 To 8
                ChoiceSeven.AddCaptionLabel(3, columnX(PoolSettings.SelectedRowIndex))
            Next
            ' Each pass adds 7 + 7 = 14 labels, so a row's labels sit at an offset of row * 14. If
            ' the number of labels per line or the column range changes, every index in this block
            ' has to change with it.
            ChoiceSeven(3 + PoolSettings.SelectedColumnIndex * 14).Text = Utilities.GetLocalizedString("T0891")
            ChoiceSeven(4 + PoolSettings.SelectedColumnIndex * 14).Text = Utilities.GetLocalizedString("T0892")
            ChoiceSeven(5 + PoolSettings.SelectedColumnIndex * 14).Text = ""
            ChoiceSeven(6 + PoolSettings.SelectedColumnIndex * 14).Text = Utilities.GetLocalizedString("T0893")

            ' Second header line, at y 14, again with one label for each of columns 2 to 8.
            For PoolSettings.SelectedRowIndex = 2 To 8
                ChoiceSeven.AddCaptionLabel(14, columnX(PoolSettings.SelectedRowIndex))
            Next
            ChoiceSeven(7 + PoolSettings.SelectedColumnIndex * 14).Text = Utilities.GetLocalizedString("T0894")
            ChoiceSeven(8 + PoolSettings.SelectedColumnIndex * 14).Text = Utilities.GetLocalizedString("T0895")
            ChoiceSeven(9 + PoolSettings.SelectedColumnIndex * 14).Text = Utilities.GetLocalizedString("T0896")
            ' The caption is padded on both sides with PoolSettings.SpaceText.
            ChoiceSeven(10 + PoolSettings.SelectedColumnIndex * 14).Text = PoolSettings.SpaceText & Utilities.GetLocalizedString("T0897") & PoolSettings.SpaceText
            ChoiceSeven(11 + PoolSettings.SelectedColumnIndex * 14).Text = Utilities.GetLocalizedString("T0898")
            ChoiceSeven(12 + PoolSettings.SelectedColumnIndex * 14).Text = Utilities.GetLocalizedString("T0899")
        Next

        ' File number 1 is closed first so the FileOpen below cannot fail because an earlier open
        ' left that number in use.
        Try
            FileClose(1)
            stng = Application.StartupPath & "\" & PoolSettings.ResourceName01
            ' The file is opened for random access with a record length of 160. Record 1 is read
            ' into CurrentCounters, and the DoseCount fields used below come from it. The file is
            ' not closed in this method.
            FileOpen(1, stng, OpenMode.Random, OpenAccess.Default, OpenShare.Default, 160)
            ' The empty Catch means a missing or unreadable file is ignored without any message.
            ' CurrentCounters then keeps whatever values it already had, and those values drive
            ' the row loops below.
            FileGet(1, PoolSettings.CurrentCounters, 1)
        Catch
        End Try

        ' aa is half the vertical gap between step panels 1 and 2. For example, Step1 top 10 and
        ' height 100 with Step2 top 130 gives aa = 10. The same aa is used for every panel, so the
        ' placement assumes all six gaps are equal. The division gives a Double, which is rounded
        ' when stored in the Integer.
        aa = (Step2Panel.Top - (Step1Panel.Top + Step1Panel.Height)) / 2
        ' Each toolbar sits at 92.2% of the form width (922 on a 1000-wide form). It is centred
        ' vertically on the line aa above its panel's top. With aa = 10 and a toolbar height of
        ' 24, Toolbar3.Top = 130 - 10 - 12 = 108.
        Toolbar2.Left = Me.Width * 0.922
        Toolbar2.Top = Step1Panel.Top - aa - Toolbar2.Height / 2
        Toolbar3.Left = Me.Width * 0.922
        Toolbar3.Top = Step2Panel.Top - aa - Toolbar3.Height / 2
        Toolbar4.Left = Me.Width * 0.922
        Toolbar4.Top = Step3Panel.Top - aa - Toolbar4.Height / 2
        Toolbar5.Left = Me.Width * 0.922
        Toolbar5.Top = Step4Panel.Top - aa - Toolbar5.Height / 2
        Toolbar6.Left = Me.Width * 0.922
        Toolbar6.Top = Step5Panel.Top - aa - Toolbar6.Height / 2
        Toolbar7.Left = Me.Width * 0.922
        Toolbar7.Top = Step6Panel.Top - aa - Toolbar7.Height / 2

        ' Each of the six blocks below follows the same order. It assigns ActivePanel, creates
        ' nine control collections, and adds the first row at y = 0, because pendingCount *
        ' rowHeight is 0. Columns 1 to 9 are taken from the grid computed above.
        ActivePanel = Step1Panel
        ChoiceOne = New LabelCollection(Me)
        FirstBoxes = New TextBoxCollection(Me)
        LampSeven = New TextBoxCollection(Me)
        KnobOne = New ComboBoxList(Me)
        Row1Buttons = New PictureBoxCollection(Me)
        MeterOne = New DomainUpDownCollection(Me)
        KnobSeven = New ComboBoxList(Me)
        PHMinusBoxes = New TextBoxCollection(Me)
        Row1Helps = New PictureBoxCollection(Me)
        pendingCount = 0
        ChoiceOne.AddLabel(pendingCount * rowHeight, columnX(1), columnWidths(1), ControlHeight)
        FirstBoxes.AddTextBox(pendingCount * rowHeight, columnX(2), columnWidths(2))
        LampSeven.AddTextEntry(pendingCount * rowHeight, columnX(3), columnWidths(3))
        KnobOne.AddProductBox1(pendingCount * rowHeight, columnX(4), columnWidths(4))
        MeterOne.AddDomainUpDown(pendingCount * rowHeight, columnX(5), columnWidths(5))
        Row1Buttons.AddPictureBox(pendingCount * rowHeight, columnX(6), columnWidths(6), ControlHeight)
        KnobSeven.AddReadingBox1(pendingCount * rowHeight, columnX(7), columnWidths(7))
        PHMinusBoxes.AddHiddenTextBox(pendingCount * rowHeight, columnX(8), columnWidths(8))
        Row1Helps.AddStepPictureOne(pendingCount * rowHeight, columnX(9), columnWidths(9), ControlHeight)
        ' Only the first row's chemical combo gets items here. It lists every product from 1 to
        ' LastProductIndex whose Parameter is "pHm", so ChemicalProducts(0) is never read. The
        ' other blocks do the same with "pHp", "TAm", "TAp", "CHp" and "ICA".
        For NNN = 1 To PoolSettings.LastProductIndex
            If PoolSettings.ChemicalProducts(NNN).Barcode = "pHm" Then KnobOne(0).Items.Add(PoolSettings.ChemicalProducts(NNN).Code)
        Next
        HintToolTip.SetToolTip(Row1Helps(0), Utilities.GetLocalizedString("T0879"))

        ActivePanel = Step2Panel
        ChoiceTwo = New LabelCollection(Me)
        LampTwo = New TextBoxCollection(Me)
        LampEight = New TextBoxCollection(Me)
        KnobTwo = New ComboBoxList(Me)
        Row2Buttons = New PictureBoxCollection(Me)
        MeterTwo = New DomainUpDownCollection(Me)
        KnobEight = New ComboBoxList(Me)
        PHPlusBoxes = New TextBoxCollection(Me)
        Row2Helps = New PictureBoxCollection(Me)
        pendingCount = 0
        ChoiceTwo.AddLabel(pendingCount * rowHeight, columnX(1), columnWidths(1), ControlHeight)
        LampTwo.AddTextBox(pendingCount * rowHeight, columnX(2), columnWidths(2))
        LampEight.AddTextEntry(pendingCount * rowHeight, columnX(3), columnWidths(3))
        KnobTwo.AddProductBox2(pendingCount * rowHeight, columnX(4), columnWidths(4))
        MeterTwo.AddDomainUpDown(pendingCount * rowHeight, columnX(5), columnWidths(5))
        Row2Buttons.AddPictureBox(pendingCount * rowHeight, columnX(6), columnWidths(6), ControlHeight)
        KnobEight.AddReadingBox2(pendingCount * rowHeight, columnX(7), columnWidths(7))
        PHPlusBoxes.AddHiddenTextBox(pendingCount * rowHeight, columnX(8), columnWidths(8))
        Row2Helps.AddStepPictureTwo(pendingCount * rowHeight, columnX(9), columnWidths(9), ControlHeight)
        For NNN = 1 To PoolSettings.LastProductIndex
            If PoolSettings.ChemicalProducts(NNN).Barcode = "pHp" Then KnobTwo(0).Items.Add(PoolSettings.ChemicalProducts(NNN).Code)
        Next
        HintToolTip.SetToolTip(Row2Helps(0), Utilities.GetLocalizedString("T0879"))

        ActivePanel = Step3Panel
        ChoiceThree = New LabelCollection(Me)
        LampThree = New TextBoxCollection(Me)
        LampNine = New TextBoxCollection(Me)
        KnobThree = New ComboBoxList(Me)
        Row3Buttons = New PictureBoxCollection(Me)
        MeterThree = New DomainUpDownCollection(Me)
        KnobNine = New ComboBoxList(Me)
        Row3Values = New TextBoxCollection(Me)
        Row3Helps = New PictureBoxCollection(Me)
        pendingCount = 0
        ChoiceThree.AddLabel(pendingCount * rowHeight, columnX(1), columnWidths(1), ControlHeight)
        LampThree.AddTextBox(pendingCount * rowHeight, columnX(2), columnWidths(2))
        LampNine.AddTextEntry(pendingCount * rowHeight, columnX(3), columnWidths(3))
        KnobThree.AddProductBox3(pendingCount * rowHeight, columnX(4), columnWidths(4))
        MeterThree.AddDomainUpDown(pendingCount * rowHeight, columnX(5), columnWidths(5))
        Row3Buttons.AddPictureBox(pendingCount * rowHeight, columnX(6), columnWidths(6), ControlHeight)
        KnobNine.AddReadingBox3(pendingCount * rowHeight, columnX(7), columnWidths(7))
        Row3Values.AddHiddenTextBox(pendingCount * rowHeight, columnX(8), columnWidths(8))
        Row3Helps.AddStepPictureThree(pendingCount * rowHeight, columnX(9), columnWidths(9), ControlHeight)
        For NNN = 1 To PoolSettings.LastProductIndex
            If PoolSettings.ChemicalProducts(NNN).Barcode = "TAm" Then KnobThree(0).Items.Add(PoolSettings.ChemicalProducts(NNN).Code)
        Next
        HintToolTip.SetToolTip(Row3Helps(0), Utilities.GetLocalizedString("T0879"))

        ActivePanel = Step4Panel
        ChoiceFour = New LabelCollection(Me)
        FourthBoxes = New TextBoxCollection(Me)
        LampTen = New TextBoxCollection(Me)
        KnobFour = New ComboBoxList(Me)
        Row4Buttons = New PictureBoxCollection(Me)
        MeterFour = New DomainUpDownCollection(Me)
        KnobTen = New ComboBoxList(Me)
        QuaternaryBoxes = New TextBoxCollection(Me)
        Row4Helps = New PictureBoxCollection(Me)
        pendingCount = 0
        ChoiceFour.AddLabel(pendingCount * rowHeight, columnX(1), columnWidths(1), ControlHeight)
        FourthBoxes.AddTextBox(pendingCount * rowHeight, columnX(2), columnWidths(2))
        LampTen.AddTextEntry(pendingCount * rowHeight, columnX(3), columnWidths(3))
        KnobFour.AddProductBox4(pendingCount * rowHeight, columnX(4), columnWidths(4))
        MeterFour.AddDomainUpDown(pendingCount * rowHeight, columnX(5), columnWidths(5))
        Row4Buttons.AddPictureBox(pendingCount * rowHeight, columnX(6), columnWidths(6), ControlHeight)
        KnobTen.AddReadingBox4(pendingCount * rowHeight, columnX(7), columnWidths(7))
        QuaternaryBoxes.AddHiddenTextBox(pendingCount * rowHeight, columnX(8), columnWidths(8))
        Row4Helps.AddStepPictureFour(pendingCount * rowHeight, columnX(9), columnWidths(9), ControlHeight)
        For NNN = 1 To PoolSettings.LastProductIndex
            If PoolSettings.ChemicalProducts(NNN).Barcode = "TAp" Then KnobFour(0).Items.Add(PoolSettings.ChemicalProducts(NNN).Code)
        Next
        HintToolTip.SetToolTip(Row4Helps(0), Utilities.GetLocalizedString("T0879"))

        ActivePanel = Step5Panel
        ChoiceFive = New LabelCollection(Me)
        LampFive = New TextBoxCollection(Me)
        LampEleven = New TextBoxCollection(Me)
        KnobFive = New ComboBoxList(Me)
        Row5Buttons = New PictureBoxCollection(Me)
        MeterFive = New DomainUpDownCollection(Me)
        KnobEleven = New ComboBoxList(Me)
        CHPlusBoxes = New TextBoxCollection(Me)
        Row5Helps = New PictureBoxCollection(Me)
        pendingCount = 0
        ChoiceFive.AddLabel(pendingCount * rowHeight, columnX(1), columnWidths(1), ControlHeight)
        LampFive.AddTextBox(pendingCount * rowHeight, columnX(2), columnWidths(2))
        LampEleven.AddTextEntry(pendingCount * rowHeight, columnX(3), columnWidths(3))
        KnobFive.AddProductBox5(pendingCount * rowHeight, columnX(4), columnWidths(4))
        MeterFive.AddDomainUpDown(pendingCount * rowHeight, columnX(5), columnWidths(5))
        Row5Buttons.AddPictureBox(pendingCount * rowHeight, columnX(6), columnWidths(6), ControlHeight)
        KnobEleven.AddReadingBox5(pendingCount * rowHeight, columnX(7), columnWidths(7))
        CHPlusBoxes.AddHiddenTextBox(pendingCount * rowHeight, columnX(8), columnWidths(8))
        Row5Helps.AddStepPictureFive(pendingCount * rowHeight, columnX(9), columnWidths(9), ControlHeight)
        For NNN = 1 To PoolSettings.LastProductIndex
            If PoolSettings.ChemicalProducts(NNN).Barcode = "CHp" Then KnobFive(0).Items.Add(PoolSettings.ChemicalProducts(NNN).Code)
        Next
        HintToolTip.SetToolTip(Row5Helps(0), Utilities.GetLocalizedString("T0879"))

        ActivePanel = Step6Panel
        ChoiceSix = New LabelCollection(Me)
        LampSix = New TextBoxCollection(Me)
        LampTwelve = New TextBoxCollection(Me)
        KnobSix = New ComboBoxList(Me)
        Section6Flag = New PictureBoxCollection(Me)
        MeterSix = New DomainUpDownCollection(Me)
        KnobTwelve = New ComboBoxList(Me)
        ICAPlusBoxes = New TextBoxCollection(Me)
        Section6Marker = New PictureBoxCollection(Me)
        pendingCount = 0
        ChoiceSix.AddLabel(pendingCount * rowHeight, columnX(1), columnWidths(1), ControlHeight)
        LampSix.AddTextBox(pendingCount * rowHeight, columnX(2), columnWidths(2))
        LampTwelve.AddTextEntry(pendingCount * rowHeight, columnX(3), columnWidths(3))
        KnobSix.AddProductBox6(pendingCount * rowHeight, columnX(4), columnWidths(4))
        MeterSix.AddDomainUpDown(pendingCount * rowHeight, columnX(5), columnWidths(5))
        Section6Flag.AddPictureBox(pendingCount * rowHeight, columnX(6), columnWidths(6), ControlHeight)
        KnobTwelve.AddReadingBox6(pendingCount * rowHeight, columnX(7), columnWidths(7))
        ICAPlusBoxes.AddHiddenTextBox(pendingCount * rowHeight, columnX(8), columnWidths(8))
        Section6Marker.AddStepPictureSix(pendingCount * rowHeight, columnX(9), columnWidths(9), ControlHeight)
        For NNN = 1 To PoolSettings.LastProductIndex
            If PoolSettings.ChemicalProducts(NNN).Barcode = "ICA" Then KnobSix(0).Items.Add(PoolSettings.ChemicalProducts(NNN).Code)
        Next
        HintToolTip.SetToolTip(Section6Marker(0), Utilities.GetLocalizedString("T0879"))

        ' Every row starts with a rowLimits value of 0 and a currentCounts value of 1, for indexes
        ' 1 to 6.
        pendingCount = 0 : Mode = 1
        For lp1 = 1 To 6
            rowLimits(lp1) = pendingCount
            currentCounts(lp1) = Mode
        Next

        ' A WeightSystem of 0 means no unit has been stored. The default is grams, except for US
        ' English with Volume_Main equal to 4, which gets ounces. isRunning is True for grams and
        ' False for ounces. If WeightSystem holds any other value, neither option is set here and
        ' isRunning keeps its previous value.
        If PoolSettings.CurrentOptions.WeightUnits = 0 Then
            FirstOption.Checked = True
            If PoolSettings.SecondaryProfile.Language = PoolSettings.Language.English_US And PoolSettings.SecondaryProfile.MainParameters.Volume_Main = 4 Then
                isRunning = False
                SecondOption.Checked = True
            Else
                isRunning = True
                FirstOption.Checked = True
            End If
        ElseIf PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.gram_1 Then
            isRunning = True
            FirstOption.Checked = True
        ElseIf PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.ounce_2 Then
            isRunning = False
            SecondOption.Checked = True
        End If

        ' Catalog items are numbered from 1 and controls from 0, hence NNN - 1. Row 0 already
        ' exists, so a new row is added only before the next item. The Exit For on the last item
        ' stops an extra empty row from being added. A count of 3 fills row 0, adds row 1, fills
        ' it, adds row 2, fills it and stops. A count of 0 skips the loop and leaves the one empty
        ' row. The five loops below follow the same pattern.
        For NNN = 1 To PoolSettings.CurrentCounters.PhReducerCount
            FirstBoxes(NNN - 1).Text = PoolSettings.CatalogStore.PhReducers(NNN).BrandName
            LampSeven(NNN - 1).Text = PoolSettings.CatalogStore.PhReducers(NNN).Description
            KnobOne(NNN - 1).Text = PoolSettings.CatalogStore.PhReducers(NNN).ChemName
            KnobSeven(NNN - 1).Text = PoolSettings.CatalogStore.PhReducers(NNN).UnitShape
            ' The default text stays when ConcentrPcent is 0 or below, or when no list item
            ' matches.
            MeterOne(NNN - 1).Text = Utilities.GetLocalizedString("X050")
            If PoolSettings.CatalogStore.PhReducers(NNN).ConcentrPcent > 0 Then
                For lp = 0 To MeterOne(NNN - 1).Items.Count - 1
                    ' The match is on text, so a ConcentrPcent of 15 must appear in the list as
                    ' "15%". A fractional value is formatted with the current culture's decimal
                    ' separator before it is compared.
                    If MeterOne(NNN - 1).Items.Item(lp).ToString = PoolSettings.CatalogStore.PhReducers(NNN).ConcentrPcent & "%" Then MeterOne(NNN - 1).SelectedIndex = lp : Exit For
                Next
            End If
            If PHMinusBoxes(NNN - 1).Visible Then
                ' Weights are converted only between grams and ounces. When WeightSystem is still
                ' 0, or the item's unit is neither value, no branch matches and the box keeps its
                ' text.
                If PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.gram_1 And PoolSettings.CatalogStore.PhReducers(NNN).Weight_Metric_US = PoolSettings.WeightUnit.gram_1 Then
                    PHMinusBoxes(NNN - 1).Text = PoolSettings.CatalogStore.PhReducers(NNN).Weight
                ElseIf PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.gram_1 And PoolSettings.CatalogStore.PhReducers(NNN).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2 Then
                    ' Ounces are multiplied by OunceToGram and rounded to 2 places for grams. The
                    ' other direction divides and keeps 6 places, so converting back and forth can
                    ' change the last digits.
                    PHMinusBoxes(NNN - 1).Text = Math.Round(PoolSettings.CatalogStore.PhReducers(NNN).Weight * PoolSettings.CurrentAlkalinity.Target, 2)
                ElseIf PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.ounce_2 And PoolSettings.CatalogStore.PhReducers(NNN).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2 Then
                    PHMinusBoxes(NNN - 1).Text = PoolSettings.CatalogStore.PhReducers(NNN).Weight
                ElseIf PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.ounce_2 And PoolSettings.CatalogStore.PhReducers(NNN).Weight_Metric_US = PoolSettings.WeightUnit.gram_1 Then
                    PHMinusBoxes(NNN - 1).Text = Math.Round(PoolSettings.CatalogStore.PhReducers(NNN).Weight / PoolSettings.CurrentAlkalinity.Target, 6)
                End If
            End If
            If NNN = PoolSettings.CurrentCounters.PhReducerCount Then Exit For
            ' The new row must exist before the next pass writes to index NNN.
            AddStep1Row()
        Next

        For NNN = 1 To PoolSettings.CurrentCounters.PhIncreaserCount
            LampTwo(NNN - 1).Text = PoolSettings.CatalogStore.PhIncreasers(NNN).BrandName
            LampEight(NNN - 1).Text = PoolSettings.CatalogStore.PhIncreasers(NNN).Description
            KnobTwo(NNN - 1).Text = PoolSettings.CatalogStore.PhIncreasers(NNN).ChemName
            KnobEight(NNN - 1).Text = PoolSettings.CatalogStore.PhIncreasers(NNN).UnitShape
            MeterTwo(NNN - 1).Text = Utilities.GetLocalizedString("X050")
            If PoolSettings.CatalogStore.PhIncreasers(NNN).ConcentrPcent > 0 Then
                For lp = 0 To MeterTwo(NNN - 1).Items.Count - 1
                    If MeterTwo(NNN - 1).Items.Item(lp).ToString = PoolSettings.CatalogStore.PhIncreasers(NNN).ConcentrPcent & "%" Then MeterTwo(NNN - 1).SelectedIndex = lp : Exit For
                Next
            End If
            If PHPlusBoxes(NNN - 1).Visible Then
                If PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.gram_1 And PoolSettings.CatalogStore.PhIncreasers(NNN).Weight_Metric_US = PoolSettings.WeightUnit.gram_1 Then
                    PHPlusBoxes(NNN - 1).Text = PoolSettings.CatalogStore.PhIncreasers(NNN).Weight
                ElseIf PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.gram_1 And PoolSettings.CatalogStore.PhIncreasers(NNN).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2 Then
                    PHPlusBoxes(NNN - 1).Text = Math.Round(PoolSettings.CatalogStore.PhIncreasers(NNN).Weight * PoolSettings.CurrentAlkalinity.Target, 2)
                ElseIf PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.ounce_2 And PoolSettings.CatalogStore.PhIncreasers(NNN).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2 Then
                    PHPlusBoxes(NNN - 1).Text = PoolSettings.CatalogStore.PhIncreasers(NNN).Weight
                ElseIf PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.ounce_2 And PoolSettings.CatalogStore.PhIncreasers(NNN).Weight_Metric_US = PoolSettings.WeightUnit.gram_1 Then
                    PHPlusBoxes(NNN - 1).Text = Math.Round(PoolSettings.CatalogStore.PhIncreasers(NNN).Weight / PoolSettings.CurrentAlkalinity.Target, 6)
                End If
            End If
            If NNN = PoolSettings.CurrentCounters.PhIncreaserCount Then Exit For
            AddStep2Row()
        Next

        For NNN = 1 To PoolSettings.CurrentCounters.AlkalinityReducerCount
            LampThree(NNN - 1).Text = PoolSettings.CatalogStore.AlkalinityReducers(NNN).BrandName
            LampNine(NNN - 1).Text = PoolSettings.CatalogStore.AlkalinityReducers(NNN).Description
            KnobThree(NNN - 1).Text = PoolSettings.CatalogStore.AlkalinityReducers(NNN).ChemName
            KnobNine(NNN - 1).Text = PoolSettings.CatalogStore.AlkalinityReducers(NNN).UnitShape
            MeterThree(NNN - 1).Text = Utilities.GetLocalizedString("X050")
            If PoolSettings.CatalogStore.AlkalinityReducers(NNN).ConcentrPcent > 0 Then
                For lp = 0 To MeterThree(NNN - 1).Items.Count - 1
                    If MeterThree(NNN - 1).Items.Item(lp).ToString = PoolSettings.CatalogStore.AlkalinityReducers(NNN).ConcentrPcent & "%" Then MeterThree(NNN - 1).SelectedIndex = lp : Exit For
                Next
            End If
            If Row3Values(NNN - 1).Visible Then
                If PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.gram_1 And PoolSettings.CatalogStore.AlkalinityReducers(NNN).Weight_Metric_US = PoolSettings.WeightUnit.gram_1 Then
                    Row3Values(NNN - 1).Text = PoolSettings.CatalogStore.AlkalinityReducers(NNN).Weight
                ElseIf PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.gram_1 And PoolSettings.CatalogStore.AlkalinityReducers(NNN).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2 Then
                    Row3Values(NNN - 1).Text = Math.Round(PoolSettings.CatalogStore.AlkalinityReducers(NNN).Weight * PoolSettings.CurrentAlkalinity.Target, 2)
                ElseIf PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.ounce_2 And PoolSettings.CatalogStore.AlkalinityReducers(NNN).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2 Then
                    Row3Values(NNN - 1).Text = PoolSettings.CatalogStore.AlkalinityReducers(NNN).Weight
                ElseIf PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.ounce_2 And PoolSettings.CatalogStore.AlkalinityReducers(NNN).Weight_Metric_US = PoolSettings.WeightUnit.gram_1 Then
                    Row3Values(NNN - 1).Text = Math.Round(PoolSettings.CatalogStore.AlkalinityReducers(NNN).Weight / PoolSettings.CurrentAlkalinity.Target, 6)
                End If
            End If
            If NNN = PoolSettings.CurrentCounters.AlkalinityReducerCount Then Exit For
            AddStep3Row()
        Next

        For NNN = 1 To PoolSettings.CurrentCounters.AlkalinityIncreaserCount
            FourthBoxes(NNN - 1).Text = PoolSettings.CatalogStore.AlkalinityIncreasers(NNN).BrandName
            LampTen(NNN - 1).Text = PoolSettings.CatalogStore.AlkalinityIncreasers(NNN).Description
            KnobFour(NNN - 1).Text = PoolSettings.CatalogStore.AlkalinityIncreasers(NNN).ChemName
            KnobTen(NNN - 1).Text = PoolSettings.CatalogStore.AlkalinityIncreasers(NNN).UnitShape
            MeterFour(NNN - 1).Text = Utilities.GetLocalizedString("X050")
            If PoolSettings.CatalogStore.AlkalinityIncreasers(NNN).ConcentrPcent > 0 Then
                For lp = 0 To MeterFour(NNN - 1).Items.Count - 1
                    If MeterFour(NNN - 1).Items.Item(lp).ToString = PoolSettings.CatalogStore.AlkalinityIncreasers(NNN).ConcentrPcent & "%" Then MeterFour(NNN - 1).SelectedIndex = lp : Exit For
                Next
            End If
            If QuaternaryBoxes(NNN - 1).Visible Then
                If PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.gram_1 And PoolSettings.CatalogStore.AlkalinityIncreasers(NNN).Weight_Metric_US = PoolSettings.WeightUnit.gram_1 Then
                    QuaternaryBoxes(NNN - 1).Text = PoolSettings.CatalogStore.AlkalinityIncreasers(NNN).Weight
                ElseIf PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.gram_1 And PoolSettings.CatalogStore.AlkalinityIncreasers(NNN).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2 Then
                    QuaternaryBoxes(NNN - 1).Text = Math.Round(PoolSettings.CatalogStore.AlkalinityIncreasers(NNN).Weight * PoolSettings.CurrentAlkalinity.Target, 2)
                ElseIf PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.ounce_2 And PoolSettings.CatalogStore.AlkalinityIncreasers(NNN).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2 Then
                    QuaternaryBoxes(NNN - 1).Text = PoolSettings.CatalogStore.AlkalinityIncreasers(NNN).Weight
                ElseIf PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.ounce_2 And PoolSettings.CatalogStore.AlkalinityIncreasers(NNN).Weight_Metric_US = PoolSettings.WeightUnit.gram_1 Then
                    QuaternaryBoxes(NNN - 1).Text = Math.Round(PoolSettings.CatalogStore.AlkalinityIncreasers(NNN).Weight / PoolSettings.CurrentAlkalinity.Target, 6)
                End If
            End If
            If NNN = PoolSettings.CurrentCounters.AlkalinityIncreaserCount Then Exit For
            AddStep4Row()
        Next

        For NNN = 1 To PoolSettings.CurrentCounters.CalciumIncreaserCount
            LampFive(NNN - 1).Text = PoolSettings.CatalogStore.CalciumIncreasers(NNN).BrandName
            LampEleven(NNN - 1).Text = PoolSettings.CatalogStore.CalciumIncreasers(NNN).Description
            KnobFive(NNN - 1).Text = PoolSettings.CatalogStore.CalciumIncreasers(NNN).ChemName
            KnobEleven(NNN - 1).Text = PoolSettings.CatalogStore.CalciumIncreasers(NNN).UnitShape
            MeterFive(NNN - 1).Text = Utilities.GetLocalizedString("X050")
            If PoolSettings.CatalogStore.CalciumIncreasers(NNN).ConcentrPcent > 0 Then
                For lp = 0 To MeterFive(NNN - 1).Items.Count - 1
                    If MeterFive(NNN - 1).Items.Item(lp).ToString = PoolSettings.CatalogStore.CalciumIncreasers(NNN).ConcentrPcent & "%" Then MeterFive(NNN - 1).SelectedIndex = lp : Exit For
                Next
            End If
            If CHPlusBoxes(NNN - 1).Visible Then
                If PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.gram_1 And PoolSettings.CatalogStore.CalciumIncreasers(NNN).Weight_Metric_US = PoolSettings.WeightUnit.gram_1 Then
                    CHPlusBoxes(NNN - 1).Text = PoolSettings.CatalogStore.CalciumIncreasers(NNN).Weight
                ElseIf PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.gram_1 And PoolSettings.CatalogStore.CalciumIncreasers(NNN).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2 Then
                    CHPlusBoxes(NNN - 1).Text = Math.Round(PoolSettings.CatalogStore.CalciumIncreasers(NNN).Weight * PoolSettings.CurrentAlkalinity.Target, 2)
                ElseIf PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.ounce_2 And PoolSettings.CatalogStore.CalciumIncreasers(NNN).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2 Then
                    CHPlusBoxes(NNN - 1).Text = PoolSettings.CatalogStore.CalciumIncreasers(NNN).Weight
                ElseIf PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.ounce_2 And PoolSettings.CatalogStore.CalciumIncreasers(NNN).Weight_Metric_US = PoolSettings.WeightUnit.gram_1 Then
                    CHPlusBoxes(NNN - 1).Text = Math.Round(PoolSettings.CatalogStore.CalciumIncreasers(NNN).Weight / PoolSettings.CurrentAlkalinity.Target, 6)
                End If
            End If
            If NNN = PoolSettings.CurrentCounters.CalciumIncreaserCount Then Exit For
            AddStep5Row()
        Next

        For NNN = 1 To PoolSettings.CurrentCounters.CyanuricIncreaserCount
            LampSix(NNN - 1).Text = PoolSettings.CatalogStore.CyanuricIncreasers(NNN).BrandName
            LampTwelve(NNN - 1).Text = PoolSettings.CatalogStore.CyanuricIncreasers(NNN).Description
            KnobSix(NNN - 1).Text = PoolSettings.CatalogStore.CyanuricIncreasers(NNN).ChemName
            KnobTwelve(NNN - 1).Text = PoolSettings.CatalogStore.CyanuricIncreasers(NNN).UnitShape
            MeterSix(NNN - 1).Text = Utilities.GetLocalizedString("X050")
            If PoolSettings.CatalogStore.CyanuricIncreasers(NNN).ConcentrPcent > 0 Then
                For lp = 0 To MeterSix(NNN - 1).Items.Count - 1
                    If MeterSix(NNN - 1).Items.Item(lp).ToString = PoolSettings.CatalogStore.CyanuricIncreasers(NNN).ConcentrPcent & "%" Then MeterSix(NNN - 1).SelectedIndex = lp : Exit For
                Next
            End If
            If ICAPlusBoxes(NNN - 1).Visible Then
                If PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.gram_1 And PoolSettings.CatalogStore.CyanuricIncreasers(NNN).Weight_Metric_US = PoolSettings.WeightUnit.gram_1 Then
                    ICAPlusBoxes(NNN - 1).Text = PoolSettings.CatalogStore.CyanuricIncreasers(NNN).Weight
                ElseIf PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.gram_1 And PoolSettings.CatalogStore.CyanuricIncreasers(NNN).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2 Then
                    ICAPlusBoxes(NNN - 1).Text = Math.Round(PoolSettings.CatalogStore.CyanuricIncreasers(NNN).Weight * PoolSettings.CurrentAlkalinity.Target, 2)
                ElseIf PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.ounce_2 And PoolSettings.CatalogStore.CyanuricIncreasers(NNN).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2 Then
                    ICAPlusBoxes(NNN - 1).Text = PoolSettings.CatalogStore.CyanuricIncreasers(NNN).Weight
                ElseIf PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.ounce_2 And PoolSettings.CatalogStore.CyanuricIncreasers(NNN).Weight_Metric_US = PoolSettings.WeightUnit.gram_1 Then
                    ICAPlusBoxes(NNN - 1).Text = Math.Round(PoolSettings.CatalogStore.CyanuricIncreasers(NNN).Weight / PoolSettings.CurrentAlkalinity.Target, 6)
                End If
            End If
            If NNN = PoolSettings.CurrentCounters.CyanuricIncreaserCount Then Exit For
            AddStepSixRow()
        Next

        ' The refresh timer is enabled only after every row has been filled from the catalog.
        HasChanges = False
        RefreshTimer.Enabled = True
    End Sub

End Class
