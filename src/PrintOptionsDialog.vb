' Lets the user choose which report sections to print, the page setup and the chart font, and
' keeps each choice in PoolSettings.CurrentOptions. Load sizes the form, fills in localized texts
' and sets the check boxes from the stored options. Apply and the font and page-setup handlers
' write the whole options record with FilePut to record 1 of file number 6, so that file must
' already be open. The page and font work goes through PrintDocument1 and FontDialog1, which
' belong to SaltChlorinationForm and are shared with it, and Apply ends by calling that form's
' PrintWCFilter.
Imports System.Drawing.Printing

Public Class PrintOptionsDialog

#Region " Control Event"
    ''' <summary>
    ''' Window width minus client width gives both side borders; the rest of the non-client height,
    ''' after the caption, gives both top and bottom borders. The width keeps SelectLabel's left
    ''' margin on its right side as well. The height reaches half a button below ApplyButton.
    ''' Example: Width 300 and ClientSize.Width 284 give DiffX 16 and Offset 8; with SelectLabel at
    ''' Left 12 and Width 200, the width becomes 24 + 200 + 16 = 240. The "/" results are rounded to
    ''' Integer, so an odd DiffX of 17 gives 8.
    ''' </summary>
    Private Sub frmSelectPrintOptions(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' give the form the sizes it need to fully display its content

        Dim Offset As Integer
        Dim TitleBarHeight As Integer = Utilities.GetCaptionHeight()
        Dim ClientWidth As Integer = Me.Width
        Dim DiffX As Integer
        Dim ApplicationWidth As Integer
        Dim ClientDiff As Integer
        Dim DiffY As Integer
        Dim ApplicationHeight As Integer


        DiffX = ClientWidth - Me.ClientSize.Width
        Offset = DiffX / 2
        DiffY = Me.Height - Me.ClientSize.Height - TitleBarHeight
        ClientDiff = DiffY / 2
        ApplicationHeight = TitleBarHeight + 2 * ClientDiff
        ApplicationWidth = 2 * Offset
        ApplicationWidth = 2 * SelectLabel.Left + SelectLabel.Width + ApplicationWidth
        ApplicationHeight = ApplyButton.Top + 1.5 * ApplyButton.Height + ApplicationHeight
        Me.Size = New Size(ApplicationWidth, ApplicationHeight)

        ' Label in Toolstrip-Toolbars vershcieben
        PageSetupToolStrip.Top = PageSetupLabel.Top - ((PageSetupToolStrip.Height - PageSetupLabel.Height) / 2)
        ' Both toolstrips are centred vertically on their labels. A strip 25 high beside a label
        ' 13 high starts 6 pixels above the label's top.
        FontToolStrip.Top = FontLabel.Top - ((FontToolStrip.Height - FontLabel.Height) / 2)


        Me.Text = Utilities.GetLocalizedString("T1171")
        SelectLabel.Text = Utilities.GetLocalizedString("T0812")
        FontButton.ToolTipText = Utilities.GetLocalizedString("X041")
        ' The bracket is left open here and closed below. The extra X044 text is added only when
        ' ShowFooter is set, and the font handler sets ShowFooter from the chosen font's Bold
        ' flag.
        FontLabel.Text = Utilities.GetLocalizedString("X041") & PoolSettings.SpaceText & "(" & PoolSettings.CurrentOptions.Footer & PoolSettings.SpaceText & PoolSettings.CurrentOptions.FooterSize & Utilities.GetLocalizedString("X042")
        PageSetupLabel.Text = Utilities.GetLocalizedString("X043")
        If PoolSettings.CurrentOptions.ShowFooter = True Then
            FontLabel.Text &= PoolSettings.SpaceText & Utilities.GetLocalizedString("X044") & ")"
        Else
            FontLabel.Text &= ")"
        End If
        ApplyButton.Text = Utilities.GetLocalizedString("X037")
        CancelButton.Text = Utilities.GetLocalizedString("X015")

        HeaderCheckBox.Text = Utilities.GetLocalizedString("T0813")
        CustomerCheckBox.Text = Utilities.GetLocalizedString("T0607")
        PoolCheckBox.Text = Utilities.GetLocalizedString("T0814")

        ' Each check box maps to one stored flag: Header to ShowSummary, Customer to ShowCharts
        ' and Pool to ShowGrid.
        HeaderCheckBox.Checked = PoolSettings.CurrentOptions.ShowSummary
        CustomerCheckBox.Checked = PoolSettings.CurrentOptions.ShowCharts
        PoolCheckBox.Checked = PoolSettings.CurrentOptions.ShowGrid

    End Sub

    Private Sub CancelButton_ev(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Apply_Options(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyButton.Click

        Dim bHead As Boolean
        Dim bCustomer As Boolean
        Dim bPool As Boolean

        PoolSettings.LastSaveTicks = 0
        bHead = PoolSettings.CurrentOptions.ShowSummary
        bCustomer = PoolSettings.CurrentOptions.ShowCharts
        bPool = PoolSettings.CurrentOptions.ShowGrid

        ' Each test parses as (stored = checked) = False, so it is True when that flag differs
        ' from its box. For example, a stored ShowSummary of True with the box unchecked gives
        ' (True = False) = False, which is True. If any one flag differs, all three are copied and
        ' the record is written.
        If bHead = HeaderCheckBox.Checked = False Or bCustomer = CustomerCheckBox.Checked = False Or bPool = PoolCheckBox.Checked = False Then
            PoolSettings.CurrentOptions.ShowSummary = HeaderCheckBox.Checked
            PoolSettings.CurrentOptions.ShowCharts = CustomerCheckBox.Checked
            PoolSettings.CurrentOptions.ShowGrid = PoolCheckBox.Checked

            FilePut(6, PoolSettings.CurrentOptions, 1)
        End If

        ' This runs on every Apply, whether or not any flag changed.
        App.Forms.SaltChlorinationForm.PrintWCFilter()

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

#End Region ' Control Event

#Region " Toolstrip Event"

    Private Sub PageSetupButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PageSetupButton.Click


        ' The dialog edits the shared PrintDocument1 directly. That is why a clone of its page
        ' settings is kept, so a cancelled dialog can be undone.
        Dim dlg As New PageSetupDialog
        With dlg
            .AllowMargins = True
            .AllowOrientation = True
            .AllowPaper = True
            .AllowPrinter = True
            .ShowHelp = True
            .ShowNetwork = True
            .Document = App.Forms.SaltChlorinationForm.PrintDocument1
        End With
        Dim UnitPage As Single = 1
        Dim savedSettings As PageSettings = DirectCast(App.Forms.SaltChlorinationForm.PrintDocument1.DefaultPageSettings.Clone(), PageSettings)

        Try
            With dlg.Document.DefaultPageSettings
                ' LCID 1033 is en-US. For every other culture the stored values are multiplied by
                ' 2.54 before being used as margins; a stored 100 becomes 254.
                If Utilities.GetCultureLcid() <> 1033 Then
                    UnitPage = 25.4 / 10
                End If
                ' The option fields are reused for page data. CaptionIndent holds the top margin,
                ' RowHeight the left, RowSpacing the right, ColumnSpacing the bottom, and Caption
                ' the printer name.
                .Margins.Top = UnitPage * PoolSettings.CurrentOptions.CaptionIndent
                .Margins.Left = UnitPage * PoolSettings.CurrentOptions.RowHeight
                .Margins.Right = UnitPage * PoolSettings.CurrentOptions.RowSpacing
                .Margins.Bottom = UnitPage * PoolSettings.CurrentOptions.ColumnSpacing
                .Landscape = False
                ' An empty Caption leaves the document's current printer unchanged.
                If PoolSettings.CurrentOptions.Caption <> "" Then
                    .PrinterSettings.PrinterName = PoolSettings.CurrentOptions.Caption
                End If
            End With
        Catch ex As Exception
            ' If presetting fails, the error is shown but the dialog still opens below.
            Utilities.CloseOpenForms()
            MessageBox.Show(ex.Message)
        End Try

        Try
            ' On OK, the chosen values are copied to the document and saved in the same field
            ' mapping used above. On any other result, the cloned settings replace the document's
            ' page settings.
            If dlg.ShowDialog = DialogResult.OK Then
                With dlg.PageSettings
                    App.Forms.SaltChlorinationForm.PrintDocument1.DefaultPageSettings.Color = .Color
                    App.Forms.SaltChlorinationForm.PrintDocument1.DefaultPageSettings.Margins.Top = .Margins.Top
                    App.Forms.SaltChlorinationForm.PrintDocument1.DefaultPageSettings.Margins.Left = .Margins.Left
                    App.Forms.SaltChlorinationForm.PrintDocument1.DefaultPageSettings.Margins.Right = .Margins.Right
                    App.Forms.SaltChlorinationForm.PrintDocument1.DefaultPageSettings.Margins.Bottom = .Margins.Bottom
                    App.Forms.SaltChlorinationForm.PrintDocument1.DefaultPageSettings.Landscape = .Landscape
                    App.Forms.SaltChlorinationForm.PrintDocument1.DefaultPageSettings.PrinterSettings.PrinterName = .PrinterSettings.PrinterName

                    PoolSettings.CurrentOptions.Caption = .PrinterSettings.PrinterName
                    PoolSettings.CurrentOptions.CaptionIndent = .Margins.Top
                    PoolSettings.CurrentOptions.RowHeight = .Margins.Left
                    PoolSettings.CurrentOptions.RowSpacing = .Margins.Right
                    PoolSettings.CurrentOptions.ColumnSpacing = .Margins.Bottom

                    FilePut(6, PoolSettings.CurrentOptions, 1)
                End With
            Else
                App.Forms.SaltChlorinationForm.PrintDocument1.DefaultPageSettings = savedSettings
            End If
        Catch ex As Exception
            Utilities.CloseOpenForms()
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub SetFontformats(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FontButton.Click

        If Not PoolSettings.CurrentOptions.ShowFooter Then
            ' The dialog opens with the stored face and size, in bold when ShowFooter is set and
            ' in regular otherwise.
            Dim myFont As New Font(PoolSettings.CurrentOptions.Footer, PoolSettings.CurrentOptions.FooterSize, FontStyle.Regular)
            With App.Forms.SaltChlorinationForm.FontDialog1
                Dim oldFont As Font = .Font
                .Font = myFont
                ' FontDialog1 is shared and gets a new Font on every click, so the previous one is
                ' disposed. Control.DefaultFont is skipped because that font is not owned here.
                If oldFont IsNot Control.DefaultFont Then oldFont.Dispose()
                .ShowEffects = False
                .MaxSize = 20
                .AllowVerticalFonts = False
                .FontMustExist = True
            End With

        Else
            Dim myFont As New Font(PoolSettings.CurrentOptions.Footer, PoolSettings.CurrentOptions.FooterSize, FontStyle.Bold)
            With App.Forms.SaltChlorinationForm.FontDialog1
                Dim oldFont As Font = .Font
                .Font = myFont
                If oldFont IsNot Control.DefaultFont Then oldFont.Dispose()
                .ShowEffects = False
                .MaxSize = 20
                .AllowVerticalFonts = False
                .FontMustExist = True
            End With
        End If

        Try
            If App.Forms.SaltChlorinationForm.FontDialog1.ShowDialog = DialogResult.OK Then
                Dim sVariable As String
                Dim sversion As Single
                Dim myFontB As Font
                Dim myFontR As Font

                sVariable = App.Forms.SaltChlorinationForm.FontDialog1.Font.Name
                sversion = App.Forms.SaltChlorinationForm.FontDialog1.Font.Size
                ' Both styles are built and dropped straight away. A face that cannot take one of
                ' these styles makes the Font constructor throw, so the catch shows message M141
                ' and nothing is saved.
                myFontB = New Font(sVariable, sversion, FontStyle.Bold)
                myFontR = New Font(sVariable, sversion, FontStyle.Regular)
                myFontB.Dispose()
                myFontR.Dispose()

                PoolSettings.CurrentOptions.Footer = App.Forms.SaltChlorinationForm.FontDialog1.Font.Name
                PoolSettings.CurrentOptions.FooterSize = App.Forms.SaltChlorinationForm.FontDialog1.Font.Size
                ' ShowFooter ends up holding whether the chosen font is bold. That flag picks the
                ' style for the next preset and adds the X044 suffix to the label.
                PoolSettings.CurrentOptions.ShowFooter = App.Forms.SaltChlorinationForm.FontDialog1.Font.Bold

                FilePut(6, PoolSettings.CurrentOptions, 1)

                ' Point out the selected typeface of the charts
                FontLabel.Text = Utilities.GetLocalizedString("X041") & "(" & PoolSettings.CurrentOptions.Footer & PoolSettings.SpaceText & PoolSettings.CurrentOptions.FooterSize & Utilities.GetLocalizedString("X042")
                ' The label is rebuilt from the saved values so it shows the new font at once.
                If PoolSettings.CurrentOptions.ShowFooter = True Then
                    FontLabel.Text &= PoolSettings.SpaceText & Utilities.GetLocalizedString("X044") & ")"
                Else
                    FontLabel.Text &= ")"
                End If

            End If
        Catch ex As Exception
            ' Any failure in the font step closes open forms and shows the same informational
            ' message.
            Utilities.CloseOpenForms()
            MessageBox.Show(Utilities.GetLocalizedString("M141"), Utilities.GetLocalizedString("X045"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try


    End Sub

#End Region ' Toolstrip Event

End Class
