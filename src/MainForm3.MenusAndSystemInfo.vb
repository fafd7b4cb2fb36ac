' Rebuilds two menu drop-downs each time they open, runs a hidden diagnostics box, and handles
' three timer ticks. The Window drop-down is refilled with four fixed entries. The Form
' drop-down's entries depend on the Name of the active MDI child, and they are enabled from the
' shared PoolSettings counters or from fields on other forms. CodeTextBox is a masked code field:
' when its text equals _infoCaption it becomes a read-only multiline report of system details,
' application details and record counts. Double-clicking it or pressing Enter returns it to the
' hidden masked state. PollTimer and RefreshTimer ticks close the open forms, show a message and
' exit the application, while the UpdateCheckTimer tick only hides a label.
Partial Public Class MainForm3
    Inherits Form

#Region "DropDownOpening"
    Private Sub PopulateWindowMenu(sender As Object, e As EventArgs) Handles DropDownTwo.DropDownOpening

        Dim strname As String
        Try
            strname = Me.ActiveMdiChild.Name.ToString
        Catch
            strname = ""
        End Try

        With DropDownTwo

            ' The drop-down is rebuilt on every opening; without Clear, each opening would append
            ' another four entries. Because the items are new each time, no Click handler is
            ' attached twice to the same item.
            .DropDownItems.Clear()

            ' Create new menu items
            Dim firstItem As New ToolStripMenuItem
            firstItem.Text = Utilities.GetLocalizedString("T0156")
            firstItem.ImageTransparentColor = Color.White
            ' Indices 2, 1, 4 and 5 must exist in the form's ImageList, otherwise Images(index)
            ' throws while the menu opens. White pixels of each icon are drawn transparent, and
            ' ImageScaling None draws the icon at its stored size.
            firstItem.Image = ImageList.Images(2)
            firstItem.ImageScaling = ToolStripItemImageScaling.None
            .DropDownItems.Add(firstItem)
            ' Each entry runs an existing handler method of the form, so a change to that method
            ' also changes what this entry does.
            AddHandler firstItem.Click, AddressOf ChlorineDosageToolStripMenuItem_Click



            Dim secondItem As New ToolStripMenuItem()
            secondItem.Text = Utilities.GetLocalizedString("T0157")
            secondItem.ImageTransparentColor = Color.White
            secondItem.Image = ImageList.Images(1)
            secondItem.ImageScaling = ToolStripItemImageScaling.None
            .DropDownItems.Add(secondItem)
            AddHandler secondItem.Click, AddressOf AcidDemandToolStripMenuItem_Click


            Dim thirdItem As New ToolStripMenuItem()
            thirdItem.Text = Utilities.GetLocalizedString("T0169")
            thirdItem.ImageTransparentColor = Color.White
            thirdItem.Image = ImageList.Images(4)
            thirdItem.ImageScaling = ToolStripItemImageScaling.None
            .DropDownItems.Add(thirdItem)
            AddHandler thirdItem.Click, AddressOf PrintFormToolStripMenuItem_Click


            Dim fourthItem As New ToolStripMenuItem()
            fourthItem.Text = Utilities.GetLocalizedString("T0170")
            fourthItem.ImageTransparentColor = Color.White
            fourthItem.Image = ImageList.Images(5)
            fourthItem.ImageScaling = ToolStripItemImageScaling.None
            .DropDownItems.Add(fourthItem)
            AddHandler fourthItem.Click, AddressOf ExportToolStripMenuItem_Click


        End With

    End Sub

    Private Sub PopulateFormMenu(sender As Object, e As EventArgs) Handles DropDownThree.DropDownOpening

        Dim strname As String
        ' With no active MDI child, ActiveMdiChild is Nothing and reading Name throws; the Catch
        ' turns that into an empty name, which falls through to the final Else branch.
        Try
            strname = Me.ActiveMdiChild.Name.ToString
        Catch
            strname = ""
        End Try

        With DropDownThree

            ' Entries built for a previously active child are removed before the new set is
            ' chosen.
            .DropDownItems.Clear()

            ' Create a new ToolStripMenuItem
            If strname = "frmCustomer" Then

                ' The branch is chosen by the child's Name property, not its type; a child named
                ' frmProducts, for example, gets a single entry with the T0166 text.
                Dim customerItem1 As New ToolStripMenuItem()
                Dim customerItem2 As New ToolStripMenuItem()
                Dim customerItem3 As New ToolStripMenuItem()

                customerItem1.Text = Utilities.GetLocalizedString("T0160")
                customerItem2.Text = Utilities.GetLocalizedString("T0161")
                customerItem3.Text = Utilities.GetLocalizedString("T0162")

                .DropDownItems.Add(customerItem1)
                .DropDownItems.Add(customerItem2)
                .DropDownItems.Add(customerItem3)
                AddHandler customerItem1.Click, AddressOf SavedIndivRoamSpecToolStripMenuItem_Click
                AddHandler customerItem2.Click, AddressOf IntroductoryToolStripMenuItem_Click
                AddHandler customerItem3.Click, AddressOf OtherGeneralToolStripMenuItem_Click

                ' Menu items start enabled, so only the failing case is set here: the first entry
                ' is disabled when CustomerId is 0 or negative.
                If PoolSettings.ActiveCustomer.CustomerId <= 0 Then
                    customerItem1.Enabled = False
                End If


                ' This check is independent of the first one; for example, a count of 5 with
                ' CustomerId 0 leaves only the first entry disabled, and a count of 0 disables all
                ' three.
                If PoolSettings.CurrentCounters.CustomerCount = 0 Then
                    customerItem2.Enabled = False
                    customerItem3.Enabled = False
                End If


            ElseIf strname = "frmWaterBalance" Then


                Dim waterBalanceItem As New ToolStripMenuItem()
                waterBalanceItem.Text = Utilities.GetLocalizedString("T0163")
                .DropDownItems.Add(waterBalanceItem)

                ' Reading My.Forms.PoolChemistryForm creates that form's default instance if none
                ' exists yet. The entry is enabled only while its grid has rows.
                If My.Forms.PoolChemistryForm.DGV1.RowCount = 0 Then
                    waterBalanceItem.Enabled = False
                Else
                    waterBalanceItem.Enabled = True
                End If

                AddHandler waterBalanceItem.Click, AddressOf PrintChemicalListToolStripMenuItem_Click

            ElseIf strname = "frmProducts" Then

                Dim productsItem As New ToolStripMenuItem()
                productsItem.Text = Utilities.GetLocalizedString("T0166")
                .DropDownItems.Add(productsItem)

                ' VB's Or does not short-circuit, so all six counters are read; the entry is
                ' enabled when at least one of them is positive. The same six counters are summed
                ' for the Products line of the diagnostics report.
                If PoolSettings.CurrentCounters.PhReducerCount > 0 Or PoolSettings.CurrentCounters.PhIncreaserCount > 0 Or PoolSettings.CurrentCounters.AlkalinityReducerCount > 0 Or PoolSettings.CurrentCounters.AlkalinityIncreaserCount > 0 Or PoolSettings.CurrentCounters.CalciumIncreaserCount > 0 Or PoolSettings.CurrentCounters.CyanuricIncreaserCount > 0 Then
                    productsItem.Enabled = True
                Else
                    productsItem.Enabled = False
                End If


                AddHandler productsItem.Click, AddressOf PrintInitialRoamingToolStripMenuItem_Click

            ElseIf strname = "frmAcidDemand" Then


                Dim acidDemandItem As New ToolStripMenuItem()
                acidDemandItem.Text = Utilities.GetLocalizedString("T0167")
                .DropDownItems.Add(acidDemandItem)

                ' The entry is enabled while the result text box on AcidDemandForm holds any text,
                ' and disabled while it is empty.
                If My.Forms.AcidDemandForm.txtDosageResult.Text <> "" Then
                    acidDemandItem.Enabled = True
                Else
                    acidDemandItem.Enabled = False
                End If

                AddHandler acidDemandItem.Click, AddressOf PrinterToolStripMenuItem_Click

            ElseIf strname = "frmChlorineDosage" Then

                Dim chlorineDosageItem As New ToolStripMenuItem()
                ' This entry uses the same T0167 text as the acid demand entry; its action comes
                ' from the AddHandler call below.
                chlorineDosageItem.Text = Utilities.GetLocalizedString("T0167")
                .DropDownItems.Add(chlorineDosageItem)

                If My.Forms.ChlorineDosageForm.ResultBox.Text <> "" Then
                    chlorineDosageItem.Enabled = True
                Else
                    chlorineDosageItem.Enabled = False
                End If

                AddHandler chlorineDosageItem.Click, AddressOf CustomerToolStripMenuItem_Click

            ElseIf strname = "frmSaltChlorination" Then


                Dim saltChlorinationItem As New ToolStripMenuItem()
                saltChlorinationItem.Text = Utilities.GetLocalizedString("T0167")
                .DropDownItems.Add(saltChlorinationItem)

                If My.Forms.SaltChlorinationForm.txtDosage.Text <> "" Then
                    saltChlorinationItem.Enabled = True
                Else
                    saltChlorinationItem.Enabled = False
                End If

                AddHandler saltChlorinationItem.Click, AddressOf PrintDeterminationToolStripMenuItem_Click


            ElseIf strname = "frmPhosphateRemoval" Then

                Dim phosphateItem As New ToolStripMenuItem()
                phosphateItem.Text = Utilities.GetLocalizedString("T0167")
                .DropDownItems.Add(phosphateItem)

                ' Enabling follows MainForm4's HeaderTextBox, not a field of the phosphate removal
                ' child.
                If My.Forms.MainForm4.HeaderTextBox.Text <> "" Then
                    phosphateItem.Enabled = True
                Else
                    phosphateItem.Enabled = False
                End If

                AddHandler phosphateItem.Click, AddressOf PrintDeterminationToolStripMenuItem1_Click

            Else


                ' Add(String) creates a plain entry with the localized text and no Click handler;
                ' it appears for any other child and when no child is active.
                .DropDownItems.Add(Utilities.GetLocalizedString("T0168"))


            End If

        End With

    End Sub
#End Region


#Region "DoubleClick"

    ''' <summary>
    ''' The box returns to its hidden, masked, single-line state, and each property that
    ''' ShowSystemInfo changes is set back here; OnInfoBoxKeyPress repeats the same reset, so the
    ''' two must be kept in step.
    ''' </summary>
    Private Sub ResetInfoBox(sender As Object, e As EventArgs) Handles CodeTextBox.DoubleClick

        CodeTextBox.Visible = False
        CodeTextBox.Multiline = False
        CodeTextBox.ReadOnly = False
        CodeTextBox.PasswordChar = "*"
        CodeTextBox.Width = 140 ' nicht ändern
        ' Centres the box on the form: for a width of 800, 800 / 2 - 140 / 2 = 330. The / operator
        ' yields a Double that CInt rounds to even, so a width of 331 gives 95.5, which becomes
        ' 96.
        CodeTextBox.Left = CInt(Me.Width / 2 - CodeTextBox.Width / 2)
        CodeTextBox.Text = ""


    End Sub


    Private Sub OnInfoBoxKeyPress(sender As Object, e As KeyPressEventArgs) Handles CodeTextBox.KeyPress

        ' Keys.Enter is 13, so ChrW gives the carriage return that KeyPress reports for Enter; any
        ' other key is left to normal typing.
        If e.KeyChar = ChrW(Keys.Enter) Then

            CodeTextBox.Visible = False
            CodeTextBox.Multiline = False
            CodeTextBox.ReadOnly = False
            CodeTextBox.PasswordChar = "*"
            CodeTextBox.Width = 140 ' nicht ändern
            CodeTextBox.Left = CInt(Me.Width / 2 - CodeTextBox.Width / 2)
            CodeTextBox.Text = ""

        End If

    End Sub


    ''' <summary>
    ''' Runs on every text change, including each keystroke in the masked box, so the report is
    ''' built as soon as the typed text equals _infoCaption.
    ''' </summary>
    Private Sub ShowSystemInfo(sender As Object, e As EventArgs) Handles CodeTextBox.TextChanged

        If CodeTextBox.Text = _infoCaption Then


            ' Multiline is switched on before Height is set, because a single-line TextBox keeps
            ' its font-based height and would ignore 190. Clearing PasswordChar makes the report
            ' readable.
            CodeTextBox.Multiline = True

            CodeTextBox.PasswordChar = ""
            CodeTextBox.Width = 390
            CodeTextBox.Height = 190
            ' Same centring as the reset, with the wider box: for a form width of 800, 400 - 195 =
            ' 205.
            CodeTextBox.Left = CInt(Me.Width / 2 - CodeTextBox.Width / 2)
            CodeTextBox.ReadOnly = True


            ' Deleted Customers
            Dim deletedCustomers As Integer
            ' FileGet reads record idx, counted from 1, of open file numbers 7, 8 and 3 into one
            ' reused structure that each pass overwrites. FileGet throws if those files are not
            ' open for random access. A count of 0 skips the loop and leaves the tally at 0.
            Dim customer As New PoolSettings.CustomerRecord
            For idx As Integer = 1 To PoolSettings.CurrentCounters.CustomerCount
                FileGet(7, customer, idx)
                If customer.IsActive Then
                    deletedCustomers += 1
                End If
            Next
            Dim deletedPools As Integer
            Dim profile As New PoolSettings.CustomerProfile
            For idx As Integer = 1 To PoolSettings.CurrentCounters.ProfileCount
                FileGet(8, profile, idx)
                If profile.IsActive Then
                    deletedPools += 1
                End If
            Next

            ' Deleted Series
            Dim deletedSeries As Integer
            Dim testResult As New PoolSettings.TestResults
            For idx As Integer = 1 To PoolSettings.CurrentCounters.SeriesCount
                FileGet(3, testResult, idx)
                If testResult.IsValid Then
                    deletedSeries += 1
                End If
            Next


            ' Text is assigned once and then extended with &=. Each assignment raises TextChanged
            ' and re-enters this handler, which does nothing further unless the new text equals
            ' _infoCaption.
            CodeTextBox.Text = "Product ID: " & PoolSettings.LastLoadedFile & vbNewLine
            CodeTextBox.Text &= "OS Name: " & Utilities.GetWindowsName() & vbNewLine
            CodeTextBox.Text &= "OS Version: " & Environment.OSVersion.ToString & vbNewLine
            CodeTextBox.Text &= "Version Major: " & Environment.OSVersion.Version.Major.ToString & vbNewLine
            CodeTextBox.Text &= "Version Minor: " & Environment.OSVersion.Version.Minor.ToString & vbNewLine
            CodeTextBox.Text &= "Version Build: " & Environment.OSVersion.Version.Build.ToString & vbNewLine
            CodeTextBox.Text &= "Version Revision: " & Environment.OSVersion.Version.Revision.ToString & vbNewLine
            CodeTextBox.Text &= "Processor architecture: " & Utilities.GetOsBitness() & PoolSettings.SpaceText & "bits" & vbNewLine
            CodeTextBox.Text &= "Processor architecture: " & Utilities.GetArchitectureFromEnvironment() & PoolSettings.SpaceText & "bits" & vbNewLine
            CodeTextBox.Text &= "Processor running mode: " & Utilities.GetPointerBitness() & PoolSettings.SpaceText & "bits" & vbNewLine

            ' Size of the primary display in pixels, for example 1920 x 1080.
            Dim screenWidth As Integer = SystemInformation.PrimaryMonitorSize.Width
            Dim screenHeight As Integer = SystemInformation.PrimaryMonitorSize.Height
            CodeTextBox.Text &= "Screen resolution: " & screenWidth & " x " & screenHeight & " (pc)" & vbNewLine

            CodeTextBox.Text &= "Company: " & Application.CompanyName & vbNewLine

            CodeTextBox.Text &= "Product Name: " & Application.ProductName & vbNewLine

            CodeTextBox.Text &= "Product Version: " & Application.ProductVersion & vbNewLine

            CodeTextBox.Text &= "Executable Path: " & Application.ExecutablePath & vbNewLine

            CodeTextBox.Text &= "Startup Path: " & Application.StartupPath & vbNewLine & vbNewLine

            CodeTextBox.Text &= "ini values" & vbNewLine
            CodeTextBox.Text &= "Customers: " & PoolSettings.CurrentCounters.CustomerCount & vbNewLine
            CodeTextBox.Text &= "Deleted customers: " & deletedCustomers & vbNewLine
            CodeTextBox.Text &= "Deleted customers (Recs): " & PoolSettings.CurrentCounters.DeletedCustomerCount & vbNewLine
            ' Each Remaining line subtracts a loop tally from its stored counter; for example,
            ' CustomerCount 10 with a tally of 3 shows 7. The (Recs) lines print the separately
            ' stored counters next to the tallies.
            CodeTextBox.Text &= "Remaining customers: " & PoolSettings.CurrentCounters.CustomerCount - deletedCustomers & vbNewLine
            CodeTextBox.Text &= "Pools: " & PoolSettings.CurrentCounters.ProfileCount & vbNewLine
            CodeTextBox.Text &= "Deleted pools: " & deletedPools & vbNewLine
            CodeTextBox.Text &= "Deleted pools (Recs): " & PoolSettings.CurrentCounters.DeletedProfileCount & vbNewLine
            CodeTextBox.Text &= "Remaining pools: " & PoolSettings.CurrentCounters.ProfileCount - deletedPools & vbNewLine
            CodeTextBox.Text &= "Tests: " & PoolSettings.CurrentCounters.TestCount & vbNewLine
            CodeTextBox.Text &= "Series: " & PoolSettings.CurrentCounters.SeriesCount & vbNewLine
            CodeTextBox.Text &= "Deleted series: " & deletedSeries & vbNewLine
            CodeTextBox.Text &= "Deleted series (Recs): " & PoolSettings.CurrentCounters.DeletedSeriesCount & vbNewLine
            CodeTextBox.Text &= "Remaining series: " & PoolSettings.CurrentCounters.SeriesCount - deletedSeries & vbNewLine
            ' Sum of the six product counters that also enable the frmProducts entry; for example,
            ' counts 2, 0, 1, 0, 0 and 3 give 6.
            CodeTextBox.Text &= "Products: " & PoolSettings.CurrentCounters.PhReducerCount + PoolSettings.CurrentCounters.PhIncreaserCount + PoolSettings.CurrentCounters.AlkalinityReducerCount + PoolSettings.CurrentCounters.AlkalinityIncreaserCount + PoolSettings.CurrentCounters.CalciumIncreaserCount + PoolSettings.CurrentCounters.CyanuricIncreaserCount & vbNewLine
            CodeTextBox.Text &= "Chlorine donors: " & PoolSettings.CurrentCounters.ChlorineDonorCount & vbNewLine
            CodeTextBox.Text &= "SWC devices: " & PoolSettings.CurrentCounters.SaltChlorinatorCount & vbNewLine
            CodeTextBox.Text &= "SWC unique #: " & PoolSettings.CurrentCounters.LastSaltChlorinatorNumber & vbNewLine
            CodeTextBox.Text &= "Phosphate removers: " & PoolSettings.CurrentCounters.PhosphateRemoverCount & vbNewLine


        End If


    End Sub

#End Region


#Region "AfterClosingAppExit"
    ''' <summary>
    ''' The timer disables itself on its first tick, so the label is hidden once and the handler
    ''' does not run again until something re-enables the timer.
    ''' </summary>
    Private Sub HidePanel(sender As Object, e As EventArgs) Handles UpdateCheckTimer.Tick

        SoftwareUpdateLabel.Visible = False
        UpdateCheckTimer.Enabled = False

    End Sub


    Private Sub ShowExpiryAndExit(sender As Object, e As EventArgs) Handles PollTimer.Tick


        ' The timer is stopped first because MessageBox.Show keeps processing messages while it is
        ' open, and a running timer would tick again and open further dialogs.
        PollTimer.Enabled = False
        Utilities.CloseOpenForms()

        ' isBusy is checked before _isClosing; when neither is set, no message appears but the
        ' application still exits.
        If isBusy Then
            ' The tokens |1 to |3 are passed together with the product name, the version and
            ' _lastCode, and several localized texts are joined by line breaks into one dialog.
            MessageBox.Show(Utilities.GetLocalizedString("M235", "|1", Application.ProductName, "|2", Application.ProductVersion, "|3", _lastCode) & vbNewLine &
                            Utilities.GetLocalizedString("M236") & PoolSettings.SpaceText & Utilities.GetLocalizedString("M237", "|1", _lastCode) & vbNewLine & vbNewLine &
                            Utilities.GetLocalizedString("M238"),
                            Utilities.GetLocalizedString("M239"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf _isClosing Then
            MessageBox.Show(Utilities.GetLocalizedString("M240", "|1", Application.ProductName, "|2", Application.ProductVersion) & vbNewLine & vbNewLine &
                            Utilities.GetLocalizedString("M241", "|1", Application.ProductName),
                            Utilities.GetLocalizedString("M242"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        ' Reached in every branch, after any dialog has been dismissed, since MessageBox.Show
        ' blocks until then.
        Application.Exit()

    End Sub


    Private Sub ShowUnregisteredAndExit(sender As Object, e As EventArgs) Handles RefreshTimer.Tick


        ' Same order as ShowExpiryAndExit: stop the timer, close the forms, show one message, then
        ' exit.
        RefreshTimer.Enabled = False
        Utilities.CloseOpenForms()

        ' Each """" yields one quote character, so the product name is shown in quotes; this
        ' dialog passes no caption or icon.
        MessageBox.Show(Utilities.GetLocalizedString("M243") & PoolSettings.SpaceText &
                        Utilities.GetLocalizedString("M244", "|1", """" & Application.ProductName & """") & vbNewLine & vbNewLine &
                        Utilities.GetLocalizedString("M245"))

        Application.Exit()

    End Sub


#End Region


End Class
