''' <summary>
''' The water balance window (PoolChemistryForm), opened from the MDI's water-balance button: the saturation index,
''' the stored test series, product availability, the start parameters and the correction (the brand choice comes
''' first when a category offers more than one brand), and the series list printed from the MDI's print menu.
''' </summary>
Public Class WaterBalanceTests

    ''' <summary>Writes records into a data file before the MDI opens it (record length as the MDI opens the file).</summary>
    Private Sub WriteRecords(fileName As String, recordLength As Integer, ParamArray records As ValueType())
        ' Records are numbered from 1, so element i goes to record i + 1. Opening with a record
        ' length other than the program's would shift where every record after the first is read.
        FileOpen(99, Application.StartupPath & "/" & fileName, OpenMode.Random, , , recordLength)
        For i As Integer = 0 To records.Length - 1
            FilePut(99, records(i), i + 1)
        Next
        ' The file is closed here so that the MDI's Load can open it afterwards.
        FileClose(99)
    End Sub

    ''' <summary>One pH- product and the given pH+ products, all available.</summary>
    Private Sub WriteProducts(ParamArray phPlusBrands As String())
        ' The pH- product is record 1, and the pH+ brands follow as records 2, 3 and on.
        ' WriteProducts("Soda A", "Soda B") writes three records.
        Dim records As New List(Of ValueType) From {New PoolSettings.ProductCatalog.pHminusStruct With {.BrandName = "Acid", .IsAvailable = True, .ConcentrPcent = 100, .EquivRatio = 1, .Dosage = 1}}
        For Each brand As String In phPlusBrands
            records.Add(New PoolSettings.ProductCatalog.pHplusStruct With {.BrandName = brand, .IsAvailable = True, .ConcentrPcent = 100, .EquivRatio = 1, .Dosage = 1})
        Next
        ' The counters give how many records of each kind the program reads: one pH- and one pH+
        ' for each brand passed.
        WriteRecords(PoolSettings.ResourceName01, 160, New PoolSettings.DosageCounters With {.PhReducerCount = 1, .PhIncreaserCount = phPlusBrands.Length})
        WriteRecords(PoolSettings.ResourceName09, 400, records.ToArray())
    End Sub

    Private Function OpenWaterBalance() As PoolChemistryForm
        ' The MDI's second button opens the window, and DoEvents gives pending messages a turn
        ' before the default instance is returned.
        TestHost.OpenMdi().SecondButton.PerformClick()
        Application.DoEvents()
        Return My.Forms.PoolChemistryForm
    End Function

    ''' <summary>Customer 1 saved with its pool (50 m3, family pool, tiled, chlorine) in the customer window.</summary>
    Private Sub LoadCustomer()
        ' The selections are made inside fill so that they are part of the record written when the
        ' save is answered with OK.
        TestHost.SaveCustomerWithPool("50", Sub(w)
                                                  w.FirstComboBox.SelectedIndex = 0
                                                  w.SecondComboBox.SelectedIndex = 2
                                                  w.SeventhComboBox.SelectedIndex = 0
                                              End Sub)
    End Sub

    ''' <summary>Moves the sliders: pH x 100, temperature in tenths of a degree C, hardness and alkalinity in ppm, TDS 1000.</summary>
    Private Sub SetReadings(wb As PoolChemistryForm, pH As Integer, tenthsC As Integer, hardness As Integer, alkalinity As Integer)
        wb.hscpH.Value = pH
        wb.hscTemp.Value = tenthsC
        wb.hscCaHard.Value = hardness
        wb.hscTotAlk.Value = alkalinity
        ' TDS stays at 1000 on every call, so only the four arguments differ between readings.
        wb.hscTDS.Value = 1000
        ' Pending messages are processed so that the labels are read after the slider changes have
        ' been handled.
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub SaturationIndexFlagsBalancedAndCorrosiveWater()
        TestHost.FreshStart()
        Dim wb As PoolChemistryForm = OpenWaterBalance()

        ' pH 7.40 at 26.0 °C, with hardness 250 and alkalinity 100, gives -0.06, which sits in the
        ' balanced band.
        SetReadings(wb, 740, 260, 250, 100)
        ' Format builds the expected text with the current culture's decimal separator, the same
        ' way the label shows it.
        Assert.Equal(Format(-0.06, "0.00"), wb.lblSIvalue.Text)
        Assert.True(wb.FlagGreen.Visible)
        Assert.Equal(Utilities.GetLocalizedString("T1031"), wb.lblInterpretation.Text)

        ' Acid, soft water: corrosive beyond -1, the warning flag on a red comment.
        SetReadings(wb, 680, 260, 50, 100)
        ' Dropping pH to 6.80 and hardness to 50 pulls the index down to -1.36.
        Assert.Equal(Format(-1.36, "0.00"), wb.lblSIvalue.Text)
        Assert.True(wb.FlagWarning.Visible)
        Assert.False(wb.FlagGreen.Visible)
        Assert.Equal(Color.Red, wb.lblInterpretation.BackColor)
        TestHost.CloseAll()
    End Sub

    <Fact>
    Public Sub UnreadableReadingLeavesNoVerdictBesideTheGrayFlag()
        TestHost.FreshStart()
        Dim wb As PoolChemistryForm = OpenWaterBalance()
        ' A readable set of readings comes first, so the verdict label is visible before the bad
        ' input arrives.
        SetReadings(wb, 680, 260, 50, 100)
        Assert.True(wb.lblInterpretation.Visible)

        ' Ten digits of TDS are more than a whole number holds: no index, and no verdict either.
        wb.txtTDS.Text = "9999999999"
        ' The gray flag shows where no index could be computed.
        Assert.True(wb.FlagGray.Visible)
        Assert.False(wb.lblInterpretation.Visible)
        TestHost.CloseAll()
    End Sub

    <Fact>
    Public Sub StoredSeriesListsItsIndexAndLoadsIntoTheInputs()
        TestHost.FreshStart()
        ' The readings are stored as strings. SeriesCount 1 in the counter file tells the program
        ' there is one series record to read.
        Dim series As New PoolSettings.TestResults With {.Sample = 101, .TestedOn = #5/6/2024 10:30:00 AM#}
        series.Values.pH = "7.2" : series.Values.Tot_Alk = "80" : series.Values.Ca_Hard = "200" : series.Values.TDS = "1500" : series.Values.Temp_C = "25"
        WriteRecords(PoolSettings.ResourceName01, 160, New PoolSettings.DosageCounters With {.SeriesCount = 1})
        WriteRecords(PoolSettings.ResourceName04, 210, series)
        Dim wb As PoolChemistryForm = OpenWaterBalance()
        LoadCustomer()
        ' The customer is loaded after the window opens and before the list refresh, in the same
        ' order as the customer window's refresh.
        wb.LoadPoolRecords()   ' the customer window's refresh of this list

        Assert.Equal(1, wb.DGV1.RowCount)
        ' Column 12 holds the row's index: pH 7.2, alkalinity 80, hardness 200 and TDS 1500 at 25
        ' °C give -0.51.
        Assert.Equal(Format(-0.51, "0.00"), wb.DGV1(12, 0).Value)
        ' The date fits its cell: the column, and the row less its raised borders and text margins (5 pixels here).
        Dim dateSize As Size = TextRenderer.MeasureText(CStr(wb.DGV1(0, 0).Value), wb.DGV1(0, 0).InheritedStyle.Font)
        ' The lower bound of 1 also makes the test fail on an empty date text.
        Assert.InRange(dateSize.Width, 1, wb.DGV1.Columns(0).Width)
        Assert.InRange(dateSize.Height, 1, wb.DGV1.Rows(0).Height - 5)
        wb.DGV1.Rows(0).Selected = True
        ' Selecting the row and pressing display copies the series into the inputs, so pH 7.2 is
        ' shown as 7.20.
        wb.btnDisplaySeries.PerformClick()
        Assert.Equal(Format(7.2, "0.00"), wb.txtpH.Text)
        Assert.Equal("1500", wb.txtTDS.Text)
        ' The index recomputed from the loaded inputs must match the one the list showed for the
        ' same series.
        Assert.Equal(wb.DGV1(12, 0).Value, wb.lblSIvalue.Text)
        TestHost.CloseAll()
    End Sub

    <Fact>
    Public Sub ProductAvailabilityIsSavedToTheProductFile()
        TestHost.FreshStart()
        WriteProducts("Soda")
        Dim wb As PoolChemistryForm = OpenWaterBalance()
        wb.TabCtrl1.SelectedTab = wb.TabProducts

        ' Unchecking Soda, the only pH+ item, enables the save button. Saving disables it again.
        wb.ChkListpHPlus.SetItemChecked(0, False)
        Assert.True(wb.btnSaveAvailableProducts.Enabled)
        wb.btnSaveAvailableProducts.PerformClick()
        Assert.False(wb.btnSaveAvailableProducts.Enabled)

        ' CloseAll closes the program's handle on the product file, so the file can be reopened
        ' here with the same record length.
        TestHost.CloseAll()
        Dim acid As New PoolSettings.ProductCatalog.pHminusStruct, soda As New PoolSettings.ProductCatalog.pHplusStruct
        FileOpen(99, Application.StartupPath & "/" & PoolSettings.ResourceName09, OpenMode.Random, , , 400)
        ' Record 1 is the pH- product and record 2 the first pH+ one, in the order WriteProducts
        ' wrote them.
        FileGet(99, acid, 1)
        FileGet(99, soda, 2)
        FileClose(99)
        ' Only the unchecked brand changes; the acid keeps its availability.
        Assert.True(acid.IsAvailable)
        Assert.Equal("Soda", soda.BrandName)
        Assert.False(soda.IsAvailable)
    End Sub

    <Fact>
    Public Sub AutomaticCorrectionShowsStartAndEndAndOpensThePlan()
        TestHost.FreshStart()
        WriteProducts("Soda")
        Dim wb As PoolChemistryForm = OpenWaterBalance()
        LoadCustomer()
        SetReadings(wb, 780, 260, 250, 100)

        ' In automatic mode, pressing start correction copies the current readings into the start
        ' group, so pH 7.80 shows there.
        wb.radAutomatic.Checked = True
        wb.tsbStartCorrection.PerformClick()
        Application.DoEvents()
        Assert.True(wb.grpStartParams.Visible)
        Assert.Equal(Format(7.8, "0.00"), wb.lblpHStartVal.Text)
        Assert.True(wb.grpEndParams.Visible)
        Assert.Equal("Soda", PoolSettings.LabelSet.Label1)
        ' With a single pH+ brand, the plan opens directly and the brand choice is skipped.
        Assert.False(My.Forms.ProductSelectionForm.Visible)
        Assert.True(My.Forms.DosingForm.Visible)
        TestHost.CloseAll()
    End Sub

    <Fact>
    Public Sub ManualCorrectionWithTwoBrandsAsksForTheBrandFirst()
        TestHost.FreshStart()
        WriteProducts("Soda A", "Soda B")
        Dim wb As PoolChemistryForm = OpenWaterBalance()
        LoadCustomer()
        SetReadings(wb, 780, 260, 250, 100)
        wb.radManual.Checked = True
        ' In manual mode the start parameters are fixed from the readings first, and only then is
        ' the slider moved to set the target of pH 7.40.
        wb.tsbStartParameters.PerformClick()
        wb.hscpH.Value = 740   ' the target

        wb.tsbStartCorrection.PerformClick()
        Application.DoEvents()
        Dim choice As ProductSelectionForm = My.Forms.ProductSelectionForm
        Assert.True(choice.Visible)
        ' Two brands in the category bring up the choice form, listed in record order, and the
        ' plan waits.
        Assert.Equal(New Object() {"Soda A", "Soda B"}, choice.CategoryList1.Items.Cast(Of Object)().ToArray())
        Assert.False(My.Forms.DosingForm.Visible)
        ' The target is already stored before any brand is chosen.
        Assert.Equal(7.4!, PoolSettings.BackupGeometry.Length)

        ' Checking the second item and confirming puts Soda B into Label1 and opens the plan.
        choice.CategoryList1.SetItemChecked(1, True)
        choice.OkButton.PerformClick()
        Application.DoEvents()
        Assert.Equal("Soda B", PoolSettings.LabelSet.Label1)
        Assert.True(My.Forms.DosingForm.Visible)
        TestHost.CloseAll()
    End Sub

    <Fact>
    Public Sub SeriesListPrintsFromTheMdiPrintMenu()
        TestHost.FreshStart()
        Dim series As New PoolSettings.TestResults With {.Sample = 101, .TestedOn = #5/6/2024 10:30:00 AM#}
        series.Values.pH = "7.2" : series.Values.Temp_C = "25"
        WriteRecords(PoolSettings.ResourceName01, 160, New PoolSettings.DosageCounters With {.SeriesCount = 1})
        WriteRecords(PoolSettings.ResourceName04, 210, series)
        Dim wb As PoolChemistryForm = OpenWaterBalance()
        LoadCustomer()
        wb.LoadPoolRecords()
        wb.Activate()
        Dim pdfFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile) & "/PDF"
        ' Files already in the folder are counted first, so only a new one satisfies the check
        ' below.
        Dim pdfsBefore As Integer = If(IO.Directory.Exists(pdfFolder), IO.Directory.GetFiles(pdfFolder).Length, 0)

        Dim menu As ToolStripDropDownButton = My.Forms.MainForm3.DropDownThree
        menu.ShowDropDown()
        Assert.Equal(1, menu.DropDownItems.Count)
        ' The print dialog is answered with OK, which presses its accept button. Its title is the
        ' only text collected, so no message box appeared.
        Assert.Equal({"Print"}, TestHost.Answering({DialogResult.OK}, Sub() menu.DropDownItems(0).PerformClick()))

        Dim waited As Integer = 0
        ' Polls every 100 ms, for at most 100 rounds (about ten seconds), until one more file
        ' shows up.
        Do While (Not IO.Directory.Exists(pdfFolder) OrElse IO.Directory.GetFiles(pdfFolder).Length = pdfsBefore) AndAlso waited < 100
            Threading.Thread.Sleep(100)
            waited += 1
        Loop
        Assert.Equal(pdfsBefore + 1, IO.Directory.GetFiles(pdfFolder).Length)
        TestHost.CloseAll()
    End Sub

    <Fact>
    Public Sub CancelledPageSetupLeavesThePlansOrientationAndMargins()
        TestHost.FreshStart()
        TestHost.OpenMdi()
        Dim document As Printing.PrintDocument = My.Forms.DosingForm.PreviewPrintDocument
        document.DefaultPageSettings.Landscape = True
        ' The margins are cloned so that the expected value is a separate copy of the values
        ' before the page setup runs.
        Dim margins As Object = document.DefaultPageSettings.Margins.Clone()
        Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        ' A German culture, which writes decimals with a comma, is active during the button press
        ' and is restored in Finally even if the press throws.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Try
            My.Forms.PrintOptionsDialog6.Show()
            ' The page setup dialog is cancelled, so its accept button is never pressed.
            TestHost.Answering({DialogResult.Cancel}, Sub() My.Forms.PrintOptionsDialog6.PageSetupButton.PerformClick())
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
        ' After the cancel, both orientation and margins must be exactly as they were set before
        ' it.
        Assert.True(document.DefaultPageSettings.Landscape)
        Assert.Equal(margins, document.DefaultPageSettings.Margins)
        TestHost.CloseAll()
    End Sub
End Class
