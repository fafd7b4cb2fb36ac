' Builds the six step panels of the form when it loads. It localizes captions and tooltips,
' computes one nine-column layout, adds header labels for each panel, and reads a counters record
' from a random-access file in the startup folder. It then creates the first row of controls on
' each panel, with a product list filtered by purpose. Next it restores the weight-unit choice and
' fills rows from PoolSettings.CatalogStore, adding rows through AddStep1Row to AddStepSixRow as
' the stored counts require. The counters record must be read before the fill loops, which take
' their row counts from it.
Partial Class MainForm2
    Inherits Form

    ''' <summary>
    ''' Runs on the form's Load event. aa holds half the gap between the first two step panels. lp
    ''' and NNN are loop counters, lp1 indexes the per-step arrays, and stng holds the counters file
    ''' path.
    ''' </summary>
    Private Sub InitializeForm(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim aa As Integer
        Dim stng As String
        Dim lp As Integer
        Dim lp1 As Integer
        Dim NNN As Integer

        Utilities.CenterFormOnParent(Me)
        ' The form caption and every fixed text and tooltip below come from localized string keys,
        ' so what is shown depends on the loaded language resources.
        Me.Text = Utilities.GetLocalizedString("T0006")
        ToolButton1.ToolTipText = Utilities.GetLocalizedString("T0880")
        ' From here on, the even-numbered buttons share one tooltip key and the odd-numbered ones
        ' from 3 upward share another; only ToolButton1 has a key of its own.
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
        ' Only the texts of the two options are set here; which one is checked is decided further
        ' down from the weight settings.
        FirstOption.Text = Utilities.GetLocalizedString("T0883")
        SecondOption.Text = Utilities.GetLocalizedString("T0884")
        CaptionLabel.Text = Utilities.GetLocalizedString("T0885")
        DetailLabel.Text = Utilities.GetLocalizedString("T0886")
        Label1.Text = Utilities.GetLocalizedString("T0887")
        Label2.Text = Utilities.GetLocalizedString("T0888")
        Label3.Text = Utilities.GetLocalizedString("T0889")
        Label4.Text = Utilities.GetLocalizedString("T0890")

        ' Both arrays have indexes 0 to 6. Only 1 to 6 are given values, one per step panel, near
        ' the end of this method.
        rowLimits = New Integer(6) {}
        currentCounts = New Integer(6) {}

        ' Every generated row takes its control height from TitleTextBox, and rows are spaced by
        ' that height plus 5 of padding. For example, a 20-high text box gives rowHeight 25, so
        ' row n would sit at top n * 25.
        ControlHeight = TitleTextBox.Size.Height
        ' columnIndex is used below as the horizontal gap between adjacent columns, not as an
        ' index.
        columnIndex = 10
        cellPadding = 5
        rowHeight = ControlHeight + cellPadding

        ' The arrays run 0 to 9 and index 0 is never set. Column 1 starts at x = 1, and column 9
        ' is a square cell as wide as a control is tall.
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
        columnWidths(9) = ControlHeight
        ' Each column starts where the previous one ends, plus the gap of 10. So columnX(2) = 1 +
        ' 25 + 10 = 36, followed by 201, 396, 591, 656, 719 and 819, and columnX(9) = 884. The
        ' shared PoolSettings.SelectedRowIndex serves as the loop counter, so it holds 9 when this
        ' loop ends, and the header loops below overwrite it again.
        For PoolSettings.SelectedRowIndex = 1 To 8
            columnX(PoolSettings.SelectedRowIndex + 1) = columnX(PoolSettings.SelectedRowIndex) + columnWidths(PoolSettings.SelectedRowIndex) + columnIndex
        Next

        ' One collection holds the header labels of all six panels. Its indexes keep growing
        ' across the passes, which is why the passes below address labels with an offset of 14 per
        ' panel.
        HeaderLabels = New LabelCollection(Me)

        ' One pass per step panel, 0 to 5, using the shared PoolSettings.SelectedColumnIndex as
        ' the counter. PreviewPanel is pointed at the matching RowPanel before that pass adds its
        ' labels.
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

            ' Adds seven labels at top 3, one at the left edge of each of columns 2 to 8. Columns
            ' 1 and 9 get no header.
            For PoolSettings.SelectedRowIndex = 2 To 8
                HeaderLabels.AddCaptionLabel(3, columnX(PoolSettings.SelectedRowIndex))
            Next
            ' Each pass adds exactly 14 labels, seven at top 3 and seven at top 14. Adding
            ' SelectedColumnIndex * 14 therefore lands on the same relative labels of the current
            ' panel; on the third pass (index 2), for example, this text goes to label 3 + 28 =
            ' 31.
            HeaderLabels(3 + PoolSettings.SelectedColumnIndex * 14).Text = Utilities.GetLocalizedString("T0891")
            HeaderLabels(4 + PoolSettings.SelectedColumnIndex * 14).Text = Utilities.GetLocalizedString("T0892")
            ' This header gets empty text, so its column has no caption in the upper header row.
            HeaderLabels(5 + PoolSettings.SelectedColumnIndex * 14).Text = ""
            HeaderLabels(6 + PoolSettings.SelectedColumnIndex * 14).Text = Utilities.GetLocalizedString("T0893")

            ' A second set of seven labels at top 14, across the same columns, forms the lower
            ' header row.
            For PoolSettings.SelectedRowIndex = 2 To 8
                HeaderLabels.AddCaptionLabel(14, columnX(PoolSettings.SelectedRowIndex))
            Next
            HeaderLabels(7 + PoolSettings.SelectedColumnIndex * 14).Text = Utilities.GetLocalizedString("T0894")
            HeaderLabels(8 + PoolSettings.SelectedColumnIndex * 14).Text = Utilities.GetLocalizedString("T0895")
            HeaderLabels(9 + PoolSettings.SelectedColumnIndex * 14).Text = Utilities.GetLocalizedString("T0896")
            ' This caption alone is padded with PoolSettings.SpaceText on both sides.
            HeaderLabels(10 + PoolSettings.SelectedColumnIndex * 14).Text = PoolSettings.SpaceText & Utilities.GetLocalizedString("T0897") & PoolSettings.SpaceText
            HeaderLabels(11 + PoolSettings.SelectedColumnIndex * 14).Text = Utilities.GetLocalizedString("T0898")
            HeaderLabels(12 + PoolSettings.SelectedColumnIndex * 14).Text = Utilities.GetLocalizedString("T0899")
        Next

        ' The counters record is read before any rows are built, because the fill loops further
        ' down take their row counts from PoolSettings.CurrentCounters.
        Try
            ' File number 1 is closed first so the number can be opened again. Any error in this
            ' block, including a missing file, is swallowed by the empty Catch, and
            ' CurrentCounters then keeps whatever it held before.
            FileClose(1)
            ' The file is looked for in the application's startup folder, under the name held in
            ' PoolSettings.ResourceName01.
            stng = Application.StartupPath & "\" & PoolSettings.ResourceName01
            ' Opened for random access with a record length of 160. FileGet then reads record 1
            ' into the CurrentCounters structure.
            FileOpen(1, stng, OpenMode.Random, OpenAccess.Default, OpenShare.Default, 160)
            FileGet(1, PoolSettings.CurrentCounters, 1)
        Catch
        End Try

        ' aa is half the vertical gap between the bottom of Step1Panel and the top of Step2Panel,
        ' converted to Integer. For example, Step1Panel at top 40 with height 200 and Step2Panel
        ' at top 260 give a gap of 20, so aa = 10. The same aa is used for all six toolbars.
        aa = (Step2Panel.Top - (Step1Panel.Top + Step1Panel.Height)) / 2
        ' Each toolbar's left edge is at 92.2 percent of the form width (922 on a form 1000 wide).
        ' Each is vertically centred on a point aa above its panel's top; with the example above,
        ' a Toolbar2 30 high gets top 40 - 10 - 15 = 15.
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

        ' The six blocks below follow one pattern. Each points ActivePanel at a step panel,
        ' creates fresh control collections, and builds row 0 across columns 1 to 9. It then fills
        ' the product combo of that row and attaches the help tooltip. ActivePanel is always set
        ' before the collections are created and the row is added.
        ActivePanel = Step1Panel
        RowNumberLabels1 = New LabelCollection(Me)
        BrandBoxes1 = New TextBoxCollection(Me)
        DescriptionBoxes1 = New TextBoxCollection(Me)
        ProductBoxes1 = New ComboBoxList(Me)
        ProductPictures1 = New PictureBoxCollection(Me)
        ConcentrationBoxes1 = New DomainUpDownCollection(Me)
        ReadingBoxes1 = New ComboBoxList(Me)
        WeightBoxes1 = New TextBoxCollection(Me)
        HelpPictures1 = New PictureBoxCollection(Me)
        ' pendingCount is zero here, so every top offset in the calls below is 0 * rowHeight, and
        ' the first row sits at the top.
        pendingCount = 0
        ' Each control takes its column's x and width. The label and both picture boxes are also
        ' given ControlHeight; the other calls pass no height.
        RowNumberLabels1.AddLabel(pendingCount * rowHeight, columnX(1), columnWidths(1), ControlHeight)
        BrandBoxes1.AddTextBox(pendingCount * rowHeight, columnX(2), columnWidths(2))
        DescriptionBoxes1.AddTextEntry(pendingCount * rowHeight, columnX(3), columnWidths(3))
        ProductBoxes1.AddProductBox1(pendingCount * rowHeight, columnX(4), columnWidths(4))
        ConcentrationBoxes1.AddDomainUpDown(pendingCount * rowHeight, columnX(5), columnWidths(5))
        ProductPictures1.AddPictureBox(pendingCount * rowHeight, columnX(6), columnWidths(6), ControlHeight)
        ReadingBoxes1.AddReadingBox1(pendingCount * rowHeight, columnX(7), columnWidths(7))
        ' The weight box is added through AddHiddenTextBox. The fill loop further down writes a
        ' weight into it only when the box reports Visible.
        WeightBoxes1.AddHiddenTextBox(pendingCount * rowHeight, columnX(8), columnWidths(8))
        HelpPictures1.AddStepPictureOne(pendingCount * rowHeight, columnX(9), columnWidths(9), ControlHeight)
        ' Only the first row's chemical combo gets items here. It lists every product from 1 to
        ' LastProductIndex whose Purpose is "pHm", so ChemicalProducts(0) is never read. The
        ' other blocks do the same with "pHp", "TAm", "TAp", "CHp" and "ICA".
        For NNN = 1 To PoolSettings.LastProductIndex
            If PoolSettings.ChemicalProducts(NNN).Purpose = "pHm" Then ProductBoxes1(0).Items.Add(PoolSettings.ChemicalProducts(NNN).Code)
        Next
        ' All six help pictures get the same tooltip text.
        HintToolTip.SetToolTip(HelpPictures1(0), Utilities.GetLocalizedString("T0879"))

        ' Second block, for Step2Panel; its rows are filled from PhIncreasers further down.
        ActivePanel = Step2Panel
        RowNumberLabels2 = New LabelCollection(Me)
        BrandBoxes2 = New TextBoxCollection(Me)
        DescriptionBoxes2 = New TextBoxCollection(Me)
        ProductBoxes2 = New ComboBoxList(Me)
        ProductPictures2 = New PictureBoxCollection(Me)
        ConcentrationBoxes2 = New DomainUpDownCollection(Me)
        ReadingBoxes2 = New ComboBoxList(Me)
        WeightBoxes2 = New TextBoxCollection(Me)
        HelpPictures2 = New PictureBoxCollection(Me)
        ' Reset to 0 again, so row 0 of this panel also starts at top 0, whatever the previous
        ' block left in pendingCount.
        pendingCount = 0
        RowNumberLabels2.AddLabel(pendingCount * rowHeight, columnX(1), columnWidths(1), ControlHeight)
        BrandBoxes2.AddTextBox(pendingCount * rowHeight, columnX(2), columnWidths(2))
        DescriptionBoxes2.AddTextEntry(pendingCount * rowHeight, columnX(3), columnWidths(3))
        ProductBoxes2.AddProductBox2(pendingCount * rowHeight, columnX(4), columnWidths(4))
        ConcentrationBoxes2.AddDomainUpDown(pendingCount * rowHeight, columnX(5), columnWidths(5))
        ProductPictures2.AddPictureBox(pendingCount * rowHeight, columnX(6), columnWidths(6), ControlHeight)
        ReadingBoxes2.AddReadingBox2(pendingCount * rowHeight, columnX(7), columnWidths(7))
        WeightBoxes2.AddHiddenTextBox(pendingCount * rowHeight, columnX(8), columnWidths(8))
        HelpPictures2.AddStepPictureTwo(pendingCount * rowHeight, columnX(9), columnWidths(9), ControlHeight)
        For NNN = 1 To PoolSettings.LastProductIndex
            If PoolSettings.ChemicalProducts(NNN).Purpose = "pHp" Then ProductBoxes2(0).Items.Add(PoolSettings.ChemicalProducts(NNN).Code)
        Next
        HintToolTip.SetToolTip(HelpPictures2(0), Utilities.GetLocalizedString("T0879"))

        ' Third block, for Step3Panel; its rows are filled from AlkalinityReducers further down.
        ActivePanel = Step3Panel
        RowNumberLabels3 = New LabelCollection(Me)
        BrandBoxes3 = New TextBoxCollection(Me)
        DescriptionBoxes3 = New TextBoxCollection(Me)
        ProductBoxes3 = New ComboBoxList(Me)
        ProductPictures3 = New PictureBoxCollection(Me)
        ConcentrationBoxes3 = New DomainUpDownCollection(Me)
        ReadingBoxes3 = New ComboBoxList(Me)
        WeightBoxes3 = New TextBoxCollection(Me)
        HelpPictures3 = New PictureBoxCollection(Me)
        pendingCount = 0
        RowNumberLabels3.AddLabel(pendingCount * rowHeight, columnX(1), columnWidths(1), ControlHeight)
        BrandBoxes3.AddTextBox(pendingCount * rowHeight, columnX(2), columnWidths(2))
        DescriptionBoxes3.AddTextEntry(pendingCount * rowHeight, columnX(3), columnWidths(3))
        ProductBoxes3.AddProductBox3(pendingCount * rowHeight, columnX(4), columnWidths(4))
        ConcentrationBoxes3.AddDomainUpDown(pendingCount * rowHeight, columnX(5), columnWidths(5))
        ProductPictures3.AddPictureBox(pendingCount * rowHeight, columnX(6), columnWidths(6), ControlHeight)
        ReadingBoxes3.AddReadingBox3(pendingCount * rowHeight, columnX(7), columnWidths(7))
        WeightBoxes3.AddHiddenTextBox(pendingCount * rowHeight, columnX(8), columnWidths(8))
        HelpPictures3.AddStepPictureThree(pendingCount * rowHeight, columnX(9), columnWidths(9), ControlHeight)
        For NNN = 1 To PoolSettings.LastProductIndex
            If PoolSettings.ChemicalProducts(NNN).Purpose = "TAm" Then ProductBoxes3(0).Items.Add(PoolSettings.ChemicalProducts(NNN).Code)
        Next
        HintToolTip.SetToolTip(HelpPictures3(0), Utilities.GetLocalizedString("T0879"))

        ' Fourth block, for Step4Panel; its rows are filled from AlkalinityIncreasers further
        ' down.
        ActivePanel = Step4Panel
        RowNumberLabels4 = New LabelCollection(Me)
        BrandBoxes4 = New TextBoxCollection(Me)
        DescriptionBoxes4 = New TextBoxCollection(Me)
        ProductBoxes4 = New ComboBoxList(Me)
        ProductPictures4 = New PictureBoxCollection(Me)
        ConcentrationBoxes4 = New DomainUpDownCollection(Me)
        ReadingBoxes4 = New ComboBoxList(Me)
        WeightBoxes4 = New TextBoxCollection(Me)
        HelpPictures4 = New PictureBoxCollection(Me)
        pendingCount = 0
        RowNumberLabels4.AddLabel(pendingCount * rowHeight, columnX(1), columnWidths(1), ControlHeight)
        BrandBoxes4.AddTextBox(pendingCount * rowHeight, columnX(2), columnWidths(2))
        DescriptionBoxes4.AddTextEntry(pendingCount * rowHeight, columnX(3), columnWidths(3))
        ProductBoxes4.AddProductBox4(pendingCount * rowHeight, columnX(4), columnWidths(4))
        ConcentrationBoxes4.AddDomainUpDown(pendingCount * rowHeight, columnX(5), columnWidths(5))
        ProductPictures4.AddPictureBox(pendingCount * rowHeight, columnX(6), columnWidths(6), ControlHeight)
        ReadingBoxes4.AddReadingBox4(pendingCount * rowHeight, columnX(7), columnWidths(7))
        WeightBoxes4.AddHiddenTextBox(pendingCount * rowHeight, columnX(8), columnWidths(8))
        HelpPictures4.AddStepPictureFour(pendingCount * rowHeight, columnX(9), columnWidths(9), ControlHeight)
        For NNN = 1 To PoolSettings.LastProductIndex
            If PoolSettings.ChemicalProducts(NNN).Purpose = "TAp" Then ProductBoxes4(0).Items.Add(PoolSettings.ChemicalProducts(NNN).Code)
        Next
        HintToolTip.SetToolTip(HelpPictures4(0), Utilities.GetLocalizedString("T0879"))

        ' Fifth block, for Step5Panel; its rows are filled from CalciumIncreasers further down.
        ActivePanel = Step5Panel
        RowNumberLabels5 = New LabelCollection(Me)
        BrandBoxes5 = New TextBoxCollection(Me)
        DescriptionBoxes5 = New TextBoxCollection(Me)
        ProductBoxes5 = New ComboBoxList(Me)
        ProductPictures5 = New PictureBoxCollection(Me)
        ConcentrationBoxes5 = New DomainUpDownCollection(Me)
        ReadingBoxes5 = New ComboBoxList(Me)
        WeightBoxes5 = New TextBoxCollection(Me)
        HelpPictures5 = New PictureBoxCollection(Me)
        pendingCount = 0
        RowNumberLabels5.AddLabel(pendingCount * rowHeight, columnX(1), columnWidths(1), ControlHeight)
        BrandBoxes5.AddTextBox(pendingCount * rowHeight, columnX(2), columnWidths(2))
        DescriptionBoxes5.AddTextEntry(pendingCount * rowHeight, columnX(3), columnWidths(3))
        ProductBoxes5.AddProductBox5(pendingCount * rowHeight, columnX(4), columnWidths(4))
        ConcentrationBoxes5.AddDomainUpDown(pendingCount * rowHeight, columnX(5), columnWidths(5))
        ProductPictures5.AddPictureBox(pendingCount * rowHeight, columnX(6), columnWidths(6), ControlHeight)
        ReadingBoxes5.AddReadingBox5(pendingCount * rowHeight, columnX(7), columnWidths(7))
        WeightBoxes5.AddHiddenTextBox(pendingCount * rowHeight, columnX(8), columnWidths(8))
        HelpPictures5.AddStepPictureFive(pendingCount * rowHeight, columnX(9), columnWidths(9), ControlHeight)
        For NNN = 1 To PoolSettings.LastProductIndex
            If PoolSettings.ChemicalProducts(NNN).Purpose = "CHp" Then ProductBoxes5(0).Items.Add(PoolSettings.ChemicalProducts(NNN).Code)
        Next
        HintToolTip.SetToolTip(HelpPictures5(0), Utilities.GetLocalizedString("T0879"))

        ' Sixth block, for Step6Panel; its rows are filled from CyanuricIncreasers, and further
        ' rows come from AddStepSixRow.
        ActivePanel = Step6Panel
        RowNumberLabels6 = New LabelCollection(Me)
        BrandBoxes6 = New TextBoxCollection(Me)
        DescriptionBoxes6 = New TextBoxCollection(Me)
        ProductBoxes6 = New ComboBoxList(Me)
        ProductPictures6 = New PictureBoxCollection(Me)
        ConcentrationBoxes6 = New DomainUpDownCollection(Me)
        ReadingBoxes6 = New ComboBoxList(Me)
        WeightBoxes6 = New TextBoxCollection(Me)
        HelpPictures6 = New PictureBoxCollection(Me)
        pendingCount = 0
        RowNumberLabels6.AddLabel(pendingCount * rowHeight, columnX(1), columnWidths(1), ControlHeight)
        BrandBoxes6.AddTextBox(pendingCount * rowHeight, columnX(2), columnWidths(2))
        DescriptionBoxes6.AddTextEntry(pendingCount * rowHeight, columnX(3), columnWidths(3))
        ProductBoxes6.AddProductBox6(pendingCount * rowHeight, columnX(4), columnWidths(4))
        ConcentrationBoxes6.AddDomainUpDown(pendingCount * rowHeight, columnX(5), columnWidths(5))
        ProductPictures6.AddPictureBox(pendingCount * rowHeight, columnX(6), columnWidths(6), ControlHeight)
        ReadingBoxes6.AddReadingBox6(pendingCount * rowHeight, columnX(7), columnWidths(7))
        WeightBoxes6.AddHiddenTextBox(pendingCount * rowHeight, columnX(8), columnWidths(8))
        HelpPictures6.AddStepPictureSix(pendingCount * rowHeight, columnX(9), columnWidths(9), ControlHeight)
        For NNN = 1 To PoolSettings.LastProductIndex
            If PoolSettings.ChemicalProducts(NNN).Purpose = "ICA" Then ProductBoxes6(0).Items.Add(PoolSettings.ChemicalProducts(NNN).Code)
        Next
        HintToolTip.SetToolTip(HelpPictures6(0), Utilities.GetLocalizedString("T0879"))

        ' Per-step state starts out uniform: rowLimits(1..6) = 0 and currentCounts(1..6) = 1,
        ' taken from pendingCount and Mode as set on this line. Index 0 of both arrays keeps its
        ' default of 0, and Mode keeps the value 1 afterwards.
        pendingCount = 0 : Mode = 1
        For lp1 = 1 To 6
            rowLimits(lp1) = pendingCount
            currentCounts(lp1) = Mode
        Next

        ' Chooses which option is checked and sets isRunning to match: True goes with FirstOption
        ' and False with SecondOption. A WeightUnits value of 0, gram_1 or ounce_2 takes one of
        ' these branches. Any other value leaves both the checks and isRunning unchanged.
        If PoolSettings.CurrentOptions.WeightUnits = 0 Then
            FirstOption.Checked = True
            ' With WeightUnits 0, the secondary profile decides. English_US together with
            ' Volume_Main = 4 selects SecondOption, and any other combination selects FirstOption.
            ' Both conditions are evaluated, because And does not short-circuit.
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

        ' Fills the Step1Panel rows from PhReducers. The catalog array starts at 1 while the
        ' controls start at 0, so product NNN goes into row NNN - 1. Row 0 already exists, and a
        ' row is added after each product except the last. With PhReducerCount = 3, the loop fills
        ' row 0, adds a row, fills row 1, adds a row, fills row 2 and exits with three rows. A
        ' count of 0 skips the loop and leaves one empty row.
        For NNN = 1 To PoolSettings.CurrentCounters.PhReducerCount
            BrandBoxes1(NNN - 1).Text = PoolSettings.CatalogStore.PhReducers(NNN).BrandName
            DescriptionBoxes1(NNN - 1).Text = PoolSettings.CatalogStore.PhReducers(NNN).Description
            ProductBoxes1(NNN - 1).Text = PoolSettings.CatalogStore.PhReducers(NNN).ChemName
            ReadingBoxes1(NNN - 1).Text = PoolSettings.CatalogStore.PhReducers(NNN).UnitShape
            ' The concentration box first shows a localized default text. That text is replaced
            ' only when a positive stored percentage matches one of the box's items.
            ConcentrationBoxes1(NNN - 1).Text = Utilities.GetLocalizedString("X050")
            ' The match is on item text built as the percentage followed by "%", so 12 must match
            ' an item reading "12%". The first matching item is selected; with no match, the
            ' default text stays.
            If PoolSettings.CatalogStore.PhReducers(NNN).ConcentrPcent > 0 Then
                For lp = 0 To ConcentrationBoxes1(NNN - 1).Items.Count - 1
                    If ConcentrationBoxes1(NNN - 1).Items.Item(lp).ToString = PoolSettings.CatalogStore.PhReducers(NNN).ConcentrPcent & "%" Then ConcentrationBoxes1(NNN - 1).SelectedIndex = lp : Exit For
                Next
            End If
            ' Weights are written only into visible weight boxes. When the display unit and the
            ' stored unit agree, the stored Weight is copied as is. Stored ounce_2 shown as gram_1
            ' is multiplied by PoolSettings.CurrentAlkalinity.Target and rounded to 2 decimals.
            ' Stored gram_1 shown as ounce_2 is divided by it and rounded to 6 decimals. With
            ' Target 10, a stored 2 becomes 20 and a stored 15 becomes 1.5. Any other pair of
            ' units leaves the box unchanged.
            If WeightBoxes1(NNN - 1).Visible Then
                If PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.gram_1 And PoolSettings.CatalogStore.PhReducers(NNN).Weight_Metric_US = PoolSettings.WeightUnit.gram_1 Then
                    WeightBoxes1(NNN - 1).Text = PoolSettings.CatalogStore.PhReducers(NNN).Weight
                ElseIf PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.gram_1 And PoolSettings.CatalogStore.PhReducers(NNN).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2 Then
                    WeightBoxes1(NNN - 1).Text = Math.Round(PoolSettings.CatalogStore.PhReducers(NNN).Weight * PoolSettings.CurrentAlkalinity.Target, 2)
                ElseIf PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.ounce_2 And PoolSettings.CatalogStore.PhReducers(NNN).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2 Then
                    WeightBoxes1(NNN - 1).Text = PoolSettings.CatalogStore.PhReducers(NNN).Weight
                ElseIf PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.ounce_2 And PoolSettings.CatalogStore.PhReducers(NNN).Weight_Metric_US = PoolSettings.WeightUnit.gram_1 Then
                    ' This direction keeps six decimals, against two in the opposite direction, so
                    ' small results such as 0.000123 are not rounded away.
                    WeightBoxes1(NNN - 1).Text = Math.Round(PoolSettings.CatalogStore.PhReducers(NNN).Weight / PoolSettings.CurrentAlkalinity.Target, 6)
                End If
            End If
            ' Leaving on the last product stops the call below from adding a trailing empty row,
            ' so the row count equals PhReducerCount.
            If NNN = PoolSettings.CurrentCounters.PhReducerCount Then Exit For
            AddStep1Row()
        Next

        ' Same fill and row-adding rules for Step2Panel, with PhIncreaserCount giving the number
        ' of rows and AddStep2Row adding them.
        For NNN = 1 To PoolSettings.CurrentCounters.PhIncreaserCount
            BrandBoxes2(NNN - 1).Text = PoolSettings.CatalogStore.PhIncreasers(NNN).BrandName
            DescriptionBoxes2(NNN - 1).Text = PoolSettings.CatalogStore.PhIncreasers(NNN).Description
            ProductBoxes2(NNN - 1).Text = PoolSettings.CatalogStore.PhIncreasers(NNN).ChemName
            ReadingBoxes2(NNN - 1).Text = PoolSettings.CatalogStore.PhIncreasers(NNN).UnitShape
            ConcentrationBoxes2(NNN - 1).Text = Utilities.GetLocalizedString("X050")
            If PoolSettings.CatalogStore.PhIncreasers(NNN).ConcentrPcent > 0 Then
                For lp = 0 To ConcentrationBoxes2(NNN - 1).Items.Count - 1
                    If ConcentrationBoxes2(NNN - 1).Items.Item(lp).ToString = PoolSettings.CatalogStore.PhIncreasers(NNN).ConcentrPcent & "%" Then ConcentrationBoxes2(NNN - 1).SelectedIndex = lp : Exit For
                Next
            End If
            ' Same unit rules as for the first panel, with the same Target factor and the same
            ' rounding.
            If WeightBoxes2(NNN - 1).Visible Then
                If PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.gram_1 And PoolSettings.CatalogStore.PhIncreasers(NNN).Weight_Metric_US = PoolSettings.WeightUnit.gram_1 Then
                    WeightBoxes2(NNN - 1).Text = PoolSettings.CatalogStore.PhIncreasers(NNN).Weight
                ElseIf PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.gram_1 And PoolSettings.CatalogStore.PhIncreasers(NNN).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2 Then
                    WeightBoxes2(NNN - 1).Text = Math.Round(PoolSettings.CatalogStore.PhIncreasers(NNN).Weight * PoolSettings.CurrentAlkalinity.Target, 2)
                ElseIf PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.ounce_2 And PoolSettings.CatalogStore.PhIncreasers(NNN).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2 Then
                    WeightBoxes2(NNN - 1).Text = PoolSettings.CatalogStore.PhIncreasers(NNN).Weight
                ElseIf PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.ounce_2 And PoolSettings.CatalogStore.PhIncreasers(NNN).Weight_Metric_US = PoolSettings.WeightUnit.gram_1 Then
                    WeightBoxes2(NNN - 1).Text = Math.Round(PoolSettings.CatalogStore.PhIncreasers(NNN).Weight / PoolSettings.CurrentAlkalinity.Target, 6)
                End If
            End If
            If NNN = PoolSettings.CurrentCounters.PhIncreaserCount Then Exit For
            AddStep2Row()
        Next

        ' Same fill for Step3Panel from AlkalinityReducers, with rows added by AddStep3Row.
        For NNN = 1 To PoolSettings.CurrentCounters.AlkalinityReducerCount
            BrandBoxes3(NNN - 1).Text = PoolSettings.CatalogStore.AlkalinityReducers(NNN).BrandName
            DescriptionBoxes3(NNN - 1).Text = PoolSettings.CatalogStore.AlkalinityReducers(NNN).Description
            ProductBoxes3(NNN - 1).Text = PoolSettings.CatalogStore.AlkalinityReducers(NNN).ChemName
            ReadingBoxes3(NNN - 1).Text = PoolSettings.CatalogStore.AlkalinityReducers(NNN).UnitShape
            ConcentrationBoxes3(NNN - 1).Text = Utilities.GetLocalizedString("X050")
            If PoolSettings.CatalogStore.AlkalinityReducers(NNN).ConcentrPcent > 0 Then
                For lp = 0 To ConcentrationBoxes3(NNN - 1).Items.Count - 1
                    If ConcentrationBoxes3(NNN - 1).Items.Item(lp).ToString = PoolSettings.CatalogStore.AlkalinityReducers(NNN).ConcentrPcent & "%" Then ConcentrationBoxes3(NNN - 1).SelectedIndex = lp : Exit For
                Next
            End If
            If WeightBoxes3(NNN - 1).Visible Then
                If PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.gram_1 And PoolSettings.CatalogStore.AlkalinityReducers(NNN).Weight_Metric_US = PoolSettings.WeightUnit.gram_1 Then
                    WeightBoxes3(NNN - 1).Text = PoolSettings.CatalogStore.AlkalinityReducers(NNN).Weight
                ElseIf PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.gram_1 And PoolSettings.CatalogStore.AlkalinityReducers(NNN).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2 Then
                    WeightBoxes3(NNN - 1).Text = Math.Round(PoolSettings.CatalogStore.AlkalinityReducers(NNN).Weight * PoolSettings.CurrentAlkalinity.Target, 2)
                ElseIf PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.ounce_2 And PoolSettings.CatalogStore.AlkalinityReducers(NNN).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2 Then
                    WeightBoxes3(NNN - 1).Text = PoolSettings.CatalogStore.AlkalinityReducers(NNN).Weight
                ElseIf PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.ounce_2 And PoolSettings.CatalogStore.AlkalinityReducers(NNN).Weight_Metric_US = PoolSettings.WeightUnit.gram_1 Then
                    WeightBoxes3(NNN - 1).Text = Math.Round(PoolSettings.CatalogStore.AlkalinityReducers(NNN).Weight / PoolSettings.CurrentAlkalinity.Target, 6)
                End If
            End If
            If NNN = PoolSettings.CurrentCounters.AlkalinityReducerCount Then Exit For
            AddStep3Row()
        Next

        ' Same fill for Step4Panel from AlkalinityIncreasers, with rows added by AddStep4Row.
        For NNN = 1 To PoolSettings.CurrentCounters.AlkalinityIncreaserCount
            BrandBoxes4(NNN - 1).Text = PoolSettings.CatalogStore.AlkalinityIncreasers(NNN).BrandName
            DescriptionBoxes4(NNN - 1).Text = PoolSettings.CatalogStore.AlkalinityIncreasers(NNN).Description
            ProductBoxes4(NNN - 1).Text = PoolSettings.CatalogStore.AlkalinityIncreasers(NNN).ChemName
            ReadingBoxes4(NNN - 1).Text = PoolSettings.CatalogStore.AlkalinityIncreasers(NNN).UnitShape
            ConcentrationBoxes4(NNN - 1).Text = Utilities.GetLocalizedString("X050")
            If PoolSettings.CatalogStore.AlkalinityIncreasers(NNN).ConcentrPcent > 0 Then
                For lp = 0 To ConcentrationBoxes4(NNN - 1).Items.Count - 1
                    If ConcentrationBoxes4(NNN - 1).Items.Item(lp).ToString = PoolSettings.CatalogStore.AlkalinityIncreasers(NNN).ConcentrPcent & "%" Then ConcentrationBoxes4(NNN - 1).SelectedIndex = lp : Exit For
                Next
            End If
            If WeightBoxes4(NNN - 1).Visible Then
                If PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.gram_1 And PoolSettings.CatalogStore.AlkalinityIncreasers(NNN).Weight_Metric_US = PoolSettings.WeightUnit.gram_1 Then
                    WeightBoxes4(NNN - 1).Text = PoolSettings.CatalogStore.AlkalinityIncreasers(NNN).Weight
                ElseIf PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.gram_1 And PoolSettings.CatalogStore.AlkalinityIncreasers(NNN).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2 Then
                    WeightBoxes4(NNN - 1).Text = Math.Round(PoolSettings.CatalogStore.AlkalinityIncreasers(NNN).Weight * PoolSettings.CurrentAlkalinity.Target, 2)
                ElseIf PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.ounce_2 And PoolSettings.CatalogStore.AlkalinityIncreasers(NNN).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2 Then
                    WeightBoxes4(NNN - 1).Text = PoolSettings.CatalogStore.AlkalinityIncreasers(NNN).Weight
                ElseIf PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.ounce_2 And PoolSettings.CatalogStore.AlkalinityIncreasers(NNN).Weight_Metric_US = PoolSettings.WeightUnit.gram_1 Then
                    WeightBoxes4(NNN - 1).Text = Math.Round(PoolSettings.CatalogStore.AlkalinityIncreasers(NNN).Weight / PoolSettings.CurrentAlkalinity.Target, 6)
                End If
            End If
            If NNN = PoolSettings.CurrentCounters.AlkalinityIncreaserCount Then Exit For
            AddStep4Row()
        Next

        ' Same fill for Step5Panel from CalciumIncreasers, with rows added by AddStep5Row.
        For NNN = 1 To PoolSettings.CurrentCounters.CalciumIncreaserCount
            BrandBoxes5(NNN - 1).Text = PoolSettings.CatalogStore.CalciumIncreasers(NNN).BrandName
            DescriptionBoxes5(NNN - 1).Text = PoolSettings.CatalogStore.CalciumIncreasers(NNN).Description
            ProductBoxes5(NNN - 1).Text = PoolSettings.CatalogStore.CalciumIncreasers(NNN).ChemName
            ReadingBoxes5(NNN - 1).Text = PoolSettings.CatalogStore.CalciumIncreasers(NNN).UnitShape
            ConcentrationBoxes5(NNN - 1).Text = Utilities.GetLocalizedString("X050")
            If PoolSettings.CatalogStore.CalciumIncreasers(NNN).ConcentrPcent > 0 Then
                For lp = 0 To ConcentrationBoxes5(NNN - 1).Items.Count - 1
                    If ConcentrationBoxes5(NNN - 1).Items.Item(lp).ToString = PoolSettings.CatalogStore.CalciumIncreasers(NNN).ConcentrPcent & "%" Then ConcentrationBoxes5(NNN - 1).SelectedIndex = lp : Exit For
                Next
            End If
            If WeightBoxes5(NNN - 1).Visible Then
                If PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.gram_1 And PoolSettings.CatalogStore.CalciumIncreasers(NNN).Weight_Metric_US = PoolSettings.WeightUnit.gram_1 Then
                    WeightBoxes5(NNN - 1).Text = PoolSettings.CatalogStore.CalciumIncreasers(NNN).Weight
                ElseIf PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.gram_1 And PoolSettings.CatalogStore.CalciumIncreasers(NNN).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2 Then
                    WeightBoxes5(NNN - 1).Text = Math.Round(PoolSettings.CatalogStore.CalciumIncreasers(NNN).Weight * PoolSettings.CurrentAlkalinity.Target, 2)
                ElseIf PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.ounce_2 And PoolSettings.CatalogStore.CalciumIncreasers(NNN).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2 Then
                    WeightBoxes5(NNN - 1).Text = PoolSettings.CatalogStore.CalciumIncreasers(NNN).Weight
                ElseIf PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.ounce_2 And PoolSettings.CatalogStore.CalciumIncreasers(NNN).Weight_Metric_US = PoolSettings.WeightUnit.gram_1 Then
                    WeightBoxes5(NNN - 1).Text = Math.Round(PoolSettings.CatalogStore.CalciumIncreasers(NNN).Weight / PoolSettings.CurrentAlkalinity.Target, 6)
                End If
            End If
            If NNN = PoolSettings.CurrentCounters.CalciumIncreaserCount Then Exit For
            AddStep5Row()
        Next

        ' Same fill for Step6Panel from CyanuricIncreasers. A CyanuricIncreaserCount of 0 again
        ' leaves the single empty row built earlier.
        For NNN = 1 To PoolSettings.CurrentCounters.CyanuricIncreaserCount
            BrandBoxes6(NNN - 1).Text = PoolSettings.CatalogStore.CyanuricIncreasers(NNN).BrandName
            DescriptionBoxes6(NNN - 1).Text = PoolSettings.CatalogStore.CyanuricIncreasers(NNN).Description
            ProductBoxes6(NNN - 1).Text = PoolSettings.CatalogStore.CyanuricIncreasers(NNN).ChemName
            ReadingBoxes6(NNN - 1).Text = PoolSettings.CatalogStore.CyanuricIncreasers(NNN).UnitShape
            ConcentrationBoxes6(NNN - 1).Text = Utilities.GetLocalizedString("X050")
            If PoolSettings.CatalogStore.CyanuricIncreasers(NNN).ConcentrPcent > 0 Then
                For lp = 0 To ConcentrationBoxes6(NNN - 1).Items.Count - 1
                    If ConcentrationBoxes6(NNN - 1).Items.Item(lp).ToString = PoolSettings.CatalogStore.CyanuricIncreasers(NNN).ConcentrPcent & "%" Then ConcentrationBoxes6(NNN - 1).SelectedIndex = lp : Exit For
                Next
            End If
            If WeightBoxes6(NNN - 1).Visible Then
                If PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.gram_1 And PoolSettings.CatalogStore.CyanuricIncreasers(NNN).Weight_Metric_US = PoolSettings.WeightUnit.gram_1 Then
                    WeightBoxes6(NNN - 1).Text = PoolSettings.CatalogStore.CyanuricIncreasers(NNN).Weight
                ElseIf PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.gram_1 And PoolSettings.CatalogStore.CyanuricIncreasers(NNN).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2 Then
                    WeightBoxes6(NNN - 1).Text = Math.Round(PoolSettings.CatalogStore.CyanuricIncreasers(NNN).Weight * PoolSettings.CurrentAlkalinity.Target, 2)
                ElseIf PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.ounce_2 And PoolSettings.CatalogStore.CyanuricIncreasers(NNN).Weight_Metric_US = PoolSettings.WeightUnit.ounce_2 Then
                    WeightBoxes6(NNN - 1).Text = PoolSettings.CatalogStore.CyanuricIncreasers(NNN).Weight
                ElseIf PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.ounce_2 And PoolSettings.CatalogStore.CyanuricIncreasers(NNN).Weight_Metric_US = PoolSettings.WeightUnit.gram_1 Then
                    WeightBoxes6(NNN - 1).Text = Math.Round(PoolSettings.CatalogStore.CyanuricIncreasers(NNN).Weight / PoolSettings.CurrentAlkalinity.Target, 6)
                End If
            End If
            If NNN = PoolSettings.CurrentCounters.CyanuricIncreaserCount Then Exit For
            AddStepSixRow()
        Next

        ' Cleared only after all the filling above, so whatever this method wrote into the
        ' controls leaves HasChanges False when loading ends.
        HasChanges = False
        ' The timer is enabled as the very last step, after every panel's rows exist and have been
        ' filled.
        RefreshTimer.Enabled = True
    End Sub

End Class
