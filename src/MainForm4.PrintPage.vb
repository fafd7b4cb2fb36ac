' Prints HeaderTextBox.Text as a paginated document, and, on an AutoSaveTimer tick, resizes and
' centers the form. DrawPage runs once for each page that PageDocument raises. When the first-page
' conditions hold, it draws a centered heading block from PoolSettings.SecondaryProfile. It then
' puts customer and volume lines in front of the header text and draws as much of the combined
' string as fits below the heading. Paging state is kept in printOffset, the number of characters
' of the combined string already printed, and in PoolSettings.LastSaveTicks, which each page
' increments and which decides whether the heading is drawn.
Imports System.Drawing.Printing

Partial Public Class MainForm4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each call is one page. A call either draws the next slice of the combined text and sets
    ''' e.HasMorePages, or exits early without drawing when the header text is blank.
    ''' </summary>
    Private Sub DrawPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PageDocument.PrintPage

        Dim topPosition As Integer
        Dim lineText As String
        Dim brushIndex, breakBack As Integer
        ' A blank or whitespace-only header stops printing here. This happens before the page
        ' counter is incremented, so a refused page is not counted.
        If HeaderTextBox.Text.Trim = "" Then
            Utilities.CloseOpenForms()
            MessageBox.Show(Utilities.GetLocalizedString("M015"), Utilities.GetLocalizedString("M016"))
            Exit Sub
        End If
        ' The counter is raised once per page. Later tests read a value of 1 or less as the first
        ' page, and 2 or more as a following page.
        PoolSettings.LastSaveTicks += 1

        Dim lineBrushes As Brush(), highlightBrush As SolidBrush
        Dim trailingText As String = ""
        Dim lineFormat As StringFormat
        Dim lineSpacing As Single

        Dim printArea As Drawing.RectangleF

        Dim centerFormat As System.Drawing.StringFormat

        Dim volumeAmount As Decimal

        ' This late-bound divisor of 1 leaves AuthorWidth unchanged. With CInt applied,
        ' topPosition becomes AuthorWidth rounded to a whole number.
        Dim marginDivisor As Object = 1
        brushIndex = 0

        Dim defaultSettings As System.Drawing.Printing.PageSettings = PageDocument.DefaultPageSettings
        ' The printable size is the paper size minus the margins. For example, a paper width of
        ' 850 with left and right margins of 100 each gives a printWidth of 650.
        Dim printHeight As Integer = defaultSettings.PaperSize.Height - defaultSettings.Margins.Top - defaultSettings.Margins.Bottom
        Dim printWidth As Integer = defaultSettings.PaperSize.Width - defaultSettings.Margins.Left - defaultSettings.Margins.Right
        Dim leftMargin As Integer = defaultSettings.Margins.Left
        Dim rightMargin As Integer = defaultSettings.Margins.Right
        Dim topMargin As Integer = defaultSettings.Margins.Top
        defaultSettings = Nothing
        Dim pageBottom As Integer = printHeight + topMargin

        ' PaperSize always reports portrait dimensions, so in landscape the height and width of
        ' the printable area are swapped here. The margins are not swapped.
        If PageDocument.DefaultPageSettings.Landscape Then
            Dim swapValue As Integer = printHeight
            printHeight = printWidth
            printWidth = swapValue
        End If

        Dim fontSizeIncrease As Integer
        ' The heading block is drawn only on the first page, and only when ShowVersion is on.
        ' Every other page starts its body at AuthorWidth, as set further down.
        If PoolSettings.LastSaveTicks <= 1 Then
            If PoolSettings.CurrentOptions.ShowVersion Then

                ' تنظیمات مربوط به متن و قالب صفحه در این قسمت انجام می شود
                ' (Font and Page Settings)

                Dim lineCount As Integer

                ' The heading font is enlarged in steps: sizes up to 14 get +3, up to 18 get +4,
                ' and larger sizes get +6. A HeadingSize of 16 therefore prints at 20pt bold.
                If PoolSettings.CurrentOptions.HeadingSize <= 14 Then
                    fontSizeIncrease = 3

                ElseIf PoolSettings.CurrentOptions.HeadingSize <= 18 Then

                    fontSizeIncrease = 4
                Else

                    fontSizeIncrease = 6
                End If

                Dim headerFont As Font = New Font(PoolSettings.CurrentOptions.Heading, PoolSettings.CurrentOptions.HeadingSize + fontSizeIncrease, FontStyle.Bold)

                lineCount = printHeight / headerFont.Height
                printArea = New Drawing.RectangleF(leftMargin, topMargin, printWidth, printHeight)
                lineFormat = New System.Drawing.StringFormat(System.Drawing.StringFormatFlags.LineLimit)
                centerFormat = New System.Drawing.StringFormat()
                centerFormat.LineAlignment = Drawing.StringAlignment.Center
                centerFormat.Alignment = Drawing.StringAlignment.Center

                topPosition = 100
                lineSpacing = 1

                ' ReDim gives indices 0 to 12. Only 1 to 12 are filled with Black, and the heading
                ' lines use indices 1 to 12.
                ReDim lineBrushes(12)
                For brushIndex = 1 To 12
                    lineBrushes(brushIndex) = Brushes.Black
                Next brushIndex

                ' The integer setting is read as a packed ARGB value, so its high byte sets the
                ' alpha of the highlight color.
                highlightBrush = New SolidBrush(Color.FromArgb(PoolSettings.CurrentOptions.HeadingIndent))

                ' Per-line highlight colors apply only when ShowHeading is on. Otherwise every
                ' heading line stays black.
                If PoolSettings.CurrentOptions.ShowHeading Then

                    If PoolSettings.CurrentOptions.ColorFlags.Company = True Then

                        lineBrushes(1) = highlightBrush

                    End If
                    If PoolSettings.CurrentOptions.ColorFlags.Slogan = True Then

                        lineBrushes(2) = highlightBrush

                    End If

                    If PoolSettings.CurrentOptions.ColorFlags.Street = True Then

                        lineBrushes(3) = highlightBrush

                    End If
                    If PoolSettings.CurrentOptions.ColorFlags.City = True Then

                        lineBrushes(4) = highlightBrush

                    End If
                    If PoolSettings.CurrentOptions.ColorFlags.State = True Then

                        lineBrushes(5) = highlightBrush

                    End If
                    If PoolSettings.CurrentOptions.ColorFlags.Country = True Then

                        lineBrushes(6) = highlightBrush

                    End If
                    If PoolSettings.CurrentOptions.ColorFlags.Phone = True Then

                        lineBrushes(7) = highlightBrush

                    End If
                    If PoolSettings.CurrentOptions.ColorFlags.CellPhone = True Then

                        lineBrushes(8) = highlightBrush

                    End If
                    If PoolSettings.CurrentOptions.ColorFlags.Fax = True Then

                        lineBrushes(9) = highlightBrush

                    End If
                    If PoolSettings.CurrentOptions.ColorFlags.eMail = True Then

                        lineBrushes(10) = highlightBrush

                    End If
                    If PoolSettings.CurrentOptions.ColorFlags.WebSite = True Then

                        lineBrushes(11) = highlightBrush

                    End If

                    If PoolSettings.CurrentOptions.ColorFlags.MessageText = True Then

                        lineBrushes(12) = highlightBrush

                    End If

                End If

                ' The vertical start of the heading block is taken from AuthorWidth. Because every
                ' DrawString below uses centerFormat, topPosition acts as the vertical center of
                ' each line, not its top.
                topPosition = CInt(PoolSettings.CurrentOptions.AuthorWidth / marginDivisor)

                ' Any exception while drawing the heading is swallowed. topPosition keeps whatever
                ' value it had reached, and the body is still printed below that point.
                Try

                    If PoolSettings.SecondaryProfile.PoolName.Trim <> "" Then

                        lineText = PoolSettings.SecondaryProfile.PoolName.Trim
                        e.Graphics.MeasureString(lineText, headerFont, printWidth)
                        ' The x coordinate is the horizontal center. In portrait, (printWidth +
                        ' leftMargin + rightMargin) / 2 equals half the paper width. For example,
                        ' (650 + 100 + 100) / 2 = 425.
                        e.Graphics.DrawString(lineText, headerFont, lineBrushes(1), (printWidth + leftMargin + rightMargin) / 2, topPosition, centerFormat)

                    End If

                    Dim italicFont As Font = New Font(PoolSettings.CurrentOptions.Heading, PoolSettings.CurrentOptions.HeadingSize, FontStyle.Italic)

                    If PoolSettings.SecondaryProfile.OwnerName.Trim <> "" Then

                        lineText = PoolSettings.SecondaryProfile.OwnerName.Trim

                        e.Graphics.MeasureString(lineText, italicFont, printWidth)
                        ' Each following line moves topPosition down by its font height,
                        ' multiplied by the current lineSpacing, before it is drawn. A blank field
                        ' adds no space at all.
                        topPosition = topPosition + italicFont.Height

                        If PoolSettings.CurrentOptions.ShowHeading = True Then

                            e.Graphics.DrawString(lineText, italicFont, lineBrushes(2), (printWidth + leftMargin + rightMargin) / 2, topPosition, centerFormat)
                        Else

                            e.Graphics.DrawString(lineText, italicFont, lineBrushes(2), (printWidth + leftMargin + rightMargin) / 2, topPosition, centerFormat)

                        End If

                    End If

                    Dim regularFont As Font = New Font(PoolSettings.CurrentOptions.Heading, PoolSettings.CurrentOptions.HeadingSize)

                    If PoolSettings.SecondaryProfile.Location.Trim <> "" Then

                        lineText = PoolSettings.SecondaryProfile.Location.Trim

                        ' A location with a line break is drawn as a two-line block centered on
                        ' topPosition, so it reaches half a line higher. The larger step of 1.8
                        ' instead of 1.4 leaves room for that. lineSpacing keeps this value for
                        ' the Operator line, which resets it to 1.
                        If InStr(PoolSettings.SecondaryProfile.Location, vbCrLf) > 0 Then
                            lineSpacing = 1.8
                        Else
                            lineSpacing = 1.4
                        End If

                        e.Graphics.MeasureString(lineText, regularFont, printWidth)
                        topPosition = topPosition + (regularFont.Height * lineSpacing)

                        e.Graphics.DrawString(lineText, regularFont, lineBrushes(3), (printWidth + leftMargin + rightMargin) / 2, topPosition, centerFormat)

                    End If

                    If PoolSettings.SecondaryProfile.[Operator].Trim <> "" Then

                        lineText = PoolSettings.SecondaryProfile.[Operator].Trim

                        e.Graphics.MeasureString(lineText, regularFont, printWidth)
                        topPosition = topPosition + (regularFont.Height * lineSpacing)

                        e.Graphics.DrawString(lineText, regularFont, lineBrushes(4), (printWidth + leftMargin + rightMargin) / 2, topPosition, centerFormat)

                        lineSpacing = 1

                    End If

                    ' Technician and Notes share one line, joined by "  -  " when both are
                    ' present. Otherwise the line holds whichever of the two is not blank.
                    If PoolSettings.SecondaryProfile.Technician.Trim <> "" Or PoolSettings.SecondaryProfile.Notes.Trim <> "" Then

                        If PoolSettings.SecondaryProfile.Technician.Trim <> "" And PoolSettings.SecondaryProfile.Notes.Trim <> "" Then

                            lineText = PoolSettings.SecondaryProfile.Technician.Trim & "  " & "-" & "  " & PoolSettings.SecondaryProfile.Notes.Trim

                        ElseIf PoolSettings.SecondaryProfile.Technician.Trim <> "" Then

                            lineText = PoolSettings.SecondaryProfile.Technician.Trim

                        ElseIf PoolSettings.SecondaryProfile.Notes.Trim <> "" Then

                            lineText = PoolSettings.SecondaryProfile.Notes.Trim

                        End If

                        e.Graphics.MeasureString(lineText, regularFont, printWidth)
                        topPosition = topPosition + (regularFont.Height * lineSpacing)

                        e.Graphics.DrawString(lineText, regularFont, lineBrushes(5), (printWidth + leftMargin + rightMargin) / 2, topPosition, centerFormat)
                        lineSpacing = 1

                    End If

                    ' Tags, Models and Equipment each print a localized label followed by two
                    ' values joined by " / ", or by only the one that is not blank.
                    If PoolSettings.SecondaryProfile.Tags(0).Trim <> "" Or PoolSettings.SecondaryProfile.Tags(1).Trim <> "" Then

                        If PoolSettings.SecondaryProfile.Tags(0).Trim <> "" And PoolSettings.SecondaryProfile.Tags(1).Trim <> "" Then

                            lineText = Utilities.GetLocalizedString("T0288") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Tags(0).Trim & " / " & PoolSettings.SecondaryProfile.Tags(1).Trim

                        ElseIf PoolSettings.SecondaryProfile.Tags(0).Trim <> "" Then

                            lineText = Utilities.GetLocalizedString("T0288") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Tags(0).Trim

                        ElseIf PoolSettings.SecondaryProfile.Tags(1).Trim <> "" Then

                            lineText = Utilities.GetLocalizedString("T0288") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Tags(1).Trim

                        End If

                        e.Graphics.MeasureString(lineText, regularFont, printWidth)
                        topPosition = topPosition + (regularFont.Height * lineSpacing)

                        e.Graphics.DrawString(lineText, regularFont, lineBrushes(7), (printWidth + leftMargin + rightMargin) / 2, topPosition, centerFormat)
                        lineSpacing = 1

                    End If

                    If PoolSettings.SecondaryProfile.Models(0).Trim <> "" Or PoolSettings.SecondaryProfile.Models(1).Trim <> "" Then

                        If PoolSettings.SecondaryProfile.Models(0).Trim <> "" And PoolSettings.SecondaryProfile.Models(1).Trim <> "" Then

                            lineText = Utilities.GetLocalizedString("T0289") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Models(0).Trim & " / " & PoolSettings.SecondaryProfile.Models(1).Trim

                        ElseIf PoolSettings.SecondaryProfile.Models(0).Trim <> "" Then

                            lineText = Utilities.GetLocalizedString("T0289") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Models(0).Trim

                        ElseIf PoolSettings.SecondaryProfile.Models(1).Trim <> "" Then

                            lineText = Utilities.GetLocalizedString("T0289") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Models(1).Trim

                        End If

                        e.Graphics.MeasureString(lineText, regularFont, printWidth)
                        topPosition = topPosition + (regularFont.Height * lineSpacing)

                        e.Graphics.DrawString(lineText, regularFont, lineBrushes(8), (printWidth + leftMargin + rightMargin) / 2, topPosition, centerFormat)
                        lineSpacing = 1

                    End If

                    If PoolSettings.SecondaryProfile.Equipment(0).Trim <> "" Or PoolSettings.SecondaryProfile.Equipment(1).Trim <> "" Then

                        If PoolSettings.SecondaryProfile.Equipment(0).Trim <> "" And PoolSettings.SecondaryProfile.Equipment(1).Trim <> "" Then

                            lineText = Utilities.GetLocalizedString("T0290") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Equipment(0).Trim & " / " & PoolSettings.SecondaryProfile.Equipment(1).Trim

                        ElseIf PoolSettings.SecondaryProfile.Equipment(0).Trim <> "" Then

                            lineText = Utilities.GetLocalizedString("T0290") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Equipment(0).Trim

                        ElseIf PoolSettings.SecondaryProfile.Equipment(1).Trim <> "" Then

                            lineText = Utilities.GetLocalizedString("T0290") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Equipment(1).Trim

                        End If

                        e.Graphics.MeasureString(lineText, regularFont, printWidth)
                        topPosition = topPosition + (regularFont.Height * lineSpacing)

                        e.Graphics.DrawString(lineText, regularFont, lineBrushes(9), (printWidth + leftMargin + rightMargin) / 2, topPosition, centerFormat)
                        lineSpacing = 1

                    End If

                    If PoolSettings.SecondaryProfile.Manufacturer.Trim <> "" Then

                        lineText = Utilities.GetLocalizedString("T0291") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Manufacturer.Trim
                        e.Graphics.MeasureString(lineText, regularFont, printWidth)
                        topPosition = topPosition + (regularFont.Height * lineSpacing)

                        e.Graphics.DrawString(lineText, regularFont, lineBrushes(10), (printWidth + leftMargin + rightMargin) / 2, topPosition, centerFormat)
                        lineSpacing = 1

                    End If

                    If PoolSettings.SecondaryProfile.Serial.Trim <> "" Then

                        lineText = Utilities.GetLocalizedString("T0292") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Serial.Trim

                        e.Graphics.MeasureString(lineText, regularFont, printWidth)
                        topPosition = topPosition + (regularFont.Height * lineSpacing)

                        e.Graphics.DrawString(lineText, regularFont, lineBrushes(11), (printWidth + leftMargin + rightMargin) / 2, topPosition, centerFormat)
                        lineSpacing = 1

                    End If

                    ' The bold font is created even if Installer is blank, because the gap after
                    ' the heading block below is measured with it.
                    Dim boldFont As Font = New Font(PoolSettings.CurrentOptions.Heading, PoolSettings.CurrentOptions.HeadingSize, FontStyle.Bold)

                    If PoolSettings.SecondaryProfile.Installer.Trim <> "" Then

                        Dim breakPosition As Integer

                        ' The spacing before Installer grows with the number of carriage returns
                        ' it contains. None gives 1.3, one gives 1.9, and two or more give 2.6.
                        ' For example, in "A" & vbCrLf & "B" the first vbCr is at 2, the search
                        ' restarts at 3 and finds none, so the spacing is 1.9.
                        breakPosition = InStr(PoolSettings.SecondaryProfile.Installer.Trim, vbCr)

                        If breakPosition > 0 Then

                            lineSpacing = 1.9
                            breakPosition = breakPosition + 1

                            breakPosition = InStr(breakPosition, PoolSettings.SecondaryProfile.Installer.Trim, vbCr)

                            If breakPosition > 0 Then

                                lineSpacing = 2.6

                            End If

                        Else

                            lineSpacing = 1.3
                        End If

                        lineText = PoolSettings.SecondaryProfile.Installer.Trim
                        e.Graphics.MeasureString(lineText, boldFont, printWidth)
                        topPosition = topPosition + (boldFont.Height * lineSpacing)
                        e.Graphics.DrawString(lineText, boldFont, lineBrushes(12), (printWidth + leftMargin + rightMargin) / 2, topPosition, centerFormat)
                        lineSpacing = 1

                    End If

                    ' Leaves a gap of one bold line plus 50 below the heading. The resulting
                    ' topPosition becomes the body's top margin on this page.
                    topPosition = topPosition + ((boldFont.Height * lineSpacing) + 50)

                    boldFont.Dispose()
                    regularFont.Dispose()
                    italicFont.Dispose()

                Catch ex As Exception

                End Try

                headerFont.Dispose()
                highlightBrush.Dispose()
                centerFormat.Dispose()
                lineFormat.Dispose()

            End If

        End If

        ' Pages after the first, and a first page drawn without the heading block, start the body
        ' at AuthorWidth.
        If PoolSettings.LastSaveTicks > 1 Or (PoolSettings.LastSaveTicks = 1 And PoolSettings.CurrentOptions.ShowVersion = False) Then topPosition = CInt(PoolSettings.CurrentOptions.AuthorWidth / marginDivisor)

        ' lineText is rebuilt the same way on every page. This keeps printOffset meaningful as a
        ' position in the same combined string from one page to the next.
        lineText = ""
        If PoolSettings.CurrentOptions.ShowAuthor Then

            ' Customer contact lines are added only when the author option is on and a customer
            ' with a positive id is active.
            If PoolSettings.ActiveCustomer.CustomerId > 0 Then

                If PoolSettings.ActiveCustomer.Street2.Trim <> "" Then

                    lineText = lineText & PoolSettings.ActiveCustomer.Street2 & vbCrLf

                End If

                If PoolSettings.ActiveCustomer.Mobile.Trim <> "" Or PoolSettings.ActiveCustomer.Phone2.Trim <> "" Then

                    ' State2 is skipped when it is blank or equals the localized X013 text in
                    ' parentheses.
                    If PoolSettings.ActiveCustomer.State2.Trim <> "(" & Utilities.GetLocalizedString("X013") & ")" And PoolSettings.ActiveCustomer.State2.Trim <> "" Then

                        lineText = lineText & PoolSettings.ActiveCustomer.State2 & " "

                    End If
                    If PoolSettings.ActiveCustomer.Mobile.Trim <> "" Then

                        lineText = lineText & PoolSettings.ActiveCustomer.Mobile & " "

                    End If
                    If PoolSettings.ActiveCustomer.Phone2.Trim <> "" Then

                        lineText = lineText & PoolSettings.ActiveCustomer.Phone2

                    End If

                    lineText = lineText & vbCrLf

                End If

                If PoolSettings.ActiveCustomer.Email.Trim <> "" Then

                    lineText = lineText & PoolSettings.ActiveCustomer.Email & vbCrLf & vbCrLf

                End If

            End If

        End If

        If PoolSettings.CurrentOptions.ShowDate Then

            If PoolSettings.ActiveCustomer.PoolCount > 0 Then

                Try

                    ' A CountTextBox value that cannot be converted throws and is caught. The
                    ' profile number, the name and the volume line are then all left out.
                    volumeAmount = CDec(CountTextBox.Text)

                    If volumeAmount > 0 Then

                        ' The customer profile is picked using the value of SecondNumericUpDown2
                        ' on MainForm as the index into CustomerProfiles.
                        lineText = lineText & Utilities.GetLocalizedString("T0294") & PoolSettings.SpaceText & PoolSettings.CustomerProfiles(Convert.ToInt32(My.Forms.MainForm.SecondNumericUpDown2.Value)).Number & vbCrLf _
                        & Utilities.GetLocalizedString("T0295") & PoolSettings.SpaceText & PoolSettings.CustomerProfiles(Convert.ToInt32(My.Forms.MainForm.SecondNumericUpDown2.Value)).Name & vbCrLf

                        ' When Volume_Main is 2 and the amount is below 25, two decimals are
                        ' printed: 12.5 prints as "12.50", while 1234 prints as "1,234". The unit
                        ' text comes from ChemicalFormulas, indexed by Volume_Main.
                        If PoolSettings.SecondaryProfile.MainParameters.Volume_Main = 2 And volumeAmount < 25 Then

                            lineText = lineText & Utilities.GetLocalizedString("T0296") & PoolSettings.SpaceText & Format(volumeAmount, "#,##0.00") & " " & PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.MainParameters.Volume_Main)

                        Else

                            lineText = lineText & Utilities.GetLocalizedString("T0296") & PoolSettings.SpaceText & Format(volumeAmount, "#,##0") & " " & PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.MainParameters.Volume_Main)

                        End If

                        lineText = lineText & vbCrLf & vbCrLf

                    End If

                Catch ex As Exception

                End Try

            Else

                ' Without pool profiles, the unit comes from CountLabel.Text. A value that cannot
                ' be converted leaves out the volume line and its blank lines.
                Try

                    If PoolSettings.SecondaryProfile.MainParameters.Volume_Main = 2 And CSng(CountTextBox.Text) < 25 Then

                        lineText = lineText & Utilities.GetLocalizedString("T0296") & PoolSettings.SpaceText & Format(CDec(CountTextBox.Text), "#,##0.00") & " " & CountLabel.Text

                    Else

                        lineText = lineText & Utilities.GetLocalizedString("T0296") & PoolSettings.SpaceText & Format(CDec(CountTextBox.Text), "#,##0") & " " & CountLabel.Text

                    End If

                    lineText = lineText & vbCrLf & vbCrLf

                Catch ex As Exception

                End Try

            End If

        End If

        ' Three blank lines always separate the prefix from the header text, even when the prefix
        ' is empty.
        lineText = lineText & vbCrLf & vbCrLf & vbCrLf

        If PoolSettings.LastSaveTicks > 1 Then topPosition = PoolSettings.CurrentOptions.AuthorWidth

        ' LineLimit lays out only whole lines within the area, so the count of characters that fit
        ' stops at the end of the last complete line.
        lineFormat = New System.Drawing.StringFormat(System.Drawing.StringFormatFlags.LineLimit)

        Dim bodyFont As Font

        If PoolSettings.CurrentOptions.ShowReference = False Then

            bodyFont = New Font(PoolSettings.CurrentOptions.Reference, PoolSettings.CurrentOptions.ReferenceSize, FontStyle.Regular)

        Else

            bodyFont = New Font(PoolSettings.CurrentOptions.Reference, PoolSettings.CurrentOptions.ReferenceSize, FontStyle.Bold)

        End If

        ' A clone of the page settings is used, so the top margin can be moved down to topPosition
        ' on the copy alone. The printable height then shrinks by the same amount.
        Dim currentSettings As System.Drawing.Printing.PageSettings = CType(PageDocument.DefaultPageSettings.Clone(), System.Drawing.Printing.PageSettings)
        If currentSettings.Landscape = False Then

            currentSettings.Margins.Top = topPosition
            printHeight = currentSettings.PaperSize.Height - currentSettings.Margins.Top - currentSettings.Margins.Bottom
            printWidth = currentSettings.PaperSize.Width - currentSettings.Margins.Left - currentSettings.Margins.Right
            leftMargin = currentSettings.Margins.Left
            rightMargin = currentSettings.Margins.Right
            topMargin = currentSettings.Margins.Top
        Else
            currentSettings.Margins.Top = topPosition
            ' PaperSize stays in portrait dimensions, so for landscape the height is taken from
            ' PaperSize.Width and the width from PaperSize.Height.
            printHeight = currentSettings.PaperSize.Width - currentSettings.Margins.Top - currentSettings.Margins.Bottom
            printWidth = currentSettings.PaperSize.Height - currentSettings.Margins.Left - currentSettings.Margins.Right
            leftMargin = currentSettings.Margins.Left
            rightMargin = currentSettings.Margins.Right
            topMargin = currentSettings.Margins.Top
        End If
        currentSettings = Nothing

        printArea = New Drawing.RectangleF(leftMargin, topMargin, printWidth, printHeight)

        Dim charsFitted As Integer
        Dim linesFilled As Integer

        ' Mid is 1-based, so printOffset + 1 is the first character not yet printed. charsFitted
        ' receives how many of the remaining characters fit inside the area.
        e.Graphics.MeasureString(Mid((lineText & HeaderTextBox.Text & trailingText), printOffset + 1), bodyFont, New SizeF(printWidth, printHeight), lineFormat, charsFitted, linesFilled)

        breakBack = 0

        ' Backing up happens only when more text remains, and the last fitted character or the one
        ' after it is not a space. The search for a break then moves back from the last fitted
        ' character to the nearest space or period, stopping after charsFitted steps.
        If (Mid((lineText & HeaderTextBox.Text & trailingText), printOffset + charsFitted, 1) <> " " Or Mid((lineText & HeaderTextBox.Text & trailingText), printOffset + charsFitted + 1, 1) <> " ") AndAlso printOffset + charsFitted < (lineText.Length + HeaderTextBox.Text.Length + trailingText.Length) Then
            ' For example, with printOffset 0 and 10 characters fitted from "hello worldwide", the
            ' search walks back from "l" at position 10 to the space at position 6. breakBack ends
            ' at 4, and "hello " is drawn.
            Do While Mid((lineText & HeaderTextBox.Text & trailingText), printOffset + charsFitted - breakBack, 1) <> " " And Mid((lineText & HeaderTextBox.Text & trailingText), printOffset + charsFitted - breakBack, 1) <> "."
                breakBack += 1
                If charsFitted = breakBack Then Exit Do
            Loop
        End If

        e.Graphics.DrawString(Mid((lineText & HeaderTextBox.Text & trailingText), printOffset + 1, charsFitted - breakBack), bodyFont, Brushes.Black, printArea, lineFormat)
        bodyFont.Dispose()
        lineFormat.Dispose()
        ' The offset moves forward only by the characters actually drawn. Characters cut off by
        ' backing up start the next page.
        printOffset = printOffset + (charsFitted - breakBack)

        ' More pages are requested while characters remain. After the last page, printOffset
        ' returns to 0 so the next print job starts from the beginning.
        If printOffset < lineText.Length + HeaderTextBox.Text.Length + trailingText.Length Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
            printOffset = 0
        End If

    End Sub
    ''' <summary>
    ''' Runs on an AutoSaveTimer tick and disables the timer first, so the sizing is done once each
    ''' time the timer is started.
    ''' </summary>
    Private Sub CenterAndSizeForm(ByVal sender As Object, ByVal e As System.EventArgs) Handles AutoSaveTimer.Tick

        AutoSaveTimer.Enabled = False

        Dim borderHeight As Integer, extraWidth As Integer, extraHeight As Integer

        Dim captionHeight As Integer, borderWidth As Integer

        captionHeight = Utilities.GetCaptionHeight
        ' The border width is half the difference between the outer and client widths. The border
        ' height is what remains of the height difference after the caption, halved.
        borderWidth = CInt((Me.Width - Me.ClientSize.Width) / 2)
        borderHeight = CInt((Me.Height - Me.ClientSize.Height - captionHeight) / 2)
        ' extraHeight and extraWidth add up to the form's whole non-client height and width, apart
        ' from CInt rounding.
        extraHeight = captionHeight + 2 * borderHeight
        extraWidth = 2 * borderWidth

        If PoolSettings.IsDirty = False Then
            ' When PoolSettings.IsDirty is False, the form size is built from 936 by 471 plus the
            ' non-client extras. For example, with a caption of 23, borders of 8 and a client
            ' height of 471, the height becomes 471 + 39 - 25 = 485.
            Me.Size = New Size(936 + extraWidth - 6, 471 + extraHeight - 25)
        Else
            ' When PoolSettings.IsDirty is True, the current outer size is grown by the same
            ' extras, less 6 and 25. Repeated ticks therefore keep enlarging the form.
            Me.Size = New Size(Me.Width + extraWidth - 6, Me.Height + extraHeight - 25)
        End If

        ' Centering runs after resizing, so it uses the new size.
        Utilities.CenterFormOnParent(Me)

    End Sub

End Class
