' Runs the menu and toolbar commands of an MDI parent window: opening child windows, showing
' centred helper dialogs, running print jobs and shutting the application down. Every handler
' works on the default form instances from My.Forms and on shared flags and options in
' PoolSettings, so a command here changes state that other forms read. Five print commands share
' one sequence: a modal options dialog, then a printer dialog preselected with a printer name
' remembered in a CurrentOptions field, then the print, then a FilePut of the whole options record
' to file number 6 when the chosen printer changed. DropDownOne's list is rebuilt each time it
' opens, and its two items show AboutForm and LicenseForm. Option Strict Off is what lets these
' handlers compare an Object variable with a string using <>.
Option Strict Off
Option Explicit On
Partial Public Class MainForm3
    Inherits System.Windows.Forms.Form

    'Define event handlers.
    Private Sub PengindMorphSpec_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' When HasChlorine is False, settings are marked as loaded; when it is True, IsLoaded
        ' keeps whatever value it already had. IsLocked is set in both cases before MainForm is
        ' shown.
        If Not PoolSettings.CurrentFlags.HasChlorine Then PoolSettings.IsLoaded = True
        PoolSettings.IsLocked = True
        ' MdiParent has to be assigned before Show so the form opens as a child inside this
        ' window. The wait cursor covers Show because the first Show of a form raises its Load
        ' event.
        My.Forms.MainForm.MdiParent = Me
        Cursor = Cursors.WaitCursor
        My.Forms.MainForm.Show()
        ' Setting Normal after Show restores a child that was left minimized or maximized, and
        ' Select then gives it focus. The cursor goes back to Default only after that.
        My.Forms.MainForm.WindowState = System.Windows.Forms.FormWindowState.Normal
        My.Forms.MainForm.Select()
        Cursor = Cursors.Default
    End Sub
    Private Sub ExitToolStripButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If Not PoolSettings.IsEditing Then
            ' The empty Catch swallows any exception from a Close. In that case the Close calls
            ' after it in this block are skipped, but the exit sequence below still runs.
            Try
                ' Each Close runs only for a form whose Created is True, so forms that never got a
                ' window are not touched.
                If My.Forms.MainMation.Created Then
                    My.Forms.MainMation.Close()
                End If
                If My.Forms.FindPending.Created Then
                    My.Forms.FindPending.Close()
                End If
                If My.Forms.MainForm.Created Then
                    ' HasUnsavedChanges is cleared before Close is called on MainForm.
                    My.Forms.MainForm.HasUnsavedChanges = False
                    My.Forms.MainForm.Close()
                End If
                If My.Forms.DosingForm.Created Then
                    My.Forms.DosingForm.Close()
                End If
                If My.Forms.AboutForm.Created Then
                    My.Forms.AboutForm.Close()
                End If
                If My.Forms.LicenseForm.Created Then
                    My.Forms.LicenseForm.Close()
                End If
            Catch
            End Try
        End If
        ' These flags are set on both paths, before Application.Exit. They therefore already hold
        ' their new values when Exit raises closing events on the forms that are still open.
        PoolSettings.IsEditing = True
        PoolSettings.IsMetric = True
        PoolSettings.ShowHelp = True
        ' HasUnsavedChanges is cleared again here because the block above is skipped when IsEditing was
        ' already True.
        If My.Forms.MainForm.Created Then
            My.Forms.MainForm.HasUnsavedChanges = False
        End If
        PoolSettings.IsConnected = True
        ' Exit closes the remaining open forms and stops the message loops, then returns into this
        ' handler.
        System.Windows.Forms.Application.Exit()
    End Sub
    Private Sub ShowFishSampleToolStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' If PhotometerForm is already visible, both checks are skipped and control goes straight
        ' to showing and focusing it.
        If My.Forms.PhotometerForm.Visible = False Then
            ' The lot-sample dialog opens instead of the search window in two cases: when
            ' ShowHeaderRow is False, or when it is True and ReportYear is 3 or more. Both
            ' branches exit without opening the search window.
            If PoolSettings.CurrentOptions.ShowHeaderRow = False Then
                My.Forms.WarningForm.TopMost = True
                My.Forms.WarningForm.Text = Utilities.GetLocalizedString("T0150")
                ' The warning is centred on this form: left = Me.Left + Me.Width / 2 -
                ' WarningForm.Width / 2. With Me.Left 100, Me.Width 801 and a 300-wide warning,
                ' that is 100 + 400.5 - 150 = 350.5, which CInt rounds to the even 350.
                My.Forms.WarningForm.Left = CInt(Me.Left + Me.Width / 2 - My.Forms.WarningForm.Width / 2)
                My.Forms.WarningForm.Top = CInt(Me.Top + Me.Height / 2 - My.Forms.WarningForm.Height / 2)
                PoolSettings.ReportYear = 0
                My.Forms.WarningForm.Show()
                Exit Sub
            ElseIf PoolSettings.CurrentOptions.ShowHeaderRow = True AndAlso PoolSettings.ReportYear >= 3 Then
                My.Forms.WarningForm.TopMost = True
                My.Forms.WarningForm.Text = Utilities.GetLocalizedString("T0150")
                My.Forms.WarningForm.Left = CInt(Me.Left + Me.Width / 2 - My.Forms.WarningForm.Width / 2)
                My.Forms.WarningForm.Top = CInt(Me.Top + Me.Height / 2 - My.Forms.WarningForm.Height / 2)
                ' Only this branch pre-ticks DoNotShowCheckBox. The first branch leaves the box as
                ' it was.
                My.Forms.WarningForm.DoNotShowCheckBox.Checked = True
                ' Resetting ReportYear to 0 lets the next click get through while ShowHeaderRow
                ' stays True, because the test 0 >= 3 fails and the search window opens.
                PoolSettings.ReportYear = 0
                My.Forms.WarningForm.Show()
                Exit Sub
            End If
        End If
        ' This point is reached when the search window is already visible, or when
        ' ShowHeaderRow is True with ReportYear below 3.
        My.Forms.PhotometerForm.MdiParent = Me
        My.Forms.PhotometerForm.Show()
        ' Normal and Select are applied even when the form was already visible, so a minimized
        ' search window comes back and takes focus.
        My.Forms.PhotometerForm.WindowState = System.Windows.Forms.FormWindowState.Normal
        My.Forms.PhotometerForm.Select()
        ' InStr returns 0 when the text is absent, so the wait cursors are set only when
        ' StatusLabel contains neither localized string. And evaluates both InStr calls. Neither
        ' cursor is set back to Default in this handler.
        If InStr(My.Forms.PhotometerForm.StatusLabel.Text, Utilities.GetLocalizedString("T0151")) <= 0 And InStr(My.Forms.PhotometerForm.StatusLabel.Text, Utilities.GetLocalizedString("T0152")) <= 0 Then
            My.Forms.PhotometerForm.Cursor = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor
        End If
    End Sub
    Private Sub CookingChoiceToolStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' MainForm2 gets the same open-as-child sequence used for MainForm above: parent first,
        ' then Show under a wait cursor, then restore and focus.
        My.Forms.MainForm2.MdiParent = Me
        Cursor = Cursors.WaitCursor
        My.Forms.MainForm2.Show()
        My.Forms.MainForm2.WindowState = System.Windows.Forms.FormWindowState.Normal
        My.Forms.MainForm2.Select()
        Cursor = Cursors.Default
    End Sub
    Private Sub PrintLabelWrapperToolStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' ExportToolStripMenuItem_Click runs this same sequence, so both commands end on the one
        ' default instance of MainForm4.
        My.Forms.MainForm4.MdiParent = Me
        Cursor = Cursors.WaitCursor
        My.Forms.MainForm4.Show()
        My.Forms.MainForm4.WindowState = System.Windows.Forms.FormWindowState.Normal
        My.Forms.MainForm4.Select()
        Cursor = Cursors.Default
    End Sub
    Private Sub CustomerToolStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' The options dialog is positioned before ShowDialog because ShowDialog is modal and
        ' returns only once the dialog closes. Any result other than OK ends the command without
        ' printing.
        My.Forms.PrintOptionsDialog3.Left = CInt(Me.Left + Me.Width / 2 - My.Forms.PrintOptionsDialog3.Width / 2)
        My.Forms.PrintOptionsDialog3.Top = CInt(Me.Top + Me.Height / 2 - My.Forms.PrintOptionsDialog3.Height / 2)
        My.Forms.PrintOptionsDialog3.TopMost = True
        If My.Forms.PrintOptionsDialog3.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' Remarks holds the printer name remembered from the last print. An empty value leaves
            ' the printer dialog on its own current selection.
            If PoolSettings.CurrentOptions.Remarks <> "" Then
                ' Any exception from applying the stored name is discarded, so the printer dialog
                ' still opens.
                Try
                    My.Forms.ChlorineDosageForm.PrintOptions.PrinterSettings.PrinterName = PoolSettings.CurrentOptions.Remarks
                Catch e As Exception
                End Try
            End If
            Try
                If My.Forms.ChlorineDosageForm.PrintOptions.ShowDialog = DialogResult.OK Then
                    ' The printer, orientation and copy count chosen in the dialog are copied onto
                    ' ReportDocument before Print, so the print uses the user's choice and not the
                    ' document's earlier settings.
                    My.Forms.ChlorineDosageForm.ReportDocument.DefaultPageSettings.PrinterSettings.PrinterName = My.Forms.ChlorineDosageForm.PrintOptions.PrinterSettings.PrinterName
                    My.Forms.ChlorineDosageForm.ReportDocument.DefaultPageSettings.Landscape = My.Forms.ChlorineDosageForm.PrintOptions.PrinterSettings.DefaultPageSettings.Landscape
                    My.Forms.ChlorineDosageForm.ReportDocument.PrinterSettings.Copies = My.Forms.ChlorineDosageForm.PrintOptions.PrinterSettings.Copies
                    My.Forms.ChlorineDosageForm.ReportDocument.Print()
                    ' This point is reached only when Print did not throw. VarTemp keeps the old
                    ' name, and the options record is written back only when the name actually
                    ' changed, for example from an empty Remarks to a real printer name. Choosing
                    ' the same printer again writes nothing.
                    If My.Forms.ChlorineDosageForm.PrintOptions.PrinterSettings.PrinterName <> "" Then
                        Dim VarTemp As Object = PoolSettings.CurrentOptions.Remarks
                        PoolSettings.CurrentOptions.Remarks = My.Forms.ChlorineDosageForm.PrintOptions.PrinterSettings.PrinterName
                        If VarTemp <> PoolSettings.CurrentOptions.Remarks Then
                            ' FilePut writes the whole CurrentOptions structure as record 1 of the
                            ' file open under number 6. That file must already be open in Random
                            ' or Binary mode, or this line throws into the Catch below.
                            FilePut(6, PoolSettings.CurrentOptions, 1)
                        End If
                    End If
                End If
            Catch ex As Exception
                ' A failure in the printer dialog, the print or the FilePut lands here. By then
                ' the options dialog has already returned OK.
                Utilities.CloseOpenForms()
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub
    Private Sub PrinterToolStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' Same sequence as CustomerToolStripMenuItem_Click, applied to AcidDemandForm's
        ' PrintDialog1 and PrintDocument1, with the remembered printer kept in
        ' CurrentOptions.Prefix.
        My.Forms.PrintOptionsDialog2.Left = CInt(Me.Left + Me.Width / 2 - My.Forms.PrintOptionsDialog2.Width / 2)
        My.Forms.PrintOptionsDialog2.Top = CInt(Me.Top + Me.Height / 2 - My.Forms.PrintOptionsDialog2.Height / 2)
        My.Forms.PrintOptionsDialog2.TopMost = True
        If My.Forms.PrintOptionsDialog2.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            If PoolSettings.CurrentOptions.Prefix <> "" Then
                Try
                    My.Forms.AcidDemandForm.PrintDialog1.PrinterSettings.PrinterName = PoolSettings.CurrentOptions.Prefix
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
                        Dim VarTemp As Object = PoolSettings.CurrentOptions.Prefix
                        PoolSettings.CurrentOptions.Prefix = My.Forms.AcidDemandForm.PrintDialog1.PrinterSettings.PrinterName
                        If VarTemp <> PoolSettings.CurrentOptions.Prefix Then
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
        ' Same sequence for SaltChlorinationForm's PrintDialog1 and PrintDocument1, with the
        ' remembered printer kept in CurrentOptions.Caption.
        My.Forms.PrintOptionsDialog.Left = CInt(Me.Left + Me.Width / 2 - My.Forms.PrintOptionsDialog.Width / 2)
        My.Forms.PrintOptionsDialog.Top = CInt(Me.Top + Me.Height / 2 - My.Forms.PrintOptionsDialog.Height / 2)
        My.Forms.PrintOptionsDialog.TopMost = True
        If My.Forms.PrintOptionsDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            If PoolSettings.CurrentOptions.Caption <> "" Then
                Try
                    My.Forms.SaltChlorinationForm.PrintDialog1.PrinterSettings.PrinterName = PoolSettings.CurrentOptions.Caption
                Catch e As Exception
                End Try
            End If
            Try
                If My.Forms.SaltChlorinationForm.PrintDialog1.ShowDialog = DialogResult.OK Then
                    My.Forms.SaltChlorinationForm.PrintDocument1.DefaultPageSettings.PrinterSettings.PrinterName = My.Forms.SaltChlorinationForm.PrintDialog1.PrinterSettings.PrinterName
                    My.Forms.SaltChlorinationForm.PrintDocument1.DefaultPageSettings.Landscape = My.Forms.SaltChlorinationForm.PrintDialog1.PrinterSettings.DefaultPageSettings.Landscape
                    My.Forms.SaltChlorinationForm.PrintDocument1.PrinterSettings.Copies = My.Forms.SaltChlorinationForm.PrintDialog1.PrinterSettings.Copies
                    My.Forms.SaltChlorinationForm.PrintDocument1.Print()
                    If My.Forms.SaltChlorinationForm.PrintDialog1.PrinterSettings.PrinterName <> "" Then
                        Dim VarTemp As Object = PoolSettings.CurrentOptions.Caption
                        PoolSettings.CurrentOptions.Caption = My.Forms.SaltChlorinationForm.PrintDialog1.PrinterSettings.PrinterName
                        If VarTemp <> PoolSettings.CurrentOptions.Caption Then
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
        ' Same sequence for MainForm4's PrintDialogBox and PageDocument, with the remembered
        ' printer kept in CurrentOptions.Author.
        My.Forms.PrintOptionsDialog4.Left = CInt(Me.Left + Me.Width / 2 - My.Forms.PrintOptionsDialog4.Width / 2)
        My.Forms.PrintOptionsDialog4.Top = CInt(Me.Top + Me.Height / 2 - My.Forms.PrintOptionsDialog4.Height / 2)
        My.Forms.PrintOptionsDialog4.TopMost = True
        If My.Forms.PrintOptionsDialog4.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            If PoolSettings.CurrentOptions.Author <> "" Then
                Try
                    My.Forms.MainForm4.PrintDialogBox.PrinterSettings.PrinterName = PoolSettings.CurrentOptions.Author
                Catch e As Exception
                End Try
            End If
            Try
                If My.Forms.MainForm4.PrintDialogBox.ShowDialog = DialogResult.OK Then
                    My.Forms.MainForm4.PageDocument.DefaultPageSettings.PrinterSettings.PrinterName = My.Forms.MainForm4.PrintDialogBox.PrinterSettings.PrinterName
                    My.Forms.MainForm4.PageDocument.DefaultPageSettings.Landscape = My.Forms.MainForm4.PrintDialogBox.PrinterSettings.DefaultPageSettings.Landscape
                    My.Forms.MainForm4.PageDocument.PrinterSettings.Copies = My.Forms.MainForm4.PrintDialogBox.PrinterSettings.Copies
                    My.Forms.MainForm4.PageDocument.Print()
                    If My.Forms.MainForm4.PrintDialogBox.PrinterSettings.PrinterName <> "" Then
                        Dim VarTemp As Object = PoolSettings.CurrentOptions.Author
                        PoolSettings.CurrentOptions.Author = My.Forms.MainForm4.PrintDialogBox.PrinterSettings.PrinterName
                        If VarTemp <> PoolSettings.CurrentOptions.Author Then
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
        ' Unlike the other print commands, this options dialog is centred on DosingForm, not on
        ' this window. Reading DosingForm's bounds through My.Forms creates its default instance
        ' if none exists.
        My.Forms.PrintOptionsDialog6.Left = CInt(My.Forms.DosingForm.Left + My.Forms.DosingForm.Width / 2 - My.Forms.PrintOptionsDialog6.Width / 2)
        My.Forms.PrintOptionsDialog6.Top = CInt(My.Forms.DosingForm.Top + My.Forms.DosingForm.Height / 2 - My.Forms.PrintOptionsDialog6.Height / 2)
        My.Forms.PrintOptionsDialog6.TopMost = True
        If My.Forms.PrintOptionsDialog6.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            If PoolSettings.CurrentOptions.Comparison <> "" Then
                Try
                    My.Forms.DosingForm.PrintSetupDialog.PrinterSettings.PrinterName = PoolSettings.CurrentOptions.Comparison
                Catch e As Exception
                End Try
            End If
            Try
                If My.Forms.DosingForm.PrintSetupDialog.ShowDialog = DialogResult.OK Then
                    ' These two switches are turned off only after the dialog has returned. They
                    ' affect the next time the dialog is shown, not the choice just made.
                    My.Forms.DosingForm.PrintSetupDialog.AllowCurrentPage = False
                    My.Forms.DosingForm.PrintSetupDialog.AllowSomePages = False
                    My.Forms.DosingForm.PreviewPrintDocument.DefaultPageSettings.PrinterSettings.PrinterName = My.Forms.DosingForm.PrintSetupDialog.PrinterSettings.PrinterName
                    My.Forms.DosingForm.PreviewPrintDocument.DefaultPageSettings.Landscape = My.Forms.DosingForm.PrintSetupDialog.PrinterSettings.DefaultPageSettings.Landscape
                    My.Forms.DosingForm.PreviewPrintDocument.PrinterSettings.Copies = My.Forms.DosingForm.PrintSetupDialog.PrinterSettings.Copies
                    ' Margins are in hundredths of an inch, so a ComparisonRows value of 50 gives
                    ' a half-inch left margin. All four margins are set before Print and come from
                    ' CurrentOptions, not from the dialog.
                    My.Forms.DosingForm.PreviewPrintDocument.DefaultPageSettings.Margins.Left = PoolSettings.CurrentOptions.ComparisonRows
                    My.Forms.DosingForm.PreviewPrintDocument.DefaultPageSettings.Margins.Right = PoolSettings.CurrentOptions.ComparisonIndent
                    My.Forms.DosingForm.PreviewPrintDocument.DefaultPageSettings.Margins.Top = PoolSettings.CurrentOptions.ComparisonWidth
                    My.Forms.DosingForm.PreviewPrintDocument.DefaultPageSettings.Margins.Bottom = PoolSettings.CurrentOptions.ComparisonSpacing
                    My.Forms.DosingForm.PreviewPrintDocument.Print()
                    If My.Forms.DosingForm.PrintSetupDialog.PrinterSettings.PrinterName <> "" Then
                        Dim VarTemp As Object = PoolSettings.CurrentOptions.Comparison
                        PoolSettings.CurrentOptions.Comparison = My.Forms.DosingForm.PrintSetupDialog.PrinterSettings.PrinterName
                        If VarTemp <> PoolSettings.CurrentOptions.Comparison Then
                            FilePut(6, PoolSettings.CurrentOptions, 1)
                        End If
                    End If
                End If
                ' DosingForm is closed inside the Try whether or not the printer dialog returned
                ' OK. It stays open if anything above it throws.
                My.Forms.DosingForm.Close()
            Catch ex As Exception
                Utilities.CloseOpenForms()
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub
    Private Sub PrintChemicalListToolStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' This print command has no options dialog and no remembered printer. The printer dialog
        ' opens with whatever PrintDialog1 held last, and nothing is saved afterwards.
        Try
            If My.Forms.PoolChemistryForm.PrintDialog1.ShowDialog = DialogResult.OK Then
                My.Forms.PoolChemistryForm.PrintDocument1.DefaultPageSettings.PrinterSettings.PrinterName = My.Forms.PoolChemistryForm.PrintDialog1.PrinterSettings.PrinterName
                My.Forms.PoolChemistryForm.PrintDocument1.DefaultPageSettings.Landscape = My.Forms.PoolChemistryForm.PrintDialog1.PrinterSettings.DefaultPageSettings.Landscape
                My.Forms.PoolChemistryForm.PrintDocument1.PrinterSettings.Copies = My.Forms.PoolChemistryForm.PrintDialog1.PrinterSettings.Copies
                ' The three column lists are emptied and nHeight is zeroed before each Print. This
                ' run therefore starts without layout values left by an earlier one.
                My.Forms.PoolChemistryForm.oColumnLefts.Clear()
                My.Forms.PoolChemistryForm.oColumnWidths.Clear()
                My.Forms.PoolChemistryForm.oColumnTypes.Clear()
                My.Forms.PoolChemistryForm.nHeight = 0
                My.Forms.PoolChemistryForm.PrintDocument1.Print()
            End If
        Catch ex As Exception
            ' Only this print command resets the print form's cursor when it fails.
            My.Forms.PoolChemistryForm.Cursor = Cursors.Default
            Utilities.CloseOpenForms()
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub SavedIndivRoamSpecToolStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' CustomerFilterMode is set before Show, so it already holds ActiveCustomer_1 when the
        ' dialog's Load runs. Show is not modal, so the window appears first and is then moved to
        ' the centre of this form.
        PoolSettings.CustomerFilterMode = PoolSettings.CustomerFilter.ActiveCustomer_1
        My.Forms.CustomerPrintOptionsDialog.Show()
        My.Forms.CustomerPrintOptionsDialog.Left = CInt(Me.Left + Me.Width / 2 - My.Forms.CustomerPrintOptionsDialog.Width / 2)
        My.Forms.CustomerPrintOptionsDialog.Top = CInt(Me.Top + Me.Height / 2 - My.Forms.CustomerPrintOptionsDialog.Height / 2)
        My.Forms.CustomerPrintOptionsDialog.TopMost = True
    End Sub
    Private Sub IntroductoryToolStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' Sets CustomerSelection_2 and opens CustomerSelectionForm, not the print options dialog
        ' used by the two neighbouring commands.
        PoolSettings.CustomerFilterMode = PoolSettings.CustomerFilter.CustomerSelection_2
        My.Forms.CustomerSelectionForm.Show()
        My.Forms.CustomerSelectionForm.Left = CInt(Me.Left + Me.Width / 2 - My.Forms.CustomerSelectionForm.Width / 2)
        My.Forms.CustomerSelectionForm.Top = CInt(Me.Top + Me.Height / 2 - My.Forms.CustomerSelectionForm.Height / 2)
        My.Forms.CustomerSelectionForm.TopMost = True
    End Sub
    Private Sub OtherGeneralToolStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' This handler opens the same dialog as SavedIndivRoamSpecToolStripMenuItem_Click and
        ' differs only in setting the AllCustomers_3 filter.
        PoolSettings.CustomerFilterMode = PoolSettings.CustomerFilter.AllCustomers_3
        My.Forms.CustomerPrintOptionsDialog.Show()
        My.Forms.CustomerPrintOptionsDialog.Left = CInt(Me.Left + Me.Width / 2 - My.Forms.CustomerPrintOptionsDialog.Width / 2)
        My.Forms.CustomerPrintOptionsDialog.Top = CInt(Me.Top + Me.Height / 2 - My.Forms.CustomerPrintOptionsDialog.Height / 2)
        My.Forms.CustomerPrintOptionsDialog.TopMost = True
    End Sub
    Private Sub PrintAboutAppToolStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    End Sub
    Private Sub PrintInitialRoamingToolStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' PrintOptionsDialog5 is shown non-modally, unlike the other numbered options dialogs. The
        ' handler returns at once, and no printing follows from it here.
        My.Forms.PrintOptionsDialog5.Show()
        My.Forms.PrintOptionsDialog5.Left = CInt(Me.Left + Me.Width / 2 - My.Forms.PrintOptionsDialog5.Width / 2)
        My.Forms.PrintOptionsDialog5.Top = CInt(Me.Top + Me.Height / 2 - My.Forms.PrintOptionsDialog5.Height / 2)
        My.Forms.PrintOptionsDialog5.TopMost = True
    End Sub
    Private Sub ChlorineDosageToolStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' ChlorineDosageForm is the form whose PrintOptions and ReportDocument
        ' CustomerToolStripMenuItem_Click prints from. Both handlers use the same default
        ' instance.
        My.Forms.ChlorineDosageForm.MdiParent = Me
        Cursor = Cursors.WaitCursor
        My.Forms.ChlorineDosageForm.Show()
        My.Forms.ChlorineDosageForm.WindowState = System.Windows.Forms.FormWindowState.Normal
        My.Forms.ChlorineDosageForm.Select()
        Cursor = Cursors.Default
    End Sub
    Private Sub AcidDemandToolStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' AcidDemandForm is opened here as a child; PrinterToolStripMenuItem_Click prints from
        ' this same instance.
        My.Forms.AcidDemandForm.MdiParent = Me
        Cursor = Cursors.WaitCursor
        My.Forms.AcidDemandForm.Show()
        My.Forms.AcidDemandForm.WindowState = System.Windows.Forms.FormWindowState.Normal
        My.Forms.AcidDemandForm.Select()
        Cursor = Cursors.Default
    End Sub
    Private Sub PrintFormToolStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' SaltChlorinationForm is opened here as a child;
        ' PrintDeterminationToolStripMenuItem_Click prints from this same instance.
        My.Forms.SaltChlorinationForm.MdiParent = Me
        Cursor = Cursors.WaitCursor
        My.Forms.SaltChlorinationForm.Show()
        My.Forms.SaltChlorinationForm.WindowState = System.Windows.Forms.FormWindowState.Normal
        My.Forms.SaltChlorinationForm.Select()
        Cursor = Cursors.Default
    End Sub
    Private Sub ExportToolStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        My.Forms.MainForm4.MdiParent = Me
        Cursor = Cursors.WaitCursor
        My.Forms.MainForm4.Show()
        My.Forms.MainForm4.WindowState = System.Windows.Forms.FormWindowState.Normal
        My.Forms.MainForm4.Select()
        Cursor = Cursors.Default
    End Sub
    Private Sub ChemicalListToolStripButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' PoolChemistryForm is opened here as a child; PrintChemicalListToolStripMenuItem_Click
        ' prints from this same instance.
        My.Forms.PoolChemistryForm.MdiParent = Me
        Cursor = Cursors.WaitCursor
        My.Forms.PoolChemistryForm.Show()
        My.Forms.PoolChemistryForm.WindowState = System.Windows.Forms.FormWindowState.Normal
        My.Forms.PoolChemistryForm.Select()
        Cursor = Cursors.Default
    End Sub
    Private Sub DropDownOne_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DropDownOne.Click
    End Sub
    Private Sub DropDownOne_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DropDownOne.DropDownOpening
        Dim SubItem150, SubItem171 As ToolStripMenuItem
        With DropDownOne
            ' The list is cleared and rebuilt on every opening, so it always has exactly two fresh
            ' items with one Click handler each, and handlers don't build up on old items. Both
            ' items use image 0, so ImageList must hold at least one image or Item(0) throws.
            .DropDownItems.Clear()
            SubItem150 = New ToolStripMenuItem
            SubItem150.Text = Utilities.GetLocalizedString("T0155")
            SubItem150.Image = ImageList.Images.Item(0)
            ' With ImageScaling set to None, the image is drawn at its own size instead of being
            ' scaled to the item height.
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
        ' AboutForm is centred horizontally on this window but placed a fixed 250 pixels below its
        ' top. For example, Me.Top 100 puts it at 350.
        My.Forms.AboutForm.Left = CInt(Me.Left + Me.Width / 2 - My.Forms.AboutForm.Width / 2)
        My.Forms.AboutForm.Top = Me.Top + 250
        My.Forms.AboutForm.TopMost = True
        My.Forms.AboutForm.Show()
    End Sub
    Private Sub SubItem171_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Same placement as SubItem150_Clic: centred horizontally, 250 pixels below this window's
        ' top, and kept above other windows.
        My.Forms.LicenseForm.Left = CInt(Me.Left + Me.Width / 2 - My.Forms.LicenseForm.Width / 2)
        My.Forms.LicenseForm.Top = Me.Top + 250
        My.Forms.LicenseForm.TopMost = True
        My.Forms.LicenseForm.Show()
    End Sub
End Class
