' Sets up the pool chemistry window. On Load it fills the captions and tooltips from localized
' string keys, builds the help pages, lays out the results grid and loads records into it, fills
' the product check lists from the catalog counters, and keeps a copy of the current options.
' InitializeResultsGrid creates fifteen grid columns, and its width and alignment code addresses
' them by position. BuildInfoTexts fills two parallel six-entry arrays that ShowInfoPanel reads by
' page number, so those arrays must be built before any panel is shown. The methods share state
' through PoolSettings, and the grid setup uses PoolSettings.SelectedRowIndex as its loop counter.
Partial Public Class PoolChemistryForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the results grid from nothing, adding columns in a fixed order. Index-based code
    ''' further down depends on that order: columns 0–1 are date and time, 2–13 are measured or
    ''' derived values, and 14 is the hidden DateTime column. Inserting or reordering an Add call
    ''' shifts every index used for alignment and width.
    ''' </summary>
    Public Sub InitializeResultsGrid()

        ' Both collections are emptied first, so a repeated call does not add a second set of
        ' columns, and indices 0–14 below keep pointing at the columns created here.
        DGV1.Columns.Clear()

        DGV1.Rows.Clear()

        ' Row header width follows the widest displayed header text instead of a fixed size.
        DGV1.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders

        DGV1.TopLeftHeaderCell.Value = Utilities.GetLocalizedString("X066")
        DGV1.Columns.Add("Date_", Utilities.GetLocalizedString("T0265"))

        DGV1.Columns.Add("Time_", Utilities.GetLocalizedString("T0266"))


        DGV1.Columns.Add("FreeChlorine", Utilities.GetLocalizedString("T0314"))

        DGV1.Columns.Add("TotChlorine", Utilities.GetLocalizedString("T0315"))

        DGV1.Columns.Add("CombChlorine", Utilities.GetLocalizedString("T0316"))

        DGV1.Columns.Add("TotBromine", Utilities.GetLocalizedString("T0317"))

        DGV1.Columns.Add("pHvalue", Utilities.GetLocalizedString("T0318"))

        DGV1.Columns.Add("TotAlkalinity", Utilities.GetLocalizedString("T0319"))

        DGV1.Columns.Add("CaHardness", Utilities.GetLocalizedString("T0320"))

        DGV1.Columns.Add("CyanuricAcid", Utilities.GetLocalizedString("T1044"))


        DGV1.Columns.Add("TDS_", Utilities.GetLocalizedString("T0322"))


        PoolSettings.ProductDescriptions(1) = Utilities.GetLocalizedString("X016")

        PoolSettings.ProductDescriptions(2) = Utilities.GetLocalizedString("X017")

        ' Must follow the two assignments above, since the temperature unit label is read from
        ' ProductDescriptions at the index MainParameters.Temperature_Main and the header on the next
        ' line uses it.
        PoolSettings.SecondaryProfile.TextParameters.Temperature_Main = PoolSettings.ProductDescriptions(PoolSettings.SecondaryProfile.MainParameters.Temperature_Main)

        ' The "|1" placeholder in the header text is replaced by the temperature unit text
        ' assigned just above.
        DGV1.Columns.Add("Temperature_", Utilities.GetLocalizedString("T0323", "|1", PoolSettings.SecondaryProfile.TextParameters.Temperature_Main))

        DGV1.Columns.Add("SatIndex", Utilities.GetLocalizedString("T0324"))


        DGV1.Columns.Add("AcidDemand", Utilities.GetLocalizedString("T0325"))

        ' Has an empty header and is hidden further down. Its index, 14, is the last one, so it
        ' falls outside the 2 to 13 right-alignment loop.
        DGV1.Columns.Add("DateTime", "")


        DGV1.RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        'declare the new data grid font size
        Dim FontGridTests As New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Regular)
        DGV1.Font = FontGridTests
        DGV1.DefaultCellStyle.Font = FontGridTests

        Dim FontHeader As New System.Drawing.Font("Arial Narrow", 8.0!, System.Drawing.FontStyle.Regular)
        DGV1.ColumnHeadersDefaultCellStyle.Font = FontHeader

        ' The loop counter is the shared PoolSettings.SelectedRowIndex, so these loops overwrite
        ' it. After the last loop it holds Columns.Count, which is 15.
        For PoolSettings.SelectedRowIndex = 0 To 1
            DGV1.Columns(PoolSettings.SelectedRowIndex).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next

        ' Indices 2 through 13 are the twelve value columns, from FreeChlorine to AcidDemand. They
        ' are right-aligned, while the date and time columns are centred.
        For PoolSettings.SelectedRowIndex = 2 To 13
            DGV1.Columns(PoolSettings.SelectedRowIndex).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Next

        ' Widths are fractions of the grid's current width, truncated into integer pixel widths
        ' when assigned. For a grid 845 wide, column 0 gets 65, column 1 gets 60, and each of
        ' columns 2–13 gets 55, which uses about 93% of the width. Resizing the grid later does
        ' not recompute these widths.
        DGV1.Columns(0).Width = 0.076923077 * DGV1.Width
        DGV1.Columns(1).Width = 0.071005917 * DGV1.Width
        DGV1.Columns(2).Width = 0.065088757 * DGV1.Width
        DGV1.Columns(3).Width = 0.065088757 * DGV1.Width
        DGV1.Columns(4).Width = 0.065088757 * DGV1.Width
        DGV1.Columns(5).Width = 0.065088757 * DGV1.Width
        DGV1.Columns(6).Width = 0.065088757 * DGV1.Width
        DGV1.Columns(7).Width = 0.065088757 * DGV1.Width
        DGV1.Columns(8).Width = 0.065088757 * DGV1.Width
        DGV1.Columns(9).Width = 0.065088757 * DGV1.Width
        DGV1.Columns(10).Width = 0.065088757 * DGV1.Width
        DGV1.Columns(11).Width = 0.065088757 * DGV1.Width
        DGV1.Columns(12).Width = 0.065088757 * DGV1.Width
        DGV1.Columns(13).Width = 0.065088757 * DGV1.Width

        ' Column 14 is hidden right after its width is set, so this width has no visible effect.
        DGV1.Columns(14).Width = 0.100591716 * DGV1.Width
        DGV1.Columns(14).Visible = False

        ' Users cannot drag columns into a new order. That keeps the positional indices used here
        ' and elsewhere matching the visible layout.
        DGV1.AllowUserToOrderColumns = False
        For PoolSettings.SelectedRowIndex = 0 To DGV1.Columns.Count - 1
            ' Programmatic sort mode stops the grid from sorting itself when a header is clicked.
            ' Any sort or sort glyph must be set from code.
            DGV1.Columns(PoolSettings.SelectedRowIndex).SortMode = DataGridViewColumnSortMode.Programmatic
        Next

    End Sub


    ''' <summary>
    ''' Shows the help panel for one page, and nPage must be between 0 and 5. The texts come from
    ''' the arrays filled by BuildInfoTexts, so an index outside that range, or a call before those
    ''' arrays exist, throws. Horizontal sizes are multiplied by ZoomFactor and vertical sizes by
    ''' ScaleFactor.
    ''' </summary>
    Private Sub ShowInfoPanel(ByVal nPage As Integer)
        Dim nNewWidth As Integer
        Dim newSizeInfo As Size
        Dim newLocation As Point

        newSizeInfo = New Size(320 * PoolSettings.ZoomFactor, 146 * PoolSettings.ScaleFactor)
        pnlInfo.Size = newSizeInfo

        Dim nNewHeight As Integer
        ' Centres the panel inside the form. With a form of 800×600 and both factors at 1, the
        ' panel is 320×146 and is placed at (240, 227).
        nNewHeight = (Me.Size.Height - pnlInfo.Size.Height) / 2
        nNewWidth = (Me.Size.Width - pnlInfo.Size.Width) / 2
        newLocation = New Point(nNewWidth, nNewHeight)

        pnlInfo.Location = newLocation

        nNewHeight = 0
        ' Puts the close picture flush against the panel's top-right corner, for whatever width
        ' the panel was just given.
        nNewWidth = pnlInfo.Width - picClose.Width

        Dim picCloseLocation As New Point(nNewWidth, nNewHeight)
        picClose.Location = picCloseLocation

        nNewHeight = 6 * PoolSettings.ScaleFactor
        nNewWidth = 2 * PoolSettings.ZoomFactor

        Dim lblInfoLocation As New Point(nNewWidth, nNewHeight)
        lblInfo.Location = lblInfoLocation

        Dim newSizeTxtInfo As Size
        newSizeTxtInfo = New Size(311 * PoolSettings.ZoomFactor, 119 * PoolSettings.ScaleFactor)
        txtInfo.Size = newSizeTxtInfo

        ' The text box starts 24 scaled units down, below the caption label at 6, and is 311 wide
        ' inside a panel of 320.
        nNewHeight = 24 * PoolSettings.ScaleFactor
        nNewWidth = 5 * PoolSettings.ZoomFactor

        Dim newLocationTxtInfo As Point
        newLocationTxtInfo = New Point(nNewWidth, nNewHeight)


        txtInfo.Location = newLocationTxtInfo

        ' Captions go to the label and the longer texts go to the text box, both taken from the
        ' same page index.
        lblInfo.Text = _columnCaptions(nPage)
        txtInfo.Text = _columnHeaders(nPage)
        pnlInfo.Visible = True
        ' Bringing the panel to the front keeps it above the sibling controls it overlaps once it
        ' is centred.
        pnlInfo.BringToFront()

    End Sub

    ''' <summary>
    ''' Builds the caption and body text for six help pages, at indices 0 to 5, which ShowInfoPanel
    ''' reads later. Inside each body, sentences on the same line are joined with
    ''' PoolSettings.SpaceText and line breaks use vbCrLf. The texts are built once, so later
    ''' changes to product or chemical names only appear after this method runs again.
    ''' </summary>
    Private Sub BuildInfoTexts()
        ' ReDim with upper bound 5 gives six slots in each array, which is the range of valid page
        ' numbers.
        ReDim _columnHeaders(5)
        ReDim _columnCaptions(5)

        _columnCaptions(0) = Utilities.GetLocalizedString("H080")

        ' Page 0 inserts ProductDescriptions(1) and (2) and ChemicalNames(1) and (2) through the
        ' "|1"/"|2" placeholders. It uses whatever those entries hold when this runs. In LoadForm
        ' that is before InitializeResultsGrid assigns ProductDescriptions(1) and (2).
        _columnHeaders(0) = Utilities.GetLocalizedString("H081") & PoolSettings.SpaceText &
                    Utilities.GetLocalizedString("H082") & vbCrLf & vbCrLf &
                    Utilities.GetLocalizedString("H083") & vbCrLf &
                    Utilities.GetLocalizedString("H084") & vbCrLf &
                    Utilities.GetLocalizedString("H085", "|1", PoolSettings.ProductDescriptions(2), "|2", PoolSettings.ProductDescriptions(1)) & vbCrLf &
                    Utilities.GetLocalizedString("H086", "|1", PoolSettings.ChemicalNames(1), "|2", PoolSettings.ChemicalNames(2)) & PoolSettings.SpaceText &
                    Utilities.GetLocalizedString("H087") & vbCrLf &
                    Utilities.GetLocalizedString("H088", "|1", PoolSettings.ChemicalNames(1), "|2", PoolSettings.ChemicalNames(2)) & PoolSettings.SpaceText &
                    Utilities.GetLocalizedString("H087") & vbCrLf &
                    Utilities.GetLocalizedString("H089", "|1", PoolSettings.ChemicalNames(1), "|2", PoolSettings.ChemicalNames(2)) & vbCrLf &
                    Utilities.GetLocalizedString("H090", "|1", PoolSettings.ChemicalNames(1), "|2", PoolSettings.ChemicalNames(2)) & vbCrLf &
                    Utilities.GetLocalizedString("H091") & vbCrLf & vbCrLf &
                    Utilities.GetLocalizedString("H092") & PoolSettings.SpaceText &
                    Utilities.GetLocalizedString("H093") & PoolSettings.SpaceText &
                    Utilities.GetLocalizedString("H094") & vbCrLf &
                    Utilities.GetLocalizedString("H095") & PoolSettings.SpaceText &
                    Utilities.GetLocalizedString("H096")


        _columnCaptions(1) = Utilities.GetLocalizedString("H105")

        _columnHeaders(1) = Utilities.GetLocalizedString("H106") & vbCrLf &
                     Utilities.GetLocalizedString("H107") & PoolSettings.SpaceText &
                     Utilities.GetLocalizedString("H108") & vbCrLf &
                     Utilities.GetLocalizedString("H109") & PoolSettings.SpaceText &
                     Utilities.GetLocalizedString("H110") & vbCrLf &
                     Utilities.GetLocalizedString("H111") & PoolSettings.SpaceText &
                     Utilities.GetLocalizedString("H112") & vbCrLf & vbCrLf &
                     Utilities.GetLocalizedString("H113") & PoolSettings.SpaceText &
                     Utilities.GetLocalizedString("H114")


        _columnCaptions(2) = Utilities.GetLocalizedString("H120")

        _columnHeaders(2) = Utilities.GetLocalizedString("H121") & PoolSettings.SpaceText & vbCrLf &
                    Utilities.GetLocalizedString("H122") & PoolSettings.SpaceText &
                    Utilities.GetLocalizedString("H123")

        _columnCaptions(3) = Utilities.GetLocalizedString("H130")

        ' Page 3 picks its chemical name with SecondaryProfile.MainParameters.Concentr_Main as an
        ' index into ChemicalNames, so that value must be a valid index into that array.
        _columnHeaders(3) = Utilities.GetLocalizedString("H131") & PoolSettings.SpaceText &
                    Utilities.GetLocalizedString("H132") & vbCrLf &
                    Utilities.GetLocalizedString("H133") & PoolSettings.SpaceText &
                    Utilities.GetLocalizedString("H134") & PoolSettings.SpaceText &
                    Utilities.GetLocalizedString("H135") & PoolSettings.SpaceText &
                    Utilities.GetLocalizedString("H136") & vbCrLf &
                    Utilities.GetLocalizedString("H137") & vbCrLf & vbCrLf &
                    Utilities.GetLocalizedString("H138") & PoolSettings.SpaceText &
                    Utilities.GetLocalizedString("H139", "|1", PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main)) & PoolSettings.SpaceText &
                    Utilities.GetLocalizedString("H140") & vbCrLf & vbCrLf &
                    Utilities.GetLocalizedString("H141") & vbCrLf &
                    Utilities.GetLocalizedString("H142", "|1", PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main)) & PoolSettings.SpaceText &
                    Utilities.GetLocalizedString("H143") & vbCrLf &
                    Utilities.GetLocalizedString("H144") & vbCrLf &
                    Utilities.GetLocalizedString("H145") & PoolSettings.SpaceText &
                    Utilities.GetLocalizedString("H146")

        _columnCaptions(4) = Utilities.GetLocalizedString("H155")

        _columnHeaders(4) = Utilities.GetLocalizedString("H156") & PoolSettings.SpaceText &
                    Utilities.GetLocalizedString("H157") & vbCrLf & vbCrLf &
                    Utilities.GetLocalizedString("H158") & PoolSettings.SpaceText &
                    Utilities.GetLocalizedString("H159") & vbCrLf & vbCrLf &
                    Utilities.GetLocalizedString("H160")

        _columnCaptions(5) = Utilities.GetLocalizedString("H170")

        _columnHeaders(5) = Utilities.GetLocalizedString("H171") & PoolSettings.SpaceText &
                    Utilities.GetLocalizedString("H172") & vbCrLf &
                    Utilities.GetLocalizedString("H173") & PoolSettings.SpaceText &
                    Utilities.GetLocalizedString("H174")

    End Sub

    ''' <summary>
    ''' Load handler. It sets localized texts, builds the help texts, grid and product lists,
    ''' restores option check boxes, and keeps a copy of options before centring the form and
    ''' starting the resize timer. The help texts are built before the grid, and the grid is built
    ''' before LoadPoolRecords is called.
    ''' </summary>
    Private Sub LoadForm(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim DigitColumn As String
        Dim nSeries As Integer

        If PoolSettings.IsDirty Then

            ' Font-based autoscaling and AutoSize are only turned on when PoolSettings.IsDirty is
            ' set. Otherwise the designer settings remain in effect.
            Me.AutoScaleMode = Windows.Forms.AutoScaleMode.Font
            Me.AutoSize = True
        End If

        Me.Text = Utilities.GetLocalizedString("T1045")

        PoolSettings.IsExporting = True

        ' The start-parameters label is given a fixed pixel position and size, so its layout does
        ' not depend on the localized text's length.
        lblStartParamAccepted.Width = 126
        lblStartParamAccepted.Height = 38
        lblStartParamAccepted.Left = 7
        lblStartParamAccepted.Top = 20

        lblStartParamAccepted.Text = Utilities.GetLocalizedString("T1046")

        lblpHCaption.Text = Utilities.GetLocalizedString("T1047")
        lblTempCaption.Text = Utilities.GetLocalizedString("T1048")
        lblCaHardCaption.Text = Utilities.GetLocalizedString("T1049")
        lblTotAlkCaption.Text = Utilities.GetLocalizedString("T1050")
        lblTDSCaption.Text = Utilities.GetLocalizedString("T1051")
        lblICACaption.Text = Utilities.GetLocalizedString("T1052")

        grpCorrectionType.Text = Utilities.GetLocalizedString("T1053")
        radAutomatic.Text = Utilities.GetLocalizedString("T1054")
        radManual.Text = Utilities.GetLocalizedString("T1055")
        ' Automatic correction is the starting choice. The manual-mode branch in OnPHScrollChanged
        ' stays inactive until the user selects manual.
        radAutomatic.Checked = True

        grpStartParameters.Text = Utilities.GetLocalizedString("T1056") 'caption

        tsbStartParameters.ToolTipText = Utilities.GetLocalizedString("T1057")
        tsbStartParamReset.ToolTipText = Utilities.GetLocalizedString("T1058")

        grpOptions.Text = Utilities.GetLocalizedString("T1059")
        chkTAcorrection.Text = Utilities.GetLocalizedString("T1060")
        chkTDSunknown.Text = Utilities.GetLocalizedString("T1061")
        chkICAstabilization.Text = Utilities.GetLocalizedString("T1062")


        grpStartCorrection.Text = Utilities.GetLocalizedString("T1063")
        tsbStartCorrection.ToolTipText = Utilities.GetLocalizedString("T1064")

        lblInterpretation.Text = ""

        grpSI.Text = Utilities.GetLocalizedString("T1065") '"Langelier Saturation Index"

        lblSI_is.Text = Utilities.GetLocalizedString("T1066")

        lblClickForComment.Text = Utilities.GetLocalizedString("T1067")
        tsbSearchCustomer.ToolTipText = Utilities.GetLocalizedString("T1068")


        grpCustomer.Text = Utilities.GetLocalizedString("T1069") '--caption

        grpStartParams.Text = Utilities.GetLocalizedString("T1056") 'caption

        lblpHStart.Text = Utilities.GetLocalizedString("T1070")
        lblTempStart.Text = Utilities.GetLocalizedString("T1048")
        LblCHStart.Text = Utilities.GetLocalizedString("T1071")
        lblTAStart.Text = Utilities.GetLocalizedString("T1072")
        lblTDSStart.Text = Utilities.GetLocalizedString("T1051")
        lblICAStart.Text = Utilities.GetLocalizedString("T1052")


        grpEndParams.Text = Utilities.GetLocalizedString("T1073")

        lblpHEnd.Text = Utilities.GetLocalizedString("T1070")

        lblTempEnd.Text = Utilities.GetLocalizedString("T1048")

        LblCHEnd.Text = Utilities.GetLocalizedString("T1071")

        lblTAEnd.Text = Utilities.GetLocalizedString("T1072")
        lblTDSEnd.Text = Utilities.GetLocalizedString("T1051")
        lblICAEnd.Text = Utilities.GetLocalizedString("T1052")

        ' All seven help pictures share the same tooltip text.
        ToolTip1.SetToolTip(Me.picWaterBalance, Utilities.GetLocalizedString("T1043"))
        ToolTip1.SetToolTip(Me.picCorrMethod, Utilities.GetLocalizedString("T1043"))
        ToolTip1.SetToolTip(Me.picOptions, Utilities.GetLocalizedString("T1043"))
        ToolTip1.SetToolTip(Me.picProducts, Utilities.GetLocalizedString("T1043"))
        ToolTip1.SetToolTip(Me.picSIresult, Utilities.GetLocalizedString("T1043"))
        ToolTip1.SetToolTip(Me.picStartCorrection, Utilities.GetLocalizedString("T1043"))
        ToolTip1.SetToolTip(Me.picStartParam, Utilities.GetLocalizedString("T1043"))

        ' The customer label is filled only when a registration value exists. Its text spans three
        ' lines separated by vbCr, and fields on the same line are separated by spaces.
        If Utilities.HasAnyRegistrationValue() Then
            lblCustomer.Text = PoolSettings.ActiveCustomer.Street2 & vbCr & PoolSettings.ActiveCustomer.Mobile & " " &
                       PoolSettings.ActiveCustomer.Phone2 & vbCr & PoolSettings.ActiveCustomer.Website & " " & PoolSettings.ActiveCustomer.Company2
        Else
            lblCustomer.Text = ""
        End If

        lblPoolIDandDescription.Text = ""

        ' BuildInfoTexts runs here, so ShowInfoPanel has texts to read from this point on.
        Call ApplyScrollBarPositions()
        Call BuildInfoTexts()


        ' These three options can only tick the boxes. An option that is off leaves the box in its
        ' designer state.
        If PoolSettings.CurrentOptions.ShowTotals Then chkTAcorrection.Checked = True

        If PoolSettings.CurrentOptions.ShowNotes Then chkTDSunknown.Checked = True

        If PoolSettings.CurrentOptions.ShowLogo Then chkICAstabilization.Checked = True

        'Reduce posible top and left edge aliasing pixel problem by rounding the container 
        'corners
        Dim pth As New System.Drawing.Drawing2D.GraphicsPath
        ' Four 20×20 arcs, one in each corner, give corners with a radius of 10. For a label of
        ' 200×60, the arcs sit at (0,0), (180,0), (180,40) and (0,40).
        pth.StartFigure()
        pth.AddArc(New Rectangle(0, 0, 20, 20), 180, 90)
        pth.AddArc(New Rectangle(lblInterpretation.Width - 20, 0, 20, 20), -90, 90)
        pth.AddArc(New Rectangle(lblInterpretation.Width - 20, lblInterpretation.Height - 20, 20, 20), 0, 90)
        pth.AddArc(New Rectangle(0, lblInterpretation.Height - 20, 20, 20), 90, 90)
        pth.CloseFigure()

        ' The region clips both painting and mouse hits to the rounded shape. It uses the label's
        ' size at this moment, so a later resize leaves the old shape.
        lblInterpretation.Region = New Region(pth)
        lblInterpretation.ForeColor = Color.White
        lblInterpretation.TextAlign = ContentAlignment.MiddleCenter


        Dim FontTabGoals As New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular)
        TabCtrl1.Font = FontTabGoals

        ' Three trailing spaces are appended to each of the three tab captions.
        DigitColumn = "   "
        TabCtrl1.TabPages(0).Text = Utilities.GetLocalizedString("T1074") & DigitColumn
        TabCtrl1.TabPages(1).Text = Utilities.GetLocalizedString("T1075") & DigitColumn
        TabCtrl1.TabPages(2).Text = Utilities.GetLocalizedString("T1076") & DigitColumn


        ' The fifteen columns are created before LoadPoolRecords is called.
        InitializeResultsGrid()
        Call LoadPoolRecords()

        btnDisplaySeries.Text = Utilities.GetLocalizedString("T1077")

        lblSortDateTime.Text = Utilities.GetLocalizedString("T1078")

        radSortAscendant.Text = Utilities.GetLocalizedString("T1079")
        radSortDescendant.Text = Utilities.GetLocalizedString("T1080")

        lblpHreducer.Text = Utilities.GetLocalizedString("T0885")
        lblpHincreaser.Text = Utilities.GetLocalizedString("T0886")
        lblTAreducer.Text = Utilities.GetLocalizedString("T0887")
        lblTAincreaser.Text = Utilities.GetLocalizedString("T0888")
        lblCHincreaser.Text = Utilities.GetLocalizedString("T0889")
        lblICAincreaser.Text = Utilities.GetLocalizedString("T0890")
        ' Adds up the six product category counts. With counts 3, 2, 1, 1, 2 and 1 the total is
        ' 10, and the ReDim below gives 11 slots, indexed 0 to 10.
        _brandCount = PoolSettings.CurrentCounters.PhReducerCount + PoolSettings.CurrentCounters.PhIncreaserCount + PoolSettings.CurrentCounters.AlkalinityReducerCount + PoolSettings.CurrentCounters.AlkalinityIncreaserCount + PoolSettings.CurrentCounters.CalciumIncreaserCount + PoolSettings.CurrentCounters.CyanuricIncreaserCount
        ReDim _availableFlags(_brandCount)

        ' Catalog arrays are read from index 1 up to the count. A count of zero adds nothing. Each
        ' brand's IsAvailable value sets its initial tick through the CheckedListBox Add(item,
        ' isChecked) overload.
        For nSeries = 1 To PoolSettings.CurrentCounters.PhReducerCount
            ChkListpHMin.Items.Add(PoolSettings.CatalogStore.PhReducers(nSeries).BrandName, PoolSettings.CatalogStore.PhReducers(nSeries).IsAvailable)
        Next nSeries

        For nSeries = 1 To PoolSettings.CurrentCounters.PhIncreaserCount
            ChkListpHPlus.Items.Add(PoolSettings.CatalogStore.PhIncreasers(nSeries).BrandName, PoolSettings.CatalogStore.PhIncreasers(nSeries).IsAvailable)
        Next nSeries

        For nSeries = 1 To PoolSettings.CurrentCounters.AlkalinityReducerCount
            ChkListTAMin.Items.Add(PoolSettings.CatalogStore.AlkalinityReducers(nSeries).BrandName, PoolSettings.CatalogStore.AlkalinityReducers(nSeries).IsAvailable)
        Next nSeries

        For nSeries = 1 To PoolSettings.CurrentCounters.AlkalinityIncreaserCount
            ChkListTAPlus.Items.Add(PoolSettings.CatalogStore.AlkalinityIncreasers(nSeries).BrandName, PoolSettings.CatalogStore.AlkalinityIncreasers(nSeries).IsAvailable)
        Next nSeries

        For nSeries = 1 To PoolSettings.CurrentCounters.CalciumIncreaserCount
            ChkListCaHPlus.Items.Add(PoolSettings.CatalogStore.CalciumIncreasers(nSeries).BrandName, PoolSettings.CatalogStore.CalciumIncreasers(nSeries).IsAvailable)
        Next nSeries

        For nSeries = 1 To PoolSettings.CurrentCounters.CyanuricIncreaserCount
            ChkListICAplus.Items.Add(PoolSettings.CatalogStore.CyanuricIncreasers(nSeries).BrandName, PoolSettings.CatalogStore.CyanuricIncreasers(nSeries).IsAvailable)
        Next nSeries

        ' Resizing again without Preserve resets every slot to its default value after the lists
        ' are filled.
        ReDim _availableFlags(_brandCount)   'Record if a prodcut was added


        ' The save button starts disabled right after the lists are filled.
        btnSaveAvailableProducts.Enabled = False


        'Reduce posible top and left edge aliasing pixel problem by rounding the container 
        'corners
        Dim pthG As New System.Drawing.Drawing2D.GraphicsPath
        ' Gives lblDescription the same 10-radius rounded corners as lblInterpretation, based on
        ' its current size.
        pthG.StartFigure()
        pthG.AddArc(New Rectangle(0, 0, 20, 20), 180, 90)
        pthG.AddArc(New Rectangle(lblDescription.Width - 20, 0, 20, 20), -90, 90)
        pthG.AddArc(New Rectangle(lblDescription.Width - 20, lblDescription.Height - 20, 20, 20), 0, 90)
        pthG.AddArc(New Rectangle(0, lblDescription.Height - 20, 20, 20), 90, 90)
        pthG.CloseFigure()

        lblDescription.Region = New Region(pthG)
        lblDescription.ForeColor = Color.Black
        lblDescription.TextAlign = ContentAlignment.TopCenter

        btnSaveAvailableProducts.Text = Utilities.GetLocalizedString("T1081")

        ' Minimum and Maximum are set before Value because a Value outside that range throws
        ' ArgumentOutOfRangeException. The customer window's pool index must therefore lie in 1 to
        ' PoolCount.
        If PoolSettings.ActiveCustomer.PoolCount > 0 Then
            nudPoolDescription.Minimum = 1
            nudPoolDescription.Maximum = PoolSettings.ActiveCustomer.PoolCount
            ' PoolSettings.IsEnabled is set to False before the new Value is assigned, so the
            ' assignment happens with that flag off.
            PoolSettings.IsEnabled = False
            nudPoolDescription.Value = My.Forms.MainForm.SecondNumericUpDown2.Value
        Else
            ' With no pools, only Maximum is changed and Minimum keeps its designer value. The
            ' value is forced to 1, so that designer minimum must not be above 1.
            nudPoolDescription.Maximum = 1
            PoolSettings.IsEnabled = False
            nudPoolDescription.Value = 1
        End If

        lblPoolDescription.Text = Utilities.GetLocalizedString("X026")
        lblPoolID.Text = Utilities.GetLocalizedString("T1083")
        lblPoolVolume.Text = Utilities.GetLocalizedString("X025")
        lblPoolCategory.Text = Utilities.GetLocalizedString("X027")
        lblPoolCoating.Text = Utilities.GetLocalizedString("X028")
        lblPoolLocation.Text = Utilities.GetLocalizedString("X029")
        lblPoolUseFrequency.Text = Utilities.GetLocalizedString("X030")
        lblPoolSunExposure.Text = Utilities.GetLocalizedString("X031")
        lblPoolPollution.Text = Utilities.GetLocalizedString("X032")
        lblPoolTreatment.Text = Utilities.GetLocalizedString("X033")
        lblPoolFreshWater.Text = Utilities.GetLocalizedString("X034")
        lblPoolFiltration.Text = Utilities.GetLocalizedString("X035")
        lblPoolFilterCapacity.Text = Utilities.GetLocalizedString("X036")

        If PoolSettings.IsPrinting Then
            ' Only when PoolSettings.IsPrinting is set does the main form load details for the
            ' pool shown in the up-down, with its Decimal value converted to Integer.
            Call My.Forms.MainForm.LoadPoolDetails(CInt(nudPoolDescription.Value))
        End If


        'save copy of SWCG info and parameters:
        isPrinting = PoolSettings.CurrentOptions.ShowColumns
        ' Together with isPrinting above, which takes ShowColumns (SWCG enabled) and is separate from
        ' PoolSettings.IsPrinting, these keep the option values as they stood at load.
        _isSorted = PoolSettings.CurrentOptions.ShowTotals
        _isModified = PoolSettings.CurrentOptions.ShowNotes

        ' Stores the same option that ticked chkICAstabilization earlier, so this stored value and
        ' that box start out agreeing.
        _icaStabilizationFlag = PoolSettings.CurrentOptions.ShowLogo

        Call ApplySortOrder()

        Utilities.CenterFormOnParent(Me)

        ' The resize timer is enabled last. Its ticks go through the message loop, so they cannot
        ' run before this Load handler has finished.
        TimResize.Enabled = True

    End Sub

    ''' <summary>
    ''' Copies the scroll value into txtpH as a pH with two decimals, so a bar value of 735 shows
    ''' "7.35".
    ''' </summary>
    Private Sub OnPHScrollChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles hscpH.ValueChanged
        txtpH.Text = Format(hscpH.Value / 100, "0.00")

        ' All three conditions are checked with And. Only in manual mode, with the start-parameter
        ' group visible and nothing running, are the alkalinity inputs locked and the start button
        ' swapped for the reset button. Nothing in this handler unlocks them again.
        If radManual.Checked = True And grpStartParams.Visible = True And PoolSettings.IsRunning = False Then
            hscTotAlk.Enabled = False
            txtTotAlkMain.Enabled = False
            txtTotAlkSecond.Enabled = False
            tsbStartParameters.Visible = False
            tsbStartParamReset.Visible = True
        End If
    End Sub


End Class
