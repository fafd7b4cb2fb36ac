''' <summary>
''' The dialog edits the report's print options, all kept in the shared PoolSettings.CurrentOptions
''' record: three section checkboxes, the subtitle font and the page setup. On load it sizes the
''' form around its controls, sets localized captions and copies three option flags into the
''' checkboxes. The font and page-setup buttons each write the record to record 1 of file number 6
''' as soon as their dialog returns OK, so those changes stand even if the user then presses Cancel.
''' Apply writes the checkbox values only if they changed, and then always clears the acid demand
''' form's report memory. File number 6 must already be open for FilePut to succeed.
''' </summary>
Public Class PrintOptionsDialog2

    Private Sub frmPrintOptionsAcidDemandDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim kx As Integer
        Dim ky As Integer
        Dim screenHeight As Integer
        Dim ky0 As Integer
        Dim borderHeight As Integer
        Dim borderWidth As Integer
        Dim nx As Integer
        Dim ny As Integer

        ' Despite its name, screenHeight holds the caption height; it is used to separate the
        ' caption from the frame edges.
        screenHeight = Utilities.GetCaptionHeight()

        nx = Me.Width
        ' kx is the width of one side border. For example, an outer width of 316 and a client
        ' width of 300 give kx = 8.
        kx = CInt((nx - Me.ClientSize.Width) / 2)
        ny = Me.Height
        ' ky0 is one horizontal frame edge with the caption removed. For example, Height 339,
        ' client height 300 and caption 23 give ky0 = 8, so ky = 23 + 16 = 39.
        ky0 = CInt((ny - Me.ClientSize.Height - screenHeight) / 2)
        ky = screenHeight + 2 * ky0


        borderWidth = 2 * kx
        ' This value becomes the outer width: SelectLabel's left margin is mirrored on the right
        ' and both borders are added. For example, Left 12, Width 260 and kx 8 give 24 + 260 + 16
        ' = 300.
        borderHeight = 2 * SelectLabel.Left + SelectLabel.Width + borderWidth

        ' The height ends half a button below ApplyButton, plus the frame. For example, Top 200,
        ' Height 24 and ky 39 give 200 + 36 + 39 = 275.
        ky = CInt(ApplyButton.Top + 1.5 * ApplyButton.Height + ky)

        Me.Size = New Size(borderHeight, ky)

        ' This centres each tool strip vertically on its label. For example, a label at Top 100
        ' with Height 13 and a strip of Height 25 give a strip Top of 94.
        PageSetupToolStrip.Top = CInt(ChangePageSetupLabel.Top - (PageSetupToolStrip.Height - ChangePageSetupLabel.Height) / 2)
        AcidDemandToolStrip.Top = CInt(ChangeFontLabel.Top - (AcidDemandToolStrip.Height - ChangeFontLabel.Height) / 2)

        Me.Text = Utilities.GetLocalizedString("T0811")
        SelectLabel.Text = Utilities.GetLocalizedString("T0812")
        FontToolButton.ToolTipText = Utilities.GetLocalizedString("X041")
        ' The caption opens a parenthesis holding the font name and size; the If below closes it,
        ' adding the X044 text when ShowSubtitle is set. tsbFont_Click builds the same text, so
        ' keep both in step.
        ChangeFontLabel.Text = Utilities.GetLocalizedString("X041") & PoolSettings.SpaceText & "(" & PoolSettings.CurrentOptions.Subtitle & PoolSettings.SpaceText & PoolSettings.CurrentOptions.SubtitleSize & Utilities.GetLocalizedString("X042")
        ChangePageSetupLabel.Text = Utilities.GetLocalizedString("X043")
        If PoolSettings.CurrentOptions.ShowSubtitle Then
            ChangeFontLabel.Text = ChangeFontLabel.Text & PoolSettings.SpaceText & Utilities.GetLocalizedString("X044") & ")"
        Else
            ChangeFontLabel.Text = ChangeFontLabel.Text & ")"
        End If
        ApplyButton.Text = Utilities.GetLocalizedString("X037")
        CancelButton.Text = Utilities.GetLocalizedString("X015")
        HeaderCheckBox.Text = Utilities.GetLocalizedString("T0813")
        CustomerCheckBox.Text = Utilities.GetLocalizedString("T0607")
        PoolCheckBox.Text = Utilities.GetLocalizedString("T0814")
        ' The checkboxes map as Header to ShowRegister, Customer to ShowSignature and Pool to
        ' ShowStamp; btnApply_Click compares against the same pairs.
        HeaderCheckBox.Checked = PoolSettings.CurrentOptions.ShowRegister
        CustomerCheckBox.Checked = PoolSettings.CurrentOptions.ShowSignature
        PoolCheckBox.Checked = PoolSettings.CurrentOptions.ShowStamp
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        ' Cancel does not roll back font or page-setup changes, because those handlers have
        ' already saved the record.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyButton.Click
        Dim aHeader As Boolean
        Dim aCustomer As Boolean
        Dim aPool As Boolean

        ' LastSaveTicks is reset on every Apply, whether or not any option changed.
        PoolSettings.LastSaveTicks = 0

        'take settings
        aHeader = PoolSettings.CurrentOptions.ShowRegister
        aCustomer = PoolSettings.CurrentOptions.ShowSignature
        aPool = PoolSettings.CurrentOptions.ShowStamp

        'save settings?
        If Not (aHeader = HeaderCheckBox.Checked) Or _
           Not (aCustomer = CustomerCheckBox.Checked) Or _
           Not (aPool = PoolCheckBox.Checked) Then
            ' The record is written only when at least one checkbox differs from the stored flag.
            ' FilePut writes the whole CurrentOptions structure as record 1.
            PoolSettings.CurrentOptions.ShowRegister = HeaderCheckBox.Checked
            PoolSettings.CurrentOptions.ShowSignature = CustomerCheckBox.Checked
            PoolSettings.CurrentOptions.ShowStamp = PoolCheckBox.Checked
            'now save record
            FilePut(6, PoolSettings.CurrentOptions, 1)
        End If

        ' This runs even when nothing was written, so a font or page setup saved earlier in the
        ' dialog also reaches the rebuilt report.
        App.Forms.AcidDemandForm.ClearReportMemory() 'wenn Optionen geändert, muss Report aktualisiert (mit neuen Optionen angelegt) werden

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub tsbFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FontToolButton.Click
        Dim fOld As Font

        ' ShowSubtitle acts as the bold flag, so the font dialog opens with the stored face, size
        ' and matching style preselected. FontDialog1 belongs to AcidDemandForm, so the limits set
        ' here stay on it after this dialog closes.
        If Not PoolSettings.CurrentOptions.ShowSubtitle Then 'kein Bold
            fOld = New Font(PoolSettings.CurrentOptions.Subtitle, CType(PoolSettings.CurrentOptions.SubtitleSize, Single), FontStyle.Regular)
            With App.Forms.AcidDemandForm.FontDialog1
                .Font = fOld
                .ShowEffects = False
                .MaxSize = 20
                .AllowVerticalFonts = False
                .FontMustExist = True
            End With
        Else
            fOld = New Font(PoolSettings.CurrentOptions.Subtitle, CType(PoolSettings.CurrentOptions.SubtitleSize, Single), FontStyle.Bold)
            With App.Forms.AcidDemandForm.FontDialog1
                .Font = fOld
                .ShowEffects = False
                .MaxSize = 20
                .AllowVerticalFonts = False
                .FontMustExist = True
            End With
        End If

        Try
            If App.Forms.AcidDemandForm.FontDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim fName As String, fSize As Single
                Dim fBold As Font, fReg As Font

                fName = App.Forms.AcidDemandForm.FontDialog1.Font.Name
                fSize = App.Forms.AcidDemandForm.FontDialog1.Font.Size
                ' These fonts only test that the family offers both a bold and a regular style. If
                ' either style is missing, the Font constructor throws and the Catch runs before
                ' any option is changed.
                fBold = New Font(fName, fSize, FontStyle.Bold)
                fReg = New Font(fName, fSize, FontStyle.Regular)
                fBold.Dispose()
                fReg.Dispose()
                PoolSettings.CurrentOptions.Subtitle = App.Forms.AcidDemandForm.FontDialog1.Font.Name
                PoolSettings.CurrentOptions.SubtitleSize = App.Forms.AcidDemandForm.FontDialog1.Font.Size
                ' Choosing bold in the dialog is stored in ShowSubtitle, which drives the X044
                ' marker in the label.
                PoolSettings.CurrentOptions.ShowSubtitle = App.Forms.AcidDemandForm.FontDialog1.Font.Bold
                'now save record
                FilePut(6, PoolSettings.CurrentOptions, 1)
                ChangeFontLabel.Text = Utilities.GetLocalizedString("X041") & PoolSettings.SpaceText & "(" & PoolSettings.CurrentOptions.Subtitle & PoolSettings.SpaceText & PoolSettings.CurrentOptions.SubtitleSize & Utilities.GetLocalizedString("X042")
                If PoolSettings.CurrentOptions.ShowSubtitle Then
                    ChangeFontLabel.Text = ChangeFontLabel.Text & PoolSettings.SpaceText & Utilities.GetLocalizedString("X044") & ")"
                Else
                    ChangeFontLabel.Text = ChangeFontLabel.Text & ")"
                End If
            End If
        Catch ex As Exception
            ' On failure the options stay as they were, and the localized message is shown after
            ' the open forms are closed.
            Utilities.CloseOpenForms()
            MessageBox.Show(Utilities.GetLocalizedString("M141"), Utilities.GetLocalizedString("X045"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub


    Private Sub tsbPageSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PageSetupToolButton.Click
        'liest aktuelles Papierformat
        Dim PageSetupDialog1 As New PageSetupDialog
        With PageSetupDialog1
            .AllowMargins = True ' Set minimum and maximum margins to enable
            .AllowOrientation = True ' Enable landscape
            .AllowPaper = True ' Enable paper size selection
            .AllowPrinter = True ' Enable printer selection
            .ShowHelp = True
            .ShowNetwork = True
            .Document = App.Forms.AcidDemandForm.PrintDocument1
        End With

        'set factor for printer
        Dim myFactor As Single = 1.0F
        'now calculation of factor if necessary
        Try
            With PageSetupDialog1.Document.DefaultPageSettings
                ' LCID 1033 is US English. Any other culture scales the stored values by 2.54, so
                ' a stored 10 becomes CInt(25.4) = 25. Fields PrefixWidth, MaxRows, MinRows and
                ' RowLimit hold top, left, right and bottom.
                If Utilities.GetCultureLcid() <> 1033 Then
                    myFactor = 2.54F
                End If
                .Margins.Top = CInt(myFactor * PoolSettings.CurrentOptions.PrefixWidth)
                .Margins.Left = CInt(myFactor * PoolSettings.CurrentOptions.MaxRows)
                .Margins.Right = CInt(myFactor * PoolSettings.CurrentOptions.MinRows)
                .Margins.Bottom = CInt(myFactor * PoolSettings.CurrentOptions.RowLimit)
                ' Portrait is forced before the dialog opens. A landscape choice is copied to the
                ' document but is not stored in the record.
                .Landscape = False
                ' An empty Prefix leaves the document's current printer in place.
                If PoolSettings.CurrentOptions.Prefix <> "" Then
                    .PrinterSettings.PrinterName = PoolSettings.CurrentOptions.Prefix
                End If
            End With
        Catch ex As Exception
            Utilities.CloseOpenForms()
            MessageBox.Show(ex.Message)
        End Try

        'anzeigen
        Try
            ' On OK, colour, margins, orientation and printer go to the shared PrintDocument1.
            ' Printer and margins are then saved to record 1 exactly as the dialog returns them,
            ' without the factor.
            If PageSetupDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                With PageSetupDialog1.PageSettings
                    'Druckerausgabe
                    App.Forms.AcidDemandForm.PrintDocument1.DefaultPageSettings.Color = .Color
                    'Margins
                    App.Forms.AcidDemandForm.PrintDocument1.DefaultPageSettings.Margins.Top = .Margins.Top
                    App.Forms.AcidDemandForm.PrintDocument1.DefaultPageSettings.Margins.Left = .Margins.Left
                    App.Forms.AcidDemandForm.PrintDocument1.DefaultPageSettings.Margins.Right = .Margins.Right
                    App.Forms.AcidDemandForm.PrintDocument1.DefaultPageSettings.Margins.Bottom = .Margins.Bottom
                    'Portrait / Landscape
                    App.Forms.AcidDemandForm.PrintDocument1.DefaultPageSettings.Landscape = .Landscape
                    'Printer
                    App.Forms.AcidDemandForm.PrintDocument1.DefaultPageSettings.PrinterSettings.PrinterName = .PrinterSettings.PrinterName
                    'save settings in record
                    PoolSettings.CurrentOptions.Prefix = .PrinterSettings.PrinterName
                    PoolSettings.CurrentOptions.PrefixWidth = .Margins.Top
                    PoolSettings.CurrentOptions.MaxRows = .Margins.Left
                    PoolSettings.CurrentOptions.MinRows = .Margins.Right
                    PoolSettings.CurrentOptions.RowLimit = .Margins.Bottom
                    FilePut(6, PoolSettings.CurrentOptions, 1) 'aktueller Datensatz (Record 1)
                End With
            Else
                ' On cancel, the document's margins are reset to the stored values without the
                ' factor, replacing the scaled values set before the dialog opened.
                With App.Forms.AcidDemandForm.PrintDocument1.DefaultPageSettings.Margins
                    .Top = CInt(PoolSettings.CurrentOptions.PrefixWidth)
                    .Left = CInt(PoolSettings.CurrentOptions.MaxRows)
                    .Right = CInt(PoolSettings.CurrentOptions.MinRows)
                    .Bottom = CInt(PoolSettings.CurrentOptions.RowLimit)
                End With
            End If
        Catch ex As Exception
            ' Any error while showing the dialog or copying its settings closes the open forms and
            ' shows the exception text.
            Utilities.CloseOpenForms()
            MessageBox.Show(ex.Message)
        End Try

    End Sub

End Class
