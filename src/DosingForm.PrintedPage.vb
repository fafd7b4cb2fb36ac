' Draws each page of the dosing report as PreviewPrintDocument raises PrintPage. On the first page
' it can add a company header and the date. It then lays out customer and pool boxes, a
' measured-versus-target water table, a correction text, six blocks per product, closing notes and
' a footer, in that order. Most blocks are measured first and drawn only if they fit below
' currentY; otherwise the handler sets HasMorePages and jumps to the footer, and the framework
' calls it again for the next page. State carried between calls lives outside the handler: the
' page counter PoolSettings.LastSaveTicks, one-shot flags for blocks already printed, and
' CurrentPage and FirstPage, which name the product and section to resume with. Before returning,
' the handler frees the fonts, pen and brush it created through DisposePageResources.
Imports System.Drawing.Printing

Partial Public Class DosingForm
    Inherits Form

    ' Page Break

    Private Sub PrintReportPage(ByVal sender As Object, _
    ByVal e As PrintPageEventArgs) Handles PreviewPrintDocument.PrintPage

        ' Locals like these start from zero or empty on every call, so nothing measured on one
        ' page carries to the next; labelWidth and valueWidth, for instance, are rebuilt by the
        ' water table each time it runs. What must survive between pages is kept in form fields
        ' instead.
        Dim lineCount As Short
        Dim noteFontSize As Integer
        Dim valueWidth As Integer
        Dim labelWidth As Integer
        Dim section As Integer
        Dim charCount As Short
        Dim brandFound As Boolean
        Dim printText As String

        ' Raised once per PrintPage call, so it holds the number of the page now being drawn; the
        ' tests against 1 below pick out the first page, and the footer prints this value as the
        ' page number.
        PoolSettings.LastSaveTicks += 1

        ' The first page clears the flags so the customer boxes, the water table, the correction
        ' text and the first closing note can print again. Each is set to True once drawn, which
        ' keeps later pages of the same job from repeating them; a block that did not fit on the
        ' first page is drawn on the next one.
        If PoolSettings.LastSaveTicks = 1 Then
            isPrinting = False
            isPreviewVisible = False
            isCustomerBoxPrinted = False
            isWaterValuesPrinted = False
        End If

        Dim highlightBrush As SolidBrush
        Dim textBrush As Brush
        Dim leftFormat As StringFormat
        Dim labelFormat As StringFormat
        Dim valueFormat As StringFormat
        Dim centerFormat As StringFormat
        Dim pageNumberFont As Font
        Dim headerFont As Font
        Dim noteTitleFont As Font
        Dim noteFont As Font
        Dim valueFont As Font
        Dim brandFont As Font
        Dim bodyFont As Font
        Dim titleFont As Font
        Dim crPosition As Integer
        Dim sizeIncrease As Integer
        Dim currentY As Integer
        Dim lineSpacing As Single
        Dim neededHeight As Integer
        Dim availableHeight As Integer
        Dim pageNumberX As Integer
        Dim pageNumberY As Integer
        Dim brandIndex As Integer
        Dim bottomMargin As Integer
        Dim leftMargin As Integer
        Dim rightMargin As Integer
        Dim topMargin As Integer
        Dim pageHeight As Integer
        Dim pageWidth As Integer
        Dim textSize As SizeF
        Dim printRects() As Object
        Dim rightBlockRect As Object
        Dim blockRect As Object
        Dim valueLines As Integer
        Dim currentPh As Single
        Dim initialPh As Single
        Dim divisor As Object = 1
        Dim index As Integer = 0

        ' Size of the company name depends on the header font size:
        If PoolSettings.CurrentOptions.HeadingSize <= 14 Then
            ' Worked example: HeadingSize 12 gives a 15-point bold name, 16 gives 20 and 24 gives
            ' 30, so the step grows with the heading size.
            sizeIncrease = 3
        ElseIf PoolSettings.CurrentOptions.HeadingSize <= 18 Then
            sizeIncrease = 4
        Else
            sizeIncrease = 6
        End If

        ' headerFont is used only for the first header line; the other header lines use the plain
        ' HeadingSize.
        headerFont = New Font(PoolSettings.CurrentOptions.Heading, _
                              PoolSettings.CurrentOptions.HeadingSize + sizeIncrease, _
                              FontStyle.Bold)

        Dim currentTitle, currentLabels, initialTitle, initialLabels As String
        Dim initialValues, currentValues As String
        Dim swap As Integer
        Dim sloganFont, addressFont, messageFont As Font
        Dim dateFormat As StringFormat
        Dim dateFont As Font
        Dim customerText As String
        Dim customerFormat As StringFormat
        Dim customerFont As Font
        Dim fittedChars, fittedLines As Integer
        Dim poolText As String
        Dim boxHeight, customerHeight, poolHeight As Integer
        Dim boxPen As Pen
        Dim customerRect, poolRect As Object
        Dim columnWidth, rightColumnX As Integer
        Dim correctionFont As Font
        Dim correctionRect As Object
        Dim noteTitle As String
        Dim copyrightFont As Font
        Dim logoX, copyrightX, copyrightY As Integer

        ' This is necessary to define page orientation:
        With PreviewPrintDocument.DefaultPageSettings
            ' PaperSize and Margins are in hundredths of an inch, the same unit the page Graphics
            ' uses by default, so these values serve directly as drawing coordinates. For 850 by
            ' 1100 paper with 100 margins, pageWidth is 650 and pageHeight is 900.
            pageHeight = .PaperSize.Height - .Margins.Top - .Margins.Bottom
            pageWidth = .PaperSize.Width - .Margins.Left - .Margins.Right
            leftMargin = .Margins.Left
            rightMargin = .Margins.Right
            topMargin = .Margins.Top
            bottomMargin = .Margins.Bottom
        End With

        ' PaperSize keeps its portrait dimensions when the page is set to landscape, so the two
        ' printable extents are exchanged here to make pageWidth the horizontal one.
        If PreviewPrintDocument.DefaultPageSettings.Landscape Then

            swap = pageHeight
            pageHeight = pageWidth
            pageWidth = swap

        End If

        ' With both alignments centered, the x and y passed to DrawString become the center point
        ' of the text, which is how every header line is centered on the paper.
        centerFormat = New StringFormat()

        ' give the text formatting object a dimension {Set}:
        centerFormat.LineAlignment = StringAlignment.Center
        centerFormat.Alignment = StringAlignment.Center

        ' lineSpacing multiplies a font's height to give the step between header lines; blocks
        ' that raise it set it back to 1.0 after use.
        lineSpacing = 1.0F

        ' Brushes.Black is a shared stock brush, which is why it is not passed to
        ' DisposePageResources at the end.
        textBrush = Brushes.Black

        ' one brush for each line of the company header:
        Dim lineBrushes(12) As Brush

        ' Slots 1 to 12 hold one brush per header line, all black by default; slot 0 is left
        ' empty.
        For index = 1 To 12
            lineBrushes(index) = Brushes.Black
        Next
        ' index is read by PageFooter as the resume product, so a jump to the footer before the
        ' product list stores this 0 unless the correction block has set it.
        index = 0

        ' Color.FromArgb with one Integer reads the alpha channel from the top byte of
        ' HeadingIndent, so that byte decides how opaque the highlighted header lines are. This
        ' brush is created on every page and freed at the end.
        highlightBrush = New SolidBrush(Color.FromArgb(PoolSettings.CurrentOptions.HeadingIndent))

        ' Highlighting applies only when ShowHeading is on; each ColorFlags entry then swaps its
        ' header line from black to the highlight brush.
        If PoolSettings.CurrentOptions.ShowHeading Then
            If PoolSettings.CurrentOptions.ColorFlags.Company Then
                lineBrushes(1) = highlightBrush
            End If
            If PoolSettings.CurrentOptions.ColorFlags.Slogan Then
                lineBrushes(2) = highlightBrush
            End If
            If PoolSettings.CurrentOptions.ColorFlags.Street Then
                lineBrushes(3) = highlightBrush
            End If
            If PoolSettings.CurrentOptions.ColorFlags.City Then
                lineBrushes(4) = highlightBrush
            End If
            If PoolSettings.CurrentOptions.ColorFlags.State Then
                lineBrushes(5) = highlightBrush
            End If
            If PoolSettings.CurrentOptions.ColorFlags.Country Then
                lineBrushes(6) = highlightBrush
            End If
            If PoolSettings.CurrentOptions.ColorFlags.Phone Then
                lineBrushes(7) = highlightBrush
            End If
            If PoolSettings.CurrentOptions.ColorFlags.CellPhone Then
                lineBrushes(8) = highlightBrush
            End If
            If PoolSettings.CurrentOptions.ColorFlags.Fax Then
                lineBrushes(9) = highlightBrush
            End If
            If PoolSettings.CurrentOptions.ColorFlags.eMail Then
                lineBrushes(10) = highlightBrush
            End If
            If PoolSettings.CurrentOptions.ColorFlags.WebSite Then
                lineBrushes(11) = highlightBrush
            End If
            If PoolSettings.CurrentOptions.ColorFlags.MessageText Then
                lineBrushes(12) = highlightBrush
            End If
        End If

        ' Every page, not only the first, starts drawing at the vertical position taken from
        ' CurrentOptions.ComparisonWidth; all later blocks move currentY down from here.
        currentY = PoolSettings.CurrentOptions.ComparisonWidth / divisor

        '------------------------------------------------------------------------------------------
        ' COMPANY HEADER (FIRST PAGE ONLY):
        '------------------------------------------------------------------------------------------

        If PoolSettings.LastSaveTicks <= 1 And PoolSettings.CurrentOptions.ShowIndex Then

            ' Any exception inside the header is swallowed by the empty Catch; this stops the
            ' remaining header lines but lets the rest of the page print, with currentY wherever
            ' it had reached.
            Try

                ' The first header line is drawn at the starting currentY without a step; each
                ' later line adds its step before drawing, so steps run from one line's center to
                ' the next. Blank fields are skipped and take no space.
                If PoolSettings.SecondaryProfile.PoolName.Trim() <> "" Then
                    printText = PoolSettings.SecondaryProfile.PoolName.Trim()
                    e.Graphics.MeasureString(printText, headerFont, pageWidth)
                    ' (pageWidth + leftMargin + rightMargin) / 2 is half the paper width: with 650
                    ' printable width and 100 margins on each side, x is 425 on 850-wide paper.
                    e.Graphics.DrawString(printText, headerFont, lineBrushes(1), _
                                          (pageWidth + leftMargin + rightMargin) / 2, currentY, centerFormat)
                End If

                ' sloganFont and the header fonts below are created only when the header runs, so
                ' on later pages they stay Nothing and DisposePageResources skips them.
                sloganFont = New Font(PoolSettings.CurrentOptions.Heading, _
                                      PoolSettings.CurrentOptions.HeadingSize, _
                                      FontStyle.Italic)

                If PoolSettings.SecondaryProfile.OwnerName.Trim() <> "" Then
                    printText = PoolSettings.SecondaryProfile.OwnerName.Trim()
                    e.Graphics.MeasureString(printText, sloganFont, pageWidth)
                    ' The second line steps by exactly one italic line height, without the
                    ' lineSpacing multiplier.
                    currentY += sloganFont.Height
                    If PoolSettings.CurrentOptions.ShowHeading Then
                        e.Graphics.DrawString(printText, sloganFont, lineBrushes(2), _
                                              (pageWidth + leftMargin + rightMargin) / 2, currentY, centerFormat)
                    Else
                        e.Graphics.DrawString(printText, sloganFont, lineBrushes(2), _
                                              (pageWidth + leftMargin + rightMargin) / 2, currentY, centerFormat)
                    End If
                End If

                addressFont = New Font(PoolSettings.CurrentOptions.Heading, _
                                       PoolSettings.CurrentOptions.HeadingSize)

                ' The address line steps by 1.8 line heights when Location contains a line break
                ' and 1.4 otherwise. DrawString centers multi-line text on the given point, so a
                ' two-line block reaches above that point and needs the larger step to clear the
                ' line before it.
                If PoolSettings.SecondaryProfile.Location.Trim() <> "" Then
                    printText = PoolSettings.SecondaryProfile.Location.Trim()
                    ' more spacing when the street has two lines:
                    If InStr(PoolSettings.SecondaryProfile.Location, vbCrLf) > 0 Then
                        lineSpacing = 1.8F
                    Else
                        lineSpacing = 1.4F
                    End If
                    e.Graphics.MeasureString(printText, addressFont, pageWidth)
                    ' CInt rounds the stepped position to whole units: a 16-unit font at 1.4 gives
                    ' a step of 22.4, so currentY 100 becomes 122.
                    currentY = CInt(currentY + addressFont.Height * lineSpacing)
                    e.Graphics.DrawString(printText, addressFont, lineBrushes(3), _
                                          (pageWidth + leftMargin + rightMargin) / 2, currentY, centerFormat)
                End If

                If PoolSettings.SecondaryProfile.Operator.Trim() <> "" Then
                    printText = PoolSettings.SecondaryProfile.Operator.Trim()
                    e.Graphics.MeasureString(printText, addressFont, pageWidth)
                    currentY = CInt(currentY + addressFont.Height * lineSpacing)
                    e.Graphics.DrawString(printText, addressFont, lineBrushes(4), _
                                          (pageWidth + leftMargin + rightMargin) / 2, currentY, centerFormat)
                    ' The reset sits inside the Operator test, so with no Operator text the
                    ' Location spacing also applies to the next line that prints.
                    lineSpacing = 1.0F
                End If

                ' Technician and Notes share one line, joined with "  -  " when both are present;
                ' "A" and "B" print as "A  -  B", and either alone prints by itself. The line uses
                ' brush slot 5.
                If PoolSettings.SecondaryProfile.Technician.Trim() <> "" Or PoolSettings.SecondaryProfile.Notes.Trim() <> "" Then
                    If PoolSettings.SecondaryProfile.Technician.Trim() <> "" And PoolSettings.SecondaryProfile.Notes.Trim() <> "" Then
                        printText = PoolSettings.SecondaryProfile.Technician.Trim() & "  -  " & PoolSettings.SecondaryProfile.Notes.Trim()
                    ElseIf PoolSettings.SecondaryProfile.Technician.Trim() <> "" Then
                        printText = PoolSettings.SecondaryProfile.Technician.Trim()
                    ElseIf PoolSettings.SecondaryProfile.Notes.Trim() <> "" Then
                        printText = PoolSettings.SecondaryProfile.Notes.Trim()
                    End If
                    e.Graphics.MeasureString(printText, addressFont, pageWidth)
                    currentY = CInt(currentY + addressFont.Height * lineSpacing)
                    e.Graphics.DrawString(printText, addressFont, lineBrushes(5), _
                                          (pageWidth + leftMargin + rightMargin) / 2, currentY, centerFormat)
                    lineSpacing = 1.0F
                End If

                ' The Tags, Models and Equipment blocks combine their two entries the same way:
                ' both give the label, a space, the first entry, " / " and the second; one gives
                ' the label and that entry. They use brush slots 7, 8 and 9 in turn.
                If PoolSettings.SecondaryProfile.Tags(0).Trim() <> "" Or PoolSettings.SecondaryProfile.Tags(1).Trim() <> "" Then
                    If PoolSettings.SecondaryProfile.Tags(0).Trim() <> "" And PoolSettings.SecondaryProfile.Tags(1).Trim() <> "" Then
                        printText = Utilities.GetLocalizedString("T0288") & PoolSettings.SpaceText & _
                                    PoolSettings.SecondaryProfile.Tags(0).Trim() & " / " & _
                                    PoolSettings.SecondaryProfile.Tags(1).Trim()
                    ElseIf PoolSettings.SecondaryProfile.Tags(0).Trim() <> "" Then
                        printText = Utilities.GetLocalizedString("T0288") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Tags(0).Trim()
                    ElseIf PoolSettings.SecondaryProfile.Tags(1).Trim() <> "" Then
                        printText = Utilities.GetLocalizedString("T0288") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Tags(1).Trim()
                    End If
                    e.Graphics.MeasureString(printText, addressFont, pageWidth)
                    currentY = CInt(currentY + addressFont.Height * lineSpacing)
                    e.Graphics.DrawString(printText, addressFont, lineBrushes(7), _
                                          (pageWidth + leftMargin + rightMargin) / 2, currentY, centerFormat)
                    lineSpacing = 1.0F
                End If

                If PoolSettings.SecondaryProfile.Models(0).Trim() <> "" Or PoolSettings.SecondaryProfile.Models(1).Trim() <> "" Then
                    If PoolSettings.SecondaryProfile.Models(0).Trim() <> "" And PoolSettings.SecondaryProfile.Models(1).Trim() <> "" Then
                        printText = Utilities.GetLocalizedString("T0289") & PoolSettings.SpaceText & _
                                    PoolSettings.SecondaryProfile.Models(0).Trim() & " / " & _
                                    PoolSettings.SecondaryProfile.Models(1).Trim()
                    ElseIf PoolSettings.SecondaryProfile.Models(0).Trim() <> "" Then
                        printText = Utilities.GetLocalizedString("T0289") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Models(0).Trim()
                    ElseIf PoolSettings.SecondaryProfile.Models(1).Trim() <> "" Then
                        printText = Utilities.GetLocalizedString("T0289") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Models(1).Trim()
                    End If
                    e.Graphics.MeasureString(printText, addressFont, pageWidth)
                    currentY = CInt(currentY + addressFont.Height * lineSpacing)
                    e.Graphics.DrawString(printText, addressFont, lineBrushes(8), _
                                          (pageWidth + leftMargin + rightMargin) / 2, currentY, centerFormat)
                    lineSpacing = 1.0F
                End If

                If PoolSettings.SecondaryProfile.Equipment(0).Trim() <> "" Or PoolSettings.SecondaryProfile.Equipment(1).Trim() <> "" Then
                    If PoolSettings.SecondaryProfile.Equipment(0).Trim() <> "" And PoolSettings.SecondaryProfile.Equipment(1).Trim() <> "" Then
                        printText = Utilities.GetLocalizedString("T0290") & PoolSettings.SpaceText & _
                                    PoolSettings.SecondaryProfile.Equipment(0).Trim() & " / " & _
                                    PoolSettings.SecondaryProfile.Equipment(1).Trim()
                    ElseIf PoolSettings.SecondaryProfile.Equipment(0).Trim() <> "" Then
                        printText = Utilities.GetLocalizedString("T0290") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Equipment(0).Trim()
                    ElseIf PoolSettings.SecondaryProfile.Equipment(1).Trim() <> "" Then
                        printText = Utilities.GetLocalizedString("T0290") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Equipment(1).Trim()
                    End If
                    e.Graphics.MeasureString(printText, addressFont, pageWidth)
                    currentY = CInt(currentY + addressFont.Height * lineSpacing)
                    e.Graphics.DrawString(printText, addressFont, lineBrushes(9), _
                                          (pageWidth + leftMargin + rightMargin) / 2, currentY, centerFormat)
                    lineSpacing = 1.0F
                End If

                ' Manufacturer and Serial are single entries behind their own labels, drawn with
                ' brush slots 10 and 11.
                If PoolSettings.SecondaryProfile.Manufacturer.Trim() <> "" Then
                    printText = Utilities.GetLocalizedString("T0291") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Manufacturer.Trim()
                    e.Graphics.MeasureString(printText, addressFont, pageWidth)
                    currentY = CInt(currentY + addressFont.Height * lineSpacing)
                    e.Graphics.DrawString(printText, addressFont, lineBrushes(10), _
                                          (pageWidth + leftMargin + rightMargin) / 2, currentY, centerFormat)
                    lineSpacing = 1.0F
                End If

                If PoolSettings.SecondaryProfile.Serial.Trim() <> "" Then
                    printText = Utilities.GetLocalizedString("T0292") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Serial.Trim()
                    e.Graphics.MeasureString(printText, addressFont, pageWidth)
                    currentY = CInt(currentY + addressFont.Height * lineSpacing)
                    e.Graphics.DrawString(printText, addressFont, lineBrushes(11), _
                                          (pageWidth + leftMargin + rightMargin) / 2, currentY, centerFormat)
                    lineSpacing = 1.0F
                End If

                ' messageFont is bold at the plain HeadingSize and also sets the gap that closes
                ' the header.
                messageFont = New Font(PoolSettings.CurrentOptions.Heading, _
                                       PoolSettings.CurrentOptions.HeadingSize, _
                                       FontStyle.Bold)

                If PoolSettings.SecondaryProfile.Installer.Trim() <> "" Then
                    ' spacing depends on the number of lines of the message:
                    crPosition = InStr(PoolSettings.SecondaryProfile.Installer.Trim(), vbCr)
                    ' InStr is 1-based and returns 0 when vbCr is absent. No vbCr gives a step of
                    ' 1.3 lines, one gives 1.9 and two or more give 2.6. For "A", vbCr, "B", vbCr,
                    ' "C" the first vbCr is at 2, the second search starts at 3 and finds 4, so
                    ' the step is 2.6.
                    If crPosition > 0 Then
                        lineSpacing = 1.9F
                        ' Moving one past the first vbCr makes the next search look for a second
                        ' one instead of finding the same position again.
                        crPosition += 1
                        crPosition = InStr(crPosition, PoolSettings.SecondaryProfile.Installer.Trim(), vbCr)
                        If crPosition > 0 Then
                            lineSpacing = 2.6F
                        End If
                    Else
                        lineSpacing = 1.3F
                    End If
                    printText = PoolSettings.SecondaryProfile.Installer.Trim()
                    e.Graphics.MeasureString(printText, messageFont, pageWidth)
                    ' The message step uses the bold message font's height times the spacing
                    ' chosen above.
                    currentY = CInt(currentY + messageFont.Height * lineSpacing)
                    e.Graphics.DrawString(printText, messageFont, lineBrushes(12), _
                                          (pageWidth + leftMargin + rightMargin) / 2, currentY, centerFormat)
                    lineSpacing = 1.0F
                End If

                ' One more message-font line of space separates the header from what follows; an
                ' exception earlier in the header skips this gap too.
                currentY = CInt(currentY + messageFont.Height * lineSpacing)

            Catch ex As Exception
            End Try

        End If

        '------------------------------------------------------------------------------------------
        ' PRINT REPORT DATE OF THE CREATION OF THE REPORT:
        '------------------------------------------------------------------------------------------

        If PoolSettings.LastSaveTicks = 1 Then

            ' The date is added only on the first page of a job and uses the body font family and
            ' size from Category and CategorySize.
            dateFont = New Font(PoolSettings.CurrentOptions.Category, PoolSettings.CurrentOptions.CategorySize)

            dateFormat = New StringFormat(StringFormatFlags.LineLimit)

            lineSpacing = 1.5F

            dateFormat.Alignment = StringAlignment.Far

            ' ToLongDateString uses the long date pattern of the current culture, so the wording
            ' and order follow the machine's settings.
            printText = Now.ToLongDateString.ToString

            e.Graphics.MeasureString(printText, dateFont, pageWidth)

            ' The date gets 1.5 of its line heights above it and one below it.
            currentY = CInt(currentY + dateFont.Height * lineSpacing)

            ' With Far alignment and x at pageWidth + leftMargin, the text ends at the right edge
            ' of the printable area; with a 100 left margin and 650 width it ends at 750.
            e.Graphics.DrawString(printText, dateFont, Brushes.Black, pageWidth + leftMargin, currentY, dateFormat)

            lineSpacing = 1.0F

            currentY = CInt(currentY + dateFont.Height * lineSpacing)

        End If

        '------------------------------------------------------------------------------------------
        ' CUSTOMER AND POOL DETAILS (ONCE PER JOB):
        '------------------------------------------------------------------------------------------

        If PoolSettings.CurrentOptions.ShowRanking Then
            ' isCustomerBoxPrinted stays False until both boxes and their frames are drawn, so a
            ' page break anywhere in this section brings the whole section back on the next page.
            If Not isCustomerBoxPrinted Then

                ' The frames use a dark gray pen 2 units wide; it is created only here and
                ' otherwise reaches DisposePageResources as Nothing.
                boxPen = New Pen(Color.DarkGray, 2)

                ' Two columns with a 40-unit gutter: with pageWidth 650 and leftMargin 100 each
                ' column is 305 wide, the left spans 100 to 405 and the right runs from 445 to
                ' 750, the right edge of the printable area.
                columnWidth = CInt(pageWidth / 2 - 20)
                rightColumnX = CInt(leftMargin + pageWidth / 2 + 20)

                customerText = ""

                ' The customer text collects optional lines, each ending with vbCrLf: Street2 when
                ' not blank, then Website with Company2 or Company2 alone. Website and Company2
                ' are tested without trimming, so text of only spaces still adds a line.
                If Trim(PoolSettings.ActiveCustomer.Street2) <> "" Then
                    customerText = PoolSettings.ActiveCustomer.Street2 & vbCrLf
                End If

                If PoolSettings.ActiveCustomer.Website <> "" Then
                    customerText = customerText & PoolSettings.ActiveCustomer.Website & PoolSettings.SpaceText & _
                                   PoolSettings.ActiveCustomer.Company2 & vbCrLf
                ElseIf PoolSettings.ActiveCustomer.Company2 <> "" Then
                    customerText = customerText & PoolSettings.ActiveCustomer.Company2 & vbCrLf
                End If

                ' The customer number line is added unconditionally and carries no trailing
                ' vbCrLf, so the box does not end with an empty line.
                customerText = customerText & Utilities.GetLocalizedString("T1406") & PoolSettings.SpaceText & _
                               CStr(PoolSettings.ActiveCustomer.CustomerId)

                ' The pool data belong to the customer selected in
                ' the water-balance window's nudPoolDescription, whose value is the index into CustomerProfiles.
                poolText = Utilities.GetLocalizedString("T0295") & PoolSettings.SpaceText & _
                           PoolSettings.CustomerProfiles(CInt(My.Forms.PoolChemistryForm.nudPoolDescription.Value)).Name & vbCrLf

                ' The pool record is the CustomerProfiles entry at the index held in the
                ' water-balance window's nudPoolDescription, read again for each field. A Balance
                ' of zero or less leaves out the volume line, and the name line's own vbCrLf leads
                ' straight to the number line.
                If PoolSettings.CustomerProfiles(CInt(My.Forms.PoolChemistryForm.nudPoolDescription.Value)).Balance > 0 Then

                    ' Volume_Main picks both the unit label from ChemicalFormulas and the format:
                    ' unit 2 under 25 shows two decimals, so 12.5 prints as "12.50"; anything else
                    ' is whole with group separators, so 1234.4 prints as "1,234" in a culture
                    ' that uses commas.
                    If PoolSettings.SecondaryProfile.MainParameters.Volume_Main = 2 And _
                       PoolSettings.CustomerProfiles(CInt(My.Forms.PoolChemistryForm.nudPoolDescription.Value)).Balance < 25 Then
                        poolText = poolText & Utilities.GetLocalizedString("T1389") & PoolSettings.SpaceText & _
                                   Format(PoolSettings.CustomerProfiles(CInt(My.Forms.PoolChemistryForm.nudPoolDescription.Value)).Balance, "#,##0.00") & _
                                   PoolSettings.SpaceText & PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.MainParameters.Volume_Main)
                    Else
                        poolText = poolText & Utilities.GetLocalizedString("T1389") & PoolSettings.SpaceText & _
                                   Format(PoolSettings.CustomerProfiles(CInt(My.Forms.PoolChemistryForm.nudPoolDescription.Value)).Balance, "#,##0") & _
                                   PoolSettings.SpaceText & PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.MainParameters.Volume_Main)
                    End If

                    ' the volume in the second unit:
                    If PoolSettings.SecondaryProfile.MainParameters.Volume_Second <> 0 And _
                       PoolSettings.SecondaryProfile.MainParameters.Volume_Main <> PoolSettings.SecondaryProfile.MainParameters.Volume_Second Then

                        ' The second-unit value comes from ConvertVolumeUnits, from the main unit
                        ' to the second, and is shown in parentheses on the same line, which it
                        ' ends with vbCrLf. It gets two decimals only when the second unit is 2
                        ' and the converted value is below 25.
                        If PoolSettings.SecondaryProfile.MainParameters.Volume_Second = 2 Then

                            If Utilities.ConvertVolumeUnits(PoolSettings.CustomerProfiles(CInt(My.Forms.PoolChemistryForm.nudPoolDescription.Value)).Balance, _
                                                            PoolSettings.SecondaryProfile.MainParameters.Volume_Main, _
                                                            PoolSettings.SecondaryProfile.MainParameters.Volume_Second) < 25 Then
                                poolText = poolText & PoolSettings.SpaceText & "(" & _
                                           Format(Utilities.ConvertVolumeUnits(PoolSettings.CustomerProfiles(CInt(My.Forms.PoolChemistryForm.nudPoolDescription.Value)).Balance, _
                                                                               PoolSettings.SecondaryProfile.MainParameters.Volume_Main, _
                                                                               PoolSettings.SecondaryProfile.MainParameters.Volume_Second), "#,##0.00") & _
                                           PoolSettings.SpaceText & PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.MainParameters.Volume_Second) & ")" & vbCrLf
                            Else
                                poolText = poolText & PoolSettings.SpaceText & "(" & _
                                           Format(Utilities.ConvertVolumeUnits(PoolSettings.CustomerProfiles(CInt(My.Forms.PoolChemistryForm.nudPoolDescription.Value)).Balance, _
                                                                               PoolSettings.SecondaryProfile.MainParameters.Volume_Main, _
                                                                               PoolSettings.SecondaryProfile.MainParameters.Volume_Second), "#,##0") & _
                                           PoolSettings.SpaceText & PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.MainParameters.Volume_Second) & ")" & vbCrLf
                            End If

                        Else

                            ' Any second unit other than 2 prints as a whole number.
                            poolText = poolText & PoolSettings.SpaceText & "(" & _
                                       Format(Utilities.ConvertVolumeUnits(PoolSettings.CustomerProfiles(CInt(My.Forms.PoolChemistryForm.nudPoolDescription.Value)).Balance, _
                                                                           PoolSettings.SecondaryProfile.MainParameters.Volume_Main, _
                                                                           PoolSettings.SecondaryProfile.MainParameters.Volume_Second), "#,##0") & _
                                       PoolSettings.SpaceText & PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.MainParameters.Volume_Second) & ")" & vbCrLf

                        End If

                    Else

                        ' With no distinct second unit, the volume line is ended here so the
                        ' number line starts on its own line.
                        poolText &= vbCrLf

                    End If

                End If

                ' The last pool line carries no vbCrLf, matching the customer text.
                poolText = poolText & Utilities.GetLocalizedString("T0643") & PoolSettings.SpaceText & _
                           PoolSettings.CustomerProfiles(CInt(My.Forms.PoolChemistryForm.nudPoolDescription.Value)).Number.ToString()

                ' Both boxes share this font and format; LineLimit makes DrawString show only
                ' whole lines that fit the rectangle and makes MeasureString report the characters
                ' and lines that would fit.
                customerFont = New Font(PoolSettings.CurrentOptions.Category, PoolSettings.CurrentOptions.CategorySize)

                customerFormat = New StringFormat(StringFormatFlags.LineLimit)
                customerFormat.Alignment = StringAlignment.Near

                ' availableHeight is what remains of the printable height below currentY; it caps
                ' the layout box so the fitted counts reflect only this page's room.
                availableHeight = pageHeight - currentY

                ' left box - the customer:
                e.Graphics.MeasureString(customerText, customerFont, New SizeF(columnWidth, availableHeight), customerFormat, fittedChars, fittedLines)

                ' The box height is the fitted lines plus a padding of 1/2.2 of a line: with a
                ' 20-unit font and 3 lines it is 60 + 9.09, rounded by CInt to 69.
                customerHeight = CInt(customerFont.Height * fittedLines + customerFont.Height / 2.2)

                ' The text sits 20 units below currentY and 3 units in from the frame's left side;
                ' the frame itself starts 15 below currentY.
                customerRect = New RectangleF(leftMargin + 3, currentY + 20, columnWidth - 3, availableHeight)

                With PreviewPrintDocument.DefaultPageSettings
                    ' The fit test used throughout: a block is drawn only when currentY plus its
                    ' height stays strictly below pageHeight; otherwise HasMorePages is set and
                    ' control jumps to PageFooter. Each successful draw sets HasMorePages to
                    ' False, so it ends True only when the last block attempted did not fit.
                    If currentY + customerHeight < pageHeight Then
                        ' maximumDose is a character offset into the text, and Mid takes
                        ' fittedChars characters starting just after it. Each block resets it to 0
                        ' once drawn, so the next block begins at its own first character.
                        e.Graphics.DrawString(Mid(customerText, maximumDose + 1, fittedChars), customerFont, Brushes.Black, customerRect, customerFormat)
                        e.HasMorePages = False
                        maximumDose = 0
                    Else
                        e.HasMorePages = True
                        ' The whole section is drawn again on the next page.
                        GoTo PageFooter
                    End If
                End With

                ' right box - the pool:
                e.Graphics.MeasureString(poolText, customerFont, New SizeF(columnWidth, availableHeight), customerFormat, fittedChars, fittedLines)

                poolHeight = CInt(customerFont.Height * fittedLines + customerFont.Height / 2.2)

                ' The pool text sits 3 units inside the right frame, which starts at rightColumnX;
                ' it is measured and tested the same way as the customer box.
                poolRect = New RectangleF(rightColumnX + 3, currentY + 20, columnWidth - 3, availableHeight)

                With PreviewPrintDocument.DefaultPageSettings
                    If currentY + poolHeight < pageHeight Then
                        e.Graphics.DrawString(Mid(poolText, maximumDose + 1, fittedChars), customerFont, Brushes.Black, poolRect, customerFormat)
                        e.HasMorePages = False
                        maximumDose = 0
                    Else
                        e.HasMorePages = True
                        GoTo PageFooter
                    End If
                End With

                ' Both frames take the taller height so they line up: customer 69 and pool 92 give
                ' two frames 97 tall, from currentY + 15 to currentY + 112.
                If customerHeight >= poolHeight Then
                    boxHeight = customerHeight
                Else
                    boxHeight = poolHeight
                End If

                e.Graphics.DrawRectangle(boxPen, leftMargin, currentY + 15, columnWidth, boxHeight + 5)

                e.Graphics.DrawRectangle(boxPen, rightColumnX, currentY + 15, columnWidth, boxHeight + 5)

                ' currentY then moves past the taller box plus one line of space.
                If customerHeight >= poolHeight Then
                    currentY += customerHeight + customerFont.Height
                Else
                    currentY += poolHeight + customerFont.Height
                End If

                ' Set only here, after both boxes and frames are on the page; the first page of
                ' the next job clears it again.
                isCustomerBoxPrinted = True

            End If
        End If

        '------------------------------------------------------------------------------------------
        ' WATER VALUES - MEASURED AND TARGET:
        '------------------------------------------------------------------------------------------

        If PoolSettings.CurrentOptions.ShowComparison Then

            ' Labels and values use separate formats so labels sit left in their rectangle and
            ' values align against the right side of theirs; both keep whole lines only.
            labelFormat = New StringFormat(StringFormatFlags.LineLimit)
            labelFormat.Alignment = StringAlignment.Near

            valueFormat = New StringFormat(StringFormatFlags.LineLimit)
            valueFormat.Alignment = StringAlignment.Far

            valueFont = New Font(PoolSettings.CurrentOptions.Category, PoolSettings.CurrentOptions.CategorySize, FontStyle.Regular)

            ' The water table is drawn once per job. Each column is a title line
            ' followed by seven label lines.
            If Not isWaterValuesPrinted Then

                ' The first value line comes from CalculateSaturationIndex over the readings in
                ' PoolShape; the target column does the same with BackupGeometry.
                initialPh = Utilities.CalculateSaturationIndex(PoolSettings.CurrentOptions.ShowTotals, _
                                                           PoolSettings.PoolShape.Length, _
                                                           PoolSettings.PoolShape.Width, _
                                                           PoolSettings.PoolShape.Depth, _
                                                           PoolSettings.PoolShape.Shape, _
                                                           PoolSettings.PoolShape.Capacity, _
                                                           PoolSettings.PoolShape.Corners)

                ' Each column's title ends with vbCrLf so its labels begin on the next line; the
                ' value columns start one line lower to match.
                initialTitle = Utilities.GetLocalizedString("T1056") & vbCrLf

                ' These seven labels pair line by line with the seven values built below: the
                ' CalculateSaturationIndex result, pH, temperature, calcium hardness, alkalinity,
                ' TDS and stabilizer. Both lists must keep the same order.
                initialLabels = Utilities.GetLocalizedString("T1066") & vbCrLf & _
                                Utilities.GetLocalizedString("T1390") & vbCrLf & _
                                Utilities.GetLocalizedString("T1391") & vbCrLf & _
                                Utilities.GetLocalizedString("T1392") & vbCrLf & _
                                Utilities.GetLocalizedString("T1393") & vbCrLf & _
                                Utilities.GetLocalizedString("T1394") & vbCrLf & _
                                Utilities.GetLocalizedString("T1395")

                ' The target column takes its numbers from BackupGeometry, field for field, as the
                ' measured column does from PoolShape.
                currentPh = Utilities.CalculateSaturationIndex(PoolSettings.CurrentOptions.ShowTotals, _
                                                           PoolSettings.BackupGeometry.Length, _
                                                           PoolSettings.BackupGeometry.Width, _
                                                           PoolSettings.BackupGeometry.Depth, _
                                                           PoolSettings.BackupGeometry.Shape, _
                                                           PoolSettings.BackupGeometry.Capacity, _
                                                           PoolSettings.BackupGeometry.Corners)

                currentTitle = Utilities.GetLocalizedString("T1073") & vbCrLf

                currentLabels = Utilities.GetLocalizedString("T1066") & vbCrLf & _
                                Utilities.GetLocalizedString("T1390") & vbCrLf & _
                                Utilities.GetLocalizedString("T1391") & vbCrLf & _
                                Utilities.GetLocalizedString("T1392") & vbCrLf & _
                                Utilities.GetLocalizedString("T1393") & vbCrLf & _
                                Utilities.GetLocalizedString("T1394") & vbCrLf & _
                                Utilities.GetLocalizedString("T1395")

                ' width of the label column:
                textSize = e.Graphics.MeasureString(Utilities.GetLocalizedString("T1066"), valueFont, valueWidth, labelFormat)
                ' labelWidth becomes the widest of the seven labels, rounded by CInt; it later
                ' offsets the value columns so values start right of the longest label. The column
                ' titles are not part of this width.
                If labelWidth < textSize.Width Then
                    labelWidth = CInt(textSize.Width)
                End If

                textSize = e.Graphics.MeasureString(Utilities.GetLocalizedString("T1390"), valueFont, valueWidth, labelFormat)
                If labelWidth < textSize.Width Then
                    labelWidth = CInt(textSize.Width)
                End If

                textSize = e.Graphics.MeasureString(Utilities.GetLocalizedString("T1391"), valueFont, valueWidth, labelFormat)
                If labelWidth < textSize.Width Then
                    labelWidth = CInt(textSize.Width)
                End If

                textSize = e.Graphics.MeasureString(Utilities.GetLocalizedString("T1392"), valueFont, valueWidth, labelFormat)
                If labelWidth < textSize.Width Then
                    labelWidth = CInt(textSize.Width)
                End If

                textSize = e.Graphics.MeasureString(Utilities.GetLocalizedString("T1393"), valueFont, valueWidth, labelFormat)
                If labelWidth < textSize.Width Then
                    labelWidth = CInt(textSize.Width)
                End If

                textSize = e.Graphics.MeasureString(Utilities.GetLocalizedString("T1394"), valueFont, valueWidth, labelFormat)
                If labelWidth < textSize.Width Then
                    labelWidth = CInt(textSize.Width)
                End If

                textSize = e.Graphics.MeasureString(Utilities.GetLocalizedString("T1395"), valueFont, valueWidth, labelFormat)
                If labelWidth < textSize.Width Then
                    labelWidth = CInt(textSize.Width)
                End If

                ' measured values and width of the value column:
                initialValues = Format(initialPh, "0.00") & vbCrLf
                ' valueWidth grows the same way to the widest single value of both columns.
                textSize = e.Graphics.MeasureString(Format(initialPh, "0.00"), valueFont, valueWidth, valueFormat)
                If valueWidth < textSize.Width Then
                    valueWidth = CInt(textSize.Width)
                End If

                initialValues = initialValues & Format(PoolSettings.PoolShape.Length, "0.00") & vbCrLf
                textSize = e.Graphics.MeasureString(Format(PoolSettings.PoolShape.Length, "0.00"), valueFont, valueWidth, valueFormat)
                If valueWidth < textSize.Width Then
                    valueWidth = CInt(textSize.Width)
                End If

                ' Temperature_Main 1 converts Width with CelsiusToFahrenheit and appends
                ' ProductDescriptions(1); 2 prints Width as stored with ProductDescriptions(2);
                ' any other value adds no temperature line. Both cases print a whole number.
                If PoolSettings.SecondaryProfile.MainParameters.Temperature_Main = 1 Then
                    initialValues = initialValues & Format(Utilities.CelsiusToFahrenheit(PoolSettings.PoolShape.Width), "0") & _
                                    PoolSettings.SpaceText & PoolSettings.ProductDescriptions(1) & vbCrLf
                    textSize = e.Graphics.MeasureString(Format(Utilities.CelsiusToFahrenheit(PoolSettings.PoolShape.Width), "0") & _
                                                        PoolSettings.SpaceText & PoolSettings.ProductDescriptions(1), valueFont, valueWidth, valueFormat)
                    If valueWidth < textSize.Width Then
                        valueWidth = CInt(textSize.Width)
                    End If
                ElseIf PoolSettings.SecondaryProfile.MainParameters.Temperature_Main = 2 Then
                    initialValues = initialValues & Format(PoolSettings.PoolShape.Width, "0") & _
                                    PoolSettings.SpaceText & PoolSettings.ProductDescriptions(2) & vbCrLf
                    textSize = e.Graphics.MeasureString(Format(PoolSettings.PoolShape.Width, "0.0") & _
                                                        PoolSettings.SpaceText & PoolSettings.ProductDescriptions(2), valueFont, valueWidth, valueFormat)
                    If valueWidth < textSize.Width Then
                        valueWidth = CInt(textSize.Width)
                    End If
                End If

                ' Calcium hardness, alkalinity, TDS and stabilizer follow as whole numbers, each
                ' with the unit name from ChemicalNames at Concentr_Main.
                initialValues = initialValues & Format(PoolSettings.PoolShape.Depth, "0") & PoolSettings.SpaceText & _
                                PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main) & vbCrLf
                textSize = e.Graphics.MeasureString(Format(PoolSettings.PoolShape.Depth, "0") & PoolSettings.SpaceText & _
                                                    PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main), valueFont, valueWidth, valueFormat)
                If valueWidth < textSize.Width Then
                    valueWidth = CInt(textSize.Width)
                End If

                initialValues = initialValues & Format(PoolSettings.PoolShape.Shape, "0") & PoolSettings.SpaceText & _
                                PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main) & vbCrLf
                textSize = e.Graphics.MeasureString(Format(PoolSettings.PoolShape.Shape, "0") & PoolSettings.SpaceText & _
                                                    PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main), valueFont, valueWidth, valueFormat)
                If valueWidth < textSize.Width Then
                    valueWidth = CInt(textSize.Width)
                End If

                initialValues = initialValues & Format(PoolSettings.PoolShape.Corners, "0") & PoolSettings.SpaceText & _
                                PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main) & vbCrLf
                textSize = e.Graphics.MeasureString(Format(PoolSettings.PoolShape.Corners, "0") & PoolSettings.SpaceText & _
                                                    PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main), valueFont, valueWidth, valueFormat)
                If valueWidth < textSize.Width Then
                    valueWidth = CInt(textSize.Width)
                End If

                initialValues = initialValues & Format(PoolSettings.PoolShape.Capacity, "0") & PoolSettings.SpaceText & _
                                PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main) & vbCrLf
                textSize = e.Graphics.MeasureString(Format(PoolSettings.PoolShape.Capacity, "0") & PoolSettings.SpaceText & _
                                                    PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main), valueFont, valueWidth, valueFormat)
                If valueWidth < textSize.Width Then
                    valueWidth = CInt(textSize.Width)
                End If

                ' target values:
                currentValues = Format(currentPh, "0.00") & vbCrLf
                ' The target values are built in the same order and formats and widen the same
                ' valueWidth, so both value columns share one width.
                textSize = e.Graphics.MeasureString(Format(currentPh, "0.00"), valueFont, valueWidth, valueFormat)
                If valueWidth < textSize.Width Then
                    valueWidth = CInt(textSize.Width)
                End If

                currentValues = currentValues & Format(PoolSettings.BackupGeometry.Length, "0.00") & vbCrLf
                textSize = e.Graphics.MeasureString(Format(PoolSettings.BackupGeometry.Length, "0.00"), valueFont, valueWidth, valueFormat)
                If valueWidth < textSize.Width Then
                    valueWidth = CInt(textSize.Width)
                End If

                If PoolSettings.SecondaryProfile.MainParameters.Temperature_Main = 1 Then
                    currentValues = currentValues & Format(Utilities.CelsiusToFahrenheit(PoolSettings.BackupGeometry.Width), "0") & _
                                    PoolSettings.SpaceText & PoolSettings.ProductDescriptions(1) & vbCrLf
                    textSize = e.Graphics.MeasureString(Format(Utilities.CelsiusToFahrenheit(PoolSettings.BackupGeometry.Width), "0") & _
                                                        PoolSettings.SpaceText & PoolSettings.ProductDescriptions(1), valueFont, valueWidth, valueFormat)
                    If valueWidth < textSize.Width Then
                        valueWidth = CInt(textSize.Width)
                    End If
                ElseIf PoolSettings.SecondaryProfile.MainParameters.Temperature_Main = 2 Then
                    currentValues = currentValues & Format(PoolSettings.BackupGeometry.Width, "0") & _
                                    PoolSettings.SpaceText & PoolSettings.ProductDescriptions(2) & vbCrLf
                    textSize = e.Graphics.MeasureString(Format(PoolSettings.BackupGeometry.Width, "0.0") & _
                                                        PoolSettings.SpaceText & PoolSettings.ProductDescriptions(2), valueFont, valueWidth, valueFormat)
                    If valueWidth < textSize.Width Then
                        valueWidth = CInt(textSize.Width)
                    End If
                End If

                currentValues = currentValues & Format(PoolSettings.BackupGeometry.Depth, "0") & PoolSettings.SpaceText & _
                                PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main) & vbCrLf
                textSize = e.Graphics.MeasureString(Format(PoolSettings.BackupGeometry.Depth, "0") & PoolSettings.SpaceText & _
                                                    PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main), valueFont, valueWidth, valueFormat)
                If valueWidth < textSize.Width Then
                    valueWidth = CInt(textSize.Width)
                End If

                currentValues = currentValues & Format(PoolSettings.BackupGeometry.Shape, "0") & PoolSettings.SpaceText & _
                                PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main) & vbCrLf
                textSize = e.Graphics.MeasureString(Format(PoolSettings.BackupGeometry.Shape, "0") & PoolSettings.SpaceText & _
                                                    PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main), valueFont, valueWidth, valueFormat)
                If valueWidth < textSize.Width Then
                    valueWidth = CInt(textSize.Width)
                End If

                currentValues = currentValues & Format(PoolSettings.BackupGeometry.Corners, "0") & PoolSettings.SpaceText & _
                                PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main) & vbCrLf
                textSize = e.Graphics.MeasureString(Format(PoolSettings.BackupGeometry.Corners, "0") & PoolSettings.SpaceText & _
                                                    PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main), valueFont, valueWidth, valueFormat)
                If valueWidth < textSize.Width Then
                    valueWidth = CInt(textSize.Width)
                End If

                currentValues = currentValues & Format(PoolSettings.BackupGeometry.Capacity, "0") & PoolSettings.SpaceText & _
                                PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main) & vbCrLf
                textSize = e.Graphics.MeasureString(Format(PoolSettings.BackupGeometry.Capacity, "0") & PoolSettings.SpaceText & _
                                                    PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main), valueFont, valueWidth, valueFormat)
                If valueWidth < textSize.Width Then
                    valueWidth = CInt(textSize.Width)
                End If

                ' A 30-unit gap separates the table from the block above.
                currentY += 30

                ' labels of the measured values (left half):
                printText = initialTitle & initialLabels

                availableHeight = pageHeight - currentY

                ' The fit covers the title and seven labels: with 8 lines measured and an 18-unit
                ' font, neededHeight is 18 times 9, or 162.
                e.Graphics.MeasureString(printText, valueFont, New SizeF(pageWidth, pageHeight), labelFormat, charCount, lineCount)

                neededHeight = valueFont.Height * (lineCount + 1)

                ' The measured labels get the full printable width from leftMargin; the target
                ' labels below start halfway across.
                blockRect = New RectangleF(leftMargin, currentY, pageWidth, availableHeight)

                With PreviewPrintDocument.DefaultPageSettings
                    If currentY + neededHeight < pageHeight Then
                        e.Graphics.DrawString(Mid(printText, maximumDose + 1, charCount), valueFont, textBrush, blockRect, labelFormat)
                        e.HasMorePages = False
                        maximumDose = 0
                    Else
                        e.HasMorePages = True
                        GoTo PageFooter
                    End If
                End With

                ' labels of the target values (right half):
                printText = currentTitle & currentLabels

                availableHeight = pageHeight - currentY

                ' Measured against half the width, since this column starts at leftMargin +
                ' pageWidth / 2; its lineCount, title included, also sets the height used for both
                ' value columns.
                e.Graphics.MeasureString(printText, valueFont, New SizeF(pageWidth / 2, pageHeight), labelFormat, charCount, lineCount)

                neededHeight = valueFont.Height * (lineCount + 1)

                rightBlockRect = New RectangleF(leftMargin + pageWidth / 2, currentY, pageWidth / 2, availableHeight)

                With PreviewPrintDocument.DefaultPageSettings
                    If currentY + neededHeight < pageHeight Then
                        e.Graphics.DrawString(Mid(printText, maximumDose + 1, charCount), valueFont, textBrush, rightBlockRect, labelFormat)
                        e.HasMorePages = False
                        maximumDose = 0
                    Else
                        e.HasMorePages = True
                        GoTo PageFooter
                    End If
                End With

                ' Moving down one line skips the title, so the first value lines up with the first
                ' label.
                currentY += valueFont.Height

                ' measured values:
                printText = initialValues

                availableHeight = pageHeight - currentY

                ' The values are counted into valueLines, leaving lineCount with the right label
                ' column's count; lineCount - 1 is then the number of label lines without the
                ' title, 7 for the usual 8.
                e.Graphics.MeasureString(printText, valueFont, New SizeF(valueWidth + 70, pageHeight), valueFormat, charCount, valueLines)

                neededHeight = valueFont.Height * (lineCount - 1)

                ' The value box starts labelWidth right of the margin and is valueWidth + 70 wide,
                ' with values right-aligned in it: labelWidth 180 and valueWidth 60 put the value
                ' ends at leftMargin + 310.
                blockRect = New RectangleF(leftMargin + labelWidth, currentY, valueWidth + 70, availableHeight)

                With PreviewPrintDocument.DefaultPageSettings
                    If currentY + neededHeight < pageHeight Then
                        e.Graphics.DrawString(Mid(printText, maximumDose + 1, charCount), valueFont, textBrush, blockRect, valueFormat)
                        ' When the measured values take more lines than the label column has below
                        ' its title, lastSearchText gets the T1399 and T1398 text, which the
                        ' correction block prints; otherwise it is emptied.
                        If valueLines > lineCount - 1 Then
                            lastSearchText = Utilities.GetLocalizedString("T1399") & vbCrLf & Utilities.GetLocalizedString("T1398")
                        Else
                            lastSearchText = ""
                        End If
                        e.HasMorePages = False
                        maximumDose = 0
                    Else
                        e.HasMorePages = True
                        GoTo PageFooter
                    End If
                End With

                ' target values:
                printText = currentValues

                availableHeight = pageHeight - currentY

                neededHeight = valueFont.Height * (lineCount - 1)

                ' The target values sit at the same labelWidth offset inside the right half.
                blockRect = New RectangleF(leftMargin + labelWidth + pageWidth / 2, currentY, valueWidth + 70, availableHeight)

                With PreviewPrintDocument.DefaultPageSettings
                    If currentY + neededHeight < pageHeight Then
                        e.Graphics.DrawString(Mid(printText, maximumDose + 1, charCount), valueFont, textBrush, blockRect, valueFormat)
                        ' Together with the line added for the titles, currentY moves down
                        ' lineCount lines in all, 8 for a title and seven labels.
                        currentY += valueFont.Height * (lineCount - 1)
                        ' Set only after the fourth column is drawn, so a page break inside the
                        ' table brings the whole table back on the next page.
                        isWaterValuesPrinted = True
                        e.HasMorePages = False
                        maximumDose = 0
                    Else
                        e.HasMorePages = True
                        GoTo PageFooter
                    End If
                End With

            End If

        End If

        ' leftFormat serves every block from here on: left-aligned, whole lines only.
        leftFormat = New StringFormat(StringFormatFlags.LineLimit)
        leftFormat.Alignment = StringAlignment.Near

        '------------------------------------------------------------------------------------------
        ' CORRECTION TEXT:
        '------------------------------------------------------------------------------------------

        If Not isPrinting And (correctionMode <> "" Or lastSearchText <> "") Then

            ' index 1 and section 1 give PageFooter a resume point at the first product's title in
            ' case this block does not fit, so the next page starts the product list from the
            ' beginning.
            index = 1
            section = 1

            ' The correction text is bold, three points above the body size, and starts 1.5 of its
            ' lines below the block above.
            correctionFont = New Font(PoolSettings.CurrentOptions.Category, PoolSettings.CurrentOptions.CategorySize + 3, FontStyle.Bold)

            currentY = CInt(currentY + correctionFont.Height * 1.5)

            ' With both texts present, lastSearchText comes first, then a blank line, then the
            ' trimmed correctionMode; with only one, that one prints alone.
            If lastSearchText.Trim() <> "" And correctionMode.Trim() <> "" Then
                printText = lastSearchText & vbCrLf & vbCrLf & correctionMode.Trim()
            ElseIf lastSearchText.Trim() <> "" And correctionMode.Trim() = "" Then
                printText = lastSearchText
            Else
                printText = correctionMode.Trim()
            End If

            availableHeight = pageHeight - currentY

            e.Graphics.MeasureString(printText, correctionFont, New SizeF(pageWidth, pageHeight), leftFormat, charCount, lineCount)

            ' neededHeight counts one line more than the text has, so a block is drawn only with
            ' at least a line to spare; currentY then advances by the real line count.
            neededHeight = correctionFont.Height * (lineCount + 1)

            correctionRect = New RectangleF(leftMargin, currentY, pageWidth, availableHeight)

            With PreviewPrintDocument.DefaultPageSettings
                If currentY + neededHeight < pageHeight Then
                    e.Graphics.DrawString(Mid(printText, maximumDose + 1, charCount), correctionFont, textBrush, correctionRect, leftFormat)
                    currentY += correctionFont.Height * lineCount
                    ' Clearing lastSearchText and setting isPrinting keeps later pages of the job
                    ' from printing this block again; the first page of the next job resets
                    ' isPrinting, and the water table, when it runs, sets lastSearchText again.
                    lastSearchText = ""
                    isPrinting = True
                    e.HasMorePages = False
                    maximumDose = 0
                Else
                    e.HasMorePages = True
                    GoTo PageFooter
                End If
            End With

        End If

        '------------------------------------------------------------------------------------------
        ' PRODUCTS AND DOSES:
        '------------------------------------------------------------------------------------------

        printRects = New Object(10) {}

        ' printRects keeps the rectangle of each block, slots 1 to 6 for the product sections and
        ' 7 to 9 for the notes. Titles are bold, italic and underlined at CategorySize + 3, the
        ' brand line is at CategorySize + 2 and body text at CategorySize.
        titleFont = New Font(PoolSettings.CurrentOptions.Category, PoolSettings.CurrentOptions.CategorySize + 3, _
                             FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline)
        brandFont = New Font(PoolSettings.CurrentOptions.Category, PoolSettings.CurrentOptions.CategorySize + 2, FontStyle.Regular)
        bodyFont = New Font(PoolSettings.CurrentOptions.Category, PoolSettings.CurrentOptions.CategorySize, FontStyle.Regular)

        ' The loops resume at CurrentPage and FirstPage, the product and section saved by
        ' PageFooter on the previous page. If product 3 broke at section 4, the next page starts
        ' with product 3's dose text, then runs all six sections for product 4 onward.
        For index = CurrentPage To rowCount

            ' Sections 1 to 6 are title, brand, description, dose, remark and waiting time; a
            ' section with nothing to print takes no space, apart from the gap section 1 adds.
            For section = FirstPage To 6

                Select Case section

                    ' The 1.5-line gap before each product is added even when its name is blank.
                    Case 1

                        ' product title:
                        currentY = CInt(currentY + titleFont.Height * 1.5)

                        If Trim(PoolSettings.ProductDetailList(index).Name) <> "" Then

                            printText = PoolSettings.ProductDetailList(index).Name.Trim()

                            availableHeight = pageHeight - currentY

                            e.Graphics.MeasureString(printText, titleFont, New SizeF(pageWidth, pageHeight), leftFormat, charCount, lineCount)

                            neededHeight = titleFont.Height * (lineCount + 1)

                            printRects(1) = New RectangleF(leftMargin, currentY, pageWidth, availableHeight)

                            With PreviewPrintDocument.DefaultPageSettings
                                If currentY + neededHeight < pageHeight Then
                                    e.Graphics.DrawString(Mid(printText, maximumDose + 1, charCount), titleFont, textBrush, printRects(1), leftFormat)
                                    currentY += titleFont.Height * lineCount
                                    e.HasMorePages = False
                                    maximumDose = 0
                                Else
                                    e.HasMorePages = True
                                    GoTo PageFooter
                                End If
                            End With

                        End If

                    Case 2

                        ' brand:
                        If Trim(PoolSettings.ProductDetailList(index).Category) <> "" Then

                            ' The brand line is the T1360 label, a space and the trimmed Category;
                            ' the description below tests Brand trimmed but prints it as stored.
                            printText = Utilities.GetLocalizedString("T1360") & PoolSettings.SpaceText & _
                                        PoolSettings.ProductDetailList(index).Category.Trim() & vbCrLf

                            availableHeight = pageHeight - currentY

                            e.Graphics.MeasureString(printText, brandFont, New SizeF(pageWidth, pageHeight), leftFormat, charCount, lineCount)

                            neededHeight = brandFont.Height * (lineCount + 1)

                            printRects(2) = New RectangleF(leftMargin, currentY, pageWidth, availableHeight)

                            With PreviewPrintDocument.DefaultPageSettings
                                If currentY + neededHeight < pageHeight Then
                                    e.Graphics.DrawString(Mid(printText, maximumDose + 1, charCount), brandFont, textBrush, printRects(2), leftFormat)
                                    currentY += brandFont.Height * lineCount
                                    e.HasMorePages = False
                                    maximumDose = 0
                                Else
                                    e.HasMorePages = True
                                    GoTo PageFooter
                                End If
                            End With

                        End If

                    Case 3

                        ' description:
                        If Trim(PoolSettings.ProductDetailList(index).Brand) <> "" Then

                            printText = PoolSettings.ProductDetailList(index).Brand & vbCrLf

                            availableHeight = pageHeight - currentY

                            e.Graphics.MeasureString(printText, bodyFont, New SizeF(pageWidth, pageHeight), leftFormat, charCount, lineCount)

                            neededHeight = bodyFont.Height * (lineCount + 1)

                            printRects(3) = New RectangleF(leftMargin, currentY, pageWidth, availableHeight)

                            With PreviewPrintDocument.DefaultPageSettings
                                If currentY + neededHeight < pageHeight Then
                                    e.Graphics.DrawString(Mid(printText, maximumDose + 1, charCount), bodyFont, textBrush, printRects(3), leftFormat)
                                    currentY += bodyFont.Height * lineCount
                                    e.HasMorePages = False
                                    maximumDose = 0
                                Else
                                    e.HasMorePages = True
                                    GoTo PageFooter
                                End If
                            End With

                        End If

                    Case 4

                        ' dose and instructions:
                        printText = ""

                        ' The dose text depends on Quantity. An empty Quantity gives only the dose
                        ' line, and only when Dose is set. Up to 5 adds the instruction, the
                        ' quantity times the package unit, and the interval. Above 5 adds the
                        ' instruction and LongDoseText. Both add the row's unrealistic-dose note when
                        ' rowSelected marks it. When pageFlags is set, only the first line of each
                        ' case prints.
                        If Trim(PoolSettings.ProductDetailList(index).Usage) = "" Then

                            ' In VB a String compared with Nothing treats Nothing as the empty
                            ' string, so this test also skips an empty Description2.
                            If PoolSettings.ProductDetailList(index).Description2 <> Nothing Then
                                printText = Utilities.GetLocalizedString("T1361") & PoolSettings.SpaceText & _
                                            PoolSettings.ProductDetailList(index).Description2 & vbCrLf
                            End If

                        ElseIf CInt(PoolSettings.ProductDetailList(index).Usage) <= 5 Then

                            ' CInt converts the Usage text with rounding: "5.4" becomes 5 and
                            ' takes this branch, "5.6" becomes 6 and takes the long one.
                            printText = Utilities.GetLocalizedString("T1362") & PoolSettings.SpaceText & _
                                        PoolSettings.ProductDetailList(index).Description2 & vbCrLf

                            If Not pageFlags(index) Then

                                printText = printText & PoolSettings.ProductDetailList(index).Warning & vbCrLf

                                ' The quantity line reads T1361, then Usage, " x " and Storage;
                                ' the interval follows on the same line when Disposal is not
                                ' blank.
                                printText = printText & Utilities.GetLocalizedString("T1361") & PoolSettings.SpaceText & _
                                            PoolSettings.ProductDetailList(index).Usage & " x " & _
                                            PoolSettings.ProductDetailList(index).Storage

                                If Trim(PoolSettings.ProductDetailList(index).Disposal) <> "" Then

                                    printText = printText & PoolSettings.SpaceText & Utilities.GetLocalizedString("T1363") & _
                                                PoolSettings.SpaceText & PoolSettings.ProductDetailList(index).Disposal & vbCrLf

                                Else

                                    printText &= vbCrLf

                                End If

                                ' The row's own unrealistic-dose note follows, with or without an
                                ' interval.
                                If rowSelected(index) Then
                                    printText = printText & vbCrLf & PoolSettings.ProductDetailList(index).Signal
                                End If

                            End If

                        ElseIf CInt(PoolSettings.ProductDetailList(index).Usage) > 5 Then

                            printText = Utilities.GetLocalizedString("T1364") & PoolSettings.SpaceText & _
                                        PoolSettings.ProductDetailList(index).Description2 & vbCrLf

                            If Not pageFlags(index) Then
                                printText = printText & PoolSettings.ProductDetailList(index).Warning & vbCrLf
                                ' Above 5, Statement takes the place of the quantity and interval
                                ' line after the Warning line.
                                printText = printText & PoolSettings.ProductDetailList(index).Statement & vbCrLf
                                If rowSelected(index) Then
                                    printText = printText & vbCrLf & PoolSettings.ProductDetailList(index).Signal
                                End If
                            End If

                        End If

                        ' Empty dose text, such as a blank Usage with no Description2, takes no
                        ' space; otherwise the block is measured and placed like the others.
                        If printText.Trim() <> "" Then

                            availableHeight = pageHeight - currentY

                            e.Graphics.MeasureString(printText, bodyFont, New SizeF(pageWidth, pageHeight), leftFormat, charCount, lineCount)

                            neededHeight = bodyFont.Height * (lineCount + 1)

                            printRects(4) = New RectangleF(leftMargin, currentY, pageWidth, availableHeight)

                            With PreviewPrintDocument.DefaultPageSettings
                                If currentY + neededHeight < pageHeight Then
                                    e.Graphics.DrawString(Mid(printText, maximumDose + 1, charCount), bodyFont, textBrush, printRects(4), leftFormat)
                                    currentY += bodyFont.Height * lineCount
                                    e.HasMorePages = False
                                    maximumDose = 0
                                Else
                                    e.HasMorePages = True
                                    GoTo PageFooter
                                End If
                            End With

                        End If

                    Case 5

                        ' remark:
                        printText = ""

                        ' Exceptions in this section are swallowed, so a failing row loses only
                        ' its remark and the loop goes on; the waiting-time section below does the
                        ' same.
                        Try

                            ' The remark prints only for rows with neither pageFlags nor
                            ' rowSelected set and a non-blank Handling text.
                            If Not pageFlags(index) And Not rowSelected(index) AndAlso Trim(PoolSettings.ProductDetailList(index).Handling) <> "" Then

                                printText = PoolSettings.ProductDetailList(index).Handling & vbCrLf

                                availableHeight = pageHeight - currentY

                                e.Graphics.MeasureString(printText, bodyFont, New SizeF(pageWidth, pageHeight), leftFormat, charCount, lineCount)

                                neededHeight = bodyFont.Height * (lineCount + 1)

                                printRects(5) = New RectangleF(leftMargin, currentY, pageWidth, availableHeight)

                                With PreviewPrintDocument.DefaultPageSettings
                                    If currentY + neededHeight < pageHeight Then
                                        e.Graphics.DrawString(Mid(printText, maximumDose + 1, charCount), bodyFont, textBrush, printRects(5), leftFormat)
                                        currentY += bodyFont.Height * lineCount
                                        e.HasMorePages = False
                                        maximumDose = 0
                                    Else
                                        e.HasMorePages = True
                                        GoTo PageFooter
                                    End If
                                End With

                            End If

                        Catch ex As Exception
                        End Try

                    Case 6

                        ' waiting time before the next product:
                        printText = ""

                        Try

                            ' Like the remark, the waiting time is skipped for rows with pageFlags
                            ' or rowSelected set.
                            If Not pageFlags(index) And Not rowSelected(index) Then

                                ' Every product except the last looks up the next product's brand
                                ' among catalog brands 1 to CalciumIncreaserCount. This needs index + 1 to
                                ' exist, hence the rowCount test.
                                If rowCount > index Then

                                    ' CInt of CalciumIncreaserCount bounds the search; a count of
                                    ' 0 runs no comparisons and leaves brandFound False.
                                    For brandIndex = 1 To CInt(PoolSettings.CurrentCounters.CalciumIncreaserCount)
                                        ' The next product's untrimmed Category is compared with
                                        ' each catalog BrandName using the = operator.
                                        If PoolSettings.ProductDetailList(index + 1).Category = PoolSettings.CatalogStore.CalciumIncreasers(brandIndex).BrandName Then
                                            brandFound = True
                                            Exit For
                                        End If
                                    Next

                                    ' When the next product is not one of the listed brands, the
                                    ' Hazard text may be followed by a retest line; when it is,
                                    ' only Hazard prints.
                                    If Not brandFound Then

                                        printText = PoolSettings.ProductDetailList(index).Hazard & vbCrLf

                                        ' The retest line is left out when the targets raise both
                                        ' calcium hardness and alkalinity above the measured
                                        ' values and the target pH exceeds MaxPh. Otherwise it
                                        ' is added if pH or alkalinity changed and RetestText is
                                        ' set.
                                        If Not (PoolSettings.BackupGeometry.Shape > PoolSettings.PoolShape.Shape And _
                                                PoolSettings.BackupGeometry.Length > CSng(PoolSettings.Limits.MaxPh) And _
                                                PoolSettings.BackupGeometry.Depth > PoolSettings.PoolShape.Depth) Then

                                            If (PoolSettings.PoolShape.Length <> PoolSettings.BackupGeometry.Length Or _
                                                PoolSettings.PoolShape.Shape <> PoolSettings.BackupGeometry.Shape) AndAlso _
                                               Trim(PoolSettings.ProductDetailList(index).Symbol) <> "" Then
                                                printText = printText & Utilities.GetLocalizedString("T1365") & PoolSettings.SpaceText & _
                                                            PoolSettings.ProductDetailList(index).Symbol & vbCrLf
                                            End If

                                        End If

                                    Else

                                        printText = PoolSettings.ProductDetailList(index).Hazard & vbCrLf

                                    End If

                                    ' brandFound is declared once per call, not per product, so it
                                    ' is cleared here to keep a match from carrying into the next
                                    ' product's search.
                                    brandFound = False

                                ElseIf rowCount = index Then

                                    ' The last product has no successor, so it prints its Hazard
                                    ' text alone.
                                    printText = PoolSettings.ProductDetailList(index).Hazard & vbCrLf

                                End If

                            End If

                            If printText.Trim() <> "" Then

                                availableHeight = pageHeight - currentY

                                e.Graphics.MeasureString(printText, bodyFont, New SizeF(pageWidth, pageHeight), leftFormat, charCount, lineCount)

                                neededHeight = bodyFont.Height * (lineCount + 1)

                                printRects(6) = New RectangleF(leftMargin, currentY, pageWidth, availableHeight)

                                With PreviewPrintDocument.DefaultPageSettings
                                    If currentY + neededHeight < pageHeight Then
                                        e.Graphics.DrawString(Mid(printText, maximumDose + 1, charCount), bodyFont, textBrush, printRects(6), leftFormat)
                                        currentY += bodyFont.Height * lineCount
                                        e.HasMorePages = False
                                        maximumDose = 0
                                    Else
                                        e.HasMorePages = True
                                        GoTo PageFooter
                                    End If
                                End With

                            End If

                        Catch ex As Exception
                        End Try

                End Select

            Next

            ' After the first, possibly resumed product, each later product starts at section 1.
            ' If both loops run to the end, index is rowCount + 1 and section is 7 at PageFooter,
            ' so a page that breaks in the closing notes resumes with loops that run zero times.
            FirstPage = 1

        Next

        '------------------------------------------------------------------------------------------
        ' CLOSING NOTES:
        '------------------------------------------------------------------------------------------

        If PoolSettings.CurrentOptions.CategorySize > 16 Then
            ' The closing notes use a smaller size that shrinks more for large body text: 18 gives
            ' 12, 15 gives 11, 12 gives 10, 9 gives 8, and sizes below 9 stay as they are.
            noteFontSize = CInt(PoolSettings.CurrentOptions.CategorySize - 6)
        ElseIf PoolSettings.CurrentOptions.CategorySize > 14 Then
            noteFontSize = CInt(PoolSettings.CurrentOptions.CategorySize - 4)
        ElseIf PoolSettings.CurrentOptions.CategorySize >= 10 Then
            noteFontSize = CInt(PoolSettings.CurrentOptions.CategorySize - 2)
        ElseIf PoolSettings.CurrentOptions.CategorySize >= 9 Then
            noteFontSize = CInt(PoolSettings.CurrentOptions.CategorySize - 1)
        ElseIf PoolSettings.CurrentOptions.CategorySize < 9 Then
            noteFontSize = CInt(PoolSettings.CurrentOptions.CategorySize)
        End If

        ' The note title is underlined; the note body is regular at the same size.
        noteTitleFont = New Font(PoolSettings.CurrentOptions.Category, noteFontSize, FontStyle.Underline)
        noteFont = New Font(PoolSettings.CurrentOptions.Category, noteFontSize, FontStyle.Regular)

        ' One body line of space separates the product list from the notes.
        currentY += bodyFont.Height

        ' The notes print only when the report lists at least one product.
        If rowCount > 0 Then

            ' isPreviewVisible marks the first note as printed; it is set only after the note's
            ' body is drawn, so a break between title and body brings both back on the next page.
            If Not isPreviewVisible Then

                ' The title's fit test measures title and body together, so the title is drawn
                ' only when the whole note would fit; only the title text is drawn from this
                ' measurement.
                printText = Utilities.GetLocalizedString("T1400") & vbCrLf & _
                            Utilities.GetLocalizedString("T1401", "|1", Application.ProductName) & _
                            PoolSettings.SpaceText & Utilities.GetLocalizedString("T1402")

                noteTitle = Utilities.GetLocalizedString("T1400")

                availableHeight = pageHeight - currentY

                e.Graphics.MeasureString(printText, noteTitleFont, New SizeF(pageWidth, pageHeight), leftFormat, charCount, lineCount)

                neededHeight = noteTitleFont.Height * (lineCount + 1)

                printRects(7) = New RectangleF(leftMargin, currentY, pageWidth, availableHeight)

                With PreviewPrintDocument.DefaultPageSettings
                    If currentY + neededHeight < pageHeight Then
                        e.Graphics.DrawString(Mid(noteTitle, maximumDose + 1, charCount), noteTitleFont, textBrush, printRects(7), leftFormat)
                        ' currentY moves by one title line, since only the title was drawn.
                        currentY += noteTitleFont.Height * 1
                        e.HasMorePages = False
                        maximumDose = 0
                    Else
                        e.HasMorePages = True
                        GoTo PageFooter
                    End If
                End With

                ' The body is measured and tested again on its own in the regular note font.
                printText = Utilities.GetLocalizedString("T1401", "|1", Application.ProductName) & _
                            PoolSettings.SpaceText & Utilities.GetLocalizedString("T1402")

                availableHeight = pageHeight - currentY

                e.Graphics.MeasureString(printText, noteFont, New SizeF(pageWidth, pageHeight), leftFormat, charCount, lineCount)

                neededHeight = noteFont.Height * (lineCount + 1)

                printRects(8) = New RectangleF(leftMargin, currentY, pageWidth, availableHeight)

                With PreviewPrintDocument.DefaultPageSettings
                    If currentY + neededHeight < pageHeight Then
                        e.Graphics.DrawString(Mid(printText, maximumDose + 1, charCount), noteFont, textBrush, printRects(8), leftFormat)
                        currentY += noteFont.Height * lineCount
                        e.HasMorePages = False
                        isPreviewVisible = True
                        maximumDose = 0
                    Else
                        e.HasMorePages = True
                        GoTo PageFooter
                    End If
                End With

            End If

            ' The second note has no printed flag; it is reached only after every block above has
            ' been drawn or skipped on this page.
            printText = Utilities.GetLocalizedString("T1403")

            ' When pH or alkalinity changes, T1403 gets a suffix: T1405 for a filter type below
            ' 3, otherwise T1404.
            If PoolSettings.PoolShape.Length <> PoolSettings.BackupGeometry.Length Or _
               PoolSettings.PoolShape.Shape <> PoolSettings.BackupGeometry.Shape Then
                ' Filter comes from the same CustomerProfiles entry as the pool box and is
                ' converted with CInt before the comparison.
                If CInt(PoolSettings.CustomerProfiles(CInt(My.Forms.PoolChemistryForm.nudPoolDescription.Value)).Filter) < 3 Then
                    printText = printText & PoolSettings.SpaceText & Utilities.GetLocalizedString("T1405")
                Else
                    printText = printText & PoolSettings.SpaceText & Utilities.GetLocalizedString("T1404")
                End If
            End If

            availableHeight = pageHeight - currentY

            e.Graphics.MeasureString(printText, noteFont, New SizeF(pageWidth, pageHeight), leftFormat, charCount, lineCount)

            neededHeight = noteFont.Height * (lineCount + 1)

            printRects(9) = New RectangleF(leftMargin, currentY, pageWidth, availableHeight)

            With PreviewPrintDocument.DefaultPageSettings
                If currentY + neededHeight < pageHeight Then
                    e.Graphics.DrawString(Mid(printText, maximumDose + 1, charCount), noteFont, textBrush, printRects(9), leftFormat)
                    currentY += noteFont.Height * lineCount
                    e.HasMorePages = False
                    maximumDose = 0
                Else
                    e.HasMorePages = True
                    GoTo PageFooter
                End If
            End With

        End If

' Every block that does not fit jumps here with HasMorePages True; a page that gets through all
' blocks arrives with it False.
PageFooter:

        ' remember where to continue on the next page:
        CurrentPage = index
        ' CurrentPage and FirstPage save the product and section in progress for the next call's
        ' loops. A jump from above the product list saves whatever index and section hold then: 0
        ' and 0 before the correction block, 1 and 1 from it.
        FirstPage = section

        ' page number:
        pageNumberX = CInt(leftMargin + pageWidth / 2)
        ' The page number starts at the horizontal middle of the printable area, left-aligned
        ' there, a sixth of the way into the bottom margin: with a 900 printable height and 100
        ' margins it sits at 900 + 100 + 16.67, rounded by CInt to 1017.
        pageNumberY = CInt(pageHeight + topMargin + bottomMargin / 6)

        pageNumberFont = New Font("Arial", 10)

        ' The number printed is the counter raised at the top of the handler, so pages are
        ' numbered 1, 2, 3 in the order of the PrintPage calls.
        e.Graphics.DrawString(CStr(PoolSettings.LastSaveTicks), pageNumberFont, Brushes.Black, pageNumberX, pageNumberY)

        ' logo and copyright on the last page:
        If Not e.HasMorePages Then

            logoX = CInt((pageWidth + leftMargin + rightMargin) / 2 - 18)
            copyrightX = logoX + 42
            copyrightY = currentY + 33

            copyrightFont = New Font("Arial", 9)

            e.Graphics.DrawImage(BannerPicture.Image, logoX, currentY + 15, 36, 36)

            e.Graphics.DrawString("©" & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0000") & _
                                  PoolSettings.SpaceText & Application.ProductVersion & PoolSettings.SpaceText & "", _
                                  copyrightFont, Brushes.Black, copyrightX, copyrightY)

        End If

        ' Fonts, the frame pen and the highlight brush made on this page are freed here; blocks
        ' that did not run leave their entries Nothing, which DisposePageResources skips. Stock
        ' brushes from Brushes are not passed.
        DisposePageResources(headerFont, sloganFont, addressFont, messageFont, dateFont, customerFont, _
                             valueFont, correctionFont, titleFont, brandFont, bodyFont, noteTitleFont, _
                             noteFont, pageNumberFont, copyrightFont, boxPen, highlightBrush)

    End Sub

    ''' <summary>
    ''' Disposes each object given and skips Nothing entries, so callers can pass resources that
    ''' were created only on some paths.
    ''' </summary>
    Private Shared Sub DisposePageResources(ByVal ParamArray items() As IDisposable)
        For Each item As IDisposable In items
            If item IsNot Nothing Then item.Dispose()
        Next
    End Sub

End Class
