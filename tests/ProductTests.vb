''' <summary>
''' The product editor, the phosphate calculator and the print-options dialogs, opened from the MDI.
''' </summary>
Public Class ProductTests

    ''' <summary>A first start: no data files, and no counters or catalogue left in memory by an earlier test.</summary>
    Private Sub FreshStart()
        TestHost.FreshStart()
        PoolSettings.CurrentCounters = New PoolSettings.DosageCounters
        PoolSettings.CatalogStore = New PoolSettings.ProductCatalog
    End Sub

    ''' <summary>Opens the product editor as the MDI's toolbar button does.</summary>
    Private Function OpenEditor() As MainForm2
        TestHost.OpenMdi().SixthButton.PerformClick()
        Application.DoEvents()
        Return My.Forms.MainForm2
    End Function

    ''' <summary>
    ''' Answers each modal window (message box, print dialog, print options) once, while the timer runs; returns
    ''' the captions it answered.
    ''' </summary>
    Private Function Answering(answer As Action(Of Form), ByRef timer As Timer) As List(Of String)
        Dim captions As New List(Of String)
        Dim answered As New HashSet(Of Form)
        timer = New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                       If f.Modal AndAlso answered.Add(f) Then captions.Add(f.Text) : answer(f)
                                   Next
                               End Sub
        timer.Start()
        Return captions
    End Function

    ''' <summary>Fills the first row of section 1 with a solid pH reducer sold by the unit weight.</summary>
    Private Function FillSolidRow(editor As MainForm2, brand As String) As PoolSettings.ProductRecord
        Dim solid As PoolSettings.ProductRecord = PoolSettings.ChemicalProducts.First(Function(p) p.Barcode = "pHm" AndAlso p.InStock)
        editor.FirstBoxes(0).Text = brand
        editor.KnobOne(0).Text = solid.Code
        editor.KnobSeven(0).SelectedIndex = 4
        editor.PHMinusBoxes(0).Text = "200"
        Return solid
    End Function

    <Fact>
    Public Sub EditorBuildsSectionsAndRows()
        FreshStart()
        Dim editor As MainForm2 = OpenEditor()

        ' Six sections, one empty row each. A liquid acid offers its concentrations; a solid offers its units and
        ' its picture, and from the fifth unit on (tablets and the like) asks for the unit weight.
        For Each brands As TextBoxCollection In {editor.FirstBoxes, editor.LampTwo, editor.LampThree, editor.FourthBoxes, editor.LampFive, editor.LampSix}
            Assert.Equal(1, brands.Count)
        Next
        Dim acid As PoolSettings.ProductRecord = PoolSettings.ChemicalProducts.First(Function(p) p.Barcode = "pHm" AndAlso p.MaxOrder > 0)
        editor.KnobOne(0).Text = acid.Code
        Assert.Equal(acid.MinOrder & "%", editor.MeterOne(0).Text)
        Dim solid As PoolSettings.ProductRecord = FillSolidRow(editor, "Brand A")
        Assert.Same(PoolSettings.ImageCache(solid.Quantity), editor.Row1Buttons(0).Image)
        Assert.Equal(PoolSettings.GridRow - 1, editor.KnobSeven(0).Items.Count)
        Assert.True(editor.PHMinusBoxes(0).Visible)

        ' The help icon shows the row's dose report: base dose x section factor.
        editor.Row1Helps.OnPictureOneClicked(editor.Row1Helps(0), EventArgs.Empty)
        Assert.True(editor.RowPanel7.Visible)
        Assert.Contains(Format(PoolSettings.FlowCurveSettings.FlowAt0 * solid.Markup, "0.00") & " g", editor.Label5.Text & editor.InputTextBox.Text & editor.OutputTextBox.Text)

        ' A complete last row lets the section grow by one row; removing hides it again.
        editor.ToolButton2.PerformClick()
        Assert.Equal(2, editor.FirstBoxes.Count)
        Assert.True(editor.FirstBoxes(1).Visible)
        editor.ToolButton3.PerformClick()
        Assert.False(editor.FirstBoxes(1).Visible)
        TestHost.CloseAll()
    End Sub

    <Fact>
    Public Sub SavedCatalogueIsWhatTheOtherFormsOffer()
        FreshStart()
        Dim editor As MainForm2 = OpenEditor()
        Dim solid As PoolSettings.ProductRecord = FillSolidRow(editor, "Brand A")
        Dim acidForm As AcidDemandForm = My.Forms.AcidDemandForm
        acidForm.MdiParent = My.Forms.MainForm3
        acidForm.Show()

        editor.ToolButton1.PerformClick()

        ' The open acid-demand form now offers the new acid, with its dose from the catalogue.
        Assert.Contains("Brand A", acidForm.cboAcids.Items.Cast(Of Object).Select(Function(o) o.ToString()))
        Assert.Equal(PoolSettings.FlowCurveSettings.FlowAt0 * solid.Markup, PoolSettings.CatalogStore.PhReducers(1).Dosage)

        ' The next start reads the counters and Products.daf back: the editor shows the row.
        TestHost.CloseAll()
        PoolSettings.CurrentCounters = New PoolSettings.DosageCounters
        PoolSettings.CatalogStore = New PoolSettings.ProductCatalog
        editor = OpenEditor()
        Assert.Equal(1L, PoolSettings.CurrentCounters.DoseCount08)
        Assert.Equal("Brand A", editor.FirstBoxes(0).Text)
        Assert.Equal(solid.Code, editor.KnobOne(0).Text)
        Assert.Equal("200", editor.PHMinusBoxes(0).Text)
        TestHost.CloseAll()
    End Sub

    <Fact>
    Public Sub IncompleteAndDuplicateRowsAreRefused()
        FreshStart()
        Dim editor As MainForm2 = OpenEditor()
        Dim timer As Timer = Nothing
        Dim captions As List(Of String) = Answering(Sub(f) f.DialogResult = DialogResult.No, timer)

        ' A brand without a chemical: no row is added (M217 in section 1, M154 elsewhere), and saving warns
        ' (M150) and, answered No, writes nothing.
        editor.FirstBoxes(0).Text = "Brand A"
        editor.ToolButton2.PerformClick()
        editor.LampTwo(0).Text = "Brand B"
        editor.ToolButton4.PerformClick()
        editor.ToolButton1.PerformClick()
        Assert.Equal(1, editor.FirstBoxes.Count)
        Assert.Equal(1, editor.LampTwo.Count)
        Assert.Equal({Utilities.GetLocalizedString("M218"), Utilities.GetLocalizedString("M155"), Utilities.GetLocalizedString("M152")}, captions.ToArray())
        Assert.Equal(0L, PoolSettings.CurrentCounters.DoseCount08)

        ' The same brand twice in a section is refused before anything is saved (M142).
        FillSolidRow(editor, "Brand A")
        editor.ToolButton2.PerformClick()
        editor.FirstBoxes(1).Text = "Brand A"
        editor.KnobOne(1).Text = editor.KnobOne(0).Text
        editor.ToolButton1.PerformClick()
        timer.Stop()
        Assert.Equal(Utilities.GetLocalizedString("M144"), captions.Last())
        Assert.Equal(0L, PoolSettings.CurrentCounters.DoseCount08)
        TestHost.CloseAll()
    End Sub

    <Fact>
    Public Sub UnitSwitchConvertsWeights()
        FreshStart()
        Dim editor As MainForm2 = OpenEditor()
        FillSolidRow(editor, "Brand A")

        ' 200 g in ounces and back (grams per ounce from the MDI's unit record).
        editor.SecondOption.Checked = True
        Assert.Equal(Math.Round(200 / PoolSettings.CurrentAlkalinity.Target, 6), CDbl(editor.PHMinusBoxes(0).Text), 4)
        editor.FirstOption.Checked = True
        Assert.Equal(200.0, CDbl(editor.PHMinusBoxes(0).Text), 2)
        TestHost.CloseAll()
    End Sub

End Class
