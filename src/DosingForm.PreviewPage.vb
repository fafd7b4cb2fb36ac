' Renders the multi-page printed dosing report for DosingForm from PoolSettings data: letterhead
' and date, customer and pool boxes, a table of initial against current water values, correction
' notes, one group of sections per product row, closing notices, the page number and a logo
' footer. The single PrintPage handler runs once per page and keeps its place between calls in
' form fields, so each call resumes at the product row and section stored by the call before it.
' Blocks are laid out top to bottom by advancing yPos. While printing, the handler also updates
' form controls such as the warning panel, buttons and status labels.
Option Strict Off
Option Explicit On
Imports System.Drawing.Printing

Partial Public Class DosingForm
    Inherits Form

#Region "Print"

    ' Cleared on the first page of a job and set once the customer boxes or the water values are
    ' drawn, so that a block that did not fit on the first page is drawn on the next one.
    Private isCustomerBoxPrinted, isWaterValuesPrinted As Boolean

    ''' <summary>
    ''' Draws one page of the dosing report each time the print document raises PrintPage. Pages
    ''' share state through fields. LastSaveTicks counts pages. CurrentPage and FirstPage hold the
    ''' product row and section to resume at. isPrinting, isPreviewVisible, isCustomerBoxPrinted and
    ''' isWaterValuesPrinted mark blocks printed once per job. minimumDose is the start offset used
    ''' when cutting text. Every block is measured first and drawn only if it fits below yPos.
    ''' Otherwise HasMorePages is set and control jumps to PageDone, so the whole block moves to the
    ''' next page rather than being split.
    ''' </summary>
    Private Sub MainPrintDocument_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles MainPrintDocument.PrintPage

        ' With Option Strict Off these Short counters can be passed where MeasureString expects a
        ' ByRef Integer; VB copies each result back through a narrowing conversion.
        Dim linesFilled As Short
        ' labelWidth and valueWidth are locals, so they start at 0 on each call and only grow,
        ' each keeping the widest label or value measured. They later decide where the value
        ' columns sit and how wide they are.
        Dim footerFontSize, valueWidth, labelWidth, itemIndex As Integer
        Dim charsFitted As Short
        Dim brandFound As Boolean
        Dim printText As String

        ' Page counter for the job. It is raised once per page and never reset here, so the first
        ' page reads 1 only when it held 0 before printing started. The letterhead and date test
        ' for 1 and appear on the first page only. The same value is printed as the page number.
        PoolSettings.LastSaveTicks = PoolSettings.LastSaveTicks + 1
        ' Page 1 of a job clears the once-per-job flags. isPrinting guards the correction notes,
        ' isPreviewVisible the first notice block, and the other two the customer boxes and the
        ' water table. Later pages keep the flags, so a block drawn on an earlier page is not
        ' drawn again.
        If PoolSettings.LastSaveTicks = 1 Then
            isPrinting = False
            isPreviewVisible = False
            isCustomerBoxPrinted = False
            isWaterValuesPrinted = False
        End If

        ' Slots 1 to 12 hold one brush per letterhead line. Each is black by default and is
        ' replaced by the accent brush where that line's color flag is set.
        Dim lineBrushes(12) As Brush
        Dim accentBrush As SolidBrush
        Dim textBrush As Brush
        Dim leftFormat, labelFormat, valueFormat As StringFormat
        Dim headerFont, pageNumberFont, noticeTitleFont, noticeFont, valuesFont, brandFont, detailFont, productFont As Font
        Dim rowIndex, returnPosition, sizeIncrease, yPos, valueLines As Integer
        Dim lineSpacing As Single
        Dim blockHeight, remainingHeight, pageNumberX, pageNumberY, brandIndex As Integer
        Dim bottomMargin, leftMargin, rightMargin, topMargin, printHeight, printWidth As Integer
        Dim textSize As SizeF
        ' textAreas and the other Object-typed rectangles hold boxed RectangleF values. With
        ' Option Strict Off, the DrawString calls that receive them are resolved late, at run
        ' time.
        Dim textAreas() As Object
        Dim rightValuesArea, valuesArea As Object
        Dim centerFormat As StringFormat
        Dim currentSaturationIndex, initialSaturationIndex As Single
        Dim divisor As Object = 1
        Dim currentTitle, currentLabels, currentValues, initialTitle, initialLabels, initialValues As String
        Dim swapValue As Integer
        Dim normalHeaderFont, boldHeaderFont, italicHeaderFont As Font
        Dim dateFormat As StringFormat
        Dim dateFont As Font
        Dim customerText As String
        Dim boxFormat As StringFormat
        Dim boxFont As Font
        Dim boxCharsFitted, boxLinesFilled As Integer
        Dim poolText As String
        Dim boxHeight, customerHeight, poolHeight As Integer
        Dim boxPen As Pen
        Dim customerArea, poolArea As Object
        Dim boxWidth, poolBoxLeft As Integer
        Dim correctionFont As Font
        Dim correctionArea As Object
        Dim noticeTitle As String
        Dim footerFont As Font
        Dim logoLeft, copyrightLeft, copyrightTop As Integer

        rowIndex = 0

        ' The title font is larger than the configured heading size by a step that grows with it:
        ' a HeadingSize of 12 gives a 15-point bold font, 16 gives 20 and 20 gives 26.
        If PoolSettings.CurrentOptions.HeadingSize <= 14 Then
            sizeIncrease = 3
        ElseIf PoolSettings.CurrentOptions.HeadingSize <= 18 Then
            sizeIncrease = 4
        Else
            sizeIncrease = 6
        End If

        headerFont = New Font(PoolSettings.CurrentOptions.Heading, PoolSettings.CurrentOptions.HeadingSize + sizeIncrease, FontStyle.Bold)

        ' The printable area is the paper size less the margins, in the hundredths of an inch that
        ' PageSettings reports. Example: 850 by 1100 paper with 100 on every margin gives
        ' printWidth 650 and printHeight 900.
        With MainPrintDocument.DefaultPageSettings
            printHeight = .PaperSize.Height - .Margins.Top - .Margins.Bottom
            printWidth = .PaperSize.Width - .Margins.Left - .Margins.Right
            leftMargin = .Margins.Left
            rightMargin = .Margins.Right
            topMargin = .Margins.Top
            bottomMargin = .Margins.Bottom
        End With

        ' PaperSize keeps its portrait dimensions in landscape, so the two extents are exchanged;
        ' the example above becomes printWidth 900 and printHeight 650. The margin values are not
        ' exchanged.
        If MainPrintDocument.DefaultPageSettings.Landscape Then
            swapValue = printHeight
            printHeight = printWidth
            printWidth = swapValue
        End If

        ' remainingHeight is recomputed from yPos before each block, so this first value is only a
        ' starting point.
        remainingHeight = printHeight

        ' Centered in both directions, so a letterhead line is drawn with its middle at the given
        ' x and its vertical middle at yPos. Multi-line entries spread above and below that point.
        centerFormat = New StringFormat()
        centerFormat.LineAlignment = StringAlignment.Center
        centerFormat.Alignment = StringAlignment.Center

        yPos = topMargin
        lineSpacing = 1

        textBrush = Brushes.Black

        ' The loop leaves rowIndex at 13, which is why it is set back to 0 right after.
        For rowIndex = 1 To 12
            lineBrushes(rowIndex) = Brushes.Black
        Next
        rowIndex = 0

        ' Color.FromArgb with a single Integer reads it as packed 32-bit ARGB with alpha in the
        ' high byte, so HeadingIndent carries the whole accent color, opacity included.
        accentBrush = New SolidBrush(Color.FromArgb(PoolSettings.CurrentOptions.HeadingIndent))

        ' Accent colors apply only when ShowHeading is set. Otherwise every letterhead line stays
        ' black, whatever the color flags say.
        If PoolSettings.CurrentOptions.ShowHeading Then
            If PoolSettings.CurrentOptions.ColorFlags.Company Then lineBrushes(1) = accentBrush
            If PoolSettings.CurrentOptions.ColorFlags.Slogan Then lineBrushes(2) = accentBrush
            If PoolSettings.CurrentOptions.ColorFlags.Street Then lineBrushes(3) = accentBrush
            If PoolSettings.CurrentOptions.ColorFlags.City Then lineBrushes(4) = accentBrush
            If PoolSettings.CurrentOptions.ColorFlags.State Then lineBrushes(5) = accentBrush
            If PoolSettings.CurrentOptions.ColorFlags.Country Then lineBrushes(6) = accentBrush
            If PoolSettings.CurrentOptions.ColorFlags.Phone Then lineBrushes(7) = accentBrush
            If PoolSettings.CurrentOptions.ColorFlags.CellPhone Then lineBrushes(8) = accentBrush
            If PoolSettings.CurrentOptions.ColorFlags.Fax Then lineBrushes(9) = accentBrush
            If PoolSettings.CurrentOptions.ColorFlags.eMail Then lineBrushes(10) = accentBrush
            If PoolSettings.CurrentOptions.ColorFlags.WebSite Then lineBrushes(11) = accentBrush
            If PoolSettings.CurrentOptions.ColorFlags.MessageText Then lineBrushes(12) = accentBrush
        End If

        ' divisor is an Object, so this division is late-bound and yields a Double. With divisor
        ' at 1 it equals ComparisonWidth, converted to Integer with round-half-to-even. The result
        ' replaces the topMargin start assigned earlier.
        yPos = PoolSettings.CurrentOptions.ComparisonWidth / divisor

        ' Letterhead
        If Not (PoolSettings.LastSaveTicks > 1 Or Not PoolSettings.CurrentOptions.ShowIndex) Then

            ' Any exception in the letterhead is swallowed, for example Trim on a Nothing field or
            ' a Tags, Models or Equipment array with fewer than two elements. The lines after it
            ' are skipped and yPos keeps the value it had reached.
            Try

                If PoolSettings.SecondaryProfile.PoolName.Trim() <> "" Then
                    printText = PoolSettings.SecondaryProfile.PoolName.Trim()
                    e.Graphics.MeasureString(printText, headerFont, printWidth)
                    ' The title is drawn at the starting yPos itself, while every later line first
                    ' advances yPos and then draws. The x value is half of printWidth plus both
                    ' margins, the middle of the full page width.
                    e.Graphics.DrawString(printText, headerFont, lineBrushes(1), (printWidth + leftMargin + rightMargin) / 2, yPos, centerFormat)
                End If

                italicHeaderFont = New Font(PoolSettings.CurrentOptions.Heading, PoolSettings.CurrentOptions.HeadingSize, FontStyle.Italic)

                If PoolSettings.SecondaryProfile.OwnerName.Trim() <> "" Then
                    printText = PoolSettings.SecondaryProfile.OwnerName.Trim()
                    e.Graphics.MeasureString(printText, italicHeaderFont, printWidth)
                    ' OwnerName advances by one italic-font height before it is drawn, with no
                    ' extra spacing factor.
                    yPos = yPos + italicHeaderFont.Height
                    If PoolSettings.CurrentOptions.ShowHeading Then
                        e.Graphics.DrawString(printText, italicHeaderFont, lineBrushes(2), (printWidth + leftMargin + rightMargin) / 2, yPos, centerFormat)
                    Else
                        e.Graphics.DrawString(printText, italicHeaderFont, lineBrushes(2), (printWidth + leftMargin + rightMargin) / 2, yPos, centerFormat)
                    End If
                End If

                normalHeaderFont = New Font(PoolSettings.CurrentOptions.Heading, PoolSettings.CurrentOptions.HeadingSize)

                If PoolSettings.SecondaryProfile.Location.Trim() <> "" Then
                    printText = PoolSettings.SecondaryProfile.Location.Trim()
                    ' A Location that contains a line break is two lines tall, so the step before
                    ' it is 1.8 heights instead of 1.4. Example: a font Height of 19 advances
                    ' CInt(34.2) = 34 or CInt(26.6) = 27.
                    If InStr(PoolSettings.SecondaryProfile.Location, vbCrLf) > 0 Then
                        lineSpacing = 1.8F
                    Else
                        lineSpacing = 1.4F
                    End If
                    e.Graphics.MeasureString(printText, normalHeaderFont, printWidth)
                    yPos = CInt(yPos + normalHeaderFont.Height * lineSpacing)
                    e.Graphics.DrawString(printText, normalHeaderFont, lineBrushes(3), (printWidth + leftMargin + rightMargin) / 2, yPos, centerFormat)
                End If

                If PoolSettings.SecondaryProfile.Operator.Trim() <> "" Then
                    printText = PoolSettings.SecondaryProfile.Operator.Trim()
                    e.Graphics.MeasureString(printText, normalHeaderFont, printWidth)
                    yPos = CInt(yPos + normalHeaderFont.Height * lineSpacing)
                    e.Graphics.DrawString(printText, normalHeaderFont, lineBrushes(4), (printWidth + leftMargin + rightMargin) / 2, yPos, centerFormat)
                    ' lineSpacing is reset only inside this branch. When Operator is blank, the
                    ' Location spacing also applies to the next line that is printed.
                    lineSpacing = 1
                End If

                ' When both Technician and Notes are filled they share one line, joined by a
                ' spaced dash. Otherwise whichever one is filled prints alone.
                If PoolSettings.SecondaryProfile.Technician.Trim() <> "" Or PoolSettings.SecondaryProfile.Notes.Trim() <> "" Then
                    If PoolSettings.SecondaryProfile.Technician.Trim() <> "" And PoolSettings.SecondaryProfile.Notes.Trim() <> "" Then
                        printText = PoolSettings.SecondaryProfile.Technician.Trim() & "  -  " & PoolSettings.SecondaryProfile.Notes.Trim()
                    ElseIf PoolSettings.SecondaryProfile.Technician.Trim() <> "" Then
                        printText = PoolSettings.SecondaryProfile.Technician.Trim()
                    ElseIf PoolSettings.SecondaryProfile.Notes.Trim() <> "" Then
                        printText = PoolSettings.SecondaryProfile.Notes.Trim()
                    End If
                    e.Graphics.MeasureString(printText, normalHeaderFont, printWidth)
                    yPos = CInt(yPos + normalHeaderFont.Height * lineSpacing)
                    e.Graphics.DrawString(printText, normalHeaderFont, lineBrushes(5), (printWidth + leftMargin + rightMargin) / 2, yPos, centerFormat)
                    lineSpacing = 1
                End If

                ' Tags, Models and Equipment follow one pattern: a localized label, then one or
                ' both of the first two elements joined by a slash. Or and And evaluate both
                ' sides, so both elements are trimmed even when the first one is already filled.
                If PoolSettings.SecondaryProfile.Tags(0).Trim() <> "" Or PoolSettings.SecondaryProfile.Tags(1).Trim() <> "" Then
                    If PoolSettings.SecondaryProfile.Tags(0).Trim() <> "" And PoolSettings.SecondaryProfile.Tags(1).Trim() <> "" Then
                        printText = Utilities.GetLocalizedString("T0288") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Tags(0).Trim() & " / " & PoolSettings.SecondaryProfile.Tags(1).Trim()
                    ElseIf PoolSettings.SecondaryProfile.Tags(0).Trim() <> "" Then
                        printText = Utilities.GetLocalizedString("T0288") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Tags(0).Trim()
                    ElseIf PoolSettings.SecondaryProfile.Tags(1).Trim() <> "" Then
                        printText = Utilities.GetLocalizedString("T0288") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Tags(1).Trim()
                    End If
                    e.Graphics.MeasureString(printText, normalHeaderFont, printWidth)
                    yPos = CInt(yPos + normalHeaderFont.Height * lineSpacing)
                    ' Tags uses brush slot 7, and the lines after it take slots 8 to 12 in order.
                    e.Graphics.DrawString(printText, normalHeaderFont, lineBrushes(7), (printWidth + leftMargin + rightMargin) / 2, yPos, centerFormat)
                    lineSpacing = 1
                End If

                If PoolSettings.SecondaryProfile.Models(0).Trim() <> "" Or PoolSettings.SecondaryProfile.Models(1).Trim() <> "" Then
                    If PoolSettings.SecondaryProfile.Models(0).Trim() <> "" And PoolSettings.SecondaryProfile.Models(1).Trim() <> "" Then
                        printText = Utilities.GetLocalizedString("T0289") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Models(0).Trim() & " / " & PoolSettings.SecondaryProfile.Models(1).Trim()
                    ElseIf PoolSettings.SecondaryProfile.Models(0).Trim() <> "" Then
                        printText = Utilities.GetLocalizedString("T0289") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Models(0).Trim()
                    ElseIf PoolSettings.SecondaryProfile.Models(1).Trim() <> "" Then
                        printText = Utilities.GetLocalizedString("T0289") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Models(1).Trim()
                    End If
                    e.Graphics.MeasureString(printText, normalHeaderFont, printWidth)
                    yPos = CInt(yPos + normalHeaderFont.Height * lineSpacing)
                    e.Graphics.DrawString(printText, normalHeaderFont, lineBrushes(8), (printWidth + leftMargin + rightMargin) / 2, yPos, centerFormat)
                    lineSpacing = 1
                End If

                If PoolSettings.SecondaryProfile.Equipment(0).Trim() <> "" Or PoolSettings.SecondaryProfile.Equipment(1).Trim() <> "" Then
                    If PoolSettings.SecondaryProfile.Equipment(0).Trim() <> "" And PoolSettings.SecondaryProfile.Equipment(1).Trim() <> "" Then
                        printText = Utilities.GetLocalizedString("T0290") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Equipment(0).Trim() & " / " & PoolSettings.SecondaryProfile.Equipment(1).Trim()
                    ElseIf PoolSettings.SecondaryProfile.Equipment(0).Trim() <> "" Then
                        printText = Utilities.GetLocalizedString("T0290") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Equipment(0).Trim()
                    ElseIf PoolSettings.SecondaryProfile.Equipment(1).Trim() <> "" Then
                        printText = Utilities.GetLocalizedString("T0290") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Equipment(1).Trim()
                    End If
                    e.Graphics.MeasureString(printText, normalHeaderFont, printWidth)
                    yPos = CInt(yPos + normalHeaderFont.Height * lineSpacing)
                    e.Graphics.DrawString(printText, normalHeaderFont, lineBrushes(9), (printWidth + leftMargin + rightMargin) / 2, yPos, centerFormat)
                    lineSpacing = 1
                End If

                ' Manufacturer and Serial each print as a localized label followed by the trimmed
                ' value, one line each, with single spacing.
                If PoolSettings.SecondaryProfile.Manufacturer.Trim() <> "" Then
                    printText = Utilities.GetLocalizedString("T0291") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Manufacturer.Trim()
                    e.Graphics.MeasureString(printText, normalHeaderFont, printWidth)
                    yPos = CInt(yPos + normalHeaderFont.Height * lineSpacing)
                    e.Graphics.DrawString(printText, normalHeaderFont, lineBrushes(10), (printWidth + leftMargin + rightMargin) / 2, yPos, centerFormat)
                    lineSpacing = 1
                End If

                If PoolSettings.SecondaryProfile.Serial.Trim() <> "" Then
                    printText = Utilities.GetLocalizedString("T0292") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Serial.Trim()
                    e.Graphics.MeasureString(printText, normalHeaderFont, printWidth)
                    yPos = CInt(yPos + normalHeaderFont.Height * lineSpacing)
                    e.Graphics.DrawString(printText, normalHeaderFont, lineBrushes(11), (printWidth + leftMargin + rightMargin) / 2, yPos, centerFormat)
                    lineSpacing = 1
                End If

                boldHeaderFont = New Font(PoolSettings.CurrentOptions.Heading, PoolSettings.CurrentOptions.HeadingSize, FontStyle.Bold)

                If PoolSettings.SecondaryProfile.Installer.Trim() <> "" Then
                    ' The step before the Installer line grows with the number of carriage
                    ' returns, because centered multi-line text spreads upward. None gives 1.3
                    ' heights, one gives 1.9, and two or more give 2.6. Example: "A" & vbCr & "B"
                    ' & vbCr & "C" has a CR at 2, and searching from 3 finds one at 4, so 2.6.
                    returnPosition = InStr(PoolSettings.SecondaryProfile.Installer.Trim(), vbCr)
                    If returnPosition > 0 Then
                        lineSpacing = 1.9F
                        returnPosition = returnPosition + 1
                        returnPosition = InStr(returnPosition, PoolSettings.SecondaryProfile.Installer.Trim(), vbCr)
                        If returnPosition > 0 Then
                            lineSpacing = 2.6F
                        End If
                    Else
                        lineSpacing = 1.3F
                    End If
                    printText = PoolSettings.SecondaryProfile.Installer.Trim()
                    e.Graphics.MeasureString(printText, boldHeaderFont, printWidth)
                    yPos = CInt(yPos + boldHeaderFont.Height * lineSpacing)
                    e.Graphics.DrawString(printText, boldHeaderFont, lineBrushes(12), (printWidth + leftMargin + rightMargin) / 2, yPos, centerFormat)
                    lineSpacing = 1
                End If

                ' Final gap below the letterhead, one bold line scaled by whatever lineSpacing is
                ' left, normally 1. It needs boldHeaderFont, so it is skipped when an earlier line
                ' throws.
                yPos = CInt(yPos + boldHeaderFont.Height * lineSpacing)

            Catch ex As Exception
            End Try

        End If

        ' Date
        If PoolSettings.LastSaveTicks = 1 Then
            ' The date is right-aligned against x = printWidth + leftMargin, the right edge of the
            ' printable area, in the current culture's long date format. yPos moves down 1.5 lines
            ' before the date and one more line after it.
            dateFont = New Font(PoolSettings.CurrentOptions.Category, PoolSettings.CurrentOptions.CategorySize)
            dateFormat = New StringFormat(StringFormatFlags.LineLimit)
            lineSpacing = 1.5F
            dateFormat.Alignment = StringAlignment.Far
            printText = Now.ToLongDateString().ToString()
            e.Graphics.MeasureString(printText, dateFont, printWidth)
            yPos = CInt(yPos + dateFont.Height * lineSpacing)
            e.Graphics.DrawString(printText, dateFont, Brushes.Black, printWidth + leftMargin, yPos, dateFormat)
            lineSpacing = 1
            yPos = CInt(yPos + dateFont.Height * lineSpacing)
        End If

        ' Customer and pool
        If PoolSettings.CurrentOptions.ShowRanking Then
            If Not isCustomerBoxPrinted Then

                boxPen = New Pen(Color.DarkGray, 2)
                ' The two boxes sit side by side. Each is half the printable width less 20, with a
                ' 40-unit gap between them. Example: printWidth 650 gives boxes 305 wide, with the
                ' pool box starting at leftMargin + 345.
                boxWidth = CInt(printWidth / 2 - 20)
                poolBoxLeft = CInt(leftMargin + printWidth / 2 + 20)

                customerText = ""
                ' The customer lines are Street2 when it is not blank, then a phone line, then the
                ' customer id with its localized label. When Mobile is set, Phone2 is appended to
                ' it on the same line even if empty. Mobile is compared untrimmed, unlike Street2.
                If Trim(PoolSettings.ActiveCustomer.Street2) <> "" Then
                    customerText = PoolSettings.ActiveCustomer.Street2 & vbCrLf
                End If
                If PoolSettings.ActiveCustomer.Mobile <> "" Then
                    customerText = customerText & PoolSettings.ActiveCustomer.Mobile & PoolSettings.SpaceText & PoolSettings.ActiveCustomer.Phone2 & vbCrLf
                ElseIf PoolSettings.ActiveCustomer.Phone2 <> "" Then
                    customerText = customerText & PoolSettings.ActiveCustomer.Phone2 & vbCrLf
                End If
                customerText = customerText & Utilities.GetLocalizedString("T1406") & PoolSettings.SpaceText & CStr(PoolSettings.ActiveCustomer.CustomerId)

                ' The pool profile is chosen by the numeric up-down on PoolChemistryForm. CInt
                ' rounds its Decimal Value to the profile index, and the same lookup is repeated
                ' for each field below.
                poolText = Utilities.GetLocalizedString("T0295") & PoolSettings.SpaceText & PoolSettings.CustomerProfiles(CInt(App.Forms.PoolChemistryForm.nudPoolDescription.Value)).Name & vbCrLf

                ' The volume line appears only for a positive Balance. Unit 2 below 25 keeps two
                ' decimals and every other case keeps none: Balance 12.5 in unit 2 prints 12.50,
                ' while 30000 prints 30,000 with the culture's grouping. The suffix is the
                ' ChemicalFormulas entry at the unit index.
                If PoolSettings.CustomerProfiles(CInt(App.Forms.PoolChemistryForm.nudPoolDescription.Value)).Balance > 0 Then

                    If PoolSettings.SecondaryProfile.MainParameters.Volume_Main = 2 And PoolSettings.CustomerProfiles(CInt(App.Forms.PoolChemistryForm.nudPoolDescription.Value)).Balance < 25 Then
                        poolText = poolText & Utilities.GetLocalizedString("T1389") & PoolSettings.SpaceText & Format(PoolSettings.CustomerProfiles(CInt(App.Forms.PoolChemistryForm.nudPoolDescription.Value)).Balance, "#,##0.00") & PoolSettings.SpaceText & PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.MainParameters.Volume_Main)
                    Else
                        poolText = poolText & Utilities.GetLocalizedString("T1389") & PoolSettings.SpaceText & Format(PoolSettings.CustomerProfiles(CInt(App.Forms.PoolChemistryForm.nudPoolDescription.Value)).Balance, "#,##0") & PoolSettings.SpaceText & PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.MainParameters.Volume_Main)
                    End If

                    ' A converted figure in parentheses follows only when a second unit is set and
                    ' differs from the main one. The two-decimal rule then applies to the
                    ' converted value in unit 2. Without a second unit the line just ends, and
                    ' with Balance at 0 or less the pool number follows the name directly.
                    If PoolSettings.SecondaryProfile.MainParameters.Volume_Second <> 0 And PoolSettings.SecondaryProfile.MainParameters.Volume_Main <> PoolSettings.SecondaryProfile.MainParameters.Volume_Second Then
                        If PoolSettings.SecondaryProfile.MainParameters.Volume_Second = 2 Then
                            If Utilities.ConvertVolumeUnits(PoolSettings.CustomerProfiles(CInt(App.Forms.PoolChemistryForm.nudPoolDescription.Value)).Balance, PoolSettings.SecondaryProfile.MainParameters.Volume_Main, PoolSettings.SecondaryProfile.MainParameters.Volume_Second) < 25 Then
                                poolText = poolText & PoolSettings.SpaceText & "(" & Format(Utilities.ConvertVolumeUnits(PoolSettings.CustomerProfiles(CInt(App.Forms.PoolChemistryForm.nudPoolDescription.Value)).Balance, PoolSettings.SecondaryProfile.MainParameters.Volume_Main, PoolSettings.SecondaryProfile.MainParameters.Volume_Second), "#,##0.00") & PoolSettings.SpaceText & PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.MainParameters.Volume_Second) & ")" & vbCrLf
                            Else
                                poolText = poolText & PoolSettings.SpaceText & "(" & Format(Utilities.ConvertVolumeUnits(PoolSettings.CustomerProfiles(CInt(App.Forms.PoolChemistryForm.nudPoolDescription.Value)).Balance, PoolSettings.SecondaryProfile.MainParameters.Volume_Main, PoolSettings.SecondaryProfile.MainParameters.Volume_Second), "#,##0") & PoolSettings.SpaceText & PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.MainParameters.Volume_Second) & ")" & vbCrLf
                            End If
                        Else
                            poolText = poolText & PoolSettings.SpaceText & "(" & Format(Utilities.ConvertVolumeUnits(PoolSettings.CustomerProfiles(CInt(App.Forms.PoolChemistryForm.nudPoolDescription.Value)).Balance, PoolSettings.SecondaryProfile.MainParameters.Volume_Main, PoolSettings.SecondaryProfile.MainParameters.Volume_Second), "#,##0") & PoolSettings.SpaceText & PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.MainParameters.Volume_Second) & ")" & vbCrLf
                        End If
                    Else
                        poolText &= vbCrLf
                    End If

                End If

                poolText = poolText & Utilities.GetLocalizedString("T0643") & PoolSettings.SpaceText & PoolSettings.CustomerProfiles(CInt(App.Forms.PoolChemistryForm.nudPoolDescription.Value)).Number.ToString()

                boxFont = New Font(PoolSettings.CurrentOptions.Category, PoolSettings.CurrentOptions.CategorySize)
                boxFormat = New StringFormat(StringFormatFlags.LineLimit)
                boxFormat.Alignment = StringAlignment.Near

                ' The box text is measured against the box width and the height left on the page.
                ' The lines it fills, plus a pad of Height / 2.2, give the box height. Example:
                ' Height 16 and 3 lines give 48 + 7.27, which CInt makes 55.
                remainingHeight = printHeight - yPos
                e.Graphics.MeasureString(customerText, boxFont, New SizeF(boxWidth, remainingHeight), boxFormat, boxCharsFitted, boxLinesFilled)
                customerHeight = CInt(boxFont.Height * boxLinesFilled + boxFont.Height / 2.2)
                ' Text sits 3 units in from the box's left edge and 20 below yPos. The frame is
                ' drawn from yPos + 15, which leaves 5 units above the first line.
                customerArea = New RectangleF(leftMargin + 3, yPos + 20, boxWidth - 3, remainingHeight)

                With MainPrintDocument.DefaultPageSettings
                    ' If the customer text would reach printHeight, nothing in this block is
                    ' marked printed and the page ends, so both boxes are tried again on the next
                    ' page.
                    If yPos + customerHeight < printHeight Then
                        ' Mid draws only the characters that MeasureString reported as fitting,
                        ' starting after minimumDose characters. With minimumDose 0 and
                        ' charsFitted 40, characters 1 to 40 are drawn. minimumDose returns to 0
                        ' after every drawn block.
                        e.Graphics.DrawString(Mid(customerText, minimumDose + 1, boxCharsFitted), boxFont, Brushes.Black, customerArea, boxFormat)
                        ' Each drawn block sets HasMorePages to False, so it is left True at the
                        ' end of a page only after an overflow jump.
                        e.HasMorePages = False
                        minimumDose = 0
                    Else
                        e.HasMorePages = True
                        GoTo PageDone
                    End If
                End With

                ' The pool text is measured with the same width and remaining height as the
                ' customer text, then placed in the right-hand box.
                e.Graphics.MeasureString(poolText, boxFont, New SizeF(boxWidth, remainingHeight), boxFormat, boxCharsFitted, boxLinesFilled)
                poolHeight = CInt(boxFont.Height * boxLinesFilled + boxFont.Height / 2.2)
                poolArea = New RectangleF(poolBoxLeft + 3, yPos + 20, boxWidth - 3, remainingHeight)

                With MainPrintDocument.DefaultPageSettings
                    If yPos + poolHeight < printHeight Then
                        e.Graphics.DrawString(Mid(poolText, minimumDose + 1, boxCharsFitted), boxFont, Brushes.Black, poolArea, boxFormat)
                        e.HasMorePages = False
                        minimumDose = 0
                    Else
                        e.HasMorePages = True
                        GoTo PageDone
                    End If
                End With

                ' Both frames take the taller text height so that they line up. They are drawn in
                ' dark gray, 2 units wide, with 5 units of extra height.
                If customerHeight >= poolHeight Then
                    boxHeight = customerHeight
                Else
                    boxHeight = poolHeight
                End If

                e.Graphics.DrawRectangle(boxPen, leftMargin, yPos + 15, boxWidth, boxHeight + 5)
                e.Graphics.DrawRectangle(boxPen, poolBoxLeft, yPos + 15, boxWidth, boxHeight + 5)

                ' yPos moves past the taller box plus one line of the box font, and only then is
                ' the block marked printed.
                If customerHeight >= poolHeight Then
                    yPos = yPos + (customerHeight + boxFont.Height)
                Else
                    yPos = yPos + (poolHeight + boxFont.Height)
                End If
                isCustomerBoxPrinted = True

            End If
        End If

        ' Water values
        If PoolSettings.CurrentOptions.ShowComparison Then

            ' Labels align left and values align right, so each value ends at its column's right
            ' edge and the decimals line up. These formats are built whenever ShowComparison is
            ' set, even after the table was printed on an earlier page.
            labelFormat = New StringFormat(StringFormatFlags.LineLimit)
            labelFormat.Alignment = StringAlignment.Near
            valueFormat = New StringFormat(StringFormatFlags.LineLimit)
            valueFormat.Alignment = StringAlignment.Far
            valuesFont = New Font(PoolSettings.CurrentOptions.Category, PoolSettings.CurrentOptions.CategorySize, FontStyle.Regular)

            If Not isWaterValuesPrinted Then

                ' CalculateSaturationIndex runs twice: on PoolShape fields for the initial column
                ' and on BackupGeometry fields for the current one. The same fields then fill the
                ' value rows in label order: Length, Width as temperature, Depth, Shape, Corners,
                ' Capacity.
                initialSaturationIndex = Utilities.CalculateSaturationIndex(PoolSettings.CurrentOptions.ShowTotals, PoolSettings.PoolShape.Length, PoolSettings.PoolShape.Width, PoolSettings.PoolShape.Depth, PoolSettings.PoolShape.Shape, PoolSettings.PoolShape.Capacity, PoolSettings.PoolShape.Corners)
                initialTitle = Utilities.GetLocalizedString("T1056") & vbCrLf
                ' Labels and values are built as separate vbCrLf-joined blocks and drawn side by
                ' side. The label keys here must keep the same order as the value lines built
                ' below: corrected pH, pH, temperature, calcium hardness, alkalinity, TDS,
                ' stabilizer.
                initialLabels = Utilities.GetLocalizedString("T1066") & vbCrLf & Utilities.GetLocalizedString("T1390") & vbCrLf & Utilities.GetLocalizedString("T1391") & vbCrLf & Utilities.GetLocalizedString("T1392") & vbCrLf & Utilities.GetLocalizedString("T1393") & vbCrLf & Utilities.GetLocalizedString("T1394") & vbCrLf & Utilities.GetLocalizedString("T1395")

                currentSaturationIndex = Utilities.CalculateSaturationIndex(PoolSettings.CurrentOptions.ShowTotals, PoolSettings.BackupGeometry.Length, PoolSettings.BackupGeometry.Width, PoolSettings.BackupGeometry.Depth, PoolSettings.BackupGeometry.Shape, PoolSettings.BackupGeometry.Capacity, PoolSettings.BackupGeometry.Corners)
                currentTitle = Utilities.GetLocalizedString("T1073") & vbCrLf
                currentLabels = Utilities.GetLocalizedString("T1066") & vbCrLf & Utilities.GetLocalizedString("T1390") & vbCrLf & Utilities.GetLocalizedString("T1391") & vbCrLf & Utilities.GetLocalizedString("T1392") & vbCrLf & Utilities.GetLocalizedString("T1393") & vbCrLf & Utilities.GetLocalizedString("T1394") & vbCrLf & Utilities.GetLocalizedString("T1395")

                ' labelWidth becomes the widest of the seven label texts. It is then used as the
                ' offset from each column's left edge at which the value rectangle starts.
                textSize = e.Graphics.MeasureString(Utilities.GetLocalizedString("T1066"), valuesFont, valueWidth, labelFormat)
                If labelWidth < textSize.Width Then labelWidth = CInt(textSize.Width)
                textSize = e.Graphics.MeasureString(Utilities.GetLocalizedString("T1390"), valuesFont, valueWidth, labelFormat)
                If labelWidth < textSize.Width Then labelWidth = CInt(textSize.Width)
                textSize = e.Graphics.MeasureString(Utilities.GetLocalizedString("T1391"), valuesFont, valueWidth, labelFormat)
                If labelWidth < textSize.Width Then labelWidth = CInt(textSize.Width)
                textSize = e.Graphics.MeasureString(Utilities.GetLocalizedString("T1392"), valuesFont, valueWidth, labelFormat)
                If labelWidth < textSize.Width Then labelWidth = CInt(textSize.Width)
                textSize = e.Graphics.MeasureString(Utilities.GetLocalizedString("T1393"), valuesFont, valueWidth, labelFormat)
                If labelWidth < textSize.Width Then labelWidth = CInt(textSize.Width)
                textSize = e.Graphics.MeasureString(Utilities.GetLocalizedString("T1394"), valuesFont, valueWidth, labelFormat)
                If labelWidth < textSize.Width Then labelWidth = CInt(textSize.Width)
                textSize = e.Graphics.MeasureString(Utilities.GetLocalizedString("T1395"), valuesFont, valueWidth, labelFormat)
                If labelWidth < textSize.Width Then labelWidth = CInt(textSize.Width)

                ' Initial values
                initialValues = Format(initialSaturationIndex, "0.00") & vbCrLf
                ' Each value is measured as it is appended, and valueWidth keeps the widest. The
                ' value rectangle is valueWidth + 70 wide, so with labelWidth 120 and valueWidth
                ' 60 the initial values end at leftMargin + 250.
                textSize = e.Graphics.MeasureString(Format(initialSaturationIndex, "0.00"), valuesFont, valueWidth, valueFormat)
                If valueWidth < textSize.Width Then valueWidth = CInt(textSize.Width)

                initialValues = initialValues & Format(PoolSettings.PoolShape.Length, "0.00") & vbCrLf
                textSize = e.Graphics.MeasureString(Format(PoolSettings.PoolShape.Length, "0.00"), valuesFont, valueWidth, valueFormat)
                If valueWidth < textSize.Width Then valueWidth = CInt(textSize.Width)

                ' Temperature_Main picks the display. A value of 1 converts the stored Width with
                ' CelsiusToFahrenheit and adds ProductDescriptions(1). A value of 2 prints Width
                ' as stored with ProductDescriptions(2). Any other value adds no temperature line
                ' to this column.
                If PoolSettings.SecondaryProfile.MainParameters.Temperature_Main = 1 Then
                    initialValues = initialValues & Format(Utilities.CelsiusToFahrenheit(PoolSettings.PoolShape.Width), "0") & PoolSettings.SpaceText & PoolSettings.ProductDescriptions(1) & vbCrLf
                    textSize = e.Graphics.MeasureString(Format(Utilities.CelsiusToFahrenheit(PoolSettings.PoolShape.Width), "0") & PoolSettings.SpaceText & PoolSettings.ProductDescriptions(1), valuesFont, valueWidth, valueFormat)
                    If valueWidth < textSize.Width Then valueWidth = CInt(textSize.Width)
                ElseIf PoolSettings.SecondaryProfile.MainParameters.Temperature_Main = 2 Then
                    initialValues = initialValues & Format(PoolSettings.PoolShape.Width, "0") & PoolSettings.SpaceText & PoolSettings.ProductDescriptions(2) & vbCrLf
                    textSize = e.Graphics.MeasureString(Format(PoolSettings.PoolShape.Width, "0.0") & PoolSettings.SpaceText & PoolSettings.ProductDescriptions(2), valuesFont, valueWidth, valueFormat)
                    If valueWidth < textSize.Width Then valueWidth = CInt(textSize.Width)
                End If

                ' Depth, Shape, Corners and Capacity print without decimals and share one suffix,
                ' the ChemicalNames entry selected by Concentr_Main.
                initialValues = initialValues & Format(PoolSettings.PoolShape.Depth, "0") & PoolSettings.SpaceText & PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main) & vbCrLf
                textSize = e.Graphics.MeasureString(Format(PoolSettings.PoolShape.Depth, "0") & PoolSettings.SpaceText & PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main), valuesFont, valueWidth, valueFormat)
                If valueWidth < textSize.Width Then valueWidth = CInt(textSize.Width)

                initialValues = initialValues & Format(PoolSettings.PoolShape.Shape, "0") & PoolSettings.SpaceText & PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main) & vbCrLf
                textSize = e.Graphics.MeasureString(Format(PoolSettings.PoolShape.Shape, "0") & PoolSettings.SpaceText & PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main), valuesFont, valueWidth, valueFormat)
                If valueWidth < textSize.Width Then valueWidth = CInt(textSize.Width)

                initialValues = initialValues & Format(PoolSettings.PoolShape.Corners, "0") & PoolSettings.SpaceText & PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main) & vbCrLf
                textSize = e.Graphics.MeasureString(Format(PoolSettings.PoolShape.Corners, "0") & PoolSettings.SpaceText & PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main), valuesFont, valueWidth, valueFormat)
                If valueWidth < textSize.Width Then valueWidth = CInt(textSize.Width)

                initialValues = initialValues & Format(PoolSettings.PoolShape.Capacity, "0") & PoolSettings.SpaceText & PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main) & vbCrLf
                textSize = e.Graphics.MeasureString(Format(PoolSettings.PoolShape.Capacity, "0") & PoolSettings.SpaceText & PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main), valuesFont, valueWidth, valueFormat)
                If valueWidth < textSize.Width Then valueWidth = CInt(textSize.Width)

                ' Current values
                currentValues = Format(currentSaturationIndex, "0.00") & vbCrLf
                ' The current column repeats the initial column's rules with BackupGeometry
                ' fields. It keeps widening the same valueWidth, so both value columns share one
                ' width.
                textSize = e.Graphics.MeasureString(Format(currentSaturationIndex, "0.00"), valuesFont, valueWidth, valueFormat)
                If valueWidth < textSize.Width Then valueWidth = CInt(textSize.Width)

                currentValues = currentValues & Format(PoolSettings.BackupGeometry.Length, "0.00") & vbCrLf
                textSize = e.Graphics.MeasureString(Format(PoolSettings.BackupGeometry.Length, "0.00"), valuesFont, valueWidth, valueFormat)
                If valueWidth < textSize.Width Then valueWidth = CInt(textSize.Width)

                If PoolSettings.SecondaryProfile.MainParameters.Temperature_Main = 1 Then
                    currentValues = currentValues & Format(Utilities.CelsiusToFahrenheit(PoolSettings.BackupGeometry.Width), "0") & PoolSettings.SpaceText & PoolSettings.ProductDescriptions(1) & vbCrLf
                    textSize = e.Graphics.MeasureString(Format(Utilities.CelsiusToFahrenheit(PoolSettings.BackupGeometry.Width), "0") & PoolSettings.SpaceText & PoolSettings.ProductDescriptions(1), valuesFont, valueWidth, valueFormat)
                    If valueWidth < textSize.Width Then valueWidth = CInt(textSize.Width)
                ElseIf PoolSettings.SecondaryProfile.MainParameters.Temperature_Main = 2 Then
                    currentValues = currentValues & Format(PoolSettings.BackupGeometry.Width, "0") & PoolSettings.SpaceText & PoolSettings.ProductDescriptions(2) & vbCrLf
                    textSize = e.Graphics.MeasureString(Format(PoolSettings.BackupGeometry.Width, "0.0") & PoolSettings.SpaceText & PoolSettings.ProductDescriptions(2), valuesFont, valueWidth, valueFormat)
                    If valueWidth < textSize.Width Then valueWidth = CInt(textSize.Width)
                End If

                currentValues = currentValues & Format(PoolSettings.BackupGeometry.Depth, "0") & PoolSettings.SpaceText & PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main) & vbCrLf
                textSize = e.Graphics.MeasureString(Format(PoolSettings.BackupGeometry.Depth, "0") & PoolSettings.SpaceText & PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main), valuesFont, valueWidth, valueFormat)
                If valueWidth < textSize.Width Then valueWidth = CInt(textSize.Width)

                currentValues = currentValues & Format(PoolSettings.BackupGeometry.Shape, "0") & PoolSettings.SpaceText & PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main) & vbCrLf
                textSize = e.Graphics.MeasureString(Format(PoolSettings.BackupGeometry.Shape, "0") & PoolSettings.SpaceText & PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main), valuesFont, valueWidth, valueFormat)
                If valueWidth < textSize.Width Then valueWidth = CInt(textSize.Width)

                currentValues = currentValues & Format(PoolSettings.BackupGeometry.Corners, "0") & PoolSettings.SpaceText & PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main) & vbCrLf
                textSize = e.Graphics.MeasureString(Format(PoolSettings.BackupGeometry.Corners, "0") & PoolSettings.SpaceText & PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main), valuesFont, valueWidth, valueFormat)
                If valueWidth < textSize.Width Then valueWidth = CInt(textSize.Width)

                currentValues = currentValues & Format(PoolSettings.BackupGeometry.Capacity, "0") & PoolSettings.SpaceText & PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main) & vbCrLf
                textSize = e.Graphics.MeasureString(Format(PoolSettings.BackupGeometry.Capacity, "0") & PoolSettings.SpaceText & PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main), valuesFont, valueWidth, valueFormat)
                If valueWidth < textSize.Width Then valueWidth = CInt(textSize.Width)

                ' 30 units of space separate the table from the blocks above it.
                yPos = yPos + 30

                ' Initial labels
                printText = initialTitle & initialLabels
                ' The label block's height is its line count plus one spare line. On overflow the
                ' form's warning panel shows a three-part localized message, its button takes
                ' focus, and the page ends. isWaterValuesPrinted stays False, so the whole table
                ' is tried again on the next page.
                remainingHeight = printHeight - yPos
                e.Graphics.MeasureString(printText, valuesFont, New SizeF(printWidth, printHeight), labelFormat, charsFitted, linesFilled)
                blockHeight = valuesFont.Height * (linesFilled + 1)
                valuesArea = New RectangleF(leftMargin, yPos, printWidth, remainingHeight)

                With MainPrintDocument.DefaultPageSettings
                    If yPos + blockHeight < printHeight Then
                        e.Graphics.DrawString(Mid(printText, minimumDose + 1, charsFitted), valuesFont, textBrush, valuesArea, labelFormat)
                        e.HasMorePages = False
                        minimumDose = 0
                    Else
                        WarningLabel.Text = Utilities.GetLocalizedString("T1396") & vbCrLf & Utilities.GetLocalizedString("T1397") & vbCrLf & Utilities.GetLocalizedString("T1398")
                        WarningPanel.Visible = True
                        WarningButton.Focus()
                        e.HasMorePages = True
                        GoTo PageDone
                    End If
                End With

                ' Current labels
                printText = currentTitle & currentLabels
                remainingHeight = printHeight - yPos
                ' The current labels go in the right half, from leftMargin + printWidth / 2,
                ' measured against half the width. The linesFilled found here is used below as the
                ' label row count for both value columns.
                e.Graphics.MeasureString(printText, valuesFont, New SizeF(printWidth / 2, printHeight), labelFormat, charsFitted, linesFilled)
                blockHeight = valuesFont.Height * (linesFilled + 1)
                rightValuesArea = New RectangleF(leftMargin + printWidth / 2, yPos, printWidth / 2, remainingHeight)

                With MainPrintDocument.DefaultPageSettings
                    If yPos + blockHeight < printHeight Then
                        e.Graphics.DrawString(Mid(printText, minimumDose + 1, charsFitted), valuesFont, textBrush, rightValuesArea, labelFormat)
                        e.HasMorePages = False
                        minimumDose = 0
                    Else
                        WarningLabel.Text = Utilities.GetLocalizedString("T1396") & vbCrLf & Utilities.GetLocalizedString("T1397") & vbCrLf & Utilities.GetLocalizedString("T1398")
                        WarningPanel.Visible = True
                        WarningButton.Focus()
                        e.HasMorePages = True
                        GoTo PageDone
                    End If
                End With

                ' Values start one line below their labels because each label block begins with
                ' its title line.
                yPos = yPos + valuesFont.Height

                ' Initial values column
                printText = initialValues
                remainingHeight = printHeight - yPos
                ' valueLines counts the lines the initial values wrap into. If this exceeds the
                ' label rows (label lines minus the title line), a localized note goes into
                ' lastSearchText for the correction section; otherwise the note is cleared.
                ' Example: 8 label lines leave 7 rows, so 8 value lines set the note.
                e.Graphics.MeasureString(printText, valuesFont, New SizeF(valueWidth + 70, printHeight), valueFormat, charsFitted, valueLines)
                blockHeight = valuesFont.Height * (linesFilled - 1)
                valuesArea = New RectangleF(leftMargin + labelWidth, yPos, valueWidth + 70, remainingHeight)

                With MainPrintDocument.DefaultPageSettings
                    If yPos + blockHeight < printHeight Then
                        e.Graphics.DrawString(Mid(printText, minimumDose + 1, charsFitted), valuesFont, textBrush, valuesArea, valueFormat)
                        If valueLines > linesFilled - 1 Then
                            lastSearchText = Utilities.GetLocalizedString("T1399") & vbCrLf & Utilities.GetLocalizedString("T1398")
                        Else
                            lastSearchText = ""
                        End If
                        e.HasMorePages = False
                        minimumDose = 0
                    Else
                        WarningLabel.Text = Utilities.GetLocalizedString("T1396") & vbCrLf & Utilities.GetLocalizedString("T1397") & vbCrLf & Utilities.GetLocalizedString("T1398")
                        WarningPanel.Visible = True
                        WarningButton.Focus()
                        e.HasMorePages = True
                        GoTo PageDone
                    End If
                End With

                ' Current values column
                printText = currentValues
                remainingHeight = printHeight - yPos
                blockHeight = valuesFont.Height * (linesFilled - 1)
                ' The current values column sits in the right half, offset by the same labelWidth,
                ' so it mirrors the initial column's position.
                valuesArea = New RectangleF(leftMargin + labelWidth + printWidth / 2, yPos, valueWidth + 70, remainingHeight)

                With MainPrintDocument.DefaultPageSettings
                    If yPos + blockHeight < printHeight Then
                        e.Graphics.DrawString(Mid(printText, minimumDose + 1, charsFitted), valuesFont, textBrush, valuesArea, valueFormat)
                        ' yPos advances by the label row count, and only now is the table marked
                        ' printed.
                        yPos = yPos + valuesFont.Height * (linesFilled - 1)
                        isWaterValuesPrinted = True
                        e.HasMorePages = False
                        minimumDose = 0
                    Else
                        WarningLabel.Text = Utilities.GetLocalizedString("T1396") & vbCrLf & Utilities.GetLocalizedString("T1397") & vbCrLf & Utilities.GetLocalizedString("T1398")
                        WarningPanel.Visible = True
                        WarningButton.Focus()
                        e.HasMorePages = True
                        GoTo PageDone
                    End If
                End With

            End If

        End If

        leftFormat = New StringFormat(StringFormatFlags.LineLimit)
        leftFormat.Alignment = StringAlignment.Near

        ' Correction notes
        If Not isPrinting And (correctionMode <> "" Or lastSearchText <> "") Then

            rowIndex = 1
            itemIndex = 1

            correctionFont = New Font(PoolSettings.CurrentOptions.Category, PoolSettings.CurrentOptions.CategorySize + 3, FontStyle.Bold)
            ' A gap of 1.5 correction-font lines separates the notes from the blocks above.
            yPos = CInt(yPos + correctionFont.Height * 1.5)

            ' With both texts present, the wrap note comes first, then an empty line, then the
            ' trimmed correction text. The note alone prints by itself; otherwise the correction
            ' text is used.
            If lastSearchText.Trim() <> "" And correctionMode.Trim() <> "" Then
                printText = lastSearchText & vbCrLf & vbCrLf & correctionMode.Trim()
            ElseIf lastSearchText.Trim() <> "" And correctionMode.Trim() = "" Then
                printText = lastSearchText
            Else
                printText = correctionMode.Trim()
            End If

            remainingHeight = printHeight - yPos
            e.Graphics.MeasureString(printText, correctionFont, New SizeF(printWidth, printHeight), leftFormat, charsFitted, linesFilled)
            blockHeight = correctionFont.Height * (linesFilled + 1)
            correctionArea = New RectangleF(leftMargin, yPos, printWidth, remainingHeight)

            With MainPrintDocument.DefaultPageSettings
                If yPos + blockHeight < printHeight Then
                    e.Graphics.DrawString(Mid(printText, minimumDose + 1, charsFitted), correctionFont, textBrush, correctionArea, leftFormat)
                    yPos = yPos + correctionFont.Height * linesFilled
                    ' Clearing lastSearchText keeps the wrap note from carrying over into the
                    ' notes of a later job.
                    lastSearchText = ""
                    isPrinting = True
                    e.HasMorePages = False
                    minimumDose = 0
                Else
                    e.HasMorePages = True
                    GoTo PageDone
                End If
            End With

        End If

        ' Products
        textAreas = New Object(10) {}
        ' Product names use the base category size + 3 in bold, italic and underline. Category
        ' lines use + 2, and all other product text uses the base size.
        productFont = New Font(PoolSettings.CurrentOptions.Category, PoolSettings.CurrentOptions.CategorySize + 3, FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline)
        brandFont = New Font(PoolSettings.CurrentOptions.Category, PoolSettings.CurrentOptions.CategorySize + 2, FontStyle.Regular)
        detailFont = New Font(PoolSettings.CurrentOptions.Category, PoolSettings.CurrentOptions.CategorySize, FontStyle.Regular)

        ' Rows run from the saved CurrentPage to rowCount and sections from FirstPage to 6. A
        ' saved row above rowCount skips the loop, and the page goes straight to the notices.
        For rowIndex = CurrentPage To rowCount

            For itemIndex = FirstPage To 6

                Select Case itemIndex

                    Case 1
                        ' The 1.5-line gap is added before the Name test, so a row with a blank
                        ' Name still moves yPos down.
                        yPos = CInt(yPos + productFont.Height * 1.5)
                        If Trim(PoolSettings.ProductDetailList(rowIndex).Name) <> "" Then
                            printText = PoolSettings.ProductDetailList(rowIndex).Name.Trim()
                            remainingHeight = printHeight - yPos
                            e.Graphics.MeasureString(printText, productFont, New SizeF(printWidth, printHeight), leftFormat, charsFitted, linesFilled)
                            ' As in every block here, the fit test reserves one spare line beyond
                            ' the measured lines, while yPos advances only by the measured lines.
                            blockHeight = productFont.Height * (linesFilled + 1)
                            textAreas(1) = New RectangleF(leftMargin, yPos, printWidth, remainingHeight)
                            With MainPrintDocument.DefaultPageSettings
                                If yPos + blockHeight < printHeight Then
                                    e.Graphics.DrawString(Mid(printText, minimumDose + 1, charsFitted), productFont, textBrush, textAreas(1), leftFormat)
                                    yPos = yPos + productFont.Height * linesFilled
                                    e.HasMorePages = False
                                    minimumDose = 0
                                Else
                                    e.HasMorePages = True
                                    GoTo PageDone
                                End If
                            End With
                        End If

                    Case 2
                        If Trim(PoolSettings.ProductDetailList(rowIndex).Category) <> "" Then
                            ' Category prints with its localized label in the larger brand font.
                            printText = Utilities.GetLocalizedString("T1360") & PoolSettings.SpaceText & PoolSettings.ProductDetailList(rowIndex).Category.Trim() & vbCrLf
                            remainingHeight = printHeight - yPos
                            e.Graphics.MeasureString(printText, brandFont, New SizeF(printWidth, printHeight), leftFormat, charsFitted, linesFilled)
                            blockHeight = brandFont.Height * (linesFilled + 1)
                            textAreas(2) = New RectangleF(leftMargin, yPos, printWidth, remainingHeight)
                            With MainPrintDocument.DefaultPageSettings
                                If yPos + blockHeight < printHeight Then
                                    e.Graphics.DrawString(Mid(printText, minimumDose + 1, charsFitted), brandFont, textBrush, textAreas(2), leftFormat)
                                    yPos = yPos + brandFont.Height * linesFilled
                                    e.HasMorePages = False
                                    minimumDose = 0
                                Else
                                    e.HasMorePages = True
                                    GoTo PageDone
                                End If
                            End With
                        End If

                    Case 3
                        If Trim(PoolSettings.ProductDetailList(rowIndex).Brand) <> "" Then
                            ' Brand is tested in trimmed form but printed as stored.
                            printText = PoolSettings.ProductDetailList(rowIndex).Brand & vbCrLf
                            remainingHeight = printHeight - yPos
                            e.Graphics.MeasureString(printText, detailFont, New SizeF(printWidth, printHeight), leftFormat, charsFitted, linesFilled)
                            blockHeight = detailFont.Height * (linesFilled + 1)
                            textAreas(3) = New RectangleF(leftMargin, yPos, printWidth, remainingHeight)
                            With MainPrintDocument.DefaultPageSettings
                                If yPos + blockHeight < printHeight Then
                                    e.Graphics.DrawString(Mid(printText, minimumDose + 1, charsFitted), detailFont, textBrush, textAreas(3), leftFormat)
                                    yPos = yPos + detailFont.Height * linesFilled
                                    e.HasMorePages = False
                                    minimumDose = 0
                                Else
                                    e.HasMorePages = True
                                    GoTo PageDone
                                End If
                            End With
                        End If

                    Case 4
                        printText = ""
                        ' Usage selects the wording. A blank Usage prints the T1361 line only when
                        ' Description2 is not empty, because for strings VB treats <> Nothing like
                        ' <> "".
                        If Trim(PoolSettings.ProductDetailList(rowIndex).Usage) = "" Then
                            If PoolSettings.ProductDetailList(rowIndex).Description2 <> Nothing Then
                                printText = Utilities.GetLocalizedString("T1361") & PoolSettings.SpaceText & PoolSettings.ProductDetailList(rowIndex).Description2 & vbCrLf
                            End If
                        ElseIf CInt(PoolSettings.ProductDetailList(rowIndex).Usage) <= 5 Then
                            printText = Utilities.GetLocalizedString("T1362") & PoolSettings.SpaceText & PoolSettings.ProductDetailList(rowIndex).Description2 & vbCrLf
                            ' When pageFlags is True for the row, only the first line is printed.
                            ' Otherwise the dose line reads Usage, " x ", then Storage, for
                            ' example "3 x 2 kg", followed by Disposal with its label when
                            ' Disposal is not blank.
                            If Not pageFlags(rowIndex) Then
                                printText = printText & PoolSettings.ProductDetailList(rowIndex).Warning & vbCrLf
                                printText = printText & Utilities.GetLocalizedString("T1361") & PoolSettings.SpaceText & PoolSettings.ProductDetailList(rowIndex).Usage & " x " & PoolSettings.ProductDetailList(rowIndex).Storage
                                If Trim(PoolSettings.ProductDetailList(rowIndex).Disposal) <> "" Then
                                    printText = printText & PoolSettings.SpaceText & Utilities.GetLocalizedString("T1363") & PoolSettings.SpaceText & PoolSettings.ProductDetailList(rowIndex).Disposal & vbCrLf
                                Else
                                    printText &= vbCrLf
                                End If
                                ' The row's own unrealistic-dose note is appended when the row is
                                ' marked in rowSelected.
                                If rowSelected(rowIndex) Then
                                    printText = printText & vbCrLf & PoolSettings.ProductDetailList(rowIndex).Signal
                                End If
                            End If
                        ElseIf CInt(PoolSettings.ProductDetailList(rowIndex).Usage) > 5 Then
                            ' Usage above 5 prints the T1364 line, followed by Warning and
                            ' Statement instead of the dose and Disposal lines.
                            printText = Utilities.GetLocalizedString("T1364") & PoolSettings.SpaceText & PoolSettings.ProductDetailList(rowIndex).Description2 & vbCrLf
                            If Not pageFlags(rowIndex) Then
                                printText = printText & PoolSettings.ProductDetailList(rowIndex).Warning & vbCrLf
                                printText = printText & PoolSettings.ProductDetailList(rowIndex).Statement & vbCrLf
                                If rowSelected(rowIndex) Then
                                    printText = printText & vbCrLf & PoolSettings.ProductDetailList(rowIndex).Signal
                                End If
                            End If
                        End If

                        ' A row that built no text skips this block and its spacing.
                        If printText.Trim() <> "" Then
                            remainingHeight = printHeight - yPos
                            e.Graphics.MeasureString(printText, detailFont, New SizeF(printWidth, printHeight), leftFormat, charsFitted, linesFilled)
                            blockHeight = detailFont.Height * (linesFilled + 1)
                            textAreas(4) = New RectangleF(leftMargin, yPos, printWidth, remainingHeight)
                            With MainPrintDocument.DefaultPageSettings
                                If yPos + blockHeight < printHeight Then
                                    e.Graphics.DrawString(Mid(printText, minimumDose + 1, charsFitted), detailFont, textBrush, textAreas(4), leftFormat)
                                    yPos = yPos + detailFont.Height * linesFilled
                                    e.HasMorePages = False
                                    minimumDose = 0
                                Else
                                    e.HasMorePages = True
                                    GoTo PageDone
                                End If
                            End With
                        End If

                    Case 5
                        printText = ""
                        Try
                            ' Handling prints only for rows where neither pageFlags nor
                            ' rowSelected is set. And and AndAlso share one precedence level and
                            ' group left to right, so the Handling test short-circuits only after
                            ' both flag tests. An overflow still leaves this block through the
                            ' GoTo.
                            If Not pageFlags(rowIndex) And Not rowSelected(rowIndex) AndAlso Trim(PoolSettings.ProductDetailList(rowIndex).Handling) <> "" Then
                                printText = PoolSettings.ProductDetailList(rowIndex).Handling & vbCrLf
                                remainingHeight = printHeight - yPos
                                e.Graphics.MeasureString(printText, detailFont, New SizeF(printWidth, printHeight), leftFormat, charsFitted, linesFilled)
                                blockHeight = detailFont.Height * (linesFilled + 1)
                                textAreas(5) = New RectangleF(leftMargin, yPos, printWidth, remainingHeight)
                                With MainPrintDocument.DefaultPageSettings
                                    If yPos + blockHeight < printHeight Then
                                        e.Graphics.DrawString(Mid(printText, minimumDose + 1, charsFitted), detailFont, textBrush, textAreas(5), leftFormat)
                                        yPos = yPos + detailFont.Height * linesFilled
                                        e.HasMorePages = False
                                        minimumDose = 0
                                    Else
                                        e.HasMorePages = True
                                        GoTo PageDone
                                    End If
                                End With
                            End If
                        Catch ex As Exception
                        End Try

                    Case 6
                        printText = ""
                        ' Any exception inside this Try, for example from the catalog lookup, is
                        ' swallowed, and this section prints nothing for the row.
                        Try
                            ' Case 6 applies the same two flags as case 5. The last row prints
                            ' only its Hazard text.
                            If Not pageFlags(rowIndex) And Not rowSelected(rowIndex) Then
                                If rowCount > rowIndex Then
                                    ' Looks up the next row's brand among catalog brands 1 to
                                    ' CalciumIncreaserCount. The retest line can only follow the waiting text
                                    ' when no match is found.
                                    For brandIndex = 1 To CInt(PoolSettings.CurrentCounters.CalciumIncreaserCount)
                                        If PoolSettings.ProductDetailList(rowIndex + 1).Category = PoolSettings.CatalogStore.CalciumIncreasers(brandIndex).BrandName Then
                                            brandFound = True
                                            Exit For
                                        End If
                                    Next
                                    If Not brandFound Then
                                        printText = PoolSettings.ProductDetailList(rowIndex).Hazard & vbCrLf
                                        ' The retest line is skipped when BackupGeometry has
                                        ' higher alkalinity and hardness than PoolShape and a pH
                                        ' above MaxPh. Otherwise it still needs a pH or
                                        ' alkalinity difference and non-empty RetestText.
                                        If Not (PoolSettings.BackupGeometry.Shape > PoolSettings.PoolShape.Shape And PoolSettings.BackupGeometry.Length > CSng(PoolSettings.Limits.MaxPh) And PoolSettings.BackupGeometry.Depth > PoolSettings.PoolShape.Depth) Then
                                            If (PoolSettings.PoolShape.Length <> PoolSettings.BackupGeometry.Length Or PoolSettings.PoolShape.Shape <> PoolSettings.BackupGeometry.Shape) AndAlso Trim(PoolSettings.ProductDetailList(rowIndex).Symbol) <> "" Then
                                                printText = printText & Utilities.GetLocalizedString("T1365") & PoolSettings.SpaceText & PoolSettings.ProductDetailList(rowIndex).Symbol & vbCrLf
                                            End If
                                        End If
                                    Else
                                        printText = PoolSettings.ProductDetailList(rowIndex).Hazard & vbCrLf
                                    End If
                                    ' brandFound is cleared after each check, so the next row's
                                    ' search starts from False.
                                    brandFound = False
                                ElseIf rowCount = rowIndex Then
                                    printText = PoolSettings.ProductDetailList(rowIndex).Hazard & vbCrLf
                                End If
                            End If

                            If printText.Trim() <> "" Then
                                remainingHeight = printHeight - yPos
                                e.Graphics.MeasureString(printText, detailFont, New SizeF(printWidth, printHeight), leftFormat, charsFitted, linesFilled)
                                blockHeight = detailFont.Height * (linesFilled + 1)
                                textAreas(6) = New RectangleF(leftMargin, yPos, printWidth, remainingHeight)
                                With MainPrintDocument.DefaultPageSettings
                                    If yPos + blockHeight < printHeight Then
                                        e.Graphics.DrawString(Mid(printText, minimumDose + 1, charsFitted), detailFont, textBrush, textAreas(6), leftFormat)
                                        yPos = yPos + detailFont.Height * linesFilled
                                        e.HasMorePages = False
                                        minimumDose = 0
                                    Else
                                        e.HasMorePages = True
                                        GoTo PageDone
                                    End If
                                End With
                            End If
                        Catch ex As Exception
                        End Try

                End Select

            Next

            ' Only the resumed row starts at the saved section; every row after it starts at
            ' section 1.
            FirstPage = 1

        Next

        ' Notices
        If PoolSettings.CurrentOptions.CategorySize > 16 Then
            footerFontSize = CInt(PoolSettings.CurrentOptions.CategorySize - 6)
        ElseIf PoolSettings.CurrentOptions.CategorySize > 14 Then
            footerFontSize = CInt(PoolSettings.CurrentOptions.CategorySize - 4)
        ElseIf PoolSettings.CurrentOptions.CategorySize >= 10 Then
            footerFontSize = CInt(PoolSettings.CurrentOptions.CategorySize - 2)
        ElseIf PoolSettings.CurrentOptions.CategorySize >= 9 Then
            footerFontSize = CInt(PoolSettings.CurrentOptions.CategorySize - 1)
        ElseIf PoolSettings.CurrentOptions.CategorySize < 9 Then
            footerFontSize = CInt(PoolSettings.CurrentOptions.CategorySize)
        End If

        noticeTitleFont = New Font(PoolSettings.CurrentOptions.Category, footerFontSize, FontStyle.Underline)
        noticeFont = New Font(PoolSettings.CurrentOptions.Category, footerFontSize, FontStyle.Regular)

        ' One detail-font line separates the products from the notices.
        yPos = yPos + detailFont.Height

        ' Notices follow only when there is at least one product row.
        If rowCount > 0 Then

            If Not isPreviewVisible Then

                ' The fit test measures the title and the body together but draws only the title.
                ' The title is therefore placed only when room for the whole notice is left, and
                ' it advances yPos by one line.
                printText = Utilities.GetLocalizedString("T1400") & vbCrLf & Utilities.GetLocalizedString("T1401", "|1", Application.ProductName) & PoolSettings.SpaceText & Utilities.GetLocalizedString("T1402")
                noticeTitle = Utilities.GetLocalizedString("T1400")
                remainingHeight = printHeight - yPos
                e.Graphics.MeasureString(printText, noticeTitleFont, New SizeF(printWidth, printHeight), leftFormat, charsFitted, linesFilled)
                blockHeight = noticeTitleFont.Height * (linesFilled + 1)
                textAreas(7) = New RectangleF(leftMargin, yPos, printWidth, remainingHeight)
                With MainPrintDocument.DefaultPageSettings
                    If yPos + blockHeight < printHeight Then
                        e.Graphics.DrawString(Mid(noticeTitle, minimumDose + 1, charsFitted), noticeTitleFont, textBrush, textAreas(7), leftFormat)
                        yPos = yPos + noticeTitleFont.Height * 1
                        e.HasMorePages = False
                        minimumDose = 0
                    Else
                        e.HasMorePages = True
                        GoTo PageDone
                    End If
                End With

                ' isPreviewVisible is set only after the body is drawn, so if the body does not
                ' fit, the title and body are both attempted again on the next page.
                printText = Utilities.GetLocalizedString("T1401", "|1", Application.ProductName) & PoolSettings.SpaceText & Utilities.GetLocalizedString("T1402")
                remainingHeight = printHeight - yPos
                e.Graphics.MeasureString(printText, noticeFont, New SizeF(printWidth, printHeight), leftFormat, charsFitted, linesFilled)
                blockHeight = noticeFont.Height * (linesFilled + 1)
                textAreas(8) = New RectangleF(leftMargin, yPos, printWidth, remainingHeight)
                With MainPrintDocument.DefaultPageSettings
                    If yPos + blockHeight < printHeight Then
                        e.Graphics.DrawString(Mid(printText, minimumDose + 1, charsFitted), noticeFont, textBrush, textAreas(8), leftFormat)
                        yPos = yPos + noticeFont.Height * linesFilled
                        e.HasMorePages = False
                        isPreviewVisible = True
                        minimumDose = 0
                    Else
                        e.HasMorePages = True
                        GoTo PageDone
                    End If
                End With

            End If

            ' This notice is rebuilt on each pass through the notices, has no printed flag, and is
            ' the last block of the report.
            printText = Utilities.GetLocalizedString("T1403")
            ' The filter note is added only when pH or alkalinity differ between PoolShape and
            ' BackupGeometry. A filter type below 3 selects T1405; any other selects T1404.
            If PoolSettings.PoolShape.Length <> PoolSettings.BackupGeometry.Length Or PoolSettings.PoolShape.Shape <> PoolSettings.BackupGeometry.Shape Then
                If PoolSettings.CustomerProfiles(CInt(App.Forms.PoolChemistryForm.nudPoolDescription.Value)).Filter < 3 Then
                    printText = printText & PoolSettings.SpaceText & Utilities.GetLocalizedString("T1405")
                Else
                    printText = printText & PoolSettings.SpaceText & Utilities.GetLocalizedString("T1404")
                End If
            End If

            remainingHeight = printHeight - yPos
            e.Graphics.MeasureString(printText, noticeFont, New SizeF(printWidth, printHeight), leftFormat, charsFitted, linesFilled)
            blockHeight = noticeFont.Height * (linesFilled + 1)
            textAreas(9) = New RectangleF(leftMargin, yPos, printWidth, remainingHeight)
            With MainPrintDocument.DefaultPageSettings
                If yPos + blockHeight < printHeight Then
                    e.Graphics.DrawString(Mid(printText, minimumDose + 1, charsFitted), noticeFont, textBrush, textAreas(9), leftFormat)
                    yPos = yPos + noticeFont.Height * linesFilled
                    e.HasMorePages = False
                    minimumDose = 0
                Else
                    e.HasMorePages = True
                    GoTo PageDone
                End If
            End With

        End If

PageDone:
        ' Saves the resume point for the next page. After an overflow in the product loop,
        ' rowIndex and itemIndex name the section that did not fit, so the next page starts with
        ' it. When both loops run to the end, For leaves rowIndex at rowCount + 1 and itemIndex at
        ' 7. A jump taken before the product loop passes on 0, or 1 once the correction block has
        ' run, so the next page's products start with the first one.
        CurrentPage = rowIndex
        FirstPage = itemIndex

        ' This runs on every page, so at the end of a job ButtonSecond is enabled only when the
        ' final page number is above 1. ButtonThird is disabled in both cases.
        If PoolSettings.LastSaveTicks > 1 Then
            ButtonSecond.Enabled = True
            ButtonThird.Enabled = False
        Else
            ButtonSecond.Enabled = False
            ButtonThird.Enabled = False
        End If

        ' Page number
        pageNumberX = CInt(leftMargin + printWidth / 2)
        ' The page number sits below the printable area, one sixth of the bottom margin down,
        ' starting at the horizontal middle. Example: topMargin 100, printHeight 900 and
        ' bottomMargin 100 give y = CInt(1016.67) = 1017.
        pageNumberY = CInt(printHeight + topMargin + bottomMargin / 6)
        pageNumberFont = New Font("Arial", 10)
        e.Graphics.DrawString(CStr(PoolSettings.LastSaveTicks), pageNumberFont, Brushes.Black, pageNumberX, pageNumberY)

        ' Footer on the last page
        If Not e.HasMorePages Then
            logoLeft = CInt((printWidth + leftMargin + rightMargin) / 2 - 18)
            copyrightLeft = logoLeft + 42
            copyrightTop = yPos + 33
            footerFont = New Font("Arial", 9)
            e.Graphics.DrawImage(BannerPicture.Image, logoLeft, yPos + 15, 36, 36)
            e.Graphics.DrawString("©" & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0000") & PoolSettings.SpaceText & Application.ProductVersion & PoolSettings.SpaceText & "", footerFont, Brushes.Black, copyrightLeft, copyrightTop)
            ' The status label shows "1 / N", where N is the page count reached, and the wait
            ' cursor and wait label are cleared.
            PrintPreview.UseWaitCursor = False
            LabelRight.Text = "1 / " & CStr(PoolSettings.LastSaveTicks)
            WaitLabel.Visible = False
        End If

        App.Forms.MainForm3.Refresh()

        ' Every path, overflow jumps included, reaches this call. Fonts, the pen and the brush for
        ' sections not reached on this page are still Nothing when they are passed.
        DisposePageResources(headerFont, italicHeaderFont, normalHeaderFont, boldHeaderFont, dateFont, boxFont, valuesFont, _
                             correctionFont, productFont, brandFont, detailFont, noticeTitleFont, noticeFont, pageNumberFont, _
                             footerFont, boxPen, accentBrush)

    End Sub

#End Region ' Print

End Class
