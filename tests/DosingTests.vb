Imports System.Reflection

''' <summary>
''' The treatment plan (DosingForm), reached as a user reaches it: the MDI's water-balance button, the start
''' parameters, then the start of the correction.
''' </summary>
Public Class DosingTests

    ''' <summary>
    ''' Customer 1 saved with one 50 m³ family pool (liner, chlorine) through the customer window, one available
    ''' product in each of the six categories (as the product editor leaves them), and the water-balance window
    ''' opened from the MDI.
    ''' </summary>
    Private Shared Function OpenWaterBalance() As PoolChemistryForm
        TestHost.FreshStart()
        TestHost.SaveCustomerWithPool("50", Sub(c)
                                                c.FirstComboBox.SelectedIndex = 0
                                                c.SecondComboBox.SelectedIndex = 0
                                                c.SeventhComboBox.SelectedIndex = 0
                                            End Sub)
        With PoolSettings.CatalogStore
            ReDim .PhIncreasers(1), .PhReducers(1), .AlkalinityIncreasers(1), .AlkalinityReducers(1), .CalciumIncreasers(1), .CyanuricIncreasers(1)
            .PhIncreasers(1) = New PoolSettings.ProductCatalog.pHplusStruct With {.BrandName = "Soda", .IsAvailable = True, .ChemName = PoolSettings.ChemicalProducts(3).Code, .EquivRatio = 1}
            .PhReducers(1) = New PoolSettings.ProductCatalog.pHminusStruct With {.BrandName = "Bisulfate", .IsAvailable = True, .ChemName = PoolSettings.ChemicalProducts(10).Code, .EquivRatio = 1}
            .AlkalinityIncreasers(1) = New PoolSettings.ProductCatalog.TAplusStruct With {.BrandName = "Bicarbonate", .IsAvailable = True, .ChemName = PoolSettings.ChemicalProducts(30).Code, .EquivRatio = 1, .Dosage = 1.68}
            .AlkalinityReducers(1) = New PoolSettings.ProductCatalog.TAminusStruct With {.BrandName = "Acid", .IsAvailable = True, .ChemName = PoolSettings.ChemicalProducts(20).Code, .EquivRatio = 1, .Dosage = 2.4}
            .CalciumIncreasers(1) = New PoolSettings.ProductCatalog.CHplusStruct With {.BrandName = "Chloride", .IsAvailable = True, .ChemName = PoolSettings.ChemicalProducts(35).Code, .EquivRatio = 1, .Dosage = 1.11}
            .CyanuricIncreasers(1) = New PoolSettings.ProductCatalog.ICAplusStruct With {.BrandName = "Stabiliser", .IsAvailable = True, .ChemName = PoolSettings.ChemicalProducts(40).Code, .EquivRatio = 1, .Dosage = 1}
        End With
        With PoolSettings.CurrentCounters
            .PhReducerCount = 1 : .PhIncreaserCount = 1 : .AlkalinityReducerCount = 1 : .AlkalinityIncreaserCount = 1 : .CalciumIncreaserCount = 1 : .CyanuricIncreaserCount = 1
        End With
        My.Forms.MainForm3.SecondButton.PerformClick()
        Application.DoEvents()
        Return My.Forms.PoolChemistryForm
    End Function

    ''' <summary>Types pH, temperature, calcium hardness, alkalinity, TDS and CyA into the water-balance inputs.</summary>
    Private Shared Sub Enter(w As PoolChemistryForm, ParamArray values() As String)
        Dim boxes() As TextBox = {w.txtpH, w.txtTempMain, w.txtCaHardMain, w.txtTotAlkMain, w.txtTDS, w.txtICA}
        For i = 0 To 5
            boxes(i).Text = values(i)
        Next
    End Sub

    ''' <summary>Starts the correction and waits until the plan window has rendered its pages.</summary>
    Private Shared Function StartCorrection(w As PoolChemistryForm) As DosingForm
        w.tsbStartCorrection.PerformClick()
        Dim plan As DosingForm = My.Forms.DosingForm
        Dim deadline As Date = Now.AddSeconds(30)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop Until (plan.Visible AndAlso Not plan.WaitLabel.Visible AndAlso plan.LabelRight.Text.Contains("/")) OrElse Now > deadline
        Return plan
    End Function

    ''' <summary>
    ''' A manual plan from pH 7.8, CaH 150, TA 60, CyA 0 to pH 7.2, CaH 300, TA 120, CyA 30, in the plan's font size.
    ''' </summary>
    Private Shared Function ManualPlan(Optional fontSize As Single = 10) As DosingForm
        Dim w As PoolChemistryForm = OpenWaterBalance()
        PoolSettings.CurrentOptions.CategorySize = fontSize
        w.radManual.Checked = True
        Enter(w, "7.8", "26", "150", "60", "1000", "0")
        w.tsbStartParameters.PerformClick()
        Enter(w, "7.2", "26", "300", "120", "1000", "30")
        Return StartCorrection(w)
    End Function

    Private Shared Function Row(key As String) As PoolSettings.ProductDetails
        Return PoolSettings.ProductDetailList.Single(Function(r) r.Name = key)
    End Function

    <Fact>
    Public Sub ManualPlanDosesEachProductInCappedAdditionsOnPagesToLeaf()
        Dim plan As DosingForm = ManualPlan(16)

        ' Stabiliser 50 m³ x 30 = 1.5 kg at once; calcium chloride 8.3 kg in additions of 30 g/m³ x 1.11;
        ' bicarbonate 5 kg as 3 additions of 1.5 kg (30 g/m³) and 500 g; bisulfate for pH 7.8 -> 7.2.
        Assert.Equal("1.50 kg", Row("T1313").Description2)
        Assert.Equal({"5", "1.65 kg"}, {Row("T1302").Usage, Row("T1302").Storage})
        Assert.Equal({"3", "1.50 kg", "500 g"}, {Row("T1327").Usage, Row("T1327").Storage, Row("T1327").Disposal})
        Dim acid As String = Row("T1344").Description2
        Assert.Equal("825 g", acid)

        Assert.Equal("1 / 2", plan.LabelRight.Text)
        plan.ButtonSecond.PerformClick()
        Assert.Equal("2 / 2", plan.LabelRight.Text)
        plan.ButtonThird.PerformClick()
        Assert.Equal("1 / 2", plan.LabelRight.Text)
        plan.UnitUpDown.SelectedItem = "100%"
        Assert.Equal(1.0, plan.PrintPreview.Zoom)

        ' A smaller pH step asks for less acid.
        Dim w As PoolChemistryForm = My.Forms.PoolChemistryForm
        Enter(w, "7.5", "26", "150", "60", "1000", "0")
        StartCorrection(w)
        Assert.True(Utilities.ParseMetricWeight(Row("T1344").Description2) < Utilities.ParseMetricWeight(acid))
    End Sub

    <Fact>
    Public Sub AutomaticPlanLowersAHighIndexOrSaysThatNothingCanBeCorrected()
        Dim w As PoolChemistryForm = OpenWaterBalance()
        w.radAutomatic.Checked = True
        Enter(w, "7.9", "26", "300", "120", "1000", "20")
        TestHost.Answering({}, Sub() StartCorrection(w))
        Assert.Equal({"Bisulfate"}, PoolSettings.ProductDetailList.Skip(1).Select(Function(r) r.Category))

        ' Nothing can raise a low index when no raising product is available.
        PoolSettings.CatalogStore.PhIncreasers(1).IsAvailable = False
        PoolSettings.CatalogStore.AlkalinityIncreasers(1).IsAvailable = False
        PoolSettings.CatalogStore.CalciumIncreasers(1).IsAvailable = False
        Enter(w, "7.0", "26", "300", "80", "1000", "20")
        Dim shown As List(Of String) = TestHost.Answering({}, Sub() StartCorrection(w))
        Assert.Equal(1, shown.Where(Function(text) text.StartsWith("T1383")).Count())
    End Sub

    <Fact>
    Public Sub AutomaticBufferThenAcidPlanSplitsTheBufferAtTheBufferCap()
        ' With an acid of equivalence ratio 2, one acid addition may hold 50 m³ x 30 g x 2 = 3 kg; one bicarbonate
        ' addition stays at 1.5 kg.
        Dim w As PoolChemistryForm = OpenWaterBalance()
        w.radAutomatic.Checked = True
        PoolSettings.CatalogStore.PhReducers(1).EquivRatio = 2

        ' A high index whose acid would take the alkalinity under its limit: bicarbonate first, then acid.
        Enter(w, "8.3", "30", "300", "82", "1000", "20")
        TestHost.Answering({}, Sub() StartCorrection(w))
        Assert.Equal({"2.10 kg", "1", "1.50 kg", "600 g"}, {Row("T1327").Description2, Row("T1327").Usage, Row("T1327").Storage, Row("T1327").Disposal})

        ' A low index at the pH limit with no calcium product: the bicarbonate lifts pH over it, acid brings it back.
        PoolSettings.CatalogStore.CalciumIncreasers(1).IsAvailable = False
        Enter(w, "7.8", "26", "110", "90", "1000", "20")
        TestHost.Answering({}, Sub() StartCorrection(w))
        Assert.Equal({"1.75 kg", "1", "1.50 kg", "250 g"}, {Row("T1327").Description2, Row("T1327").Usage, Row("T1327").Storage, Row("T1327").Disposal})
    End Sub

    <Fact>
    Public Sub AutomaticPlanLowersAVeryHighPhOverSeveralAcidAdditions()
        ' From pH 9 the acid down to the pH limit fills more than one addition; the alkalinity it leaves there
        ' decides whether acid alone (no calcium product) can lower the index.
        Dim w As PoolChemistryForm = OpenWaterBalance()
        w.radAutomatic.Checked = True
        PoolSettings.CatalogStore.CalciumIncreasers(1).IsAvailable = False
        Enter(w, "9.0", "20", "90", "180", "1000", "20")
        Dim shown As List(Of String) = TestHost.Answering({}, Sub() StartCorrection(w))
        Assert.Empty(shown.Where(Function(text) text.StartsWith("T1383")))
        Assert.Equal({"Bisulfate"}, PoolSettings.ProductDetailList.Skip(1).Select(Function(r) r.Category))
        Assert.Equal("3.00 kg", Row("T1344").Description2)
    End Sub

    <Fact>
    Public Sub PrintingThePlanWritesItToThePrintQueue()
        Dim plan As DosingForm = ManualPlan()
        Dim folder As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Dim before As Integer = If(IO.Directory.Exists(folder), IO.Directory.GetFiles(folder).Length, 0)

        ' The options dialog is applied as it stands, then the printer dialog is confirmed.
        Assert.Equal(2, TestHost.Answering({}, Sub() plan.ButtonFourth.PerformClick()).Count)

        ' The printed plan starts again at its first page: one page, as in the preview.
        Assert.Equal(1L, PoolSettings.LastSaveTicks)
        Assert.Equal(New Drawing.Printing.PrinterSettings().PrinterName, PoolSettings.CurrentOptions.Comparison)
        Dim deadline As Date = Now.AddSeconds(20)
        Do While (Not IO.Directory.Exists(folder) OrElse IO.Directory.GetFiles(folder).Length = before) AndAlso Now < deadline
            Threading.Thread.Sleep(200)
        Loop
        Assert.Equal(before + 1, IO.Directory.GetFiles(folder).Length)
    End Sub

    <Fact>
    Public Sub PlanWhoseWaterValuesFillThePagePrintsItsProductsAfterThem()
        ' At 48 points the water values miss the first page and fill the second; the four products follow on the
        ' next ones.
        Dim plan As DosingForm = ManualPlan(48)
        Assert.Equal("1 / 7", plan.LabelRight.Text)
        TestHost.Answering({}, Sub() plan.ButtonFourth.PerformClick())
        Assert.Equal(7L, PoolSettings.LastSaveTicks)
    End Sub

    <Fact>
    Public Sub LandscapePrintEndsItsPagesAtTheShortSide()
        ' The plan fills one upright page; printed on its side it takes two.
        Dim plan As DosingForm = ManualPlan()
        Assert.Equal("1 / 1", plan.LabelRight.Text)
        plan.PrintSetupDialog.PrinterSettings.DefaultPageSettings.Landscape = True
        TestHost.Answering({}, Sub() plan.ButtonFourth.PerformClick())
        Assert.Equal(2L, PoolSettings.LastSaveTicks)
    End Sub

    <Fact>
    Public Sub CustomerBoxesAndWaterValuesThatMissThePageGoOnTheNext()
        ' A full letterhead, both fonts at 20 points (the font dialogs' largest). Below a 1.5-inch top margin the
        ' water values miss the first page, below a 2.5-inch one the customer boxes too: each block takes the next
        ' page, in the preview and in print, rather than being left out.
        For Each topAndPages As Integer() In {New Integer() {150, 4}, New Integer() {250, 5}}
            Dim w As PoolChemistryForm = OpenWaterBalance()
            With PoolSettings.SecondaryProfile
                .PoolName = "Pool Service Company" : .OwnerName = "Clear water" : .Location = "1 Main Street" : .Operator = "Springfield"
                .Technician = "State" : .Notes = "Country" : .Tags = {"0123", "0456"} : .Models = {"0789", "0999"} : .Equipment = {"0111", "0222"}
                .Manufacturer = "info@example.org" : .Serial = "www.example.org" : .Installer = "Open" & vbCr & "every day" & vbCr & "all year"
            End With
            PoolSettings.CurrentOptions.HeadingSize = 20
            PoolSettings.CurrentOptions.CategorySize = 20
            PoolSettings.CurrentOptions.ComparisonWidth = topAndPages(0)
            w.radManual.Checked = True
            Enter(w, "7.8", "26", "150", "60", "1000", "0")
            w.tsbStartParameters.PerformClick()
            Enter(w, "7.2", "26", "300", "120", "1000", "30")
            Dim plan As DosingForm = StartCorrection(w)
            Assert.Equal("1 / " & topAndPages(1), plan.LabelRight.Text)
            TestHost.Answering({}, Sub() plan.ButtonFourth.PerformClick())
            Assert.Equal(CLng(topAndPages(1)), PoolSettings.LastSaveTicks)
        Next
    End Sub

    <Fact>
    Public Sub HelpAndWarningPanelsOpenAndClose()
        Dim plan As DosingForm = ManualPlan()
        Dim click As MethodInfo = GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance)

        click.Invoke(plan.PictureLogo, {EventArgs.Empty})
        Assert.True(plan.PanelDetail.Visible)
        Assert.Equal("H201", plan.LabelCaption.Text)
        click.Invoke(plan.PictureIcon, {EventArgs.Empty})
        Assert.False(plan.PanelDetail.Visible)

        plan.WarningPanel.Visible = True
        plan.WarningButton.PerformClick()
        Assert.False(plan.WarningPanel.Visible)
    End Sub

    <Fact>
    Public Sub PhRiseOfAnAlkalinityProductStopsAtItsLimit()
        Dim plan As DosingForm = ManualPlan()
        Dim limitDose As MethodInfo = GetType(DosingForm).GetMethod("LimitDose", BindingFlags.NonPublic Or BindingFlags.Instance)

        ' The plan chose the bicarbonate, whose chemical caps the pH at 8.3: a rise of 0.5 from 8.0 is cut to 0.3,
        ' while one from 7.0 stays whole.
        Assert.Equal(0.3F, CSng(limitDose.Invoke(plan, {"TAp", 0.5D, 8.0F})), 4)
        Assert.Equal(0.5F, CSng(limitDose.Invoke(plan, {"TAp", 0.5D, 7.0F})), 4)
    End Sub

    <Fact>
    Public Sub AlkalinityRiseOfAHalfStrengthProductPredictsThePhRiseOfTheFullStrengthOne()
        ' Alkalinity 60 -> 100 at an unchanged pH of 7.0: the bicarbonate at half strength is dosed twice over
        ' and adds the same alkalinity, so the plan predicts the same pH rise.
        Dim w As PoolChemistryForm = OpenWaterBalance()
        w.radManual.Checked = True
        Enter(w, "7.0", "26", "300", "60", "1000", "30")
        w.tsbStartParameters.PerformClick()
        Enter(w, "7.0", "26", "300", "100", "1000", "30")
        StartCorrection(w)
        Dim fullStrength As String = Row("T1327").Handling
        Assert.Equal("3.34 kg", Row("T1327").Description2)

        PoolSettings.CatalogStore.AlkalinityIncreasers(1).EquivRatio = 2
        PoolSettings.CatalogStore.AlkalinityIncreasers(1).Dosage = 3.36
        Enter(w, "7.0", "26", "300", "100", "1000", "30")
        StartCorrection(w)
        Assert.Equal("6.68 kg", Row("T1327").Description2)
        Assert.Equal(fullStrength, Row("T1327").Handling)
    End Sub
End Class
