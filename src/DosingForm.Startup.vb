' Builds the printed dosing report's preview window. On load, the window is positioned over the
' pool chemistry form, its overlays get rounded shapes, and the zoom list is filled. A
' RefreshTimer2 tick then runs the dosing calculation and LoadPreview. PageUp and PageDown step
' PrintPreview.StartPage, showing the page as "current / total" with PoolSettings.LastSaveTicks as
' the total, and LoadPreview resets that total to 0. When the print document finishes, a warning
' about balance correction may be queued.
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D

Partial Public Class DosingForm
    Inherits Form

    Private Sub PositionHelpPanel()

        Dim text As String
        Dim iconLocation, panelLocation As New Point
        Dim x, y As Integer

        ' Centres the panel on the form; for example, a form 600 high and a panel 400 high give y
        ' = 100.
        y = (Me.Size.Height - PanelDetail.Size.Height) / 2
        x = (Me.Size.Width - PanelDetail.Size.Width) / 2
        panelLocation = New Point(x, y)
        PanelDetail.Location = panelLocation

        ' Puts the icon in the panel's top-right corner.
        x = PanelDetail.Width - PictureIcon.Width
        y = 0
        iconLocation = New Point(x, y)
        PictureIcon.Location = iconLocation

        LabelCaption.Text = Utilities.GetLocalizedString("H201")
        ' The help text is assembled from localized pieces, joined by line breaks or
        ' PoolSettings.SpaceText.
        text = Utilities.GetLocalizedString("H202") & vbNewLine & Utilities.GetLocalizedString("H203") & PoolSettings.SpaceText & Utilities.GetLocalizedString("H204") & PoolSettings.SpaceText & Utilities.GetLocalizedString("H205") & vbNewLine & Utilities.GetLocalizedString("H206") & vbNewLine & Utilities.GetLocalizedString("H207")
        TextBoxValue.Text = text

        ' BringToFront keeps the panel above the preview and the other controls while it is shown.
        PanelDetail.Visible = True
        PanelDetail.BringToFront()

    End Sub

    Public Sub LoadPreview()

        Dim pageMargins As Margins

        ' Clears the page total that OnPageKeyDown reads, before the preview is rebuilt.
        PoolSettings.LastSaveTicks = 0

        Try

            pageMargins = MainPrintDocument.DefaultPageSettings.Margins 'set margins and paper size
            ' Margins come from the current options and are in hundredths of an inch, as
            ' System.Drawing.Printing.Margins expects.
            pageMargins.Top = PoolSettings.CurrentOptions.ComparisonWidth
            pageMargins.Bottom = PoolSettings.CurrentOptions.ComparisonSpacing
            pageMargins.Left = PoolSettings.CurrentOptions.ComparisonRows
            pageMargins.Right = PoolSettings.CurrentOptions.ComparisonIndent
            ' Both print documents use the same paper size, so the preview matches the printed
            ' output.
            MainPrintDocument.DefaultPageSettings.PaperSize = PreviewPrintDocument.DefaultPageSettings.PaperSize

            ' Shows the first page at 60% and calls InvalidatePreview so the pages are generated
            ' again.
            With PrintPreview
                .UseWaitCursor = True
                .Document = MainPrintDocument
                .StartPage = 0
                .Zoom = 0.6
                .InvalidatePreview()
            End With

            ' Index 8 of the list built on load (100, 95, ..., 50) is "60%", which matches Zoom =
            ' 0.6.
            UnitUpDown.SelectedItem = UnitUpDown.Items.Item(8)

        Catch ex As Exception

            ' Any failure is reported to the user and not rethrown, so the form stays open.
            MessageBox.Show(ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' PageUp moves back only if StartPage is above 0; for example, StartPage 2 of 5 pages becomes
    ''' 1 and the label reads "2 / 5". At StartPage 0, ButtonThird is disabled.
    ''' </summary>
    Private Sub OnPageKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.PageUp Then
            If PrintPreview.StartPage > 0 Then
                PrintPreview.StartPage -= 1
                If PoolSettings.LastSaveTicks - 1 > 0 Then
                    ButtonSecond.Enabled = True
                End If
                LabelRight.Text = CStr(PrintPreview.StartPage + 1) & " / " & CStr(PoolSettings.LastSaveTicks)
            End If
            If PrintPreview.StartPage = 0 Then
                ButtonThird.Enabled = False
            End If
        End If
        ' PageDown always advances StartPage; ButtonSecond is disabled on reaching the last index,
        ' for example StartPage 4 when there are 5 pages.
        If e.KeyCode = Keys.PageDown Then
            PrintPreview.StartPage += 1
            If PrintPreview.StartPage > 0 Then
                ButtonThird.Enabled = True
                If PrintPreview.StartPage = PoolSettings.LastSaveTicks - 1 Then
                    ButtonSecond.Enabled = False
                End If
                LabelRight.Text = CStr(PrintPreview.StartPage + 1) & " / " & CStr(PoolSettings.LastSaveTicks)
            End If
        End If
    End Sub

    Private Sub InitializeOverlay(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Top adds the tops of both forms and a fixed offset; Left centres this form horizontally
        ' over PoolChemistryForm.
        Me.Top = App.Forms.MainForm3.Top + App.Forms.PoolChemistryForm.Top + 87
        Me.Left = App.Forms.PoolChemistryForm.Left + ((App.Forms.PoolChemistryForm.Width - Me.Width) / 2)

        PoolSettings.IsRunning = True
        PoolSettings.IsVisible = True

        Dim i As Integer
        Me.Text = Utilities.GetLocalizedString("H201")
        LabelRight.Text = ""

        ' Four 60x60 arcs, clockwise from the top-left, give every corner a 30-pixel radius; the
        ' Region clips the label to that shape.
        Dim labelPath As New GraphicsPath() 'set up shape with rounded corners
        labelPath.StartFigure()
        labelPath.AddArc(New Rectangle(0, 0, 60, 60), 180, 90)
        labelPath.AddArc(New Rectangle((WaitLabel.Width - 60), 0, 60, 60), -90, 90)
        labelPath.AddArc(New Rectangle((WaitLabel.Width - 60), (WaitLabel.Height - 60), 60, 60), 0, 90)
        labelPath.AddArc(New Rectangle(0, (WaitLabel.Height - 60), 60, 60), 90, 90)
        labelPath.CloseFigure()
        WaitLabel.Region = New Region(labelPath)

        WaitLabel.Text = bannerText
        WaitLabel.Visible = True

        ' Only the top corners are rounded (radius 20); the 1x1 arcs at the bottom leave square
        ' corners.
        Dim panelPath As New GraphicsPath() 'set up shape with rounded corners
        With panelPath
            .StartFigure()
            .AddArc(New Rectangle(0, 0, 40, 40), 180, 90)
            .AddArc(New Rectangle((WarningPanel.Width - 40), 0, 40, 40), -90, 90)
            .AddArc(New Rectangle((WarningPanel.Width + 0), (WarningPanel.Height + 0), 1, 1), 0, 90)
            .AddArc(New Rectangle(0, (WarningPanel.Height + 0), 1, 1), 90, 90)
            .CloseFigure()
        End With
        WarningButton.Text = Utilities.GetLocalizedString("X014")
        With WarningPanel
            .Region = New Region(panelPath)
            .Top = Me.Height / 2 - .Height / 2
            .Left = Me.Width / 2 - .Width / 2
        End With

        Dim labelLocation As New Point
        Dim x, y As Integer
        ' The vertical centre uses the preview's height, while the horizontal centre uses the
        ' form's width.
        y = (PrintPreview.Size.Height - WaitLabel.Size.Height) / 2
        x = (Me.Size.Width - WaitLabel.Size.Width) / 2
        labelLocation = New Point(x, y)
        WaitLabel.Location = labelLocation


        ' Adds 11 entries, from "100%" down to "50%".
        For i = 100 To 50 Step -5
            UnitUpDown.Items.Add(CStr(i) & "%")
        Next

        UnitUpDown.SelectedItem = UnitUpDown.Items.Item(8)

        Me.ButtonFourth.ToolTipText = Utilities.GetLocalizedString("T1384")
        Me.ButtonSecond.ToolTipText = Utilities.GetLocalizedString("T1385")
        Me.ButtonThird.ToolTipText = Utilities.GetLocalizedString("T1386")

        LabelLeft.Text = Utilities.GetLocalizedString("T1387")
        LabelLeft.TextAlign = ContentAlignment.MiddleRight

        ButtonFirst.ToolTipText = "Display control text (only for development purpose!)"

        ToolTipHelp.SetToolTip(PictureLogo, Utilities.GetLocalizedString("T1388"))

        RefreshTimer.Enabled = True

    End Sub

    ''' <summary>
    ''' Despite its name, this runs on a RefreshTimer2 tick. Disabling the timer first makes it run
    ''' once per enabling. The calculation runs before LoadPreview so that the preview draws fresh
    ''' results.
    ''' </summary>
    Private Sub OnMainFormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles RefreshTimer2.Tick
        RefreshTimer2.Enabled = False
        ' Resets pageFlags to a single element before the pages are rebuilt.
        ReDim pageFlags(0)
        RunDosingCalculation()
        CurrentPage = 1
        FirstPage = 1
        LoadPreview()
        isEnabled = False
        UnitUpDown.Focus()
    End Sub

    Private Sub OnPrintPageMessage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles MainPrintDocument.EndPrint

        Dim message As String

        ' The message is built before the check, with the product name passed for the "|1"
        ' placeholder.
        message = Utilities.GetLocalizedString("T1383") & vbNewLine & vbNewLine & Utilities.GetLocalizedString("M342", "|1", Application.ProductName) & PoolSettings.SpaceText & Utilities.GetLocalizedString("M343") & PoolSettings.SpaceText & Utilities.GetLocalizedString("M344") & PoolSettings.SpaceText & Utilities.GetLocalizedString("M345", "|1", Application.ProductName) & vbNewLine & vbNewLine & Utilities.GetLocalizedString("M346")

        ' correctionMode is compared with the localized text, so it must hold that same localized
        ' string for the warning to show. The message waits until the preview has its pages: shown
        ' while they are being made, its message loop repaints the preview, which (under Mono) makes
        ' them again and shows the message again.
        If correctionMode = Utilities.GetLocalizedString("T1383") Then
            Me.BeginInvoke(New MethodInvoker(Sub() MessageBox.Show(message, "No balance correction")))
        End If

    End Sub

End Class
