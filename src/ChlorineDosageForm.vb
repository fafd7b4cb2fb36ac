''' <summary>
''' Keeps a list of chlorine products as fixed-length records in random-access file number 10, and
''' works out how much of the product selected in ProductGrid to add to a pool to raise free
''' chlorine, then prints that result. Load builds the captions, grid columns and rows. The add,
''' edit and delete handlers write the records and the record count (file number 1), and each of
''' them finishes by calling LoadProductGrid, whose row n-1 shows record n.
''' PoolSettings.DefaultPackage is the one scratch record: every FileGet overwrites it, so methods
''' read its fields only after the get meant to fill it. CalculateDosage writes ResultBox, which
''' ReportDocument_PrintPage prints across pages, keeping its place in prevCharFitted between calls.
''' Apart from the delete handler, which closes and reopens file number 10, the form uses file
''' numbers 1, 6 and 10 without opening them, so they must already be open.
''' </summary>
Public Class ChlorineDosageForm

    ''' <summary>
    ''' Number of blink toggles BlinkTimer has done. CalculateDosage resets it to 0 when it restarts
    ''' the blinking, and BlinkTimer_Tick stops once the count reaches TimerTotal.
    ''' </summary>
    Private TimerCounter As Integer
    ''' <summary>
    ''' Toggle budget chosen in Load from the saved product count: 31 with no rows, 9 with one, 7
    ''' with two or three, and 1 with four or more, so the prompt blinks longest when the list is
    ''' empty.
    ''' </summary>
    Private TimerTotal As Integer
    ''' <summary>
    ''' Value of ShowDates captured in Load before the radio buttons can change it. FormClosing
    ''' compares it with the current value and writes the options record only when the mode differs.
    ''' </summary>
    Private blnChangeProduct As Boolean
    Private DisinfectantSelected As Boolean
    ''' <summary>
    ''' Set from the IsActive field of the record whose brand matches the selected row, and passed
    ''' as the second argument of EnableDisableICA. It keeps its last value when no record matches.
    ''' </summary>
    Private blnCurrentIsLiquid As Boolean
    ''' <summary>
    ''' True only while LoadProductGrid rebuilds the rows, so ProductGrid_SelectionChanged ignores
    ''' the selection events raised by Rows.Clear and Rows.Add and does no file lookups on
    ''' half-built rows.
    ''' </summary>
    Private blnGridLoading As Boolean
    ''' <summary>
    ''' Count of characters of the print text already drawn on earlier pages. It survives between
    ''' PrintPage calls and is set back to 0 after the last page, so the next print job starts from
    ''' the first character.
    ''' </summary>
    Private prevCharFitted As Integer

#Region "Button Status"

    ''' <summary>
    ''' Sets the captions of the initial-value and increase/target rows. Every caller passes True as
    ''' IsLiquid exactly when YesRadio is checked, and blnCurrentIsLiquid as IsScin. With IsLiquid
    ''' True the second argument is ignored: the T0356 caption is used with the T0354 or T0355 text.
    ''' With IsLiquid False, IsScin True gives the same T0354/T0355 texts and IsScin False gives
    ''' T0352/T0353. In each pair the first text is used in difference mode (ShowDates True) and the
    ''' second in increase mode.
    ''' </summary>
    Private Sub EnableDisableICA(ByVal IsLiquid As Boolean, ByVal IsScin As Boolean)
        If IsLiquid = False Then
            InitialFreeClLabel.Text = Utilities.GetLocalizedString("T0351")
            ' The unit caption is the concentration unit name, taken from ChemicalNames at the
            ' index of the pool profile's Concentr_Main setting; it is the same in both branches.
            InitialFreeClUnitLabel.Text = PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main)
            If IsScin = False Then
                If PoolSettings.CurrentOptions.ShowDates = True Then
                    IncreaseOrTargetLabel.Text = Utilities.GetLocalizedString("T0352")
                Else
                    IncreaseOrTargetLabel.Text = Utilities.GetLocalizedString("T0353")
                End If
            ElseIf IsScin = True Then
                If PoolSettings.CurrentOptions.ShowDates = True Then
                    IncreaseOrTargetLabel.Text = Utilities.GetLocalizedString("T0354")
                Else
                    IncreaseOrTargetLabel.Text = Utilities.GetLocalizedString("T0355")
                End If
            End If
        ElseIf IsLiquid = True Then
            InitialFreeClLabel.Text = Utilities.GetLocalizedString("T0356")
            InitialFreeClUnitLabel.Text = PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main)

            If PoolSettings.CurrentOptions.ShowDates = True Then
                IncreaseOrTargetLabel.Text = Utilities.GetLocalizedString("T0354")
            Else
                IncreaseOrTargetLabel.Text = Utilities.GetLocalizedString("T0355")
            End If
        End If
    End Sub
#End Region

#Region "Load"

    ''' <summary>
    ''' Fills every caption, tooltip and list on the form from the localized string table and the
    ''' unit settings. Load calls it once, after the radio buttons are set and before the grid is
    ''' built. It also fills the concentration list and the featured chemical names, and ends by
    ''' filling the customer and pool summary.
    ''' </summary>
    Private Sub Language_and_Units()
        ClickHereLabel.Text = Utilities.GetLocalizedString("T0357")
        VolumeLabel.Text = Utilities.GetLocalizedString("T0358")
        InitialFreeClLabel.Text = Utilities.GetLocalizedString("T0351")
        InitialFreeClUnitLabel.Text = PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main)

        If PoolSettings.CurrentOptions.ShowDates = True Then
            IncreaseOrTargetLabel.Text = Utilities.GetLocalizedString("T0352")
        Else
            IncreaseOrTargetLabel.Text = Utilities.GetLocalizedString("T0353")
        End If

        IncreaseOrTargetUnitLabel.Text = PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main)
        VolumeUnitLabel.Text = PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.MainParameters.Volume_Main)
        BrandNameLabel.Text = Utilities.GetLocalizedString("T0370")
        DescriptionLabel.Text = Utilities.GetLocalizedString("T0371")
        ConcentrationLabel.Text = Utilities.GetLocalizedString("T0372")
        ChemicalNameLabel.Text = Utilities.GetLocalizedString("T0373")
        PhysicalAppearanceLabel.Text = Utilities.GetLocalizedString("T0374")
        NoteLabel.Text = Utilities.GetLocalizedString("T0375")
        ' WeightLabel gets a second line naming the weight unit. With a weight setting other than
        ' gram_1 or ounce_2, the label keeps its design-time text.
        If PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.gram_1 Then
            WeightLabel.Text = Utilities.GetLocalizedString("T0376") & vbNewLine & Utilities.GetLocalizedString("T0377")
        ElseIf PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.ounce_2 Then
            WeightLabel.Text = Utilities.GetLocalizedString("T0376") & vbNewLine & Utilities.GetLocalizedString("T0378")
        End If
        AddProductButton.ToolTipText = Utilities.GetLocalizedString("T0379")
        SaveProductButton.ToolTipText = Utilities.GetLocalizedString("T0380")
        DeleteProductButton.ToolTipText = Utilities.GetLocalizedString("T0381")
        EditSaveButton.ToolTipText = Utilities.GetLocalizedString("T0382")

        ChlorineGroup.Text = Utilities.GetLocalizedString("X018")

        IcaPresenceLabel.Text = Utilities.GetLocalizedString("T0383")
        YesRadio.Text = Utilities.GetLocalizedString("X019")
        NoRadio.Text = Utilities.GetLocalizedString("X020")
        DifferenceRadio.Text = Utilities.GetLocalizedString("T0384")
        IncreaseRadio.Text = Utilities.GetLocalizedString("T0385")
        IncludeIcaCheck.Text = Utilities.GetLocalizedString("T0386")
        IncludeIcaLabel.Text = Utilities.GetLocalizedString("T0387")
        IcaConcUnitLabel.Text = PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main)
        ShowDosageButton.Text = Utilities.GetLocalizedString("T0388")

        ConcentrationUpDown.BackColor = Color.White
        ' The three loops fill the concentration list from high to low, as text with one decimal
        ' and a "%" sign. The first adds 100.0% down to 20.0% in steps of 1 (indexes 0 to 80). The
        ' second counts i from 200 down to 105 in steps of 5 and adds i / 10, giving 20.0% to
        ' 10.5% in half steps (indexes 81 to 100). The third adds 10.0% down to 0.1% in steps of
        ' 0.1 (indexes 101 to 200). 20.0% therefore appears at both index 80 and index 81.
        Dim i As Single = 100

        Do
            ConcentrationUpDown.Items.Add(Format(i, "0.0") & "%")
            i = i - 1
        Loop Until i < 20

        i = 200
        Do
            ConcentrationUpDown.Items.Add(Format(i / 10, "0.0") & "%")
            i = i - 5
        Loop Until i < 105

        i = 100
        Do
            ConcentrationUpDown.Items.Add(Format(i / 10, "0.0") & "%")
            i = i - 1
        Loop Until i < 1

        ' Only summaries flagged IsFeatured are offered, by their Code, so the list index does not
        ' match the summary index; later lookups therefore compare the selected text with Code.
        ' The Single loop variable is converted with CInt for the 1-based array index.
        For i = 1 To PoolSettings.SummaryCount
            If PoolSettings.ProductSummaries(CInt(i)).IsFeatured = True Then
                ChemicalNameCombo.Items.Add(PoolSettings.ProductSummaries(CInt(i)).Code)
            End If
        Next

        UpdateSummaryLabels()
    End Sub

    ''' <summary>
    ''' Public so it can be called from outside to refresh the summary. Customer lines appear only
    ''' when Utilities.HasAnyRegistrationValue returns True. The pool shown is CustomerProfiles at
    ''' the index held by the main form's SecondNumericUpDown2, and its Balance goes into
    ''' PoolVolumeBox as the volume. When the customer has no pools, or that Balance is not above
    ''' zero, the pool label and volume box are cleared and only the volume unit is set.
    ''' </summary>
    Public Sub UpdateSummaryLabels()
        If Utilities.HasAnyRegistrationValue() = True Then
            CustomerLabel.Text = PoolSettings.ActiveCustomer.Street2 & vbCr & PoolSettings.ActiveCustomer.Mobile & " " & PoolSettings.ActiveCustomer.Phone2 & vbCr & PoolSettings.ActiveCustomer.Email & " " & PoolSettings.ActiveCustomer.Company2
        Else
            CustomerLabel.Text = ""
        End If
        PoolLabel.Text = ""
        If PoolSettings.ActiveCustomer.PoolCount > 0 Then
            If PoolSettings.CustomerProfiles(CInt(App.Forms.MainForm.SecondNumericUpDown2.Value)).Balance > 0 Then
                PoolLabel.Text = Utilities.GetLocalizedString("T0263", "|1", PoolSettings.CustomerProfiles(CInt(App.Forms.MainForm.SecondNumericUpDown2.Value)).Number) & vbNewLine & Utilities.GetLocalizedString("T0264", "|1", PoolSettings.CustomerProfiles(CInt(App.Forms.MainForm.SecondNumericUpDown2.Value)).Name)
                ' With volume unit 2, volumes below 25 keep two decimals and others are rounded to
                ' whole numbers: a Balance of 12.5 shows as 12.50, and a Balance of 300.4 shows as
                ' 300.
                If PoolSettings.SecondaryProfile.MainParameters.Volume_Main = 2 And PoolSettings.CustomerProfiles(CInt(App.Forms.MainForm.SecondNumericUpDown2.Value)).Balance < 25 Then
                    PoolVolumeBox.Text = Format(PoolSettings.CustomerProfiles(CInt(App.Forms.MainForm.SecondNumericUpDown2.Value)).Balance, "0.00")
                Else
                    PoolVolumeBox.Text = Format(PoolSettings.CustomerProfiles(CInt(App.Forms.MainForm.SecondNumericUpDown2.Value)).Balance, "0")
                End If
                VolumeUnitLabel.Text = PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.MainParameters.Volume_Main)
            Else
                PoolLabel.Text = ""
                PoolVolumeBox.Text = ""
                VolumeUnitLabel.Text = PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.MainParameters.Volume_Main)
            End If
        Else
            PoolLabel.Text = ""
            PoolVolumeBox.Text = ""
            VolumeUnitLabel.Text = PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.MainParameters.Volume_Main)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the six grid columns. Column 5 (weight) is added only for the gram_1 and ounce_2
    ''' settings, and the width and alignment code below assumes it exists.
    ''' </summary>
    Private Sub SetupProductGrid()
        ProductGrid.Columns.Clear()
        ProductGrid.Rows.Clear()

        ProductGrid.Columns.Add("Brandname", Utilities.GetLocalizedString("T0370"))
        ProductGrid.Columns.Add("Description", Utilities.GetLocalizedString("T0389"))
        ProductGrid.Columns.Add("ChemicalName", Utilities.GetLocalizedString("T0373"))
        ProductGrid.Columns.Add("AvActCl", Utilities.GetLocalizedString("T0390"))
        ProductGrid.Columns.Add("Appearance", Utilities.GetLocalizedString("T0374"))
        If PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.gram_1 Then
            ProductGrid.Columns.Add("Weight", Utilities.GetLocalizedString("T0391"))
        ElseIf PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.ounce_2 Then
            ProductGrid.Columns.Add("Weight", Utilities.GetLocalizedString("T0392"))
        End If
        ProductGrid.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders

        ' The shared PoolSettings.SelectedRowIndex is the loop variable here and below, so after
        ' this method it holds the column count (6). This first loop left-aligns the five text
        ' columns, not the weight column.
        For PoolSettings.SelectedRowIndex = 0 To 4
            ProductGrid.Columns(PoolSettings.SelectedRowIndex).DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft
        Next

        ' Widths are fixed fractions of the grid width that add up to about 0.978 of it. For a
        ' 909-pixel grid the six columns come out at 182, 182, 270, 80, 103 and 72 pixels.
        ProductGrid.Columns(0).Width = CInt(ProductGrid.Width * 0.200220022)
        ProductGrid.Columns(1).Width = CInt(ProductGrid.Width * 0.200220022)
        ProductGrid.Columns(2).Width = CInt(ProductGrid.Width * 0.297029703)
        ProductGrid.Columns(3).Width = CInt(ProductGrid.Width * 0.088008801)
        ProductGrid.Columns(4).Width = CInt(ProductGrid.Width * 0.113311331)
        ProductGrid.Columns(5).Width = CInt(ProductGrid.Width * 0.079207921)

        ' "A-Z" sort options blocked
        ProductGrid.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft

        ' Column reordering is off, and programmatic sort mode stops header clicks from re-sorting
        ' rows. Row order must stay equal to record order, because EditSaveButton_Click writes
        ' record RowToEdit + 1 and the delete handler drops record RowToEdit + 1.
        ProductGrid.AllowUserToOrderColumns = False
        For PoolSettings.SelectedRowIndex = 0 To ProductGrid.Columns.Count - 1
            ProductGrid.Columns(PoolSettings.SelectedRowIndex).SortMode = DataGridViewColumnSortMode.Programmatic
        Next
    End Sub

    ''' <summary>
    ''' Empties the add panel. Clearing the appearance items means a new chemical selection must
    ''' refill them. Hiding the weight box tells SaveDosageToArray and CheckSaveValidInput that no
    ''' pack weight applies until an appearance at index 4 or above is chosen.
    ''' </summary>
    Private Sub clearAddDosage()
        BrandNameBox.Text = ""
        DescriptionBox.Text = ""
        WeightBox.Text = ""
        ChemicalNameCombo.Text = ""
        ChemicalNameCombo.SelectedIndex = -1
        PhysicalAppearanceCombo.Items.Clear()
        PhysicalAppearanceCombo.Text = ""
        PhysicalAppearanceCombo.SelectedIndex = -1
        ConcentrationUpDown.Text = ""
        WeightBox.Text = ""
        WeightLabel.Visible = False
        WeightBox.Visible = False
    End Sub

#End Region

#Region "SaveRecord"
    ''' <summary>
    ''' Copies the add-panel entries into PoolSettings.DefaultPackage: brand to Code, description to
    ''' Label, chemical name to Barcode, concentration to Rating, chosen appearance to LotNumber and
    ''' weight to PackWeight, plus fields from the matching product summary. It relies on
    ''' CheckSaveValidInput having passed, since it parses the concentration and weight and reads
    ''' SelectedItem without checks of its own. Fields it does not assign keep whatever the last
    ''' FileGet left in DefaultPackage.
    ''' </summary>
    Private Sub SaveDosageToArray()
        PoolSettings.DefaultPackage.Code = BrandNameBox.Text.Trim
        PoolSettings.DefaultPackage.Label = DescriptionBox.Text.Trim
        PoolSettings.DefaultPackage.Barcode = ChemicalNameCombo.Text.Trim
        Dim tmpS1 As String = (ConcentrationUpDown.Text.Replace("%", ""))
        Dim j As Single
        ' The "%" unit is stripped off first, and after that the string is converted to SINGLE
        j = CSng(tmpS1)
        ' CSng reads the text with the current culture, the same culture Format used to build the
        ' list item, so "12.5%" gives 12.5.
        PoolSettings.DefaultPackage.Rating = j
        ' The first summary whose Code equals the chosen chemical name supplies the remaining
        ' fields; the chemical list is built from these same codes.
        For i As Integer = 1 To PoolSettings.SummaryCount
            If PoolSettings.ProductSummaries(i).Code = PoolSettings.DefaultPackage.Barcode Then
                PoolSettings.DefaultPackage.Note = PoolSettings.ProductSummaries(i).Sku
                PoolSettings.DefaultPackage.Units = PoolSettings.ProductSummaries(i).Quantity
                PoolSettings.DefaultPackage.IsFeatured = PoolSettings.ProductSummaries(i).IsFeatured
                PoolSettings.DefaultPackage.InStock = PoolSettings.ProductSummaries(i).InStock
                ' Volume stays 0 unless the product is not in stock, its chemical name contains
                ' the T0059 text and its Rating is at most AlkalinityDoseIndex / 10. In that case
                ' it comes from HardnessDoseTable at Rating × 10, so a Rating of 12.5 reads entry
                ' 125. CalculateDosage shows a second quantity only when Volume is above 0.
                PoolSettings.DefaultPackage.Volume = 0
                If PoolSettings.DefaultPackage.InStock = False Then
                    If PoolSettings.DefaultPackage.Barcode.Contains(Utilities.GetLocalizedString("T0059")) Then
                        If PoolSettings.DefaultPackage.Rating <= PoolSettings.AlkalinityDoseIndex / 10 Then
                            PoolSettings.DefaultPackage.Volume = PoolSettings.HardnessDoseTable(CInt(PoolSettings.DefaultPackage.Rating * 10))
                        End If
                    End If
                End If
                PoolSettings.DefaultPackage.IsActive = PoolSettings.ProductSummaries(i).IsActive
                Exit For
            End If
        Next

        PoolSettings.DefaultPackage.IsSealed = True
        If PoolSettings.DefaultPackage.InStock = False Then
            PoolSettings.DefaultPackage.Formula = PoolSettings.DoseUnitNames(2, 0)
            PoolSettings.DefaultPackage.Supplier = PoolSettings.DoseUnitNames(2, 1)
        Else
            ' Appearance item n maps to DoseUnitNames row n − 1 from index 4 up; for example, label
            ' 6 is item 4 and gives row 3. Lower items share row 1, and products not in stock use
            ' row 2.
            If PhysicalAppearanceCombo.SelectedIndex < 4 Then
                PoolSettings.DefaultPackage.Formula = PoolSettings.DoseUnitNames(1, 0)
                PoolSettings.DefaultPackage.Supplier = PoolSettings.DoseUnitNames(1, 1)
            ElseIf PhysicalAppearanceCombo.SelectedIndex >= 4 Then
                PoolSettings.DefaultPackage.Formula = PoolSettings.DoseUnitNames(PhysicalAppearanceCombo.SelectedIndex - 1, 0)
                PoolSettings.DefaultPackage.Supplier = PoolSettings.DoseUnitNames(PhysicalAppearanceCombo.SelectedIndex - 1, 1)
            End If
        End If
        ' LotNumber keeps the appearance text itself. CalculateDosage later finds the appearance
        ' number by matching this text against ReadingLabels, so the text must equal a label
        ' exactly.
        PoolSettings.DefaultPackage.LotNumber = PhysicalAppearanceCombo.SelectedItem.ToString
        ' PackWeight is stored in one unit for both settings: grams as typed, or the ounce entry
        ' times CurrentAlkalinity.Target. LoadProductGrid divides by Target again, so with a
        ' Target of 10 an entry of 2 stores 20 and displays as 2. A hidden weight box stores 0,
        ' which CalculateDosage treats as having no pack size.
        If WeightBox.Visible = True Then
            If PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.gram_1 Then
                PoolSettings.DefaultPackage.PackWeight = CDec(WeightBox.Text)
            ElseIf PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.ounce_2 Then
                PoolSettings.DefaultPackage.PackWeight = CDec(CDec(WeightBox.Text) * PoolSettings.CurrentAlkalinity.Target)
            End If
        Else
            PoolSettings.DefaultPackage.PackWeight = 0
        End If
    End Sub

    ''' <summary>
    ''' Appends the DefaultPackage record. The count goes up first so the new record lands one past
    ''' the last: with 3 saved records it is written as record 4. The updated counters are then
    ''' written to record 1 of file number 1. LoadProductGrid reads records only up to this count.
    ''' </summary>
    Private Sub SaveDosageToFile()
        PoolSettings.CurrentCounters.ChlorineDonorCount = PoolSettings.CurrentCounters.ChlorineDonorCount + 1
        FilePut(10, PoolSettings.DefaultPackage, PoolSettings.CurrentCounters.ChlorineDonorCount)
        FilePut(1, PoolSettings.CurrentCounters, 1)
    End Sub

#End Region

#Region "UpdateDataGrid"
    ''' <summary>
    ''' Public. Rebuilds the grid from records 1 to ChlorineDonorCount so that row n-1 shows record
    ''' n, then sets the buttons and the view/edit state. It also refreshes blnCurrentIsLiquid and
    ''' the captions for the selected row. Every add, edit and delete ends here, and resetting the
    ''' EditSaveButton tooltip puts that button back into edit mode.
    ''' </summary>
    Public Sub LoadProductGrid()
        blnGridLoading = True
        ProductGrid.Rows.Clear()
        ' Back to the designed mode after an edit, so no cell editor opens on a row still empty; its empty
        ' text would be written back when the grid loses focus.
        ProductGrid.EditMode = DataGridViewEditMode.EditProgrammatically
        Dim s1 As String
        Dim intCtr1 As Integer
        For intCtr1 = 1 To CInt(PoolSettings.CurrentCounters.ChlorineDonorCount)
            ProductGrid.Rows.Add()
            ' Each FileGet overwrites DefaultPackage, so after the loop it holds the last record,
            ' not the selected one.
            FileGet(10, PoolSettings.DefaultPackage, intCtr1)
            ProductGrid(0, intCtr1 - 1).Value = PoolSettings.DefaultPackage.Code
            ProductGrid(1, intCtr1 - 1).Value = PoolSettings.DefaultPackage.Label
            ProductGrid(2, intCtr1 - 1).Value = PoolSettings.DefaultPackage.Barcode
            ProductGrid(2, intCtr1 - 1).ToolTipText = PoolSettings.DefaultPackage.Note
            s1 = Format(PoolSettings.DefaultPackage.Rating, "0.0")
            ProductGrid(3, intCtr1 - 1).Value = s1 & "%"
            ProductGrid(4, intCtr1 - 1).Value = PoolSettings.DefaultPackage.LotNumber
            ' A PackWeight of 0 leaves the weight cell empty, and EditSaveButton_Click unlocks
            ' that cell only when it has text. In ounce mode the stored value is divided by
            ' Target, and "0.######" drops trailing zeros, so 20 / 10 shows as 2.
            If PoolSettings.DefaultPackage.PackWeight > 0 Then
                If PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.gram_1 Then
                    ProductGrid(5, intCtr1 - 1).Value = Math.Round(PoolSettings.DefaultPackage.PackWeight, 2)
                ElseIf PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.ounce_2 Then
                    ProductGrid(5, intCtr1 - 1).Value = Format(CSng(PoolSettings.DefaultPackage.PackWeight / PoolSettings.CurrentAlkalinity.Target), "0.######")
                End If
            End If
        Next

        ' With rows present, the grid is reset to read-only view with a white background, and the
        ' edit button shows image 0 and the edit tooltip. With no rows, the delete and edit
        ' buttons are hidden.
        If ProductGrid.Rows.Count > 0 Then
            DeleteProductButton.Visible = True
            EditSaveButton.Visible = True
            SelectProductLabel.Text = Utilities.GetLocalizedString("T0393")
            EditSaveButton.ToolTipText = Utilities.GetLocalizedString("T0382") 'Converting to edit mode of the grid
            EditSaveButton.Image = IconImages.Images(0)
            ProductGrid.DefaultCellStyle.BackColor = Color.White
            ProductGrid.ReadOnly = True
        Else
            DeleteProductButton.Visible = False
            EditSaveButton.Visible = False
            SelectProductLabel.Text = Utilities.GetLocalizedString("T0394")
        End If

        ' Finds the first selected row. If none is selected, the loop ends with the index equal to
        ' Rows.Count, and the method returns after clearing blnGridLoading.
        Dim RowToEdit As Integer
        For intCtr1 = 0 To ProductGrid.Rows.Count - 1
            If ProductGrid.Rows(intCtr1).Selected = True Then
                Exit For
            End If
        Next
        If intCtr1 >= ProductGrid.Rows.Count Or intCtr1 < 0 Then
            blnGridLoading = False
            Exit Sub
        End If
        RowToEdit = intCtr1

        ' The record is found by brand, not by row number, and the first match wins; brands are
        ' kept distinct by CheckSaveValidInput and by the edit check. A matching record with
        ' IsActive set makes blnCurrentIsLiquid True, and any other match makes it False.
        For intCtr1 = 1 To CInt(PoolSettings.CurrentCounters.ChlorineDonorCount)
            FileGet(10, PoolSettings.DefaultPackage, intCtr1)
            If PoolSettings.DefaultPackage.Code = ProductGrid(0, RowToEdit).Value.ToString Then
                If PoolSettings.DefaultPackage.IsActive = True Then
                    blnCurrentIsLiquid = True
                    Exit For
                End If
                blnCurrentIsLiquid = False
                Exit For
            End If
        Next
        If YesRadio.Checked = True Then
            EnableDisableICA(True, blnCurrentIsLiquid)
        Else
            EnableDisableICA(False, blnCurrentIsLiquid)
        End If
        blnGridLoading = False
    End Sub

#End Region

#Region "Check_SaveInput"
    ''' <summary>
    ''' Checks the add panel in a fixed order: chemical chosen, concentration chosen, appearance
    ''' chosen, then weight present and numeric when its box is shown. The first failure closes
    ''' other forms, shows a message and returns False. The brand check reads every record into
    ''' DefaultPackage, so callers must fill DefaultPackage only after this returns.
    ''' </summary>
    Private Function CheckSaveValidInput() As Boolean
        Dim intCtr1 As Integer = 0

        '****  Preliminary test on BRANDNAME ****
        'Sets focus to brand name
        BrandNameBox.Focus()
        'Test to see if any letters included in brand name
        If BrandNameBox.Text.Trim <> "" Then
            'Tests the brand names already saved to make sure the new one is distinctive
            For intCtr1 = 1 To CInt(PoolSettings.CurrentCounters.ChlorineDonorCount)
                FileGet(10, PoolSettings.DefaultPackage, intCtr1)
                ' The trimmed entry is compared with each stored Code; a match stops the save with
                ' the M024 message.
                If PoolSettings.DefaultPackage.Code = BrandNameBox.Text.Trim Then
                    Utilities.CloseOpenForms()
                    MessageBox.Show(Utilities.GetLocalizedString("M024"), Utilities.GetLocalizedString("M025"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                End If
            Next
        Else
            Utilities.CloseOpenForms()
            MessageBox.Show(Utilities.GetLocalizedString("M026"), Utilities.GetLocalizedString("M008"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        '****  Preliminary test on CHEMICAL NAME ****
        If ChemicalNameCombo.SelectedIndex > -1 Then
            ' A concentration is required only after a chemical is chosen; the chemical handler
            ' usually preselects one from the product's rating.
            If ConcentrationUpDown.SelectedIndex < 0 Then
                Utilities.CloseOpenForms()
                MessageBox.Show(Utilities.GetLocalizedString("M027"), Utilities.GetLocalizedString("M008"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
        Else
            Utilities.CloseOpenForms()
            MessageBox.Show(Utilities.GetLocalizedString("M028"), Utilities.GetLocalizedString("M008"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        '****  Preliminary tests on PHYSICAL APPEARANCE ****
        If PhysicalAppearanceCombo.SelectedIndex > -1 Then
            ' The weight is required only when its box is visible, which happens for appearance
            ' items at index 4 and above.
            If WeightBox.Visible = True Then
                If WeightBox.Text = "" Then
                    ' The message gets its unit text from DoseUnitNames(1, 0) for grams or from
                    ' the alkalinity TargetNote for ounces, and its pack name from the appearance
                    ' match below. With no match among labels 6 to 8, the pack name stays empty.
                    Dim msgTitle As String = ""
                    Dim msgAddText As String = ""
                    If PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.gram_1 Then
                        msgAddText = PoolSettings.DoseUnitNames(1, 0)
                    ElseIf PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.ounce_2 Then
                        msgAddText = PoolSettings.CurrentAlkalinity.TargetNote
                    End If
                    Utilities.CloseOpenForms()
                    ' Item n is label n + 2, so label 6–8 gives DoseUnitNames row 3–5, the same row
                    ' SaveDosageToArray uses for that appearance.
                    For intCtr1 = 6 To 8
                        If PhysicalAppearanceCombo.SelectedItem.ToString = PoolSettings.ReadingLabels(intCtr1) Then
                            msgTitle = PoolSettings.DoseUnitNames(intCtr1 - 3, 1)
                        End If
                    Next intCtr1
                    MessageBox.Show(Utilities.GetLocalizedString("M029", "|1", msgTitle, "|2", msgAddText), Utilities.GetLocalizedString("M008"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                End If
                ' The separator-fixed text is written back to the box, so SaveDosageToArray's CDec
                ' reads the same text that was checked here.
                Dim s1 As String = Utilities.ReplaceConfiguredSeparator(WeightBox.Text)
                WeightBox.Text = s1
                Dim k As Decimal = 0D
                Try
                    ' Only parseability is checked, and k is discarded. Any value CDec accepts
                    ' passes, including 0, which SaveDosageToArray stores as a PackWeight of 0.
                    k = CDec(s1)
                Catch ex As Exception
                    Utilities.CloseOpenForms()
                    MessageBox.Show(Utilities.GetLocalizedString("M030") & vbNewLine & Utilities.GetLocalizedString("M031"), Utilities.GetLocalizedString("M006"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    WeightBox.Text = ""
                    Return False
                End Try
            End If
        Else
            Utilities.CloseOpenForms()
            MessageBox.Show(Utilities.GetLocalizedString("M032"), Utilities.GetLocalizedString("M008"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        Return True

    End Function

#End Region

#Region "Calculation"
    ''' <summary>
    ''' Public. Validates the inputs in order (ICA choice, a product row, volume, initial value in
    ''' difference mode, increase or target) and stops at the first failure with a message, usually
    ''' clearing the bad box. It finds the selected product's record and computes the dose from
    ''' increase, concentration and volume. It adds pack advice when the product has a pack weight
    ''' and appearance label 6 to 8. The text goes to ResultBox, which the print handler reads.
    ''' </summary>
    Public Sub CalculateDosage()
        Dim blnPartialPack As Boolean
        Dim decDosage As Decimal
        Dim decIncrease As Decimal
        Dim decInitial As Decimal
        Dim decMaxFreeCl As Decimal
        Dim decVolume As Decimal
        Dim intRow As Integer
        Dim RowToEdit As Integer
        Dim intAppearance As Integer
        Dim strResult As String = ""
        ResultBox.Text = ""
        Dim strProductKind As String
        Dim strIcaText As String = ""
        strProductKind = ""
        ' Upper limit for both the initial and the increase/target entries, in the pool's
        ' concentration unit; the same 50 is passed into the limit message.
        decMaxFreeCl = 50
        blnPartialPack = False

        ' One of the two ICA radios must be checked. The chosen one also picks the T0395 or T0405
        ' word used in later messages.
        If Not YesRadio.Checked And Not NoRadio.Checked Then
            Utilities.CloseOpenForms()
            MessageBox.Show(Utilities.GetLocalizedString("M033"), Utilities.GetLocalizedString("M008"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If YesRadio.Checked Then
            strIcaText = Utilities.GetLocalizedString("T0395")
        ElseIf NoRadio.Checked Then
            strIcaText = Utilities.GetLocalizedString("T0405")
        End If

        ' With no saved products, the click-here prompt blinks again, counting from zero up to
        ' TimerTotal toggles.
        If ProductGrid.RowCount = 0 Then
            Utilities.CloseOpenForms()
            MessageBox.Show(Utilities.GetLocalizedString("M034"), Utilities.GetLocalizedString("M035"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            TimerCounter = 0
            BlinkTimer.Enabled = True
            Exit Sub
        End If
        If ProductGrid.SelectedRows.Count = 0 Then
            Utilities.CloseOpenForms()
            MessageBox.Show(Utilities.GetLocalizedString("M036"), Utilities.GetLocalizedString("M037"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim strDose As String
        Dim strIcaDose As String
        Dim decEnteredVolume As Decimal
        Dim lngPacks As Long
        Dim lngRemainder As Long

        For intRow = 0 To ProductGrid.Rows.Count - 1
            If ProductGrid.Rows(intRow).Selected Then
                Exit For
            End If
        Next
        If intRow >= ProductGrid.Rows.Count Or intRow < 0 Then Exit Sub
        RowToEdit = intRow

        ' Loads the selected row's record into DefaultPackage; everything after this point,
        ' including rating, pack weight, names and stock fields, is read from it. A record with
        ' IsActive set gets the T0395 word with SpaceText on both sides; otherwise the word
        ' follows the ICA radio.
        For intRow = 1 To CInt(PoolSettings.CurrentCounters.ChlorineDonorCount)
            FileGet(10, PoolSettings.DefaultPackage, intRow)
            If PoolSettings.DefaultPackage.Code = ProductGrid(0, RowToEdit).Value.ToString Then
                If PoolSettings.DefaultPackage.IsActive Then
                    strProductKind = PoolSettings.SpaceText & Utilities.GetLocalizedString("T0395") & PoolSettings.SpaceText
                    Exit For
                End If
                If YesRadio.Checked Then
                    strProductKind = Utilities.GetLocalizedString("T0395")
                ElseIf NoRadio.Checked Then
                    strProductKind = Utilities.GetLocalizedString("T0405")
                End If
                Exit For
            End If
        Next

        ' The volume must parse and, converted to unit 2 by ConvertVolumeUnits, lie between 4 and
        ' 25000 inclusive. The limit messages convert those bounds back to the pool's own unit and
        ' round them with CLng. Any exception in the block, including a failed parse, clears the
        ' box and shows the M005 message.
        If PoolVolumeBox.Text <> "" Then
            PoolVolumeBox.Text = Utilities.ReplaceConfiguredSeparator(PoolVolumeBox.Text)
            Try
                decEnteredVolume = CDec(PoolVolumeBox.Text)
                If Utilities.ConvertVolumeUnits(decEnteredVolume, PoolSettings.SecondaryProfile.MainParameters.Volume_Main, 2) > 25000 Then
                    Utilities.CloseOpenForms()
                    MessageBox.Show(Utilities.GetLocalizedString("M001", "|1", Format(CLng(Utilities.ConvertVolumeUnits(25000D, 2, PoolSettings.SecondaryProfile.MainParameters.Volume_Main)), "#,###"), "|2", VolumeUnitLabel.Text), Utilities.GetLocalizedString("M002"), MessageBoxButtons.OK)
                    PoolVolumeBox.Text = ""
                    Exit Sub
                End If
                If Utilities.ConvertVolumeUnits(decEnteredVolume, PoolSettings.SecondaryProfile.MainParameters.Volume_Main, 2) < 4 Then
                    Utilities.CloseOpenForms()
                    MessageBox.Show(Utilities.GetLocalizedString("M003", "|1", Format(CLng(Utilities.ConvertVolumeUnits(4D, 2, PoolSettings.SecondaryProfile.MainParameters.Volume_Main)), "#,###"), "|2", VolumeUnitLabel.Text), Utilities.GetLocalizedString("M004"), MessageBoxButtons.OK)
                    PoolVolumeBox.Text = ""
                    Exit Sub
                End If
            Catch ex As Exception
                PoolVolumeBox.Text = ""
                Utilities.CloseOpenForms()
                MessageBox.Show(Utilities.GetLocalizedString("M005"), Utilities.GetLocalizedString("M006"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
        Else
            Utilities.CloseOpenForms()
            MessageBox.Show(Utilities.GetLocalizedString("M007"), Utilities.GetLocalizedString("M008"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' The initial value is asked for only in difference mode and must lie from 0 to 50. It is
        ' reformatted to two decimals before the range check, so 1.234 becomes 1.23, and the later
        ' calculation uses that rounded text.
        If PoolSettings.CurrentOptions.ShowDates Then
            If InitialFreeClBox.Text <> "" Then
                InitialFreeClBox.Text = Utilities.ReplaceConfiguredSeparator(InitialFreeClBox.Text)
                Try
                    InitialFreeClBox.Text = Format(CDec(InitialFreeClBox.Text), "0.00")
                    If CDec(InitialFreeClBox.Text) > decMaxFreeCl Then
                        Utilities.CloseOpenForms()
                        MessageBox.Show(Utilities.GetLocalizedString("M038", "|1", strIcaText, "|2", decMaxFreeCl, "|3", PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main)), Utilities.GetLocalizedString("M002"), MessageBoxButtons.OK)
                        InitialFreeClBox.Text = ""
                        Exit Sub
                    End If
                    If CDec(InitialFreeClBox.Text) < 0 Then
                        Utilities.CloseOpenForms()
                        MessageBox.Show(Utilities.GetLocalizedString("M039", "|1", strIcaText), Utilities.GetLocalizedString("M040"), MessageBoxButtons.OK)
                        InitialFreeClBox.Text = ""
                        Exit Sub
                    End If
                Catch ex As Exception
                    InitialFreeClBox.Text = ""
                    Utilities.CloseOpenForms()
                    MessageBox.Show(Utilities.GetLocalizedString("M041", "|1", strIcaText), Utilities.GetLocalizedString("M006"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
            Else
                Utilities.CloseOpenForms()
                MessageBox.Show(Utilities.GetLocalizedString("M042", "|1", strIcaText), Utilities.GetLocalizedString("M008"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If

        ' Same parse, rounding and 0 to 50 range rules as the initial value. An empty box gives
        ' the M043 message in increase mode and the M044 message in difference mode.
        If IncreaseOrTargetBox.Text <> "" Then
            IncreaseOrTargetBox.Text = Utilities.ReplaceConfiguredSeparator(IncreaseOrTargetBox.Text)
            Try
                IncreaseOrTargetBox.Text = Format(CDec(IncreaseOrTargetBox.Text), "0.00")
                If CDec(IncreaseOrTargetBox.Text) > decMaxFreeCl Then
                    Utilities.CloseOpenForms()
                    MessageBox.Show(Utilities.GetLocalizedString("M038", "|1", strProductKind, "|2", decMaxFreeCl, "|3", PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main)), Utilities.GetLocalizedString("M002"), MessageBoxButtons.OK)
                    IncreaseOrTargetBox.Text = ""
                    Exit Sub
                End If
                If CDec(IncreaseOrTargetBox.Text) < 0 Then
                    Utilities.CloseOpenForms()
                    MessageBox.Show(Utilities.GetLocalizedString("M039", "|1", strProductKind), Utilities.GetLocalizedString("M040"), MessageBoxButtons.OK)
                    IncreaseOrTargetBox.Text = ""
                    Exit Sub
                End If
            Catch ex As Exception
                IncreaseOrTargetBox.Text = ""
                Utilities.CloseOpenForms()
                MessageBox.Show(Utilities.GetLocalizedString("M041", "|1", strProductKind), Utilities.GetLocalizedString("M006"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
        Else
            If Not PoolSettings.CurrentOptions.ShowDates Then
                Utilities.CloseOpenForms()
                MessageBox.Show(Utilities.GetLocalizedString("M043", "|1", strProductKind), Utilities.GetLocalizedString("M008"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            Utilities.CloseOpenForms()
            MessageBox.Show(Utilities.GetLocalizedString("M044", "|1", strProductKind), Utilities.GetLocalizedString("M008"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' All boxes were checked above, so these conversions read text that has already parsed
        ' once.
        decVolume = Utilities.ConvertVolumeUnits(CDec(PoolVolumeBox.Text), PoolSettings.SecondaryProfile.MainParameters.Volume_Main, 2)
        If PoolSettings.CurrentOptions.ShowDates Then
            decInitial = CDec(InitialFreeClBox.Text)
        End If
        decIncrease = CDec(IncreaseOrTargetBox.Text)
        ' In difference mode the entry is a target, so the increase is target minus initial: a
        ' target of 3.00 over an initial 1.50 gives 1.50. A target below the initial value stops
        ' with M045, and equal values give an increase and a dose of 0.
        If PoolSettings.CurrentOptions.ShowDates Then
            decIncrease = decIncrease - decInitial
            If decIncrease < 0 Then
                Utilities.CloseOpenForms()
                MessageBox.Show(Utilities.GetLocalizedString("M045", "|1", strProductKind), Utilities.GetLocalizedString("M046"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        End If

        ' Dose = increase ÷ (Rating ÷ 100) × volume in unit 2, so an increase of 2.00 with a 12.5%
        ' product in a volume of 10 gives 2 ÷ 0.125 × 10 = 160. Dividing a Decimal by a Single
        ' makes the expression Single, so it is computed in Single and only then converted with
        ' CDec.
        decDosage = CDec(decIncrease / (PoolSettings.DefaultPackage.Rating / 100) * decVolume)
        ' Pool volume unit 4 selects imperial weight formatting; any other unit uses grams.
        If PoolSettings.SecondaryProfile.MainParameters.Volume_Main = 4 Then
            strDose = Utilities.FormatImperialWeight(CStr(decDosage))
        Else
            strDose = Utilities.FormatGramWeight(CStr(decDosage))
        End If
        ' The bracketed second quantity appears only for a product that is not in stock, whose
        ' chemical name contains the T0059 text and whose saved Volume is positive. It is the dose
        ' divided by that Volume, so 160 with a Volume of 1.6 gives 100. It is shown in imperial
        ' volume or millilitres by the same unit-4 test.
        If Not PoolSettings.DefaultPackage.InStock AndAlso PoolSettings.DefaultPackage.Barcode.Contains(Utilities.GetLocalizedString("T0059")) AndAlso PoolSettings.DefaultPackage.Volume > 0 Then
            If PoolSettings.SecondaryProfile.MainParameters.Volume_Main = 4 Then
                strIcaDose = Utilities.FormatImperialVolume(CStr(decDosage / PoolSettings.DefaultPackage.Volume))
            Else
                strIcaDose = Utilities.FormatMillilitres(CStr(decDosage / PoolSettings.DefaultPackage.Volume))
            End If
            strDose = strDose & PoolSettings.SpaceText & "(" & strIcaDose & ")"
        End If
        ' The headline names the product word, the increase and the concentration unit, followed
        ' by a blank line and the dose text.
        strResult = Utilities.GetLocalizedString("T0397", "|1", strProductKind, "|2", decIncrease, "|3", PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main)) & vbNewLine & vbNewLine & strDose

        ' The appearance number is looked up only when a pack weight was saved; otherwise
        ' intAppearance stays 0 and the plain T0279 line is added below. The first ReadingLabels
        ' entry equal to the saved LotNumber wins.
        If PoolSettings.DefaultPackage.PackWeight > 0 Then
            For intRow = 1 To PoolSettings.LastReadingLabelIndex
                If PoolSettings.DefaultPackage.LotNumber = PoolSettings.ReadingLabels(intRow) Then
                    intAppearance = intRow
                    Exit For
                End If
            Next
        End If

        ' Pack advice is given only for appearance labels 6 to 8, the labels whose list items (4
        ' to 6) show the weight box. The dose is first rounded to a whole number with CLng and
        ' then divided by the pack weight.
        If intAppearance >= 6 And intAppearance <= 8 Then
            ' Three cases, by the remainder's share of the rounded dose. A dose of 1000 with 250
            ' packs leaves 0, giving exactly 4 packs. A dose of 1030 leaves 30, and 30 ÷ 1030 ≈
            ' 0.029 is within 0.05, so the rounded count 4 is shown with the T0272 text. A dose of
            ' 1100 leaves 100, about 0.09, so the partial-pack texts are shown instead. A dose
            ' rounding to 0 leaves remainder 0 and a count of 0, so no pack text is added and
            ' nothing is divided by the dose.
            lngRemainder = CLng(CLng(decDosage) Mod PoolSettings.DefaultPackage.PackWeight)
            If lngRemainder = 0 Then
                lngPacks = CLng(CLng(decDosage) / PoolSettings.DefaultPackage.PackWeight)
                ' Counts of 101 or more add no pack text, but the T0279 line with the brand still
                ' follows.
                If lngPacks < 101 Then
                    If lngPacks > 1 Then
                        ' Counts above one take the text from DoseUnitNames column 1 (Supplier); a
                        ' count of exactly one takes column 0 (Formula).
                        strResult = strResult & PoolSettings.SpaceText & "(" & CStr(lngPacks) & PoolSettings.SpaceText & PoolSettings.DefaultPackage.Supplier & ")"
                    ElseIf lngPacks = 1 Then
                        strResult = strResult & PoolSettings.SpaceText & "(" & CStr(lngPacks) & PoolSettings.SpaceText & PoolSettings.DefaultPackage.Formula & ")"
                    End If
                End If
                strResult = strResult & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0279", "|1", PoolSettings.DefaultPackage.Code)
            ElseIf lngRemainder / CLng(decDosage) <= 0.05 Then
                lngPacks = CLng(Math.Round(CLng(decDosage) / PoolSettings.DefaultPackage.PackWeight, 0))
                If lngPacks < 101 Then
                    If lngPacks > 1 Then
                        strResult = strResult & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0272", "|1", lngPacks, "|2", PoolSettings.DefaultPackage.Supplier)
                    ElseIf lngPacks = 1 Then
                        strResult = strResult & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0272", "|1", lngPacks, "|2", PoolSettings.DefaultPackage.Formula)
                    End If
                End If
                strResult = strResult & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0279", "|1", PoolSettings.DefaultPackage.Code)
            ElseIf lngRemainder / CLng(decDosage) > 0.05 Then
                strResult = strResult & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0279", "|1", PoolSettings.DefaultPackage.Code)
                strResult = strResult & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0273", "|1", PoolSettings.DefaultPackage.Code, "|2", PoolSettings.DefaultPackage.Supplier)
                ' The extra T0274 line is added only when more than one product is saved.
                If PoolSettings.CurrentCounters.ChlorineDonorCount > 1 Then
                    strResult = strResult & vbNewLine & Utilities.GetLocalizedString("T0274")
                End If
                ' A partial pack suppresses the closing T0398 to T0400 texts added below.
                blnPartialPack = True
            End If
        Else
            strResult = strResult & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0279", "|1", PoolSettings.DefaultPackage.Code)
        End If

        ' Without a partial pack, the three closing texts are appended after a blank line, each
        ' filled with the product word.
        If Not blnPartialPack Then
            strResult = strResult & vbNewLine & vbNewLine
            strResult = strResult & Utilities.GetLocalizedString("T0398", "|1", strProductKind) & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0399", "|1", strProductKind) & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0400", "|1", strProductKind)
        End If
        ResultBox.Text = strResult
    End Sub
#End Region

#Region "Add_EditSave_DeleteDIS"

    ''' <summary>
    ''' Opens an empty add panel and stops and hides the blinking prompt. It swaps the buttons so
    ''' only Save is active until a save succeeds.
    ''' </summary>
    Private Sub AddProductButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddProductButton.Click
        clearAddDosage()
        NewDisinfectantPanel.Visible = True
        BrandNameBox.Focus()
        SaveProductButton.Enabled = True
        AddProductButton.Enabled = False
        BlinkTimer.Enabled = False
        ClickHereLabel.Visible = False
        ArrowLabel.Visible = False
    End Sub

    ''' <summary>
    ''' Order matters. CheckSaveValidInput reads records into DefaultPackage, so SaveDosageToArray
    ''' must fill it afterwards. SaveDosageToFile then appends it, and LoadProductGrid shows it. On
    ''' a failed check the panel stays open with the entries kept.
    ''' </summary>
    Private Sub SaveProductButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveProductButton.Click
        If CheckSaveValidInput() = False Then Return

        SaveDosageToArray()
        SaveDosageToFile()
        LoadProductGrid()
        NewDisinfectantPanel.Visible = False
        BrandNameBox.Focus()
        SaveProductButton.Enabled = False
        AddProductButton.Enabled = True
        clearAddDosage()
    End Sub

    ''' <summary>
    ''' Deletes the selected product by rewriting the record file. It backs up the file, copies
    ''' every other record into a temporary file, replaces the data file with it, saves the lower
    ''' count and removes the backup. A row must exist and be selected, and the user must confirm.
    ''' </summary>
    Private Sub DeleteProductButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteProductButton.Click
        If ProductGrid.RowCount = 0 Then
            Utilities.CloseOpenForms()
            MessageBox.Show(Utilities.GetLocalizedString("M047"), Utilities.GetLocalizedString("M048"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        Else
            If ProductGrid.SelectedRows.Count = 0 Then
                Utilities.CloseOpenForms()
                MessageBox.Show(Utilities.GetLocalizedString("M049"), Utilities.GetLocalizedString("M050"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        End If
        Dim RowToEdit As Integer
        ' Asks about the first selected row only. No cancels; Yes leaves RowToEdit at that row's
        ' index. Button2 makes No the default answer.
        For RowToEdit = 0 To ProductGrid.Rows.Count - 1
            If ProductGrid.Rows(RowToEdit).Selected = True Then
                Dim responseMsg_Delete_ChlorineProduct As Object = DialogResult
                Utilities.CloseOpenForms()
                responseMsg_Delete_ChlorineProduct = MessageBox.Show(Utilities.GetLocalizedString("M051", "|1", ProductGrid(0, RowToEdit).Value), Utilities.GetLocalizedString("M048"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                If responseMsg_Delete_ChlorineProduct = System.Windows.Forms.DialogResult.No Then
                    Exit Sub
                ElseIf responseMsg_Delete_ChlorineProduct = System.Windows.Forms.DialogResult.Yes Then
                    Exit For
                End If
            End If
        Next

        ' Grid row n-1 holds record n, so record RowToEdit + 1 is the one skipped below.
        Dim Present_ChlorineProduct_Record_To_Delete As Integer = RowToEdit

        ' File number 10 is closed before copying so the file is no longer held open by this
        ' program. If the backup copy fails, it is reopened with the same 450-byte record length
        ' and nothing is deleted.
        FileClose(10)
        Dim StringDBfrom As String = Application.StartupPath & "\" & PoolSettings.ResourceName26
        Dim strSavingPath As String = Application.StartupPath & "\" & PoolSettings.ResourceName17
        Try
            ' Copies the data file to the backup path named by ResourceName26.
            FileCopy(strSavingPath, StringDBfrom)
        Catch ex As Exception
            Utilities.CloseOpenForms()
            MessageBox.Show(Utilities.GetLocalizedString("M052") & vbNewLine & vbNewLine & Utilities.GetLocalizedString("M053"), Utilities.GetLocalizedString("M054"), MessageBoxButtons.OK)
            FileOpen(10, strSavingPath, OpenMode.Random, , , 450)
            Exit Sub
        End Try
        FileOpen(10, strSavingPath, OpenMode.Random, , , 450)

        'Delete selected record and save remaining records to file 11
        Dim StringFileNameTemp As String = Application.StartupPath & "\" & PoolSettings.ResourceName27
        FileOpen(11, StringFileNameTemp, OpenMode.Random, , , 450)
        ' FilePut without a record number writes to the next position, so the kept records are
        ' renumbered without gaps: deleting record 2 of 4 writes records 1, 3 and 4 as 1, 2 and 3.
        For x As Integer = 1 To CInt(PoolSettings.CurrentCounters.ChlorineDonorCount)
            FileGet(10, PoolSettings.DefaultPackage, x)
            If x <> Present_ChlorineProduct_Record_To_Delete + 1 Then
                FilePut(11, PoolSettings.DefaultPackage)
            End If
        Next

        'Close data files
        FileClose(10)
        FileClose(11)

        ' The lower count exists only in memory until the swap below succeeds and writes it to
        ' file number 1.
        PoolSettings.CurrentCounters.ChlorineDonorCount = PoolSettings.CurrentCounters.ChlorineDonorCount - 1

        'Replace ORIGINAL record file with new record file
        Dim boolCrashExit_during_workfile_delete As Boolean = False
        Try
            'original record deleted
            Kill(strSavingPath)
            'Rename temporary record to original file
            Rename(StringFileNameTemp, strSavingPath)
            'Save New DB record number
            FilePut(1, PoolSettings.CurrentCounters, 1)
        Catch ex As Exception
            ' On a failed swap, both files are closed and the message lists the backup and data
            ' paths. The flag then makes the application exit instead of reopening file number 10.
            FileClose(10)
            FileClose(11)
            Utilities.CloseOpenForms()
            MessageBox.Show(Utilities.GetLocalizedString("M055") & vbNewLine & vbNewLine & Utilities.GetLocalizedString("M056", "|1", Application.StartupPath) & vbNewLine & StringDBfrom & vbNewLine & Utilities.GetLocalizedString("M057") & vbNewLine & strSavingPath & vbNewLine & vbNewLine & Utilities.GetLocalizedString("M058"), Utilities.GetLocalizedString("M059"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            boolCrashExit_during_workfile_delete = True
        End Try

        Try
            ' The backup is removed only after a successful swap; an error while removing it is
            ' ignored.
            If boolCrashExit_during_workfile_delete = False Then Kill(StringDBfrom)
        Catch ex As Exception
        End Try

        If boolCrashExit_during_workfile_delete = True Then
            Application.Exit()
            Exit Sub
        End If

        ' Reopens the rebuilt data file with the same 450-byte records before the grid reads it.
        FileOpen(10, strSavingPath, OpenMode.Random, , , 450)
        'Update datagrid view
        LoadProductGrid()
    End Sub

    ''' <summary>
    ''' Two-state button: a tooltip equal to the T0382 text, set by LoadProductGrid, means edit
    ''' mode, and anything else means save. Edit unlocks the brand, the description and, when
    ''' filled, the weight cell of the selected row, and marks them aqua. Save finds the aqua row,
    ''' checks the brand, writes record RowToEdit + 1 and reloads the grid, which also returns the
    ''' button to edit mode.
    ''' </summary>
    Private Sub EditSaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditSaveButton.Click
        Dim intRow As Integer
        Dim RowToEdit As Integer
        Dim tmpSng As Decimal
        If EditSaveButton.ToolTipText = Utilities.GetLocalizedString("T0382") Then
            If ProductGrid.RowCount > 0 Then
                ProductGrid.ReadOnly = False
                'Next block of code retrieves ROW Number to be edited
                For intRow = 0 To ProductGrid.Rows.Count - 1
                    If ProductGrid.Rows(intRow).Selected = True Then
                        RowToEdit = intRow
                        Exit For
                    End If
                Next
                ' With no selected row, the loop ends at Rows.Count and the method returns before
                ' any cell is marked.
                If intRow = ProductGrid.Rows.Count Then Exit Sub

                ProductGrid.EditMode = DataGridViewEditMode.EditProgrammatically
                For intRow = 0 To ProductGrid.Rows.Count - 1
                    ' Every row is locked first, then only the cells below are unlocked and
                    ' coloured aqua. The aqua colour in column 0 is how the save branch finds the
                    ' edited row, so changing the colour means changing that search too.
                    ProductGrid.Rows(intRow).ReadOnly = True
                Next

                For intRow = 0 To 1
                    ProductGrid(intRow, RowToEdit).ReadOnly = False
                    ProductGrid(intRow, RowToEdit).Style.BackColor = Color.Aqua
                Next
                ' An empty weight cell has a Nothing value, so ToString throws, the exception is
                ' swallowed and the cell stays locked.
                Try
                    If ProductGrid(5, RowToEdit).Value.ToString <> "" Then
                        ProductGrid(5, RowToEdit).ReadOnly = False
                        ProductGrid(5, RowToEdit).Style.BackColor = Color.Aqua
                    End If
                Catch ex As Exception
                End Try

                ' EditOnEnter plus BeginEdit(True) opens the editor on the current cell with its
                ' text selected; the brand cell is then selected.
                ProductGrid.EditMode = DataGridViewEditMode.EditOnEnter
                ProductGrid.BeginEdit(True)

                ProductGrid(0, RowToEdit).Selected = True

                EditSaveButton.Image = IconImages.Images(1)
                EditSaveButton.ToolTipText = Utilities.GetLocalizedString("T0401")
            End If
        Else
            'Save
            If ProductGrid.RowCount > 0 Then
                ' When the grid is empty or no aqua cell is found, intRow ends equal to Rows.Count
                ' and the method exits.
                For intRow = 0 To ProductGrid.Rows.Count - 1
                    If ProductGrid(0, intRow).Style.BackColor = Color.Aqua Then
                        RowToEdit = intRow
                        Exit For
                    End If
                Next
            End If
            If intRow = ProductGrid.Rows.Count Then Exit Sub
            'Terminate edit mode
            ProductGrid.EndEdit()

            If ProductGrid(0, RowToEdit).Value IsNot Nothing Then
                If ProductGrid(0, RowToEdit).Value.ToString.Trim <> "" Then
                    'test to make sure edited brand name not similar to any existing brand name
                    For intRow = 0 To ProductGrid.Rows.Count - 1
                        ' The edited brand, trimmed, must differ from every other row's brand. On
                        ' a clash or an empty brand, LoadProductGrid reloads from the file, which
                        ' discards the edit.
                        If intRow <> RowToEdit AndAlso ProductGrid(0, intRow).Value.ToString.Trim = ProductGrid(0, RowToEdit).Value.ToString.Trim Then
                            Utilities.CloseOpenForms()
                            MessageBox.Show(Utilities.GetLocalizedString("T0402"), Utilities.GetLocalizedString("T0403"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            LoadProductGrid()
                            Exit Sub
                        End If
                    Next
                Else
                    Utilities.CloseOpenForms()
                    MessageBox.Show(Utilities.GetLocalizedString("T0404"), Utilities.GetLocalizedString("T0403"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    LoadProductGrid()
                    Exit Sub
                End If
            Else
                Utilities.CloseOpenForms()
                MessageBox.Show(Utilities.GetLocalizedString("T0404"), Utilities.GetLocalizedString("T0403"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                LoadProductGrid()
                Exit Sub
            End If

            Try
                ' Reads the stored record first so fields not shown in the grid keep their values,
                ' then overwrites brand, description and, when present, pack weight.
                FileGet(10, PoolSettings.DefaultPackage, RowToEdit + 1)
                PoolSettings.DefaultPackage.Code = ProductGrid(0, RowToEdit).Value.ToString
                If ProductGrid(1, RowToEdit).Value IsNot Nothing Then
                    PoolSettings.DefaultPackage.Label = ProductGrid(1, RowToEdit).Value.ToString
                End If
                If ProductGrid(5, RowToEdit).Value IsNot Nothing Then
                    Try
                        ' The weight is parsed after separator replacement and, for ounces,
                        ' multiplied by Target as in SaveDosageToArray. If the parse fails, the
                        ' inner Catch keeps the stored PackWeight.
                        ProductGrid(5, RowToEdit).Value = Utilities.ReplaceConfiguredSeparator(ProductGrid(5, RowToEdit).Value.ToString)
                        tmpSng = CDec(ProductGrid(5, RowToEdit).Value)

                        PoolSettings.DefaultPackage.PackWeight = tmpSng
                        If PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.gram_1 Then
                            PoolSettings.DefaultPackage.PackWeight = tmpSng
                        ElseIf PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.ounce_2 Then
                            PoolSettings.DefaultPackage.PackWeight = CDec(tmpSng * PoolSettings.CurrentAlkalinity.Target)
                        End If
                    Catch ex As Exception
                    End Try
                End If
                'Save edited record to disk
                FilePut(10, PoolSettings.DefaultPackage, RowToEdit + 1)
            Catch ex As Exception
                ' Any error in reading or writing the record is shown with its own message; the
                ' grid is reloaded either way.
                Utilities.CloseOpenForms()
                MessageBox.Show(ex.Message, Utilities.GetLocalizedString("T0403"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            'Update datagrid view
            LoadProductGrid()
        End If
    End Sub
#End Region

#Region "Timers"
    ''' <summary>
    ''' Clears the text that ChemicalNameCombo_SelectedIndexChanged put in OtherChemNamesLabel after
    ''' one interval, and switches itself off so it fires once per selection.
    ''' </summary>
    Private Sub MessageClearTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MessageClearTimer.Tick
        OtherChemNamesLabel.Text = ""
        MessageClearTimer.Enabled = False
    End Sub

    ''' <summary>
    ''' Each tick flips both prompt labels and counts one toggle until TimerCounter reaches
    ''' TimerTotal, then the timer stops. The next interval is 400 ms after hiding and 1000 ms after
    ''' showing, so the prompt stays visible longer than hidden.
    ''' </summary>
    Private Sub BlinkTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BlinkTimer.Tick
        If TimerCounter < TimerTotal Then
            ClickHereLabel.Visible = Not (ClickHereLabel.Visible)
            ArrowLabel.Visible = Not (ArrowLabel.Visible)
            If ClickHereLabel.Visible = False Then
                BlinkTimer.Interval = 400
            Else
                BlinkTimer.Interval = 1000
            End If
            TimerCounter = TimerCounter + 1
        Else
            BlinkTimer.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' One-shot sizing after Load. The side border is half the difference between outer and client
    ''' width; the vertical border is half of what remains of the height difference after xIcon.
    ''' Without IsDirty, the size is a fixed base plus borders: with 4-pixel borders and an xIcon of
    ''' 23, (972 + 8 − 6) × (518 + 31 − 25) = 974 × 524. With IsDirty, the current size grows by the
    ''' same amounts. The form is centred again because its size changed after Load centred it.
    ''' </summary>
    Private Sub ResizeTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResizeTimer.Tick
        ResizeTimer.Enabled = False
        Dim xIcon As Integer = Utilities.GetCaptionHeight()
        Dim intWidth As Integer = Me.Width
        Dim leftmargin As Integer = CInt((intWidth - Me.ClientSize.Width) / 2)
        Dim intHeight As Integer = Me.Height
        Dim rightmargin As Integer = CInt((intHeight - Me.ClientSize.Height - xIcon) / 2)
        Dim formHeight As Integer = xIcon + (2 * rightmargin)
        Dim formWidth As Integer = 2 * leftmargin
        If PoolSettings.IsDirty = False Then
            Me.Size = New Drawing.Size(972 + formWidth - 6, 518 + formHeight - 25)
        Else
            Me.Size = New Drawing.Size(Me.Width + formWidth - 6, Me.Height + formHeight - 25)
        End If
        Utilities.CenterFormOnParent(Me)
    End Sub

#End Region

#Region "ButtonTick"

    ''' <summary>
    ''' Runs the whole validation and calculation; every message comes from CalculateDosage.
    ''' </summary>
    Private Sub ShowDosageButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowDosageButton.Click
        CalculateDosage()
    End Sub

#End Region

#Region "Others"
    ''' <summary>
    ''' ShowDates follows DifferenceRadio on both checking and unchecking, and IncreaseRadio's
    ''' handler never sets it. Checking moves the target row lower and shows the initial-value row.
    ''' Positions are fractions of the form's outer size: at 976 × 519, the label, box and unit land
    ''' at x 4, 258 and 308 and at y 460, 456 and 460.
    ''' </summary>
    Private Sub DifferenceRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DifferenceRadio.CheckedChanged
        Dim intHeight As Integer = Me.Height
        Dim intWidth As Integer = Me.Width
        PoolSettings.CurrentOptions.ShowDates = DifferenceRadio.Checked
        If DifferenceRadio.Checked = True Then
            IncreaseOrTargetLabel.Location = New Point(CInt(intWidth * 0.004115226), CInt(intHeight * 0.886319846))
            IncreaseOrTargetBox.Location = New Point(CInt(intWidth * 0.264344262), CInt(intHeight * 0.878612717))
            IncreaseOrTargetUnitLabel.Location = New Point(CInt(intWidth * 0.31557377), CInt(intHeight * 0.886319846))
            InitialFreeClLabel.Visible = True
            InitialFreeClBox.Visible = True
            InitialFreeClUnitLabel.Visible = True
            If YesRadio.Checked = True Then
                EnableDisableICA(True, blnCurrentIsLiquid)
            Else
                EnableDisableICA(False, blnCurrentIsLiquid)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Moves the target row up and hides the initial-value row; at 976 × 519 the y positions become
    ''' 444, 441 and 444. PrintPage checks InitialFreeClBox.Visible, so hiding it also leaves the
    ''' initial value out of the printout.
    ''' </summary>
    Private Sub IncreaseRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IncreaseRadio.CheckedChanged
        Dim intHeight As Integer = Me.Height
        Dim intWidth As Integer = Me.Width
        If IncreaseRadio.Checked = True Then
            IncreaseOrTargetLabel.Location = New Point(CInt(intWidth * 0.004115226), CInt(intHeight * 0.855491329))
            IncreaseOrTargetBox.Location = New Point(CInt(intWidth * 0.264344262), CInt(intHeight * 0.849710983))
            IncreaseOrTargetUnitLabel.Location = New Point(CInt(intWidth * 0.31557377), CInt(intHeight * 0.855491329))
            InitialFreeClLabel.Visible = False
            InitialFreeClBox.Visible = False
            InitialFreeClUnitLabel.Visible = False
            If YesRadio.Checked = True Then
                EnableDisableICA(True, blnCurrentIsLiquid)
            Else
                EnableDisableICA(False, blnCurrentIsLiquid)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs on both checking and unchecking, so choosing No refreshes the captions through the
    ''' False branch.
    ''' </summary>
    Private Sub YesRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles YesRadio.CheckedChanged
        If YesRadio.Checked = True Then
            EnableDisableICA(True, blnCurrentIsLiquid)
        Else
            EnableDisableICA(False, blnCurrentIsLiquid)
        End If
    End Sub

    ''' <summary>
    ''' Refreshes blnCurrentIsLiquid and the captions for the newly selected row by the same brand
    ''' lookup as the end of LoadProductGrid. It is skipped while that method is loading rows.
    ''' </summary>
    Private Sub ProductGrid_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProductGrid.SelectionChanged
        If blnGridLoading Then Exit Sub
        Dim intCtr1 As Integer
        Dim RowToEdit As Integer
        For intCtr1 = 0 To ProductGrid.Rows.Count - 1
            If ProductGrid.Rows(intCtr1).Selected = True Then
                Exit For
            End If
        Next
        If intCtr1 >= ProductGrid.Rows.Count Or intCtr1 < 0 Then Exit Sub
        RowToEdit = intCtr1

        For intCtr1 = 1 To CInt(PoolSettings.CurrentCounters.ChlorineDonorCount)
            FileGet(10, PoolSettings.DefaultPackage, intCtr1)
            If PoolSettings.DefaultPackage.Code = ProductGrid(0, RowToEdit).Value.ToString Then
                If PoolSettings.DefaultPackage.IsActive = True Then
                    blnCurrentIsLiquid = True
                    Exit For
                End If
                blnCurrentIsLiquid = False
                Exit For
            End If
        Next
        If YesRadio.Checked = True Then
            EnableDisableICA(True, blnCurrentIsLiquid)
        Else
            EnableDisableICA(False, blnCurrentIsLiquid)
        End If
    End Sub

    ''' <summary>
    ''' Called once per page. When the result is empty it only shows a message. Otherwise the first
    ''' page can carry a centred header from the pool profile. Each page then prints the next part
    ''' of one text made of customer lines, pool volume, entered values and the result, starting
    ''' where the previous page stopped and breaking at a space or period.
    ''' </summary>
    Private Sub ReportDocument_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles ReportDocument.PrintPage
        If ResultBox.Text.Trim = "" Then
            Utilities.CloseOpenForms()
            MessageBox.Show(Utilities.GetLocalizedString("M015"), Utilities.GetLocalizedString("M016"))
            Exit Sub
        End If
        ' The header is drawn only while this page counter is at most 1 after the increment, so
        ' the counter must be 0 when a print job starts; this handler only ever increases it.
        PoolSettings.LastSaveTicks = PoolSettings.LastSaveTicks + 1
        Dim intYPosition As Integer
        Dim strAdditionalRecommendations As String = ""
        Dim format_rPrint As StringFormat
        Dim PrintRect As RectangleF
        ' Dividing RemarksWidth by this Object holding 1 leaves the value unchanged, so header and
        ' body start at RemarksWidth, the top margin Load set on the document.
        Dim intIncrementof_engUnitadd As Object = 1
        Dim intPaperHeight As Integer
        Dim intPaperWidth As Integer
        Dim leftmargin As Integer
        Dim rightmargin As Integer
        Dim intMargin_y As Integer

        ' The printable area is paper size minus margins; in landscape, width and height are
        ' swapped.
        With ReportDocument.DefaultPageSettings
            intPaperHeight = .PaperSize.Height - .Margins.Top - .Margins.Bottom
            intPaperWidth = .PaperSize.Width - .Margins.Left - .Margins.Right
            leftmargin = .Margins.Left
            rightmargin = .Margins.Right
            intMargin_y = .Margins.Top
        End With
        If ReportDocument.DefaultPageSettings.Landscape = True Then
            Dim intTempvariable As Integer = intPaperHeight
            intPaperHeight = intPaperWidth
            intPaperWidth = intTempvariable
        End If

        If PoolSettings.LastSaveTicks <= 1 Then
            ' The header also requires ShowRowNumbers; without it the body starts at RemarksWidth
            ' on the first page too.
            If PoolSettings.CurrentOptions.ShowRowNumbers = True Then
                Dim intdisIncrementOfLineSpacing As Integer
                ' The first header line uses a bold font larger than HeadingSize: +3 up to 14, +4
                ' up to 18 and +6 above, so size 16 gives 20.
                If PoolSettings.CurrentOptions.HeadingSize <= 14 Then
                    intdisIncrementOfLineSpacing = 3
                ElseIf PoolSettings.CurrentOptions.HeadingSize <= 18 Then
                    intdisIncrementOfLineSpacing = 4
                Else
                    intdisIncrementOfLineSpacing = 6
                End If
                Dim CompanyFont As New Drawing.Font(PoolSettings.CurrentOptions.Heading, PoolSettings.CurrentOptions.HeadingSize + intdisIncrementOfLineSpacing, FontStyle.Bold)
                Dim LinesPerPage As Integer = CInt((intPaperHeight) / CompanyFont.Height)
                PrintRect = New RectangleF(leftmargin, intMargin_y, intPaperWidth, intPaperHeight)

                format_rPrint = New StringFormat(StringFormatFlags.LineLimit)
                Dim centerFormat As StringFormat = New StringFormat()
                centerFormat.LineAlignment = StringAlignment.Center
                centerFormat.Alignment = StringAlignment.Center

                intYPosition = 100

                Dim sng_LineSpaceRed As Single = 1
                ' Brushes 1 to 12 each belong to one header line and start black. When ShowHeading
                ' is on, each ColorFlags option switches its line to the colour stored in
                ' HeadingIndent as an ARGB value.
                Dim SolidB(12) As Brush
                For i As Integer = 1 To 12
                    SolidB(i) = Drawing.Brushes.Black
                Next
                Dim Sb_LogocolorBrush As New SolidBrush(Color.FromArgb(PoolSettings.CurrentOptions.HeadingIndent))

                If PoolSettings.CurrentOptions.ShowHeading = True Then
                    If PoolSettings.CurrentOptions.ColorFlags.Company = True Then
                        SolidB(1) = Sb_LogocolorBrush
                    End If
                    If PoolSettings.CurrentOptions.ColorFlags.Slogan = True Then
                        SolidB(2) = Sb_LogocolorBrush
                    End If
                    If PoolSettings.CurrentOptions.ColorFlags.Street = True Then
                        SolidB(3) = Sb_LogocolorBrush
                    End If
                    If PoolSettings.CurrentOptions.ColorFlags.City = True Then
                        SolidB(4) = Sb_LogocolorBrush
                    End If
                    If PoolSettings.CurrentOptions.ColorFlags.State = True Then
                        SolidB(5) = Sb_LogocolorBrush
                    End If
                    If PoolSettings.CurrentOptions.ColorFlags.Country = True Then
                        SolidB(6) = Sb_LogocolorBrush
                    End If
                    If PoolSettings.CurrentOptions.ColorFlags.Phone = True Then
                        SolidB(7) = Sb_LogocolorBrush
                    End If
                    If PoolSettings.CurrentOptions.ColorFlags.CellPhone = True Then
                        SolidB(8) = Sb_LogocolorBrush
                    End If
                    If PoolSettings.CurrentOptions.ColorFlags.Fax = True Then
                        SolidB(9) = Sb_LogocolorBrush
                    End If
                    If PoolSettings.CurrentOptions.ColorFlags.eMail = True Then
                        SolidB(10) = Sb_LogocolorBrush
                    End If
                    If PoolSettings.CurrentOptions.ColorFlags.WebSite = True Then
                        SolidB(11) = Sb_LogocolorBrush
                    End If
                    If PoolSettings.CurrentOptions.ColorFlags.MessageText = True Then
                        SolidB(12) = Sb_LogocolorBrush
                    End If
                End If

                intYPosition = CInt(PoolSettings.CurrentOptions.RemarksWidth / intIncrementof_engUnitadd)

                Try
                    If PoolSettings.SecondaryProfile.PoolName.Trim <> "" Then
                        Dim s1 As String = PoolSettings.SecondaryProfile.PoolName.Trim
                        Dim stringSize As SizeF = e.Graphics.MeasureString(s1, CompanyFont, intPaperWidth)
                        ' The x value (paper width + left margin + right margin) ÷ 2 is the middle
                        ' of the whole sheet: 650 + 100 + 100 on 850-wide paper gives 425.
                        ' centerFormat centres the text on that point both ways, so intYPosition
                        ' is a line's vertical centre.
                        e.Graphics.DrawString(s1, CompanyFont, SolidB(1), CSng((intPaperWidth + leftmargin + rightmargin) / 2), intYPosition, centerFormat)
                    End If
                    Dim CompanyFontSlogan As New Drawing.Font(PoolSettings.CurrentOptions.Heading, PoolSettings.CurrentOptions.HeadingSize, FontStyle.Italic)
                    If PoolSettings.SecondaryProfile.OwnerName.Trim <> "" Then
                        Dim s1 As String = PoolSettings.SecondaryProfile.OwnerName.Trim
                        Dim stringSize As SizeF = e.Graphics.MeasureString(s1, CompanyFontSlogan, intPaperWidth)
                        ' Each later line steps down by its font height times sng_LineSpaceRed
                        ' before it is drawn.
                        intYPosition = intYPosition + CompanyFontSlogan.Height
                        If PoolSettings.CurrentOptions.ShowHeading = True Then
                            e.Graphics.DrawString(s1, CompanyFontSlogan, SolidB(2), CSng((intPaperWidth + leftmargin + rightmargin) / 2), intYPosition, centerFormat)
                        Else
                            e.Graphics.DrawString(s1, CompanyFontSlogan, SolidB(2), CSng((intPaperWidth + leftmargin + rightmargin) / 2), intYPosition, centerFormat)
                        End If
                    End If

                    Dim FontArialReg9 As New Drawing.Font(PoolSettings.CurrentOptions.Heading, PoolSettings.CurrentOptions.HeadingSize)
                    If PoolSettings.SecondaryProfile.Location.Trim <> "" Then
                        Dim s1 As String = PoolSettings.SecondaryProfile.Location.Trim
                        ' A multi-line location widens the step to 1.8 heights, a single line to
                        ' 1.4; the factor applies before the location and before the next line
                        ' drawn, which then resets it to 1. With a 15-pixel font, a multi-line
                        ' location steps down 27.
                        If InStr(PoolSettings.SecondaryProfile.Location, vbNewLine) > 0 Then sng_LineSpaceRed = 1.8 Else sng_LineSpaceRed = 1.4
                        Dim stringSize As SizeF = e.Graphics.MeasureString(s1, FontArialReg9, intPaperWidth)
                        intYPosition = CInt(intYPosition + (FontArialReg9.Height * (sng_LineSpaceRed)))
                        e.Graphics.DrawString(s1, FontArialReg9, SolidB(3), CSng((intPaperWidth + leftmargin + rightmargin) / 2), intYPosition, centerFormat)
                    End If
                    If PoolSettings.SecondaryProfile.Operator.Trim <> "" Then
                        Dim s1 As String = PoolSettings.SecondaryProfile.Operator.Trim
                        Dim stringSize As SizeF = e.Graphics.MeasureString(s1, FontArialReg9, intPaperWidth)
                        intYPosition = CInt(intYPosition + (FontArialReg9.Height * (sng_LineSpaceRed)))
                        e.Graphics.DrawString(s1, FontArialReg9, SolidB(4), CSng((intPaperWidth + leftmargin + rightmargin) / 2), intYPosition, centerFormat)
                        sng_LineSpaceRed = 1
                    End If
                    ' Technician and notes share one line, joined by "  -  " when both are
                    ' present.
                    If PoolSettings.SecondaryProfile.Technician.Trim <> "" Or PoolSettings.SecondaryProfile.Notes.Trim <> "" Then
                        Dim s1 As String = Nothing
                        If PoolSettings.SecondaryProfile.Technician.Trim <> "" And PoolSettings.SecondaryProfile.Notes.Trim <> "" Then
                            s1 = PoolSettings.SecondaryProfile.Technician.Trim & "  -  " & PoolSettings.SecondaryProfile.Notes.Trim
                        ElseIf PoolSettings.SecondaryProfile.Technician.Trim <> "" Then
                            s1 = PoolSettings.SecondaryProfile.Technician.Trim
                        ElseIf PoolSettings.SecondaryProfile.Notes.Trim <> "" Then
                            s1 = PoolSettings.SecondaryProfile.Notes.Trim
                        End If
                        Dim stringSize As SizeF = e.Graphics.MeasureString(s1, FontArialReg9, intPaperWidth)
                        intYPosition = CInt(intYPosition + (FontArialReg9.Height * (sng_LineSpaceRed)))
                        e.Graphics.DrawString(s1, FontArialReg9, SolidB(5), CSng((intPaperWidth + leftmargin + rightmargin) / 2), intYPosition, centerFormat)
                        sng_LineSpaceRed = 1
                    End If
                    ' Tags, models and equipment each print as a label followed by one or both
                    ' values, joined by " / " when both are filled.
                    If PoolSettings.SecondaryProfile.Tags(0).Trim <> "" Or PoolSettings.SecondaryProfile.Tags(1).Trim <> "" Then
                        Dim s1 As String = Nothing
                        If PoolSettings.SecondaryProfile.Tags(0).Trim <> "" And PoolSettings.SecondaryProfile.Tags(1).Trim <> "" Then
                            s1 = Utilities.GetLocalizedString("T0288") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Tags(0).Trim & " / " & PoolSettings.SecondaryProfile.Tags(1).Trim
                        ElseIf PoolSettings.SecondaryProfile.Tags(0).Trim <> "" Then
                            s1 = Utilities.GetLocalizedString("T0288") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Tags(0).Trim
                        ElseIf PoolSettings.SecondaryProfile.Tags(1).Trim <> "" Then
                            s1 = Utilities.GetLocalizedString("T0288") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Tags(1).Trim
                        End If
                        Dim stringSize As SizeF = e.Graphics.MeasureString(s1, FontArialReg9, intPaperWidth)
                        intYPosition = CInt(intYPosition + (FontArialReg9.Height * (sng_LineSpaceRed)))
                        e.Graphics.DrawString(s1, FontArialReg9, SolidB(7), CSng((intPaperWidth + leftmargin + rightmargin) / 2), intYPosition, centerFormat)
                        sng_LineSpaceRed = 1
                    End If
                    If PoolSettings.SecondaryProfile.Models(0).Trim <> "" Or PoolSettings.SecondaryProfile.Models(1).Trim <> "" Then
                        Dim s1 As String = Nothing
                        If PoolSettings.SecondaryProfile.Models(0).Trim <> "" And PoolSettings.SecondaryProfile.Models(1).Trim <> "" Then
                            s1 = Utilities.GetLocalizedString("T0289") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Models(0).Trim & " / " & PoolSettings.SecondaryProfile.Models(1).Trim
                        ElseIf PoolSettings.SecondaryProfile.Models(0).Trim <> "" Then
                            s1 = Utilities.GetLocalizedString("T0289") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Models(0).Trim
                        ElseIf PoolSettings.SecondaryProfile.Models(1).Trim <> "" Then
                            s1 = Utilities.GetLocalizedString("T0289") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Models(1).Trim
                        End If
                        Dim stringSize As SizeF = e.Graphics.MeasureString(s1, FontArialReg9, intPaperWidth)
                        intYPosition = CInt(intYPosition + (FontArialReg9.Height * (sng_LineSpaceRed)))
                        e.Graphics.DrawString(s1, FontArialReg9, SolidB(8), CSng((intPaperWidth + leftmargin + rightmargin) / 2), intYPosition, centerFormat)
                        sng_LineSpaceRed = 1
                    End If
                    If PoolSettings.SecondaryProfile.Equipment(0).Trim <> "" Or PoolSettings.SecondaryProfile.Equipment(1).Trim <> "" Then
                        Dim s1 As String = Nothing
                        If PoolSettings.SecondaryProfile.Equipment(0).Trim <> "" And PoolSettings.SecondaryProfile.Equipment(1).Trim <> "" Then
                            s1 = Utilities.GetLocalizedString("T0290") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Equipment(0).Trim & " / " & PoolSettings.SecondaryProfile.Equipment(1).Trim
                        ElseIf PoolSettings.SecondaryProfile.Equipment(0).Trim <> "" Then
                            s1 = Utilities.GetLocalizedString("T0290") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Equipment(0).Trim
                        ElseIf PoolSettings.SecondaryProfile.Equipment(1).Trim <> "" Then
                            s1 = Utilities.GetLocalizedString("T0290") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Equipment(1).Trim
                        End If
                        Dim stringSize As SizeF = e.Graphics.MeasureString(s1, FontArialReg9, intPaperWidth)
                        intYPosition = CInt(intYPosition + (FontArialReg9.Height * (sng_LineSpaceRed)))
                        e.Graphics.DrawString(s1, FontArialReg9, SolidB(9), CSng((intPaperWidth + leftmargin + rightmargin) / 2), intYPosition, centerFormat)
                        sng_LineSpaceRed = 1
                    End If
                    If PoolSettings.SecondaryProfile.Manufacturer.Trim <> "" Then
                        Dim s1 As String = Utilities.GetLocalizedString("T0291") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Manufacturer.Trim
                        Dim stringSize As SizeF = e.Graphics.MeasureString(s1, FontArialReg9, intPaperWidth)
                        intYPosition = CInt(intYPosition + (FontArialReg9.Height * (sng_LineSpaceRed)))
                        e.Graphics.DrawString(s1, FontArialReg9, SolidB(10), CSng((intPaperWidth + leftmargin + rightmargin) / 2), intYPosition, centerFormat)
                        sng_LineSpaceRed = 1
                    End If
                    If PoolSettings.SecondaryProfile.Serial.Trim <> "" Then
                        Dim s1 As String = Utilities.GetLocalizedString("T0292") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Serial.Trim
                        Dim stringSize As SizeF = e.Graphics.MeasureString(s1, FontArialReg9, intPaperWidth)
                        intYPosition = CInt(intYPosition + (FontArialReg9.Height * (sng_LineSpaceRed)))
                        e.Graphics.DrawString(s1, FontArialReg9, SolidB(11), CSng((intPaperWidth + leftmargin + rightmargin) / 2), intYPosition, centerFormat)
                        sng_LineSpaceRed = 1
                    End If
                    Dim FontArialUnder9 As New Drawing.Font(PoolSettings.CurrentOptions.Heading, PoolSettings.CurrentOptions.HeadingSize, FontStyle.Bold)
                    If PoolSettings.SecondaryProfile.Installer.Trim <> "" Then
                        ' The step before the installer line depends on its own line count: no
                        ' vbCr gives 1.3 heights, one gives 1.9, and two or more give 2.6. A
                        ' centred block is positioned by its middle, so taller blocks need a
                        ' larger step.
                        Dim intLineNoCount As Integer = InStr(PoolSettings.SecondaryProfile.Installer.Trim, vbCr)
                        If intLineNoCount > 0 Then
                            sng_LineSpaceRed = 1.9
                            intLineNoCount = intLineNoCount + 1
                            intLineNoCount = InStr(intLineNoCount, PoolSettings.SecondaryProfile.Installer.Trim, vbCr)
                            If intLineNoCount > 0 Then
                                sng_LineSpaceRed = 2.6
                            End If
                        Else
                            sng_LineSpaceRed = 1.3
                        End If
                        Dim s1 As String = PoolSettings.SecondaryProfile.Installer.Trim
                        Dim stringSize As SizeF = e.Graphics.MeasureString(s1, FontArialUnder9, intPaperWidth)
                        intYPosition = CInt(intYPosition + (FontArialUnder9.Height * (sng_LineSpaceRed)))
                        e.Graphics.DrawString(s1, FontArialUnder9, SolidB(12), CSng((intPaperWidth + leftmargin + rightmargin) / 2), intYPosition, centerFormat)
                        sng_LineSpaceRed = 1
                    End If
                    ' The body starts one bold line height plus 50 below the last header line.
                    intYPosition = CInt(intYPosition + ((FontArialUnder9.Height * (sng_LineSpaceRed)) + 50))
                    CompanyFontSlogan.Dispose()
                    FontArialReg9.Dispose()
                    FontArialUnder9.Dispose()
                Catch ex As Exception
                End Try
                CompanyFont.Dispose()
                centerFormat.Dispose()
                Sb_LogocolorBrush.Dispose()
                format_rPrint.Dispose()
            End If
        End If
        ' When no header was drawn, on later pages or on a first page without ShowRowNumbers, the
        ' body starts at RemarksWidth.
        If PoolSettings.LastSaveTicks > 1 Or (PoolSettings.LastSaveTicks = 1 And PoolSettings.CurrentOptions.ShowRowNumbers = False) Then intYPosition = CInt(PoolSettings.CurrentOptions.RemarksWidth / intIncrementof_engUnitadd)
        Dim strLogoAndLineHeadingText As String = ""
        ' Customer lines are added when ShowUnits is on and a customer is active. The State2 text
        ' is included only next to a phone number, and only when it is neither empty nor the X013
        ' text in parentheses.
        If PoolSettings.CurrentOptions.ShowUnits = True Then
            If PoolSettings.ActiveCustomer.CustomerId > 0 Then
                If PoolSettings.ActiveCustomer.Street2.Trim <> "" Then strLogoAndLineHeadingText = strLogoAndLineHeadingText & PoolSettings.ActiveCustomer.Street2 & vbNewLine
                If PoolSettings.ActiveCustomer.Mobile.Trim <> "" Or PoolSettings.ActiveCustomer.Phone2.Trim <> "" Then
                    If PoolSettings.ActiveCustomer.State2.Trim <> "(" & Utilities.GetLocalizedString("X013") & ")" And PoolSettings.ActiveCustomer.State2.Trim <> "" Then strLogoAndLineHeadingText = strLogoAndLineHeadingText & PoolSettings.ActiveCustomer.State2 & " "
                    If PoolSettings.ActiveCustomer.Mobile.Trim <> "" Then strLogoAndLineHeadingText = strLogoAndLineHeadingText & PoolSettings.ActiveCustomer.Mobile & " "
                    If PoolSettings.ActiveCustomer.Phone2.Trim <> "" Then strLogoAndLineHeadingText = strLogoAndLineHeadingText & PoolSettings.ActiveCustomer.Phone2
                    strLogoAndLineHeadingText = strLogoAndLineHeadingText & vbNewLine
                End If
                If PoolSettings.ActiveCustomer.Company2.Trim <> "" Then strLogoAndLineHeadingText = strLogoAndLineHeadingText & PoolSettings.ActiveCustomer.Company2 & vbNewLine & vbNewLine
            End If
        End If

        ' With ShowRemarks on, the pool number, name and volume are added when the customer has
        ' pools and the volume box holds a positive number; without pools, only the volume is
        ' added, with VolumeUnitLabel as its unit. Volumes below 25 in unit 2 keep two decimals;
        ' others are grouped without decimals, so 1234 prints as 1,234. A box that does not parse
        ' adds nothing.
        If PoolSettings.CurrentOptions.ShowRemarks = True Then
            If PoolSettings.ActiveCustomer.PoolCount > 0 Then
                Try
                    Dim decPoolVolume As Decimal = CDec(PoolVolumeBox.Text)
                    If decPoolVolume > 0 Then
                        strLogoAndLineHeadingText = strLogoAndLineHeadingText & _
                            Utilities.GetLocalizedString("T0294") & PoolSettings.SpaceText & PoolSettings.CustomerProfiles(CInt(App.Forms.MainForm.SecondNumericUpDown2.Value)).Number & vbNewLine & _
                            Utilities.GetLocalizedString("T0295") & PoolSettings.SpaceText & PoolSettings.CustomerProfiles(CInt(App.Forms.MainForm.SecondNumericUpDown2.Value)).Name & vbNewLine
                        If PoolSettings.SecondaryProfile.MainParameters.Volume_Main = 2 And decPoolVolume < 25 Then
                            strLogoAndLineHeadingText = strLogoAndLineHeadingText & Utilities.GetLocalizedString("T0296") & PoolSettings.SpaceText & Format(decPoolVolume, "#,##0.00") & " " & PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.MainParameters.Volume_Main)
                        Else
                            strLogoAndLineHeadingText = strLogoAndLineHeadingText & Utilities.GetLocalizedString("T0296") & PoolSettings.SpaceText & Format(decPoolVolume, "#,##0") & " " & PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.MainParameters.Volume_Main)
                        End If
                        strLogoAndLineHeadingText = strLogoAndLineHeadingText & vbNewLine & vbNewLine
                    End If
                Catch ex As Exception
                End Try
            Else
                Try
                    If PoolSettings.SecondaryProfile.MainParameters.Volume_Main = 2 And CSng(PoolVolumeBox.Text) < 25 Then
                        strLogoAndLineHeadingText = strLogoAndLineHeadingText & Utilities.GetLocalizedString("T0296") & PoolSettings.SpaceText & Format(CDec(PoolVolumeBox.Text), "#,##0.00") & " " & VolumeUnitLabel.Text
                    Else
                        strLogoAndLineHeadingText = strLogoAndLineHeadingText & Utilities.GetLocalizedString("T0296") & PoolSettings.SpaceText & Format(CDec(PoolVolumeBox.Text), "#,##0") & " " & VolumeUnitLabel.Text
                    End If
                    strLogoAndLineHeadingText = strLogoAndLineHeadingText & vbNewLine & vbNewLine
                Catch ex As Exception
                End Try
            End If
        End If

        ' The initial value is printed only when its box is visible, that is, in difference mode.
        If InitialFreeClBox.Visible = True Then
            strLogoAndLineHeadingText = strLogoAndLineHeadingText & InitialFreeClLabel.Text & ": " & InitialFreeClBox.Text & " " & InitialFreeClUnitLabel.Text & vbNewLine
            strLogoAndLineHeadingText = strLogoAndLineHeadingText & IncreaseOrTargetLabel.Text & ": " & IncreaseOrTargetBox.Text & " " & IncreaseOrTargetUnitLabel.Text
        Else
            strLogoAndLineHeadingText = strLogoAndLineHeadingText & IncreaseOrTargetLabel.Text & ": " & IncreaseOrTargetBox.Text & " " & IncreaseOrTargetUnitLabel.Text
        End If
        strLogoAndLineHeadingText = strLogoAndLineHeadingText & vbNewLine & vbNewLine & vbNewLine

        ' Later pages start the body at RemarksWidth.
        If PoolSettings.LastSaveTicks > 1 Then intYPosition = PoolSettings.CurrentOptions.RemarksWidth
        format_rPrint = New StringFormat(StringFormatFlags.LineLimit)

        Dim printRest_font As Drawing.Font
        ' The body font comes from the Suffix settings and is bold when ShowSuffix is on.
        If PoolSettings.CurrentOptions.ShowSuffix = False Then
            printRest_font = New Drawing.Font(PoolSettings.CurrentOptions.Suffix, PoolSettings.CurrentOptions.SuffixSize, Drawing.FontStyle.Regular)
        Else
            printRest_font = New Drawing.Font(PoolSettings.CurrentOptions.Suffix, PoolSettings.CurrentOptions.SuffixSize, Drawing.FontStyle.Bold)
        End If

        With CType(ReportDocument.DefaultPageSettings.Clone(), System.Drawing.Printing.PageSettings)
            If .Landscape = False Then
                ' Writes the body start into a copy of DefaultPageSettings, so the page rectangle
                ' below begins under the header and the document keeps its own top margin.
                .Margins.Top = intYPosition
                intPaperHeight = .PaperSize.Height - .Margins.Top - .Margins.Bottom
                intPaperWidth = .PaperSize.Width - .Margins.Left - .Margins.Right
                leftmargin = .Margins.Left
                rightmargin = .Margins.Right
                intMargin_y = .Margins.Top
            Else
                .Margins.Top = intYPosition
                intPaperHeight = .PaperSize.Width - .Margins.Top - .Margins.Bottom
                intPaperWidth = .PaperSize.Height - .Margins.Left - .Margins.Right
                leftmargin = .Margins.Left
                rightmargin = .Margins.Right
                intMargin_y = .Margins.Top
            End If
        End With
        PrintRect = New RectangleF(leftmargin, intMargin_y, intPaperWidth, intPaperHeight)

        Dim linesFilled As Integer
        Dim charFitted As Integer

        ' With LineLimit, MeasureString reports in charFitted how many characters, counted from
        ' prevCharFitted + 1 (Mid is 1-based), fit as whole lines in the page rectangle.
        e.Graphics.MeasureString(Mid(strLogoAndLineHeadingText & ResultBox.Text & strAdditionalRecommendations, prevCharFitted + 1), _
            printRest_font, New SizeF(intPaperWidth, intPaperHeight), _
            format_rPrint, charFitted, linesFilled)
        'Note that if the last character is being used for word splitting then the word can be safely word-wrapped. 
        Dim i_down As Integer = 0
        ' Backing off starts when text remains and the fitted part does not end with a space
        ' followed by another space. It walks back from the last fitted character to the nearest
        ' space or period, but never past the start of this page's text. With 400 characters
        ' fitted and the 400th three letters into a word, i_down ends at 3 and 397 characters are
        ' drawn.
        If (Not Mid(strLogoAndLineHeadingText & ResultBox.Text & strAdditionalRecommendations, prevCharFitted + charFitted, 1) = " " _
            Or Not Mid(strLogoAndLineHeadingText & ResultBox.Text & strAdditionalRecommendations, prevCharFitted + charFitted + 1, 1) = " ") _
            AndAlso prevCharFitted + charFitted < strLogoAndLineHeadingText.Length + ResultBox.Text.Length + strAdditionalRecommendations.Length Then
            Do While Not Mid(strLogoAndLineHeadingText & ResultBox.Text & strAdditionalRecommendations, prevCharFitted + charFitted - i_down, 1) = " " And _
                    Not Mid(strLogoAndLineHeadingText & ResultBox.Text & strAdditionalRecommendations, prevCharFitted + charFitted - i_down, 1) = "."
                i_down = i_down + 1
                If charFitted = i_down Then Exit Do
            Loop
        End If

        ' Only the kept part is drawn, and prevCharFitted moves past it, so the next page begins
        ' at the first character not yet printed.
        e.Graphics.DrawString(Mid(strLogoAndLineHeadingText & ResultBox.Text & strAdditionalRecommendations, prevCharFitted + 1, charFitted - i_down), _
                             printRest_font, Drawing.Brushes.Black, PrintRect, format_rPrint)
        prevCharFitted = prevCharFitted + (charFitted - i_down)
        printRest_font.Dispose()
        format_rPrint.Dispose()

        ' More pages are requested while characters remain; after the last page, prevCharFitted
        ' goes back to 0 for the next print job.
        If prevCharFitted < strLogoAndLineHeadingText.Length + ResultBox.Text.Length + strAdditionalRecommendations.Length Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
            prevCharFitted = 0
        End If
    End Sub

#End Region

#Region "FrameClosed"
    Private Sub ChlorineDosageForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Clears the flag Load set, marking this form closed again.
        PoolSettings.IsSelected = False
    End Sub
#End Region

#Region "FrameClosing"
    Private Sub ChlorineDosageForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Writes the options record (record 1 of file number 6) only when the difference/increase
        ' mode was changed since Load.
        If blnChangeProduct <> PoolSettings.CurrentOptions.ShowDates Then
            FilePut(6, PoolSettings.CurrentOptions, 1)
        End If
    End Sub
#End Region

#Region "FrameLoadStarts"
    ''' <summary>
    ''' Public; sets the mode radio from ShowDates. Checking DifferenceRadio runs its handler, which
    ''' writes the same ShowDates value back and lays out the difference-mode controls.
    ''' </summary>
    Public Sub ConfigurationPrintOptionsChlorineDosageRadioButtons()
        If PoolSettings.CurrentOptions.ShowDates = True Then
            DifferenceRadio.Checked = PoolSettings.CurrentOptions.ShowDates
        ElseIf PoolSettings.CurrentOptions.ShowDates = False Then
            IncreaseRadio.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Order matters. blnChangeProduct takes ShowDates before the radios are set, because the radio
    ''' handlers write ShowDates. Captions, grid columns and rows are built next, then TimerTotal is
    ''' chosen from the row count. Errors from applying the saved margins are ignored, leaving the
    ''' document's defaults. Sizing is left to ResizeTimer, so it runs on the timer's first tick
    ''' after Load returns; with IsDirty set, font scaling and AutoSize are turned on first.
    ''' </summary>
    Private Sub ChlorineDosageForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If PoolSettings.IsDirty Then
            Me.AutoScaleMode = Windows.Forms.AutoScaleMode.Font
            Me.AutoSize = True
        End If
        Utilities.CenterFormOnParent(Me)
        Me.Text = Utilities.GetLocalizedString("T0359")
        PoolSettings.IsSelected = True
        blnChangeProduct = PoolSettings.CurrentOptions.ShowDates

        ConfigurationPrintOptionsChlorineDosageRadioButtons()
        EditSaveButton.Image = IconImages.Images(0)
        Language_and_Units()
        SetupProductGrid()
        LoadProductGrid()
        If ProductGrid.RowCount = 0 Then
            TimerTotal = 31
        ElseIf ProductGrid.RowCount = 1 Then
            TimerTotal = 9
        ElseIf ProductGrid.RowCount < 4 Then
            TimerTotal = 7
        Else
            TimerTotal = 1
        End If
        Try
            ReportDocument.DefaultPageSettings.Margins.Top = PoolSettings.CurrentOptions.RemarksWidth
            ReportDocument.DefaultPageSettings.Margins.Left = PoolSettings.CurrentOptions.RemarksRows
            ReportDocument.DefaultPageSettings.Margins.Right = PoolSettings.CurrentOptions.RemarksIndent
            ReportDocument.DefaultPageSettings.Margins.Bottom = PoolSettings.CurrentOptions.RemarksSpacing
        Catch ex As Exception

        End Try
        ResizeTimer.Enabled = True
    End Sub

    Private Sub ChemicalNameCombo_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles ChemicalNameCombo.KeyPress
        ' Typing is swallowed, so chemical names can only be chosen from the list and the text
        ' always matches a summary Code.
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Sets up the add panel from the first summary whose Code matches the chosen chemical. It
    ''' fills OtherChemNamesLabel for one timer interval, the appearance list, a preset
    ''' concentration and a preset appearance. Every summary checked before the match clears the
    ''' appearance list and hides the weight box, so when nothing matches the list ends empty.
    ''' </summary>
    Private Sub ChemicalNameCombo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChemicalNameCombo.SelectedIndexChanged
        If ChemicalNameCombo.SelectedIndex > -1 Then
            For i As Integer = 1 To PoolSettings.SummaryCount
                If ChemicalNameCombo.SelectedItem.ToString = PoolSettings.ProductSummaries(i).Code Then
                    OtherChemNamesLabel.Text = PoolSettings.ProductSummaries(i).Sku
                    PhysicalAppearanceCombo.Items.Clear()
                    ' Products not in stock offer only ReadingLabels(1). Others offer
                    ' ReadingLabels(2) up to LastReadingLabelIndex, so item n is label n + 2.
                    If PoolSettings.ProductSummaries(i).InStock = False Then
                        PhysicalAppearanceCombo.Items.Add(PoolSettings.ReadingLabels(1))
                    Else
                        For k As Integer = 2 To PoolSettings.LastReadingLabelIndex
                            PhysicalAppearanceCombo.Items.Add(PoolSettings.ReadingLabels(k))
                        Next
                    End If
                    ' The concentration box is re-enabled before the lookup, so a chemical without
                    ' a rating is editable after one that locked it. A Rating above -1 selects the
                    ' matching list item and locks the box; a Rating of -1 or less selects index
                    ' 80, the first 20.0% entry. If no item matches the rating, the selection is
                    ' left as it was and the box stays enabled.
                    ConcentrationUpDown.Enabled = True
                    If PoolSettings.ProductSummaries(i).Rating > -1 Then
                        For k As Integer = 0 To ConcentrationUpDown.Items.Count - 1
                            If ConcentrationUpDown.Items(k) = Format(PoolSettings.ProductSummaries(i).Rating, "0.0") & "%" Then
                                ConcentrationUpDown.SelectedIndex = k
                                ConcentrationUpDown.Enabled = False
                                ConcentrationUpDown.BackColor = Color.White
                                Exit For
                            End If
                        Next
                    Else
                        ConcentrationUpDown.SelectedIndex = 80
                    End If

                    ' The preset appearance comes from Stock. For a product not in stock, Stock 1
                    ' selects its single item; otherwise the item is Stock − 2, so Stock 6 selects
                    ' item 4 (label 6) and shows the weight box.
                    If PoolSettings.ProductSummaries(i).InStock = False Then
                        PhysicalAppearanceCombo.SelectedIndex = (PoolSettings.ProductSummaries(i).Stock - 1)
                        WeightLabel.Visible = False
                        WeightBox.Visible = False
                    Else
                        PhysicalAppearanceCombo.SelectedIndex = (PoolSettings.ProductSummaries(i).Stock - 2)
                        If PhysicalAppearanceCombo.SelectedIndex >= 4 Then
                            WeightLabel.Visible = True
                            WeightBox.Visible = True
                        Else
                            WeightLabel.Visible = False
                            WeightBox.Visible = False
                        End If
                    End If
                    MessageClearTimer.Enabled = True
                    Exit For
                Else
                    PhysicalAppearanceCombo.Items.Clear()
                    WeightLabel.Visible = False
                    WeightBox.Visible = False
                End If
            Next
        End If
    End Sub

    Private Sub PhysicalAppearanceCombo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles PhysicalAppearanceCombo.KeyDown
        ' Only Up and Down reach the combo, so the appearance can be stepped through but not
        ' typed.
        If e.KeyCode <> Keys.Down And e.KeyCode <> Keys.Up Then e.Handled = True
    End Sub

    Private Sub PhysicalAppearanceCombo_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles PhysicalAppearanceCombo.KeyPress
        e.Handled = True
    End Sub

    Private Sub PhysicalAppearanceCombo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PhysicalAppearanceCombo.SelectedIndexChanged
        ' A one-item list (products not in stock) never shows the weight box; otherwise the box
        ' shows for items 4 and above, which are labels 6 onward.
        If PhysicalAppearanceCombo.SelectedIndex > -1 Then
            If PhysicalAppearanceCombo.Items.Count = 1 Then
                WeightLabel.Visible = False
                WeightBox.Visible = False
            ElseIf PhysicalAppearanceCombo.Items.Count > 1 Then
                If PhysicalAppearanceCombo.SelectedIndex >= 4 Then
                    WeightLabel.Visible = True
                    WeightBox.Visible = True
                Else
                    WeightLabel.Visible = False
                    WeightBox.Visible = False
                End If
            End If
        End If
    End Sub

    Private Sub ConcentrationUpDown_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles ConcentrationUpDown.KeyPress
        ' Typing is blocked so the text is always one of the listed "0.0%" values, which
        ' SaveDosageToArray parses after stripping the "%".
        e.Handled = True
    End Sub

#End Region

End Class
