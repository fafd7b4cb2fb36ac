' Lets the user review and change print options and saves them to the open record file. On load
' the form sizes itself around its controls, centres two tool strips on their labels, fills in
' localized texts and sets three check boxes from PoolSettings.CurrentOptions. The page setup and
' font buttons each open a dialog, copy accepted values into CurrentOptions and write it with
' FilePut to file number 6, record 1, which must already be open. The page setup dialog also edits
' MainForm4.PageDocument directly. Apply saves the check boxes if they changed and returns OK only
' when MainForm4's header text box is not empty.
Partial Public Class PrintOptionsDialog4

    Private Sub frmPrintOptionsAcidNeutralizerTank_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim lngeWidth, lngeHeight, lngToolbarHeight, lngeClientWidthLeft, lngeClientHeightTop, lngSelectWidth, lngSelectHeight As Integer

        ' The caption height is taken out of the vertical non-client size so that only the frame
        ' thickness is halved below.
        lngToolbarHeight = Utilities.GetCaptionHeight()

        lngeWidth = Me.Width
        ' Half the horizontal frame, i.e. one side border; for example Width 316 and
        ' ClientSize.Width 300 give 8. The Double from "/" is rounded into the Integer.
        lngeClientWidthLeft = (lngeWidth - ClientSize.Width) / 2

        lngeHeight = Me.Height
        ' For example Height 359, ClientSize.Height 300 and caption 23 leave 36 of frame, 18 per
        ' edge, so the top offset becomes 23 + 2 * 18 = 59.
        lngeClientHeightTop = lngeHeight - ClientSize.Height - lngToolbarHeight
        lngeClientHeightTop = lngeClientHeightTop / 2
        lngeClientHeightTop = lngToolbarHeight + 2 * lngeClientHeightTop

        ' The width mirrors SelectLabel's left gap on the right side and adds both borders; the
        ' height leaves half a button's height of space below ApplyButton.
        lngSelectWidth = 2 * SelectLabel.Left + SelectLabel.Width + 2 * lngeClientWidthLeft
        lngSelectHeight = ApplyButton.Top + 1.5 * ApplyButton.Height + lngeClientHeightTop

        Me.Size = New Size(lngSelectWidth, lngSelectHeight)

        ' Centres each tool strip vertically on its label; a strip 25 high beside a 13-high label
        ' is raised by (25 - 13) / 2 = 6.
        PageSetupToolStrip.Top = PageSetupLabel.Top - ((PageSetupToolStrip.Height - PageSetupLabel.Height) / 2)

        FontToolStrip.Top = FontLabel.Top - ((FontToolStrip.Height - FontLabel.Height) / 2)

        Me.Text = Utilities.GetLocalizedString("T1181")
        SelectLabel.Text = Utilities.GetLocalizedString("T0812")
        FontButton.ToolTipText = Utilities.GetLocalizedString("X041")

        ' Builds the same font caption that FontButton_Click rebuilds after a change, so the two
        ' must stay in step; ShowReference decides whether the bold suffix is appended before the
        ' closing bracket.
        FontLabel.Text = Utilities.GetLocalizedString("X041") & PoolSettings.SpaceText & "(" & PoolSettings.CurrentOptions.Reference & PoolSettings.SpaceText & PoolSettings.CurrentOptions.ReferenceSize _
        & Utilities.GetLocalizedString("X042")

        PageSetupLabel.Text = Utilities.GetLocalizedString("X043")

        If PoolSettings.CurrentOptions.ShowReference Then
            FontLabel.Text = FontLabel.Text & PoolSettings.SpaceText & Utilities.GetLocalizedString("X044") & ")"
        Else
            FontLabel.Text = FontLabel.Text & ")"
        End If

        ApplyButton.Text = Utilities.GetLocalizedString("X037")
        CancelButton.Text = Utilities.GetLocalizedString("X015")

        HeaderCheckBox.Text = Utilities.GetLocalizedString("T0813")
        CustomerCheckBox.Text = Utilities.GetLocalizedString("T0607")
        PoolCheckBox.Text = Utilities.GetLocalizedString("T0814")

        ' The three check boxes map to ShowVersion, ShowAuthor and ShowDate, and ApplyButton_Click
        ' writes them back to the same fields.
        HeaderCheckBox.Checked = PoolSettings.CurrentOptions.ShowVersion
        CustomerCheckBox.Checked = PoolSettings.CurrentOptions.ShowAuthor
        PoolCheckBox.Checked = PoolSettings.CurrentOptions.ShowDate

    End Sub

    Private Sub CancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton.Click

        ' DialogResult is set before closing so the caller sees Cancel.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub ApplyButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyButton.Click

        Dim blnPrintHeader As Boolean
        Dim blnPrintCustomerId As Boolean
        Dim blnPrintPoolId As Boolean

        PoolSettings.LastSaveTicks = 0 ' In allen Fällen am Anfang überschreiben

        blnPrintHeader = PoolSettings.CurrentOptions.ShowVersion
        blnPrintCustomerId = PoolSettings.CurrentOptions.ShowAuthor
        blnPrintPoolId = PoolSettings.CurrentOptions.ShowDate

        ' The options record is rewritten only when at least one check box differs from its stored
        ' flag.
        If blnPrintHeader <> HeaderCheckBox.Checked Or blnPrintCustomerId <> CustomerCheckBox.Checked _
        Or blnPrintPoolId <> PoolCheckBox.Checked Then

            PoolSettings.CurrentOptions.ShowVersion = HeaderCheckBox.Checked
            PoolSettings.CurrentOptions.ShowAuthor = CustomerCheckBox.Checked
            PoolSettings.CurrentOptions.ShowDate = PoolCheckBox.Checked

            FilePut(6, PoolSettings.CurrentOptions, 1)

        End If


        ' The settings above are already saved at this point; with an empty header the form closes
        ' without setting OK, so the caller does not get an OK result.
        If My.Forms.MainForm4.HeaderTextBox.Text = "" Then
            Call Utilities.CloseOpenForms()
            MessageBox.Show(Utilities.GetLocalizedString("M323"), Utilities.GetLocalizedString("M324"))
            Me.Close()
            Exit Sub
        End If

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub PageSetupButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageSetupButton.Click

        ' The dialog's Document is MainForm4's live PageDocument, so every prefill below changes
        ' that document until it is restored on cancel.
        Dim PageSetupDialog1 As New System.Windows.Forms.PageSetupDialog

        With PageSetupDialog1
            .AllowMargins = True
            .AllowOrientation = True
            .AllowPaper = True
            .AllowPrinter = True
            .ShowHelp = True
            .ShowNetwork = True
            .Document = My.Forms.MainForm4.PageDocument
        End With

        ' The stored margins are scaled by 1 for culture LCID 1033 (U.S. English) and by 2.54
        ' otherwise; for example a stored 100 becomes a margin of 254, rounded to the Integer
        ' margin.
        Dim sngToCM As Single = 1

        ' A clone of the default page settings and the printer name are kept so that a cancelled
        ' dialog leaves the document as it was before the prefill.
        Dim savedPageSettings As System.Drawing.Printing.PageSettings = _
            DirectCast(My.Forms.MainForm4.PageDocument.DefaultPageSettings.Clone(), System.Drawing.Printing.PageSettings)
        Dim strSavedPrinterName As String = My.Forms.MainForm4.PageDocument.DefaultPageSettings.PrinterSettings.PrinterName

        Try
            With PageSetupDialog1.Document.DefaultPageSettings

                If Utilities.GetCultureLcid() <> 1033 Then
                    sngToCM = 2.54
                End If

                .Margins.Top = sngToCM * PoolSettings.CurrentOptions.AuthorWidth
                .Margins.Left = (sngToCM * PoolSettings.CurrentOptions.AuthorRows)

                .Margins.Right = (sngToCM * PoolSettings.CurrentOptions.AuthorIndent)
                .Margins.Bottom = (sngToCM * PoolSettings.CurrentOptions.AuthorSpacing)
                ' Orientation always starts as portrait, whatever was chosen last time.
                .Landscape = False

                ' An empty stored printer name leaves the document's current printer in place.
                If PoolSettings.CurrentOptions.Author <> "" Then
                    .PrinterSettings.PrinterName = PoolSettings.CurrentOptions.Author
                End If

            End With

        Catch ex As Exception
            ' A failure while prefilling is reported, but the dialog is still shown by the next
            ' block.
            Call Utilities.CloseOpenForms()
            MessageBox.Show(ex.Message)
        End Try

        Try

            ' On OK the chosen values go both to the live document and to CurrentOptions; the
            ' margins are stored as the dialog returns them, without the scaling applied above.
            If PageSetupDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                With PageSetupDialog1.PageSettings

                    My.Forms.MainForm4.PageDocument.DefaultPageSettings.Color = .Color
                    My.Forms.MainForm4.PageDocument.DefaultPageSettings.Margins.Top = .Margins.Top
                    My.Forms.MainForm4.PageDocument.DefaultPageSettings.Margins.Left = .Margins.Left
                    My.Forms.MainForm4.PageDocument.DefaultPageSettings.Margins.Right = .Margins.Right
                    My.Forms.MainForm4.PageDocument.DefaultPageSettings.Margins.Bottom = .Margins.Bottom
                    My.Forms.MainForm4.PageDocument.DefaultPageSettings.Landscape = .Landscape
                    My.Forms.MainForm4.PageDocument.DefaultPageSettings.PrinterSettings.PrinterName = .PrinterSettings.PrinterName

                    ' CurrentOptions.Author holds the printer name and the four Author fields hold
                    ' the top, left, right and bottom margins.
                    PoolSettings.CurrentOptions.Author = .PrinterSettings.PrinterName
                    PoolSettings.CurrentOptions.AuthorWidth = .Margins.Top
                    PoolSettings.CurrentOptions.AuthorRows = .Margins.Left
                    PoolSettings.CurrentOptions.AuthorIndent = .Margins.Right
                    PoolSettings.CurrentOptions.AuthorSpacing = .Margins.Bottom

                    FilePut(6, PoolSettings.CurrentOptions, 1)

                End With
            Else
                ' The whole settings object is replaced first, then the printer name is set again
                ' on it.
                My.Forms.MainForm4.PageDocument.DefaultPageSettings = savedPageSettings
                My.Forms.MainForm4.PageDocument.DefaultPageSettings.PrinterSettings.PrinterName = strSavedPrinterName
            End If

        Catch ex As Exception
            Call Utilities.CloseOpenForms()
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub FontButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FontButton.Click

        Dim fntFontXXXTableHeaderBold As Font
        Dim fntFontXXXTableHeader As Font

        ' The dialog starts on the stored font name and size, in bold when ShowReference is set,
        ' so the bold flag survives a round trip through the dialog.
        If Not PoolSettings.CurrentOptions.ShowReference Then
            fntFontXXXTableHeader = New Font(PoolSettings.CurrentOptions.Reference, _
                                        PoolSettings.CurrentOptions.ReferenceSize, _
                                        FontStyle.Regular)
            With My.Forms.MainForm4.FontChooser
                .Font = fntFontXXXTableHeader
                .ShowEffects = False
                ' Sizes above 20 points cannot be chosen, and only installed fonts are accepted.
                .MaxSize = 20
                .AllowVerticalFonts = False
                .FontMustExist = True
            End With

        Else
            fntFontXXXTableHeaderBold = New Font(PoolSettings.CurrentOptions.Reference, _
                                        PoolSettings.CurrentOptions.ReferenceSize, _
                                        FontStyle.Bold)
            With My.Forms.MainForm4.FontChooser
                .Font = fntFontXXXTableHeaderBold
                .ShowEffects = False
                .MaxSize = 20
                .AllowVerticalFonts = False
                .FontMustExist = True
            End With
        End If

        Try

            If My.Forms.MainForm4.FontChooser.ShowDialog = System.Windows.Forms.DialogResult.OK Then

                Dim strFontName As String = My.Forms.MainForm4.FontChooser.Font.Name
                Dim sngFontSize As Single = My.Forms.MainForm4.FontChooser.Font.Size

                fntFontXXXTableHeaderBold = New Font(strFontName, _
                sngFontSize, _
                FontStyle.Bold)

                fntFontXXXTableHeader = New Font(strFontName, _
                sngFontSize, _
                FontStyle.Regular)

                fntFontXXXTableHeaderBold.Dispose()
                fntFontXXXTableHeader.Dispose()

                ' Only the chosen font's name, size and Bold flag are kept; other styles picked in
                ' the dialog are not stored.
                PoolSettings.CurrentOptions.Reference = My.Forms.MainForm4.FontChooser.Font.Name
                PoolSettings.CurrentOptions.ReferenceSize = My.Forms.MainForm4.FontChooser.Font.Size
                PoolSettings.CurrentOptions.ShowReference = My.Forms.MainForm4.FontChooser.Font.Bold

                FilePut(6, PoolSettings.CurrentOptions, 1)

                ' Refreshes the caption with the new values, in the same format as in the Load
                ' handler.
                FontLabel.Text = Utilities.GetLocalizedString("X041") & PoolSettings.SpaceText & "(" & PoolSettings.CurrentOptions.Reference _
                & PoolSettings.SpaceText & PoolSettings.CurrentOptions.ReferenceSize _
                & Utilities.GetLocalizedString("X042")

                If PoolSettings.CurrentOptions.ShowReference Then
                    FontLabel.Text = FontLabel.Text & PoolSettings.SpaceText & Utilities.GetLocalizedString("X044") & ")"
                Else
                    FontLabel.Text = FontLabel.Text & ")"
                End If

            End If

        Catch ex As Exception
            ' Any error raised while the dialog is shown or the choice is saved is reported with a
            ' fixed localized message rather than the exception text.
            Call Utilities.CloseOpenForms()
            MessageBox.Show(Utilities.GetLocalizedString("M141"), Utilities.GetLocalizedString("X045"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End Try

    End Sub

End Class
