Option Strict Off
Option Explicit On
Partial Public Class MainForm3
    Inherits System.Windows.Forms.Form

    'Define event handlers.
    Private Sub PengindMorphSpec_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' IsLoaded is left unchanged while PendingChanges is set, but IsLocked is set either way.
        If Not PoolSettings.CurrentFlags.PendingChanges Then PoolSettings.IsLoaded = True
        PoolSettings.IsLocked = True
        My.Forms.MainForm3.MdiParent = Me
        Cursor = Cursors.WaitCursor
        My.Forms.MainForm3.Show()
        My.Forms.MainForm3.WindowState = System.Windows.Forms.FormWindowState.Normal
        My.Forms.MainForm3.Select()
        Cursor = Cursors.Default
    End Sub
    Private Sub ExitToolStripButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' Child forms are closed only when no edit is in progress. Errors while closing are
        ' swallowed so that the exit still goes ahead.
        If Not PoolSettings.IsEditing Then
            Try
                If My.Forms.MainMation.Created Then
                    My.Forms.MainMation.Close()
                End If
                If My.Forms.FindPending.Created Then
                    My.Forms.FindPending.Close()
                End If
                If My.Forms.MainForm.Created Then
                    ' CanClose is cleared before Close is called on MainForm.
                    My.Forms.MainForm.CanClose = False
                    My.Forms.MainForm.Close()
                End If
                If My.Forms.CenteredForm.Created Then
                    My.Forms.CenteredForm.Close()
                End If
                If My.Forms.AqfsList.Created Then
                    My.Forms.AqfsList.Close()
                End If
                If My.Forms.AqfsListName.Created Then
                    My.Forms.AqfsListName.Close()
                End If
            Catch
            End Try
        End If
        ' These flags are set whether or not the child forms were closed above, and before
        ' Application.Exit raises the closing events of all open forms.
        PoolSettings.IsEditing = True
        PoolSettings.IsMetric = True
        PoolSettings.ShowHelp = True
        ' CanClose is cleared again here because the block above is skipped when IsEditing was
        ' already True.
        If My.Forms.MainForm.Created Then
            My.Forms.MainForm.CanClose = False
        End If
        PoolSettings.IsConnected = True
        System.Windows.Forms.Application.Exit()
    End Sub
    Private Sub ShowFishSampleToolStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If My.Forms.FishLotSearchString.Visible = False Then
            ' The lot-sample dialog opens instead of the search window in two cases: when
            ' Lot_Sample_Click is False, or when it is True and ReportYear is 3 or more. Both
            ' branches exit without opening the search window.
            If PoolSettings.CurrentOptions.Lot_Sample_Click = False Then
                My.Forms.LotSampleAmUs.TopMost = True
                My.Forms.LotSampleAmUs.Text = Utilities.GetLocalizedString("T0150")
                ' Centring example: Left 100, Width 800 and dialog Width 301 give 100 + 400 -
                ' 150.5 = 349.5. CInt rounds halves to even, giving 350.
                My.Forms.LotSampleAmUs.Left = CInt(Me.Left + Me.Width / 2 - My.Forms.LotSampleAmUs.Width / 2)
                My.Forms.LotSampleAmUs.Top = CInt(Me.Top + Me.Height / 2 - My.Forms.LotSampleAmUs.Height / 2)
                ' ReportYear is reset each time the dialog opens, so the True branch needs it back
                ' at 3 or more before the dialog appears again.
                PoolSettings.ReportYear = 0
                My.Forms.LotSampleAmUs.Show()
                Exit Sub
            ElseIf PoolSettings.CurrentOptions.Lot_Sample_Click = True AndAlso PoolSettings.ReportYear >= 3 Then
                My.Forms.LotSampleAmUs.TopMost = True
                My.Forms.LotSampleAmUs.Text = Utilities.GetLocalizedString("T0150")
                My.Forms.LotSampleAmUs.Left = CInt(Me.Left + Me.Width / 2 - My.Forms.LotSampleAmUs.Width / 2)
                My.Forms.LotSampleAmUs.Top = CInt(Me.Top + Me.Height / 2 - My.Forms.LotSampleAmUs.Height / 2)
                My.Forms.LotSampleAmUs.GrpLot.Checked = True
                PoolSettings.ReportYear = 0
                My.Forms.LotSampleAmUs.Show()
                Exit Sub
            End If
        End If
        ' This point is reached when the search window is already visible, or when
        ' Lot_Sample_Click is True with ReportYear below 3.
        My.Forms.FishLotSearchString.MdiParent = Me
        My.Forms.FishLotSearchString.Show()
        My.Forms.FishLotSearchString.WindowState = System.Windows.Forms.FormWindowState.Normal
        My.Forms.FishLotSearchString.Select()
        ' InStr returns 0 when the text is not found. The wait cursor is set only while the sample
        ' text contains neither localized string, and it is not reset in this method.
        If InStr(My.Forms.FishLotSearchString.FishLotSample.Text, Utilities.GetLocalizedString("T0151")) <= 0 And InStr(My.Forms.FishLotSearchString.FishLotSample.Text, Utilities.GetLocalizedString("T0152")) <= 0 Then
            My.Forms.FishLotSearchString.Cursor = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor
        End If
    End Sub
    Private Sub CookingChoiceToolStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' Setting MdiParent needs this form to be an MDI container. The child is then shown,
        ' restored to Normal and brought to the front. The wait cursor only covers Show.
        My.Forms.MainForm2.MdiParent = Me
        Cursor = Cursors.WaitCursor
        My.Forms.MainForm2.Show()
        My.Forms.MainForm2.WindowState = System.Windows.Forms.FormWindowState.Normal
        My.Forms.MainForm2.Select()
        Cursor = Cursors.Default
    End Sub
    Private Sub PrintLabelWrapperToolStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        My.Forms.MainForm4.MdiParent = Me
        Cursor = Cursors.WaitCursor
        My.Forms.MainForm4.Show()
        My.Forms.MainForm4.WindowState = System.Windows.Forms.FormWindowState.Normal
        My.Forms.MainForm4.Select()
        Cursor = Cursors.Default
    End Sub
    Private Sub CustomerToolStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        My.Forms.Settings.Left = CInt(Me.Left + Me.Width / 2 - My.Forms.Settings.Width / 2)
        My.Forms.Settings.Top = CInt(Me.Top + Me.Height / 2 - My.Forms.Settings.Height / 2)
        My.Forms.Settings.TopMost = True
        ' Printing only goes ahead when both the Settings dialog and the print dialog return OK.
        ' Cancel on either one skips printing and saving.
        If My.Forms.Settings.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' The print dialog opens on the last printer saved for this report. An empty name
            ' leaves the dialog's own default, and a failure here is ignored for the same result.
            If PoolSettings.CurrentOptions.DefaultPrinterLarge <> "" Then
                Try
                    My.Forms.ChlorineDosageForm.PrintDialog1.PrinterSettings.PrinterName = PoolSettings.CurrentOptions.DefaultPrinterLarge
                Catch e As Exception
                End Try
            End If
            Try
                If My.Forms.ChlorineDosageForm.PrintDialog1.ShowDialog = DialogResult.OK Then
                    ' The dialog's printer, orientation and copies are copied onto PrintDocument1
                    ' before Print so the job uses them.
                    My.Forms.ChlorineDosageForm.PrintDocument1.DefaultPageSettings.PrinterSettings.PrinterName = My.Forms.ChlorineDosageForm.PrintDialog1.PrinterSettings.PrinterName
                    My.Forms.ChlorineDosageForm.PrintDocument1.DefaultPageSettings.Landscape = My.Forms.ChlorineDosageForm.PrintDialog1.PrinterSettings.DefaultPageSettings.Landscape
                    My.Forms.ChlorineDosageForm.PrintDocument1.PrinterSettings.Copies = My.Forms.ChlorineDosageForm.PrintDialog1.PrinterSettings.Copies
                    ' The printer is saved only after Print returns. A failed print skips the save
                    ' and leaves the stored printer as it was.
                    My.Forms.ChlorineDosageForm.PrintDocument1.Print()
                    ' An empty printer name is never stored, so a blank choice cannot overwrite
                    ' the saved printer.
                    If My.Forms.ChlorineDosageForm.PrintDialog1.PrinterSettings.PrinterName <> "" Then
                        ' VarTemp keeps the old printer name. The settings record is rewritten
                        ' only when the chosen printer differs from it, so printing again on the
                        ' same printer writes nothing. The Object comparison is late-bound under
                        ' Option Strict Off.
                        Dim VarTemp As Object = PoolSettings.CurrentOptions.DefaultPrinterLarge
                        PoolSettings.CurrentOptions.DefaultPrinterLarge = My.Forms.ChlorineDosageForm.PrintDialog1.PrinterSettings.PrinterName
                        If VarTemp <> PoolSettings.CurrentOptions.DefaultPrinterLarge Then
                            ' FilePut writes CurrentOptions as record 1, the first record, of file
                            ' number 6. That file must already be open for random access, or the
                            ' call throws into the Catch below.
                            FilePut(6, PoolSettings.CurrentOptions, 1)
                        End If
                    End If
                End If
            Catch ex As Exception
                ' Any failure in showing the print dialog, printing or saving closes the open
                ' forms before the message is shown.
                Utilities.CloseOpenForms()
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub
    Private Sub PrinterToolStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        My.Forms.RoamingLabel.Left = CInt(Me.Left + Me.Width / 2 - My.Forms.RoamingLabel.Width / 2)
        My.Forms.RoamingLabel.Top = CInt(Me.Top + Me.Height / 2 - My.Forms.RoamingLabel.Height / 2)
        My.Forms.RoamingLabel.TopMost = True
        If My.Forms.RoamingLabel.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            If PoolSettings.CurrentOptions.DefaultPrinterSmall <> "" Then
                Try
                    My.Forms.AcidDemandForm.PrintDialog1.PrinterSettings.PrinterName = PoolSettings.CurrentOptions.DefaultPrinterSmall
                Catch e As Exception
                End Try
            End If
            Try
                If My.Forms.AcidDemandForm.PrintDialog1.ShowDialog = DialogResult.OK Then
                    My.Forms.AcidDemandForm.PrintDocument1.DefaultPageSettings.PrinterSettings.PrinterName = My.Forms.AcidDemandForm.PrintDialog1.PrinterSettings.PrinterName
                    My.Forms.AcidDemandForm.PrintDocument1.DefaultPageSettings.Landscape = My.Forms.AcidDemandForm.PrintDialog1.PrinterSettings.DefaultPageSettings.Landscape
                    My.Forms.AcidDemandForm.PrintDocument1.PrinterSettings.Copies = My.Forms.AcidDemandForm.PrintDialog1.PrinterSettings.Copies
                    My.Forms.AcidDemandForm.PrintDocument1.Print()
                    If My.Forms.AcidDemandForm.PrintDialog1.PrinterSettings.PrinterName <> "" Then
                        Dim VarTemp As Object = PoolSettings.CurrentOptions.DefaultPrinterSmall
                        PoolSettings.CurrentOptions.DefaultPrinterSmall = My.Forms.AcidDemandForm.PrintDialog1.PrinterSettings.PrinterName
                        If VarTemp <> PoolSettings.CurrentOptions.DefaultPrinterSmall Then
                            FilePut(6, PoolSettings.CurrentOptions, 1)
                        End If
                    End If
                End If
            Catch ex As Exception
                Utilities.CloseOpenForms()
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub
    Private Sub PrintDeterminationToolStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        My.Forms.DeterminationElec.Left = CInt(Me.Left + Me.Width / 2 - My.Forms.DeterminationElec.Width / 2)
        My.Forms.DeterminationElec.Top = CInt(Me.Top + Me.Height / 2 - My.Forms.DeterminationElec.Height / 2)
        My.Forms.DeterminationElec.TopMost = True
        If My.Forms.DeterminationElec.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            If PoolSettings.CurrentOptions.DefaultPrinterValue6 <> "" Then
                Try
                    My.Forms.PrintForm.PrintDialog1.PrinterSettings.PrinterName = PoolSettings.CurrentOptions.DefaultPrinterValue6
                Catch e As Exception
                End Try
            End If
            Try
                If My.Forms.PrintForm.PrintDialog1.ShowDialog = DialogResult.OK Then
                    My.Forms.PrintForm.PrintDocument1.DefaultPageSettings.PrinterSettings.PrinterName = My.Forms.PrintForm.PrintDialog1.PrinterSettings.PrinterName
                    My.Forms.PrintForm.PrintDocument1.DefaultPageSettings.Landscape = My.Forms.PrintForm.PrintDialog1.PrinterSettings.DefaultPageSettings.Landscape
                    My.Forms.PrintForm.PrintDocument1.PrinterSettings.Copies = My.Forms.PrintForm.PrintDialog1.PrinterSettings.Copies
                    My.Forms.PrintForm.PrintDocument1.Print()
                    If My.Forms.PrintForm.PrintDialog1.PrinterSettings.PrinterName <> "" Then
                        Dim VarTemp As Object = PoolSettings.CurrentOptions.DefaultPrinterValue6
                        PoolSettings.CurrentOptions.DefaultPrinterValue6 = My.Forms.PrintForm.PrintDialog1.PrinterSettings.PrinterName
                        If VarTemp <> PoolSettings.CurrentOptions.DefaultPrinterValue6 Then
                            FilePut(6, PoolSettings.CurrentOptions, 1)
                        End If
                    End If
                End If
            Catch ex As Exception
                Utilities.CloseOpenForms()
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub
    Private Sub PrintDeterminationToolStripMenuItem1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        My.Forms.DeterminationMorph.Left = CInt(Me.Left + Me.Width / 2 - My.Forms.DeterminationMorph.Width / 2)
        My.Forms.DeterminationMorph.Top = CInt(Me.Top + Me.Height / 2 - My.Forms.DeterminationMorph.Height / 2)
        My.Forms.DeterminationMorph.TopMost = True
        If My.Forms.DeterminationMorph.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            If PoolSettings.CurrentOptions.DefaultPrinterValue7 <> "" Then
                Try
                    My.Forms.ExportForm.PrintDialog1.PrinterSettings.PrinterName = PoolSettings.CurrentOptions.DefaultPrinterValue7
                Catch e As Exception
                End Try
            End If
            Try
                If My.Forms.ExportForm.PrintDialog1.ShowDialog = DialogResult.OK Then
                    My.Forms.ExportForm.PrintDocument1.DefaultPageSettings.PrinterSettings.PrinterName = My.Forms.ExportForm.PrintDialog1.PrinterSettings.PrinterName
                    My.Forms.ExportForm.PrintDocument1.DefaultPageSettings.Landscape = My.Forms.ExportForm.PrintDialog1.PrinterSettings.DefaultPageSettings.Landscape
                    My.Forms.ExportForm.PrintDocument1.PrinterSettings.Copies = My.Forms.ExportForm.PrintDialog1.PrinterSettings.Copies
                    My.Forms.ExportForm.PrintDocument1.Print()
                    If My.Forms.ExportForm.PrintDialog1.PrinterSettings.PrinterName <> "" Then
                        Dim VarTemp As Object = PoolSettings.CurrentOptions.DefaultPrinterValue7
                        PoolSettings.CurrentOptions.DefaultPrinterValue7 = My.Forms.ExportForm.PrintDialog1.PrinterSettings.PrinterName
                        If VarTemp <> PoolSettings.CurrentOptions.DefaultPrinterValue7 Then
                            FilePut(6, PoolSettings.CurrentOptions, 1)
                        End If
                    End If
                End If
            Catch ex As Exception
                Utilities.CloseOpenForms()
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub
    Private Sub PrintDeterminationToolStripMenuItem2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' This dialog is centred on CenteredForm, not on this window.
        My.Forms.DeterminationRoam.Left = CInt(My.Forms.CenteredForm.Left + My.Forms.CenteredForm.Width / 2 - My.Forms.DeterminationRoam.Width / 2)
        My.Forms.DeterminationRoam.Top = CInt(My.Forms.CenteredForm.Top + My.Forms.CenteredForm.Height / 2 - My.Forms.DeterminationRoam.Height / 2)
        My.Forms.DeterminationRoam.TopMost = True
        If My.Forms.DeterminationRoam.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            If PoolSettings.CurrentOptions.DefaultPrinterValue3 <> "" Then
                Try
                    My.Forms.CenteredForm.PrintDialog1.PrinterSettings.PrinterName = PoolSettings.CurrentOptions.DefaultPrinterValue3
                Catch e As Exception
                End Try
            End If
            Try
                If My.Forms.CenteredForm.PrintDialog1.ShowDialog = DialogResult.OK Then
                    ' These two flags are set after the dialog has closed, so they only affect its
                    ' next showing.
                    My.Forms.CenteredForm.PrintDialog1.AllowCurrentPage = False
                    My.Forms.CenteredForm.PrintDialog1.AllowSomePages = False
                    My.Forms.CenteredForm.PrintDocument1.DefaultPageSettings.PrinterSettings.PrinterName = My.Forms.CenteredForm.PrintDialog1.PrinterSettings.PrinterName
                    My.Forms.CenteredForm.PrintDocument1.DefaultPageSettings.Landscape = My.Forms.CenteredForm.PrintDialog1.PrinterSettings.DefaultPageSettings.Landscape
                    My.Forms.CenteredForm.PrintDocument1.PrinterSettings.Copies = My.Forms.CenteredForm.PrintDialog1.PrinterSettings.Copies
                    ' Margins come from the settings in hundredths of an inch, the unit of
                    ' Margins; for example, 50 is half an inch.
                    My.Forms.CenteredForm.PrintDocument1.DefaultPageSettings.Margins.Left = PoolSettings.CurrentOptions.MarginLeft
                    My.Forms.CenteredForm.PrintDocument1.DefaultPageSettings.Margins.Right = PoolSettings.CurrentOptions.MarginRight
                    My.Forms.CenteredForm.PrintDocument1.DefaultPageSettings.Margins.Top = PoolSettings.CurrentOptions.MarginTop
                    My.Forms.CenteredForm.PrintDocument1.DefaultPageSettings.Margins.Bottom = PoolSettings.CurrentOptions.MarginBottom
                    My.Forms.CenteredForm.PrintDocument1.Print()
                    If My.Forms.CenteredForm.PrintDialog1.PrinterSettings.PrinterName <> "" Then
                        Dim VarTemp As Object = PoolSettings.CurrentOptions.DefaultPrinterValue3
                        PoolSettings.CurrentOptions.DefaultPrinterValue3 = My.Forms.CenteredForm.PrintDialog1.PrinterSettings.PrinterName
                        If VarTemp <> PoolSettings.CurrentOptions.DefaultPrinterValue3 Then
                            FilePut(6, PoolSettings.CurrentOptions, 1)
                        End If
                    End If
                End If
                ' CenteredForm is closed after a print or a cancelled print dialog. It is not
                ' closed when DeterminationRoam is cancelled. On an exception the Catch closes
                ' forms through CloseOpenForms instead.
                My.Forms.CenteredForm.Close()
            Catch ex As Exception
                Utilities.CloseOpenForms()
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub
    Private Sub PrintChemicalListToolStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Try
            If My.Forms.ChemicalListForm.PrintDialog1.ShowDialog = DialogResult.OK Then
                My.Forms.ChemicalListForm.PrintDocument1.DefaultPageSettings.PrinterSettings.PrinterName = My.Forms.ChemicalListForm.PrintDialog1.PrinterSettings.PrinterName
                My.Forms.ChemicalListForm.PrintDocument1.DefaultPageSettings.Landscape = My.Forms.ChemicalListForm.PrintDialog1.PrinterSettings.DefaultPageSettings.Landscape
                My.Forms.ChemicalListForm.PrintDocument1.PrinterSettings.Copies = My.Forms.ChemicalListForm.PrintDialog1.PrinterSettings.Copies
                ' Column lists and nHeight are cleared so that each print starts empty rather than
                ' from the values left by the previous print.
                My.Forms.ChemicalListForm.oColumnLefts.Clear()
                My.Forms.ChemicalListForm.oColumnWidths.Clear()
                My.Forms.ChemicalListForm.oColumnTypes.Clear()
                My.Forms.ChemicalListForm.nHeight = 0
                My.Forms.ChemicalListForm.PrintDocument1.Print()
            End If
        Catch ex As Exception
            ' The wait cursor is reset here only on failure.
            My.Forms.ChemicalListForm.Cursor = Cursors.Default
            Utilities.CloseOpenForms()
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub SavedIndivRoamSpecToolStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' The filter mode must be set before the form is shown. The same SavedRoamSpec form also
        ' opens with AllCustomers_3.
        PoolSettings.CustomerFilterMode = PoolSettings.CustomerFilter.ActiveCustomer_1
        My.Forms.SavedRoamSpec.Show()
        ' The form is positioned after Show, centred on this window, and kept above other windows.
        My.Forms.SavedRoamSpec.Left = CInt(Me.Left + Me.Width / 2 - My.Forms.SavedRoamSpec.Width / 2)
        My.Forms.SavedRoamSpec.Top = CInt(Me.Top + Me.Height / 2 - My.Forms.SavedRoamSpec.Height / 2)
        My.Forms.SavedRoamSpec.TopMost = True
    End Sub
    Private Sub IntroductoryToolStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        PoolSettings.CustomerFilterMode = PoolSettings.CustomerFilter.CustomerSelection_2
        My.Forms.SelectedRoamSpec.Show()
        My.Forms.SelectedRoamSpec.Left = CInt(Me.Left + Me.Width / 2 - My.Forms.SelectedRoamSpec.Width / 2)
        My.Forms.SelectedRoamSpec.Top = CInt(Me.Top + Me.Height / 2 - My.Forms.SelectedRoamSpec.Height / 2)
        My.Forms.SelectedRoamSpec.TopMost = True
    End Sub
    Private Sub OtherGeneralToolStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' This is the same form as the ActiveCustomer_1 handler, opened with the all-customers
        ' filter.
        PoolSettings.CustomerFilterMode = PoolSettings.CustomerFilter.AllCustomers_3
        My.Forms.SavedRoamSpec.Show()
        My.Forms.SavedRoamSpec.Left = CInt(Me.Left + Me.Width / 2 - My.Forms.SavedRoamSpec.Width / 2)
        My.Forms.SavedRoamSpec.Top = CInt(Me.Top + Me.Height / 2 - My.Forms.SavedRoamSpec.Height / 2)
        My.Forms.SavedRoamSpec.TopMost = True
    End Sub
    Private Sub PrintAboutAppToolStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    End Sub
    Private Sub PrintInitialRoamingToolStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        My.Forms.InitialRoamingReport.Show()
        My.Forms.InitialRoamingReport.Left = CInt(Me.Left + Me.Width / 2 - My.Forms.InitialRoamingReport.Width / 2)
        My.Forms.InitialRoamingReport.Top = CInt(Me.Top + Me.Height / 2 - My.Forms.InitialRoamingReport.Height / 2)
        My.Forms.InitialRoamingReport.TopMost = True
    End Sub
    Private Sub ChlorineDosageToolStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        My.Forms.ChlorineDosageForm.MdiParent = Me
        Cursor = Cursors.WaitCursor
        My.Forms.ChlorineDosageForm.Show()
        My.Forms.ChlorineDosageForm.WindowState = System.Windows.Forms.FormWindowState.Normal
        My.Forms.ChlorineDosageForm.Select()
        Cursor = Cursors.Default
    End Sub
    Private Sub AcidDemandToolStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        My.Forms.AcidDemandForm.MdiParent = Me
        Cursor = Cursors.WaitCursor
        My.Forms.AcidDemandForm.Show()
        My.Forms.AcidDemandForm.WindowState = System.Windows.Forms.FormWindowState.Normal
        My.Forms.AcidDemandForm.Select()
        Cursor = Cursors.Default
    End Sub
    Private Sub PrintFormToolStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        My.Forms.PrintForm.MdiParent = Me
        Cursor = Cursors.WaitCursor
        My.Forms.PrintForm.Show()
        My.Forms.PrintForm.WindowState = System.Windows.Forms.FormWindowState.Normal
        My.Forms.PrintForm.Select()
        Cursor = Cursors.Default
    End Sub
    Private Sub ExportToolStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        My.Forms.ExportForm.MdiParent = Me
        Cursor = Cursors.WaitCursor
        My.Forms.ExportForm.Show()
        My.Forms.ExportForm.WindowState = System.Windows.Forms.FormWindowState.Normal
        My.Forms.ExportForm.Select()
        Cursor = Cursors.Default
    End Sub
    Private Sub ChemicalListToolStripButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        My.Forms.ChemicalListForm.MdiParent = Me
        Cursor = Cursors.WaitCursor
        My.Forms.ChemicalListForm.Show()
        My.Forms.ChemicalListForm.WindowState = System.Windows.Forms.FormWindowState.Normal
        My.Forms.ChemicalListForm.Select()
        Cursor = Cursors.Default
    End Sub
    Private Sub DropDownOne_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DropDownOne.Click
    End Sub
    Private Sub DropDownOne_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DropDownOne.DropDownOpening
        Dim SubItem150, SubItem171 As ToolStripMenuItem
        With DropDownOne
            ' The items are rebuilt each time the menu opens. Clearing first stops duplicate
            ' entries from collecting, and each new item gets exactly one Click handler.
            .DropDownItems.Clear()
            SubItem150 = New ToolStripMenuItem
            SubItem150.Text = Utilities.GetLocalizedString("T0155")
            ' Images.Item(0) needs ImageList to hold at least one image, or it throws.
            SubItem150.Image = ImageList.Images.Item(0)
            SubItem150.ImageScaling = ToolStripItemImageScaling.None
            .DropDownItems.Add(SubItem150)
            AddHandler SubItem150.Click, AddressOf SubItem150_Clic
            SubItem171 = New ToolStripMenuItem
            SubItem171.Text = Utilities.GetLocalizedString("T0171")
            SubItem171.Image = ImageList.Images.Item(0)
            SubItem171.ImageScaling = ToolStripItemImageScaling.None
            .DropDownItems.Add(SubItem171)
            AddHandler SubItem171.Click, AddressOf SubItem171_Click
        End With
    End Sub
    Private Sub SubItem150_Clic(ByVal sender As Object, ByVal e As System.EventArgs)
        My.Forms.AqfsList.Left = CInt(Me.Left + Me.Width / 2 - My.Forms.AqfsList.Width / 2)
        ' The list is centred horizontally but placed a fixed 250 pixels below this window's top.
        My.Forms.AqfsList.Top = Me.Top + 250
        My.Forms.AqfsList.TopMost = True
        My.Forms.AqfsList.Show()
    End Sub
    Private Sub SubItem171_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        My.Forms.AqfsListName.Left = CInt(Me.Left + Me.Width / 2 - My.Forms.AqfsListName.Width / 2)
        ' This list uses the same placement as AqfsList: centred horizontally, 250 pixels below
        ' the top.
        My.Forms.AqfsListName.Top = Me.Top + 250
        My.Forms.AqfsListName.TopMost = True
        My.Forms.AqfsListName.Show()
    End Sub
End Class
