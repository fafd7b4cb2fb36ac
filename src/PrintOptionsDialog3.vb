''' <summary>
''' A print-options dialog that edits the shared PoolSettings.CurrentOptions record and uses
''' ChlorineDosageForm's FontChooser and ReportDocument. Load sizes and localizes the form and
''' copies three stored flags into the check boxes; Apply copies them back and rewrites record 1 of
''' file number 6 only when one differs. The font and page-setup handlers write their choices to the
''' same record as soon as their dialogs return OK, so Cancel on this form does not undo them.
''' FilePut needs file number 6 to be already open, or it throws.
''' </summary>
Public Class PrintOptionsDialog3

    'Cancel Button clicked
    Private Sub OK_Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton.Click

        'Do not change any settings
        DialogResult = Windows.Forms.DialogResult.Cancel
        'Continue to print
        Me.Close()

    End Sub

    'Apply Button clicked
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyButton.Click

        ' True only when all three check boxes match their stored flags; the Boolean And evaluates
        ' every comparison.
        Dim SettingsEqual As Boolean

        ' Reset on every Apply, whether or not anything changed.
        PoolSettings.LastSaveTicks = 0


        'Are the settings changed?
        SettingsEqual = CBool((PoolSettings.CurrentOptions.ShowRowNumbers = Me.HeaderCheckBox.Checked) And _
                              (PoolSettings.CurrentOptions.ShowUnits = Me.CustomerCheckBox.Checked) And _
                              (PoolSettings.CurrentOptions.ShowRemarks = Me.PoolCheckBox.Checked))

        ' If, say, only PoolCheckBox was toggled, SettingsEqual is False, so all three flags are
        ' copied back and the whole record is rewritten.
        If Not SettingsEqual Then
            'Save the settings
            PoolSettings.CurrentOptions.ShowRowNumbers = Me.HeaderCheckBox.Checked
            PoolSettings.CurrentOptions.ShowUnits = Me.CustomerCheckBox.Checked
            PoolSettings.CurrentOptions.ShowRemarks = Me.PoolCheckBox.Checked
            'Save the setting to file
            FilePut(6, PoolSettings.CurrentOptions, 1)
        End If

        ' Runs even when nothing changed, after any save, so the main form's radio buttons follow
        ' the current options.
        Call ChlorineDosageForm.ConfigurationPrintOptionsChlorineDosageRadioButtons()

        'Continue to print
        DialogResult = Windows.Forms.DialogResult.OK
        ' Setting DialogResult before Close makes the caller's ShowDialog return OK, just as the
        ' Cancel handler makes it return Cancel.
        Me.Close()
    End Sub

    Private Sub PrintOptionsDialog3_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Set the size of the form
        Dim CaptionHeight As Integer
        Dim FormHorizontalBorder As Integer
        Dim FormVerticalBorder As Integer
        Dim FormWidth As Integer
        Dim FormHeight As Integer

        ' The caption height is needed so the vertical border can be isolated from the title bar
        ' in the non-client height.
        CaptionHeight = Utilities.GetCaptionHeight()
        'We need the height of the caption to calculate the correct height
        FormHorizontalBorder = CInt((Me.Width - Me.ClientSize.Width) / 2)
        ' Example: Height 239, ClientSize.Height 200, caption 23 gives (239-200-23)/2 = 8 per
        ' edge; horizontally Width 316 and client 300 give 8 per side.
        FormVerticalBorder = CInt((Me.Height - Me.ClientSize.Height - CaptionHeight) / 2)
        ' The form is as wide as SelectLabel plus its left offset repeated on both sides; Left 12,
        ' Width 250, border 8 gives 16+24+250 = 290.
        FormWidth = (2 * FormHorizontalBorder) + (2 * SelectLabel.Left) + (Me.SelectLabel.Width)
        ' The client area ends half a button height below ApplyButton; Top 150, Height 24, border
        ' 8, caption 23 gives 150+36+16+23 = 225.
        FormHeight = CInt(Me.ApplyButton.Top + (1.5 * ApplyButton.Height) + ((2 * FormVerticalBorder) + CaptionHeight))

        Me.Size = New Size(FormWidth, FormHeight)
        'Align the tool strips with their labels
        Me.PageSetupToolStrip.Top = CInt(Me.ChangePageSetupLabel.Top - (Me.PageSetupToolStrip.Height - Me.ChangePageSetupLabel.Height) / 2)
        ' Both tool strips are centred vertically on their labels: label Top 100, label height 13
        ' and strip height 25 give 100-(25-13)/2 = 94.
        Me.FontToolStrip.Top = CInt(Me.FontLabel.Top - (Me.FontToolStrip.Height - Me.FontLabel.Height) / 2)

        'Language
        Me.Text = Utilities.GetLocalizedString("T0821")
        'Select
        Me.SelectLabel.Text = Utilities.GetLocalizedString("T0812")
        'Change font
        Me.FontButton.ToolTipText = Utilities.GetLocalizedString("X041")
        'Current font
        Me.FontLabel.Text = Utilities.GetLocalizedString("X041") & PoolSettings.SpaceText & "(" & PoolSettings.CurrentOptions.Suffix & PoolSettings.SpaceText & CStr(PoolSettings.CurrentOptions.SuffixSize) & Utilities.GetLocalizedString("X042")
        'Change page setup
        Me.ChangePageSetupLabel.Text = Utilities.GetLocalizedString("X043")
        'Bold font
        If PoolSettings.CurrentOptions.ShowSuffix Then
            ' ShowSuffix holds the bold flag (set from Font.Bold in the font handler), so the bold
            ' marker text is added before the closing parenthesis.
            Me.FontLabel.Text = Me.FontLabel.Text & PoolSettings.SpaceText & Utilities.GetLocalizedString("X044") & ")"
        Else
            Me.FontLabel.Text = Me.FontLabel.Text & ")"
        End If
        'Apply Button
        Me.ApplyButton.Text = Utilities.GetLocalizedString("X037")
        'Cancel button
        Me.CancelButton.Text = Utilities.GetLocalizedString("X015")


        Me.HeaderCheckBox.Text = Utilities.GetLocalizedString("T0813")
        Me.CustomerCheckBox.Text = Utilities.GetLocalizedString("T0607")
        Me.PoolCheckBox.Text = Utilities.GetLocalizedString("T0814")

        'Add settings
        Me.HeaderCheckBox.Checked = PoolSettings.CurrentOptions.ShowRowNumbers
        ' The pairing HeaderCheckBox/ShowRowNumbers, CustomerCheckBox/ShowUnits,
        ' PoolCheckBox/ShowRemarks must match the one in the Apply handler, or Apply would see
        ' false changes.
        Me.CustomerCheckBox.Checked = PoolSettings.CurrentOptions.ShowUnits
        Me.PoolCheckBox.Checked = PoolSettings.CurrentOptions.ShowRemarks


    End Sub

    'Font
    Private Sub ToolStripBtnFontSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FontButton.Click

        Dim StandardFont As Font
        Dim BoldFont As Font
        Dim FontSize As Single
        Dim FontName As String
        Dim myFont1 As Font
        Dim myFont2 As Font

        ' The chooser is preset with the stored font name and size, in regular or bold style
        ' depending on the stored bold flag; the other options are the same in both branches.
        If Not PoolSettings.CurrentOptions.ShowSuffix Then
            StandardFont = New Font(PoolSettings.CurrentOptions.Suffix, PoolSettings.CurrentOptions.SuffixSize, FontStyle.Regular)
            'use standard font (not bold)
            With ChlorineDosageForm.FontChooser
                .Font = StandardFont
                .ShowEffects = False
                ' Caps the selectable size at 20 points, so a stored SuffixSize can never be
                ' raised above that through this dialog.
                .MaxSize = 20
                .AllowVerticalFonts = False
                .FontMustExist = True
            End With
            'use bold font
        Else
            BoldFont = New Font(PoolSettings.CurrentOptions.Suffix, PoolSettings.CurrentOptions.SuffixSize, FontStyle.Bold)
            With ChlorineDosageForm.FontChooser
                .Font = BoldFont
                .ShowEffects = False
                .MaxSize = 20
                .AllowVerticalFonts = False
                .FontMustExist = True
            End With
        End If
        Try
            If ChlorineDosageForm.FontChooser.ShowDialog() = DialogResult.OK Then
                FontName = ChlorineDosageForm.FontChooser.Font.Name
                FontSize = ChlorineDosageForm.FontChooser.Font.Size
                myFont1 = New Font(FontName, FontSize, FontStyle.Bold)
                myFont2 = New Font(FontName, FontSize, FontStyle.Regular)
                PoolSettings.CurrentOptions.Suffix = ChlorineDosageForm.FontChooser.Font.Name
                PoolSettings.CurrentOptions.SuffixSize = ChlorineDosageForm.FontChooser.Font.Size
                ' Only name, size and boldness are kept; other styles the user might pick are not
                ' stored.
                PoolSettings.CurrentOptions.ShowSuffix = ChlorineDosageForm.FontChooser.Font.Bold
                'Store the settings to file
                FilePut(6, PoolSettings.CurrentOptions, 1)
                'Add settings
                Me.FontLabel.Text = Utilities.GetLocalizedString("X041") & "(" & PoolSettings.CurrentOptions.Suffix & PoolSettings.SpaceText & CStr(PoolSettings.CurrentOptions.SuffixSize) & Utilities.GetLocalizedString("X042")
                ' The label is rebuilt the same way as in Load so it reflects the new font at
                ' once.
                If PoolSettings.CurrentOptions.ShowSuffix Then
                    Me.FontLabel.Text = Me.FontLabel.Text & PoolSettings.SpaceText & Utilities.GetLocalizedString("X044") & ")"
                Else
                    Me.FontLabel.Text = Me.FontLabel.Text & ")"
                End If
            End If
        Catch ex As Exception
            ' Any failure while showing or applying the font closes the open forms and shows a
            ' localized message; settings already assigned before the failure stay changed.
            Call Utilities.CloseOpenForms()
            MessageBox.Show(Utilities.GetLocalizedString("M141"), Utilities.GetLocalizedString("X045"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End Try

    End Sub

    'Page Setup
    Private Sub ToolStripBtnPageSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PageSetupButton.Click

        Dim PageSetupDlg As New PageSetupDialog
        ' Scales stored margins when the dialog is shown: 1.0 for culture 1033, 2.54 otherwise.
        Dim USFactor As Single
        Dim ex1, ex2 As Exception

        'Default is metric system, but
        'if the default is English system then unit is inch
        'if not English system then the factor is 2.54
        With PageSetupDlg
            .AllowMargins = True
            .AllowOrientation = True
            .AllowPaper = True
            .AllowPrinter = True
            .ShowHelp = True
            .ShowNetwork = True
            'Add the printer information to the page setup dialog
            .Document = ChlorineDosageForm.ReportDocument
        End With

        'Initialisation
        USFactor = 1.0F

        Try
            With PageSetupDlg.Document.DefaultPageSettings
                'The factor>1.0F if the default country code is not US
                If Utilities.GetCultureLcid() <> 1033 Then
                    ' Example: a stored top margin of 100 becomes 254 under a non-1033 culture and
                    ' stays 100 under 1033.
                    USFactor = 2.54F
                End If
                'Display the page setup in mm or inch
                .Margins.Top = CInt(USFactor * PoolSettings.CurrentOptions.RemarksWidth)
                ' The stored fields map to margins as RemarksWidth=Top, RemarksRows=Left,
                ' RemarksIndent=Right and RemarksSpacing=Bottom; the save and cancel branches
                ' below use the same mapping.
                .Margins.Left = CInt(USFactor * PoolSettings.CurrentOptions.RemarksRows)
                .Margins.Right = CInt(USFactor * PoolSettings.CurrentOptions.RemarksIndent)
                .Margins.Bottom = CInt(USFactor * PoolSettings.CurrentOptions.RemarksSpacing)
                ' Orientation is not stored, so the dialog always opens in portrait; the Remarks
                ' field holds the printer name, and an empty one leaves the document's current
                ' printer.
                .Landscape = False
                'Load the printer name
                If PoolSettings.CurrentOptions.Remarks <> "" Then .PrinterSettings.PrinterName = PoolSettings.CurrentOptions.Remarks
            End With

        Catch ex1
            Call Utilities.CloseOpenForms()
            ' A failure here only shows its message; the page setup dialog is still opened
            ' afterwards.
            MessageBox.Show(ex1.Message)
        End Try

        'default printer page setting,
        'margins are 25.4 mm (=1inch) on every side if NOT US => other factor
        Try
            ' On OK, the chosen colour, margins, orientation and printer go into the report
            ' document, and printer and margins (not colour or orientation) are stored and written
            ' to file.
            If PageSetupDlg.ShowDialog() = DialogResult.OK Then

                With PageSetupDlg.PageSettings
                    ChlorineDosageForm.ReportDocument.DefaultPageSettings.Color = .Color
                    ChlorineDosageForm.ReportDocument.DefaultPageSettings.Margins.Top = .Margins.Top
                    ChlorineDosageForm.ReportDocument.DefaultPageSettings.Margins.Left = .Margins.Left
                    ChlorineDosageForm.ReportDocument.DefaultPageSettings.Margins.Right = .Margins.Right
                    ChlorineDosageForm.ReportDocument.DefaultPageSettings.Margins.Bottom = .Margins.Bottom
                    ChlorineDosageForm.ReportDocument.DefaultPageSettings.Landscape = .Landscape
                    ChlorineDosageForm.ReportDocument.DefaultPageSettings.PrinterSettings.PrinterName = .PrinterSettings.PrinterName
                    'Store the printer name
                    PoolSettings.CurrentOptions.Remarks = .PrinterSettings.PrinterName
                    ' Margins are stored exactly as the dialog returns them, without dividing by
                    ' the factor applied before showing.
                    PoolSettings.CurrentOptions.RemarksWidth = .Margins.Top
                    PoolSettings.CurrentOptions.RemarksRows = .Margins.Left
                    PoolSettings.CurrentOptions.RemarksIndent = .Margins.Right
                    PoolSettings.CurrentOptions.RemarksSpacing = .Margins.Bottom

                    'Save the settings to file
                    FilePut(6, PoolSettings.CurrentOptions, 1)
                End With
            Else
                ' On cancel, the report document's margins are set back to the stored values
                ' without the factor, undoing the scaling applied before the dialog was shown.
                With ChlorineDosageForm.ReportDocument.DefaultPageSettings.Margins
                    .Top = PoolSettings.CurrentOptions.RemarksWidth
                    .Left = PoolSettings.CurrentOptions.RemarksRows
                    .Right = PoolSettings.CurrentOptions.RemarksIndent
                    .Bottom = PoolSettings.CurrentOptions.RemarksSpacing
                End With
            End If
        Catch ex2
            ' Failures while showing or applying the dialog close the open forms and show the
            ' exception text.
            Call Utilities.CloseOpenForms()
            MessageBox.Show(ex2.Message)
            Exit Sub
        End Try

    End Sub

End Class
