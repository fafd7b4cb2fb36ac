''' <summary>
''' Lets the user choose which sections to print, the print font and the page setup for the dosing
''' form's printing, and stores each choice at once in PoolSettings.CurrentOptions, writing that
''' record back with FilePut. The font, page setup and Apply handlers share the ICCHANGED flag,
''' which each sets when a stored value differs from the new one. Apply then uses the flag to ask
''' whether to go back to the main form instead of printing. Load sizes the form and fills the
''' captions and check boxes from the current options, which Apply later compares against. The
''' outcome is reported through DialogResult: OK from Apply, and Cancel from Cancel or from a Yes
''' answer.
''' </summary>
Public Class PrintOptionsDialog6

    ''' <summary>
    ''' Nothing in this class sets it back to False, so once any handler sets it, it stays True for
    ''' this instance and every later Apply shows the question.
    ''' </summary>
    Private ICCHANGED As Boolean

    Private Sub btnApply_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ApplyButton.Click
        ' Runs on every Apply, before any comparison, whether or not an option changed.
        PoolSettings.LastSaveTicks = 0
        Dim OLDchkHeader As Boolean = PoolSettings.CurrentOptions.ShowIndex
        Dim OLDchkCustAndPool As Boolean = PoolSettings.CurrentOptions.ShowRanking
        Dim OLDchkPoolParam As Boolean = PoolSettings.CurrentOptions.ShowComparison
        ' Or evaluates all three comparisons, and the block runs if any one box differs from its
        ' stored flag. For example, stored ShowIndex True with HeaderCheck unchecked copies all
        ' three boxes and writes the record.
        If OLDchkHeader <> HeaderCheck.Checked Or OLDchkCustAndPool <> CustAndPoolCheck.Checked _
                Or OLDchkPoolParam <> PoolParamCheck.Checked Then
            PoolSettings.CurrentOptions.ShowIndex = HeaderCheck.Checked
            PoolSettings.CurrentOptions.ShowRanking = CustAndPoolCheck.Checked
            PoolSettings.CurrentOptions.ShowComparison = PoolParamCheck.Checked
            ' Writes CurrentOptions as record 1 of file number 6. The same call follows every
            ' stored change in this class, so the file is updated as each change is made, not when
            ' the dialog closes.
            FilePut(6, PoolSettings.CurrentOptions, 1)
            ICCHANGED = True
        End If
        ' Paging on the dosing form restarts at page one on every Apply, including when the user
        ' then answers Yes.
        App.Forms.DosingForm.CurrentPage = 1
        App.Forms.DosingForm.FirstPage = 1
        If ICCHANGED Then
            ' Button2 (No) is the default, so pressing Enter continues on the print path below.
            Dim Answer As DialogResult = MessageBox.Show(Utilities.GetLocalizedString("M184", New Object() {}), _
                                   Utilities.GetLocalizedString("T0488", New Object() {}), _
                                   MessageBoxButtons.YesNo, _
                                   MessageBoxIcon.Question, _
                                   MessageBoxDefaultButton.Button2)
            ' Yes returns to the main form with DialogResult Cancel (a reused dialog keeps the OK of
            ' an earlier Apply otherwise), so nothing is printed from here.
            If Answer = DialogResult.Yes Then
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Hide()
                App.Forms.DosingForm.WaitLabel.Visible = False
                App.Forms.DosingForm.RefreshButton.Enabled = True
                ' Exit Sub after disposing skips the OK path, so the dosing form stays visible
                ' with its refresh button enabled again.
                Call Dispose()
                Exit Sub
            End If
        End If
        ' On the normal path the dosing form is hidden and OK closes this dialog.
        App.Forms.DosingForm.Hide()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Call Me.Close()
    End Sub

    Private Sub tsbPageSetup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageSetupButton.Click
        Dim DlgPageSetup As New PageSetupDialog

        Dim ScaleFac As Single = 1
        ' For any culture id other than 1033, stored margins and the minimum bottom margin are
        ' multiplied by 2.54. The Integer margin properties round the result: a stored top of 40
        ' becomes 101.6, which is stored as 102. For 1033 the values pass through unchanged.
        If Utilities.GetCultureLcid() <> 1033 Then
            ScaleFac = 2.54
        End If
        With DlgPageSetup
            .AllowMargins = True
            .AllowOrientation = True
            .AllowPaper = True
            .AllowPrinter = True
            ' With the factor 2.54 this is 152.4, stored as 152. With 1033 it is 60.
            .MinMargins.Bottom = 60 * ScaleFac
            .ShowHelp = True
            .ShowNetwork = True
            .Document = App.Forms.DosingForm.PreviewPrintDocument
        End With
        ' The snapshot is taken before the stored options overwrite the document's settings in the
        ' next block, so Cancel can restore the state from before this handler ran.
        Dim savedPageSettings As System.Drawing.Printing.PageSettings = _
            DirectCast(App.Forms.DosingForm.PreviewPrintDocument.DefaultPageSettings.Clone(), System.Drawing.Printing.PageSettings)
        ' The printer name is kept apart from the clone and reapplied after the clone is restored.
        Dim strSavedPrinterName As String = App.Forms.DosingForm.PreviewPrintDocument.DefaultPageSettings.PrinterSettings.PrinterName

        Try
            With DlgPageSetup.Document.DefaultPageSettings
                ' Stored fields map to margins as Width to Top, Rows to Left, Indent to Right and
                ' Spacing to Bottom. The save after OK uses the same mapping, so both places must
                ' change together.
                .Margins.Top = CSng(PoolSettings.CurrentOptions.ComparisonWidth * ScaleFac)
                .Margins.Left = CSng(PoolSettings.CurrentOptions.ComparisonRows * ScaleFac)
                .Margins.Right = CSng(PoolSettings.CurrentOptions.ComparisonIndent * ScaleFac)
                .Margins.Bottom = CSng(PoolSettings.CurrentOptions.ComparisonSpacing * ScaleFac)
                .Landscape = False
                ' An empty stored name keeps the document's current printer.
                If PoolSettings.CurrentOptions.Comparison <> "" Then
                    .PrinterSettings.PrinterName = PoolSettings.CurrentOptions.Comparison
                End If
            End With
        Catch ex As Exception
            ' A failure here only shows the message; the dialog still opens with whatever was
            ' applied before the error.
            MessageBox.Show(ex.Message)
        End Try
        Try
            If DlgPageSetup.ShowDialog() = Windows.Forms.DialogResult.OK Then
                With DlgPageSetup.PageSettings
                    App.Forms.DosingForm.PreviewPrintDocument.DefaultPageSettings.Color = .Color
                    App.Forms.DosingForm.PreviewPrintDocument.DefaultPageSettings.Margins.Top = .Margins.Top
                    App.Forms.DosingForm.PreviewPrintDocument.DefaultPageSettings.Margins.Left = .Margins.Left
                    App.Forms.DosingForm.PreviewPrintDocument.DefaultPageSettings.Margins.Right = .Margins.Right
                    App.Forms.DosingForm.PreviewPrintDocument.DefaultPageSettings.Margins.Bottom = .Margins.Bottom
                    App.Forms.DosingForm.PreviewPrintDocument.DefaultPageSettings.Landscape = .Landscape
                    App.Forms.DosingForm.PreviewPrintDocument.DefaultPageSettings.PrinterSettings.PrinterName = _
                                .PrinterSettings.PrinterName
                    ' Any difference between the stored printer or margins and the values the
                    ' dialog returned marks the options as changed.
                    If PoolSettings.CurrentOptions.Comparison <> .PrinterSettings.PrinterName Or _
                            PoolSettings.CurrentOptions.ComparisonWidth <> .Margins.Top Or _
                            PoolSettings.CurrentOptions.ComparisonRows <> .Margins.Left Or _
                            PoolSettings.CurrentOptions.ComparisonIndent <> .Margins.Right Or _
                            PoolSettings.CurrentOptions.ComparisonSpacing <> .Margins.Bottom Then
                        ICCHANGED = True
                    End If
                    ' Paper size is compared by name and copied to MainPrintDocument, not to the
                    ' preview document, and it is not stored in CurrentOptions. It still counts as
                    ' a change.
                    If .PaperSize.PaperName <> App.Forms.DosingForm.MainPrintDocument.DefaultPageSettings.PaperSize.PaperName Then
                        App.Forms.DosingForm.MainPrintDocument.DefaultPageSettings.PaperSize = .PaperSize
                        ICCHANGED = True
                    End If
                    ' On OK the stored printer and margins are overwritten even when nothing
                    ' differed, and the record is written again.
                    PoolSettings.CurrentOptions.Comparison = .PrinterSettings.PrinterName
                    PoolSettings.CurrentOptions.ComparisonWidth = .Margins.Top
                    PoolSettings.CurrentOptions.ComparisonRows = .Margins.Left
                    PoolSettings.CurrentOptions.ComparisonIndent = .Margins.Right
                    PoolSettings.CurrentOptions.ComparisonSpacing = .Margins.Bottom
                    FilePut(6, PoolSettings.CurrentOptions, 1)
                End With

            Else
                ' Cancel gives the document back the orientation, margins and printer it had before.
                App.Forms.DosingForm.PreviewPrintDocument.DefaultPageSettings = savedPageSettings
                App.Forms.DosingForm.PreviewPrintDocument.DefaultPageSettings.PrinterSettings.PrinterName = strSavedPrinterName
            End If
        Catch ex As Exception
            ' An exception during the copy shows its message, and any settings already assigned
            ' before it stay in place.
            MessageBox.Show(ex.Message)
        End Try


    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        ' Cancel only closes the dialog. Font and page setup choices were already stored and
        ' written by their own handlers.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Call Me.Close()
    End Sub

    Private Sub frmPrintOptionsWaterBalanceDialog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The form is resized to fit its controls. Half the width difference between the outer
        ' size and the client size gives one side border. For example, Width 300 and client 284
        ' give Ltside 8 and VBorder 16. With SelectLabel Left 12 and Width 250, the new width is
        ' 24 + 250 + 16 = 290.
        Dim TbPos As Integer = Utilities.GetCaptionHeight()
        Dim FormWidth As Integer = Me.Width
        Dim FormHeight As Integer = Me.Height
        With Me.ClientSize
            Dim Ltside As Integer = (FormWidth - .Width) / 2
            ' Height 200, client 161 and caption 23 give hBottom 8 and FHeight 39. The new height
            ' is ApplyButton.Top plus one and a half button heights plus 39.
            Dim hBottom As Integer = (FormHeight - .Height - TbPos) / 2
            Dim FHeight As Integer = TbPos + 2 * hBottom
            Dim VBorder As Integer = 2 * Ltside
            Dim AddWid As Integer = 2 * (SelectLabel.Left) + SelectLabel.Width + VBorder
            Dim AddHei As Integer = ApplyButton.Top + 1.5 * ApplyButton.Height + FHeight
            Me.Size = New Size(AddWid, AddHei)
        End With

        ' Centres the tool strip vertically on its label. A strip 25 high beside a label 13 high
        ' at top 50 moves to top 44.
        PageSetupToolStrip.Top = PageSetupLabel.Top - (PageSetupToolStrip.Height - PageSetupLabel.Height) / 2
        FontToolStrip.Top = FontLabel.Top - (FontToolStrip.Height - FontLabel.Height) / 2


        Me.Text = Utilities.GetLocalizedString("T0861", New Object() {})
        SelectLabel.Text = Utilities.GetLocalizedString("T0812", New Object() {})
        FontButton.ToolTipText = Utilities.GetLocalizedString("X041", New Object() {})
        ' The label shows the font name and size, with the bold text added when ShowCategory is
        ' set. The font handler rebuilds it the same way after a change.
        FontLabel.Text = Utilities.GetLocalizedString("X041", New Object() {}) & PoolSettings.SpaceText & "(" & PoolSettings.CurrentOptions.Category & PoolSettings.SpaceText & PoolSettings.CurrentOptions.CategorySize & Utilities.GetLocalizedString("X042", New Object() {})
        PageSetupLabel.Text = Utilities.GetLocalizedString("X043", New Object() {})
        If PoolSettings.CurrentOptions.ShowCategory Then
            FontLabel.Text &= PoolSettings.SpaceText & Utilities.GetLocalizedString("X044", New Object() {}) & ")"
        Else
            FontLabel.Text &= ")"
        End If
        ApplyButton.Text = Utilities.GetLocalizedString("X037", New Object() {})
        CancelButton.Text = Utilities.GetLocalizedString("X015", New Object() {})
        Me.HeaderCheck.Text = Utilities.GetLocalizedString("T0813", New Object() {})
        Me.CustAndPoolCheck.Text = Utilities.GetLocalizedString("T0862", New Object() {})
        Me.PoolParamCheck.Text = Utilities.GetLocalizedString("T0863", New Object() {})
        ' These boxes hold the values Apply compares with the stored flags to decide whether to
        ' write the record.
        Me.HeaderCheck.Checked = PoolSettings.CurrentOptions.ShowIndex
        Me.CustAndPoolCheck.Checked = PoolSettings.CurrentOptions.ShowRanking
        Me.PoolParamCheck.Checked = PoolSettings.CurrentOptions.ShowComparison

    End Sub

    Private Sub tsbFont_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FontButton.Click
        Dim fh As Font
        ' ShowCategory selects a bold or regular starting font. The dialog setup is otherwise the
        ' same in both branches.
        If Not PoolSettings.CurrentOptions.ShowCategory Then
            fh = New Font(PoolSettings.CurrentOptions.Category, PoolSettings.CurrentOptions.CategorySize, FontStyle.Regular)
            With App.Forms.DosingForm.FontSettingsDialog
                .Font = fh
                .ShowEffects = False
                .MaxSize = 20
                .AllowVerticalFonts = False
                .FontMustExist = True
            End With
        Else
            fh = New Font(PoolSettings.CurrentOptions.Category, PoolSettings.CurrentOptions.CategorySize, FontStyle.Bold)
            With App.Forms.DosingForm.FontSettingsDialog
                .Font = fh
                .ShowEffects = False
                .MaxSize = 20
                .AllowVerticalFonts = False
                .FontMustExist = True
            End With
        End If

        Try
            If App.Forms.DosingForm.FontSettingsDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Only the name and size are tested, so changing bold alone does not set
                ' ICCHANGED, although the new bold state is still stored below.
                If PoolSettings.CurrentOptions.Category <> App.Forms.DosingForm.FontSettingsDialog.Font.Name Or PoolSettings.CurrentOptions.CategorySize <> App.Forms.DosingForm.FontSettingsDialog.Font.Size Then
                    ICCHANGED = True
                End If
                Dim FontNam As String = App.Forms.DosingForm.FontSettingsDialog.Font.Name
                Dim FontSiz As Single = App.Forms.DosingForm.FontSettingsDialog.Font.Size
                Dim fhd As New Font(FontNam, FontSiz, FontStyle.Bold)
                Dim fri As New Font(FontNam, FontSiz, FontStyle.Regular)

                PoolSettings.CurrentOptions.Category = App.Forms.DosingForm.FontSettingsDialog.Font.Name
                PoolSettings.CurrentOptions.CategorySize = App.Forms.DosingForm.FontSettingsDialog.Font.Size
                ' The bold state is kept in ShowCategory, which picks the starting style and the
                ' label text next time.
                PoolSettings.CurrentOptions.ShowCategory = App.Forms.DosingForm.FontSettingsDialog.Font.Bold
                FilePut(6, PoolSettings.CurrentOptions, 1)
                FontLabel.Text = Utilities.GetLocalizedString("X041", New Object() {}) & PoolSettings.SpaceText & "(" & PoolSettings.CurrentOptions.Category & PoolSettings.SpaceText & PoolSettings.CurrentOptions.CategorySize & Utilities.GetLocalizedString("X042", New Object() {})
                If PoolSettings.CurrentOptions.ShowCategory Then
                    FontLabel.Text &= PoolSettings.SpaceText & Utilities.GetLocalizedString("X044", New Object() {}) & ")"
                Else
                    FontLabel.Text &= ")"
                End If
            End If
        Catch ex As Exception
            ' Any exception shows a fixed localized message rather than the exception's details,
            ' and the options keep whatever was stored before the failure.
            MessageBox.Show(Utilities.GetLocalizedString("M141", New Object() {}), Utilities.GetLocalizedString("X045", New Object() {}), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
End Class
