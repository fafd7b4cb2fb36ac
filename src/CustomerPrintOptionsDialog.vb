' Lets the user pick which customer fields and how much pool detail go into a printed customer
' list, keeps those choices in PoolSettings.CurrentOptions, and prints the list. The Load handler
' copies the stored options into the check boxes and radio buttons. ApplyButton_Click then does
' several things in turn: it writes any changes back to record 1 of file number 6, builds the
' whole report with GetPrintText into sPrintTrace, closes the dialog and sends
' CustomerPrintDocument to the chosen printer. GetPrintText reads customer records from file 7,
' profile records from file 8 and entries from file 12, filtered by
' PoolSettings.CustomerFilterMode. CustomerPrintDocument_PrintPage cuts sPrintTrace into pages and
' draws a header only on page 1; it relies on ApplyButton_Click first setting
' PoolSettings.LastSaveTicks to 0, because that counter serves as its page number.
Imports System.Drawing.Printing

Public Class CustomerPrintOptionsDialog

    ''' <summary>
    ''' Report text built by GetPrintText in ApplyButton_Click and read by
    ''' CustomerPrintDocument_PrintPage; it must be filled before CustomerPrintDocument.Print is
    ''' called, since each page draws a slice of it.
    ''' </summary>
    Private sPrintTrace As String = ""

    ''' <summary>
    ''' Builds the report as one string: for each customer record that passes the filter, the lines
    ''' chosen by the CurrentOptions flags, optional pool lines, then a dashed separator. Returns an
    ''' empty string when no record qualifies or CustomerCount is 0.
    ''' </summary>
    Private Function GetPrintText() As String
        ' Set when a Balance or Rate line has no second-unit part and still needs its line break;
        ' shared by both of those lines.
        Dim bSkipLine As Boolean
        Dim bExitLoop As Boolean
        Dim bNewCustomer As Boolean
        ' Reused as the read buffer for every record of file 7.
        Dim gSavedCustomer As PoolSettings.CustomerRecord
        Dim iCounter As Integer
        Dim rctSavedCustomersRecord As Integer
        Dim jCount As Integer
        Dim kPoolRecord As Integer
        Dim kSelected As Integer
        Dim gSavedPoolRecord As PoolSettings.CustomerProfile
        Dim sPrintText As String = ""

        bExitLoop = False
        bNewCustomer = False
        iCounter = 0
        ' The arrays get bounds before the first FileGet: 0 to 5 for the eight five-slot lists and
        ' 0 to 3 for Payments and Receipts. The printing loops below read only indices 1 to 5 and
        ' 1 to 3, so slot 0 of each array never reaches the report.
        ReDim gSavedCustomer.Tags(5)
        ReDim gSavedCustomer.Emails(5)
        ReDim gSavedCustomer.Addresses(5)
        ReDim gSavedCustomer.Phones(5)
        ReDim gSavedCustomer.Pools(5)
        ReDim gSavedCustomer.Services(5)
        ReDim gSavedCustomer.Contacts(5)
        ReDim gSavedCustomer.Invoices(5)
        ReDim gSavedCustomer.Payments(3)
        ReDim gSavedCustomer.Receipts(3)
        bSkipLine = False

        ' Walks the customer file in record order, 1 to CurrentCounters.CustomerCount.
        ' bNewCustomer set to True means skip this record; bExitLoop set to True means print this
        ' record if it qualifies and then stop.
        For rctSavedCustomersRecord = 1 To PoolSettings.CurrentCounters.CustomerCount
            FileGet(7, gSavedCustomer, rctSavedCustomersRecord)

            ' ActiveCustomer_1 mode: only the record whose CustomerId equals
            ' ActiveCustomer.CustomerId and whose IsActive is False is printed; every other record
            ' is skipped, and the loop stops right after the match.
            If PoolSettings.CustomerFilterMode = PoolSettings.CustomerFilter.ActiveCustomer_1 Then
                If PoolSettings.ActiveCustomer.CustomerId = gSavedCustomer.CustomerId And Not gSavedCustomer.IsActive Then
                    bExitLoop = True
                Else
                    bNewCustomer = True
                End If
            ElseIf PoolSettings.CustomerFilterMode = PoolSettings.CustomerFilter.CustomerSelection_2 Then
                ' CustomerSelection_2 mode: the record is printed when its CustomerId appears
                ' among TestDays(1) to TestDays(TestInterval) and IsActive is False. iCounter
                ' counts matches so the outer loop can stop once TestInterval of them are found.
                ' Example: TestInterval 3 with selected ids at records 2, 5 and 9 prints those
                ' three and stops after record 9.
                For kSelected = 1 To PoolSettings.TestInterval
                    If gSavedCustomer.CustomerId = PoolSettings.TestDays(kSelected) And Not gSavedCustomer.IsActive Then
                        iCounter = iCounter + 1
                        bNewCustomer = False
                        If iCounter = PoolSettings.TestInterval Then
                            bExitLoop = True
                            Exit For
                        End If
                        Exit For
                    End If
                Next
                ' A completed For loop leaves kSelected at TestInterval + 1, which marks no match
                ' and so skips the record. With TestInterval 0 the loop body never runs and
                ' kSelected is 1, so every record is skipped in this mode.
                If kSelected = PoolSettings.TestInterval + 1 Then
                    bNewCustomer = True
                End If
            ElseIf PoolSettings.CustomerFilterMode = PoolSettings.CustomerFilter.AllCustomers_3 Then
                ' AllCustomers_3 prints every record whose IsActive is False. A filter mode
                ' outside the three cases also leaves bNewCustomer False, since it is reset at the
                ' end of each pass.
                bNewCustomer = False
            End If

            ' A record with IsActive True is never printed, whatever the filter mode.
            If Not gSavedCustomer.IsActive And Not bNewCustomer Then
                ' IDnumCompanyAndName_1 prints both the id line here and the Street2 and phone
                ' lines below; IDnumOnly_3 prints only the id, CompanyAndName_2 only the others.
                If PoolSettings.CurrentOptions.DisplayMode = PoolSettings.CustomerDisplayMode.IDnumOnly_3 Or PoolSettings.CurrentOptions.DisplayMode = PoolSettings.CustomerDisplayMode.IDnumCompanyAndName_1 Then
                    sPrintText = sPrintText & Utilities.GetLocalizedString("T0326") & PoolSettings.SpaceText & CStr(gSavedCustomer.CustomerId) & vbCrLf
                End If

                ' These flags are the ones the Load and Apply handlers tie to check boxes:
                ' ShowErrors to CreationDateCheckBox, ShowInfo to AddressCheckBox, ShowWarnings to
                ' FunctionCheckBox, ShowAlerts to DivisionCheckBox, ShowExtras to TitleCheckBox,
                ' and ShowDetails, ShowOptions, ShowFlags and ShowAdvanced to the telephone, fax,
                ' email and website boxes.
                If PoolSettings.CurrentOptions.ShowErrors Then
                    sPrintText = sPrintText & Utilities.GetLocalizedString("T0831") & PoolSettings.SpaceText & CStr(gSavedCustomer.CreatedOn) & vbCrLf
                End If

                If PoolSettings.CurrentOptions.DisplayMode = PoolSettings.CustomerDisplayMode.CompanyAndName_2 Or PoolSettings.CurrentOptions.DisplayMode = PoolSettings.CustomerDisplayMode.IDnumCompanyAndName_1 Then
                    If Trim(gSavedCustomer.Street2) <> "" Then
                        sPrintText = sPrintText & gSavedCustomer.Street2 & vbCrLf
                    End If
                    ' Mobile and Phone2 share one line, printed when either is non-blank. With
                    ' ShowExtras on, State2 goes in front of them unless it equals the localized
                    ' X013 text wrapped in parentheses.
                    If Trim(gSavedCustomer.Mobile & gSavedCustomer.Phone2) <> "" Then
                        If PoolSettings.CurrentOptions.ShowExtras And gSavedCustomer.State2 <> "(" & Utilities.GetLocalizedString("X013") & ")" Then
                            sPrintText = sPrintText & gSavedCustomer.State2 & " "
                        End If
                        sPrintText = sPrintText & gSavedCustomer.Mobile & " " & gSavedCustomer.Phone2 & vbCrLf
                    End If
                End If

                If PoolSettings.CurrentOptions.ShowWarnings Then
                    If Trim(gSavedCustomer.Fax2) <> "" Then
                        sPrintText = sPrintText & gSavedCustomer.Fax2 & vbCrLf
                    End If
                End If
                If PoolSettings.CurrentOptions.ShowAlerts Then
                    If Trim(gSavedCustomer.City2) <> "" Then
                        sPrintText = sPrintText & gSavedCustomer.City2 & vbCrLf
                    End If
                End If

                ' Each of these four lines is printed only when its own field, or either half of
                ' the Website and Contact pair, is not blank after trimming.
                If PoolSettings.CurrentOptions.ShowInfo Then
                    If Trim(gSavedCustomer.Email) <> "" Then
                        sPrintText = sPrintText & gSavedCustomer.Email & vbCrLf
                    End If
                    If Trim(gSavedCustomer.Company2) <> "" Then
                        sPrintText = sPrintText & gSavedCustomer.Company2 & " " & vbCrLf
                    End If
                    If Trim(gSavedCustomer.Website & gSavedCustomer.Contact) <> "" Then
                        sPrintText = sPrintText & gSavedCustomer.Website & " " & gSavedCustomer.Contact & vbCrLf
                    End If
                    If Trim(gSavedCustomer.Notes) <> "" Then
                        sPrintText = sPrintText & gSavedCustomer.Notes & vbCrLf
                    End If
                End If

                If PoolSettings.CurrentOptions.ShowDetails Then
                    ' Slots 1 to 5 pair Emails with Tags, then Phones with Addresses. Each slot
                    ' where either half is non-blank gives one line: the first value, a dash, the
                    ' localized label, SpaceText and the second value. Example: Emails(2) = "a"
                    ' with an empty Tags(2) still prints "a - " followed by the label and
                    ' SpaceText.
                    For jCount = 1 To 5
                        If Trim(gSavedCustomer.Emails(jCount) & gSavedCustomer.Tags(jCount)) <> "" Then
                            sPrintText = sPrintText & gSavedCustomer.Emails(jCount) & " - " & Utilities.GetLocalizedString("T0832") & PoolSettings.SpaceText & gSavedCustomer.Tags(jCount) & vbCrLf
                        End If
                    Next jCount
                    For jCount = 1 To 5
                        If Trim(gSavedCustomer.Phones(jCount) & gSavedCustomer.Addresses(jCount)) <> "" Then
                            sPrintText = sPrintText & gSavedCustomer.Phones(jCount) & " - " & Utilities.GetLocalizedString("T0833") & PoolSettings.SpaceText & gSavedCustomer.Addresses(jCount) & vbCrLf
                        End If
                    Next jCount
                End If

                ' Same pairing as above for Services with Pools, slots 1 to 5.
                If PoolSettings.CurrentOptions.ShowOptions Then
                    For jCount = 1 To 5
                        If Trim(gSavedCustomer.Services(jCount) & gSavedCustomer.Pools(jCount)) <> "" Then
                            sPrintText = sPrintText & gSavedCustomer.Services(jCount) & " - " & Utilities.GetLocalizedString("T0834") & PoolSettings.SpaceText & gSavedCustomer.Pools(jCount) & vbCrLf
                        End If
                    Next jCount
                End If

                ' Same pairing for Invoices with Contacts, slots 1 to 5.
                If PoolSettings.CurrentOptions.ShowFlags Then
                    For jCount = 1 To 5
                        If Trim(gSavedCustomer.Invoices(jCount) & gSavedCustomer.Contacts(jCount)) <> "" Then
                            sPrintText = sPrintText & gSavedCustomer.Invoices(jCount) & " - " & Utilities.GetLocalizedString("T0835") & PoolSettings.SpaceText & gSavedCustomer.Contacts(jCount) & vbCrLf
                        End If
                    Next jCount
                End If

                ' Receipts and Payments were sized 0 to 3, so only slots 1 to 3 are printed.
                If PoolSettings.CurrentOptions.ShowAdvanced Then
                    For jCount = 1 To 3
                        If Trim(gSavedCustomer.Receipts(jCount) & gSavedCustomer.Payments(jCount)) <> "" Then
                            sPrintText = sPrintText & gSavedCustomer.Receipts(jCount) & " - " & Utilities.GetLocalizedString("T0836") & PoolSettings.SpaceText & gSavedCustomer.Payments(jCount) & vbCrLf
                        End If
                    Next jCount
                End If

                ' Pool section, for PoolLimited_2 and PoolDetailed_3 only. For every printed
                ' customer it scans all of file 8 and prints each profile whose Id equals the
                ' customer's CustomerId and whose IsActive is False. Limited gives the heading and
                ' volume lines; Detailed adds the attribute lines; PoolNone_1 skips the section.
                If PoolSettings.CurrentOptions.DetailLevel = PoolSettings.PoolDetailLevel.PoolLimited_2 Or PoolSettings.CurrentOptions.DetailLevel = PoolSettings.PoolDetailLevel.PoolDetailed_3 Then
                    For kPoolRecord = 1 To PoolSettings.CurrentCounters.ProfileCount
                        ' Each FileGet overwrites gSavedPoolRecord, and the With block reads the
                        ' record just loaded.
                        FileGet(8, gSavedPoolRecord, kPoolRecord)
                        With gSavedPoolRecord
                            If Not .IsActive And (.Id = gSavedCustomer.CustomerId) Then
                                sPrintText = sPrintText & vbCrLf
                                ' Heading line: the localized T0263 text, given the marker "|1"
                                ' and .Number, then a dash and the profile Name.
                                sPrintText = sPrintText & Utilities.GetLocalizedString("T0263", "|1", .Number) & " - " & .Name & vbCrLf
                                sPrintText = sPrintText & Utilities.GetLocalizedString("X046") & PoolSettings.SpaceText
                                ' Balance is printed as stored when Volume_Main is 2 and passed
                                ' through ConvertVolumeUnits from unit 2 otherwise, so the stored
                                ' value is taken to be in unit 2. Unconverted values below 25 keep
                                ' two decimals; larger ones are rounded with grouping, so 12.5
                                ' prints as 12.50 and 1234.6 as 1,235. Converted values always use
                                ' the grouped integer format.
                                If PoolSettings.SecondaryProfile.MainParameters.Volume_Main = 2 Then
                                    If .Balance < 25 Then
                                        sPrintText = sPrintText & Format(.Balance, "0.00") & " " & PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.MainParameters.Volume_Main)
                                    Else
                                        sPrintText = sPrintText & Format(.Balance, "#,##0") & " " & PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.MainParameters.Volume_Main)
                                    End If
                                Else
                                    sPrintText = sPrintText & Format(Utilities.ConvertVolumeUnits(.Balance, 2, PoolSettings.SecondaryProfile.MainParameters.Volume_Main), "#,##0") & " " & PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.MainParameters.Volume_Main)
                                End If
                                ' A nonzero Volume_Second adds the same value in a second unit, in
                                ' parentheses, and ends the line itself. With 0 the line is still
                                ' open, so bSkipLine makes the next step add the line break.
                                If PoolSettings.SecondaryProfile.MainParameters.Volume_Second <> 0 Then
                                    sPrintText = sPrintText & "  ("
                                    If PoolSettings.SecondaryProfile.MainParameters.Volume_Second = 2 Then
                                        If .Balance < 25 Then
                                            sPrintText = sPrintText & Format(.Balance, "0.00") & " " & PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.MainParameters.Volume_Second)
                                        Else
                                            sPrintText = sPrintText & Format(.Balance, "#,##0") & " " & PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.MainParameters.Volume_Second)
                                        End If
                                    Else
                                        sPrintText = sPrintText & Format(Utilities.ConvertVolumeUnits(.Balance, 2, PoolSettings.SecondaryProfile.MainParameters.Volume_Second), "#,##0") & " " & PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.MainParameters.Volume_Second)
                                    End If
                                    sPrintText = sPrintText & ")" & vbCrLf
                                Else
                                    bSkipLine = True
                                End If
                                ' bSkipLine is cleared as soon as it is used, so the Rate block
                                ' below starts from False.
                                If bSkipLine Then
                                    bSkipLine = False
                                    sPrintText = sPrintText & vbCrLf
                                End If
                                ' Attribute lines, PoolDetailed_3 only. Each enum value that is
                                ' not None is printed through the name table indexed by that
                                ' value, so each table needs an entry for every non-None member of
                                ' its enum.
                                If PoolSettings.CurrentOptions.DetailLevel = PoolSettings.PoolDetailLevel.PoolDetailed_3 Then
                                    If .Usage <> PoolSettings.PoolUsage.None Then
                                        sPrintText = sPrintText & Utilities.GetLocalizedString("X027") & Utilities.GetLocalizedString("X047") & PoolSettings.SpaceText & PoolSettings.PoolTypeNames(.Usage) & vbCrLf
                                    End If
                                    If .Surface <> PoolSettings.PoolSurface.None Then
                                        sPrintText = sPrintText & Utilities.GetLocalizedString("X028") & Utilities.GetLocalizedString("X047") & PoolSettings.SpaceText & PoolSettings.PoolTypeCodes(.Surface) & vbCrLf
                                    End If
                                    If .Location <> PoolSettings.LocationType.None Then
                                        sPrintText = sPrintText & Utilities.GetLocalizedString("X029") & Utilities.GetLocalizedString("X047") & PoolSettings.SpaceText & PoolSettings.ReadingNames(.Location) & vbCrLf
                                    End If
                                    If .Level <> PoolSettings.UsageLevel.None Then
                                        sPrintText = sPrintText & Utilities.GetLocalizedString("X030") & Utilities.GetLocalizedString("X047") & PoolSettings.SpaceText & PoolSettings.UnitNames(.Level) & vbCrLf
                                    End If
                                    If .Circulation <> PoolSettings.CirculationLevel.None Then
                                        sPrintText = sPrintText & Utilities.GetLocalizedString("X031") & Utilities.GetLocalizedString("X047") & PoolSettings.SpaceText & PoolSettings.StatusNames(.Circulation) & vbCrLf
                                    End If
                                    If .Sun <> PoolSettings.SunExposure.None Then
                                        sPrintText = sPrintText & Utilities.GetLocalizedString("X032") & Utilities.GetLocalizedString("X047") & PoolSettings.SpaceText & PoolSettings.ExposureNames(.Sun) & vbCrLf
                                    End If
                                    If .SanitizerKind <> PoolSettings.Sanitizer.None Then
                                        sPrintText = sPrintText & Utilities.GetLocalizedString("X033") & Utilities.GetLocalizedString("X047") & PoolSettings.SpaceText & PoolSettings.FilterNames(.SanitizerKind) & vbCrLf
                                    End If
                                    ' Salt chlorination gets an extra line. Rank 0 prints the X058
                                    ' label with the X057 text; a positive Rank is looked up among
                                    ' the CurrentCounters.SaltChlorinatorCount entries of file 12;
                                    ' a negative Rank prints nothing.
                                    If .SanitizerKind = PoolSettings.Sanitizer.SaltChlorination_3 Then
                                        If .Rank = 0 Then
                                            sPrintText = sPrintText & Utilities.GetLocalizedString("X058") & PoolSettings.SpaceText & Utilities.GetLocalizedString("X057") & vbCrLf
                                        ElseIf .Rank > 0 Then
                                            For jCount = 1 To PoolSettings.CurrentCounters.SaltChlorinatorCount
                                                ' Reads into the shared PoolSettings.SettingEntry,
                                                ' so after this loop that field holds the matched
                                                ' entry or, with no match, the last entry read.
                                                FileGet(12, PoolSettings.SettingEntry, jCount)
                                                If .Rank = PoolSettings.SettingEntry.Index Then
                                                    ' A matching entry prints its Key and Label
                                                    ' separated by a slash, then in parentheses its
                                                    ' Order with grouping, the chemical name for
                                                    ' Concentr_Main and the localized T0854 text.
                                                    sPrintText = sPrintText & Utilities.GetLocalizedString("X058") & PoolSettings.SpaceText & PoolSettings.SettingEntry.Key & PoolSettings.SpaceText & "/" & PoolSettings.SpaceText & PoolSettings.SettingEntry.Label & PoolSettings.SpaceText & "(" & Format(PoolSettings.SettingEntry.Order, "#,##0") & PoolSettings.SpaceText & PoolSettings.ChemicalNames(PoolSettings.SecondaryProfile.MainParameters.Concentr_Main) & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0854") & ")" & vbCrLf
                                                    Exit For
                                                End If
                                            Next jCount
                                            ' Running through the loop without Exit For leaves
                                            ' jCount at SaltChlorinatorCount + 1, meaning no entry
                                            ' has this Rank, and the same fallback text as for
                                            ' Rank 0 is printed.
                                            If jCount = PoolSettings.CurrentCounters.SaltChlorinatorCount + 1 Then
                                                sPrintText = sPrintText & Utilities.GetLocalizedString("X058") & PoolSettings.SpaceText & Utilities.GetLocalizedString("X057") & vbCrLf
                                            End If
                                        End If
                                    End If
                                    If .Frequency <> PoolSettings.TestFrequency.None Then
                                        sPrintText = sPrintText & Utilities.GetLocalizedString("X034") & Utilities.GetLocalizedString("X047") & PoolSettings.SpaceText & PoolSettings.ActionNames(.Frequency) & vbCrLf
                                    End If
                                    If .Filter <> PoolSettings.FilterType.None Then
                                        sPrintText = sPrintText & Utilities.GetLocalizedString("X035") & Utilities.GetLocalizedString("X047") & PoolSettings.SpaceText & PoolSettings.ReminderNames(.Filter) & vbCrLf
                                    End If
                                    ' Rate is printed only when positive, in the same units and
                                    ' formats as Balance above, with the localized X048 suffix
                                    ' after each unit.
                                    If .Rate > 0 Then
                                        sPrintText = sPrintText & Utilities.GetLocalizedString("X036") & Utilities.GetLocalizedString("X047") & PoolSettings.SpaceText
                                        If PoolSettings.SecondaryProfile.MainParameters.Volume_Main = 2 Then
                                            If .Rate < 25 Then
                                                sPrintText = sPrintText & Format(.Rate, "0.00") & " " & PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.MainParameters.Volume_Main) & Utilities.GetLocalizedString("X048")
                                            Else
                                                sPrintText = sPrintText & Format(.Rate, "#,##0") & " " & PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.MainParameters.Volume_Main) & Utilities.GetLocalizedString("X048")
                                            End If
                                        Else
                                            sPrintText = sPrintText & Format(Utilities.ConvertVolumeUnits(.Rate, 2, PoolSettings.SecondaryProfile.MainParameters.Volume_Main), "#,##0") & " " & PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.MainParameters.Volume_Main) & Utilities.GetLocalizedString("X048")
                                        End If
                                        If PoolSettings.SecondaryProfile.MainParameters.Volume_Second <> 0 Then
                                            sPrintText = sPrintText & "  ("
                                            If PoolSettings.SecondaryProfile.MainParameters.Volume_Second = 2 Then
                                                If .Rate < 25 Then
                                                    sPrintText = sPrintText & Format(.Rate, "0.00") & " " & PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.MainParameters.Volume_Second) & Utilities.GetLocalizedString("X048")
                                                Else
                                                    sPrintText = sPrintText & Format(.Rate, "#,##0") & " " & PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.MainParameters.Volume_Second) & Utilities.GetLocalizedString("X048")
                                                End If
                                            Else
                                                sPrintText = sPrintText & Format(Utilities.ConvertVolumeUnits(.Rate, 2, PoolSettings.SecondaryProfile.MainParameters.Volume_Second), "#,##0") & " " & PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.MainParameters.Volume_Second) & Utilities.GetLocalizedString("X048")
                                            End If
                                            sPrintText = sPrintText & ")" & vbCrLf
                                        Else
                                            bSkipLine = True
                                        End If
                                        If bSkipLine Then
                                            bSkipLine = False
                                            sPrintText = sPrintText & vbCrLf
                                        End If
                                    End If
                                End If
                            End If
                        End With
                    Next kPoolRecord
                End If

                ' A blank line and a dashed separator close each printed customer.
                sPrintText = sPrintText & vbCrLf & "--------------" & vbCrLf
            End If

            ' Cleared for every record so a skip decided for this record does not carry over to
            ' the next one.
            bNewCustomer = False

            ' Checked only after the printing block, so the record that set bExitLoop is printed
            ' before the loop ends.
            If bExitLoop Then
                Exit For
            End If

        Next rctSavedCustomersRecord

        Return sPrintText
    End Function

    ''' <summary>
    ''' Prepares the dialog each time it loads: sizes the form around its controls, fills captions
    ''' with localized strings, sets every control from PoolSettings.CurrentOptions and copies the
    ''' stored margins into CustomerPrintDocument.
    ''' </summary>
    Private Sub CustomerPrintOptionsDialog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim nCaptionHeight As Integer = Utilities.GetCaptionHeight()
        Dim nTopOffset As Integer
        Dim nLeftOffset As Integer
        Dim nBorderHeight As Integer
        Dim nFormHeight As Integer
        Dim nFormWidth As Integer
        Dim nBorderWidth As Integer

        ' -------------------
        ' size form to its contents
        nLeftOffset = CInt((Me.Width - Me.ClientSize.Width) / 2)
        ' Border thickness per side is half of the outer size minus the client size; the top
        ' offset also leaves out the caption height. Example: Width 400 with ClientSize.Width 384
        ' gives nLeftOffset 8 and nBorderWidth 16.
        nTopOffset = CInt((Me.Height - Me.ClientSize.Height - nCaptionHeight) / 2)

        nBorderHeight = nCaptionHeight + 2 * nTopOffset
        nBorderWidth = 2 * nLeftOffset
        ' The width leaves the same gap right of IdGroupBox as on its left: with IdGroupBox.Left
        ' 12, Width 300 and a border of 16, the form is 12 + 300 + 12 + 16 = 340 wide. The height
        ' ends half a button height below ApplyButton.
        nFormWidth = 2 * IdGroupBox.Left + IdGroupBox.Width + nBorderWidth
        nFormHeight = CInt(ApplyButton.Top + 1.5 * ApplyButton.Height + nBorderHeight)
        Me.Size = New System.Drawing.Size(nFormWidth, nFormHeight)

        ' -------------------
        PageSetupToolStrip.Top = PageSetupLabel.Top - (PageSetupToolStrip.Height - PageSetupLabel.Height) / 2
        ' This line and the one before it centre each tool strip vertically on its label: a
        ' 25-high strip beside a 13-high label starts 6 above the label's top.
        FontToolStrip.Top = FontLabel.Top - (FontToolStrip.Height - FontLabel.Height) / 2
        '-------------
        ' fill form with strings and variables
        '----------------
        Me.Text = Utilities.GetLocalizedString("T0837")

        SelectLabel.Text = Utilities.GetLocalizedString("T0812")
        FontButton.ToolTipText = Utilities.GetLocalizedString("X041")
        ' Version, VersionSize and ShowTitle hold the body font name, size and bold flag, as
        ' FontButton_Click saves them. The label shows them in parentheses, adding the X044 text
        ' when bold, and FontButton_Click rebuilds the same text after a change.
        FontLabel.Text = Utilities.GetLocalizedString("X041") & PoolSettings.SpaceText & "(" & PoolSettings.CurrentOptions.Version & PoolSettings.SpaceText & CStr(PoolSettings.CurrentOptions.VersionSize) & Utilities.GetLocalizedString("X042")
        PageSetupLabel.Text = Utilities.GetLocalizedString("X043")
        If PoolSettings.CurrentOptions.ShowTitle Then
            FontLabel.Text = FontLabel.Text & PoolSettings.SpaceText & Utilities.GetLocalizedString("X044") & ")"
        Else
            FontLabel.Text = FontLabel.Text & ")"
        End If
        ApplyButton.Text = Utilities.GetLocalizedString("X037")
        CancelButton.Text = Utilities.GetLocalizedString("X015")
        HeaderCheckBox.Text = Utilities.GetLocalizedString("T0813")

        IdGroupBox.Text = Utilities.GetLocalizedString("T0838")
        IdNumCompanyAndNameRadio.Text = Utilities.GetLocalizedString("T0839")
        CompanyAndNameRadio.Text = Utilities.GetLocalizedString("T0840")
        IdNumOnlyRadio.Text = Utilities.GetLocalizedString("T0841")
        TitleCheckBox.Text = Utilities.GetLocalizedString("T0619")
        DivisionCheckBox.Text = Utilities.GetLocalizedString("T0618")
        FunctionCheckBox.Text = Utilities.GetLocalizedString("T0622")

        CreationDateCheckBox.Text = Utilities.GetLocalizedString("T0842")
        AddressCheckBox.Text = Utilities.GetLocalizedString("T0843")
        TelNumbersCheckBox.Text = Utilities.GetLocalizedString("T0844")
        FaxNumbersCheckBox.Text = Utilities.GetLocalizedString("T0845")
        EmailsCheckBox.Text = Utilities.GetLocalizedString("T0846")
        WebsitesCheckBox.Text = Utilities.GetLocalizedString("T0847")

        PoolsGroupBox.Text = Utilities.GetLocalizedString("T0848")
        PoolsNoneRadio.Text = Utilities.GetLocalizedString("X049")
        PoolLimitedRadio.Text = Utilities.GetLocalizedString("T0849")
        PoolCompleteRadio.Text = Utilities.GetLocalizedString("T0850")

        SelectAllCheckBox.Text = Utilities.GetLocalizedString("T0851")

        ' Each control mirrors one option flag; ApplyButton_Click uses the same pairs to detect
        ' changes and write them back.
        HeaderCheckBox.Checked = PoolSettings.CurrentOptions.ShowHistory

        ' If DisplayMode holds none of the three values, no radio button in this group is checked
        ' here.
        If PoolSettings.CurrentOptions.DisplayMode = PoolSettings.CustomerDisplayMode.IDnumCompanyAndName_1 Then
            IdNumCompanyAndNameRadio.Checked = True
        ElseIf PoolSettings.CurrentOptions.DisplayMode = PoolSettings.CustomerDisplayMode.CompanyAndName_2 Then
            CompanyAndNameRadio.Checked = True
        ElseIf PoolSettings.CurrentOptions.DisplayMode = PoolSettings.CustomerDisplayMode.IDnumOnly_3 Then
            IdNumOnlyRadio.Checked = True
        End If
        TitleCheckBox.Checked = PoolSettings.CurrentOptions.ShowExtras
        DivisionCheckBox.Checked = PoolSettings.CurrentOptions.ShowAlerts
        FunctionCheckBox.Checked = PoolSettings.CurrentOptions.ShowWarnings

        CreationDateCheckBox.Checked = PoolSettings.CurrentOptions.ShowErrors
        AddressCheckBox.Checked = PoolSettings.CurrentOptions.ShowInfo
        TelNumbersCheckBox.Checked = PoolSettings.CurrentOptions.ShowDetails
        FaxNumbersCheckBox.Checked = PoolSettings.CurrentOptions.ShowOptions
        EmailsCheckBox.Checked = PoolSettings.CurrentOptions.ShowFlags
        WebsitesCheckBox.Checked = PoolSettings.CurrentOptions.ShowAdvanced

        ' Likewise, a DetailLevel outside the three values leaves every pool radio button
        ' unchecked.
        If PoolSettings.CurrentOptions.DetailLevel = PoolSettings.PoolDetailLevel.PoolNone_1 Then
            PoolsNoneRadio.Checked = True
        ElseIf PoolSettings.CurrentOptions.DetailLevel = PoolSettings.PoolDetailLevel.PoolLimited_2 Then
            PoolLimitedRadio.Checked = True
        ElseIf PoolSettings.CurrentOptions.DetailLevel = PoolSettings.PoolDetailLevel.PoolDetailed_3 Then
            PoolCompleteRadio.Checked = True
        End If

        Try
            ' TitleWidth, TitleRows, TitleIndent and TitleSpacing store the top, left, right and
            ' bottom margins, as PageSetupButton_Click saves them. Any exception here is ignored,
            ' so the margins assigned before it stay and the rest keep their previous values.
            CustomerPrintDocument.DefaultPageSettings.Margins.Top = PoolSettings.CurrentOptions.TitleWidth
            CustomerPrintDocument.DefaultPageSettings.Margins.Left = PoolSettings.CurrentOptions.TitleRows
            CustomerPrintDocument.DefaultPageSettings.Margins.Right = PoolSettings.CurrentOptions.TitleIndent
            CustomerPrintDocument.DefaultPageSettings.Margins.Bottom = PoolSettings.CurrentOptions.TitleSpacing
        Catch
            ' do nothing
        End Try

    End Sub

    Private Sub CompanyAndNameRadio_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CompanyAndNameRadio.CheckedChanged
    End Sub

    Private Sub CancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        ' Closes without saving or printing; control changes made in the dialog are dropped.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    ''' <summary>
    ''' Acts as a master switch. Checking it selects every field, the id-with-company-and-name
    ''' layout and complete pool detail. Unchecking clears every box and selects the id-only layout
    ''' and no pool detail, rather than restoring the earlier choices. Nothing is saved until
    ''' ApplyButton_Click.
    ''' </summary>
    Private Sub SelectAllCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SelectAllCheckBox.CheckedChanged

        If SelectAllCheckBox.Checked Then
            ' The caption flips to T0852 while checked and back to T0851, the one Load sets.
            SelectAllCheckBox.Text = Utilities.GetLocalizedString("T0852")
            HeaderCheckBox.Checked = True
            IdNumCompanyAndNameRadio.Checked = True
            TitleCheckBox.Checked = True
            DivisionCheckBox.Checked = True
            FunctionCheckBox.Checked = True
            CreationDateCheckBox.Checked = True
            AddressCheckBox.Checked = True
            TelNumbersCheckBox.Checked = True
            FaxNumbersCheckBox.Checked = True
            EmailsCheckBox.Checked = True
            WebsitesCheckBox.Checked = True
            PoolCompleteRadio.Checked = True
        ElseIf Not SelectAllCheckBox.Checked Then
            SelectAllCheckBox.Text = Utilities.GetLocalizedString("T0851")
            HeaderCheckBox.Checked = False
            IdNumOnlyRadio.Checked = True
            TitleCheckBox.Checked = False
            DivisionCheckBox.Checked = False
            FunctionCheckBox.Checked = False
            CreationDateCheckBox.Checked = False
            AddressCheckBox.Checked = False
            TelNumbersCheckBox.Checked = False
            FaxNumbersCheckBox.Checked = False
            EmailsCheckBox.Checked = False
            WebsitesCheckBox.Checked = False
            PoolsNoneRadio.Checked = True
        End If

    End Sub

    ''' <summary>
    ''' Saves changed print options, builds the report, closes the dialog and prints. The text must
    ''' be in sPrintTrace before Print is called, which fixes the order of the steps below.
    ''' </summary>
    Private Sub ApplyButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ApplyButton.Click
        Me.Cursor = Cursors.WaitCursor
        ' PrintPage adds 1 to LastSaveTicks per page; starting from 0 makes the first page see 1,
        ' which draws the header and resets its read position to the start of sPrintTrace.
        PoolSettings.LastSaveTicks = 0

        Dim bChanged As Boolean = False
        Dim etemp(2) As Integer

        ' Copies of the stored layout and pool level, compared with the radio buttons below; a
        ' stored value that matches no Case never flags a change.
        etemp(1) = PoolSettings.CurrentOptions.DisplayMode
        etemp(2) = PoolSettings.CurrentOptions.DetailLevel

        Select Case etemp(1)
            Case PoolSettings.CustomerDisplayMode.IDnumCompanyAndName_1
                If Not IdNumCompanyAndNameRadio.Checked Then
                    bChanged = True
                End If
            Case PoolSettings.CustomerDisplayMode.CompanyAndName_2
                If Not CompanyAndNameRadio.Checked Then
                    bChanged = True
                End If
            Case PoolSettings.CustomerDisplayMode.IDnumOnly_3
                If Not IdNumOnlyRadio.Checked Then
                    bChanged = True
                End If
        End Select

        Select Case etemp(2)
            Case PoolSettings.PoolDetailLevel.PoolNone_1
                If Not PoolsNoneRadio.Checked Then
                    bChanged = True
                End If
            Case PoolSettings.PoolDetailLevel.PoolLimited_2
                If Not PoolLimitedRadio.Checked Then
                    bChanged = True
                End If
            Case PoolSettings.PoolDetailLevel.PoolDetailed_3
                If Not PoolCompleteRadio.Checked Then
                    bChanged = True
                End If
        End Select

        ' When no radio change was found, any check box that differs from its stored flag also
        ' marks the options as changed.
        If Not bChanged AndAlso (HeaderCheckBox.Checked <> PoolSettings.CurrentOptions.ShowHistory _
                Or TitleCheckBox.Checked <> PoolSettings.CurrentOptions.ShowExtras _
                Or DivisionCheckBox.Checked <> PoolSettings.CurrentOptions.ShowAlerts _
                Or FunctionCheckBox.Checked <> PoolSettings.CurrentOptions.ShowWarnings _
                Or CreationDateCheckBox.Checked <> PoolSettings.CurrentOptions.ShowErrors _
                Or AddressCheckBox.Checked <> PoolSettings.CurrentOptions.ShowInfo _
                Or TelNumbersCheckBox.Checked <> PoolSettings.CurrentOptions.ShowDetails _
                Or FaxNumbersCheckBox.Checked <> PoolSettings.CurrentOptions.ShowOptions _
                Or EmailsCheckBox.Checked <> PoolSettings.CurrentOptions.ShowFlags _
                Or WebsitesCheckBox.Checked <> PoolSettings.CurrentOptions.ShowAdvanced) Then
            bChanged = True
        End If

        ' All options are copied from the controls and record 1 of file 6 is rewritten only when
        ' something differs, so an unchanged dialog costs no write.
        If bChanged Then
            PoolSettings.CurrentOptions.ShowHistory = HeaderCheckBox.Checked
            If IdNumCompanyAndNameRadio.Checked Then
                PoolSettings.CurrentOptions.DisplayMode = PoolSettings.CustomerDisplayMode.IDnumCompanyAndName_1
            ElseIf CompanyAndNameRadio.Checked Then
                PoolSettings.CurrentOptions.DisplayMode = PoolSettings.CustomerDisplayMode.CompanyAndName_2
            ElseIf IdNumOnlyRadio.Checked Then
                PoolSettings.CurrentOptions.DisplayMode = PoolSettings.CustomerDisplayMode.IDnumOnly_3
            End If
            PoolSettings.CurrentOptions.ShowExtras = TitleCheckBox.Checked
            PoolSettings.CurrentOptions.ShowAlerts = DivisionCheckBox.Checked
            PoolSettings.CurrentOptions.ShowWarnings = FunctionCheckBox.Checked
            PoolSettings.CurrentOptions.ShowErrors = CreationDateCheckBox.Checked
            PoolSettings.CurrentOptions.ShowInfo = AddressCheckBox.Checked
            PoolSettings.CurrentOptions.ShowDetails = TelNumbersCheckBox.Checked
            PoolSettings.CurrentOptions.ShowOptions = FaxNumbersCheckBox.Checked
            PoolSettings.CurrentOptions.ShowFlags = EmailsCheckBox.Checked
            PoolSettings.CurrentOptions.ShowAdvanced = WebsitesCheckBox.Checked

            If PoolsNoneRadio.Checked Then
                PoolSettings.CurrentOptions.DetailLevel = PoolSettings.PoolDetailLevel.PoolNone_1
            ElseIf PoolLimitedRadio.Checked Then
                PoolSettings.CurrentOptions.DetailLevel = PoolSettings.PoolDetailLevel.PoolLimited_2
            ElseIf PoolCompleteRadio.Checked Then
                PoolSettings.CurrentOptions.DetailLevel = PoolSettings.PoolDetailLevel.PoolDetailed_3
            End If
            FilePut(6, PoolSettings.CurrentOptions, 1)
        End If

        ' Title holds the last printer name, saved below and by PageSetupButton_Click; it
        ' preselects that printer in PrintChooser. An exception from the assignment is ignored.
        If PoolSettings.CurrentOptions.Title <> "" Then
            Try
                PrintChooser.PrinterSettings.PrinterName = PoolSettings.CurrentOptions.Title
            Catch ex As Exception
                ' do nothing
            End Try
        End If

        ' generate printtext which has to be split into pagefull of lines
        sPrintTrace = GetPrintText()

        ' The dialog closes before printing starts; the rest of this handler still runs, showing
        ' the print chooser and printing.
        Me.Cursor = Cursors.Default
        Me.Close()

        ' Then print it

        MainForm3.Cursor = Cursors.WaitCursor

        Try
            ' Print raises PrintPage once per page until HasMorePages is False, on the printer and
            ' orientation picked here.
            If PrintChooser.ShowDialog() = DialogResult.OK Then
                CustomerPrintDocument.DefaultPageSettings.PrinterSettings.PrinterName = PrintChooser.PrinterSettings.PrinterName
                CustomerPrintDocument.DefaultPageSettings.Landscape = PrintChooser.PrinterSettings.DefaultPageSettings.Landscape
                CustomerPrintDocument.Print()
                ' After printing, the chosen printer is remembered in Title, and file 6 is
                ' rewritten only when that name differs from the one stored before.
                If PrintChooser.PrinterSettings.PrinterName <> "" Then
                    Dim sPrinterName As Object = PoolSettings.CurrentOptions.Title

                    PoolSettings.CurrentOptions.Title = PrintChooser.PrinterSettings.PrinterName
                    If sPrinterName <> PoolSettings.CurrentOptions.Title Then
                        FilePut(6, PoolSettings.CurrentOptions, 1)
                    End If
                End If
            End If
        Catch ex As Exception
            ' A failure in choosing or printing restores the main form's cursor, calls
            ' CloseOpenForms and shows the exception message.
            MainForm3.Cursor = Cursors.Default
            Utilities.CloseOpenForms()
            MessageBox.Show(ex.Message)
        End Try
        MainForm3.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Shows a page setup dialog on CustomerPrintDocument, pre-filled from the stored margins and
    ''' printer. OK applies the result to the document and saves the printer and margins to record 1
    ''' of file 6; Cancel puts the stored margins back on the document.
    ''' </summary>
    Private Sub PageSetupButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PageSetupButton.Click
        Dim PageSetupDialog1 As New PageSetupDialog
        Dim sngFactor As Single

        With PageSetupDialog1
            .AllowMargins = True
            .AllowOrientation = True
            .AllowPaper = True
            .AllowPrinter = True
            .ShowHelp = True
            .ShowNetwork = True
            .Document = CustomerPrintDocument
        End With

        sngFactor = 1

        Try
            With PageSetupDialog1.Document.DefaultPageSettings
                ' Stored margin numbers are multiplied by 2.54 before display for any culture
                ' other than LCID 1033. Example: a stored top margin of 100 shows as 254 there and
                ' as 100 under 1033.
                If Utilities.GetCultureLcid() <> 1033 Then    ' converting cm to inches
                    sngFactor = 2.54
                End If
                .Margins.Top = CInt(sngFactor * PoolSettings.CurrentOptions.TitleWidth)
                .Margins.Left = CInt(sngFactor * PoolSettings.CurrentOptions.TitleRows)
                .Margins.Right = CInt(sngFactor * PoolSettings.CurrentOptions.TitleIndent)
                .Margins.Bottom = CInt(sngFactor * PoolSettings.CurrentOptions.TitleSpacing)
                .Landscape = False  ' always portrait
                ' With no stored printer name the dialog keeps the document's current printer.
                If PoolSettings.CurrentOptions.Title <> "" Then
                    .PrinterSettings.PrinterName = PoolSettings.CurrentOptions.Title
                End If
            End With
        Catch Ex As Exception
            ' A failure while pre-filling shows its message, but the dialog is still opened below.
            Utilities.CloseOpenForms()
            MessageBox.Show(Ex.Message)
        End Try

        Try
            If PageSetupDialog1.ShowDialog() = DialogResult.OK Then
                ' Colour, margins, orientation and printer are copied to the document, but only
                ' the printer name and the four margins are written to CurrentOptions; orientation
                ' is not stored.
                Dim pgSettings As PageSettings = PageSetupDialog1.PageSettings
                CustomerPrintDocument.DefaultPageSettings.Color = pgSettings.Color

                CustomerPrintDocument.DefaultPageSettings.Margins.Top = pgSettings.Margins.Top
                CustomerPrintDocument.DefaultPageSettings.Margins.Left = pgSettings.Margins.Left
                CustomerPrintDocument.DefaultPageSettings.Margins.Right = pgSettings.Margins.Right
                CustomerPrintDocument.DefaultPageSettings.Margins.Bottom = pgSettings.Margins.Bottom

                CustomerPrintDocument.DefaultPageSettings.Landscape = pgSettings.Landscape
                CustomerPrintDocument.DefaultPageSettings.PrinterSettings.PrinterName = pgSettings.PrinterSettings.PrinterName

                PoolSettings.CurrentOptions.Title = pgSettings.PrinterSettings.PrinterName
                PoolSettings.CurrentOptions.TitleWidth = pgSettings.Margins.Top
                PoolSettings.CurrentOptions.TitleRows = pgSettings.Margins.Left
                PoolSettings.CurrentOptions.TitleIndent = pgSettings.Margins.Right
                PoolSettings.CurrentOptions.TitleSpacing = pgSettings.Margins.Bottom
                ' Saved at once, whether or not ApplyButton_Click runs later.
                FilePut(6, PoolSettings.CurrentOptions, 1)
                pgSettings = Nothing
            Else
                ' Cancel: the pre-fill above overwrote the document's margins with scaled numbers,
                ' so the stored values are put back unscaled.
                CustomerPrintDocument.DefaultPageSettings.Margins.Top = PoolSettings.CurrentOptions.TitleWidth
                CustomerPrintDocument.DefaultPageSettings.Margins.Left = PoolSettings.CurrentOptions.TitleRows
                CustomerPrintDocument.DefaultPageSettings.Margins.Right = PoolSettings.CurrentOptions.TitleIndent
                CustomerPrintDocument.DefaultPageSettings.Margins.Bottom = PoolSettings.CurrentOptions.TitleSpacing
            End If
        Catch Ex As Exception
            Utilities.CloseOpenForms()
            MessageBox.Show(Ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Lets the user pick the body font. The chooser starts on the stored font, bold when ShowTitle
    ''' is True, allows sizes up to 20 and offers no effects and no vertical fonts. OK saves name,
    ''' size and bold flag straight to record 1 of file 6 and refreshes FontLabel; an exception
    ''' shows the localized M141 message instead.
    ''' </summary>
    Private Sub FontButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FontButton.Click
        Dim oldfont As Font
        Dim oldfontbold As Font
        Dim newfontbold As Font
        Dim newfontnormal As Font
        Dim sngSize As Single
        Dim sName As String

        If Not PoolSettings.CurrentOptions.ShowTitle Then
            oldfont = New Font(PoolSettings.CurrentOptions.Version, PoolSettings.CurrentOptions.VersionSize, FontStyle.Regular)
            With FontChooser
                .Font = oldfont
                .ShowEffects = False
                .MaxSize = 20
                .AllowVerticalFonts = False
                .FontMustExist = True
            End With
        Else
            oldfontbold = New Font(PoolSettings.CurrentOptions.Version, PoolSettings.CurrentOptions.VersionSize, FontStyle.Bold)
            With FontChooser
                .Font = oldfontbold
                .ShowEffects = False
                .MaxSize = 20
                .AllowVerticalFonts = False
                .FontMustExist = True
            End With
        End If

        Try
            If FontChooser.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                sName = FontChooser.Font.Name
                sngSize = FontChooser.Font.Size
                newfontbold = New Font(sName, sngSize, FontStyle.Bold)
                newfontnormal = New Font(sName, sngSize, FontStyle.Regular)

                PoolSettings.CurrentOptions.Version = FontChooser.Font.Name
                PoolSettings.CurrentOptions.VersionSize = FontChooser.Font.Size
                ' Only boldness is kept from the chosen style; the body is later drawn either
                ' Regular or Bold.
                PoolSettings.CurrentOptions.ShowTitle = FontChooser.Font.Bold
                FilePut(6, PoolSettings.CurrentOptions, 1)

                FontLabel.Text = Utilities.GetLocalizedString("X041") & PoolSettings.SpaceText & "(" & PoolSettings.CurrentOptions.Version & PoolSettings.SpaceText & CStr(PoolSettings.CurrentOptions.VersionSize) & Utilities.GetLocalizedString("X042")
                If PoolSettings.CurrentOptions.ShowTitle Then
                    FontLabel.Text = FontLabel.Text & PoolSettings.SpaceText & Utilities.GetLocalizedString("X044") & ")"
                Else
                    FontLabel.Text = FontLabel.Text & ")"
                End If

            End If
        Catch ex As Exception
            Utilities.CloseOpenForms()
            System.Windows.Forms.MessageBox.Show(Utilities.GetLocalizedString("M141"), Utilities.GetLocalizedString("X045"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Draws one page. Page 1 may start with a centred header built from
    ''' PoolSettings.SecondaryProfile; every page then draws as many whole lines of sPrintTrace as
    ''' fit below, starting at TextPointer, and requests another page while text remains.
    ''' </summary>
    Private Sub CustomerPrintDocument_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles CustomerPrintDocument.PrintPage
        ' Static keeps TextPointer between PrintPage calls on this form, so the read position
        ' carries from one page to the next. It returns to 0 after the last page and on the first
        ' page of each job. The LastSaveTicks increment below turns that setting into a page
        ' number, 1 on the first page.
        Static TextPointer As Integer

        ' in working mode e.Graphics represents the printer ... a line feed takes us to the next page

        PoolSettings.LastSaveTicks = PoolSettings.LastSaveTicks + 1
        If PoolSettings.LastSaveTicks = 1 Then
            TextPointer = 0
        End If

        Dim nSectText As String
        Dim objFactor As Object = 1
        Dim lngAlpha As Integer = 0
        Dim sngStartY1 As Integer                   ' starting position current line vertical
        Dim sngFactor As Single
        Dim nPageHeight As Integer
        Dim nPageWidth As Integer
        Dim iMarginLeft As Integer
        Dim iMarginRight As Integer
        Dim iMarginTop As Integer
        Dim nSwap As Integer
        Dim Shift As Integer
        Dim nPos As Integer
        Dim rctfLocn1 As RectangleF

        With CustomerPrintDocument.DefaultPageSettings
            ' nPageWidth receives the vertical printable extent and nPageHeight the horizontal
            ' one, and the rectangles below use them as height and width respectively. Example:
            ' portrait 850 by 1100 paper with 100 on every side gives nPageWidth 900 and
            ' nPageHeight 650.
            nPageWidth = .PaperSize.Height - .Margins.Top - .Margins.Bottom
            nPageHeight = .PaperSize.Width - .Margins.Left - .Margins.Right
            iMarginLeft = .Margins.Left
            iMarginRight = .Margins.Right
            iMarginTop = .Margins.Top
        End With

        ' In landscape the two extents are swapped.
        If CustomerPrintDocument.DefaultPageSettings.Landscape Then
            nSwap = nPageWidth
            nPageWidth = nPageHeight
            nPageHeight = nSwap
        End If

        ' The header is drawn only on page 1 and only when ShowHistory, the HeaderCheckBox option,
        ' is on.
        If PoolSettings.LastSaveTicks <= 1 Then     ' header only with page 1
            If PoolSettings.CurrentOptions.ShowHistory Then
                ' The title font is HeadingSize plus a step that grows with size, always bold: 12
                ' becomes 15, 16 becomes 20, 24 becomes 30.
                If PoolSettings.CurrentOptions.HeadingSize <= 14 Then
                    Shift = 3
                ElseIf PoolSettings.CurrentOptions.HeadingSize <= 18 Then
                    Shift = 4
                Else
                    Shift = 6
                End If

                Dim fontheader2 As New Font(PoolSettings.CurrentOptions.Heading, _
                        PoolSettings.CurrentOptions.HeadingSize + Shift, FontStyle.Bold)
                Dim ilinesperpage As Integer = nPageWidth / fontheader2.Height
                Dim rctfLocnHaeder1 As New RectangleF(iMarginLeft, iMarginTop, nPageHeight, nPageWidth)
                Dim fmtHeader As New StringFormat(StringFormatFlags.LineLimit)
                Dim fmtHeader2 As New StringFormat
                fmtHeader2.LineAlignment = StringAlignment.Center
                fmtHeader2.Alignment = StringAlignment.Center

                sngStartY1 = 100
                sngFactor = 1

                ' Slots 1 to 12 hold the brush for each header line, black by default. With
                ' ShowHeading on, each ColorFlags member switches its slot to one brush built from
                ' the HeadingIndent ARGB value.
                Dim kBrush(12) As Brush
                For lngAlpha = 1 To 12
                    kBrush(lngAlpha) = Brushes.Black
                Next lngAlpha

                Dim brushStamp As SolidBrush = New SolidBrush(Color.FromArgb(PoolSettings.CurrentOptions.HeadingIndent))
                If PoolSettings.CurrentOptions.ShowHeading Then
                    If PoolSettings.CurrentOptions.ColorFlags.Company Then
                        kBrush(1) = brushStamp
                    End If
                    If PoolSettings.CurrentOptions.ColorFlags.Slogan Then
                        kBrush(2) = brushStamp
                    End If
                    If PoolSettings.CurrentOptions.ColorFlags.Street Then
                        kBrush(3) = brushStamp
                    End If
                    If PoolSettings.CurrentOptions.ColorFlags.City Then
                        kBrush(4) = brushStamp
                    End If
                    If PoolSettings.CurrentOptions.ColorFlags.State Then
                        kBrush(5) = brushStamp
                    End If
                    If PoolSettings.CurrentOptions.ColorFlags.Country Then
                        kBrush(6) = brushStamp
                    End If
                    If PoolSettings.CurrentOptions.ColorFlags.Phone Then
                        kBrush(7) = brushStamp
                    End If
                    If PoolSettings.CurrentOptions.ColorFlags.CellPhone Then
                        kBrush(8) = brushStamp
                    End If
                    If PoolSettings.CurrentOptions.ColorFlags.Fax Then
                        kBrush(9) = brushStamp
                    End If
                    If PoolSettings.CurrentOptions.ColorFlags.eMail Then
                        kBrush(10) = brushStamp
                    End If
                    If PoolSettings.CurrentOptions.ColorFlags.WebSite Then
                        kBrush(11) = brushStamp
                    End If
                    If PoolSettings.CurrentOptions.ColorFlags.MessageText Then
                        kBrush(12) = brushStamp
                    End If
                End If

                ' The header starts at the stored top margin TitleWidth; objFactor is 1 here.
                sngStartY1 = PoolSettings.CurrentOptions.TitleWidth / objFactor
                Try
                    If PoolSettings.SecondaryProfile.PoolName.Trim <> "" Then
                        nSectText = PoolSettings.SecondaryProfile.PoolName.Trim
                        e.Graphics.MeasureString(nSectText, fontheader2, nPageHeight)
                        ' Every header line is centred. Its x is half of the horizontal extent
                        ' plus both side margins, the middle of the paper, and fmtHeader2 centres
                        ' the text on that point; 650 + 100 + 100 gives x 425. sngStartY1 is the
                        ' line's vertical centre and grows before each further line.
                        e.Graphics.DrawString(nSectText, fontheader2, kBrush(1), (nPageHeight + iMarginLeft + iMarginRight) / 2, sngStartY1, fmtHeader2)
                    End If

                    ' OwnerName is drawn in italic at HeadingSize, one font height below the
                    ' title.
                    Dim fontheader As New Font(PoolSettings.CurrentOptions.Heading, _
                            PoolSettings.CurrentOptions.HeadingSize, FontStyle.Italic)
                    If PoolSettings.SecondaryProfile.OwnerName.Trim <> "" Then
                        nSectText = PoolSettings.SecondaryProfile.OwnerName.Trim
                        e.Graphics.MeasureString(nSectText, fontheader, nPageHeight)
                        sngStartY1 = sngStartY1 + fontheader.Height
                        If PoolSettings.CurrentOptions.ShowHeading Then
                            e.Graphics.DrawString(nSectText, fontheader, kBrush(2), (nPageHeight + iMarginLeft + iMarginRight) / 2, sngStartY1, fmtHeader2)
                        Else
                            e.Graphics.DrawString(nSectText, fontheader, kBrush(2), (nPageHeight + iMarginLeft + iMarginRight) / 2, sngStartY1, fmtHeader2)
                        End If
                    End If
                    Dim fontbody As New Font(PoolSettings.CurrentOptions.Heading, PoolSettings.CurrentOptions.HeadingSize)
                    If PoolSettings.SecondaryProfile.Location.Trim <> "" Then
                        nSectText = PoolSettings.SecondaryProfile.Location.Trim
                        ' sngFactor scales the step before this line and stays in force for the
                        ' next printed line: 1.4 for a one-line Location, 1.8 when it contains a
                        ' line break, since a centred block of two lines reaches further up.
                        If InStr(PoolSettings.SecondaryProfile.Location, vbCrLf) > 0 Then ' more than one line
                            sngFactor = 1.8
                        Else
                            sngFactor = 1.4
                        End If
                        e.Graphics.MeasureString(nSectText, fontbody, nPageHeight)
                        sngStartY1 = sngStartY1 + fontbody.Height * sngFactor
                        e.Graphics.DrawString(nSectText, fontbody, kBrush(3), (nPageHeight + iMarginLeft + iMarginRight) / 2, sngStartY1, fmtHeader2)
                    End If

                    ' Uses the factor left by Location and then resets it to 1; if Operator is
                    ' blank, that factor carries on to the next printed line.
                    If PoolSettings.SecondaryProfile.[Operator].Trim <> "" Then
                        nSectText = PoolSettings.SecondaryProfile.[Operator].Trim
                        e.Graphics.MeasureString(nSectText, fontbody, nPageHeight)
                        sngStartY1 = sngStartY1 + fontbody.Height * sngFactor
                        e.Graphics.DrawString(nSectText, fontbody, kBrush(4), (nPageHeight + iMarginLeft + iMarginRight) / 2, sngStartY1, fmtHeader2)
                        sngFactor = 1
                    End If
                    ' Technician and Notes share one line, joined by a spaced dash when both are
                    ' present.
                    If PoolSettings.SecondaryProfile.Technician.Trim <> "" Or PoolSettings.SecondaryProfile.Notes.Trim <> "" Then
                        If PoolSettings.SecondaryProfile.Technician.Trim <> "" And PoolSettings.SecondaryProfile.Notes.Trim <> "" Then
                            nSectText = PoolSettings.SecondaryProfile.Technician.Trim & "  -  " & PoolSettings.SecondaryProfile.Notes.Trim
                        ElseIf PoolSettings.SecondaryProfile.Technician.Trim <> "" Then
                            nSectText = PoolSettings.SecondaryProfile.Technician.Trim
                        ElseIf PoolSettings.SecondaryProfile.Notes.Trim <> "" Then
                            nSectText = PoolSettings.SecondaryProfile.Notes.Trim
                        End If
                        e.Graphics.MeasureString(nSectText, fontbody, nPageHeight)
                        sngStartY1 = sngStartY1 + fontbody.Height * sngFactor
                        e.Graphics.DrawString(nSectText, fontbody, kBrush(5), (nPageHeight + iMarginLeft + iMarginRight) / 2, sngStartY1, fmtHeader2)
                        sngFactor = 1
                    End If

                    ' Tags, Models and Equipment each use slots 0 and 1, joined with a slash when
                    ' both are set and prefixed by a localized label and X047.
                    If PoolSettings.SecondaryProfile.Tags(0).Trim <> "" Or PoolSettings.SecondaryProfile.Tags(1).Trim <> "" Then
                        If PoolSettings.SecondaryProfile.Tags(0).Trim <> "" And PoolSettings.SecondaryProfile.Tags(1).Trim <> "" Then
                            nSectText = Utilities.GetLocalizedString("T0628") & Utilities.GetLocalizedString("X047") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Tags(0).Trim & " / " & PoolSettings.SecondaryProfile.Tags(1).Trim
                        ElseIf PoolSettings.SecondaryProfile.Tags(0).Trim <> "" Then
                            nSectText = Utilities.GetLocalizedString("T0628") & Utilities.GetLocalizedString("X047") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Tags(0).Trim
                        ElseIf PoolSettings.SecondaryProfile.Tags(1).Trim <> "" Then
                            nSectText = Utilities.GetLocalizedString("T0628") & Utilities.GetLocalizedString("X047") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Tags(1).Trim
                        End If
                        e.Graphics.MeasureString(nSectText, fontbody, nPageHeight)
                        sngStartY1 = sngStartY1 + fontbody.Height * sngFactor
                        e.Graphics.DrawString(nSectText, fontbody, kBrush(7), (nPageHeight + iMarginLeft + iMarginRight) / 2, sngStartY1, fmtHeader2)
                        sngFactor = 1
                    End If
                    If PoolSettings.SecondaryProfile.Models(0).Trim <> "" Or PoolSettings.SecondaryProfile.Models(1).Trim <> "" Then
                        If PoolSettings.SecondaryProfile.Models(0).Trim <> "" And PoolSettings.SecondaryProfile.Models(1).Trim <> "" Then
                            nSectText = Utilities.GetLocalizedString("T0853") & Utilities.GetLocalizedString("X047") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Models(0).Trim & " / " & PoolSettings.SecondaryProfile.Models(1).Trim
                        ElseIf PoolSettings.SecondaryProfile.Models(0).Trim <> "" Then
                            nSectText = Utilities.GetLocalizedString("T0853") & Utilities.GetLocalizedString("X047") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Models(0).Trim
                        ElseIf PoolSettings.SecondaryProfile.Models(1).Trim <> "" Then
                            nSectText = Utilities.GetLocalizedString("T0853") & Utilities.GetLocalizedString("X047") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Models(1).Trim
                        End If
                        e.Graphics.MeasureString(nSectText, fontbody, nPageHeight)
                        sngStartY1 = sngStartY1 + fontbody.Height * sngFactor
                        e.Graphics.DrawString(nSectText, fontbody, kBrush(8), (nPageHeight + iMarginLeft + iMarginRight) / 2, sngStartY1, fmtHeader2)
                        sngFactor = 1
                    End If

                    If PoolSettings.SecondaryProfile.Equipment(0).Trim <> "" Or PoolSettings.SecondaryProfile.Equipment(1).Trim <> "" Then
                        If PoolSettings.SecondaryProfile.Equipment(0).Trim <> "" And PoolSettings.SecondaryProfile.Equipment(1).Trim <> "" Then
                            nSectText = Utilities.GetLocalizedString("T0634") & Utilities.GetLocalizedString("X047") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Equipment(0).Trim & " / " & PoolSettings.SecondaryProfile.Equipment(1).Trim
                        ElseIf PoolSettings.SecondaryProfile.Equipment(0).Trim <> "" Then
                            nSectText = Utilities.GetLocalizedString("T0634") & Utilities.GetLocalizedString("X047") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Equipment(0).Trim
                        ElseIf PoolSettings.SecondaryProfile.Equipment(1).Trim <> "" Then
                            nSectText = Utilities.GetLocalizedString("T0634") & Utilities.GetLocalizedString("X047") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Equipment(1).Trim
                        End If
                        e.Graphics.MeasureString(nSectText, fontbody, nPageHeight)
                        sngStartY1 = sngStartY1 + fontbody.Height * sngFactor
                        e.Graphics.DrawString(nSectText, fontbody, kBrush(9), (nPageHeight + iMarginLeft + iMarginRight) / 2, sngStartY1, fmtHeader2)
                        sngFactor = 1
                    End If

                    If PoolSettings.SecondaryProfile.Manufacturer.Trim <> "" Then
                        nSectText = Utilities.GetLocalizedString("T0636") & Utilities.GetLocalizedString("X047") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Manufacturer.Trim
                        e.Graphics.MeasureString(nSectText, fontbody, nPageHeight)
                        sngStartY1 = sngStartY1 + fontbody.Height * sngFactor
                        e.Graphics.DrawString(nSectText, fontbody, kBrush(10), (nPageHeight + iMarginLeft + iMarginRight) / 2, sngStartY1, fmtHeader2)
                        sngFactor = 1
                    End If
                    If PoolSettings.SecondaryProfile.Serial.Trim <> "" Then
                        nSectText = Utilities.GetLocalizedString("T0638") & Utilities.GetLocalizedString("X047") & PoolSettings.SpaceText & PoolSettings.SecondaryProfile.Serial.Trim
                        e.Graphics.MeasureString(nSectText, fontbody, nPageHeight)
                        sngStartY1 = sngStartY1 + fontbody.Height * sngFactor
                        e.Graphics.DrawString(nSectText, fontbody, kBrush(11), (nPageHeight + iMarginLeft + iMarginRight) / 2, sngStartY1, fmtHeader2)
                        sngFactor = 1
                    End If

                    ' The Installer line uses bold at HeadingSize; its height also sets the gap
                    ' after the header.
                    Dim fontnote As New Font(PoolSettings.CurrentOptions.Heading, PoolSettings.CurrentOptions.HeadingSize, FontStyle.Bold)
                    If PoolSettings.SecondaryProfile.Installer.Trim <> "" Then
                        ' The step before Installer depends on its vbCr count: none gives 1.3, one
                        ' gives 1.9, two or more give 2.6, so the taller centred block clears the
                        ' line above.
                        nPos = InStr(PoolSettings.SecondaryProfile.Installer.Trim, vbCr)
                        If nPos > 0 Then
                            sngFactor = 1.9
                            nPos = nPos + 1
                            nPos = InStr(nPos, PoolSettings.SecondaryProfile.Installer.Trim, vbCr)
                            If nPos > 0 Then
                                sngFactor = 2.6
                            End If
                        Else
                            sngFactor = 1.3
                        End If
                        nSectText = PoolSettings.SecondaryProfile.Installer.Trim
                        e.Graphics.MeasureString(nSectText, fontnote, nPageHeight)
                        sngStartY1 = sngStartY1 + fontnote.Height * sngFactor
                        e.Graphics.DrawString(nSectText, fontnote, kBrush(12), (nPageHeight + iMarginLeft + iMarginRight) / 2, sngStartY1, fmtHeader2)
                        sngFactor = 1
                    End If

                    ' Adds a gap of one note-font line, scaled by whatever sngFactor remains, plus
                    ' 50, so the body starts below the header.
                    sngStartY1 = sngStartY1 + (fontnote.Height * sngFactor + 50)
                    fontheader.Dispose()
                    fontbody.Dispose()
                    fontnote.Dispose()
                Catch
                End Try
                ' An exception while drawing the header is dropped by the empty Catch, and the
                ' body then starts from the sngStartY1 reached so far.
                fontheader2.Dispose()
                brushStamp.Dispose()

            End If
        End If

        ' Pages after the first, and any page without a header, start the body at the stored top
        ' margin TitleWidth.
        If PoolSettings.LastSaveTicks > 1 Or Not PoolSettings.CurrentOptions.ShowHistory Then
            sngStartY1 = PoolSettings.CurrentOptions.TitleWidth  ' no header
        End If
        '--------------------
        Dim iCharactersInLine As Integer
        Dim iLinesFilled As Integer

        Dim stringFmt As New StringFormat(StringFormatFlags.LineLimit)
        Dim fntText As Object       ' font for text
        ' Body font from Version and VersionSize, bold when ShowTitle is True, matching the font
        ' saved by FontButton_Click.
        If Not PoolSettings.CurrentOptions.ShowTitle Then
            fntText = New Font(PoolSettings.CurrentOptions.Version, PoolSettings.CurrentOptions.VersionSize, FontStyle.Regular)
        Else
            fntText = New Font(PoolSettings.CurrentOptions.Version, PoolSettings.CurrentOptions.VersionSize, FontStyle.Bold)
        End If
        '--------------------
        ' settings (current page) to continue printing
        With CustomerPrintDocument.DefaultPageSettings

            ' The document's Margins.Top is overwritten with the body start, and the extents are
            ' recomputed from it. The change stays in DefaultPageSettings, so the next page's
            ' first calculation sees it; pages after the first set it back to TitleWidth. Portrait
            ' takes the vertical extent from PaperSize.Height, landscape from PaperSize.Width.
            If Not .Landscape Then
                .Margins.Top = sngStartY1
                nPageWidth = .PaperSize.Height - .Margins.Top - .Margins.Bottom
                nPageHeight = .PaperSize.Width - .Margins.Left - .Margins.Right
                iMarginLeft = .Margins.Left
                iMarginRight = .Margins.Right
                iMarginTop = .Margins.Top
            Else
                ' start after header with rest of printtext
                .Margins.Top = sngStartY1
                nPageWidth = .PaperSize.Width - .Margins.Top - .Margins.Bottom
                nPageHeight = .PaperSize.Height - .Margins.Left - .Margins.Right
                iMarginLeft = .Margins.Left
                iMarginRight = .Margins.Right
                iMarginTop = .Margins.Top
            End If
        End With

        ' Body box: left and top margins as origin, horizontal extent as width, vertical extent as
        ' height.
        rctfLocn1 = New RectangleF(iMarginLeft, iMarginTop, nPageHeight, nPageWidth)

        ' With StringFormatFlags.LineLimit, MeasureString counts only the characters on lines that
        ' fit completely in the box, so no line is cut across two pages. Mid is 1-based, hence
        ' TextPointer + 1 for the first unread character, and DrawString then draws exactly that
        ' many characters.
        e.Graphics.MeasureString( _
                Mid(sPrintTrace, TextPointer + 1), _
                DirectCast(fntText, Font), _
                New SizeF(nPageHeight, nPageWidth), _
                stringFmt, _
                iCharactersInLine, _
                iLinesFilled)
        e.Graphics.DrawString( _
                Mid(sPrintTrace, TextPointer + 1, iCharactersInLine), _
                DirectCast(fntText, Font), _
                System.Drawing.Brushes.Black, _
                rctfLocn1, _
                stringFmt)
        '-------------------
        ' possibility to continue printing on next page?
        DirectCast(fntText, Font).Dispose()
        ' Example: a 5,000-character report where 1,800 fit on page 1 leaves TextPointer at 1,800
        ' and requests a second page, which draws from character 1,801. An empty report fits at
        ' once, so one page is printed with HasMorePages False.
        TextPointer = TextPointer + iCharactersInLine
        If TextPointer < sPrintTrace.Length Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
            TextPointer = 0
        End If

    End Sub

End Class
