''' <summary>
''' Acid demand, chlorine dosage, salt chlorination and the photometer download, each reached from the MDI as the
''' program opens them. Texts are the string keys, so results are read as keys and the numbers the code writes itself.
''' </summary>
Public Class CalculatorTests

    ''' <summary>
    ''' Item indexes used in this class are 0 for chlorine dosage, 1 for acid demand and 2 for salt
    ''' chlorination, as each caller then takes that form from My.Forms. The drop-down is shown
    ''' before the click, the way a user's menu opens before an item is picked.
    ''' </summary>
    Private Shared Sub OpenFromMdi(mdi As MainForm3, item As Integer)
        mdi.DropDownTwo.ShowDropDown()
        mdi.DropDownTwo.DropDownItems(item).PerformClick()
    End Sub

    ''' <summary>Prints the active calculator's report as the MDI's print menu does: options dialog, print dialog, printer.</summary>
    Private Shared Sub PrintFromMdi(mdi As MainForm3)
        mdi.DropDownThree.ShowDropDown()
        ' The click runs inside Answering with an empty answer list. Each caller then checks
        ' LastSaveTicks to see that the print went through once.
        TestHost.Answering({}, Sub() mdi.DropDownThree.DropDownItems(0).PerformClick())
    End Sub

    ''' <summary>
    ''' Ending the edit makes the grid commit the typed text through its normal edit path, so the
    ''' form's cell handlers run. Assigning Value directly would skip them.
    ''' </summary>
    Private Shared Sub EditCell(grid As DataGridView, column As Integer, row As Integer, text As String)
        grid.CurrentCell = grid(column, row)
        grid.BeginEdit(True)
        grid.EditingControl.Text = text
        grid.EndEdit()
    End Sub

    ''' <summary>
    ''' ReDim with upper bound 1 leaves entry 0 at its defaults and fills entry 1, which the gallon
    ''' tests later change in place. The combo's first item (index 0) is then picked.
    ''' </summary>
    Private Shared Function OpenAcidDemand(mdi As MainForm3) As AcidDemandForm
        ' One pH- product as the product editor keeps it (file 5 section 1): 1.5 g per g of acid demand, at most 50 g/m3.
        ReDim PoolSettings.CatalogStore.PhReducers(1)
        PoolSettings.CatalogStore.PhReducers(1).BrandName = "Acid A"
        PoolSettings.CatalogStore.PhReducers(1).EquivRatio = 1.5
        PoolSettings.CatalogStore.PhReducers(1).MaxDosage = 50
        PoolSettings.CatalogStore.PhReducers(1).IsSolid = True
        PoolSettings.CurrentCounters.PhReducerCount = 1
        ' Volume and acid are set only after the form opens, so they overwrite whatever its load
        ' put in those boxes.
        OpenFromMdi(mdi, 1)
        Dim f As AcidDemandForm = My.Forms.AcidDemandForm
        f.txtPoolVolume.Text = "50"
        f.cboAcids.SelectedIndex = 0
        Return f
    End Function

    <Fact>
    Public Sub AcidDemandGivesTheDoseOfTheChosenAcidAndPrintsIt()
        TestHost.FreshStart()
        Dim mdi As MainForm3 = TestHost.OpenMdi()
        Dim f As AcidDemandForm = OpenAcidDemand(mdi)

        ' By the comment below, one drop needs 4 g per m3 before the acid's ratio. So 5 drops give
        ' 5 x 4 x 50 x 1.5 = 1,500 g. That is under 1.1 x 2,500 g = 2,750 g, so the result holds
        ' only the keys of an unsplit dose.
        f.txtDropCount.Text = "5"
        f.btnCalculate.PerformClick()
        Assert.Equal("T0276 T0279", f.txtDosageResult.Text)

        ' 30 drops need 9,000 g: more than 1.1 x the acid's 2,500 g maximum, so the dose is split.
        f.txtDropCount.Text = "30"
        f.btnCalculate.PerformClick()
        Assert.Contains("T0280", f.txtDosageResult.Text)

        PrintFromMdi(mdi)
        ' Exactly one tick after the single print started from a fresh start.
        Assert.Equal(1, PoolSettings.LastSaveTicks)
    End Sub

    <Fact>
    Public Sub AcidDemandRefusesADropCountOutside1To30()
        TestHost.FreshStart()
        Dim f As AcidDemandForm = OpenAcidDemand(TestHost.OpenMdi())

        ' Each pair is a drop count and the message key it must raise. 31 is just above the range
        ' and 0 just below, so both bounds are checked.
        For Each drops As String() In {New String() {"31", "M009"}, New String() {"0", "M010"}}
            f.txtDropCount.Text = drops(0)
            ' Answering returns the texts of the message boxes shown, so the list must hold that
            ' one key and nothing else.
            Assert.Equal({drops(1)}, TestHost.Answering({DialogResult.OK}, Sub() f.btnCalculate.PerformClick()))
            ' After each refusal both the count and the result are cleared.
            Assert.Equal("", f.txtDropCount.Text)
            Assert.Equal("", f.txtDosageResult.Text)
        Next
    End Sub

    <Fact>
    Public Sub AcidDemandInGallonsKeepsADoseThatRoundsUpToTheNextOunce()
        TestHost.FreshStart()
        Dim mdi As MainForm3 = TestHost.OpenMdi()
        ' The volume unit setting is changed before OpenAcidDemand, so the form reads it as it
        ' loads.
        PoolSettings.SecondaryProfile.MainParameters.Volume_Main = 4
        Dim f As AcidDemandForm = OpenAcidDemand(mdi)
        ' Tablets of 15.5 g, at most 10 g/m3. 1,100 gal (4,164 L) and 1 drop need 17 x 4.6 = 78 g = 2.75 oz:
        ' 5 tablets, split in doses of 1 oz. Counted as 3.25 oz (92 g), the tablets would not fit and the brand be refused.
        With PoolSettings.CatalogStore.PhReducers(1)
            .EquivRatio = 4.6
            .MaxDosage = 10
            .Weight = 15.5D
            .UnitShape = PoolSettings.ReadingLabels(6)
        End With
        ' The acid's maximum is 10 g/m3 x 4.164 m3 = about 42 g, and 1.1 x 42 = 46 g. The 78 g
        ' needed lies above that, which forces the split the expected text shows.
        f.txtPoolVolume.Text = "1100"
        f.txtDropCount.Text = "1"
        f.btnCalculate.PerformClick()
        ' The first line is the unsplit dose's keys plus T0277. The second and third lines carry
        ' the split keys, the same two lines the liquid case below expects.
        Assert.Equal("T0276 T0277 T0279" & vbCrLf & "T0280 T0287" & vbCrLf & "T0281 T0282", f.txtDosageResult.Text)
    End Sub

    <Fact>
    Public Sub AcidDemandInGallonsGivesTheSplitOfALiquidWhoseMaximumIsUnderHalfAFluidOunce()
        TestHost.FreshStart()
        Dim mdi As MainForm3 = TestHost.OpenMdi()
        PoolSettings.SecondaryProfile.MainParameters.Volume_Main = 4
        Dim f As AcidDemandForm = OpenAcidDemand(mdi)
        ' A liquid of density 1.16 at most 1 g/m3: in 4,000 gal (15,142 L) at most 15 g, 1 oz but 13 ml, 0 fl oz.
        With PoolSettings.CatalogStore.PhReducers(1)
            .IsSolid = False
            .Density = 1.16
            .EquivRatio = 2
            .MaxDosage = 1
        End With
        ' One drop in 15.142 m3 with ratio 2 needs about 15.142 x 4 x 2 = 121 g. That is far above
        ' 1.1 x 15 g, so the dose is split even though the per-dose maximum rounds to 0 fl oz.
        f.txtPoolVolume.Text = "4000"
        f.txtDropCount.Text = "1"
        f.btnCalculate.PerformClick()
        Assert.Equal("T0276 T0279" & vbCrLf & "T0280 T0287" & vbCrLf & "T0281 T0282", f.txtDosageResult.Text)
    End Sub

    <Fact>
    Public Sub ChlorineDosageKeepsItsProductsAndGivesTheDose()
        TestHost.FreshStart()
        Dim mdi As MainForm3 = TestHost.OpenMdi()
        OpenFromMdi(mdi, 0)
        Dim f As ChlorineDosageForm = My.Forms.ChlorineDosageForm

        ' The product is added through the form's own buttons, so the save has to raise the stored
        ' chlorine donor count.
        f.AddProductButton.PerformClick()
        f.BrandNameBox.Text = "Chlor A"
        f.ChemicalNameCombo.SelectedIndex = 0
        f.SaveProductButton.PerformClick()
        Assert.Equal(1L, PoolSettings.CurrentCounters.ChlorineDonorCount)

        ' Raise free chlorine by 2 mg/L in 50 m3 with the 20 % product: 2 / 0.2 x 50 = 500 g.
        f.ProductGrid.Rows(0).Selected = True
        f.NoRadio.Checked = True
        f.PoolVolumeBox.Text = "50"
        f.IncreaseOrTargetBox.Text = "2"
        f.ShowDosageButton.PerformClick()
        ' Only the gram figure is checked. The rest of the result text is keys.
        Assert.Contains("500 g", f.ResultBox.Text)
        PrintFromMdi(mdi)
        Assert.Equal(1, PoolSettings.LastSaveTicks)

        f.ProductGrid.Rows(0).Selected = True
        ' The first press puts the grid in edit mode and the second press saves.
        f.EditSaveButton.PerformClick()
        ' Mono opens no cell editor in a row that is read-only as a whole (the form unlocks single cells): the typed name is set.
        f.ProductGrid(0, 0).Value = "Chlor B"
        f.EditSaveButton.PerformClick()
        ' Moving focus away and pumping messages lets the grid's leave and commit handling run
        ' before the value is read back.
        f.PoolVolumeBox.Focus()
        Application.DoEvents()
        Assert.Equal("Chlor B", f.ProductGrid(0, 0).Value)

        f.ProductGrid.Rows(0).Selected = True
        ' The delete confirmation is answered Yes. The grid row and the stored count must then
        ' both be gone.
        TestHost.Answering({DialogResult.Yes}, Sub() f.DeleteProductButton.PerformClick())
        Assert.Equal(0, f.ProductGrid.RowCount)
        Assert.Equal(0L, PoolSettings.CurrentCounters.ChlorineDonorCount)
    End Sub

    <Fact>
    Public Sub SaltChlorinationKeepsItsChlorinatorsAndGivesTheSaltDose()
        TestHost.FreshStart()
        Dim mdi As MainForm3 = TestHost.OpenMdi()
        OpenFromMdi(mdi, 2)
        Dim f As SaltChlorinationForm = My.Forms.SaltChlorinationForm

        ' The three cells typed are brand, type and salt amount.
        f.tsbAdd.PerformClick()
        EditCell(f.Grid, 0, 0, "Salt A")
        EditCell(f.Grid, 1, 0, "Cell 1")
        EditCell(f.Grid, 2, 0, "3000")
        f.tsbSave.PerformClick()
        ' The count rises only after tsbSave, not on tsbAdd.
        Assert.Equal(1L, PoolSettings.CurrentCounters.SaltChlorinatorCount)

        ' Opened again in a new run: the loaded first row keeps its brand.
        mdi = TestHost.Restart()
        OpenFromMdi(mdi, 2)
        f = My.Forms.SaltChlorinationForm
        f.Grid.Rows(0).Selected = True
        f.txtPoolVolume.Text = "50"
        f.txtSaltConc.Text = "2000"
        f.btnDisplay.PerformClick()
        ' The salt amount comes back with a thousands separator, 3000 shown as 3,000.
        Assert.StartsWith("T1221 Salt A / Cell 1" & vbCrLf & "T1222 3,000", f.txtDosage.Text)
        PrintFromMdi(mdi)
        Assert.Equal(1, PoolSettings.LastSaveTicks)

        ' More salt than the chlorinator needs: no dose.
        f.txtSaltConc.Text = "4000"
        f.btnDisplay.PerformClick()
        Assert.Equal("T1228", f.txtDosage.Text)

        ' The remove is confirmed with Yes, but the count only falls to 0 once the following save
        ' writes the list.
        TestHost.Answering({DialogResult.Yes}, Sub() f.tsbRemove.PerformClick())
        f.tsbSave.PerformClick()
        Assert.Equal(0L, PoolSettings.CurrentCounters.SaltChlorinatorCount)
    End Sub

    <Fact>
    Public Sub SaltChlorinationKeepsAnEditThatTheSaveRefuses()
        TestHost.FreshStart()
        OpenFromMdi(TestHost.OpenMdi(), 2)
        Dim f As SaltChlorinationForm = My.Forms.SaltChlorinationForm
        f.tsbAdd.PerformClick()
        EditCell(f.Grid, 0, 0, "Salt A")   ' no type, no salt: the save refuses

        ' No answers are given and the status label must stay hidden, the sign that nothing was
        ' stored.
        TestHost.Answering({}, Sub() f.tsbSave.PerformClick())
        Assert.False(f.lblSaveStatus.Visible)
        ' Answering Yes to the question on closing leaves the form undisposed, with the typed
        ' brand still in its first cell, so the refused edit is not lost.
        TestHost.Answering({DialogResult.Yes}, Sub() f.Close())
        Assert.False(f.IsDisposed)
        Assert.Equal("Salt A", f.Grid(0, 0).Value)
    End Sub

    <Fact>
    Public Sub CalculatorsShowThePoolOfTheCustomerJustSaved()
        TestHost.FreshStart()
        Dim mdi As MainForm3 = TestHost.OpenMdi()
        Dim acid As AcidDemandForm = OpenAcidDemand(mdi)
        ' The acid form's volume is emptied first, so 60 can only arrive from the customer save.
        acid.txtPoolVolume.Text = ""
        OpenFromMdi(mdi, 0)
        OpenFromMdi(mdi, 2)

        ' All three calculators are open at this point, and one customer save must push its pool
        ' volume into each of them.
        TestHost.SaveCustomerWithPool("60")

        Assert.Equal("60", acid.txtPoolVolume.Text)
        Assert.Equal("60", My.Forms.ChlorineDosageForm.PoolVolumeBox.Text)
        Assert.Equal("60", My.Forms.SaltChlorinationForm.txtPoolVolume.Text)
    End Sub

    Private Shared Function OpenPhotometer(mdi As MainForm3) As PhotometerForm
        ' The warning window has to be passed with Continue before the photometer window is
        ' returned.
        mdi.FifthButton.PerformClick()
        My.Forms.WarningForm.ContinueButton.PerformClick()
        Return My.Forms.PhotometerForm
    End Function

    <Fact>
    Public Sub PhotometerSearchEndsWithNoDeviceFound()
        TestHost.FreshStart()
        Dim f As PhotometerForm = OpenPhotometer(TestHost.OpenMdi())

        ' The search only advances while messages are pumped, so DoEvents runs until the status
        ' key appears or ten seconds pass. After a timeout the assert reports the last status
        ' shown.
        Dim until As Date = Now.AddSeconds(10)
        While Now < until AndAlso f.StatusLabel.Text <> "T0752"
            Application.DoEvents()
        End While
        Assert.Equal("T0752", f.StatusLabel.Text)
        Assert.True(f.DisconnectedPicture.Visible)
    End Sub

    ''' <summary>One record of the photometer's memory dump: code, two text lines, date, test number, series, value lines.</summary>
    Private Shared Function DumpRecord(code As String, stamp As String, ParamArray values() As String) As String
        ' The code is padded to seven characters. The record ends with a blank-line separator of
        ' CRLF, CRLF, LF, CRLF, LF, eight characters in all, which the no-separator test cuts
        ' into.
        Return code.PadRight(7) & vbCrLf & "Chlorine" & vbCrLf & "DPD" & vbCrLf & "  " & stamp & vbCrLf & "Test No. 0001" & vbCrLf &
            "S 101" & vbCrLf & String.Join(vbCrLf, values) & vbCrLf & vbCrLf & vbLf & vbCrLf & vbLf
    End Function

    ''' <summary>Gives a dump to the photometer window's parser, answering its messages, and returns the window.</summary>
    Private Shared Function Download(dump As String) As PhotometerForm
        Dim f As PhotometerForm = OpenPhotometer(My.Forms.MainForm3)
        ' Stopping the reconnect timer keeps its ticks from running while the dump is parsed.
        f.ReconnectTimer.Enabled = False
        Dim hidden As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        ' The private receive buffer is filled as if the device had sent it: a MEMORY header line,
        ' then the records. The private parser is then invoked on it.
        GetType(PhotometerForm).GetField("RECEIVE_DATA", hidden).SetValue(f, "MEMORY" & vbCrLf & vbLf & dump)
        TestHost.Answering({}, Sub() GetType(PhotometerForm).GetMethod("analyze_data_and_save", hidden).Invoke(f, Nothing))
        Return f
    End Function

    <Fact>
    Public Sub PhotometerDumpIsGroupedBySeriesAndSaved()
        TestHost.FreshStart()
        TestHost.SaveCustomerWithPool("60")   ' customer 1's pool 1: series 101

        ' Chlorine (free, total) and pH within the 120-minute window make one series; a pH four hours later another.
        Dim f As PhotometerForm = Download(DumpRecord("101", "24-05-01 10:00", "  0.45 mg/l", "--", "  0.60 mg/l") &
            DumpRecord("330", "24-05-01 10:04", "  7.20 pH") & DumpRecord("330", "24-05-01 14:00", "  7.50 pH"))

        Assert.Equal(2, f.ResultsGrid.RowCount)
        Assert.Equal(New Object() {1, 1}, New Object() {f.ResultsGrid(0, 0).Value, f.ResultsGrid(1, 0).Value})
        ' Columns 4, 5, 6 and 8 hold free chlorine, total chlorine, their difference (0.60 - 0.45
        ' = 0.15) and pH. The "--" line in the dump separates the free and total readings.
        Assert.Equal(New Object() {"0.45", "0.60", "0.15", "7.20"}, New Object() {f.ResultsGrid(4, 0).Value, f.ResultsGrid(5, 0).Value, f.ResultsGrid(6, 0).Value, f.ResultsGrid(8, 0).Value})
        Assert.Equal("7.50", f.ResultsGrid(8, 1).Value)

        f.SaveButton.PerformClick()
        ' Three records make three tests, and the four-hour gap splits them into two series.
        Assert.Equal({3L, 2L}, {PoolSettings.CurrentCounters.TestCount, PoolSettings.CurrentCounters.SeriesCount})
        TestHost.CloseAll()
        Dim series As New PoolSettings.TestResults
        ' The series file is read as random records of 210 bytes. Record 2 is the second series,
        ' the later pH, stored against sample 101.
        FileOpen(3, Application.StartupPath & "\" & PoolSettings.ResourceName04, OpenMode.Random, , , 210)
        FileGet(3, series, 2)
        FileClose()
        Assert.Equal(New Object() {101, "7.50"}, New Object() {series.Sample, series.Values.pH})
    End Sub

    <Fact>
    Public Sub PhotometerTakesALoneChlorineValueAsFree()
        TestHost.FreshStart()
        TestHost.SaveCustomerWithPool("60")
        Dim f As PhotometerForm = Download(DumpRecord("101", "24-05-01 10:00", "  0.45 mg/l"))
        ' A single chlorine line without a marker fills only the free column (4), leaving total
        ' (5) empty.
        Assert.Equal(New Object() {1, "0.45", Nothing}, New Object() {f.ResultsGrid.RowCount, f.ResultsGrid(4, 0).Value, f.ResultsGrid(5, 0).Value})
    End Sub

    <Fact>
    Public Sub PhotometerTakesALoneChlorineValueMarkedTotAsTotal()
        TestHost.FreshStart()
        TestHost.SaveCustomerWithPool("60")
        Dim f As PhotometerForm = Download(DumpRecord("101", "24-05-01 10:00", "  0.60 mg/l tot"))
        ' The tot suffix sends the lone value to the total column (5) instead.
        Assert.Equal(New Object() {1, Nothing, "0.60"}, New Object() {f.ResultsGrid.RowCount, f.ResultsGrid(4, 0).Value, f.ResultsGrid(5, 0).Value})
    End Sub

    <Fact>
    Public Sub PhotometerDumpEndingWithoutSeparatorAddsNoRecordTwice()
        TestHost.FreshStart()
        TestHost.SaveCustomerWithPool("60")
        Dim last As String = DumpRecord("330", "24-05-01 14:00", "  7.50 pH")
        ' Dropping the last six characters leaves the final record ending right after its value
        ' line's CRLF. The two records must still count as two tests, not three.
        Dim f As PhotometerForm = Download(DumpRecord("101", "24-05-01 10:00", "  0.45 mg/l", "--", "  0.60 mg/l") & last.Substring(0, last.Length - 6))
        f.SaveButton.PerformClick()
        Assert.Equal({2L, 2L}, {PoolSettings.CurrentCounters.TestCount, PoolSettings.CurrentCounters.SeriesCount})
    End Sub

    <Fact>
    Public Sub PhotometerSavesARemainingSeriesWithoutTheValuesOfADeletedOne()
        TestHost.FreshStart()
        TestHost.SaveCustomerWithPool("60")
        Dim f As PhotometerForm = Download(DumpRecord("101", "24-05-01 10:00", "  0.45 mg/l", "--", "  0.60 mg/l") &
            DumpRecord("330", "24-05-01 10:04", "  7.20 pH") & DumpRecord("330", "24-05-01 14:00", "  7.50 pH"))
        f.ResultsGrid.Rows(0).Selected = True
        TestHost.Answering({DialogResult.Yes}, Sub() f.DeleteButton.PerformClick())
        f.SaveButton.PerformClick()
        TestHost.CloseAll()
        Dim series As New PoolSettings.TestResults
        FileOpen(3, Application.StartupPath & "\" & PoolSettings.ResourceName04, OpenMode.Random, , , 210)
        ' After the first series is deleted, record 1 holds the remaining one. Its free chlorine
        ' must be empty rather than carried over, while pH and its time come from the dump.
        FileGet(3, series, 1)
        FileClose()
        Assert.Equal(New Object() {Nothing, "7.50", #5/1/2024 2:00:00 PM#}, New Object() {series.Values.Free_Cl, series.Values.pH, series.Values.pH_DateT})
    End Sub
End Class
