' Lets the user choose which product groups and which table columns to print, then prints a
' product table with an optional multi-line page header on the first page. LoadOptions copies
' PoolSettings.CurrentOptions into the check boxes and SaveOptions copies them back. The print
' handlers read only CurrentOptions and never the check boxes, so options must be saved before
' Document.Print is called. Document.Print raises Document_BeginPrint once to reset the
' class-level cursors, then Document_PrintPage once per page; between pages PrintPage keeps its
' place in the six product index fields, _pageNumber, _newPage and _rowHeight. The page setup and
' font buttons change margins, printer and font in CurrentOptions and write the record back with
' FilePut at once.
Imports System.Drawing.Printing

Partial Public Class PrintOptionsDialog5

#Region "Data initialisation"

    ''' <summary>
    ''' _totalWidth is set once per print job in Document_BeginPrint to the paper width minus the
    ''' left and right margins. PrintPage scales column widths against it. _rowCount counts the
    ''' table rows drawn since BeginPrint reset it. Both are Short, so they hold values up to 32767.
    ''' </summary>
    Dim _totalWidth, _rowCount As Short
    ''' <summary>
    ''' True means the next product row must be preceded by the grey column-title row. BeginPrint
    ''' sets it for the first page and every page break sets it again. PrintPage clears it after
    ''' drawing the title row, so the title row appears once per page however many product groups
    ''' share that page.
    ''' </summary>
    Dim _newPage As Boolean
    ''' <summary>
    ''' Starts at 1 in BeginPrint and rises by one at each page break. Only page 1 can get the
    ''' company header, and only on page 1 are the column positions measured; later pages start the
    ''' table at the top margin.
    ''' </summary>
    Dim _pageNumber As Short
    ''' <summary>
    ''' Text drawn in bold just above the column-title row each time that row is drawn.
    ''' </summary>
    Dim _tableTitle As String

    ''' <summary>
    ''' Left edges and widths of the shown columns. They are filled in order on page 1 only and
    ''' reused on every later page. They are indexed by position among the shown columns, not by
    ''' column number: with only columns 0, 2 and 4 shown, index 1 holds column 2. Each name gets
    ''' its own list, because As New creates one instance per declared variable.
    ''' </summary>
    Dim _columnLefts, _columnWidths As New ArrayList
    ''' <summary>
    ''' Height of the last thing drawn in the table, either the title row or a product row.
    ''' PrintPage adds it to yPos at the start of the next row and uses it for the first fit test on
    ''' a page, so its value must survive from one PrintPage call to the next.
    ''' </summary>
    Dim _rowHeight As Short

    ''' <summary>
    ''' One resume cursor per product group, each used directly as the For loop variable in
    ''' PrintPage; this one walks CatalogStore.PhReducers. When a page fills, the loop returns with
    ''' the field still pointing at the row not yet printed, so the next page continues there. When
    ''' a group finishes, the field ends at its count plus one and that group's loop runs no
    ''' iterations on later pages. BeginPrint resets all six cursors to 1.
    ''' </summary>
    Dim _phMinIndex As Integer
    ''' <summary>
    ''' Cursor into CatalogStore.PhIncreasers, used when ShowHeaders is set.
    ''' </summary>
    Dim _phPlusIndex As Integer
    ''' <summary>
    ''' Cursor into CatalogStore.AlkalinityReducers, used when ShowLabels is set.
    ''' </summary>
    Dim _taMinIndex As Integer
    ''' <summary>
    ''' Cursor into CatalogStore.AlkalinityIncreasers, used when ShowMarks is set.
    ''' </summary>
    Dim _taPlusIndex As Integer
    ''' <summary>
    ''' Cursor into CatalogStore.CalciumIncreasers, used when ShowBars is set.
    ''' </summary>
    Dim _chPlusIndex As Integer
    ''' <summary>
    ''' Cursor into CatalogStore.CyanuricIncreasers, used when ShowLines is set.
    ''' </summary>
    Dim _caPlusIndex As Integer

#End Region

#Region "Declarations"

    Public _hasChanges As Boolean = False

    ''' <summary>
    ''' _leftFormat and _centerFormat are rebuilt in BeginPrint for every print job. PrintPage uses
    ''' the left one for product cells and the centred one for column titles. Both centre text
    ''' vertically and cut overlong text with an ellipsis, so a cell's text stays inside its
    ''' rectangle.
    ''' </summary>
    Private _leftFormat As StringFormat
    Private _centerFormat As StringFormat

    Public textGrid(,) As String

#End Region

#Region "Procedures"

    ''' <summary>
    ''' Checks the six product-group boxes. It does not touch SelectAllProductsCheck, so calling it
    ''' from that box's CheckedChanged handler does not re-enter the handler.
    ''' </summary>
    Private Sub CheckAllProducts()
        PhPlusCheck.Checked = True
        PhMinCheck.Checked = True
        TaPlusCheck.Checked = True
        TaMinCheck.Checked = True
        ChPlusCheck.Checked = True
        CaPlusCheck.Checked = True
    End Sub

    ''' <summary>
    ''' Clears the six product-group boxes. With none of them saved as checked, PrintPage skips
    ''' every group loop and prints only the optional page header.
    ''' </summary>
    Private Sub UncheckAllProducts()
        PhPlusCheck.Checked = False
        PhMinCheck.Checked = False
        TaPlusCheck.Checked = False
        TaMinCheck.Checked = False
        ChPlusCheck.Checked = False
        CaPlusCheck.Checked = False
    End Sub

    ''' <summary>
    ''' Checks the six column boxes. ChemicalNameCheck is set before ConcentrationCheck, so when
    ''' ConcentrationCheck's handler runs it finds the chemical-name box already checked, and the
    ''' linked handlers change nothing further.
    ''' </summary>
    Private Sub CheckAllItems()
        BrandCheck.Checked = True
        DescriptionCheck.Checked = True
        ChemicalNameCheck.Checked = True
        ConcentrationCheck.Checked = True
        AppearanceCheck.Checked = True
        InfoPlusCheck.Checked = True
    End Sub

    ''' <summary>
    ''' ConcentrationCheck is cleared before ChemicalNameCheck. When ChemicalNameCheck's handler
    ''' then clears ConcentrationCheck, that box is already false, so no further event follows. With
    ''' every item box saved as cleared, columnCount is 0 in PrintPage and no column is laid out or
    ''' drawn.
    ''' </summary>
    Private Sub UncheckAllItems()
        BrandCheck.Checked = False
        DescriptionCheck.Checked = False
        ConcentrationCheck.Checked = False
        ChemicalNameCheck.Checked = False
        AppearanceCheck.Checked = False
        InfoPlusCheck.Checked = False
    End Sub

    ''' <summary>
    ''' Copies every box into CurrentOptions, in memory only; ApplyButton_Click follows it with
    ''' FilePut to persist the record. HeaderCheck goes to ShowLegend. The product boxes PhPlus,
    ''' PhMin, TaPlus, TaMin, ChPlus and CaPlus go to ShowHeaders, ShowFooters, ShowMarks,
    ''' ShowLabels, ShowBars and ShowLines. The item boxes go to ShowPoints, ShowBoxes, ShowShading,
    ''' ShowHighlights, ShowMargins and ShowWatermark. This pairing must match LoadOptions, the
    ''' change test in ApplyButton_Click and the fields PrintPage reads.
    ''' </summary>
    Private Sub SaveOptions()
        PoolSettings.CurrentOptions.ShowLegend = HeaderCheck.Checked
        PoolSettings.CurrentOptions.ShowHeaders = PhPlusCheck.Checked
        PoolSettings.CurrentOptions.ShowFooters = PhMinCheck.Checked
        PoolSettings.CurrentOptions.ShowMarks = TaPlusCheck.Checked
        PoolSettings.CurrentOptions.ShowLabels = TaMinCheck.Checked
        PoolSettings.CurrentOptions.ShowBars = ChPlusCheck.Checked
        PoolSettings.CurrentOptions.ShowLines = CaPlusCheck.Checked
        PoolSettings.CurrentOptions.ShowPoints = BrandCheck.Checked
        PoolSettings.CurrentOptions.ShowBoxes = DescriptionCheck.Checked
        PoolSettings.CurrentOptions.ShowShading = ChemicalNameCheck.Checked
        PoolSettings.CurrentOptions.ShowHighlights = ConcentrationCheck.Checked
        PoolSettings.CurrentOptions.ShowMargins = AppearanceCheck.Checked
        PoolSettings.CurrentOptions.ShowWatermark = InfoPlusCheck.Checked

    End Sub

    ''' <summary>
    ''' Reverse of SaveOptions. Setting Checked raises CheckedChanged, so the chemical-name and
    ''' concentration handlers run during loading. ChemicalNameCheck is set first. If the stored
    ''' ShowShading is False while ShowHighlights is True, setting ConcentrationCheck then forces
    ''' ChemicalNameCheck back on. The dialog then differs from CurrentOptions, so ApplyButton_Click
    ''' sees a change and saves ShowShading as True.
    ''' </summary>
    Private Sub LoadOptions()
        HeaderCheck.Checked = PoolSettings.CurrentOptions.ShowLegend
        PhPlusCheck.Checked = PoolSettings.CurrentOptions.ShowHeaders
        PhMinCheck.Checked = PoolSettings.CurrentOptions.ShowFooters
        TaPlusCheck.Checked = PoolSettings.CurrentOptions.ShowMarks
        TaMinCheck.Checked = PoolSettings.CurrentOptions.ShowLabels
        ChPlusCheck.Checked = PoolSettings.CurrentOptions.ShowBars
        CaPlusCheck.Checked = PoolSettings.CurrentOptions.ShowLines
        BrandCheck.Checked = PoolSettings.CurrentOptions.ShowPoints
        DescriptionCheck.Checked = PoolSettings.CurrentOptions.ShowBoxes
        ChemicalNameCheck.Checked = PoolSettings.CurrentOptions.ShowShading
        ConcentrationCheck.Checked = PoolSettings.CurrentOptions.ShowHighlights
        AppearanceCheck.Checked = PoolSettings.CurrentOptions.ShowMargins
        InfoPlusCheck.Checked = PoolSettings.CurrentOptions.ShowWatermark
    End Sub

    ''' <summary>
    ''' Returns True only when every check box in ChemicalsGroup is checked, apart from one named
    ''' CheckSelAllNoneProd; it returns False at the first unchecked box. An empty group returns
    ''' True. The For Each casts each child control to CheckBox, so every control in the group must
    ''' be a CheckBox.
    ''' </summary>
    Private Function AllProductsChecked() As Boolean

        For Each chk As CheckBox In ChemicalsGroup.Controls
            If chk.Name = "CheckSelAllNoneProd" Then
                Continue For
            End If
            If Not chk.Checked Then Return (False)
        Next

        Return(True)

    End Function

    ''' <summary>
    ''' Same test over ItemsGroup, skipping a box named CheckSelAllNoneItems. The Load handler uses
    ''' it to start the item select-all box checked when every item box already is.
    ''' </summary>
    Private Function AllItemsChecked() As Boolean

        For Each chk As CheckBox In ItemsGroup.Controls
            If chk.Name = "CheckSelAllNoneItems" Then
                Continue For
            End If
            If Not chk.Checked Then Return (False)
        Next

        Return(True)

    End Function

#End Region

#Region "Events"

    ''' <summary>
    ''' Closes without saving check states or printing. Changes made through the page setup or font
    ''' buttons stay in CurrentOptions and in the settings file, because those buttons write them at
    ''' once.
    ''' </summary>
    Private Sub CancelButton_Click _
                    (ByVal sender As System.Object, ByVal e As System.EventArgs) _
                    Handles CancelButton.Click

        ' On a form shown modally, this value is what the caller's ShowDialog returns.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    ''' <summary>
    ''' Sizes the form around its controls, fills in the localized captions, loads the saved check
    ''' states, syncs the two select-all boxes and applies the stored margins to Document.
    ''' LoadOptions must run before the AllProductsChecked and AllItemsChecked tests, because those
    ''' tests read the loaded states.
    ''' </summary>
    Private Sub PrintOptionsDialog5_Load _
                    (ByVal sender As System.Object, ByVal e As System.EventArgs) _
                    Handles MyBase.Load

        ' The caption height from Utilities.GetCaptionHeight is removed from the vertical frame
        ' before it is halved.
        Dim captionHeight As Integer = Utilities.GetCaptionHeight()
        Dim borderHeight As Integer
        Dim borderWidth, frameHeight, formWidth, formHeight As Integer

        ' Width of one side border, rounded into an Integer: a form 416 wide with a client area
        ' 400 wide gives 8.
        borderWidth = (Me.Width - Me.ClientSize.Width) / 2

        ' Height of one horizontal border, excluding the caption: height 300, client height 254
        ' and caption 30 give (300 - 254 - 30) / 2 = 8.
        borderHeight = (Me.Height - Me.ClientSize.Height - captionHeight) _
                        / 2

        ' Total vertical non-client size; with the numbers above, 30 + 2 * 8 = 46.
        frameHeight = captionHeight + 2 * borderHeight

        ' Width that leaves the same gap to the right of ChemicalsGroup as to its left: Left 12,
        ' Width 380 and borders of 8 give 24 + 380 + 16 = 420.
        formWidth = 2 * ChemicalsGroup.Left + ChemicalsGroup.Width + 2 * borderWidth

        ' Height that ends half a button height below ApplyButton: Top 300, Height 24 and a frame
        ' of 46 give 300 + 36 + 46 = 382. The Double result is rounded when stored in the Integer.
        formHeight = ApplyButton.Top + 1.5 * ApplyButton.Height + frameHeight

        Me.Size = New System.Drawing.Size(formWidth, formHeight)

        ' Centres each tool strip vertically on its label: a label at 100 with height 13 and a
        ' strip of height 25 puts the strip at 100 - (25 - 13) / 2 = 94.
        PageSetupToolStrip.Top = ChangePageSetupLabel.Top - (PageSetupToolStrip.Height - ChangePageSetupLabel.Height) / 2
        FontToolStrip.Top = ChangeFontLabel.Top - (FontToolStrip.Height - ChangeFontLabel.Height) / 2

        'Initialise language data
        Me.Text = Utilities.GetLocalizedString("T0911")
        SelectLabel.Text = Utilities.GetLocalizedString("T0812")
        FontButton.ToolTipText = Utilities.GetLocalizedString("X041")
        ' Shows the current table font: the X041 text, then in parentheses the font name,
        ' SpaceText, the size and the X042 text. X044 is appended when ShowNote is set, and
        ' ShowNote is the font's bold flag. FontButton_Click rebuilds the same text after a
        ' change, so the two places must stay alike.
        ChangeFontLabel.Text = Utilities.GetLocalizedString("X041") & PoolSettings.SpaceText & "(" & PoolSettings.CurrentOptions.Note & PoolSettings.SpaceText & CStr(PoolSettings.CurrentOptions.NoteSize) & _
                  Utilities.GetLocalizedString("X042")
        ChangePageSetupLabel.Text = Utilities.GetLocalizedString("X043")
        If PoolSettings.CurrentOptions.ShowNote = True Then
            ChangeFontLabel.Text &= PoolSettings.SpaceText & Utilities.GetLocalizedString("X044") & ")"
        Else
            ChangeFontLabel.Text &= ")"
        End If


        ' Both select-all boxes start with the X038 caption. They show X039 only while checked, as
        ' the two CheckedChanged handlers and the block below set it.
        ApplyButton.Text = Utilities.GetLocalizedString("X037")
        CancelButton.Text = Utilities.GetLocalizedString("X015")
        HeaderCheck.Text = Utilities.GetLocalizedString("T0813")
        ChemicalsGroup.Text = Utilities.GetLocalizedString("T0912")
        ItemsGroup.Text = Utilities.GetLocalizedString("T0913")
        SelectAllProductsCheck.Text = Utilities.GetLocalizedString("X038")
        SelectAllItemsCheck.Text = Utilities.GetLocalizedString("X038")
        PhPlusCheck.Text = Utilities.GetLocalizedString("T0886")
        PhMinCheck.Text = Utilities.GetLocalizedString("T0885")
        TaPlusCheck.Text = Utilities.GetLocalizedString("T0888")
        TaMinCheck.Text = Utilities.GetLocalizedString("T0887")
        ChPlusCheck.Text = Utilities.GetLocalizedString("T0889")
        CaPlusCheck.Text = Utilities.GetLocalizedString("T0890")

        BrandCheck.Text = Utilities.GetLocalizedString("T0894")
        DescriptionCheck.Text = Utilities.GetLocalizedString("T0389")
        ChemicalNameCheck.Text = Utilities.GetLocalizedString("T0896")
        ConcentrationCheck.Text = Utilities.GetLocalizedString("T0901")
        AppearanceCheck.Text = Utilities.GetLocalizedString("T0899")
        InfoPlusCheck.Text = Utilities.GetLocalizedString("T0914")

        ' Loads the boxes from CurrentOptions; see LoadOptions for how the linked chemical-name
        ' and concentration boxes behave.
        LoadOptions()

        ' If SelectAllProductsCheck was unchecked, setting it here raises its CheckedChanged
        ' handler. That handler calls CheckAllProducts, which changes nothing since every product
        ' box is already checked, and sets the same X039 caption this block sets. When any product
        ' box is unchecked, the select-all box is left as it is and the product boxes stay as
        ' loaded.
        If AllProductsChecked() = True Then
            SelectAllProductsCheck.Checked = True
            SelectAllProductsCheck.Text = Utilities.GetLocalizedString("X039")
        End If
        If AllItemsChecked() = True Then
            SelectAllItemsCheck.Checked = True
            SelectAllItemsCheck.Text = Utilities.GetLocalizedString("X039")
        End If

        'Setup page and printer defaults
        Try
            ' LegendWidth, LegendRows, LegendIndent and LegendSpacing hold the top, left, right
            ' and bottom margins, in that order; PageSetupButton_Click writes them in the same
            ' order. The empty Catch lets the form finish loading and leaves Document's margins as
            ' they were before the failing assignment.
            Document.DefaultPageSettings.Margins.Top = PoolSettings.CurrentOptions.LegendWidth
            Document.DefaultPageSettings.Margins.Left = PoolSettings.CurrentOptions.LegendRows
            Document.DefaultPageSettings.Margins.Right = PoolSettings.CurrentOptions.LegendIndent
            Document.DefaultPageSettings.Margins.Bottom = PoolSettings.CurrentOptions.LegendSpacing
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Applies the select-all box to all six product boxes and switches its caption between X039
    ''' when checked and X038 when not. Unchecking it clears every product box, including boxes that
    ''' were checked before it was ticked.
    ''' </summary>
    Private Sub SelectAllProductsCheck_CheckedChanged _
                    (ByVal sender As System.Object, ByVal e As System.EventArgs) _
                    Handles SelectAllProductsCheck.CheckedChanged

        If SelectAllProductsCheck.Checked = True Then
            CheckAllProducts()
            SelectAllProductsCheck.Text = Utilities.GetLocalizedString("X039")

        Else
            UncheckAllProducts()
            SelectAllProductsCheck.Text = Utilities.GetLocalizedString("X038")
        End If

    End Sub

    ''' <summary>
    ''' Same for the six item boxes. CheckAllItems and UncheckAllItems trigger the chemical-name and
    ''' concentration handlers, but in an order that leaves all six boxes in the requested state.
    ''' </summary>
    Private Sub SelectAllItemsCheck_CheckedChanged _
                    (ByVal sender As System.Object, ByVal e As System.EventArgs) _
                    Handles SelectAllItemsCheck.CheckedChanged


        If SelectAllItemsCheck.Checked = True Then
            CheckAllItems()
            SelectAllItemsCheck.Text = Utilities.GetLocalizedString("X039")

        Else
            UncheckAllItems()
            SelectAllItemsCheck.Text = Utilities.GetLocalizedString("X038")
        End If

    End Sub

    ''' <summary>
    ''' Saves changed check states, lets the user choose a printer, prints, remembers the chosen
    ''' printer, and then closes the dialog whether the printer dialog was accepted, cancelled or
    ''' failed. The options must be in CurrentOptions before Document.Print, because the print
    ''' handlers read only CurrentOptions.
    ''' </summary>
    Private Sub ApplyButton_Click _
                    (ByVal sender As System.Object, ByVal e As System.EventArgs) _
                    Handles ApplyButton.Click

        Me.Cursor = Cursors.WaitCursor

        ' Starts False and becomes True when the If below finds any box that differs from its
        ' CurrentOptions field; the thirteen pairs are the same as in SaveOptions. Or, unlike
        ' OrElse, evaluates all thirteen comparisons, and each one is a plain property read.
        Dim changed As Boolean

        'Save data for subsequent sessions
        If HeaderCheck.Checked <> PoolSettings.CurrentOptions.ShowLegend Or _
           PhPlusCheck.Checked <> PoolSettings.CurrentOptions.ShowHeaders Or _
           PhMinCheck.Checked <> PoolSettings.CurrentOptions.ShowFooters Or _
           TaPlusCheck.Checked <> PoolSettings.CurrentOptions.ShowMarks Or _
           TaMinCheck.Checked <> PoolSettings.CurrentOptions.ShowLabels Or _
           ChPlusCheck.Checked <> PoolSettings.CurrentOptions.ShowBars Or _
           CaPlusCheck.Checked <> PoolSettings.CurrentOptions.ShowLines Or _
           BrandCheck.Checked <> PoolSettings.CurrentOptions.ShowPoints Or _
           DescriptionCheck.Checked <> PoolSettings.CurrentOptions.ShowBoxes Or _
           ChemicalNameCheck.Checked <> PoolSettings.CurrentOptions.ShowShading Or _
           ConcentrationCheck.Checked <> PoolSettings.CurrentOptions.ShowHighlights Or _
           AppearanceCheck.Checked <> PoolSettings.CurrentOptions.ShowMargins Or _
           InfoPlusCheck.Checked <> PoolSettings.CurrentOptions.ShowWatermark Then changed = True

        ' Only a change triggers a write. FilePut stores the whole CurrentOptions record as record
        ' 1 of file number 6, so that file must already be open when this runs. An error from this
        ' call is not inside the Try further down.
        If changed Then
            SaveOptions()

            FilePut(6, PoolSettings.CurrentOptions, 1)
        End If

        ' Preselects the last printer used, kept in CurrentOptions.Legend. An empty name leaves
        ' the dialog's default printer, and any exception while setting the name is ignored.
        If PoolSettings.CurrentOptions.Legend <> "" Then
            Try
                PrinterDialogBox.PrinterSettings.PrinterName = PoolSettings.CurrentOptions.Legend
            Catch ex As Exception
            End Try
        End If

        ' Any exception from the printer dialog, from printing or from saving the printer name
        ' reaches the Catch. The Catch resets the main form's cursor, closes open forms through
        ' Utilities.CloseOpenForms and shows the exception message, and the dialog still closes
        ' afterwards.
        Try

            ' On OK, the chosen printer and the landscape setting from that printer's default page
            ' settings are copied to Document before printing, so PrintPage swaps its header area
            ' when that printer defaults to landscape. On Cancel nothing is printed or saved here.
            If PrinterDialogBox.ShowDialog = Windows.Forms.DialogResult.OK Then
                Document.DefaultPageSettings.PrinterSettings.PrinterName = PrinterDialogBox.PrinterSettings.PrinterName
                Document.DefaultPageSettings.Landscape = PrinterDialogBox.PrinterSettings.DefaultPageSettings.Landscape

                ' Runs synchronously: BeginPrint once, then PrintPage repeatedly until a call
                ' leaves HasMorePages False.
                Document.Print()

                ' Save data for subsequent sessions
                If PrinterDialogBox.PrinterSettings.PrinterName <> "" Then
                    ' The old name is kept so that the settings file is written again only when
                    ' the printer actually changed, as record 1 of file 6. previousPrinter is
                    ' typed Object, so the <> below is a late-bound comparison.
                    Dim previousPrinter As Object = PoolSettings.CurrentOptions.Legend
                    PoolSettings.CurrentOptions.Legend = PrinterDialogBox.PrinterSettings.PrinterName
                    If previousPrinter <> PoolSettings.CurrentOptions.Legend Then FilePut(6, PoolSettings.CurrentOptions, 1)
                End If

            End If

        Catch ex As Exception
            ' Besides this form's cursor, the main form's cursor is reset too, since the failure
            ' may have happened while it showed a wait cursor.
            My.Forms.MainForm2.Cursor = Cursors.Default
            Utilities.CloseOpenForms()
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message)
        End Try

        ' Runs after a successful print, a cancelled printer dialog or a caught exception alike.
        Me.Cursor = Cursors.Default

        Me.Close()

    End Sub

    ''' <summary>
    ''' Shows a PageSetupDialog bound to Document and seeded with the stored margins and printer. On
    ''' OK the dialog's values go to Document and to CurrentOptions and are written with FilePut at
    ''' once. On Cancel, Document's margins are put back to the stored values.
    ''' </summary>
    Private Sub PageSetupButton_Click _
                    (ByVal sender As System.Object, ByVal e As System.EventArgs) _
                    Handles PageSetupButton.Click

        ' A new dialog for each click, with margins, orientation, paper and printer all editable
        ' and the Help and Network buttons shown.
        Dim setupDialog As New PageSetupDialog

        With setupDialog
            .AllowMargins = True
            .AllowOrientation = True
            .AllowPaper = True
            .AllowPrinter = True
            .ShowHelp = True
            .ShowNetwork = True
            ' The dialog edits Document's own DefaultPageSettings, so the seeding below changes
            ' Document directly. That is why the Cancel branch further down has to restore the
            ' margins.
            .Document = Document
        End With


        ' NOTE: The stored margins are scaled by this factor
        '       unless the culture is U.S. English (1033).
        Dim factor As Single = 1
        Try
            With setupDialog.Document.DefaultPageSettings

                ' Utilities.GetCultureLcid is compared with 1033. For any other culture, the
                ' stored margins are multiplied by 2.54 before the dialog sees them.
                If Utilities.GetCultureLcid() <> 1033 Then
                    factor = 2.54
                End If

                ' Margins hold Integers, so under a non-1033 culture a stored top of 40 becomes
                ' 101.6, which is stored as 102; under 1033 it stays 40.
                .Margins.Top = factor * PoolSettings.CurrentOptions.LegendWidth
                .Margins.Left = factor * PoolSettings.CurrentOptions.LegendRows
                .Margins.Right = factor * PoolSettings.CurrentOptions.LegendIndent
                .Margins.Bottom = factor * PoolSettings.CurrentOptions.LegendSpacing
                ' The dialog always opens in portrait, whatever Document was set to before.
                .Landscape = False
                ' As in ApplyButton_Click, Legend holds the last printer name, and an empty name
                ' keeps the default printer.
                If PoolSettings.CurrentOptions.Legend <> "" Then .PrinterSettings.PrinterName = PoolSettings.CurrentOptions.Legend
            End With
        Catch ex As Exception
            ' A failure while seeding closes open forms and shows the message, but execution
            ' continues to the dialog below, with whatever values were set before the exception.
            Utilities.CloseOpenForms()
            MessageBox.Show(ex.Message)
        End Try

        Try

            ' On OK, color, margins, orientation and printer are copied from the dialog's page
            ' settings to Document.
            If setupDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                With setupDialog.PageSettings
                    Document.DefaultPageSettings.Color = .Color
                    Document.DefaultPageSettings.Margins.Top = .Margins.Top
                    Document.DefaultPageSettings.Margins.Left = .Margins.Left
                    Document.DefaultPageSettings.Margins.Right = .Margins.Right
                    Document.DefaultPageSettings.Margins.Bottom = .Margins.Bottom
                    Document.DefaultPageSettings.Landscape = .Landscape
                    ' The printer chosen here is also stored in Legend, so it becomes the
                    ' preselected printer in ApplyButton_Click.
                    Document.DefaultPageSettings.PrinterSettings.PrinterName = .PrinterSettings.PrinterName

                    ' Save data for subsequent sessions
                    PoolSettings.CurrentOptions.Legend = .PrinterSettings.PrinterName
                    ' Margins are saved exactly as the dialog returned them, in the top, left,
                    ' right, bottom order that the Load handler reads back. Under a non-1033
                    ' culture they are multiplied by 2.54 again the next time this dialog opens.
                    PoolSettings.CurrentOptions.LegendWidth = .Margins.Top
                    PoolSettings.CurrentOptions.LegendRows = .Margins.Left
                    PoolSettings.CurrentOptions.LegendIndent = .Margins.Right
                    PoolSettings.CurrentOptions.LegendSpacing = .Margins.Bottom

                    ' Written at once, so pressing Cancel on this form does not undo a page setup
                    ' change.
                    FilePut(6, PoolSettings.CurrentOptions, 1)

                End With
            Else
                ' Cancel path: puts back the unscaled stored margins that the seeding above
                ' replaced on Document.
                Document.DefaultPageSettings.Margins.Top = PoolSettings.CurrentOptions.LegendWidth
                Document.DefaultPageSettings.Margins.Left = PoolSettings.CurrentOptions.LegendRows
                Document.DefaultPageSettings.Margins.Right = PoolSettings.CurrentOptions.LegendIndent
                Document.DefaultPageSettings.Margins.Bottom = PoolSettings.CurrentOptions.LegendSpacing
            End If
        Catch ex As Exception
            Utilities.CloseOpenForms()
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Lets the user choose the table font. ShowNote doubles as the font's bold flag: the dialog
    ''' opens with the stored font in bold when ShowNote is True and in regular otherwise, and after
    ''' OK ShowNote is set from the chosen font's Bold. PrintPage uses Note and NoteSize for both
    ''' the title row and the cells, and ShowNote decides whether the cells are bold.
    ''' </summary>
    Private Sub FontButton_Click _
                    (ByVal sender As System.Object, ByVal e As System.EventArgs) _
                    Handles FontButton.Click

        Dim regularFont, boldFont As Font
        Dim fontSize As Single
        Dim fontName As String

        ' Only the font style differs between the two branches. Both limit the dialog to size 16,
        ' hide effects and vertical fonts, and require the chosen font to exist.
        If PoolSettings.CurrentOptions.ShowNote = False Then
            regularFont = New Font(PoolSettings.CurrentOptions.Note, _
                                 PoolSettings.CurrentOptions.NoteSize, _
                                 FontStyle.Regular)


            With FontDialogBox
                .Font = regularFont
                .ShowEffects = False
                .MaxSize = 16
                .AllowVerticalFonts = False
                .FontMustExist = True
            End With

        Else
            boldFont = New Font(PoolSettings.CurrentOptions.Note, _
                                 PoolSettings.CurrentOptions.NoteSize, _
                                 FontStyle.Bold)


            With FontDialogBox
                .Font = boldFont
                .ShowEffects = False
                .MaxSize = 16
                .AllowVerticalFonts = False
                .FontMustExist = True

            End With

        End If

        ' Exceptions here call Utilities.CloseOpenForms and then show the localized M141 message
        ' under the X045 caption, not the exception text.
        Try

            If FontDialogBox.ShowDialog = Windows.Forms.DialogResult.OK Then

                ' The font is read back from the dialog only after OK; its Bold property becomes
                ' ShowNote below.
                fontName = FontDialogBox.Font.Name
                fontSize = FontDialogBox.Font.Size

                boldFont = New Font(fontName, _
                                     fontSize, _
                                     FontStyle.Bold)

                regularFont = New Font(fontName, _
                                     fontSize, _
                                     FontStyle.Regular)

                ' Save data for subsequent sessions
                PoolSettings.CurrentOptions.Note = FontDialogBox.Font.Name
                ' Name, size and bold flag are stored and written with FilePut at once. For
                ' example, choosing Verdana 11 Bold stores Note Verdana, NoteSize 11 and ShowNote
                ' True, so the label below gains the X044 suffix and printed cells become bold.
                PoolSettings.CurrentOptions.NoteSize = FontDialogBox.Font.Size
                PoolSettings.CurrentOptions.ShowNote = FontDialogBox.Font.Bold

                FilePut(6, PoolSettings.CurrentOptions, 1)

                ' Same format as in the Load handler; keep the two in step.
                ChangeFontLabel.Text = Utilities.GetLocalizedString("X041") & PoolSettings.SpaceText & "(" & PoolSettings.CurrentOptions.Note & PoolSettings.SpaceText & CStr(PoolSettings.CurrentOptions.NoteSize) & _
                          Utilities.GetLocalizedString("X042")
                If PoolSettings.CurrentOptions.ShowNote = True Then
                    ChangeFontLabel.Text &= PoolSettings.SpaceText & Utilities.GetLocalizedString("X044") & ")"
                Else
                    ChangeFontLabel.Text &= ")"
                End If

            End If

        Catch ex As Exception
            Utilities.CloseOpenForms()
            MessageBox.Show(Utilities.GetLocalizedString("M141"), Utilities.GetLocalizedString("X045"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub

    ''' <summary>
    ''' Runs once per Document.Print, before the first PrintPage. It builds the two cell formats,
    ''' records the printable width and resets every cursor PrintPage resumes from, so a new print
    ''' job starts on page 1 with the first product of each group.
    ''' </summary>
    Private Sub Document_BeginPrint _
                    (ByVal sender As Object, _
                     ByVal e As System.Drawing.Printing.PrintEventArgs) _
                     Handles Document.BeginPrint

        _leftFormat = _
             New StringFormat

        With _leftFormat
            .Alignment = StringAlignment.Near
            .LineAlignment = StringAlignment.Center
            .Trimming = StringTrimming.EllipsisCharacter
        End With

        _centerFormat = _
             New StringFormat

        With _centerFormat
            .Alignment = StringAlignment.Center
            .LineAlignment = StringAlignment.Center
            .Trimming = StringTrimming.EllipsisCharacter
        End With

        'Total width
        _totalWidth = 0

        Dim printableWidth As Integer

        With Document.DefaultPageSettings

            ' Paper width minus the side margins. PaperSize ignores orientation, so this is always
            ' the portrait width: paper 850 wide with margins of 100 gives 650. PrintPage divides
            ' MarginBounds.Width by the stored result to scale the columns.
            printableWidth = .PaperSize.Width - .Margins.Left - .Margins.Right

        End With

        ' _totalWidth was set to 0 just above, so it now equals printableWidth.
        _totalWidth += printableWidth

        ' Page 1 is the only page where PrintPage draws the company header and measures the
        ' columns.
        _pageNumber = 1

        _newPage = True

        _rowCount = 0

        ' 1 is the first catalog index the group loops in PrintPage read.
        _phMinIndex = 1
        _phPlusIndex = 1
        _taMinIndex = 1
        _taPlusIndex = 1
        _chPlusIndex = 1
        _caPlusIndex = 1

    End Sub


    ''' <summary>
    ''' Draws one page per call. The Do loop body runs once, because every path ends in Return. It
    ''' returns with HasMorePages True when the next row will not fit, or with HasMorePages False
    ''' after the last group. On page 1 it may first draw the company header. It then walks the
    ''' enabled groups in a fixed order (pH reducers, pH increasers, alkalinity reducers, alkalinity
    ''' increasers, calcium increasers, cyanuric increasers), resuming each from its index field. It
    ''' draws a grey title row once per page and one bordered row per product.
    ''' </summary>
    Private Sub Document_PrintPage _
                    (ByVal sender As Object, _
                     ByVal e As System.Drawing.Printing.PrintPageEventArgs) _
                     Handles Document.PrintPage

        Dim headerText As String = ""

        Dim companyFont, cellFont, headerCellFont As Font
        Dim cellStyle As FontStyle
        Dim lineFormat As StringFormat
        Dim i, pos, yHeader, linesPerPage As Integer
        Dim lineSpacing As Single
        Dim leftMargin, rightMargin, topMargin As Integer
        Dim printHeight, printWidth As Integer
        Dim swap As Integer
        Dim titleHeight, xPos As Short
        Dim yPos, columnCount, columnWidth, rowIndex As Short
        Dim col, cellIndex As Short
        Dim headerRect As RectangleF
        Dim showColumn As Boolean()
        Dim centerFormat As StringFormat
        Dim lineBrushes As Brush()
        Dim headerBrush As SolidBrush
        Dim sloganFont, addressFont, messageFont As Font
        Dim columnTitles As String()
        Dim columnShares As Object()
        Dim rowText As String()
        Dim rowHeight As Integer()
        Dim textSize As SizeF

        'First page 
        Dim firstPage As Object = 1

        i = 0

        'Printing area
        With Document.DefaultPageSettings
            ' Printable area from the paper size minus the margins. With paper 850 by 1100 and 100
            ' on every side, this is 650 wide and 900 high.
            printHeight = .PaperSize.Height - _
                        .Margins.Top - _
                        .Margins.Bottom

            printWidth = .PaperSize.Width - _
                        .Margins.Left - _
                        .Margins.Right

            leftMargin = .Margins.Left

            rightMargin = .Margins.Right

            topMargin = .Margins.Top

        End With

        ' PaperSize does not follow orientation, so in landscape the two values are swapped, and
        ' the example becomes 900 wide and 650 high. printWidth is used only by the page header.
        ' The table uses e.MarginBounds, which already follows the page orientation.
        If Document.DefaultPageSettings.Landscape = True Then
            swap = printHeight
            printHeight = printWidth
            printWidth = swap
        End If

        'Page loop
        Do While True

            'Page header
            If _pageNumber <= 1 Then

                'Print page header only on first print page
                If PoolSettings.CurrentOptions.ShowLegend = True Then

                    ' The page header is drawn only on page 1 and only when ShowLegend, the
                    ' HeaderCheck box, is set. The title font grows with the stored heading size:
                    ' up to 14 adds 3, up to 18 adds 4, and above that adds 6. So 12 gives 15, 16
                    ' gives 20 and 20 gives 26.
                    Dim sizeIncrease As Integer

                    If PoolSettings.CurrentOptions.HeadingSize <= 14 Then
                        sizeIncrease = 3
                    ElseIf PoolSettings.CurrentOptions.HeadingSize <= 18 Then
                        sizeIncrease = 4
                    Else
                        sizeIncrease = 6
                    End If

                    ' Bold title font for the first header line, the pool name.
                    companyFont = _
                        New Font(PoolSettings.CurrentOptions.Heading, _
                                 PoolSettings.CurrentOptions.HeadingSize + sizeIncrease, _
                                 FontStyle.Bold)

                    linesPerPage = printHeight / companyFont.Height

                    'Header size and location
                    headerRect = _
                        New RectangleF(leftMargin,
                                       topMargin,
                                       printWidth,
                                       printHeight)

                    'Header text format
                    lineFormat = _
                        New StringFormat(StringFormatFlags.LineLimit)

                    centerFormat = _
                                    New StringFormat()

                    With centerFormat
                        .LineAlignment = StringAlignment.Center
                        .Alignment = StringAlignment.Center
                    End With

                    yHeader = 100

                    lineSpacing = 1

                    ' Twelve brushes, one per header line, indexed 1 to 12; index 0 is never set.
                    ' All of them start black.
                    ReDim lineBrushes(12)

                    For i = 1 To 12
                        lineBrushes(i) = System.Drawing.Brushes.Black
                    Next


                    'Set default text color to user defined color for header
                    headerBrush = _
                        New SolidBrush( _
                            Color.FromArgb(PoolSettings.CurrentOptions.HeadingIndent))

                    'Set user defined color for printout options
                    If PoolSettings.CurrentOptions.ShowHeading Then

                        ' When ShowHeading is set, each colour flag switches its line to the user
                        ' colour. Color.FromArgb builds that colour from HeadingIndent as a packed
                        ' ARGB Integer, so a zero alpha byte gives an invisible brush. The flags
                        ' map to the lines drawn below: Company to the pool name, Slogan to the
                        ' owner, Street to the location, City to the operator, State to technician
                        ' and notes, Phone to tags, CellPhone to models, Fax to equipment, eMail
                        ' to manufacturer, WebSite to serial, and MessageText to the installer
                        ' message.
                        With PoolSettings.CurrentOptions.ColorFlags

                            If .Company Then lineBrushes(1) = headerBrush

                            If .Slogan Then lineBrushes(2) = headerBrush

                            If .Street Then lineBrushes(3) = headerBrush

                            If .City Then lineBrushes(4) = headerBrush

                            If .State Then lineBrushes(5) = headerBrush

                            If .Country Then lineBrushes(6) = headerBrush

                            If .Phone Then lineBrushes(7) = headerBrush

                            If .CellPhone Then lineBrushes(8) = headerBrush

                            If .Fax Then lineBrushes(9) = headerBrush

                            If .eMail Then lineBrushes(10) = headerBrush

                            If .WebSite Then lineBrushes(11) = headerBrush

                            If .MessageText Then lineBrushes(12) = headerBrush

                        End With
                    End If

                    'Header text
                    yHeader = _
                            (PoolSettings.CurrentOptions.LegendWidth / firstPage)

                    ' yHeader was just set to the stored top margin (LegendWidth divided by 1), so
                    ' the first header line is centred on the top margin. Each later line first
                    ' moves yHeader down by its font height times lineSpacing and then draws;
                    ' empty fields are skipped without moving. Any exception stops the remaining
                    ' lines, but yPos is still taken from yHeader as far as it got.
                    Try
                        If PoolSettings.SecondaryProfile.PoolName.Trim() <> "" Then
                            ' Values are tested and drawn trimmed, so a field holding only spaces
                            ' counts as empty.
                            headerText = PoolSettings.SecondaryProfile.PoolName.Trim()
                            e.Graphics.MeasureString(headerText, companyFont, printWidth)
                            ' x = (printWidth + leftMargin + rightMargin) / 2 is half the paper
                            ' width in either orientation: (650 + 100 + 100) / 2 = 425 in portrait
                            ' and (900 + 200) / 2 = 550 in landscape. With centerFormat the text
                            ' is centred both ways on that point, so half of this first line lies
                            ' above the top margin.
                            e.Graphics.DrawString(headerText, _
                                         companyFont, lineBrushes(1), (printWidth + leftMargin + rightMargin) / 2, yHeader, centerFormat)
                        End If

                        ' The second line uses the plain heading size in italic; addressFont and
                        ' messageFont below use the same size in regular and bold.
                        sloganFont = _
                            New Font(PoolSettings.CurrentOptions.Heading, _
                                     PoolSettings.CurrentOptions.HeadingSize, _
                                     FontStyle.Italic)

                        If PoolSettings.SecondaryProfile.OwnerName.Trim() <> "" Then
                            headerText = PoolSettings.SecondaryProfile.OwnerName.Trim()
                            e.Graphics.MeasureString(headerText,
                                                               sloganFont,
                                                               printWidth)

                            ' The owner line moves down one italic line height and uses brush 2.
                            yHeader += sloganFont.Height

                            If PoolSettings.CurrentOptions.ShowHeading Then
                                e.Graphics.DrawString(headerText,
                                             sloganFont, lineBrushes(2), (printWidth + _
                                             leftMargin + rightMargin) / 2, yHeader, centerFormat)

                            Else
                                e.Graphics.DrawString(headerText,
                                                 sloganFont, lineBrushes(2), (printWidth + _
                                                 leftMargin + rightMargin) / 2, yHeader, centerFormat)

                            End If

                        End If

                        addressFont = _
                            New Font(PoolSettings.CurrentOptions.Heading, _
                                     PoolSettings.CurrentOptions.HeadingSize)

                        If PoolSettings.SecondaryProfile.Location.Trim() <> "" Then
                            headerText = PoolSettings.SecondaryProfile.Location.Trim()

                            ' A CR-LF in the location makes it at least two lines tall. Because
                            ' lines are centred on yHeader, the larger step of 1.8 lines instead
                            ' of 1.4 keeps the block clear of the line above. lineSpacing is not
                            ' reset after the location, so the next line drawn uses the same step
                            ' to clear the block below. With an 18-unit font and a line break the
                            ' step is 32.4, so a yHeader of 130 becomes 162 after rounding.
                            If InStr(PoolSettings.SecondaryProfile.Location, ChrW(13) & ChrW(10)) > 0 Then
                                lineSpacing = 1.8
                            Else
                                lineSpacing = 1.4
                            End If

                            e.Graphics.MeasureString(headerText, _
                                                               addressFont, _
                                                               printWidth)

                            yHeader += _
                                (addressFont.Height * lineSpacing)

                            e.Graphics.DrawString(headerText, _
                                         addressFont, lineBrushes(3), (printWidth + _
                                         leftMargin + rightMargin) / 2, yHeader, centerFormat)

                        End If

                        ' The operator line uses brush 4; after it, lineSpacing returns to 1.
                        If PoolSettings.SecondaryProfile.[Operator].Trim() <> "" Then
                            headerText = PoolSettings.SecondaryProfile.[Operator].Trim()

                            e.Graphics.MeasureString(headerText, addressFont, printWidth)

                            yHeader += addressFont.Height * lineSpacing

                            e.Graphics.DrawString(headerText, addressFont, lineBrushes(4), (printWidth + leftMargin + rightMargin) / 2, yHeader, centerFormat)

                            lineSpacing = 1

                        End If

                        ' Technician and notes share one line. When both are present they are
                        ' joined by two spaces, a hyphen and two spaces, so technician A and notes
                        ' B print as A  -  B. The outer test ensures at least one of them is
                        ' present, so headerText is always set before drawing.
                        If PoolSettings.SecondaryProfile.Technician.Trim() <> "" Or PoolSettings.SecondaryProfile.Notes.Trim() <> "" Then

                            If PoolSettings.SecondaryProfile.Technician.Trim() <> "" And PoolSettings.SecondaryProfile.Notes.Trim() <> "" Then
                                headerText = PoolSettings.SecondaryProfile.Technician.Trim() & _
                                            "  -  " & _
                                            PoolSettings.SecondaryProfile.Notes.Trim()
                            ElseIf PoolSettings.SecondaryProfile.Technician.Trim() <> "" Then
                                headerText = PoolSettings.SecondaryProfile.Technician.Trim()
                            ElseIf PoolSettings.SecondaryProfile.Notes.Trim() <> "" Then
                                headerText = PoolSettings.SecondaryProfile.Notes.Trim()
                            End If

                            e.Graphics.MeasureString(headerText, addressFont, printWidth)

                            yHeader += addressFont.Height * lineSpacing

                            e.Graphics.DrawString(headerText, addressFont, lineBrushes(5), (printWidth + leftMargin + rightMargin) / 2, yHeader, centerFormat)

                            lineSpacing = 1

                        End If

                        ' Tags(0) and Tags(1) print on one line after the T0288 label, joined by a
                        ' slash when both are present. Both elements are read, so Tags must have
                        ' at least two entries; otherwise the exception ends the header early
                        ' through the Catch. Models and Equipment below follow the same pattern
                        ' with the labels T0289 and T0290.
                        If PoolSettings.SecondaryProfile.Tags(0).Trim() <> "" Or PoolSettings.SecondaryProfile.Tags(1).Trim() <> "" Then

                            If PoolSettings.SecondaryProfile.Tags(0).Trim() <> "" And PoolSettings.SecondaryProfile.Tags(1).Trim() <> "" Then
                                headerText = Utilities.GetLocalizedString("T0288") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Tags(0).Trim() & " / " & PoolSettings.SecondaryProfile.Tags(1).Trim()
                            ElseIf PoolSettings.SecondaryProfile.Tags(0).Trim() <> "" Then
                                headerText = Utilities.GetLocalizedString("T0288") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Tags(0).Trim()
                            ElseIf PoolSettings.SecondaryProfile.Tags(1).Trim() <> "" Then
                                headerText = Utilities.GetLocalizedString("T0288") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Tags(1).Trim()
                            End If

                            e.Graphics.MeasureString(headerText, addressFont, printWidth)

                            yHeader += addressFont.Height * lineSpacing

                            e.Graphics.DrawString(headerText, addressFont, lineBrushes(7), (printWidth + leftMargin + rightMargin) / 2, yHeader, centerFormat)

                            lineSpacing = 1

                        End If

                        If PoolSettings.SecondaryProfile.Models(0).Trim() <> "" Or PoolSettings.SecondaryProfile.Models(1).Trim() <> "" Then

                            If PoolSettings.SecondaryProfile.Models(0).Trim() <> "" And PoolSettings.SecondaryProfile.Models(1).Trim() <> "" Then
                                headerText = Utilities.GetLocalizedString("T0289") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Models(0).Trim() & " / " & PoolSettings.SecondaryProfile.Models(1).Trim()
                            ElseIf PoolSettings.SecondaryProfile.Models(0).Trim() <> "" Then
                                headerText = Utilities.GetLocalizedString("T0289") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Models(0).Trim()
                            ElseIf PoolSettings.SecondaryProfile.Models(1).Trim() <> "" Then
                                headerText = Utilities.GetLocalizedString("T0289") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Models(1).Trim()
                            End If

                            e.Graphics.MeasureString(headerText, addressFont, printWidth)

                            yHeader += addressFont.Height * lineSpacing

                            e.Graphics.DrawString(headerText, addressFont, lineBrushes(8), (printWidth + leftMargin + rightMargin) / 2, yHeader, centerFormat)

                            lineSpacing = 1

                        End If

                        If PoolSettings.SecondaryProfile.Equipment(0).Trim() <> "" Or PoolSettings.SecondaryProfile.Equipment(1).Trim() <> "" Then

                            If PoolSettings.SecondaryProfile.Equipment(0).Trim() <> "" And PoolSettings.SecondaryProfile.Equipment(1).Trim() <> "" Then
                                headerText = Utilities.GetLocalizedString("T0290") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Equipment(0).Trim() & " / " & PoolSettings.SecondaryProfile.Equipment(1).Trim()
                            ElseIf PoolSettings.SecondaryProfile.Equipment(0).Trim() <> "" Then
                                headerText = Utilities.GetLocalizedString("T0290") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Equipment(0).Trim()
                            ElseIf PoolSettings.SecondaryProfile.Equipment(1).Trim() <> "" Then
                                headerText = Utilities.GetLocalizedString("T0290") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Equipment(1).Trim()
                            End If

                            e.Graphics.MeasureString(headerText, addressFont, printWidth)

                            yHeader += addressFont.Height * lineSpacing

                            e.Graphics.DrawString(headerText, addressFont, lineBrushes(9), (printWidth + leftMargin + rightMargin) / 2, yHeader, centerFormat)

                            lineSpacing = 1

                        End If

                        ' Manufacturer and serial each get their own labelled line, using brushes
                        ' 10 and 11.
                        If PoolSettings.SecondaryProfile.Manufacturer.Trim() <> "" Then
                            headerText = Utilities.GetLocalizedString("T0291") & _
                                        PoolSettings.SpaceText & _
                                        PoolSettings.SecondaryProfile.Manufacturer.Trim()

                            e.Graphics.MeasureString(headerText, _
                                                               addressFont, _
                                                               printWidth)

                            yHeader += _
                                (addressFont.Height * lineSpacing)

                            e.Graphics.DrawString(headerText, _
                                         addressFont, lineBrushes(10), (printWidth + _
                                         leftMargin + rightMargin) / 2, yHeader, centerFormat)

                            lineSpacing = 1

                        End If

                        If PoolSettings.SecondaryProfile.Serial.Trim() <> "" Then
                            headerText = Utilities.GetLocalizedString("T0292") & _
                                        PoolSettings.SpaceText & _
                                        PoolSettings.SecondaryProfile.Serial.Trim()

                            e.Graphics.MeasureString(headerText, _
                                                               addressFont, _
                                                               printWidth)

                            yHeader += _
                                (addressFont.Height * lineSpacing)

                            e.Graphics.DrawString(headerText, _
                                         addressFont, lineBrushes(11), (printWidth + _
                                         leftMargin + rightMargin) / 2, yHeader, centerFormat)

                            lineSpacing = 1

                        End If

                        'Header message
                        messageFont = _
                           New Font(PoolSettings.CurrentOptions.Heading, _
                                     PoolSettings.CurrentOptions.HeadingSize, _
                                     FontStyle.Bold)

                        ' The installer message may span lines, so the step before it depends on
                        ' the carriage returns in the trimmed text: none gives 1.3 lines, one
                        ' gives 1.9, and two or more give 2.6. InStr is 1-based, and the second
                        ' search starts just past the first CR. With a bold font 20 high and two
                        ' CRs, the step is 52.
                        If PoolSettings.SecondaryProfile.Installer.Trim() <> "" Then

                            pos = InStr(PoolSettings.SecondaryProfile.Installer.Trim(), ChrW(13))

                            If pos > 0 Then

                                lineSpacing = 1.9

                                pos = pos + 1

                                pos = InStr(pos, PoolSettings.SecondaryProfile.Installer.Trim(), ChrW(13))

                                If pos > 0 Then
                                    lineSpacing = 2.6
                                End If
                            Else
                                lineSpacing = 1.3
                            End If

                            headerText = PoolSettings.SecondaryProfile.Installer.Trim()

                            e.Graphics.MeasureString(headerText, _
                                                               messageFont, _
                                                               printWidth)

                            yHeader += _
                                (messageFont.Height * lineSpacing)

                            e.Graphics.DrawString(headerText, _
                                         messageFont, lineBrushes(12), (printWidth + _
                                         leftMargin + rightMargin) / 2, yHeader, centerFormat)

                            lineSpacing = 1

                        End If

                        ' Leaves one message-font line plus 50 units below the header before the
                        ' table starts. lineSpacing is 1 here unless the location was the last
                        ' line drawn.
                        yHeader += _
                            (messageFont.Height * lineSpacing + 50)

                    Catch
                    End Try

                    ' The table starts where the header ended; when the header is off, or on a
                    ' later page, the code below sets yPos to the top margin instead.
                    yPos = yHeader

                End If

            End If

            'Table properties
            headerCellFont = _
               New Font(PoolSettings.CurrentOptions.Note, _
                                 PoolSettings.CurrentOptions.NoteSize, _
                                 FontStyle.Bold)

            ' ShowNote is the bold flag saved by FontButton_Click: title cells are always bold,
            ' and product cells are bold only when it is set.
            If PoolSettings.CurrentOptions.ShowNote = False Then
                cellStyle = FontStyle.Regular
            ElseIf PoolSettings.CurrentOptions.ShowNote = True Then
                cellStyle = FontStyle.Bold
            End If

            ' cellFont has the same name and size as headerCellFont; only the style can differ.
            cellFont = _
               New Font(PoolSettings.CurrentOptions.Note, _
                                 PoolSettings.CurrentOptions.NoteSize, _
                                 cellStyle)

            i = 0

            'Table left margin
            If PoolSettings.CurrentOptions.ShowLegend = False Or _
               _pageNumber > 1 Then
                ' Without a header, or on any later page, the table starts at the top of
                ' e.MarginBounds, which PrintPageEventArgs gives in page orientation.
                yPos = _
                    e.MarginBounds.Top
            End If

            ' Columns are laid out left to right from the left margin; xPos advances only while
            ' the columns are measured on page 1.
            xPos = _
                e.MarginBounds.Left

            'Table header
            ReDim columnTitles(4)

            ReDim showColumn(4)

            ' Column visibility comes from five item options: 0 brand (ShowPoints), 1 description
            ' (ShowBoxes), 2 chemical name (ShowShading), 3 weight or unit shape (ShowMargins),
            ' and 4 additives, density and ratio (ShowWatermark). ShowHighlights adds no column;
            ' it appends the concentration to column 2, which is why the concentration box cannot
            ' stay checked without the chemical-name box.
            If PoolSettings.CurrentOptions.ShowPoints = True Then showColumn(0) = True
            If PoolSettings.CurrentOptions.ShowBoxes = True Then showColumn(1) = True
            If PoolSettings.CurrentOptions.ShowShading = True Then showColumn(2) = True
            If PoolSettings.CurrentOptions.ShowMargins = True Then showColumn(3) = True
            If PoolSettings.CurrentOptions.ShowWatermark = True Then showColumn(4) = True

            ' columnCount is a local that starts at 0 on every call, so it always equals the
            ' number of shown columns, from 0 to 5.
            For i = 0 To 4
                If showColumn(i) Then columnCount += 1
            Next

            columnTitles(0) = Utilities.GetLocalizedString("T0894")
            columnTitles(1) = Utilities.GetLocalizedString("T0389")
            columnTitles(2) = Utilities.GetLocalizedString("T0896")
            columnTitles(3) = Utilities.GetLocalizedString("T0899")
            columnTitles(4) = Utilities.GetLocalizedString("T0915")

            Dim tableWidth As Integer

            With Document.DefaultPageSettings

                ' tableWidth is the same paper-width-minus-side-margins figure as _totalWidth,
                ' unless the margins changed after BeginPrint.
                tableWidth = .PaperSize.Width - .Margins.Left - .Margins.Right

            End With

            ReDim columnShares(4)

            ' Column positions are measured only on the first page and appended to _columnLefts
            ' and _columnWidths; later pages reuse them.
            If _pageNumber = 1 Then

                'New page data
                For col = 0 To 4
                    If showColumn(col) = True Then

                        ' Every shown column gets an equal share: 650 across 5 columns gives 130,
                        ' and across 3 columns about 216.67. The division runs only for shown
                        ' columns, so columnCount is at least 1 here.
                        columnShares(col) = tableWidth / columnCount

                        ' The expression reduces to share times MarginBounds.Width divided by
                        ' _totalWidth, rounded down, which rescales the portrait share to the real
                        ' margin width. Portrait with MarginBounds 650 keeps 130; landscape with
                        ' MarginBounds 900 gives 130 * 900 / 650 = 180. Because all shares are
                        ' equal, every shown column gets the same width, and columnWidth keeps
                        ' that value for measuring the product cells later.
                        columnWidth = Math.Floor(columnShares(col) / _totalWidth * _totalWidth * (e.MarginBounds.Width / _totalWidth))

                        textSize = e.Graphics.MeasureString(columnTitles(col), _
                                                                 headerCellFont, _
                                                                 columnWidth)

                        ' Title height plus 5 units of padding; _rowHeight ends up as the tallest
                        ' title, so the title row fits every heading.
                        titleHeight = textSize.Height + 5

                        If _rowHeight < titleHeight Then
                            _rowHeight = titleHeight
                        End If

                        ' xPos accumulates, so with 130-wide columns and a left margin of 100 the
                        ' stored lefts are 100, 230, 360 and so on.
                        _columnLefts.Add(xPos)
                        _columnWidths.Add(columnWidth)

                        xPos = xPos + columnWidth

                    End If

                Next

            End If

            ' pH reducer rows, enabled by ShowFooters, the PhMinCheck box.
            If PoolSettings.CurrentOptions.ShowFooters Then

                ' The loop variable is the field _phMinIndex itself, so a Return from inside the
                ' loop leaves it on the unprinted row and the next page resumes there. With three
                ' reducers and a break before the second row, the field stays at 2. After the
                ' third row the For ends with the field at 4, and on later pages 4 To 3 runs no
                ' iterations.
                For _phMinIndex = _phMinIndex To PoolSettings.CurrentCounters.PhReducerCount

                    ' yPos + _rowHeight is the bottom of whatever was drawn last, which is where
                    ' this row would start. The bottom margin is MarginBounds.Top + Height, so
                    ' with top 100 and height 900 a previous row at 960 with height 40 reaches
                    ' 1000. Because the test is >=, the page ends there.
                    If yPos + _rowHeight >= e.MarginBounds.Height + e.MarginBounds.Top Then

                        'Start at the beginning of the new page
                        _newPage = True

                        _pageNumber += 1

                        e.HasMorePages = True

                        Return

                    End If

                    'New page header
                    If _newPage Then

                        ' Draws _tableTitle in bold at the left margin with its bottom 5 units
                        ' above yPos, so it sits just over the title row.
                        e.Graphics.DrawString(_tableTitle, _
                                     New Font(headerCellFont, _
                                              FontStyle.Bold), _
                                              Brushes.Black,
                                              e.MarginBounds.Left,
                                              yPos - e.Graphics.MeasureString(_tableTitle, _
                                                            New Font(headerCellFont, _
                                                                     FontStyle.Bold), _
                                                            e.MarginBounds.Width).Height - 5)

                        ' The title row height is measured again on every page, because _rowHeight
                        ' has held product-row heights since page 1. This also sets columnWidth,
                        ' which is still 0 on later pages until this point.
                        _rowHeight = 0

                        For col = 0 To 4
                            If showColumn(col) Then

                                columnShares(col) = tableWidth / columnCount

                                columnWidth = Math.Floor(columnShares(col) / _totalWidth * _totalWidth * (e.MarginBounds.Width / _totalWidth))

                                textSize = e.Graphics.MeasureString(columnTitles(col), _
                                                                         headerCellFont, _
                                                                         columnWidth)

                                titleHeight = textSize.Height + 5

                                If _rowHeight < titleHeight Then
                                    _rowHeight = titleHeight
                                End If

                            End If

                        Next

                        ' i counts shown columns to index the stored lists, while col walks all
                        ' five columns to pick the title.
                        i = 0

                        For col = 0 To 4
                            If showColumn(col) Then

                                ' Grey fill, then a black border, then the title centred in the
                                ' cell with ellipsis trimming.
                                e.Graphics.FillRectangle(New SolidBrush(Color.LightGray), _
                                             New Rectangle(CInt(_columnLefts(i)), CInt(yPos), CInt(_columnWidths(i)), CInt(_rowHeight)))

                                e.Graphics.DrawRectangle(Pens.Black, _
                                             New Rectangle(CInt(_columnLefts(i)), CInt(yPos), CInt(_columnWidths(i)), CInt(_rowHeight)))

                                e.Graphics.DrawString(columnTitles(col), _
                                             headerCellFont, _
                                             New SolidBrush(Color.Black), _
                                             New RectangleF(CSng(_columnLefts(i)),
                                                            yPos,
                                                            CSng(_columnWidths(i)),
                                                            _rowHeight), _
                                             _centerFormat)

                                i = i + 1

                            End If

                        Next

                        If _pageNumber > 1 Then
                            yPos = _
                                e.MarginBounds.Top
                        End If

                        ' Cleared so that later rows and later groups on this page do not repeat
                        ' the title row; only a page break sets it again.
                        _newPage = False

                    End If

                    ' Moves yPos from the top of the last drawn row, or of the title row, to the
                    ' top of this row, using that row's height kept in _rowHeight.
                    yPos = yPos + _rowHeight

                    i = 0

                    'Column data
                    ReDim rowText(4)

                    ' New arrays for each row, so hidden columns keep a height of 0 and do not
                    ' affect the maximum below.
                    ReDim rowHeight(4)

                    For i = 0 To 4

                        If showColumn(i) Then

                            If i = 0 Then

                                ' Every cell is measured with columnWidth, which equals each shown
                                ' column's width because all columns are equal, and is padded by
                                ' 5.
                                rowText(i) = PoolSettings.CatalogStore.PhReducers(_phMinIndex).BrandName

                                ' MeasureString with a width wraps the text at columnWidth, so a
                                ' long brand name adds lines and raises the row height rather than
                                ' running into the next column.
                                rowHeight(i) = e.Graphics.MeasureString(rowText(i), _
                                                       cellFont, _
                                                       columnWidth).Height + 5

                            ElseIf i = 1 Then

                                rowText(i) = PoolSettings.CatalogStore.PhReducers(_phMinIndex).Description

                                rowHeight(i) = e.Graphics.MeasureString(rowText(i), _
                                                       cellFont, _
                                                       columnWidth).Height + 5

                            ElseIf i = 2 Then

                                rowText(i) = PoolSettings.CatalogStore.PhReducers(_phMinIndex).ChemName

                                ' For liquids only, and only when ShowHighlights is set, the
                                ' concentration follows the chemical name: ChemName Acid with
                                ' ConcentrPcent 15 becomes Acid, SpaceText, then (15%). Not binds
                                ' before And, so the test is (not solid) and ShowHighlights.
                                If Not PoolSettings.CatalogStore.PhReducers(_phMinIndex).IsSolid And PoolSettings.CurrentOptions.ShowHighlights Then
                                    rowText(i) &= PoolSettings.SpaceText & "(" & PoolSettings.CatalogStore.PhReducers(_phMinIndex).ConcentrPcent & "%)"
                                End If

                                rowHeight(i) = e.Graphics.MeasureString(rowText(i), _
                                                       cellFont, _
                                                       columnWidth).Height + 5

                            ElseIf i = 3 Then

                                ' Column 3: solids with a nonzero Weight show UnitSingle, a space
                                ' and the weight in the chosen unit; solids with Weight 0 and all
                                ' liquids show UnitShape instead.
                                If PoolSettings.CatalogStore.PhReducers(_phMinIndex).IsSolid Then
                                    If PoolSettings.CatalogStore.PhReducers(_phMinIndex).Weight <> 0 Then
                                        ' In grams the stored Weight prints unchanged: UnitSingle
                                        ' U with Weight 500 gives U 500 g.
                                        If PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.gram_1 Then
                                            rowText(i) = PoolSettings.CatalogStore.PhReducers(_phMinIndex).UnitSingle & " " & PoolSettings.CatalogStore.PhReducers(_phMinIndex).Weight & " g"
                                        ElseIf PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.ounce_2 Then
                                            ' For ounces the weight is divided by
                                            ' PoolSettings.CurrentAlkalinity.Target and rounded to
                                            ' six decimals before it becomes text, so Weight 500
                                            ' with Target 8 prints 62.5 oz. A Target of 0 makes
                                            ' the Double division give infinity rather than throw.
                                            Dim ounces As String = _
                                               Math.Round(Convert.ToDouble(PoolSettings.CatalogStore.PhReducers(_phMinIndex).Weight) / PoolSettings.CurrentAlkalinity.Target, 6)
                                            rowText(i) = PoolSettings.CatalogStore.PhReducers(_phMinIndex).UnitSingle & " " & ounces & " oz"
                                        End If
                                    Else
                                        rowText(i) = PoolSettings.CatalogStore.PhReducers(_phMinIndex).UnitShape
                                    End If
                                Else
                                    rowText(i) = PoolSettings.CatalogStore.PhReducers(_phMinIndex).UnitShape
                                End If

                                rowHeight(i) = e.Graphics.MeasureString(rowText(i), _
                                                       cellFont, _
                                                       columnWidth).Height + 5

                            ElseIf i = 4 Then

                                If Not PoolSettings.CatalogStore.PhReducers(_phMinIndex).IsSolid Then

                                    ' Column 4 for liquids has three lines: the H073 text, passed
                                    ' "|1" and AddChemNames, then T0874 with Density to three
                                    ' decimals, then T0877 with EquivRatio to four decimals.
                                    ' Density 1.2 and EquivRatio 0.5 print as 1.200 and 0.5000.
                                    rowText(i) = Utilities.GetLocalizedString("H073", _
                                                          "|1",
                                                          PoolSettings.CatalogStore.PhReducers(_phMinIndex).AddChemNames)

                                    ' ChrW(13) & ChrW(10) is a CR-LF break, so the cell breaks at
                                    ' these points as well as wrapping at columnWidth.
                                    rowText(i) &= ChrW(13) & ChrW(10) & _
                                               Utilities.GetLocalizedString("T0874") & ":" & _
                                               PoolSettings.SpaceText & _
                                               Format(PoolSettings.CatalogStore.PhReducers(_phMinIndex).Density, "0.000")

                                    rowText(i) &= ChrW(13) & ChrW(10) & _
                                               Utilities.GetLocalizedString("T0877") & ":" & _
                                               PoolSettings.SpaceText & _
                                               Format(PoolSettings.CatalogStore.PhReducers(_phMinIndex).EquivRatio, "0.0000")

                                ElseIf PoolSettings.CatalogStore.PhReducers(_phMinIndex).IsSolid Then

                                    ' Solids leave out the density line, so their rows are usually
                                    ' one line shorter than liquid rows.
                                    rowText(i) = Utilities.GetLocalizedString("H073", _
                                                          "|1",
                                                          PoolSettings.CatalogStore.PhReducers(_phMinIndex).AddChemNames)

                                    rowText(i) &= ChrW(13) & ChrW(10) & _
                                               Utilities.GetLocalizedString("T0877") & ":" & _
                                               PoolSettings.SpaceText & _
                                               Format(PoolSettings.CatalogStore.PhReducers(_phMinIndex).EquivRatio, "0.0000")

                                End If

                                rowHeight(i) = e.Graphics.MeasureString(rowText(i), _
                                                       cellFont, _
                                                       columnWidth).Height + 5

                            End If
                        End If
                    Next

                    'Table row height
                    _rowHeight = 0

                    ' The row height is the tallest cell: with cells of 20, 35 and 20 the row is
                    ' 35 high, and every cell border in it is drawn 35 high.
                    For i = 0 To 4

                        If _rowHeight < rowHeight(i) Then
                            _rowHeight = rowHeight(i)
                        End If

                    Next

                    'Check if new row will fit entirely on current page
                    If yPos + _rowHeight >= (e.MarginBounds.Height + e.MarginBounds.Top) Then

                        'Start at the beginning of the new page
                        _newPage = True

                        ' This second test uses the real height of the row just measured.
                        ' _phMinIndex still points at this row, so the next page measures and
                        ' draws it again after its title row.
                        _pageNumber += 1

                        e.HasMorePages = True

                        ' Returning with HasMorePages True makes PrintDocument call PrintPage
                        ' again for the next page.
                        Return

                    Else

                        'Print each column in the row
                        cellIndex = 0

                        For i = 0 To 4

                            If showColumn(i) Then

                                ' Cells are drawn left-aligned and vertically centred in the full
                                ' row height, and text taller than the row is cut with an
                                ' ellipsis. cellIndex picks the matching stored column, because
                                ' the lists hold only shown columns.
                                e.Graphics.DrawString(rowText(i), _
                                             cellFont, _
                                             New SolidBrush(Color.Black), _
                                             New RectangleF(CSng(_columnLefts(cellIndex)),
                                                            yPos,
                                                            CSng(_columnWidths(cellIndex)),
                                                            _rowHeight), _
                                             _leftFormat)

                                e.Graphics.DrawRectangle(Pens.Black, _
                                             New Rectangle(CInt(_columnLefts(cellIndex)), CInt(yPos), CInt(_columnWidths(cellIndex)), CInt(_rowHeight)))

                                cellIndex = cellIndex + 1
                            End If
                        Next

                        ' _rowCount counts every product row drawn since BeginPrint, across all
                        ' groups and pages.
                        _rowCount = _rowCount + 1
                        rowIndex = rowIndex + 1

                    End If
                Next

            End If

            ' pH increaser rows, enabled by ShowHeaders, the PhPlusCheck box. This block has the
            ' same layout as the reducer block, with _phPlusIndex and CatalogStore.PhIncreasers,
            ' so a layout change in one block usually belongs in all six.
            If PoolSettings.CurrentOptions.ShowHeaders Then

                ' Resumes at _phPlusIndex. When this group starts on a page that already holds
                ' reducer rows, _newPage is False, so no second title row is drawn and the rows
                ' continue straight after the last reducer.
                For _phPlusIndex = _phPlusIndex To PoolSettings.CurrentCounters.PhIncreaserCount

                    ' On this group's first row, yPos and _rowHeight still describe the last
                    ' reducer row, so this test checks whether the next row can start on this page
                    ' at all.
                    If yPos + _rowHeight >= e.MarginBounds.Height + e.MarginBounds.Top Then

                        'Start at the beginning of the new page
                        _newPage = True

                        _pageNumber += 1

                        e.HasMorePages = True

                        Return

                    End If

                    'New page header
                    If _newPage Then

                        e.Graphics.DrawString(_tableTitle, _
                                     New Font(headerCellFont, _
                                              FontStyle.Bold), _
                                              Brushes.Black,
                                              e.MarginBounds.Left,
                                              yPos - e.Graphics.MeasureString(_tableTitle, _
                                                            New Font(headerCellFont, _
                                                                     FontStyle.Bold), _
                                                            e.MarginBounds.Width).Height - 5)

                        _rowHeight = 0

                        For col = 0 To 4
                            If showColumn(col) Then

                                columnShares(col) = tableWidth / columnCount

                                ' Same width formula as on page 1, so the recomputed columnWidth
                                ' matches the widths stored in _columnWidths.
                                columnWidth = Math.Floor(columnShares(col) / _totalWidth * _totalWidth * (e.MarginBounds.Width / _totalWidth))

                                textSize = e.Graphics.MeasureString(columnTitles(col), _
                                                                         headerCellFont, _
                                                                         columnWidth)

                                titleHeight = textSize.Height + 5

                                If _rowHeight < titleHeight Then
                                    _rowHeight = titleHeight
                                End If

                            End If

                        Next

                        i = 0

                        For col = 0 To 4
                            If showColumn(col) Then

                                e.Graphics.FillRectangle(New SolidBrush(Color.LightGray), _
                                             New Rectangle(CInt(_columnLefts(i)), CInt(yPos), CInt(_columnWidths(i)), CInt(_rowHeight)))

                                e.Graphics.DrawRectangle(Pens.Black, _
                                             New Rectangle(CInt(_columnLefts(i)), CInt(yPos), CInt(_columnWidths(i)), CInt(_rowHeight)))

                                e.Graphics.DrawString(columnTitles(col), _
                                             headerCellFont, _
                                             New SolidBrush(Color.Black), _
                                             New RectangleF(CSng(_columnLefts(i)),
                                                            yPos,
                                                            CSng(_columnWidths(i)),
                                                            _rowHeight), _
                                             _centerFormat)

                                i = i + 1

                            End If

                        Next

                        If _pageNumber > 1 Then
                            yPos = _
                                e.MarginBounds.Top
                        End If

                        _newPage = False

                    End If

                    ' After a fresh title row this step is the title height: a title measured at
                    ' 18 plus 5 padding puts the first row 23 units below yPos.
                    yPos = yPos + _rowHeight

                    i = 0

                    'Column data
                    ReDim rowText(4)

                    ReDim rowHeight(4)

                    For i = 0 To 4

                        If showColumn(i) Then

                            If i = 0 Then

                                rowText(i) = PoolSettings.CatalogStore.PhIncreasers(_phPlusIndex).BrandName

                                rowHeight(i) = e.Graphics.MeasureString(rowText(i), _
                                                       cellFont, _
                                                       columnWidth).Height + 5

                            ElseIf i = 1 Then

                                rowText(i) = PoolSettings.CatalogStore.PhIncreasers(_phPlusIndex).Description

                                rowHeight(i) = e.Graphics.MeasureString(rowText(i), _
                                                       cellFont, _
                                                       columnWidth).Height + 5

                            ElseIf i = 2 Then

                                rowText(i) = PoolSettings.CatalogStore.PhIncreasers(_phPlusIndex).ChemName

                                ' The concentration is appended only for liquid increasers, and
                                ' only when ShowHighlights is set.
                                If Not PoolSettings.CatalogStore.PhIncreasers(_phPlusIndex).IsSolid And PoolSettings.CurrentOptions.ShowHighlights Then
                                    rowText(i) &= PoolSettings.SpaceText & "(" & PoolSettings.CatalogStore.PhIncreasers(_phPlusIndex).ConcentrPcent & "%)"
                                End If

                                rowHeight(i) = e.Graphics.MeasureString(rowText(i), _
                                                       cellFont, _
                                                       columnWidth).Height + 5

                            ElseIf i = 3 Then

                                If PoolSettings.CatalogStore.PhIncreasers(_phPlusIndex).IsSolid Then
                                    If PoolSettings.CatalogStore.PhIncreasers(_phPlusIndex).Weight <> 0 Then
                                        If PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.gram_1 Then
                                            rowText(i) = PoolSettings.CatalogStore.PhIncreasers(_phPlusIndex).UnitSingle & " " & PoolSettings.CatalogStore.PhIncreasers(_phPlusIndex).Weight & " g"
                                        ElseIf PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.ounce_2 Then
                                            Dim ounces As String = _
                                               Math.Round(Convert.ToDouble(PoolSettings.CatalogStore.PhIncreasers(_phPlusIndex).Weight) / PoolSettings.CurrentAlkalinity.Target, 6)
                                            rowText(i) = PoolSettings.CatalogStore.PhIncreasers(_phPlusIndex).UnitSingle & " " & ounces & " oz"
                                        Else
                                            ' A weight unit other than grams or ounces falls back
                                            ' to UnitShape here.
                                            rowText(i) = PoolSettings.CatalogStore.PhIncreasers(_phPlusIndex).UnitShape
                                        End If
                                    Else
                                        rowText(i) = PoolSettings.CatalogStore.PhIncreasers(_phPlusIndex).UnitShape
                                    End If
                                Else
                                    rowText(i) = PoolSettings.CatalogStore.PhIncreasers(_phPlusIndex).UnitShape
                                End If

                                rowHeight(i) = e.Graphics.MeasureString(rowText(i), _
                                                       cellFont, _
                                                       columnWidth).Height + 5

                            ElseIf i = 4 Then

                                ' Liquids get the extra density line; solids get only additives
                                ' and ratio.
                                If Not PoolSettings.CatalogStore.PhIncreasers(_phPlusIndex).IsSolid Then

                                    rowText(i) = Utilities.GetLocalizedString("H073", _
                                                          "|1",
                                                          PoolSettings.CatalogStore.PhIncreasers(_phPlusIndex).AddChemNames)

                                    rowText(i) &= ChrW(13) & ChrW(10) & _
                                               Utilities.GetLocalizedString("T0874") & ":" & _
                                               PoolSettings.SpaceText & _
                                               Format(PoolSettings.CatalogStore.PhIncreasers(_phPlusIndex).Density, "0.000")

                                    rowText(i) &= ChrW(13) & ChrW(10) & _
                                               Utilities.GetLocalizedString("T0877") & ":" & _
                                               PoolSettings.SpaceText & _
                                               Format(PoolSettings.CatalogStore.PhIncreasers(_phPlusIndex).EquivRatio, "0.0000")

                                ElseIf PoolSettings.CatalogStore.PhIncreasers(_phPlusIndex).IsSolid Then

                                    rowText(i) = Utilities.GetLocalizedString("H073", _
                                                          "|1",
                                                          PoolSettings.CatalogStore.PhIncreasers(_phPlusIndex).AddChemNames)

                                    rowText(i) &= ChrW(13) & ChrW(10) & _
                                               Utilities.GetLocalizedString("T0877") & ":" & _
                                               PoolSettings.SpaceText & _
                                               Format(PoolSettings.CatalogStore.PhIncreasers(_phPlusIndex).EquivRatio, "0.0000")

                                End If

                                rowHeight(i) = e.Graphics.MeasureString(rowText(i), _
                                                       cellFont, _
                                                       columnWidth).Height + 5


                            End If
                        End If
                    Next

                    'Table row height
                    _rowHeight = 0

                    ' The tallest cell wins. The value stays in _rowHeight for the next row's yPos
                    ' step and for the first fit test on the next page.
                    For i = 0 To 4

                        If _rowHeight < rowHeight(i) Then
                            _rowHeight = rowHeight(i)
                        End If

                    Next

                    'Check if new row will fit entirely on current page
                    If yPos + _rowHeight >= (e.MarginBounds.Height + e.MarginBounds.Top) Then

                        'Start at the beginning of the new page
                        _newPage = True

                        ' A row that does not fit leaves _phPlusIndex on itself, so the next page
                        ' starts this group with that row.
                        _pageNumber += 1

                        e.HasMorePages = True

                        Return

                    Else

                        'Print each column in the row
                        cellIndex = 0

                        For i = 0 To 4

                            If showColumn(i) Then

                                e.Graphics.DrawString(rowText(i), _
                                             cellFont, _
                                             New SolidBrush(Color.Black), _
                                             New RectangleF(CSng(_columnLefts(cellIndex)),
                                                            yPos,
                                                            CSng(_columnWidths(cellIndex)),
                                                            _rowHeight), _
                                             _leftFormat)

                                e.Graphics.DrawRectangle(Pens.Black, _
                                             New Rectangle(CInt(_columnLefts(cellIndex)), CInt(yPos), CInt(_columnWidths(cellIndex)), CInt(_rowHeight)))

                                cellIndex = cellIndex + 1
                            End If
                        Next

                        _rowCount = _rowCount + 1
                        rowIndex = rowIndex + 1

                    End If
                Next

            End If

            ' Alkalinity reducer rows, enabled by ShowLabels, the TaMinCheck box, walking
            ' AlkalinityReducers with _taMinIndex.
            If PoolSettings.CurrentOptions.ShowLabels Then

                ' If the option is off, the cursor stays at 1 and the group is skipped on every
                ' page.
                For _taMinIndex = _taMinIndex To PoolSettings.CurrentCounters.AlkalinityReducerCount

                    If yPos + _rowHeight >= e.MarginBounds.Height + e.MarginBounds.Top Then

                        'Start at the beginning of the new page
                        _newPage = True

                        _pageNumber += 1

                        e.HasMorePages = True

                        Return

                    End If

                    'New page header
                    If _newPage Then

                        e.Graphics.DrawString(_tableTitle, _
                                     New Font(headerCellFont, _
                                              FontStyle.Bold), _
                                              Brushes.Black,
                                              e.MarginBounds.Left,
                                              yPos - e.Graphics.MeasureString(_tableTitle, _
                                                            New Font(headerCellFont, _
                                                                     FontStyle.Bold), _
                                                            e.MarginBounds.Width).Height - 5)

                        _rowHeight = 0

                        For col = 0 To 4
                            If showColumn(col) Then

                                columnShares(col) = tableWidth / columnCount

                                columnWidth = Math.Floor(columnShares(col) / _totalWidth * _totalWidth * (e.MarginBounds.Width / _totalWidth))

                                textSize = e.Graphics.MeasureString(columnTitles(col), _
                                                                         headerCellFont, _
                                                                         columnWidth)

                                titleHeight = textSize.Height + 5

                                If _rowHeight < titleHeight Then
                                    _rowHeight = titleHeight
                                End If

                            End If

                        Next

                        i = 0

                        For col = 0 To 4
                            If showColumn(col) Then

                                e.Graphics.FillRectangle(New SolidBrush(Color.LightGray), _
                                             New Rectangle(CInt(_columnLefts(i)), CInt(yPos), CInt(_columnWidths(i)), CInt(_rowHeight)))

                                e.Graphics.DrawRectangle(Pens.Black, _
                                             New Rectangle(CInt(_columnLefts(i)), CInt(yPos), CInt(_columnWidths(i)), CInt(_rowHeight)))

                                e.Graphics.DrawString(columnTitles(col), _
                                             headerCellFont, _
                                             New SolidBrush(Color.Black), _
                                             New RectangleF(CSng(_columnLefts(i)),
                                                            yPos,
                                                            CSng(_columnWidths(i)),
                                                            _rowHeight), _
                                             _centerFormat)

                                i = i + 1

                            End If

                        Next

                        If _pageNumber > 1 Then
                            yPos = _
                                e.MarginBounds.Top
                        End If

                        _newPage = False

                    End If

                    yPos = yPos + _rowHeight

                    i = 0

                    'Column data
                    ReDim rowText(4)

                    ReDim rowHeight(4)

                    For i = 0 To 4

                        If showColumn(i) Then

                            If i = 0 Then

                                rowText(i) = PoolSettings.CatalogStore.AlkalinityReducers(_taMinIndex).BrandName

                                rowHeight(i) = e.Graphics.MeasureString(rowText(i), _
                                                       cellFont, _
                                                       columnWidth).Height + 5

                            ElseIf i = 1 Then

                                rowText(i) = PoolSettings.CatalogStore.AlkalinityReducers(_taMinIndex).Description

                                rowHeight(i) = e.Graphics.MeasureString(rowText(i), _
                                                       cellFont, _
                                                       columnWidth).Height + 5

                            ElseIf i = 2 Then

                                rowText(i) = PoolSettings.CatalogStore.AlkalinityReducers(_taMinIndex).ChemName

                                ' Liquid alkalinity reducers show their concentration percentage
                                ' when ShowHighlights is set.
                                If Not PoolSettings.CatalogStore.AlkalinityReducers(_taMinIndex).IsSolid And PoolSettings.CurrentOptions.ShowHighlights Then
                                    rowText(i) &= PoolSettings.SpaceText & "(" & PoolSettings.CatalogStore.AlkalinityReducers(_taMinIndex).ConcentrPcent & "%)"
                                End If

                                rowHeight(i) = e.Graphics.MeasureString(rowText(i), _
                                                       cellFont, _
                                                       columnWidth).Height + 5

                            ElseIf i = 3 Then

                                If PoolSettings.CatalogStore.AlkalinityReducers(_taMinIndex).IsSolid Then
                                    If PoolSettings.CatalogStore.AlkalinityReducers(_taMinIndex).Weight <> 0 Then
                                        If PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.gram_1 Then
                                            rowText(i) = PoolSettings.CatalogStore.AlkalinityReducers(_taMinIndex).UnitSingle & " " & PoolSettings.CatalogStore.AlkalinityReducers(_taMinIndex).Weight & " g"
                                        ElseIf PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.ounce_2 Then
                                            ' Uses the same divisor and six-decimal rounding as
                                            ' the other groups: Weight 30 with Target 8 gives 3.75
                                            ' oz.
                                            Dim ounces As String = _
                                               Math.Round(Convert.ToDouble(PoolSettings.CatalogStore.AlkalinityReducers(_taMinIndex).Weight) / PoolSettings.CurrentAlkalinity.Target, 6)
                                            rowText(i) = PoolSettings.CatalogStore.AlkalinityReducers(_taMinIndex).UnitSingle & " " & ounces & " oz"
                                        End If
                                    Else
                                        rowText(i) = PoolSettings.CatalogStore.AlkalinityReducers(_taMinIndex).UnitShape
                                    End If
                                Else
                                    rowText(i) = PoolSettings.CatalogStore.AlkalinityReducers(_taMinIndex).UnitShape
                                End If

                                rowHeight(i) = e.Graphics.MeasureString(rowText(i), _
                                                       cellFont, _
                                                       columnWidth).Height + 5

                            ElseIf i = 4 Then

                                If Not PoolSettings.CatalogStore.AlkalinityReducers(_taMinIndex).IsSolid Then

                                    rowText(i) = Utilities.GetLocalizedString("H073", _
                                                          "|1",
                                                          PoolSettings.CatalogStore.AlkalinityReducers(_taMinIndex).AddChemNames)

                                    rowText(i) &= ChrW(13) & ChrW(10) & _
                                               Utilities.GetLocalizedString("T0874") & ":" & _
                                               PoolSettings.SpaceText & _
                                               Format(PoolSettings.CatalogStore.AlkalinityReducers(_taMinIndex).Density, "0.000")

                                    rowText(i) &= ChrW(13) & ChrW(10) & _
                                               Utilities.GetLocalizedString("T0877") & ":" & _
                                               PoolSettings.SpaceText & _
                                               Format(PoolSettings.CatalogStore.AlkalinityReducers(_taMinIndex).EquivRatio, "0.0000")

                                ElseIf PoolSettings.CatalogStore.AlkalinityReducers(_taMinIndex).IsSolid Then

                                    rowText(i) = Utilities.GetLocalizedString("H073", _
                                                          "|1",
                                                          PoolSettings.CatalogStore.AlkalinityReducers(_taMinIndex).AddChemNames)

                                    rowText(i) &= ChrW(13) & ChrW(10) & _
                                               Utilities.GetLocalizedString("T0877") & ":" & _
                                               PoolSettings.SpaceText & _
                                               Format(PoolSettings.CatalogStore.AlkalinityReducers(_taMinIndex).EquivRatio, "0.0000")

                                End If

                                rowHeight(i) = e.Graphics.MeasureString(rowText(i), _
                                                       cellFont, _
                                                       columnWidth).Height + 5


                            End If
                        End If
                    Next

                    'Table row height
                    _rowHeight = 0

                    For i = 0 To 4

                        If _rowHeight < rowHeight(i) Then
                            _rowHeight = rowHeight(i)
                        End If

                    Next

                    'Check if new row will fit entirely on current page
                    If yPos + _rowHeight >= (e.MarginBounds.Height + e.MarginBounds.Top) Then

                        'Start at the beginning of the new page
                        _newPage = True

                        ' Page numbers only decide whether the company header is drawn and whether
                        ' the columns are measured; this class does not print them on the page.
                        _pageNumber += 1

                        e.HasMorePages = True

                        Return

                    Else

                        'Print each column in the row
                        cellIndex = 0

                        For i = 0 To 4

                            If showColumn(i) Then

                                e.Graphics.DrawString(rowText(i), _
                                             cellFont, _
                                             New SolidBrush(Color.Black), _
                                             New RectangleF(CSng(_columnLefts(cellIndex)),
                                                            yPos,
                                                            CSng(_columnWidths(cellIndex)),
                                                            _rowHeight), _
                                             _leftFormat)

                                e.Graphics.DrawRectangle(Pens.Black, _
                                             New Rectangle(CInt(_columnLefts(cellIndex)), CInt(yPos), CInt(_columnWidths(cellIndex)), CInt(_rowHeight)))

                                cellIndex = cellIndex + 1
                            End If
                        Next

                        _rowCount = _rowCount + 1
                        rowIndex = rowIndex + 1

                    End If
                Next

            End If

            ' Alkalinity increaser rows, enabled by ShowMarks, the TaPlusCheck box, walking
            ' AlkalinityIncreasers with _taPlusIndex.
            If PoolSettings.CurrentOptions.ShowMarks Then

                ' Every group loop shares yPos and _rowHeight. After a page break in this group,
                ' the next call skips the finished groups, continues this one at _taPlusIndex, and
                ' then runs the later groups.
                For _taPlusIndex = _taPlusIndex To PoolSettings.CurrentCounters.AlkalinityIncreaserCount

                    If yPos + _rowHeight >= e.MarginBounds.Height + e.MarginBounds.Top Then

                        'Start at the beginning of the new page
                        _newPage = True

                        _pageNumber += 1

                        e.HasMorePages = True

                        Return

                    End If

                    'New page header
                    If _newPage Then

                        e.Graphics.DrawString(_tableTitle, _
                                     New Font(headerCellFont, _
                                              FontStyle.Bold), _
                                              Brushes.Black,
                                              e.MarginBounds.Left,
                                              yPos - e.Graphics.MeasureString(_tableTitle, _
                                                            New Font(headerCellFont, _
                                                                     FontStyle.Bold), _
                                                            e.MarginBounds.Width).Height - 5)

                        _rowHeight = 0

                        For col = 0 To 4
                            If showColumn(col) Then

                                columnShares(col) = tableWidth / columnCount

                                columnWidth = Math.Floor(columnShares(col) / _totalWidth * _totalWidth * (e.MarginBounds.Width / _totalWidth))

                                textSize = e.Graphics.MeasureString(columnTitles(col), _
                                                                         headerCellFont, _
                                                                         columnWidth)

                                titleHeight = textSize.Height + 5

                                If _rowHeight < titleHeight Then
                                    _rowHeight = titleHeight
                                End If

                            End If

                        Next

                        i = 0

                        For col = 0 To 4
                            If showColumn(col) Then

                                e.Graphics.FillRectangle(New SolidBrush(Color.LightGray), _
                                             New Rectangle(CInt(_columnLefts(i)), CInt(yPos), CInt(_columnWidths(i)), CInt(_rowHeight)))

                                e.Graphics.DrawRectangle(Pens.Black, _
                                             New Rectangle(CInt(_columnLefts(i)), CInt(yPos), CInt(_columnWidths(i)), CInt(_rowHeight)))

                                e.Graphics.DrawString(columnTitles(col), _
                                             headerCellFont, _
                                             New SolidBrush(Color.Black), _
                                             New RectangleF(CSng(_columnLefts(i)),
                                                            yPos,
                                                            CSng(_columnWidths(i)),
                                                            _rowHeight), _
                                             _centerFormat)

                                i = i + 1

                            End If

                        Next

                        If _pageNumber > 1 Then
                            yPos = _
                                e.MarginBounds.Top
                        End If

                        _newPage = False

                    End If

                    yPos = yPos + _rowHeight

                    i = 0

                    'Column data
                    ReDim rowText(4)

                    ReDim rowHeight(4)

                    For i = 0 To 4

                        If showColumn(i) Then

                            If i = 0 Then

                                rowText(i) = PoolSettings.CatalogStore.AlkalinityIncreasers(_taPlusIndex).BrandName

                                rowHeight(i) = e.Graphics.MeasureString(rowText(i), _
                                                       cellFont, _
                                                       columnWidth).Height + 5

                            ElseIf i = 1 Then

                                rowText(i) = PoolSettings.CatalogStore.AlkalinityIncreasers(_taPlusIndex).Description

                                rowHeight(i) = e.Graphics.MeasureString(rowText(i), _
                                                       cellFont, _
                                                       columnWidth).Height + 5

                            ElseIf i = 2 Then

                                rowText(i) = PoolSettings.CatalogStore.AlkalinityIncreasers(_taPlusIndex).ChemName

                                ' Liquid alkalinity increasers show their concentration when
                                ' ShowHighlights is set.
                                If Not PoolSettings.CatalogStore.AlkalinityIncreasers(_taPlusIndex).IsSolid And PoolSettings.CurrentOptions.ShowHighlights Then
                                    rowText(i) &= PoolSettings.SpaceText & "(" & PoolSettings.CatalogStore.AlkalinityIncreasers(_taPlusIndex).ConcentrPcent & "%)"
                                End If

                                rowHeight(i) = e.Graphics.MeasureString(rowText(i), _
                                                       cellFont, _
                                                       columnWidth).Height + 5

                            ElseIf i = 3 Then

                                If PoolSettings.CatalogStore.AlkalinityIncreasers(_taPlusIndex).IsSolid Then
                                    If PoolSettings.CatalogStore.AlkalinityIncreasers(_taPlusIndex).Weight <> 0 Then
                                        If PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.gram_1 Then
                                            rowText(i) = PoolSettings.CatalogStore.AlkalinityIncreasers(_taPlusIndex).UnitSingle & " " & PoolSettings.CatalogStore.AlkalinityIncreasers(_taPlusIndex).Weight & " g"
                                        ElseIf PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.ounce_2 Then
                                            Dim ounces As String = _
                                               Math.Round(Convert.ToDouble(PoolSettings.CatalogStore.AlkalinityIncreasers(_taPlusIndex).Weight) / PoolSettings.CurrentAlkalinity.Target, 6)
                                            rowText(i) = PoolSettings.CatalogStore.AlkalinityIncreasers(_taPlusIndex).UnitSingle & " " & ounces & " oz"
                                        End If
                                    Else
                                        rowText(i) = PoolSettings.CatalogStore.AlkalinityIncreasers(_taPlusIndex).UnitShape
                                    End If
                                Else
                                    rowText(i) = PoolSettings.CatalogStore.AlkalinityIncreasers(_taPlusIndex).UnitShape
                                End If

                                rowHeight(i) = e.Graphics.MeasureString(rowText(i), _
                                                       cellFont, _
                                                       columnWidth).Height + 5

                            ElseIf i = 4 Then

                                If Not PoolSettings.CatalogStore.AlkalinityIncreasers(_taPlusIndex).IsSolid Then

                                    rowText(i) = Utilities.GetLocalizedString("H073", _
                                                          "|1",
                                                          PoolSettings.CatalogStore.AlkalinityIncreasers(_taPlusIndex).AddChemNames)

                                    rowText(i) &= ChrW(13) & ChrW(10) & _
                                               Utilities.GetLocalizedString("T0874") & ":" & _
                                               PoolSettings.SpaceText & _
                                               Format(PoolSettings.CatalogStore.AlkalinityIncreasers(_taPlusIndex).Density, "0.000")

                                    rowText(i) &= ChrW(13) & ChrW(10) & _
                                               Utilities.GetLocalizedString("T0877") & ":" & _
                                               PoolSettings.SpaceText & _
                                               Format(PoolSettings.CatalogStore.AlkalinityIncreasers(_taPlusIndex).EquivRatio, "0.0000")

                                ElseIf PoolSettings.CatalogStore.AlkalinityIncreasers(_taPlusIndex).IsSolid Then

                                    rowText(i) = Utilities.GetLocalizedString("H073", _
                                                          "|1",
                                                          PoolSettings.CatalogStore.AlkalinityIncreasers(_taPlusIndex).AddChemNames)

                                    rowText(i) &= ChrW(13) & ChrW(10) & _
                                               Utilities.GetLocalizedString("T0877") & ":" & _
                                               PoolSettings.SpaceText & _
                                               Format(PoolSettings.CatalogStore.AlkalinityIncreasers(_taPlusIndex).EquivRatio, "0.0000")

                                End If

                                rowHeight(i) = e.Graphics.MeasureString(rowText(i), _
                                                       cellFont, _
                                                       columnWidth).Height + 5


                            End If
                        End If
                    Next

                    'Table row height
                    _rowHeight = 0

                    For i = 0 To 4

                        If _rowHeight < rowHeight(i) Then
                            _rowHeight = rowHeight(i)
                        End If

                    Next

                    'Check if new row will fit entirely on current page
                    If yPos + _rowHeight >= (e.MarginBounds.Height + e.MarginBounds.Top) Then

                        'Start at the beginning of the new page
                        _newPage = True

                        _pageNumber += 1

                        e.HasMorePages = True

                        Return

                    Else

                        'Print each column in the row
                        cellIndex = 0

                        For i = 0 To 4

                            If showColumn(i) Then

                                e.Graphics.DrawString(rowText(i), _
                                             cellFont, _
                                             New SolidBrush(Color.Black), _
                                             New RectangleF(CSng(_columnLefts(cellIndex)),
                                                            yPos,
                                                            CSng(_columnWidths(cellIndex)),
                                                            _rowHeight), _
                                             _leftFormat)

                                e.Graphics.DrawRectangle(Pens.Black, _
                                             New Rectangle(CInt(_columnLefts(cellIndex)), CInt(yPos), CInt(_columnWidths(cellIndex)), CInt(_rowHeight)))

                                cellIndex = cellIndex + 1
                            End If
                        Next

                        _rowCount = _rowCount + 1
                        rowIndex = rowIndex + 1

                    End If
                Next

            End If

            ' Calcium increaser rows, enabled by ShowBars, the ChPlusCheck box, walking
            ' CalciumIncreasers with _chPlusIndex.
            If PoolSettings.CurrentOptions.ShowBars Then

                ' Catalog indexes run from 1 to CurrentCounters.CalciumIncreaserCount; a count of
                ' 0 makes the loop run no iterations.
                For _chPlusIndex = _chPlusIndex To PoolSettings.CurrentCounters.CalciumIncreaserCount

                    If yPos + _rowHeight >= e.MarginBounds.Height + e.MarginBounds.Top Then

                        'Start at the beginning of the new page
                        _newPage = True

                        _pageNumber += 1

                        e.HasMorePages = True

                        Return

                    End If

                    'New page header
                    If _newPage Then

                        e.Graphics.DrawString(_tableTitle, _
                                     New Font(headerCellFont, _
                                              FontStyle.Bold), _
                                              Brushes.Black,
                                              e.MarginBounds.Left,
                                              yPos - e.Graphics.MeasureString(_tableTitle, _
                                                            New Font(headerCellFont, _
                                                                     FontStyle.Bold), _
                                                            e.MarginBounds.Width).Height - 5)

                        _rowHeight = 0

                        For col = 0 To 4
                            If showColumn(col) Then

                                columnShares(col) = tableWidth / columnCount

                                columnWidth = Math.Floor(columnShares(col) / _totalWidth * _totalWidth * (e.MarginBounds.Width / _totalWidth))

                                textSize = e.Graphics.MeasureString(columnTitles(col), _
                                                                         headerCellFont, _
                                                                         columnWidth)

                                titleHeight = textSize.Height + 5

                                If _rowHeight < titleHeight Then
                                    _rowHeight = titleHeight
                                End If

                            End If

                        Next

                        i = 0

                        For col = 0 To 4
                            If showColumn(col) Then

                                e.Graphics.FillRectangle(New SolidBrush(Color.LightGray), _
                                             New Rectangle(CInt(_columnLefts(i)), CInt(yPos), CInt(_columnWidths(i)), CInt(_rowHeight)))

                                e.Graphics.DrawRectangle(Pens.Black, _
                                             New Rectangle(CInt(_columnLefts(i)), CInt(yPos), CInt(_columnWidths(i)), CInt(_rowHeight)))

                                e.Graphics.DrawString(columnTitles(col), _
                                             headerCellFont, _
                                             New SolidBrush(Color.Black), _
                                             New RectangleF(CSng(_columnLefts(i)),
                                                            yPos,
                                                            CSng(_columnWidths(i)),
                                                            _rowHeight), _
                                             _centerFormat)

                                i = i + 1

                            End If

                        Next

                        If _pageNumber > 1 Then
                            yPos = _
                                e.MarginBounds.Top
                        End If

                        _newPage = False

                    End If

                    yPos = yPos + _rowHeight

                    i = 0

                    'Column data
                    ReDim rowText(4)

                    ReDim rowHeight(4)

                    For i = 0 To 4

                        If showColumn(i) Then

                            If i = 0 Then

                                rowText(i) = PoolSettings.CatalogStore.CalciumIncreasers(_chPlusIndex).BrandName

                                rowHeight(i) = e.Graphics.MeasureString(rowText(i), _
                                                       cellFont, _
                                                       columnWidth).Height + 5

                            ElseIf i = 1 Then

                                rowText(i) = PoolSettings.CatalogStore.CalciumIncreasers(_chPlusIndex).Description

                                rowHeight(i) = e.Graphics.MeasureString(rowText(i), _
                                                       cellFont, _
                                                       columnWidth).Height + 5

                            ElseIf i = 2 Then

                                rowText(i) = PoolSettings.CatalogStore.CalciumIncreasers(_chPlusIndex).ChemName

                                If Not PoolSettings.CatalogStore.CalciumIncreasers(_chPlusIndex).IsSolid And PoolSettings.CurrentOptions.ShowHighlights Then
                                    rowText(i) &= PoolSettings.SpaceText & "(" & PoolSettings.CatalogStore.CalciumIncreasers(_chPlusIndex).ConcentrPcent & "%)"
                                End If

                                rowHeight(i) = e.Graphics.MeasureString(rowText(i), _
                                                       cellFont, _
                                                       columnWidth).Height + 5

                            ElseIf i = 3 Then

                                ' Solid calcium increasers with a nonzero Weight show the per-unit
                                ' weight; the others show UnitShape.
                                If PoolSettings.CatalogStore.CalciumIncreasers(_chPlusIndex).IsSolid Then
                                    If PoolSettings.CatalogStore.CalciumIncreasers(_chPlusIndex).Weight <> 0 Then
                                        If PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.gram_1 Then
                                            rowText(i) = PoolSettings.CatalogStore.CalciumIncreasers(_chPlusIndex).UnitSingle & " " & PoolSettings.CatalogStore.CalciumIncreasers(_chPlusIndex).Weight & " g"
                                        ElseIf PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.ounce_2 Then
                                            Dim ounces As String = _
                                               Math.Round(Convert.ToDouble(PoolSettings.CatalogStore.CalciumIncreasers(_chPlusIndex).Weight) / PoolSettings.CurrentAlkalinity.Target, 6)
                                            rowText(i) = PoolSettings.CatalogStore.CalciumIncreasers(_chPlusIndex).UnitSingle & " " & ounces & " oz"
                                        End If
                                    Else
                                        rowText(i) = PoolSettings.CatalogStore.CalciumIncreasers(_chPlusIndex).UnitShape
                                    End If
                                Else
                                    rowText(i) = PoolSettings.CatalogStore.CalciumIncreasers(_chPlusIndex).UnitShape
                                End If

                                rowHeight(i) = e.Graphics.MeasureString(rowText(i), _
                                                       cellFont, _
                                                       columnWidth).Height + 5

                            ElseIf i = 4 Then

                                If Not PoolSettings.CatalogStore.CalciumIncreasers(_chPlusIndex).IsSolid Then

                                    rowText(i) = Utilities.GetLocalizedString("H073", _
                                                          "|1",
                                                          PoolSettings.CatalogStore.CalciumIncreasers(_chPlusIndex).AddChemNames)

                                    rowText(i) &= ChrW(13) & ChrW(10) & _
                                               Utilities.GetLocalizedString("T0874") & ":" & _
                                               PoolSettings.SpaceText & _
                                               Format(PoolSettings.CatalogStore.CalciumIncreasers(_chPlusIndex).Density, "0.000")

                                    rowText(i) &= ChrW(13) & ChrW(10) & _
                                               Utilities.GetLocalizedString("T0877") & ":" & _
                                               PoolSettings.SpaceText & _
                                               Format(PoolSettings.CatalogStore.CalciumIncreasers(_chPlusIndex).EquivRatio, "0.0000")

                                ElseIf PoolSettings.CatalogStore.CalciumIncreasers(_chPlusIndex).IsSolid Then

                                    rowText(i) = Utilities.GetLocalizedString("H073", _
                                                          "|1",
                                                          PoolSettings.CatalogStore.CalciumIncreasers(_chPlusIndex).AddChemNames)

                                    rowText(i) &= ChrW(13) & ChrW(10) & _
                                               Utilities.GetLocalizedString("T0877") & ":" & _
                                               PoolSettings.SpaceText & _
                                               Format(PoolSettings.CatalogStore.CalciumIncreasers(_chPlusIndex).EquivRatio, "0.0000")

                                End If

                                rowHeight(i) = e.Graphics.MeasureString(rowText(i), _
                                                       cellFont, _
                                                       columnWidth).Height + 5


                            End If
                        End If
                    Next

                    'Table row height
                    _rowHeight = 0

                    For i = 0 To 4

                        If _rowHeight < rowHeight(i) Then
                            _rowHeight = rowHeight(i)
                        End If

                    Next

                    'Check if new row will fit entirely on current page
                    If yPos + _rowHeight >= (e.MarginBounds.Height + e.MarginBounds.Top) Then

                        'Start at the beginning of the new page
                        _newPage = True

                        _pageNumber += 1

                        e.HasMorePages = True

                        Return

                    Else

                        'Print each column in the row
                        cellIndex = 0

                        For i = 0 To 4

                            If showColumn(i) Then

                                e.Graphics.DrawString(rowText(i), _
                                             cellFont, _
                                             New SolidBrush(Color.Black), _
                                             New RectangleF(CSng(_columnLefts(cellIndex)),
                                                            yPos,
                                                            CSng(_columnWidths(cellIndex)),
                                                            _rowHeight), _
                                             _leftFormat)

                                e.Graphics.DrawRectangle(Pens.Black, _
                                             New Rectangle(CInt(_columnLefts(cellIndex)), CInt(yPos), CInt(_columnWidths(cellIndex)), CInt(_rowHeight)))

                                cellIndex = cellIndex + 1
                            End If
                        Next

                        _rowCount = _rowCount + 1
                        rowIndex = rowIndex + 1

                    End If
                Next

            End If

            ' Cyanuric increaser rows, the last group, enabled by ShowLines, the CaPlusCheck box,
            ' walking CyanuricIncreasers with _caPlusIndex.
            If PoolSettings.CurrentOptions.ShowLines Then

                ' Cyanuric increasers start wherever the calcium rows, or whichever earlier group
                ' printed last, ended on the current page.
                For _caPlusIndex = _caPlusIndex To PoolSettings.CurrentCounters.CyanuricIncreaserCount

                    If yPos + _rowHeight >= e.MarginBounds.Height + e.MarginBounds.Top Then

                        'Start at the beginning of the new page
                        _newPage = True

                        _pageNumber += 1

                        e.HasMorePages = True

                        Return

                    End If

                    'New page header
                    If _newPage Then

                        e.Graphics.DrawString(_tableTitle, _
                                     New Font(headerCellFont, _
                                              FontStyle.Bold), _
                                              Brushes.Black,
                                              e.MarginBounds.Left,
                                              yPos - e.Graphics.MeasureString(_tableTitle, _
                                                            New Font(headerCellFont, _
                                                                     FontStyle.Bold), _
                                                            e.MarginBounds.Width).Height - 5)

                        _rowHeight = 0

                        For col = 0 To 4
                            If showColumn(col) Then

                                columnShares(col) = tableWidth / columnCount

                                columnWidth = Math.Floor(columnShares(col) / _totalWidth * _totalWidth * (e.MarginBounds.Width / _totalWidth))

                                textSize = e.Graphics.MeasureString(columnTitles(col), _
                                                                         headerCellFont, _
                                                                         columnWidth)

                                titleHeight = textSize.Height + 5

                                If _rowHeight < titleHeight Then
                                    _rowHeight = titleHeight
                                End If

                            End If

                        Next

                        i = 0

                        For col = 0 To 4
                            If showColumn(col) Then

                                e.Graphics.FillRectangle(New SolidBrush(Color.LightGray), _
                                             New Rectangle(CInt(_columnLefts(i)), CInt(yPos), CInt(_columnWidths(i)), CInt(_rowHeight)))

                                e.Graphics.DrawRectangle(Pens.Black, _
                                             New Rectangle(CInt(_columnLefts(i)), CInt(yPos), CInt(_columnWidths(i)), CInt(_rowHeight)))

                                e.Graphics.DrawString(columnTitles(col), _
                                             headerCellFont, _
                                             New SolidBrush(Color.Black), _
                                             New RectangleF(CSng(_columnLefts(i)),
                                                            yPos,
                                                            CSng(_columnWidths(i)),
                                                            _rowHeight), _
                                             _centerFormat)

                                i = i + 1

                            End If

                        Next

                        If _pageNumber > 1 Then
                            yPos = _
                                e.MarginBounds.Top
                        End If

                        _newPage = False

                    End If

                    yPos = yPos + _rowHeight

                    i = 0

                    'Column data
                    ReDim rowText(4)

                    ReDim rowHeight(4)

                    For i = 0 To 4

                        If showColumn(i) Then

                            If i = 0 Then

                                rowText(i) = PoolSettings.CatalogStore.CyanuricIncreasers(_caPlusIndex).BrandName

                                rowHeight(i) = e.Graphics.MeasureString(rowText(i), _
                                                       cellFont, _
                                                       columnWidth).Height + 5

                            ElseIf i = 1 Then

                                rowText(i) = PoolSettings.CatalogStore.CyanuricIncreasers(_caPlusIndex).Description

                                rowHeight(i) = e.Graphics.MeasureString(rowText(i), _
                                                       cellFont, _
                                                       columnWidth).Height + 5

                            ElseIf i = 2 Then

                                rowText(i) = PoolSettings.CatalogStore.CyanuricIncreasers(_caPlusIndex).ChemName

                                If Not PoolSettings.CatalogStore.CyanuricIncreasers(_caPlusIndex).IsSolid And PoolSettings.CurrentOptions.ShowHighlights Then
                                    rowText(i) &= PoolSettings.SpaceText & "(" & PoolSettings.CatalogStore.CyanuricIncreasers(_caPlusIndex).ConcentrPcent & "%)"
                                End If

                                rowHeight(i) = e.Graphics.MeasureString(rowText(i), _
                                                       cellFont, _
                                                       columnWidth).Height + 5

                            ElseIf i = 3 Then

                                If PoolSettings.CatalogStore.CyanuricIncreasers(_caPlusIndex).IsSolid Then
                                    If PoolSettings.CatalogStore.CyanuricIncreasers(_caPlusIndex).Weight <> 0 Then
                                        If PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.gram_1 Then
                                            rowText(i) = PoolSettings.CatalogStore.CyanuricIncreasers(_caPlusIndex).UnitSingle & " " & PoolSettings.CatalogStore.CyanuricIncreasers(_caPlusIndex).Weight & " g"
                                        ElseIf PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.ounce_2 Then
                                            Dim ounces As String = _
                                               Math.Round(Convert.ToDouble(PoolSettings.CatalogStore.CyanuricIncreasers(_caPlusIndex).Weight) / PoolSettings.CurrentAlkalinity.Target, 6)
                                            rowText(i) = PoolSettings.CatalogStore.CyanuricIncreasers(_caPlusIndex).UnitSingle & " " & ounces & " oz"
                                        End If
                                    Else
                                        rowText(i) = PoolSettings.CatalogStore.CyanuricIncreasers(_caPlusIndex).UnitShape
                                    End If
                                Else
                                    rowText(i) = PoolSettings.CatalogStore.CyanuricIncreasers(_caPlusIndex).UnitShape
                                End If

                                rowHeight(i) = e.Graphics.MeasureString(rowText(i), _
                                                       cellFont, _
                                                       columnWidth).Height + 5

                            ElseIf i = 4 Then

                                If Not PoolSettings.CatalogStore.CyanuricIncreasers(_caPlusIndex).IsSolid Then

                                    rowText(i) = Utilities.GetLocalizedString("H073", _
                                                          "|1",
                                                          PoolSettings.CatalogStore.CyanuricIncreasers(_caPlusIndex).AddChemNames)

                                    rowText(i) &= ChrW(13) & ChrW(10) & _
                                               Utilities.GetLocalizedString("T0874") & ":" & _
                                               PoolSettings.SpaceText & _
                                               Format(PoolSettings.CatalogStore.CyanuricIncreasers(_caPlusIndex).Density, "0.000")

                                    rowText(i) &= ChrW(13) & ChrW(10) & _
                                               Utilities.GetLocalizedString("T0877") & ":" & _
                                               PoolSettings.SpaceText & _
                                               Format(PoolSettings.CatalogStore.CyanuricIncreasers(_caPlusIndex).EquivRatio, "0.0000")

                                ElseIf PoolSettings.CatalogStore.CyanuricIncreasers(_caPlusIndex).IsSolid Then

                                    rowText(i) = Utilities.GetLocalizedString("H073", _
                                                          "|1",
                                                          PoolSettings.CatalogStore.CyanuricIncreasers(_caPlusIndex).AddChemNames)

                                    rowText(i) &= ChrW(13) & ChrW(10) & _
                                               Utilities.GetLocalizedString("T0877") & ":" & _
                                               PoolSettings.SpaceText & _
                                               Format(PoolSettings.CatalogStore.CyanuricIncreasers(_caPlusIndex).EquivRatio, "0.0000")

                                End If

                                rowHeight(i) = e.Graphics.MeasureString(rowText(i), _
                                                       cellFont, _
                                                       columnWidth).Height + 5


                            End If
                        End If
                    Next

                    'Table row height
                    _rowHeight = 0

                    For i = 0 To 4

                        If _rowHeight < rowHeight(i) Then
                            _rowHeight = rowHeight(i)
                        End If

                    Next

                    'Check if new row will fit entirely on current page
                    If yPos + _rowHeight >= (e.MarginBounds.Height + e.MarginBounds.Top) Then

                        'Start at the beginning of the new page
                        _newPage = True

                        ' Even in the last group, a row that does not fit ends the page with
                        ' HasMorePages True; only finishing every loop reaches the False below.
                        _pageNumber += 1

                        e.HasMorePages = True

                        Return

                    Else

                        'Print each column in the row
                        cellIndex = 0

                        For i = 0 To 4

                            If showColumn(i) Then

                                e.Graphics.DrawString(rowText(i), _
                                             cellFont, _
                                             New SolidBrush(Color.Black), _
                                             New RectangleF(CSng(_columnLefts(cellIndex)),
                                                            yPos,
                                                            CSng(_columnWidths(cellIndex)),
                                                            _rowHeight), _
                                             _leftFormat)

                                e.Graphics.DrawRectangle(Pens.Black, _
                                             New Rectangle(CInt(_columnLefts(cellIndex)), CInt(yPos), CInt(_columnWidths(cellIndex)), CInt(_rowHeight)))

                                cellIndex = cellIndex + 1
                            End If
                        Next

                        _rowCount = _rowCount + 1
                        rowIndex = rowIndex + 1

                    End If
                Next

            End If

            ' Reached only after every enabled group has finished on this page, which ends the
            ' print job; each enabled group's cursor is now past its count.
            e.HasMorePages = False

            Return

        Loop

    End Sub

    ''' <summary>
    ''' Ticking the concentration box ticks the chemical-name box, because the concentration is
    ''' printed inside the chemical-name column. Setting a box to the value it already has raises no
    ''' event, so the two handlers cannot call each other in a loop.
    ''' </summary>
    Private Sub ConcentrationCheck_CheckedChanged _
                    (ByVal sender As System.Object, ByVal e As System.EventArgs) _
                    Handles ConcentrationCheck.CheckedChanged

        If ConcentrationCheck.Checked = True Then ChemicalNameCheck.Checked = True

    End Sub

    ''' <summary>
    ''' Unticking the chemical-name box unticks the concentration box. Together with the handler
    ''' above, this lets the concentration box be checked only while the chemical-name box is
    ''' checked.
    ''' </summary>
    Private Sub ChemicalNameCheck_CheckedChanged _
                    (ByVal sender As System.Object, ByVal e As System.EventArgs) _
                    Handles ChemicalNameCheck.CheckedChanged

        If Not ChemicalNameCheck.Checked Then ConcentrationCheck.Checked = False

    End Sub

#End Region


End Class
