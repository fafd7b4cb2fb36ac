''' <summary>
''' The product editor, the phosphate calculator and the print-options dialogs, opened from the MDI.
''' </summary>
Public Class ProductTests

    ''' <summary>Opens the product editor as the MDI's toolbar button does.</summary>
    Private Shared Function OpenEditor() As MainForm2
        TestHost.OpenMdi().SixthButton.PerformClick()
        Application.DoEvents()
        Return My.Forms.MainForm2
    End Function

    ''' <summary>Opens an entry of the MDI's window menu (1 acid demand, 3 phosphate calculator).</summary>
    Private Shared Sub OpenFromWindowMenu(entry As Integer)
        Dim menu As ToolStripDropDownButton = My.Forms.MainForm3.DropDownTwo
        menu.ShowDropDown()
        menu.DropDownItems(entry).PerformClick()
        menu.HideDropDown()
        Application.DoEvents()
    End Sub

    ''' <summary>Prints the active window's report from the MDI's print menu, answering its dialogs; returns the pages.</summary>
    Private Shared Function PrintFromMdi(document As Printing.PrintDocument) As Integer
        Dim pages As Integer
        AddHandler document.PrintPage, Sub() pages += 1
        Dim menu As ToolStripDropDownButton = My.Forms.MainForm3.DropDownThree
        menu.ShowDropDown()
        TestHost.Answering({}, Sub() menu.DropDownItems(0).PerformClick())
        Return pages
    End Function

    ''' <summary>Fills the first row of section 1 with a solid pH reducer sold by the unit weight.</summary>
    Private Shared Function FillSolidRow(editor As MainForm2, brand As String) As PoolSettings.ProductRecord
        Dim solid As PoolSettings.ProductRecord = PoolSettings.ChemicalProducts.First(Function(p) p.Purpose = "pHm" AndAlso p.IsSolid)
        editor.BrandBoxes1(0).Text = brand
        editor.ProductBoxes1(0).Text = solid.Code
        editor.ReadingBoxes1(0).SelectedIndex = 4
        editor.WeightBoxes1(0).Text = "200"
        Return solid
    End Function

    <Fact>
    Public Sub EditorBuildsSectionsAndRows()
        TestHost.FreshStart()
        Dim editor As MainForm2 = OpenEditor()

        ' Six sections, one empty row each. A liquid acid offers its concentrations; a solid offers its units and
        ' its picture, and from the fifth unit on (tablets and the like) asks for the unit weight.
        For Each brands As TextBoxCollection In {editor.BrandBoxes1, editor.BrandBoxes2, editor.BrandBoxes3, editor.BrandBoxes4, editor.BrandBoxes5, editor.BrandBoxes6}
            Assert.Equal(1, brands.Count)
        Next
        Dim acid As PoolSettings.ProductRecord = PoolSettings.ChemicalProducts.First(Function(p) p.Purpose = "pHm" AndAlso p.MaxConcentration > 0)
        editor.ProductBoxes1(0).Text = acid.Code
        Assert.Equal(acid.MinConcentration & "%", editor.ConcentrationBoxes1(0).Text)
        Dim solid As PoolSettings.ProductRecord = FillSolidRow(editor, "Brand A")
        Assert.Same(PoolSettings.ImageCache(solid.ImageIndex), editor.ProductPictures1(0).Image)
        Assert.Equal(PoolSettings.LastReadingLabelIndex - 1, editor.ReadingBoxes1(0).Items.Count)
        Assert.True(editor.WeightBoxes1(0).Visible)

        ' The help icon shows the row's dose report: base dose x section factor.
        editor.HelpPictures1.OnPictureOneClicked(editor.HelpPictures1(0), EventArgs.Empty)
        Assert.True(editor.RowPanel7.Visible)
        Assert.Contains(Format(PoolSettings.FlowCurveSettings.PhReducerFactor * solid.EquivRatio, "0.00") & " g", editor.Label5.Text & editor.InputTextBox.Text & editor.OutputTextBox.Text)

        ' A complete last row lets the section grow by one row; removing hides it again.
        editor.ToolButton2.PerformClick()
        Assert.Equal(2, editor.BrandBoxes1.Count)
        Assert.True(editor.BrandBoxes1(1).Visible)
        editor.ToolButton3.PerformClick()
        Assert.False(editor.BrandBoxes1(1).Visible)
    End Sub

    <Fact>
    Public Sub SavedCatalogueIsWhatTheOtherFormsOffer()
        TestHost.FreshStart()
        Dim editor As MainForm2 = OpenEditor()
        Dim solid As PoolSettings.ProductRecord = FillSolidRow(editor, "Brand A")
        OpenFromWindowMenu(1)

        editor.ToolButton1.PerformClick()

        ' The open acid-demand form now offers the new acid, with its dose from the catalogue.
        Assert.Contains("Brand A", My.Forms.AcidDemandForm.cboAcids.Items.Cast(Of Object).Select(Function(o) o.ToString()))
        Assert.Equal(PoolSettings.FlowCurveSettings.PhReducerFactor * solid.EquivRatio, PoolSettings.CatalogStore.PhReducers(1).Dosage)

        ' The next start reads the counters and Products.daf back: the editor shows the row.
        TestHost.Restart()
        editor = OpenEditor()
        Assert.Equal(1L, PoolSettings.CurrentCounters.PhReducerCount)
        Assert.Equal("Brand A", editor.BrandBoxes1(0).Text)
        Assert.Equal(solid.Code, editor.ProductBoxes1(0).Text)
        Assert.Equal("200", editor.WeightBoxes1(0).Text)
    End Sub

    <Fact>
    Public Sub IncompleteAndDuplicateRowsAreRefused()
        TestHost.FreshStart()
        Dim editor As MainForm2 = OpenEditor()

        ' A brand without a chemical: no row is added (M217 in section 1, M154 elsewhere), and saving warns
        ' (M150) and, answered No, writes nothing.
        editor.BrandBoxes1(0).Text = "Brand A"
        editor.BrandBoxes2(0).Text = "Brand B"
        Dim texts As List(Of String) = TestHost.Answering({DialogResult.OK, DialogResult.OK, DialogResult.No},
            Sub()
                editor.ToolButton2.PerformClick()
                editor.ToolButton4.PerformClick()
                editor.ToolButton1.PerformClick()
            End Sub)
        Assert.Equal(1, editor.BrandBoxes1.Count)
        Assert.Equal(1, editor.BrandBoxes2.Count)
        Assert.Equal({"M217", "M154", "M150" & vbNewLine & vbNewLine & "M151"}, texts.ToArray())
        Assert.Equal(0L, PoolSettings.CurrentCounters.PhReducerCount)

        ' The same brand twice in a section is refused before anything is saved (M142).
        FillSolidRow(editor, "Brand A")
        editor.ToolButton2.PerformClick()
        editor.BrandBoxes1(1).Text = "Brand A"
        editor.ProductBoxes1(1).Text = editor.ProductBoxes1(0).Text
        texts = TestHost.Answering({}, Sub() editor.ToolButton1.PerformClick())
        Assert.Equal({"M142" & vbCrLf & "M143"}, texts.ToArray())
        Assert.Equal(0L, PoolSettings.CurrentCounters.PhReducerCount)
    End Sub

    <Fact>
    Public Sub SavingKeepsEachProductsAvailability()
        TestHost.FreshStart()
        Dim editor As MainForm2 = OpenEditor()
        Dim code As String = PoolSettings.ChemicalProducts.First(Function(p) p.Purpose = "pHm" AndAlso p.IsSolid).Code
        For row As Integer = 0 To 2
            If row > 0 Then editor.ToolButton2.PerformClick()
            editor.BrandBoxes1(row).Text = "Brand " & row
            editor.ProductBoxes1(row).Text = code
        Next
        editor.ToolButton1.PerformClick()

        ' The water balance window marks brands 0 and 2 available.
        TestHost.OpenMdi().SecondButton.PerformClick()
        Application.DoEvents()
        Dim wb As PoolChemistryForm = My.Forms.PoolChemistryForm
        wb.TabCtrl1.SelectedTab = wb.TabProducts
        wb.ChkListpHMin.SetItemChecked(0, True)
        wb.ChkListpHMin.SetItemChecked(2, True)
        wb.btnSaveAvailableProducts.PerformClick()

        ' Emptying the middle row drops it; brand 2 moves up to record 2 and keeps its own flag.
        editor.BrandBoxes1(1).Text = ""
        editor.ProductBoxes1(1).Text = ""
        editor.ToolButton1.PerformClick()
        TestHost.Restart()
        Assert.Equal(2L, PoolSettings.CurrentCounters.PhReducerCount)
        Assert.Equal({"Brand 0", "Brand 2"}, {PoolSettings.CatalogStore.PhReducers(1).BrandName, PoolSettings.CatalogStore.PhReducers(2).BrandName})
        Assert.Equal({True, True}, {PoolSettings.CatalogStore.PhReducers(1).IsAvailable, PoolSettings.CatalogStore.PhReducers(2).IsAvailable})

        ' A save given up at the incomplete-row warning (M150, No) leaves the flags for the next save.
        editor = OpenEditor()
        editor.ToolButton2.PerformClick()
        editor.BrandBoxes1(2).Text = "Brand 3"
        TestHost.Answering({DialogResult.No}, Sub() editor.ToolButton1.PerformClick())
        editor.ProductBoxes1(2).Text = code
        editor.ToolButton1.PerformClick()
        TestHost.Restart()
        Assert.Equal(3L, PoolSettings.CurrentCounters.PhReducerCount)
        Assert.Equal({True, True, False}, {PoolSettings.CatalogStore.PhReducers(1).IsAvailable, PoolSettings.CatalogStore.PhReducers(2).IsAvailable, PoolSettings.CatalogStore.PhReducers(3).IsAvailable})
    End Sub

    <Fact>
    Public Sub UnitSwitchConvertsWeights()
        TestHost.FreshStart()
        Dim editor As MainForm2 = OpenEditor()
        FillSolidRow(editor, "Brand A")

        ' 200 g in ounces and back (grams per ounce from the MDI's unit record).
        editor.SecondOption.Checked = True
        Assert.Equal(Math.Round(200 / PoolSettings.CurrentAlkalinity.Target, 6), CDbl(editor.WeightBoxes1(0).Text), 4)
        editor.FirstOption.Checked = True
        Assert.Equal(200.0, CDbl(editor.WeightBoxes1(0).Text), 2)
    End Sub

    <Fact>
    Public Sub CataloguePrintsToTheQueue()
        TestHost.FreshStart()
        Dim editor As MainForm2 = OpenEditor()
        FillSolidRow(editor, "Brand A")
        editor.ToolButton1.PerformClick()

        ' The print menu's catalogue entry shows the options; Apply keeps them and prints the pH reducers' chemicals.
        Dim options As PrintOptionsDialog5 = My.Forms.PrintOptionsDialog5
        Dim pages As Integer
        AddHandler options.Document.PrintPage, Sub() pages += 1
        Dim menu As ToolStripDropDownButton = My.Forms.MainForm3.DropDownThree
        menu.ShowDropDown()
        menu.DropDownItems(0).PerformClick()
        options.PhMinCheck.Checked = True
        options.ChemicalNameCheck.Checked = True
        options.BrandCheck.Checked = False
        TestHost.Answering({}, Sub() options.ApplyButton.PerformClick())
        Assert.Equal(1, pages)
        TestHost.Restart()
        Assert.Equal({True, True, False}, {PoolSettings.CurrentOptions.ShowFooters, PoolSettings.CurrentOptions.ShowShading, PoolSettings.CurrentOptions.ShowPoints})
    End Sub

    <Fact>
    Public Sub PhosphateProductsDoseAndPrint()
        TestHost.FreshStart()
        TestHost.OpenMdi()
        OpenFromWindowMenu(3)
        Dim calculator As MainForm4 = My.Forms.MainForm4

        ' New product: 10 ml per m3 lower phosphate by 100 (reduction mode); saved to PhosRem.daf.
        calculator.SaveToolButton.PerformClick()
        calculator.TitleTextBox.Text = "PhosFree"
        calculator.AuthorTextBox.Text = "10"
        calculator.SourceComboBox.SelectedIndex = 0
        calculator.NotesTextBox.Text = "1"
        calculator.CopiesComboBox.SelectedItem = PoolSettings.ChemicalFormulas(2)
        calculator.DoubleRadioButton.Checked = True
        calculator.PathTextBox.Text = "100"
        calculator.PrintToolButton.PerformClick()
        Assert.Equal(1, calculator.PagesGrid.RowCount)
        Assert.Equal(1L, PoolSettings.CurrentCounters.PhosphateRemoverCount)

        ' 50 m3 tested at 1000 with a target of 100: (1000 - 100) / 100 x 10 ml x 50 = 4500 ml; then printed.
        calculator.PagesGrid.Rows(0).Selected = True
        calculator.CountTextBox.Text = CStr(Utilities.ConvertVolumeUnits(50, 2, PoolSettings.SecondaryProfile.MainParameters.Volume_Main))
        calculator.PageRangeTextBox.Text = "1000"
        calculator.MarginTextBox.Text = "100"
        calculator.ApplyButton.PerformClick()
        Assert.Contains(Utilities.FormatMillilitresAndLitres("4500"), calculator.HeaderTextBox.Text)
        Assert.Equal(1, PrintFromMdi(calculator.PageDocument))

        ' Edit the amount in the grid, then delete the product (answering M051 Yes).
        calculator.CloseToolButton.PerformClick()
        calculator.PagesGrid.Item(1, 0).Value = "20 ml"
        calculator.CloseToolButton.PerformClick()
        calculator.PagesGrid.Rows(0).Selected = True
        calculator.MarginTextBox.Focus()
        calculator.MarginTextBox.Text = "100"
        calculator.ApplyButton.PerformClick()
        Assert.Contains(Utilities.FormatMillilitresAndLitres("9000"), calculator.HeaderTextBox.Text)
        Assert.Equal("PhosFree", calculator.PagesGrid(0, 0).Value)
        TestHost.Answering({DialogResult.Yes}, Sub() calculator.HelpToolButton.PerformClick())
        Assert.Equal(0, calculator.PagesGrid.RowCount)
        Assert.Equal(0L, PoolSettings.CurrentCounters.PhosphateRemoverCount)
    End Sub

    <Fact>
    Public Sub PhosphateSingleDoseWarnsOfALowLevelAndEndsWithItsClosingText()
        TestHost.FreshStart()
        TestHost.OpenMdi()
        OpenFromWindowMenu(3)
        Dim calculator As MainForm4 = My.Forms.MainForm4

        ' A single-dose product (no maximum): 10 ml per m3.
        calculator.SaveToolButton.PerformClick()
        calculator.TitleTextBox.Text = "PhosOnce"
        calculator.AuthorTextBox.Text = "10"
        calculator.SourceComboBox.SelectedIndex = 0
        calculator.NotesTextBox.Text = "1"
        calculator.CopiesComboBox.SelectedItem = PoolSettings.ChemicalFormulas(2)
        calculator.SingleRadioButton.Checked = True
        calculator.PrinterComboBox.SelectedIndex = 1
        calculator.FormatComboBox.SelectedIndex = 0
        calculator.PrintToolButton.PerformClick()

        ' A level of 50 (up to 100) gets the low-level warning; answered Yes, the dose ends with its closing text.
        calculator.PagesGrid.Rows(0).Selected = True
        calculator.CountTextBox.Text = CStr(Utilities.ConvertVolumeUnits(50, 2, PoolSettings.SecondaryProfile.MainParameters.Volume_Main))
        calculator.PageRangeTextBox.Text = "50"
        Dim texts As List(Of String) = TestHost.Answering({DialogResult.Yes}, Sub() calculator.ApplyButton.PerformClick())
        Assert.StartsWith("M321", texts.Single())
        Assert.EndsWith(vbCrLf & "T1257", calculator.HeaderTextBox.Text)
    End Sub

    ''' <summary>Shows a print-options dialog, turns its header box over and applies (answering No to M184).</summary>
    Private Shared Sub ApplyToggled(header As CheckBox, apply As Button)
        header.FindForm().Show()
        header.Checked = Not header.Checked
        TestHost.Answering({DialogResult.No}, Sub() apply.PerformClick())
    End Sub

    <Fact>
    Public Sub EachPrintOptionsDialogKeepsItsReportsGroup()
        TestHost.FreshStart()
        TestHost.OpenMdi()

        ' Salt chlorination, acid demand, chlorine dosage, phosphate, water-balance plan: each dialog's header box
        ' lands in its own group of the options record, and comes back on the next start.
        With My.Forms.PrintOptionsDialog : ApplyToggled(.HeaderCheckBox, .ApplyButton) : End With
        With My.Forms.PrintOptionsDialog2 : ApplyToggled(.HeaderCheckBox, .ApplyButton) : End With
        With My.Forms.PrintOptionsDialog3 : ApplyToggled(.HeaderCheckBox, .ApplyButton) : End With
        With My.Forms.PrintOptionsDialog4 : ApplyToggled(.HeaderCheckBox, .ApplyButton) : End With
        With My.Forms.PrintOptionsDialog6 : ApplyToggled(.HeaderCheck, .ApplyButton) : End With
        TestHost.Restart()
        With PoolSettings.CurrentOptions
            Assert.Equal({True, True, True, True, False}, {.ShowSummary, .ShowRegister, .ShowRowNumbers, .ShowVersion, .ShowIndex})
        End With
    End Sub

    <Fact>
    Public Sub CancelledPageSetupLeavesEachReportsMargins()
        TestHost.FreshStart()
        TestHost.OpenMdi()
        For entry As Integer = 0 To 3 : OpenFromWindowMenu(entry) : Next

        ' Outside en-US each dialog hands the page setup its stored margins x 2.54; Cancel keeps the report's own.
        Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Try
            For Each setup As Tuple(Of ToolStripButton, Printing.PrintDocument) In {
                    Tuple.Create(My.Forms.PrintOptionsDialog.PageSetupButton, My.Forms.SaltChlorinationForm.PrintDocument1),
                    Tuple.Create(My.Forms.PrintOptionsDialog2.PageSetupToolButton, My.Forms.AcidDemandForm.PrintDocument1),
                    Tuple.Create(My.Forms.PrintOptionsDialog3.PageSetupButton, My.Forms.ChlorineDosageForm.ReportDocument),
                    Tuple.Create(My.Forms.PrintOptionsDialog4.PageSetupButton, My.Forms.MainForm4.PageDocument),
                    Tuple.Create(My.Forms.PrintOptionsDialog5.PageSetupButton, My.Forms.PrintOptionsDialog5.Document),
                    Tuple.Create(My.Forms.CustomerPrintOptionsDialog.PageSetupButton, My.Forms.CustomerPrintOptionsDialog.CustomerPrintDocument)}
                setup.Item1.Owner.FindForm().Show()
                Dim before As Object = setup.Item2.DefaultPageSettings.Margins.Clone()
                TestHost.Answering({DialogResult.Cancel}, Sub() setup.Item1.PerformClick())
                Assert.Equal(before, setup.Item2.DefaultPageSettings.Margins)
            Next
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

End Class
