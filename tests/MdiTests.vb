''' <summary>
''' The MDI main window's jobs, started past the licence gate: Load, the toolbar, the calculators, print and help
''' menus, the photometer warning and the exit.
''' </summary>
Public Class MdiTests

    ''' <summary>
    ''' Gives the type names of the MDI children in the order MdiChildren lists them, so tests
    ''' compare kinds of window rather than instances; the array assertions below depend on that
    ''' order.
    ''' </summary>
    Private Shared Function Children(mdi As MainForm3) As String()
        Return mdi.MdiChildren.Select(Function(f) f.GetType().Name).ToArray()
    End Function

    ''' <summary>Opens each calculator of the MDI's calculators menu, in the menu's order.</summary>
    Private Shared Sub OpenEveryCalculator(mdi As MainForm3)
        ' The menu is opened before its items are clicked, as a user would open it.
        mdi.DropDownTwo.ShowDropDown()
        ' The items are copied to an array first, so a click that alters the item collection
        ' cannot break the loop; the click order sets the child order asserted in
        ' CalculatorsMenuOpensTheFourCalculators.
        For Each item As ToolStripItem In mdi.DropDownTwo.DropDownItems.Cast(Of ToolStripItem)().ToArray()
            item.PerformClick()
        Next
    End Sub

    <Fact>
    Public Sub LoadCreatesTheDataFilesAndSetsTitleAndTooltips()
        TestHost.FreshStart()
        ' FreshStart before OpenMdi lets Load start from nothing, which is the case where it has
        ' to create the data files checked below.
        Dim mdi As MainForm3 = TestHost.OpenMdi()

        Assert.True(mdi.Visible)
        ' Title and tooltip are compared with their keys as they stand, not with display text.
        Assert.Equal("T0000", mdi.Text)
        Assert.Equal("T0002", mdi.FirstButton.ToolTipText)
        For Each name As String In {PoolSettings.ResourceName01, PoolSettings.ResourceName02, PoolSettings.ResourceName03, PoolSettings.ResourceName04,
                                    PoolSettings.ResourceName05, PoolSettings.ResourceName09, PoolSettings.ResourceName14, PoolSettings.ResourceName15,
                                    PoolSettings.ResourceName16, PoolSettings.ResourceName17, PoolSettings.ResourceName18, PoolSettings.ResourceName19}
            ' Each file is looked for beside the executable; passing the name as the assertion
            ' message shows which file was absent.
            Assert.True(IO.File.Exists(Application.StartupPath & "/" & name), name)
        Next
        ' The ! suffix makes the literal a Single, so it is compared with the table entry Single
        ' to Single.
        Assert.Equal(1.198!, PoolSettings.ChlorineDoseTable(40))
        Assert.Equal("Arial", PoolSettings.CurrentOptions.Heading)
    End Sub

    <Fact>
    Public Sub ToolbarButtonsOpenTheirWindowsInsideTheMdi()
        TestHost.FreshStart()
        Dim mdi As MainForm3 = TestHost.OpenMdi()

        ' The click order sets the expected children: SixthButton gives MainForm2, SecondButton
        ' gives PoolChemistryForm, ThirdButton gives MainForm4 and FourthButton gives MainForm.
        mdi.SixthButton.PerformClick()
        mdi.SecondButton.PerformClick()
        mdi.ThirdButton.PerformClick()
        mdi.FourthButton.PerformClick()
        ' Queued window messages are processed here, before the children are read.
        Application.DoEvents()

        Assert.Equal({"MainForm2", "PoolChemistryForm", "MainForm4", "MainForm"}, Children(mdi))
    End Sub

    <Fact>
    Public Sub CalculatorsMenuOpensTheFourCalculators()
        TestHost.FreshStart()
        Dim mdi As MainForm3 = TestHost.OpenMdi()

        OpenEveryCalculator(mdi)
        Application.DoEvents()

        Assert.Equal({"ChlorineDosageForm", "AcidDemandForm", "SaltChlorinationForm", "MainForm4"}, Children(mdi))
    End Sub

    <Fact>
    Public Sub PrintMenuPrintsTheActiveCalculatorThroughItsOptionsDialog()
        TestHost.FreshStart()
        Dim mdi As MainForm3 = TestHost.OpenMdi()
        OpenEveryCalculator(mdi)
        ' Each calculator gets a result text before its report is printed.
        My.Forms.ChlorineDosageForm.ResultBox.Text = "1 kg"
        My.Forms.AcidDemandForm.txtDosageResult.Text = "2 l"
        My.Forms.SaltChlorinationForm.txtDosage.Text = "3 kg"
        My.Forms.MainForm4.HeaderTextBox.Text = "4 g"

        Dim windows As New List(Of String)
        For Each calculator As Form In {CType(My.Forms.ChlorineDosageForm, Form), My.Forms.AcidDemandForm, My.Forms.SaltChlorinationForm, My.Forms.MainForm4}
            ' Activating the calculator makes it the active MDI child, and the print menu's first
            ' entry then prints that window's report, so the entry has to be enabled for each of
            ' the four.
            calculator.Activate()
            Application.DoEvents()
            mdi.DropDownThree.ShowDropDown()
            Dim item As ToolStripItem = mdi.DropDownThree.DropDownItems(0)
            Assert.True(item.Enabled)
            ' Answering returns the dialogs that were shown, and each click adds two: the options
            ' dialog's title key, then "Print". Four calculators give the eight expected entries.
            windows.AddRange(TestHost.Answering({}, Sub() item.PerformClick()))
        Next

        ' Each report's options dialog (by its title key), then the print dialog.
        Assert.Equal({"T0821", "Print", "T0811", "Print", "T1171", "Print", "T1181", "Print"}, windows)
        ' After printing, each of the four reports' option fields should hold the default
        ' printer's name.
        Dim queue As String = New Drawing.Printing.PrinterSettings().PrinterName
        Assert.Equal({queue, queue, queue, queue}, {PoolSettings.CurrentOptions.Remarks, PoolSettings.CurrentOptions.Prefix, PoolSettings.CurrentOptions.Caption, PoolSettings.CurrentOptions.Author})
    End Sub

    <Fact>
    Public Sub PrintMenuOfTheCustomerWindowOpensTheCustomerPrintingForEachChoice()
        TestHost.FreshStart()
        Dim window As MainForm = TestHost.SaveCustomerWithPool("48")
        Dim mdi As MainForm3 = My.Forms.MainForm3
        Dim opened As New List(Of String)
        For n As Integer = 0 To 2
            ' The customer window is activated again on each pass, because the previous pass's
            ' dialog may have taken the focus.
            window.Activate()
            mdi.DropDownThree.ShowDropDown()
            mdi.DropDownThree.DropDownItems(n).PerformClick()
            Application.DoEvents()
            ' The dialog is taken as the last open form and closed at the end of the pass, so on
            ' the next pass Last() finds the new dialog and not a leftover one.
            Dim dialog As Form = Application.OpenForms.Cast(Of Form)().Last()
            opened.Add(dialog.GetType().Name & " " & PoolSettings.CustomerFilterMode.ToString())
            dialog.Close()
        Next

        Assert.Equal({"CustomerPrintOptionsDialog ActiveCustomer_1", "CustomerSelectionForm CustomerSelection_2", "CustomerPrintOptionsDialog AllCustomers_3"}, opened)
    End Sub

    <Fact>
    Public Sub HelpMenuShowsAboutAndTheLicenceTextWhichIsSaved()
        TestHost.FreshStart()
        Dim rtf As String = "{\rtf1\ansi Licence text\par}"
        Dim licencePath As String = Application.StartupPath & "/" & PoolSettings.ResourceName22
        ' The licence file holds Base64 of the UTF-16 bytes of the RTF; the form has to decode it
        ' to show "Licence text".
        IO.File.WriteAllText(licencePath, Convert.ToBase64String(System.Text.Encoding.Unicode.GetBytes(rtf)))
        Dim mdi As MainForm3 = TestHost.OpenMdi()

        mdi.DropDownOne.ShowDropDown()
        mdi.DropDownOne.DropDownItems(0).PerformClick()
        mdi.DropDownOne.DropDownItems(1).PerformClick()
        Application.DoEvents()
        Assert.True(My.Forms.AboutForm.Visible)
        Assert.Equal("Licence text", My.Forms.LicenseForm.LicenseText.Text.Trim())

        ' Copies saved on earlier runs are removed from the working directory before the save.
        For Each old As String In IO.Directory.GetFiles(Environment.CurrentDirectory, "* EULA.rtf")
            IO.File.Delete(old)
        Next
        TestHost.Answering({}, Sub() My.Forms.LicenseForm.SaveButton.PerformClick())
        Dim saved As String = My.Forms.LicenseForm.SaveDialog.FileName
        ' The saved file must hold the decoded RTF, not its Base64 form; both files are deleted so
        ' that later tests start without them.
        Assert.Equal(rtf, IO.File.ReadAllText(saved))
        IO.File.Delete(saved)
        IO.File.Delete(licencePath)
    End Sub

    <Fact>
    Public Sub PhotometerWarningOpensThePhotometerAndASecondStartRemembersDontShowAgain()
        TestHost.FreshStart()
        Dim mdi As MainForm3 = TestHost.OpenMdi()
        mdi.FifthButton.PerformClick()
        Assert.True(My.Forms.WarningForm.Visible)
        Assert.Empty(mdi.MdiChildren)

        My.Forms.WarningForm.DoNotShowCheckBox.Checked = True
        My.Forms.WarningForm.ContinueButton.PerformClick()
        Assert.Equal({"PhotometerForm"}, Children(mdi))

        ' A second start reads the flag back from the options file: the button goes straight to the photometer.
        mdi = TestHost.Restart()
        mdi.FifthButton.PerformClick()
        Assert.Equal({"PhotometerForm"}, Children(mdi))
        Assert.False(My.Forms.WarningForm.Visible)
    End Sub

    <Fact>
    Public Sub ExitButtonAsksToSaveAnEditedCustomerClosesTheWindowsAndEndsTheProgram()
        TestHost.FreshStart()
        Dim window As MainForm = TestHost.SaveCustomerWithPool("48")
        Dim mdi As MainForm3 = My.Forms.MainForm3
        mdi.SixthButton.PerformClick()
        ' Editing the name leaves the customer unsaved, which is what makes the exit ask its
        ' single question.
        window.MainTextBox.Text = "Other name"

        ' One Yes is queued for the one question expected, M096.
        Dim asked As List(Of String) = TestHost.Answering({DialogResult.Yes}, Sub() mdi.FirstButton.PerformClick())
        Application.DoEvents()

        Assert.Equal({"M096"}, asked)
        Assert.True(mdi.IsDisposed)
        Assert.Empty(Application.OpenForms.Cast(Of Form)())
    End Sub

    <Fact>
    Public Sub ClosingTheMainWindowEndsTheProgramOnce()
        TestHost.FreshStart()
        Dim mdi As MainForm3 = TestHost.OpenMdi()
        ' A child window is open when the main window is closed, so closing has to dispose both
        ' and leave no open forms.
        mdi.SixthButton.PerformClick()
        mdi.Close()
        Application.DoEvents()
        Assert.True(mdi.IsDisposed)
        Assert.Empty(Application.OpenForms.Cast(Of Form)())
    End Sub
End Class
