' Drives the dosing form's preview toolbar. RefreshButton arms StatusTimer, whose tick shows
' WaitLabel and rebuilds the preview from page one. UnitUpDown sets the zoom, and the page buttons
' step PrintPreview.StartPage, with PoolSettings.LastSaveTicks as the page count. ButtonFourth
' runs an options dialog and then the printer dialog, applies the printer, orientation, copies and
' saved margins to PreviewPrintDocument, prints, and saves a changed printer name. RefreshTimer
' sizes and places the form, then starts RefreshTimer2.
Partial Public Class DosingForm
    Inherits Form

    Private Sub StatusTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StatusTimer.Tick
        ' Disabling the timer first makes each tick one-shot, so a click triggers a single
        ' rebuild.
        StatusTimer.Enabled = False
        Me.WaitLabel.Visible = True
        Procurar_Atualizar()
    End Sub
    ''' <summary>
    ''' Renders the preview again from the first product row. The renderer hides WaitLabel on the
    ''' last page.
    ''' </summary>
    Private Sub Procurar_Atualizar()
        ' Resetting both counters keeps a rebuild from resuming at the page where the previous
        ' render stopped.
        CurrentPage = 1
        FirstPage = 1
        LoadPreview()
    End Sub
    Private Sub RefreshButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RefreshButton.Click
        ' Disabling the button blocks repeat clicks. The rebuild itself runs on the next
        ' StatusTimer tick.
        RefreshButton.Enabled = False
        StatusTimer.Enabled = True
    End Sub
    Private Sub btnImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WarningButton.Click
        WarningPanel.Visible = False
        UnitUpDown.Focus()
    End Sub
    Private Sub UnitUpDown_SelectedItemChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UnitUpDown.SelectedItemChanged
        ' Zoom changes apply only while isEnabled is False. For example, "150%" trims to "150",
        ' and the late-bound division gives 1.5.
        If Not isEnabled Then
            Dim zoomText As Object = UnitUpDown.Text.Trim("%"c)
            PrintPreview.Zoom = zoomText / 100
        End If
    End Sub
    Private Sub ButtonSecond_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSecond.Click
        ' With LastSaveTicks = 3, a click from StartPage 0 gives 1 and the label "2 / 3". The next
        ' click gives 2, which equals 3 - 1, so Next is disabled.
        PrintPreview.StartPage += 1
        If PrintPreview.StartPage > 0 Then
            ButtonThird.Enabled = True
            If PrintPreview.StartPage = PoolSettings.LastSaveTicks - 1 Then ButtonSecond.Enabled = False
            LabelRight.Text = PrintPreview.StartPage + 1 & " / " & PoolSettings.LastSaveTicks
        End If
    End Sub
    Private Sub ButtonThird_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonThird.Click
        If PrintPreview.StartPage > 0 Then
            PrintPreview.StartPage -= 1
            ' Stepping back re-enables Next whenever there is more than one page.
            If PoolSettings.LastSaveTicks - 1 > 0 Then ButtonSecond.Enabled = True
            LabelRight.Text = PrintPreview.StartPage + 1 & " / " & PoolSettings.LastSaveTicks
        End If
        ' This check runs after the step, so reaching StartPage 0 disables Previous.
        If PrintPreview.StartPage = 0 Then ButtonThird.Enabled = False
    End Sub
    Private Sub ConfigurarToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonFirst.Click
        MessageBox.Show(dosageUnit)
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureIcon.Click
        PanelDetail.Visible = False
    End Sub
    Private Sub btnAbortar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureLogo.Click
        PositionHelpPanel()
    End Sub
    Private Sub btnConfigurar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFourth.Click
        ' Centres the dialog on the form: form left plus half the form width, minus half the
        ' dialog width.
        App.Forms.PrintOptionsDialog6.Left = CInt(Me.Left + Me.Width / 2 - App.Forms.PrintOptionsDialog6.Width / 2)
        App.Forms.PrintOptionsDialog6.Top = CInt(Me.Top + Me.Height / 2 - App.Forms.PrintOptionsDialog6.Height / 2)
        App.Forms.PrintOptionsDialog6.TopMost = True
        If App.Forms.PrintOptionsDialog6.ShowDialog() = DialogResult.OK Then
            ' Preselects the saved printer. If that assignment fails, the error is ignored and the
            ' dialog opens on its default printer.
            If PoolSettings.CurrentOptions.Comparison <> "" Then
                Try
                    PrintSetupDialog.PrinterSettings.PrinterName = PoolSettings.CurrentOptions.Comparison
                Catch ex As Exception
                End Try
            End If
            Try
                If PrintSetupDialog.ShowDialog() = DialogResult.OK Then
                    PrintSetupDialog.AllowCurrentPage = False
                    PrintSetupDialog.AllowSomePages = False
                    PreviewPrintDocument.DefaultPageSettings.PrinterSettings.PrinterName = PrintSetupDialog.PrinterSettings.PrinterName
                    PreviewPrintDocument.DefaultPageSettings.Landscape = PrintSetupDialog.PrinterSettings.DefaultPageSettings.Landscape
                    PreviewPrintDocument.PrinterSettings.Copies = PrintSetupDialog.PrinterSettings.Copies
                    ' The four margins come from CurrentOptions fields and replace whatever the
                    ' printer dialog chose.
                    PreviewPrintDocument.DefaultPageSettings.Margins.Left = PoolSettings.CurrentOptions.ComparisonRows
                    PreviewPrintDocument.DefaultPageSettings.Margins.Right = PoolSettings.CurrentOptions.ComparisonIndent
                    PreviewPrintDocument.DefaultPageSettings.Margins.Top = PoolSettings.CurrentOptions.ComparisonWidth
                    PreviewPrintDocument.DefaultPageSettings.Margins.Bottom = PoolSettings.CurrentOptions.ComparisonSpacing
                    PreviewPrintDocument.Print()
                    ' Only a non-empty printer name that differs from the stored one is persisted.
                    ' FilePut writes the whole CurrentOptions as record 1 of file number 6, which
                    ' must already be open.
                    If PrintSetupDialog.PrinterSettings.PrinterName <> "" Then
                        Dim previousPrinter As Object = PoolSettings.CurrentOptions.Comparison
                        PoolSettings.CurrentOptions.Comparison = PrintSetupDialog.PrinterSettings.PrinterName
                        If previousPrinter <> PoolSettings.CurrentOptions.Comparison Then
                            FilePut(6, PoolSettings.CurrentOptions, 1)
                        End If
                    End If
                End If
                Me.Show()
            Catch ex As Exception
                ' Any failure in the dialog or in printing is shown here, and Me.Show is then
                ' skipped.
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub

    Private Sub RefreshTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles RefreshTimer.Tick
        RefreshTimer.Enabled = False
        Dim borderY, borderX, extraHeight As Integer
        Dim captionHeight As Integer = Utilities.GetCaptionHeight()
        Dim extraWidth As Integer
        ' The size difference is split across both sides. The vertical border excludes the caption
        ' bar.
        borderX = CInt((Me.Width - ClientSize.Width) / 2)
        borderY = CInt((Me.Height - ClientSize.Height - captionHeight) / 2)
        extraHeight = captionHeight + 2 * borderY
        extraWidth = 2 * borderX
        If Not PoolSettings.IsDirty Then
            ' If Width exceeds ClientSize.Width by 16, borderX is 8 and extraWidth is 16, giving a
            ' width of 866 + 16 - 6 = 876.
            Me.Size = New Size(866 + extraWidth - 6, 668 + extraHeight - 25)
        Else
            Me.Size = New Size(Me.Width + extraWidth - 6, Me.Height + extraHeight - 25)
            ' The form sits 87 pixels below the summed tops of MainForm3 and PoolChemistryForm,
            ' centred horizontally on PoolChemistryForm.
            Me.Top = App.Forms.MainForm3.Top + App.Forms.PoolChemistryForm.Top + 87
            Me.Left = CInt(App.Forms.PoolChemistryForm.Left + App.Forms.PoolChemistryForm.Width / 2 - Me.Width / 2)
        End If
        ' The next step of the resize sequence continues on RefreshTimer2.
        RefreshTimer2.Enabled = True
    End Sub
End Class
