''' <summary>
''' The customer window's jobs, run from the MDI's customer button as a user runs them: the tests fill the
''' window's controls, press its buttons and read what the windows show, after a restart where data is stored.
''' </summary>
Public Class CustomerTests
    Implements IDisposable

    ''' <summary>
    ''' The customer window in use. Each Restart returns a new instance, so every use after a
    ''' restart must go through this field again.
    ''' </summary>
    Private w As MainForm

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test begins from a fresh start at the
    ''' customer window, and Dispose closes all windows afterwards.
    ''' </summary>
    Public Sub New()
        TestHost.FreshStart()
        w = Restart()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        TestHost.CloseAll()
    End Sub

    ''' <summary>Closes everything and starts again as a new process, at the MDI's customer button.</summary>
    Private Function Restart() As MainForm
        ' The MDI's fourth button is what opens the customer window after the restart.
        TestHost.Restart().FourthButton.PerformClick()
        Return My.Forms.MainForm
    End Function

    ''' <summary>Types into a box and leaves it, as the user does (its LostFocus handler runs).</summary>
    Private Sub Enter(box As TextBox, text As String)
        box.Focus()
        box.Text = text
        ' Moving focus to another control makes the box's LostFocus handler run, which formats
        ' values such as 7.5 into 7.50.
        w.FirstComboBox.Focus()
    End Sub

    ''' <summary>Fills number, company, last name and the first pool, then presses Save; returns the message boxes shown.</summary>
    Private Function SaveCustomer(number As String, company As String, lastName As String) As List(Of String)
        w.FirstInputBox.Text = number
        w.MainTextBox.Text = company
        ' The last-name box is the one named txtName, as the search test reads it back.
        w.FourthTextBox2.Text = lastName
        w.ThirdTextBox2.Text = "Garden"
        Enter(w.FourthTextBox, "60")
        ' OK answers any message the save shows, and the returned list tells a caller whether the
        ' save refused.
        Return Click(w.FirstToolButton, DialogResult.OK)
    End Function

    ''' <summary>Presses a tool button; the message boxes it shows get the answers (No by default); returns their texts.</summary>
    Private Function Click(button As ToolStripItem, ParamArray answers() As DialogResult) As List(Of String)
        ' With no answers given, every message box is answered No.
        Return TestHost.Answering(If(answers.Length = 0, {DialogResult.No}, answers), Sub() button.PerformClick())
    End Function

    ''' <summary>Opens the search from the Find button, picks the entry at the index and loads it.</summary>
    Private Function Find(index As Integer) As CustomerSearchForm
        Click(w.FifthToolButton)
        Dim search = My.Forms.CustomerSearchForm
        search.CustomerComboBox.SelectedIndex = index
        search.SearchButton.PerformClick()
        Return search
    End Function

    <Fact>
    Public Sub LoadShowsListsAndTheNextFreeNumber()
        Assert.Equal(4, w.SelectionComboBox.Items.Count)
        Assert.True(IO.File.Exists(Application.StartupPath & "\" & PoolSettings.ResourceName20))
        Assert.Equal({4, 9, 3, 5, 4, 4, 5, 3, 5}, {w.FirstComboBox, w.SecondComboBox, w.ThirdComboBox, w.FourthComboBox, w.FifthComboBox, w.SixthComboBox, w.SeventhComboBox, w.EighthComboBox, w.NinthComboBox}.Select(Function(c) c.Items.Count))
        Assert.Equal(1, w.PageComboBox.Items.Count)
        ' With the option on, the number box offers the next free number. It is 1 before any save
        ' and 2 after customer 1 is saved and the program restarts, and the option itself is
        ' stored.
        w.OptionCheckBox.Checked = True
        Assert.Equal("1", w.FirstInputBox.Text)
        SaveCustomer(w.FirstInputBox.Text, "Acme", "Smith")
        w = Restart()
        Assert.True(w.OptionCheckBox.Checked)
        Assert.Equal("2", w.FirstInputBox.Text)
    End Sub

    <Fact>
    Public Sub SavesACustomerWithTwoPools()
        w.FirstInputBox.Text = "12"
        w.MainTextBox.Text = "Acme"
        w.ThirdTextBox2.Text = "Garden"
        Enter(w.FourthTextBox, "60")
        ' NextButton starts a second pool, and its name and volume are typed into the same boxes.
        Click(w.NextButton)
        w.ThirdTextBox2.Text = "Indoor"
        Enter(w.FourthTextBox, "30")
        Click(w.FirstToolButton)
        Assert.Equal(" T0603 ", w.TwentySecondLabel2.Text)
        w = Restart()
        ' With no last name the entry reads " - Acme [12]". Trimming spaces and dashes leaves
        ' "Acme [12]".
        Assert.Equal("Acme [12]", Find(0).CustomerComboBox.Text.Trim(" "c, "-"c))
        Assert.Equal(2, w.SecondNumericUpDown2.Maximum)
        w.SecondNumericUpDown2.Value = 2
        ' NoteTextBox shows the chosen pool's number.
        Assert.Equal({"Indoor", "30", "2"}, {w.ThirdTextBox2.Text, w.FourthTextBox.Text, w.NoteTextBox.Text})
    End Sub

    <Fact>
    Public Sub SaveRefusesBadNumbersAMissingNameAndADuplicate()
        ' An empty name, number 0 and number 10000 each raise a different key. The valid save
        ' after them shows no message.
        Assert.Contains("M088", SaveCustomer("5", "", "")(0))
        Assert.Contains("M084", SaveCustomer("0", "Acme", "")(0))
        Assert.Contains("M085", SaveCustomer("10000", "Acme", "")(0))
        Assert.Empty(SaveCustomer("5", "Acme", ""))
        ' The new-customer button clears the window, answering No to its save question.
        Click(w.ThirdToolButton)
        ' Reusing number 5 for another customer is refused.
        Assert.Contains("M089", SaveCustomer("5", "Other", "")(0))
        Click(w.ThirdToolButton)
        Find(0)
        ' Once customer 5 is loaded, saving it under number 6 is refused, and the number box and
        ' customer count stay as they were.
        Assert.Contains("M080", SaveCustomer("6", "Acme Ltd", "")(0))
        Assert.Equal("5", w.FirstInputBox.Text)
        Assert.Equal(1, PoolSettings.CurrentCounters.CustomerCount)
    End Sub

    <Fact>
    Public Sub NewCustomerAsksToSaveClearsAndTakesTheNextNumber()
        w.OptionCheckBox.Checked = True
        SaveCustomer(w.FirstInputBox.Text, "Acme", "Smith")
        w.MainTextBox.Text = "Acme Ltd"
        Assert.Equal({"M096"}, Click(w.ThirdToolButton))
        Assert.Equal({"", "", "2", " T0645 "}, {w.MainTextBox.Text, w.FourthTextBox2.Text, w.FirstInputBox.Text, w.TwentySecondLabel2.Text})
    End Sub

    <Fact>
    Public Sub FindListsLiveCustomersSortedAndFilteredAndFillsEveryField()
        ' A lambda rather than an array, so each call reads the boxes of the current window after
        ' Restart replaces it. Each box first gets its own Name as text, so after the load each
        ' must show its own name again, except txtName, which the save overwrote with Zeta.
        Dim fields = Function() {w.FifthTextBox2, w.ThirdTextBox, w.FourthTextBox2, w.ThirteenthTextBox, w.EighthTextBox, w.NinthTextBox, w.TenthTextBox, w.EleventhTextBox, w.TwelfthTextBox}
        For Each box In fields()
            box.Text = box.Name
        Next
        w.SelectionComboBox.SelectedIndex = 1
        SaveCustomer("3", "", "Zeta")
        Click(w.ThirdToolButton)
        SaveCustomer("4", "Acme", "Brown")
        w = Restart()
        Click(w.FifthToolButton)
        Dim search = My.Forms.CustomerSearchForm
        ' The default order is last name, company, then number. The first name comes from the box
        ' named txtFirstName.
        Assert.Equal({"Brown - Acme [4]", "Zeta txtFirstName [3]"}, search.CustomerComboBox.Items.Cast(Of String))
        search.SortCompanyFamilyNFirstNRadio.Checked = True
        ' Company-first sorting puts the entry without a company first, led by " - ".
        Assert.Equal({" - Zeta txtFirstName [3]", "Acme - Brown [4]"}, search.CustomerComboBox.Items.Cast(Of String))
        search.ShowCorporateRadio.Checked = True
        ' The corporate filter keeps only the entry with a company. The private filter then keeps
        ' only customer 3.
        Assert.Equal({"Acme - Brown [4]"}, search.CustomerComboBox.Items.Cast(Of String))
        search.ShowPrivateRadio.Checked = True
        search.CustomerComboBox.SelectedIndex = 0
        ' The pool spinner is moved before the load, and loading must reset it to pool 1.
        w.FirstNumericUpDown2.Value = 2
        search.SearchButton.PerformClick()
        Assert.Equal({"3", "", "X021", "1"}, {w.FirstInputBox.Text, w.MainTextBox.Text, w.SelectionComboBox.Text, CStr(w.FirstNumericUpDown2.Value)})
        Assert.Equal(fields().Select(Function(b) If(b.Name = "txtName", "Zeta", b.Name)), fields().Select(Function(b) b.Text))
        Assert.Equal({"Garden", "60"}, {w.ThirdTextBox2.Text, w.FourthTextBox.Text})
    End Sub

    <Fact>
    Public Sub ContactGroupsVolumeAndFilterCapacityAreStored()
        ' The spinner picks a contact group. Group 2 gets Office and 555-2, then group 1 gets
        ' 555-1, and each group must keep its own values.
        w.FirstNumericUpDown2.Value = 2
        w.FirstTextBox.Text = "Office"
        w.SecondTextBox.Text = "555-2"
        w.FirstNumericUpDown2.Value = 1
        Enter(w.SecondTextBox, "555-1")
        Assert.Equal(Color.Gold, w.ThirdLabel.BackColor)
        Assert.Equal(3, w.FourthNumericUpDown.Maximum)
        w.SecondRadioButton.Checked = True
        Assert.True(w.PageScrollBar.Visible And Not w.ValueScrollBar2.Visible)
        Enter(w.FifthTextBox, "7.5")
        Assert.Equal("7.50", w.FifthTextBox.Text)
        Assert.True(w.SecondOptionButton.Checked)
        SaveCustomer("9", "Acme", "")
        ' OnScroll is invoked through reflection with thumb position 20000, which the window turns
        ' into a volume of 200, that is 20000 / 100.
        GetType(ScrollBar).GetMethod("OnScroll", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(w.PageScrollBar, {New ScrollEventArgs(ScrollEventType.ThumbPosition, 20000)})
        Assert.Equal("200", w.FourthTextBox.Text)
        ' This second save stores the scrolled volume, answering No to any message.
        Click(w.FirstToolButton)
        w = Restart()
        Find(0)
        Assert.Equal({"200", "7.50", "555-1"}, {w.FourthTextBox.Text, w.FifthTextBox.Text, w.SecondTextBox.Text})
        w.FirstNumericUpDown2.Value = 2
        Assert.Equal({"Office", "555-2"}, {w.FirstTextBox.Text, w.SecondTextBox.Text})
    End Sub

    <Fact>
    Public Sub WaterBalanceShowsTheChosenPoolsFilterCapacityInBothColumns()
        w.FirstInputBox.Text = "12"
        w.MainTextBox.Text = "Acme"
        w.ThirdTextBox2.Text = "Garden"
        Enter(w.FourthTextBox, "60")
        Enter(w.FifthTextBox, "7.5")
        Click(w.NextButton)
        w.ThirdTextBox2.Text = "Indoor"
        Enter(w.FourthTextBox, "30")
        Enter(w.FifthTextBox, "3")
        Click(w.FirstToolButton)
        ' The water-balance window opens from the MDI's second button. Pool 1 is then chosen in
        ' the customer window, and both columns must show that pool's 7.50, not pool 2's 3.
        My.Forms.MainForm3.SecondButton.PerformClick()
        Application.DoEvents()
        w.SecondNumericUpDown2.Value = 1
        Dim balance = My.Forms.PoolChemistryForm
        Assert.Equal({"7.50", "7.50"}, {balance.lblPpumpcapacityMain.Text, balance.lblPpumpcapacitySecond.Text})
    End Sub

    <Fact>
    Public Sub AVolumeJustBelowTheFirstSliderRangeIsKept()
        w.FourthTextBox.Text = "4.6"
        ' The private handler is called directly with the box as sender. Record.Exception catches
        ' the reflection-wrapped exception, so the test can check that none was thrown.
        Dim thrown = Record.Exception(Sub() GetType(MainForm).GetMethod("ApplyAmountToGroups", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(w, {w.FourthTextBox, EventArgs.Empty}))
        ' The text is read before Close, which is answered No.
        Dim shown = w.FourthTextBox.Text
        TestHost.Answering({DialogResult.No}, Sub() w.Close())
        Assert.Null(thrown)
        Assert.Equal("4.60", shown)
    End Sub

    <Fact>
    Public Sub AddsAndRemovesPools()
        ' NextButton before the first save leaves the pool count at 1.
        Click(w.NextButton)
        Assert.Equal(1, w.SecondNumericUpDown2.Maximum)
        SaveCustomer("7", "Acme", "")
        Click(w.NextButton)
        Assert.Equal({"2 / 2", "2", ""}, {w.TwentyFourthLabel.Text, w.NoteTextBox.Text, w.ThirdTextBox2.Text})
        w.ThirdTextBox2.Text = "Indoor"
        Enter(w.FourthTextBox, "30")
        Click(w.FirstToolButton)
        Click(w.PreviousButton)
        My.Forms.PoolMemoForm.PoolMemoText.Text = "Pump"
        My.Forms.PoolMemoForm.Close()
        ' After CloseButton removes pool 2, its memo must exist under this Del-prefixed name until
        ' the next save, which deletes it.
        Dim removed = Application.StartupPath & PoolSettings.ResourceName31 & "\DelPM000702.txt"
        Click(w.CloseButton)
        Assert.Equal("1 / 1", w.TwentyFourthLabel.Text)
        Assert.True(IO.File.Exists(removed))
        Click(w.FirstToolButton)
        Assert.False(IO.File.Exists(removed))
        w = Restart()
        Find(0)
        ' Only pool 1, Garden, is reloaded after the restart.
        Assert.Equal({"1", "Garden"}, {CStr(w.SecondNumericUpDown2.Maximum), w.ThirdTextBox2.Text})
    End Sub

    <Fact>
    Public Sub DeleteClosesTheCustomerAndItsMemos()
        SaveCustomer("8", "Acme", "Smith")
        Click(w.FourthToolButton)
        My.Forms.MemoForm.MemoText.Text = "Call back"
        My.Forms.MemoForm.Close()
        ' Closing the memo window writes the customer memo to this file.
        Dim memo = Application.StartupPath & PoolSettings.ResourceName31 & "\CM8.txt"
        Assert.True(IO.File.Exists(memo))
        ' The delete asks once with M098 and is answered Yes. It must clear the window and remove
        ' the memo file, and after a restart the search lists nobody.
        Assert.Equal({"M098"}, Click(w.SecondToolButton, DialogResult.Yes))
        Assert.Equal(" T0646 ", w.TwentySecondLabel2.Text)
        Assert.False(IO.File.Exists(memo))
        w = Restart()
        Click(w.FifthToolButton)
        Assert.Empty(My.Forms.CustomerSearchForm.CustomerComboBox.Items)
    End Sub

    <Fact>
    Public Sub CustomerAndPoolMemosAreSavedAndReloaded()
        SaveCustomer("12", "Acme", "")
        Click(w.FourthToolButton)
        My.Forms.MemoForm.MemoText.Text = "Call back"
        My.Forms.MemoForm.Close()
        Click(w.PreviousButton)
        My.Forms.PoolMemoForm.PoolMemoText.Text = "Sand filter"
        My.Forms.PoolMemoForm.Close()
        w = Restart()
        Find(0)
        ' The customer memo and then the pool memo are opened again from the reloaded customer, so
        ' both files must be read back.
        Click(w.FourthToolButton)
        Click(w.PreviousButton)
        Assert.Equal({"Call back", "Sand filter"}, {My.Forms.MemoForm.MemoText.Text, My.Forms.PoolMemoForm.PoolMemoText.Text})
    End Sub

    ''' <summary>Types a value into a cell of the test-series grid's last row and ends the edit, as the user does.</summary>
    Private Shared Sub EditCell(grid As DataGridView, column As Integer, text As String)
        ' The cell is always taken in the grid's last row, which is the series most recently
        ' added.
        grid.CurrentCell = grid(column, grid.RowCount - 1)
        grid.BeginEdit(True)
        grid.EditingControl.Text = text
        grid.EndEdit()
    End Sub

    <Fact>
    Public Sub TestSeriesAreAddedEditedSavedPrintedAndDeleted()
        SaveCustomer("12", "Acme", "")
        Click(w.SaveButton)
        Dim table = My.Forms.AnalysesTableForm
        table.AddSeriesButton.PerformClick()
        table.OkButton.PerformClick()
        For Each cell In {(2, "1.2"), (3, "1.5"), (6, "7.4"), (7, "100"), (8, "250"), (10, "1000"), (11, "26")}
            EditCell(table.DataGrid, cell.Item1, cell.Item2)
        Next
        ' Column 4 is derived from columns 2 and 3: 1.5 - 1.2 = 0.30. Column 12 is only checked to
        ' be filled.
        Assert.Equal("0.30", table.DataGrid(4, 0).Value)
        Assert.NotEqual("", table.DataGrid(12, 0).Value)
        table.SaveAllButton.PerformClick()
        Assert.Contains("T0310", table.SavedLabel.Text)
        Dim pages As Integer
        ' The handler counts printed pages. OK answers the print dialog.
        AddHandler table.TablePrintDocument.PrintPage, Sub() pages += 1
        TestHost.Answering({DialogResult.OK}, Sub() table.PrintTableButton.PerformClick())
        Assert.Equal(1, pages)
        w = Restart()
        Find(0)
        Click(w.SaveButton)
        table = My.Forms.AnalysesTableForm
        Assert.Equal({"7.40", "0.30"}, {table.DataGrid(6, 0).Value, table.DataGrid(4, 0).Value})
        table.DataGrid.Rows(0).Selected = True
        table.DeleteSeriesButton.PerformClick()
        table.SaveAllButton.PerformClick()
        w = Restart()
        Find(0)
        Click(w.SaveButton)
        Assert.Equal(0, My.Forms.AnalysesTableForm.DataGrid.RowCount)
    End Sub

    <Fact>
    Public Sub SavingAgainInTheSameTableStoresNoSeriesTwiceAndADeleteLasts()
        SaveCustomer("12", "Acme", "")
        Click(w.SaveButton)
        Dim table = My.Forms.AnalysesTableForm
        ' Two series are added, each saved straight after its temperature is typed, so the second
        ' save must not store the first series again.
        For Each temperature In {"26", "20"}
            table.AddSeriesButton.PerformClick()
            table.OkButton.PerformClick()
            EditCell(table.DataGrid, 11, temperature)
            table.SaveAllButton.PerformClick()
        Next
        table.EditSeriesButton.PerformClick()
        ' The last row, the series with temperature 20, is edited to 27, and then row 0 is
        ' deleted. One row must survive with 27, compared on its first two characters only.
        EditCell(table.DataGrid, 11, "27")
        table.DataGrid.Rows(0).Selected = True
        table.DeleteSeriesButton.PerformClick()
        table.SaveAllButton.PerformClick()
        w = Restart()
        Find(0)
        Click(w.SaveButton)
        table = My.Forms.AnalysesTableForm
        Assert.Equal(1, table.DataGrid.RowCount)
        Assert.Equal("27", CStr(table.DataGrid(11, 0).Value).Substring(0, 2))
    End Sub

    <Fact>
    Public Sub PrintsCustomersAllOrSelected()
        SaveCustomer("12", "Acme", "")
        Dim mdi = My.Forms.MainForm3
        mdi.DropDownThree.ShowDropDown()
        ' Item 2 of the print menu opens the print options. With everything selected one page is
        ' printed, and the private trace field must name the customer.
        mdi.DropDownThree.DropDownItems(2).PerformClick()
        Dim options = My.Forms.CustomerPrintOptionsDialog
        options.SelectAllCheckBox.Checked = True
        Dim pages As Integer
        AddHandler options.CustomerPrintDocument.PrintPage, Sub() pages += 1
        TestHost.Answering({DialogResult.OK}, Sub() options.ApplyButton.PerformClick())
        Assert.Equal(1, pages)
        Assert.Contains("Acme", CStr(GetType(CustomerPrintOptionsDialog).GetField("sPrintTrace", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(options)))
        mdi.DropDownThree.ShowDropDown()
        ' Item 1 opens the customer selection. Printing the first checked customer puts its number
        ' 12 into TestDays(1) and shows the options dialog.
        mdi.DropDownThree.DropDownItems(1).PerformClick()
        My.Forms.CustomerSelectionForm.CustomerList.SetItemChecked(0, True)
        My.Forms.CustomerSelectionForm.PrintButton.PerformClick()
        Assert.Equal(12, PoolSettings.TestDays(1))
        Assert.True(My.Forms.CustomerPrintOptionsDialog.Visible)
    End Sub

    <Fact>
    Public Sub CloseAsksToSaveAndNoRestoresRemovedPoolMemos()
        SaveCustomer("12", "Acme", "")
        Click(w.PreviousButton)
        My.Forms.PoolMemoForm.PoolMemoText.Text = "Pump"
        My.Forms.PoolMemoForm.Close()
        Click(w.CloseButton)
        w.MainTextBox.Text = "Other"
        ' The unsaved name change raises M096 on closing, which is answered No. The window hides
        ' and the change is dropped, so Acme comes back after the restart.
        Assert.Equal({"M096"}, TestHost.Answering({DialogResult.No}, Sub() w.Close()))
        Assert.False(w.Visible)
        ' Answering No keeps pool 1's memo under its normal name, even though CloseButton had
        ' removed that pool.
        Assert.True(IO.File.Exists(Application.StartupPath & PoolSettings.ResourceName31 & "\PM001201.txt"))
        w = Restart()
        Find(0)
        Assert.Equal({"Acme", "Garden"}, {w.MainTextBox.Text, w.ThirdTextBox2.Text})
    End Sub
End Class
