' Finds the photometer on a serial port, receives one block of text, parses its measurement
' records and lets the user review, edit and store them. ConnectTimer probes ports with AT
' commands, ReceiveProgressTimer and ReadTimer wait until the byte count stops growing,
' analyze_data_and_save extracts records not yet in file 2, and read_results groups them by sample
' into grid rows. Saving writes raw records to file 2, grid rows to file 3 and counters to file 1.
' Grid row indexes must match results_from_PC indexes, and several loops overwrite
' PoolSettings.SelectedRowIndex and SelectedColumnIndex by using them as counters.
Option Explicit On
Imports System.IO.Ports

Public Class PhotometerForm

    ''' <summary>
    ''' Holds the whole transfer as one string, filled by ReadTimer_Tick and then scanned by
    ''' analyze_data_and_save; every position into it is 1-based, as InStr and Mid expect.
    ''' </summary>
    Private RECEIVE_DATA As String = ""                         'The string/data that is read from the COM-Port
    ''' <summary>
    ''' The transfer is treated as finished when two consecutive ReadTimer ticks see this same byte
    ''' count.
    ''' </summary>
    Private lastVal As Integer                                  'To check, if the last read value count is still the same after a delay
    ''' <summary>
    ''' Row k holds an inclusive low code in column 0 and high code in column 1; rows 0 to 2 are
    ''' chlorine codes and rows 3 to 7 each map to one grid parameter in read_results. A code
    ''' outside every row makes analyze_data_and_save drop the record.
    ''' </summary>
    Private fixedRanges(,) As Integer                           '2-dim Array with ranges for the different reading values from the photometer
    Private max_fixed_Range As Integer
    ''' <summary>
    ''' Counts ReceiveProgressTimer ticks; its remainder by 7 sets how many dots are shown.
    ''' </summary>
    Private tick_counter As Integer

    ''' <summary>
    ''' The per-record arrays below are grown with ReDim Preserve to count_results and filled from
    ''' index 1, so index 0 stays unused; count_results counts the accepted records of the current
    ''' transfer.
    ''' </summary>
    Private temp_results() As String
    Private count_results As Long
    Private test_ref_no() As String
    Private test_res_bytes() As String
    Private dest_series() As String
    Private test_names() As String
    Private free_cl() As String
    Private test_names_tot() As String
    Private tot_cl() As String
    Private acid_demand() As String
    Private bromine() As String

    ''' <summary>
    ''' Set while parsing a chlorine record whose value line is not followed directly by the record
    ''' separator, meaning a second value appears two lines further down; cleared after every
    ''' accepted record.
    ''' </summary>
    Private receivedZeros As Boolean = False
    ''' <summary>
    ''' Upper index of results after a parse, or -1 when nothing new was found; read_results loops
    ''' up to it.
    ''' </summary>
    Private last_result_index As Integer = -1

    ''' <summary>
    ''' results holds one entry per new measurement not already in file 2; results_from_PC holds one
    ''' grouped entry per sample and is indexed exactly like the grid rows.
    ''' </summary>
    Private results() As PoolSettings.TestSession
    Private results_from_PC() As PoolSettings.TestResults
    ''' <summary>
    ''' Searched from index 1 to maxHardUnits against each hardness value line; index 0 is unused.
    ''' </summary>
    Private hardness_units() As String
    Private maxHardUnits As Integer

    ''' <summary>
    ''' True once the grid content was saved or replaced by a history view; while it is False,
    ''' closing the form asks whether to save.
    ''' </summary>
    Private changesMade As Boolean


    Public Sub New()
        InitializeComponent()
    End Sub

    'Transform hardness units
    Private Function transform_from_to(temp As String, inUnit As String) As String
        ' Turns a hardness value tagged with one of the hardness_units into a whole number by
        ' dividing by that unit's factor, e.g. 10 tagged with hardness_units(1) gives 10 / 0.056 =
        ' 178.57, formatted as 179. Text that fails conversion, or a unit not in the list, comes
        ' back unchanged.
        Dim runVal_primary As Decimal
        Try
            ' ReplaceConfiguredSeparator runs before CDec; any conversion failure returns the
            ' original text instead of raising an error to the parser.
            runVal_primary = CDec(Utilities.ReplaceConfiguredSeparator(temp))
        Catch
            Return temp
        End Try
        ' The callers pass an element of hardness_units itself, so one of the Case branches
        ' matches exactly; index 0 is never compared.
        Select Case inUnit
            Case hardness_units(1)
                Return Format(runVal_primary / 0.056, "0")
            Case hardness_units(2)
                Return Format(runVal_primary / 0.1, "0")
            Case hardness_units(3)
                Return Format(runVal_primary / 0.067, "0")
            Case hardness_units(4)
                Return Format(runVal_primary / 0.058, "0")
            Case Else
                Return temp
        End Select
    End Function

    ''' <summary>
    ''' Parses RECEIVE_DATA into records. Each record is a code line, two skipped lines, an optional
    ''' line skipped when it is not a date, the date line, a test number line, a series line and a
    ''' value line, plus a total-chlorine line two lines lower for some chlorine codes. The first
    ''' record follows the first CR LF LF, later ones each eight-character separator. Every accepted
    ''' record passes through PoolSettings.CurrentSession, is compared with all stored records in
    ''' file 2 and, if new, is appended to results. Any exception stops the whole parse with message
    ''' M117.
    ''' </summary>
    Private Sub analyze_data_and_save()

        Dim temp_rec As PoolSettings.TestSession
        Dim resVal As String
        Dim acceptedResult As Boolean
        Dim found_stars As Boolean
        Dim var_for_hard As String
        Dim datestr As String
        Dim free_c As String
        Dim runVal As String
        Dim tot_c As String
        Dim zero_replace As String
        Dim has_asterisk As Boolean
        Dim pointer As Integer = 1
        Dim found_pos As Integer
        Dim increase_nr_new_results As Integer
        Dim helphelp As Integer
        Dim nr_of_tests As Long
        Dim i As Integer
        Dim is_already As Boolean
        Dim datestring_temp_var As String
        Dim dateString_temp As String

        resVal = ""
        acceptedResult = False
        zero_replace = ""
        runVal = ""
        var_for_hard = ""
        tot_c = ""
        free_c = ""
        has_asterisk = False
        ' Index of the last entry appended to results; it stays -1 when every record was rejected
        ' or already stored, which leads to message M115.
        Dim new_index As Integer = -1
        ' Snapshot of the stored test count; the duplicate check reads file 2 records 1 to this
        ' number, and only Save_all_results raises it, after the user saves.
        nr_of_tests = PoolSettings.CurrentCounters.TestCount
        found_stars = False

        ' Each parse starts from an empty result list so read_results never sees entries from an
        ' earlier transfer.
        ReDim results(0)
        last_result_index = -1

        Try
            count_results = 0

            ' If no CR LF LF exists, found_pos is 0 and pointer becomes 3; the first record is
            ' still tried from there, but the record loop below is skipped because it requires
            ' found_pos greater than 0.
            found_pos = InStr(pointer, RECEIVE_DATA, Chr(13) & Chr(10) & Chr(10))
            pointer = found_pos + 3

            '
            'GET TEST RESULT
            '
            For i = pointer To pointer + 6
                ' Collects the digits among the seven characters starting at pointer as the test
                ' code, ignoring spaces and other characters, e.g. a window holding space, 1, 0, 3
                ' and spaces gives 103. When no digit is present, CInt fails and the outer Catch
                ' ends the parse.
                If Asc(Mid(RECEIVE_DATA, i, 1)) >= 48 And Asc(Mid(RECEIVE_DATA, i, 1)) <= 57 Then
                    resVal = resVal & Mid(RECEIVE_DATA, i, 1)
                End If
            Next

            ' A code is accepted only inside one of the fixedRanges rows, e.g. 110 falls in row 2
            ' (110 to 111), while 105 matches no row and the record is skipped.
            For i = 0 To max_fixed_Range
                If CInt(resVal) >= fixedRanges(i, 0) And CInt(resVal) <= fixedRanges(i, 1) Then
                    acceptedResult = True
                    Exit For
                End If
            Next

            If Not acceptedResult Then
                resVal = ""
            Else
                ' acceptedResult is reused for every later record, so it is cleared here once this
                ' record is accepted.
                If acceptedResult Then acceptedResult = False

                count_results = count_results + 1

                ' All per-record arrays grow by one slot per accepted record, so count_results
                ' indexes the same record in each of them.
                ReDim Preserve temp_results(count_results)
                temp_results(count_results) = resVal
                resVal = ""

                '
                'GET DATE AND 'interpret' date/time
                '
                increase_nr_new_results = pointer
                ' Starting inside the code line, three CR LF searches leave the position at the
                ' start of the fourth line of the record.
                For i = 1 To 3
                    increase_nr_new_results = InStr(increase_nr_new_results, RECEIVE_DATA, Chr(13) & Chr(10))
                    increase_nr_new_results = increase_nr_new_results + 2
                Next

                ' Only probes whether this line, minus its first two characters, becomes a date
                ' once 20 is prefixed and dashes turn into slashes; the formatted text is not
                ' kept. On failure the Catch moves one line down, so the statements below read the
                ' date from the next line instead.
                Try
                    datestring_temp_var = ""
                    dateString_temp = ""
                    helphelp = increase_nr_new_results + 2
                    helphelp = InStr(helphelp, RECEIVE_DATA, Chr(13) & Chr(10))
                    datestring_temp_var = Mid(RECEIVE_DATA, increase_nr_new_results + 2, helphelp - (increase_nr_new_results + 2))
                    dateString_temp = "20" & datestring_temp_var.Replace("-", "/")
                    dateString_temp = Format(CType(dateString_temp, Date), "ddd, dd MMM yyyy H:mm:ss")

                Catch ex As Exception
                    increase_nr_new_results = InStr(increase_nr_new_results, RECEIVE_DATA, Chr(13) & Chr(10))
                    increase_nr_new_results = increase_nr_new_results + 2
                End Try

                ' Reads the date line from its third character to its line end; datestr gets the
                ' same 20 prefix and slash form and is converted by CDate below, which throws into
                ' the outer Catch if it still does not parse.
                helphelp = increase_nr_new_results + 2
                helphelp = InStr(helphelp, RECEIVE_DATA, Chr(13) & Chr(10))

                ReDim Preserve test_ref_no(count_results)
                test_ref_no(count_results) = Mid(RECEIVE_DATA, increase_nr_new_results + 2, helphelp - (increase_nr_new_results + 2))
                datestr = "20" & test_ref_no(count_results).Replace("-", "/")

                '
                'GET TEST NUMBER
                '
                increase_nr_new_results = helphelp
                helphelp = increase_nr_new_results + 2
                helphelp = InStr(helphelp, RECEIVE_DATA, Chr(13) & Chr(10))

                ReDim Preserve test_res_bytes(count_results)
                ' Keeps only the trailing run of digits of the test number line, scanning
                ' backwards and stopping at the first non-digit, e.g. No.0042 gives 0042.
                zero_replace = Mid(RECEIVE_DATA, increase_nr_new_results + 2, helphelp - (increase_nr_new_results + 2))
                For i = zero_replace.Length To 1 Step -1
                    If Asc(Mid(zero_replace, i, 1)) >= 48 And Asc(Mid(zero_replace, i, 1)) <= 57 Then
                        runVal = Mid(zero_replace, i, 1) & runVal
                    Else
                        Exit For
                    End If
                Next
                test_res_bytes(count_results) = runVal
                zero_replace = ""
                runVal = ""

                '
                'GET SERIES NUMBER
                '
                increase_nr_new_results = helphelp + 2
                helphelp = increase_nr_new_results + 2
                helphelp = InStr(helphelp, RECEIVE_DATA, Chr(13) & Chr(10))

                ReDim Preserve dest_series(count_results)
                ' All digits of the series line after its first two characters are joined wherever
                ' they stand, e.g. a line ending in 12 03 gives 1203; this becomes the sample
                ' number that read_results splits into customer and pool.
                var_for_hard = Mid(RECEIVE_DATA, increase_nr_new_results + 2, helphelp - (increase_nr_new_results + 2))
                For i = 1 To var_for_hard.Length
                    If Asc(Mid(var_for_hard, i, 1)) >= 48 And Asc(Mid(var_for_hard, i, 1)) <= 57 Then
                        runVal = runVal & Mid(var_for_hard, i, 1)
                    End If
                Next
                dest_series(count_results) = runVal
                runVal = ""

                '
                'GET TEST RESULTS
                '
                increase_nr_new_results = helphelp + 2
                helphelp = InStr(increase_nr_new_results, RECEIVE_DATA, Chr(13) & Chr(10))
                ' helphelp marks the end of the value line. For codes 100, 101, 103, 110 and 111,
                ' if the record separator does not start exactly there, the record carries a
                ' second value and receivedZeros sends parsing into the total-chlorine branch.
                If Not (Mid(RECEIVE_DATA, helphelp, 8) = Chr(13) & Chr(10) & Chr(13) & Chr(10) & Chr(10) & Chr(13) & Chr(10) & Chr(10)) And (temp_results(count_results) = "100" Or temp_results(count_results) = "101" Or temp_results(count_results) = "103" Or temp_results(count_results) = "110" Or temp_results(count_results) = "111") Then
                    receivedZeros = True
                End If

                ReDim Preserve test_names(count_results)
                ReDim Preserve free_cl(count_results)
                ReDim Preserve test_names_tot(count_results)
                ReDim Preserve tot_cl(count_results)

                ' The value scan skips leading spaces, then takes digits and dots up to the first
                ' other character, e.g. two spaces then 0.45 mg/l gives 0.45 and leaves i on the
                ' following space. has_asterisk only marks that the first non-space character was
                ' reached.
                tot_c = Mid(RECEIVE_DATA, increase_nr_new_results, helphelp - increase_nr_new_results)
                test_names(count_results) = tot_c
                For i = 1 To tot_c.Length
                    If Asc(Mid(tot_c, i, 1)) <> 32 Or has_asterisk Then
                        has_asterisk = True
                        If Asc(Mid(tot_c, i, 1)) >= 48 And Asc(Mid(tot_c, i, 1)) <= 57 Or Asc(Mid(tot_c, i, 1)) = 46 Then
                            free_c &= Mid(tot_c, i, 1)
                        Else
                            Exit For
                        End If
                    End If
                Next

                '
                'SEARCH FOR HARDNESS UNIT
                '
                If temp_results(count_results) = "30" Or temp_results(count_results) = "31" Or temp_results(count_results) = "190" Or temp_results(count_results) = "191" Then
                    ' For codes 30, 31, 190 and 191 the first hardness unit tag found anywhere in
                    ' the value line decides the conversion in transform_from_to; a line without
                    ' any tag keeps the number as read.
                    For unit_nr As Integer = 1 To maxHardUnits
                        If InStr(tot_c, hardness_units(unit_nr)) > 0 Then
                            free_c = transform_from_to(free_c, hardness_units(unit_nr))
                            Exit For
                        End If
                    Next
                End If

                ' For a single-value chlorine record whose number scan stopped early, i skips over
                ' the next token; if the three characters after the following space are ges or
                ' tot, the value is stored as total chlorine. Example: 0.45 mg/l tot stops at the
                ' space at position 5, skips to the space at 10 and finds tot at 11.
                If (temp_results(count_results) = "100" Or temp_results(count_results) = "101" Or temp_results(count_results) = "103" Or temp_results(count_results) = "110" Or temp_results(count_results) = "111") And Not receivedZeros AndAlso i < tot_c.Length + 1 Then
                    Do
                        i = i + 1
                    Loop While i <= tot_c.Length AndAlso Asc(Mid(tot_c, i, 1)) <> 32

                    If i <= tot_c.Length - 3 AndAlso (Mid(tot_c, i + 1, 3) = "ges" Or Mid(tot_c, i + 1, 3) = "tot") Then
                        found_stars = True
                    End If
                End If

                ' An empty value becomes PoolSettings.CompanyName, the same text that
                ' ResultsGrid_CellEndEdit and ShowAllSeriesButton_Click leave in place when it
                ' fails numeric conversion.
                If free_c = "" Then
                    free_c = PoolSettings.CompanyName
                End If
                ' A single-value record fills either free_cl or tot_cl and leaves the other slot
                ' Nothing; a two-value record fills free_cl from this line and tot_cl from the
                ' lower line.
                If Not receivedZeros Then
                    If found_stars Then
                        tot_cl(count_results) = free_c
                        found_stars = False
                    Else
                        free_cl(count_results) = free_c
                    End If
                Else
                    free_cl(count_results) = free_c

                    '
                    'HERE WE ARE LOOKING FOR TOTAL CL VALUE
                    '
                    increase_nr_new_results = helphelp + 2
                    ' The two line-end searches skip the line right after the free value and land
                    ' on the next one, which holds the total value and is parsed with the same
                    ' leading-space and digit rule.
                    helphelp = InStr(increase_nr_new_results, RECEIVE_DATA, Chr(13) & Chr(10))

                    increase_nr_new_results = helphelp + 2
                    helphelp = InStr(increase_nr_new_results, RECEIVE_DATA, Chr(13) & Chr(10))

                    tot_c = Mid(RECEIVE_DATA, increase_nr_new_results, helphelp - increase_nr_new_results)
                    test_names_tot(count_results) = tot_c
                    has_asterisk = False
                    free_c = ""
                    For i = 1 To tot_c.Length
                        If Asc(Mid(tot_c, i, 1)) <> 32 Or has_asterisk Then
                            has_asterisk = True
                            If Asc(Mid(tot_c, i, 1)) >= 48 And Asc(Mid(tot_c, i, 1)) <= 57 Or Asc(Mid(tot_c, i, 1)) = 46 Then
                                free_c = free_c & Mid(tot_c, i, 1)
                            Else
                                Exit For
                            End If
                        End If
                    Next

                    If free_c = "" Then
                        free_c = PoolSettings.CompanyName
                    End If
                    tot_cl(count_results) = free_c
                End If
                ' Per-record flags are cleared so the next record starts unflagged; found_stars is
                ' cleared where it is consumed.
                free_c = ""
                has_asterisk = False
                receivedZeros = False

                ' An empty series becomes 0 so CInt succeeds; read_results then shows that sample
                ' as customer 0.
                If dest_series(count_results).Trim() = "" Then dest_series(count_results) = "0"

                ' CurrentSession serves as a shared scratch record: SampleCount receives the
                ' series, Duration the test code, TestedOn the date, Tester the free or single
                ' value and Comment the total value. read_results and the duplicate check read
                ' these fields with the same meaning.
                PoolSettings.CurrentSession.SampleCount = CInt(dest_series(count_results))
                PoolSettings.CurrentSession.Duration = CInt(temp_results(count_results))
                PoolSettings.CurrentSession.TestedOn = CDate(datestr)
                PoolSettings.CurrentSession.Tester = free_cl(count_results)
                PoolSettings.CurrentSession.Comment = tot_cl(count_results)

                temp_rec = Nothing
                is_already = False
                ' Linear scan of the stored test records in file number 2, which must be open for
                ' random access with this record type; a record counts as already stored only when
                ' all five fields match, so reading the same instrument memory again adds nothing.
                For i = 1 To CInt(nr_of_tests)
                    FileGet(2, temp_rec, i)
                    If PoolSettings.CurrentSession.SampleCount = temp_rec.SampleCount And PoolSettings.CurrentSession.TestedOn = temp_rec.TestedOn And PoolSettings.CurrentSession.Duration = temp_rec.Duration And PoolSettings.CurrentSession.Tester = temp_rec.Tester And PoolSettings.CurrentSession.Comment = temp_rec.Comment Then
                        is_already = True
                        Exit For
                    End If
                Next

                ' IsComplete is not assigned here; read_results treats its False value as a record
                ' that is not yet grouped.
                If Not is_already Then
                    new_index = new_index + 1
                    ReDim Preserve results(new_index)
                    results(new_index).SampleCount = PoolSettings.CurrentSession.SampleCount
                    results(new_index).TestedOn = PoolSettings.CurrentSession.TestedOn
                    results(new_index).Duration = PoolSettings.CurrentSession.Duration
                    results(new_index).Tester = PoolSettings.CurrentSession.Tester
                    results(new_index).Comment = PoolSettings.CurrentSession.Comment
                End If
            End If

            ' Each later record starts after the separator CR LF CR LF LF CR LF LF. pointer lands
            ' on its last character, so the next InStr from there cannot find the same separator
            ' again, and the line feed inside the seven-character code window is dropped by the
            ' digit filter.
            Do While found_pos > 0

                found_pos = InStr(pointer, RECEIVE_DATA, Chr(13) & Chr(10) & Chr(13) & Chr(10) & Chr(10) & Chr(13) & Chr(10) & Chr(10))
                If found_pos = 0 Then Exit Do
                pointer = found_pos + 7
                ' A separator within the last few characters has no record after it, so parsing
                ' ends there.
                If pointer + 5 >= RECEIVE_DATA.Length Then
                    Exit Do
                End If

                '
                'GET TEST RESULT
                '
                For i = pointer To pointer + 6
                    If Asc(Mid(RECEIVE_DATA, i, 1)) >= 48 And Asc(Mid(RECEIVE_DATA, i, 1)) <= 57 Then
                        resVal = resVal & Mid(RECEIVE_DATA, i, 1)
                    End If
                Next

                For i = 0 To max_fixed_Range
                    If CInt(resVal) >= fixedRanges(i, 0) And CInt(resVal) <= fixedRanges(i, 1) Then
                        acceptedResult = True
                        Exit For
                    End If
                Next

                If Not acceptedResult Then
                    resVal = ""
                Else
                    If acceptedResult Then acceptedResult = False

                    count_results = count_results + 1

                    ReDim Preserve temp_results(count_results)
                    temp_results(count_results) = resVal
                    resVal = ""

                    '
                    'GET DATE AND 'interpret' date/time
                    '
                    increase_nr_new_results = pointer
                    ' From here each record is read exactly as the first one; only resVal and
                    ' acceptedResult carry over between iterations, and both are reset on every
                    ' path.
                    For i = 1 To 3
                        increase_nr_new_results = InStr(increase_nr_new_results, RECEIVE_DATA, Chr(13) & Chr(10))
                        increase_nr_new_results = increase_nr_new_results + 2
                    Next

                    Try
                        datestring_temp_var = ""
                        dateString_temp = ""
                        helphelp = increase_nr_new_results + 2
                        helphelp = InStr(helphelp, RECEIVE_DATA, Chr(13) & Chr(10))
                        datestring_temp_var = Mid(RECEIVE_DATA, increase_nr_new_results + 2, helphelp - (increase_nr_new_results + 2))
                        dateString_temp = "20" & datestring_temp_var.Replace("-", "/")
                        dateString_temp = Format(CType(dateString_temp, Date), "ddd, dd MMM yyyy H:mm:ss")

                    Catch ex As Exception
                        increase_nr_new_results = InStr(increase_nr_new_results, RECEIVE_DATA, Chr(13) & Chr(10))
                        increase_nr_new_results = increase_nr_new_results + 2
                    End Try

                    helphelp = increase_nr_new_results + 2
                    helphelp = InStr(helphelp, RECEIVE_DATA, Chr(13) & Chr(10))

                    ReDim Preserve test_ref_no(count_results)
                    test_ref_no(count_results) = Mid(RECEIVE_DATA, increase_nr_new_results + 2, helphelp - (increase_nr_new_results + 2))
                    datestr = "20" & test_ref_no(count_results).Replace("-", "/")

                    '
                    'GET TEST NUMBER
                    '
                    increase_nr_new_results = helphelp
                    helphelp = increase_nr_new_results + 2
                    helphelp = InStr(helphelp, RECEIVE_DATA, Chr(13) & Chr(10))

                    ReDim Preserve test_res_bytes(count_results)
                    zero_replace = Mid(RECEIVE_DATA, increase_nr_new_results + 2, helphelp - (increase_nr_new_results + 2))
                    For i = zero_replace.Length To 1 Step -1
                        If Asc(Mid(zero_replace, i, 1)) >= 48 And Asc(Mid(zero_replace, i, 1)) <= 57 Then
                            runVal = Mid(zero_replace, i, 1) & runVal
                        Else
                            Exit For
                        End If
                    Next
                    test_res_bytes(count_results) = runVal
                    zero_replace = ""
                    runVal = ""

                    '
                    'GET SERIES NUMBER
                    '
                    increase_nr_new_results = helphelp + 2
                    helphelp = increase_nr_new_results + 2
                    helphelp = InStr(helphelp, RECEIVE_DATA, Chr(13) & Chr(10))

                    ReDim Preserve dest_series(count_results)
                    var_for_hard = Mid(RECEIVE_DATA, increase_nr_new_results + 2, helphelp - (increase_nr_new_results + 2))
                    For i = 1 To var_for_hard.Length
                        If Asc(Mid(var_for_hard, i, 1)) >= 48 And Asc(Mid(var_for_hard, i, 1)) <= 57 Then
                            runVal = runVal & Mid(var_for_hard, i, 1)
                        End If
                    Next
                    dest_series(count_results) = runVal
                    runVal = ""

                    '
                    'GET TEST RESULTS
                    '
                    increase_nr_new_results = helphelp + 2
                    helphelp = InStr(increase_nr_new_results, RECEIVE_DATA, Chr(13) & Chr(10))
                    ' The next separator search restarts from pointer, so the extra lines of a
                    ' two-value chlorine record simply lie before that separator and are passed
                    ' over.
                    If Not (Mid(RECEIVE_DATA, helphelp, 8) = Chr(13) & Chr(10) & Chr(13) & Chr(10) & Chr(10) & Chr(13) & Chr(10) & Chr(10)) And (temp_results(count_results) = "100" Or temp_results(count_results) = "101" Or temp_results(count_results) = "103" Or temp_results(count_results) = "110" Or temp_results(count_results) = "111") Then
                        receivedZeros = True
                    End If

                    ReDim Preserve test_names(count_results)
                    ReDim Preserve free_cl(count_results)
                    ReDim Preserve test_names_tot(count_results)
                    ReDim Preserve tot_cl(count_results)

                    tot_c = Mid(RECEIVE_DATA, increase_nr_new_results, helphelp - increase_nr_new_results)
                    test_names(count_results) = tot_c
                    For i = 1 To tot_c.Length
                        If Asc(Mid(tot_c, i, 1)) <> 32 Or has_asterisk Then
                            has_asterisk = True
                            If Asc(Mid(tot_c, i, 1)) >= 48 And Asc(Mid(tot_c, i, 1)) <= 57 Or Asc(Mid(tot_c, i, 1)) = 46 Then
                                free_c &= Mid(tot_c, i, 1)
                            Else
                                Exit For
                            End If
                        End If
                    Next

                    '
                    'SEARCH FOR HARDNESS UNIT
                    '
                    If temp_results(count_results) = "30" Or temp_results(count_results) = "31" Or temp_results(count_results) = "190" Or temp_results(count_results) = "191" Then
                        For unit_nr As Integer = 1 To maxHardUnits
                            If InStr(tot_c, hardness_units(unit_nr)) > 0 Then
                                free_c = transform_from_to(free_c, hardness_units(unit_nr))
                                Exit For
                            End If
                        Next
                    End If

                    If (temp_results(count_results) = "100" Or temp_results(count_results) = "101" Or temp_results(count_results) = "103" Or temp_results(count_results) = "110" Or temp_results(count_results) = "111") And Not receivedZeros AndAlso i < tot_c.Length + 1 Then
                        Do
                            i = i + 1
                        Loop While i <= tot_c.Length AndAlso Asc(Mid(tot_c, i, 1)) <> 32

                        If i <= tot_c.Length - 3 AndAlso (Mid(tot_c, i + 1, 3) = "ges" Or Mid(tot_c, i + 1, 3) = "tot") Then
                            found_stars = True
                        End If
                    End If

                    If free_c = "" Then
                        free_c = PoolSettings.CompanyName
                    End If
                    If Not receivedZeros Then
                        If found_stars Then
                            tot_cl(count_results) = free_c
                            found_stars = False
                        Else
                            free_cl(count_results) = free_c
                        End If
                    Else
                        free_cl(count_results) = free_c

                        '
                        'HERE WE ARE LOOKING FOR TOTAL CL VALUE
                        '
                        increase_nr_new_results = helphelp + 2
                        helphelp = InStr(increase_nr_new_results, RECEIVE_DATA, Chr(13) & Chr(10))

                        increase_nr_new_results = helphelp + 2
                        helphelp = InStr(increase_nr_new_results, RECEIVE_DATA, Chr(13) & Chr(10))

                        tot_c = Mid(RECEIVE_DATA, increase_nr_new_results, helphelp - increase_nr_new_results)
                        test_names_tot(count_results) = tot_c
                        has_asterisk = False
                        free_c = ""
                        For i = 1 To tot_c.Length
                            If Asc(Mid(tot_c, i, 1)) <> 32 Or has_asterisk Then
                                has_asterisk = True
                                If Asc(Mid(tot_c, i, 1)) >= 48 And Asc(Mid(tot_c, i, 1)) <= 57 Or Asc(Mid(tot_c, i, 1)) = 46 Then
                                    free_c = free_c & Mid(tot_c, i, 1)
                                Else
                                    Exit For
                                End If
                            End If
                        Next

                        If free_c = "" Then
                            free_c = PoolSettings.CompanyName
                        End If
                        tot_cl(count_results) = free_c
                    End If
                    free_c = ""
                    has_asterisk = False
                    receivedZeros = False

                    If dest_series(count_results).Trim() = "" Then dest_series(count_results) = "0"

                    PoolSettings.CurrentSession.SampleCount = CInt(dest_series(count_results))
                    PoolSettings.CurrentSession.Duration = CInt(temp_results(count_results))
                    PoolSettings.CurrentSession.TestedOn = CDate(datestr)
                    PoolSettings.CurrentSession.Tester = free_cl(count_results)
                    PoolSettings.CurrentSession.Comment = tot_cl(count_results)

                    is_already = False
                    ' The comparison covers stored records in file 2 only; records earlier in the
                    ' same transfer are not part of it.
                    For i = 1 To CInt(nr_of_tests)
                        FileGet(2, temp_rec, i)
                        If PoolSettings.CurrentSession.SampleCount = temp_rec.SampleCount And PoolSettings.CurrentSession.TestedOn = temp_rec.TestedOn And PoolSettings.CurrentSession.Duration = temp_rec.Duration And PoolSettings.CurrentSession.Tester = temp_rec.Tester And PoolSettings.CurrentSession.Comment = temp_rec.Comment Then
                            is_already = True
                            Exit For
                        End If
                    Next

                    If Not is_already Then
                        new_index = new_index + 1
                        ReDim Preserve results(new_index)
                        results(new_index).SampleCount = PoolSettings.CurrentSession.SampleCount
                        results(new_index).TestedOn = PoolSettings.CurrentSession.TestedOn
                        results(new_index).Duration = PoolSettings.CurrentSession.Duration
                        results(new_index).Tester = PoolSettings.CurrentSession.Tester
                        results(new_index).Comment = PoolSettings.CurrentSession.Comment
                    End If
                End If

            Loop

            ' With no new record, the wait form is closed if it exists, message M115 is shown and
            ' ReconnectTimer is started, which disposes this form on its next tick.
            If new_index = -1 Then
                If My.Forms.WaitForm.Created Then
                    My.Forms.WaitForm.Close()
                End If
                Utilities.CloseOpenForms()
                MessageBox.Show(Utilities.GetLocalizedString("M115"), Utilities.GetLocalizedString("M116"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                ReconnectTimer.Enabled = True
                Exit Sub
            End If

            ' changesMade becomes False so that closing the form now offers to save the freshly
            ' read rows.
            last_result_index = new_index
            read_results()
            changesMade = False

        Catch ex As Exception
            ' Any failure in parsing, CInt, CDate or file access lands here; nothing gathered so
            ' far is shown, and the form is disposed through ReconnectTimer.
            If My.Forms.WaitForm.Created Then
                My.Forms.WaitForm.Close()
            End If
            Utilities.CloseOpenForms()
            MessageBox.Show(Utilities.GetLocalizedString("M117"))
            ReconnectTimer.Enabled = True
            Exit Sub
        End Try

        ' Reached only after a successful parse with at least one new record, since both other
        ' paths exit early.
        SaveButton.Enabled = True
        DeleteButton.Enabled = True
        EditButton.Enabled = True

    End Sub

    ''' <summary>
    ''' Groups the new records into one grid row per sample, then checks each row against the
    ''' customer and profile files. A record not yet grouped becomes the anchor; every ungrouped
    ''' record with the same SampleCount and a TestedOn no later than the anchor's plus
    ''' PoolSettings.DefaultTimeout minutes joins it, and its test code decides which parameter it
    ''' fills.
    ''' </summary>
    Private Sub read_results()

        Dim pointer_on_result_field As Integer
        Dim formerDate As Date
        Dim formerTime As Date
        Dim temp_int As Integer
        Dim noWarning As Boolean

        pointer_on_result_field = -1
        ResultsGrid.Rows.Clear()

        ' SelectedRowIndex is the shared counter for anchors and SelectedColumnIndex for
        ' candidates; the candidate loop includes the anchor itself, which is how the anchor's own
        ' value is stored and its IsComplete set.
        For PoolSettings.SelectedRowIndex = 0 To last_result_index

            If Not results(PoolSettings.SelectedRowIndex).IsComplete Then
                pointer_on_result_field = pointer_on_result_field + 1
                ReDim Preserve results_from_PC(pointer_on_result_field)

                temp_int = results(PoolSettings.SelectedRowIndex).SampleCount
                formerDate = results(PoolSettings.SelectedRowIndex).TestedOn
                results_from_PC(pointer_on_result_field).Sample = temp_int
                For PoolSettings.SelectedColumnIndex = 0 To last_result_index
                    ' Only an upper time bound applies, so an ungrouped record later in the array
                    ' but earlier in time also joins. When two joined records fill the same
                    ' parameter, the later one in array order wins.
                    If results(PoolSettings.SelectedColumnIndex).SampleCount = temp_int And results(PoolSettings.SelectedColumnIndex).TestedOn <= formerDate.AddMinutes(PoolSettings.DefaultTimeout) And Not results(PoolSettings.SelectedColumnIndex).IsComplete Then
                        results(PoolSettings.SelectedColumnIndex).IsComplete = True
                        formerTime = results(PoolSettings.SelectedColumnIndex).TestedOn
                        ' Codes in fixedRanges rows 0 to 2 fill both chlorine fields, Free_Cl from
                        ' Tester and Tot_Cl from Comment, each with this record's time.
                        For i3 As Integer = 0 To 2
                            If results(PoolSettings.SelectedColumnIndex).Duration >= fixedRanges(i3, 0) And results(PoolSettings.SelectedColumnIndex).Duration <= fixedRanges(i3, 1) Then
                                results_from_PC(pointer_on_result_field).Values.Free_Cl_DateT = results(PoolSettings.SelectedColumnIndex).TestedOn
                                results_from_PC(pointer_on_result_field).Values.Free_Cl = results(PoolSettings.SelectedColumnIndex).Tester
                                results_from_PC(pointer_on_result_field).Values.Tot_Cl_DateT = results(PoolSettings.SelectedColumnIndex).TestedOn
                                results_from_PC(pointer_on_result_field).Values.Tot_Cl = results(PoolSettings.SelectedColumnIndex).Comment
                                Exit For
                            End If
                        Next
                        ' Rows 3 to 7 each fill one parameter from Tester, pH, Tot_Alk, Ca_Hard,
                        ' ICA and Bromine in that order, with the record time kept for the
                        ' tooltip.
                        If results(PoolSettings.SelectedColumnIndex).Duration >= fixedRanges(3, 0) And results(PoolSettings.SelectedColumnIndex).Duration <= fixedRanges(3, 1) Then
                            results_from_PC(pointer_on_result_field).Values.pH_DateT = results(PoolSettings.SelectedColumnIndex).TestedOn
                            results_from_PC(pointer_on_result_field).Values.pH = results(PoolSettings.SelectedColumnIndex).Tester
                        End If
                        If results(PoolSettings.SelectedColumnIndex).Duration >= fixedRanges(4, 0) And results(PoolSettings.SelectedColumnIndex).Duration <= fixedRanges(4, 1) Then
                            results_from_PC(pointer_on_result_field).Values.Tot_Alk_DateT = results(PoolSettings.SelectedColumnIndex).TestedOn
                            results_from_PC(pointer_on_result_field).Values.Tot_Alk = results(PoolSettings.SelectedColumnIndex).Tester
                        End If
                        If results(PoolSettings.SelectedColumnIndex).Duration >= fixedRanges(5, 0) And results(PoolSettings.SelectedColumnIndex).Duration <= fixedRanges(5, 1) Then
                            results_from_PC(pointer_on_result_field).Values.Ca_Hard_DateT = results(PoolSettings.SelectedColumnIndex).TestedOn
                            results_from_PC(pointer_on_result_field).Values.Ca_Hard = results(PoolSettings.SelectedColumnIndex).Tester
                        End If
                        If results(PoolSettings.SelectedColumnIndex).Duration >= fixedRanges(6, 0) And results(PoolSettings.SelectedColumnIndex).Duration <= fixedRanges(6, 1) Then
                            results_from_PC(pointer_on_result_field).Values.ICA_DateT = results(PoolSettings.SelectedColumnIndex).TestedOn
                            results_from_PC(pointer_on_result_field).Values.ICA = results(PoolSettings.SelectedColumnIndex).Tester
                        End If
                        If results(PoolSettings.SelectedColumnIndex).Duration >= fixedRanges(7, 0) And results(PoolSettings.SelectedColumnIndex).Duration <= fixedRanges(7, 1) Then
                            results_from_PC(pointer_on_result_field).Values.Bromine_DateT = results(PoolSettings.SelectedColumnIndex).TestedOn
                            results_from_PC(pointer_on_result_field).Values.Bromine = results(PoolSettings.SelectedColumnIndex).Tester
                        End If
                    End If
                Next

                ' The row time is the midpoint between the anchor time and the time of the last
                ' record joined in array order, e.g. anchor at t and last at t plus 6 minutes
                ' gives t plus 3 minutes; a lone record keeps its own time.
                Dim dif As TimeSpan = formerTime.Subtract(formerDate)
                Dim difSec As Int64 = CType(dif.TotalSeconds, Int64)
                Dim plusDifSer As Date = formerDate.AddSeconds(difSec / 2)

                results_from_PC(pointer_on_result_field).TestedOn = plusDifSer
            End If
        Next

        Dim rows_Count As Integer = 0
        Dim cust_nr As String
        Dim pool_nr As String
        Dim isOkCust As Boolean = False
        Dim isOkPool As Boolean = False
        Dim somthing_was_buggy As Boolean = False
        Dim has_to_add_0 As Boolean = False
        Dim Tmp_Customer As PoolSettings.CustomerRecord
        Dim new_pool As PoolSettings.CustomerProfile
        ' Each grouped sample gets the grid row with the same index, which save_in_DGV and
        ' DeleteButton_Click rely on.
        For i As Integer = 0 To pointer_on_result_field
            ResultsGrid.Rows.Add()
            rows_Count = rows_Count + 1

            temp_int = CType(results_from_PC(i).Sample.ToString, Integer)
            ' The last two digits of the sample number are the pool and the rest the customer,
            ' e.g. 1203 gives customer 12 and pool 3; fewer than three digits give customer 0 with
            ' the whole number as pool. That case and pool 0 both set has_to_add_0, which appends
            ' an extra note to the warning.
            If temp_int.ToString.Length >= 3 Then
                cust_nr = Mid(results_from_PC(i).Sample.ToString, 1, temp_int.ToString.Length - 2)
            Else
                cust_nr = "0"
                has_to_add_0 = True
            End If

            If temp_int.ToString.Length >= 3 Then
                pool_nr = Mid(results_from_PC(i).Sample.ToString, temp_int.ToString.Length - 1)
                If CType(pool_nr, Integer) = 0 Then
                    has_to_add_0 = True
                End If
            Else
                pool_nr = results_from_PC(i).Sample.ToString
                has_to_add_0 = True
            End If

            ' Searches customer records 1 to CustomerCount in file number 7 for this customer id
            ' with IsActive False; without a match the first four cells turn pink.
            For i2 As Integer = 1 To CType(PoolSettings.CurrentCounters.CustomerCount, Integer)
                FileGet(7, Tmp_Customer, i2)

                If Tmp_Customer.CustomerId = CType(cust_nr, Integer) And Not Tmp_Customer.IsActive Then
                    isOkCust = True
                    Exit For
                End If
            Next

            If Not isOkCust Then
                For i2 As Integer = 0 To 3
                    ResultsGrid.Item(i2, i).Style.BackColor = Color.Pink
                Next
                somthing_was_buggy = True
            End If

            ' The pool check runs only for a found customer and looks in file number 8 for the
            ' same id and pool number with IsActive False; without a match the cells turn pale
            ' green. Both colours later mark rows that save_in_DGV skips and that the save and
            ' close prompts warn about.
            If isOkCust Then
                For i2 As Integer = 1 To CType(PoolSettings.CurrentCounters.ProfileCount, Integer)
                    FileGet(8, new_pool, i2)

                    If new_pool.Id = CType(cust_nr, Integer) And new_pool.Number = CType(pool_nr, Integer) And Not new_pool.IsActive Then
                        isOkPool = True
                        Exit For
                    End If
                Next

                If Not isOkPool Then
                    For i2 As Integer = 0 To 3
                        ResultsGrid.Item(i2, i).Style.BackColor = Color.PaleGreen
                    Next
                    noWarning = True
                End If
            End If

            ' These two flags are per row; somthing_was_buggy and noWarning stay set for the whole
            ' grid and choose the message below.
            isOkCust = False
            isOkPool = False
            ResultsGrid.Rows(i).HeaderCell.Value = rows_Count.ToString

            ResultsGrid.Item(0, i).Value = CType(cust_nr, Integer)
            ResultsGrid.Item(1, i).Value = CType(pool_nr, Integer)
            ResultsGrid.Item(2, i).Value = results_from_PC(i).TestedOn.ToShortDateString
            ResultsGrid.Item(3, i).Value = results_from_PC(i).TestedOn.ToShortTimeString

            ' Each tooltip carries the time of the record that supplied the value; the cell itself
            ' is assigned even when the value is Nothing, leaving it blank.
            If results_from_PC(i).Values.Free_Cl IsNot Nothing Then
                ResultsGrid.Item(4, i).ToolTipText = CStr(results_from_PC(i).Values.Free_Cl_DateT)
            End If
            ResultsGrid.Item(4, i).Value = results_from_PC(i).Values.Free_Cl


            If results_from_PC(i).Values.Tot_Cl IsNot Nothing Then
                ResultsGrid.Item(5, i).ToolTipText = CStr(results_from_PC(i).Values.Tot_Cl_DateT)
            End If
            ResultsGrid.Item(5, i).Value = results_from_PC(i).Values.Tot_Cl

            ' Combined chlorine is total minus free. Dots become PoolSettings.ReportTitle so CType
            ' can parse, then the difference is formatted to two decimals and turned back to dots,
            ' e.g. free 0.45 and total 0.60 give 0.15. Nothing equals an empty string in Visual
            ' Basic comparisons, so missing values skip this, and text such as the CompanyName
            ' placeholder is ignored by the empty Catch.
            If results_from_PC(i).Values.Free_Cl <> "" And results_from_PC(i).Values.Tot_Cl <> "" Then
                Dim tempo_cl As String = Replace(results_from_PC(i).Values.Free_Cl, ".", PoolSettings.ReportTitle)
                Dim tempo_cltot As String = Replace(results_from_PC(i).Values.Tot_Cl, ".", PoolSettings.ReportTitle)
                Try
                    Dim FreeCl As Single = CType(tempo_cl, Single)
                    Dim TotCl As Single = CType(tempo_cltot, Single)

                    ResultsGrid.Item(6, i).Value = Replace(Format(TotCl - FreeCl, "0.00"), PoolSettings.ReportTitle, ".")
                Catch
                End Try
            End If

            If results_from_PC(i).Values.Bromine IsNot Nothing Then
                ResultsGrid.Item(7, i).ToolTipText = CStr(results_from_PC(i).Values.Bromine_DateT)
            End If
            ResultsGrid.Item(7, i).Value = results_from_PC(i).Values.Bromine

            If results_from_PC(i).Values.pH IsNot Nothing Then
                ResultsGrid.Item(8, i).ToolTipText = CStr(results_from_PC(i).Values.pH_DateT)
            End If
            ResultsGrid.Item(8, i).Value = results_from_PC(i).Values.pH

            If results_from_PC(i).Values.Tot_Alk IsNot Nothing Then
                ResultsGrid.Item(9, i).ToolTipText = CStr(results_from_PC(i).Values.Tot_Alk_DateT)
            End If
            ResultsGrid.Item(9, i).Value = results_from_PC(i).Values.Tot_Alk

            If results_from_PC(i).Values.Ca_Hard IsNot Nothing Then
                ResultsGrid.Item(10, i).ToolTipText = CStr(results_from_PC(i).Values.Ca_Hard_DateT)
            End If
            ResultsGrid.Item(10, i).Value = results_from_PC(i).Values.Ca_Hard

            If results_from_PC(i).Values.ICA IsNot Nothing Then
                ResultsGrid.Item(11, i).ToolTipText = CStr(results_from_PC(i).Values.ICA_DateT)
            End If
            ResultsGrid.Item(11, i).Value = results_from_PC(i).Values.ICA
        Next

        ' The extra note built from M325 and M326 is appended only when some row had a short
        ' sample number or pool 0.
        Dim extra_Msg As String = ""
        If has_to_add_0 Then
            extra_Msg = Chr(13) & Chr(10) & Chr(13) & Chr(10) & Utilities.GetLocalizedString("M325") & PoolSettings.SpaceText & Utilities.GetLocalizedString("M326", "|1", Application.ProductName)
        End If

        ' Three message variants exist: pink and pale green rows, pink only, or pale green only,
        ' each showing the matching legend labels; with no coloured row no message appears.
        If somthing_was_buggy And noWarning Then
            PinkLegend.Visible = True
            NoCustomerLabel.Visible = True
            LightGreenLegend.Visible = True
            NoPoolLabel.Visible = True
            Utilities.CloseOpenForms()
            MessageBox.Show(Utilities.GetLocalizedString("M118") & PoolSettings.SpaceText & Utilities.GetLocalizedString("M119") & Chr(13) & Chr(10) & Chr(13) & Chr(10) & Utilities.GetLocalizedString("M120") & Chr(13) & Chr(10) & Utilities.GetLocalizedString("M121") & Chr(13) & Chr(10) & Utilities.GetLocalizedString("M122") & Chr(13) & Chr(10) & Utilities.GetLocalizedString("M123") & PoolSettings.SpaceText & Utilities.GetLocalizedString("M124") & extra_Msg, Utilities.GetLocalizedString("M125"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        ElseIf somthing_was_buggy Then
            PinkLegend.Visible = True
            NoCustomerLabel.Visible = True
            Utilities.CloseOpenForms()
            MessageBox.Show(Utilities.GetLocalizedString("M126") & PoolSettings.SpaceText & Utilities.GetLocalizedString("M119") & Chr(13) & Chr(10) & Chr(13) & Chr(10) & Utilities.GetLocalizedString("M120") & Chr(13) & Chr(10) & Utilities.GetLocalizedString("M122") & Chr(13) & Chr(10) & Utilities.GetLocalizedString("M127") & PoolSettings.SpaceText & Utilities.GetLocalizedString("M124") & extra_Msg, Utilities.GetLocalizedString("M128"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        ElseIf noWarning Then
            LightGreenLegend.Visible = True
            NoPoolLabel.Visible = True
            Utilities.CloseOpenForms()
            MessageBox.Show(Utilities.GetLocalizedString("M129") & PoolSettings.SpaceText & Utilities.GetLocalizedString("M119") & Chr(13) & Chr(10) & Chr(13) & Chr(10) & Utilities.GetLocalizedString("M130") & Chr(13) & Chr(10) & Utilities.GetLocalizedString("M122") & Chr(13) & Chr(10) & Utilities.GetLocalizedString("M131") & PoolSettings.SpaceText & Utilities.GetLocalizedString("M124") & extra_Msg, Utilities.GetLocalizedString("M132"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        ' Saving stays possible even with coloured rows; SaveButton_Click asks before writing.
        SaveButton.Enabled = True


    End Sub

    ''' <summary>
    ''' Rebuilds results_from_PC from the grid at matching indexes and appends every row not
    ''' coloured pink or pale green as a new record in file number 3, then writes the counter record
    ''' to file number 1. Combined chlorine in column 6 is not stored.
    ''' </summary>
    Private Sub save_in_DGV()

        '
        'MOVE DATA IN THE GRID TO DIMMED STRUCTURE
        '
        Dim testVal As Single
        Dim res As String

        For PoolSettings.SelectedRowIndex = 0 To ResultsGrid.Rows.Count - 1
            ' Only column 0's colour is checked, which is enough because read_results colours
            ' columns 0 to 3 together.
            If ResultsGrid.Item(0, PoolSettings.SelectedRowIndex).Style.BackColor <> Color.PaleGreen And ResultsGrid.Item(0, PoolSettings.SelectedRowIndex).Style.BackColor <> Color.Pink Then
                If Not ResultsGrid.Item(0, PoolSettings.SelectedRowIndex).Value Is Nothing And Not ResultsGrid.Item(1, PoolSettings.SelectedRowIndex).Value Is Nothing Then
                    ' The sample number is rebuilt by joining customer and pool, padding a
                    ' one-digit pool with 0, e.g. customer 12 and pool 3 give 1203, the inverse of
                    ' the split in read_results.
                    If ResultsGrid.Item(1, PoolSettings.SelectedRowIndex).Value.ToString.Length = 1 Then
                        results_from_PC(PoolSettings.SelectedRowIndex).Sample = CType(ResultsGrid.Item(0, PoolSettings.SelectedRowIndex).Value.ToString & "0" & ResultsGrid.Item(1, PoolSettings.SelectedRowIndex).Value.ToString, Integer)
                    Else
                        results_from_PC(PoolSettings.SelectedRowIndex).Sample = CType(ResultsGrid.Item(0, PoolSettings.SelectedRowIndex).Value.ToString & ResultsGrid.Item(1, PoolSettings.SelectedRowIndex).Value.ToString, Integer)
                    End If
                End If
                If Not ResultsGrid.Item(2, PoolSettings.SelectedRowIndex).Value Is Nothing And Not ResultsGrid.Item(3, PoolSettings.SelectedRowIndex).Value Is Nothing Then
                    ' Date and time text are joined with spaces and parsed back with CType, so
                    ' both cells must hold text the current culture reads as a date and time.
                    results_from_PC(PoolSettings.SelectedRowIndex).TestedOn = CType(ResultsGrid.Item(2, PoolSettings.SelectedRowIndex).Value.ToString & "   " & ResultsGrid.Item(3, PoolSettings.SelectedRowIndex).Value.ToString, Date)
                End If
                If ResultsGrid.Item(4, PoolSettings.SelectedRowIndex).Value IsNot Nothing Then
                    results_from_PC(PoolSettings.SelectedRowIndex).Values.Free_Cl = ResultsGrid.Item(4, PoolSettings.SelectedRowIndex).Value.ToString
                End If
                If ResultsGrid.Item(5, PoolSettings.SelectedRowIndex).Value IsNot Nothing Then
                    results_from_PC(PoolSettings.SelectedRowIndex).Values.Tot_Cl = ResultsGrid.Item(5, PoolSettings.SelectedRowIndex).Value.ToString
                End If

                If ResultsGrid.Item(7, PoolSettings.SelectedRowIndex).Value IsNot Nothing Then
                    results_from_PC(PoolSettings.SelectedRowIndex).Values.Bromine = ResultsGrid.Item(7, PoolSettings.SelectedRowIndex).Value.ToString
                End If
                If ResultsGrid.Item(8, PoolSettings.SelectedRowIndex).Value IsNot Nothing Then
                    results_from_PC(PoolSettings.SelectedRowIndex).Values.pH = ResultsGrid.Item(8, PoolSettings.SelectedRowIndex).Value.ToString
                End If
                If ResultsGrid.Item(9, PoolSettings.SelectedRowIndex).Value IsNot Nothing Then
                    results_from_PC(PoolSettings.SelectedRowIndex).Values.Tot_Alk = ResultsGrid.Item(9, PoolSettings.SelectedRowIndex).Value.ToString
                End If
                If ResultsGrid.Item(10, PoolSettings.SelectedRowIndex).Value IsNot Nothing Then
                    results_from_PC(PoolSettings.SelectedRowIndex).Values.Ca_Hard = ResultsGrid.Item(10, PoolSettings.SelectedRowIndex).Value.ToString
                End If
                If ResultsGrid.Item(11, PoolSettings.SelectedRowIndex).Value IsNot Nothing Then
                    results_from_PC(PoolSettings.SelectedRowIndex).Values.ICA = ResultsGrid.Item(11, PoolSettings.SelectedRowIndex).Value.ToString
                End If
                If ResultsGrid.Item(12, PoolSettings.SelectedRowIndex).Value IsNot Nothing Then
                    results_from_PC(PoolSettings.SelectedRowIndex).Values.TDS = ResultsGrid.Item(12, PoolSettings.SelectedRowIndex).Value.ToString
                End If
                If ResultsGrid.Item(13, PoolSettings.SelectedRowIndex).Value IsNot Nothing Then
                    ' With Temperature_Main 1 the grid shows Fahrenheit, so the value goes through
                    ' FahrenheitToCelsius and is kept with three decimals; otherwise it is kept
                    ' with one decimal. Commas become dots either way.
                    If PoolSettings.SecondaryProfile.MainParameters.Temperature_Main = 1 Then
                        testVal = Utilities.FahrenheitToCelsius(CType(Utilities.ReplaceConfiguredSeparator(CType(ResultsGrid.Item(13, PoolSettings.SelectedRowIndex).Value, String)), Single))
                        res = Replace(Format(testVal, "0.000"), ",", ".")
                    Else
                        testVal = CType(Utilities.ReplaceConfiguredSeparator(CStr(ResultsGrid.Item(13, PoolSettings.SelectedRowIndex).Value)), Single)
                        res = Replace(Format(testVal, "0.0"), ",", ".")
                    End If


                    results_from_PC(PoolSettings.SelectedRowIndex).Values.Temp_C = res
                End If
                If ResultsGrid.Item(14, PoolSettings.SelectedRowIndex).Value IsNot Nothing Then
                    results_from_PC(PoolSettings.SelectedRowIndex).Values.Acid_Demand = ResultsGrid.Item(14, PoolSettings.SelectedRowIndex).Value.ToString
                End If

                ' SeriesCount is both the running total and the record number, so each saved row
                ' lands in the next free record of file 3.
                PoolSettings.CurrentCounters.SeriesCount = PoolSettings.CurrentCounters.SeriesCount + 1
                FilePut(3, results_from_PC(PoolSettings.SelectedRowIndex), PoolSettings.CurrentCounters.SeriesCount)
            End If
        Next

        ' The counters are written after the loop so the new SeriesCount persists;
        ' PoolChemistryForm reloads only while exporting and when the grid had rows.
        FilePut(1, PoolSettings.CurrentCounters, 1)

        If (ResultsGrid.Rows.Count > 0) AndAlso PoolSettings.IsExporting Then
            My.Forms.PoolChemistryForm.LoadPoolRecords()
        End If

    End Sub

    ''' <summary>
    ''' Appends every entry of results, including entries whose grid rows were deleted or coloured,
    ''' to file number 2 after the current TestCount, then saves the counters. These stored records
    ''' are what analyze_data_and_save compares against to skip measurements already read.
    ''' </summary>
    Private Sub Save_all_results()

        For PoolSettings.SelectedRowIndex = 1 To last_result_index + 1
            PoolSettings.CurrentCounters.TestCount = PoolSettings.CurrentCounters.TestCount + 1
            FilePut(2, results(PoolSettings.SelectedRowIndex - 1), PoolSettings.CurrentCounters.TestCount)
        Next

        FilePut(1, PoolSettings.CurrentCounters, 1)

    End Sub

    ''' <summary>
    ''' Prompts only while changesMade is False and the grid has rows. Yes saves raw records first
    ''' and grid rows second, Cancel keeps the form open, and No closes without saving.
    ''' </summary>
    Private Sub PhotometerForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing

        Dim has_fatal As Boolean = False
        Dim res As DialogResult
        ' Any pink or pale green cell in column 0 switches to the stronger warning whose default
        ' button is the third one, Cancel.
        For item As Integer = 0 To ResultsGrid.RowCount - 1
            If ResultsGrid.Item(0, item).Style.BackColor = Color.PaleGreen Or ResultsGrid.Item(0, item).Style.BackColor = Color.Pink Then
                has_fatal = True
                Exit For
            End If
        Next

        If Not changesMade Then
            If ResultsGrid.Rows.Count > 0 Then
                Utilities.CloseOpenForms()
                If Not has_fatal Then
                    res = MessageBox.Show(Utilities.GetLocalizedString("M133"), Utilities.GetLocalizedString("M134"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                ElseIf has_fatal Then
                    res = MessageBox.Show(Utilities.GetLocalizedString("M327") & Chr(13) & Chr(10) & Chr(13) & Chr(10) & Utilities.GetLocalizedString("M328") & Chr(13) & Chr(10) & Chr(13) & Chr(10) & Utilities.GetLocalizedString("M329"), Utilities.GetLocalizedString("M134"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button3)
                End If

                If res = Windows.Forms.DialogResult.Yes Then
                    'OPEN TEST RESULT FILE
                    Save_all_results()
                    save_in_DGV()
                    changesMade = True
                ElseIf res = Windows.Forms.DialogResult.Cancel Then
                    e.Cancel = True
                End If
            End If
        End If

    End Sub

    Private Sub PhotometerForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' IsDirty selects font-based autoscaling with autosize; the same flag makes
        ' ResizeTimer_Tick grow the current size instead of using the fixed 1000 by 670 base.
        If PoolSettings.IsDirty Then
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.AutoSize = True
        End If

        Me.Text = Utilities.GetLocalizedString("T0753")

        SaveButton.ToolTipText = Utilities.GetLocalizedString("T0754")
        DeleteButton.ToolTipText = Utilities.GetLocalizedString("T0755")
        EditButton.ToolTipText = Utilities.GetLocalizedString("T0756")
        NoCustomerLabel.Text = Utilities.GetLocalizedString("T0757")
        NoPoolLabel.Text = Utilities.GetLocalizedString("T0758")

        Utilities.CenterFormOnParent(Me)

        '
        'RESET OLD DATA
        '

        ResultsGrid.Columns.Clear()
        ResultsGrid.Rows.Clear()

        ' Columns are added in a fixed order whose indexes the whole form uses: 0 customer, 1
        ' pool, 2 date, 3 time, 4 free, 5 total, 6 combined chlorine, 7 bromine, 8 pH, 9
        ' alkalinity, 10 calcium hardness, 11 cyanuric acid, 12 TDS, 13 temperature, 14 acid
        ' demand.
        ResultsGrid.Columns.Add("Customer#_", Utilities.GetLocalizedString("T0759"))
        ResultsGrid.Columns.Add("Pool#_", Utilities.GetLocalizedString("T0760"))
        ResultsGrid.Columns.Add("Date_", Utilities.GetLocalizedString("T0265"))
        ResultsGrid.Columns.Add("Time_", Utilities.GetLocalizedString("T0266"))
        ResultsGrid.Columns.Add("FreeChlorine", Utilities.GetLocalizedString("T0314"))
        ResultsGrid.Columns.Add("TotChlorine", Utilities.GetLocalizedString("T0315"))
        ResultsGrid.Columns.Add("CombChlorine", Utilities.GetLocalizedString("T0316"))
        ResultsGrid.Columns.Add("TotBromine", Utilities.GetLocalizedString("T0317"))
        ResultsGrid.Columns.Add("pHvalue", Utilities.GetLocalizedString("T0318"))
        ResultsGrid.Columns.Add("TotAlkalinity", Utilities.GetLocalizedString("T0319"))
        ResultsGrid.Columns.Add("CaHardness", Utilities.GetLocalizedString("T0320"))
        ResultsGrid.Columns.Add("CyanuricAcid", Utilities.GetLocalizedString("T0761"))

        ResultsGrid.Columns.Add("TDS_", Utilities.GetLocalizedString("T0322"))

        PoolSettings.ProductDescriptions(1) = Utilities.GetLocalizedString("X016")
        PoolSettings.ProductDescriptions(2) = Utilities.GetLocalizedString("X017")
        ' Temperature_Main, 1 or 2, selects which ProductDescriptions entry labels the temperature
        ' column header.
        PoolSettings.SecondaryProfile.TextParameters.Temperature_Main = PoolSettings.ProductDescriptions(PoolSettings.SecondaryProfile.MainParameters.Temperature_Main)
        ResultsGrid.Columns.Add("Temperature_", Utilities.GetLocalizedString("T0323", "|1", PoolSettings.SecondaryProfile.TextParameters.Temperature_Main))
        ResultsGrid.Columns.Add("AcidDemand_", Utilities.GetLocalizedString("T0325"))

        ResultsGrid.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders

        ' SelectedRowIndex is borrowed as a loop counter here, as in several other methods.
        For PoolSettings.SelectedRowIndex = 0 To 3
            ResultsGrid.Columns(PoolSettings.SelectedRowIndex).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next

        For PoolSettings.SelectedRowIndex = 4 To 14
            ResultsGrid.Columns(PoolSettings.SelectedRowIndex).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Next

        ' Widths are fixed fractions of the grid width that together come to about 99.2 percent of
        ' it.
        ResultsGrid.Columns(0).Width = CInt(ResultsGrid.Width * 0.060422961)
        ResultsGrid.Columns(1).Width = CInt(ResultsGrid.Width * 0.060422961)
        ResultsGrid.Columns(2).Width = CInt(ResultsGrid.Width * 0.075528701)
        ResultsGrid.Columns(3).Width = CInt(ResultsGrid.Width * 0.075528701)
        ResultsGrid.Columns(4).Width = CInt(ResultsGrid.Width * 0.065458207)
        ResultsGrid.Columns(5).Width = CInt(ResultsGrid.Width * 0.065458207)
        ResultsGrid.Columns(6).Width = CInt(ResultsGrid.Width * 0.065458207)
        ResultsGrid.Columns(7).Width = CInt(ResultsGrid.Width * 0.065458207)
        ResultsGrid.Columns(8).Width = CInt(ResultsGrid.Width * 0.065458207)
        ResultsGrid.Columns(9).Width = CInt(ResultsGrid.Width * 0.065458207)
        ResultsGrid.Columns(10).Width = CInt(ResultsGrid.Width * 0.065458207)
        ResultsGrid.Columns(11).Width = CInt(ResultsGrid.Width * 0.065458207)
        ResultsGrid.Columns(12).Width = CInt(ResultsGrid.Width * 0.065458207)
        ResultsGrid.Columns(13).Width = CInt(ResultsGrid.Width * 0.065458207)
        ResultsGrid.Columns(14).Width = CInt(ResultsGrid.Width * 0.065458207)

        ResultsGrid.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        '
        ReDim fixedRanges(7, 1)
        ' max_fixed_Range must equal the first upper bound of fixedRanges, because
        ' analyze_data_and_save loops up to it while read_results indexes rows 0 to 7 directly.
        max_fixed_Range = 7
        'Chlorine
        fixedRanges(0, 0) = 100
        fixedRanges(0, 1) = 101

        fixedRanges(1, 0) = 103
        fixedRanges(1, 1) = 103

        fixedRanges(2, 0) = 110
        fixedRanges(2, 1) = 111

        'pH
        fixedRanges(3, 0) = 329
        fixedRanges(3, 1) = 332

        'Alk
        fixedRanges(4, 0) = 30
        fixedRanges(4, 1) = 31

        'Ca TH
        fixedRanges(5, 0) = 190
        fixedRanges(5, 1) = 191

        'ICA
        fixedRanges(6, 0) = 160
        fixedRanges(6, 1) = 160

        'NBr
        fixedRanges(7, 0) = 80
        fixedRanges(7, 1) = 80

        ' DefaultTimeout, in minutes, is the window read_results uses to merge records of one
        ' sample into one row.
        PoolSettings.DefaultTimeout = PoolSettings.SecondaryProfile.PoolNumber


        ' hardness_units is searched from index 1 to maxHardUnits, so the two must change
        ' together.
        maxHardUnits = 4
        ReDim hardness_units(maxHardUnits)

        hardness_units(1) = "dH"
        hardness_units(2) = "fH"
        hardness_units(3) = "eH"
        hardness_units(4) = "aH"

        ' The port scan and the resize run from one-shot timers, so both start only after Load has
        ' returned.
        ConnectTimer.Enabled = True
        ResizeTimer.Enabled = True

    End Sub

    Private Sub ConnectTimer_Tick(sender As Object, e As EventArgs) Handles ConnectTimer.Tick
        ' Disabling first makes this handler run once; it blocks the UI thread for up to about
        ' three seconds per port while probing.
        ConnectTimer.Enabled = False

        Dim chkstr As Boolean
        Dim datestr As Date
        Dim received As String = ""
        Dim ActivStr As String = ""
        Dim connected_to_serial As Boolean = False

        Me.Cursor = Cursors.WaitCursor
        ActivStr = Utilities.GetLocalizedString("T0762")
        StatusLabel.ForeColor = Color.Red
        StatusLabel.Text = ActivStr

        ' DoEvents lets the red status text paint before the blocking scan starts.
        Application.DoEvents()

        chkstr = False

        ' The shared ScalePort is closed so its name and settings can be changed for each
        ' candidate port.
        If PoolSettings.ScalePort.IsOpen Then
            Try
                PoolSettings.ScalePort.Close()
            Catch
            End Try
        End If


        ' Port names are tried in the order GetPortNames returns, with the baud rate taken from
        ' SecondaryProfile.PoolVolume; the first port that answers stays open and no further name
        ' is tried.
        For Each sPort As String In System.IO.Ports.SerialPort.GetPortNames

            Try
                Dim prt As SerialPort = PoolSettings.ScalePort
                prt.PortName = sPort
                prt.BaudRate = PoolSettings.SecondaryProfile.PoolVolume
                prt.Parity = IO.Ports.Parity.None
                prt.DataBits = 8
                prt.StopBits = IO.Ports.StopBits.One
                prt.ReceivedBytesThreshold = 1
                prt.Handshake = IO.Ports.Handshake.RequestToSendXOnXOff
                prt.ReadTimeout = 500
                prt.ReadBufferSize = 4096
                prt.WriteTimeout = 500

                prt.Open()

                chkstr = False

                datestr = Now.AddSeconds(3)
                ' AT+E with a carriage return is sent once, then the port is polled until the
                ' three-second deadline. The reply must equal OK exactly within a single
                ' ReadExisting result; other or split replies do not count.
                While Now < datestr
                    If Not chkstr Then
                        prt.Write("AT+E" & Chr(13))
                        chkstr = True
                    End If
                    received = PoolSettings.ScalePort.ReadExisting
                    If received = "OK" Then
                        ' After OK come a half-second busy wait, the AT+IB command carrying the
                        ' same baud rate, a one-second wait and DiscardInBuffer, so any reply to
                        ' that command is not taken for measurement data. GoTo leaves both loops
                        ' with the port still open.
                        connected_to_serial = True
                        datestr = Now.AddSeconds(0.5)
                        Do
                        Loop While Now < datestr
                        prt.Write("AT+IB" & CStr(PoolSettings.SecondaryProfile.PoolVolume) & Chr(13))
                        datestr = Now.AddSeconds(1)
                        Do
                            'Nothing, just wait for some conditions
                        Loop While Now < datestr
                        prt.DiscardInBuffer()
                        GoTo Step_Out_of_For_Loop
                    End If
                End While

                ' Without an answer in time the port is closed and the next name is tried; an
                ' exception such as a port already in use also closes it and moves on.
                prt.Close()
                prt = Nothing

            Catch ex As Exception
                PoolSettings.ScalePort.Close()
            End Try

        Next

Step_Out_of_For_Loop:

        Me.Cursor = Cursors.Default
        My.Forms.MainForm3.Cursor = Cursors.Default

        ' Without a connection, ReconnectTimer is started, which disposes the form, and
        ' PoolSettings.ReportYear is incremented. With a connection, the receive and keep-alive
        ' timers begin.
        If Not connected_to_serial Then
            StatusLabel.ForeColor = Color.Red
            ActivStr = Utilities.GetLocalizedString("T0752")
            ConnectedPicture.Visible = False
            DisconnectedPicture.Visible = True
            ReconnectTimer.Enabled = True
            PoolSettings.ReportYear = PoolSettings.ReportYear + 1
        ElseIf connected_to_serial Then
            StatusLabel.ForeColor = Color.DarkGreen
            ActivStr = Utilities.GetLocalizedString("T0751") & PoolSettings.SpaceText & "(" & PoolSettings.ScalePort.PortName & ")"
            ConnectedPicture.Visible = True
            DisconnectedPicture.Visible = False
            ReceiveProgressTimer.Enabled = True
            KeepAliveTimer.Enabled = True
        End If

        StatusLabel.Text = ActivStr

    End Sub

    Private Sub ReceiveProgressTimer_Tick(sender As Object, e As EventArgs) Handles ReceiveProgressTimer.Tick
        Dim n As Integer = 0
        tick_counter = tick_counter + 1
        ' Gives 0 to 6 dots, cycling with each tick, while bytes wait in the port buffer.
        Dim dow_modus As Integer = tick_counter Mod 7


        If PoolSettings.ScalePort.IsOpen Then
            n = PoolSettings.ScalePort.BytesToRead
        End If

        If n > 0 Then
            ReceiveLabel.Text = Utilities.GetLocalizedString("T0763", "|1", n)
            DotsLabel.Text = New String("."c, dow_modus)
            ' Pending data arms ReadTimer, which decides when the transfer is complete.
            ReadTimer.Enabled = True
        Else
            ReceiveLabel.Text = ""
            DotsLabel.Text = ""
        End If

    End Sub

    Private Sub ReadTimer_Tick(sender As Object, e As EventArgs) Handles ReadTimer.Tick
        ' The transfer counts as finished when BytesToRead equals the count from the previous
        ' tick, e.g. 120, then 480, then 480 reads on the third tick; otherwise the new count is
        ' stored and the check repeats.
        If lastVal = PoolSettings.ScalePort.BytesToRead Then

            RECEIVE_DATA = PoolSettings.ScalePort.ReadExisting
            My.Application.DoEvents()

            ' After one transfer the port is disposed, so this form instance handles a single
            ' download; analyze_data_and_save then parses RECEIVE_DATA.
            ReadTimer.Enabled = False
            Try
                PoolSettings.ScalePort.DiscardInBuffer()
                PoolSettings.ScalePort.Dispose()
                ConnectedPicture.Visible = False
                DisconnectedPicture.Visible = True
                StatusLabel.Text = ""
            Catch
            End Try
            analyze_data_and_save()
        Else
            lastVal = PoolSettings.ScalePort.BytesToRead
        End If

    End Sub

    Private Sub KeepAliveTimer_Tick(sender As Object, e As EventArgs) Handles KeepAliveTimer.Tick

        ' Writes a single x only while nothing waits to be read, so the probe stays out of a
        ' running transfer. A failed write stops all receive timers, disposes the port and starts
        ' ReconnectTimer, which disposes the form.
        If PoolSettings.ScalePort.IsOpen Then
            If PoolSettings.ScalePort.BytesToRead = 0 Then
                Try
                    PoolSettings.ScalePort.Write("x")
                Catch

                    StatusLabel.ForeColor = Color.Red
                    StatusLabel.Text = Utilities.GetLocalizedString("T0764")
                    ReceiveProgressTimer.Enabled = False
                    ReadTimer.Enabled = False
                    KeepAliveTimer.Enabled = False
                    ConnectedPicture.Visible = False
                    DisconnectedPicture.Visible = True
                    Try
                        PoolSettings.ScalePort.Dispose()
                        ReconnectTimer.Enabled = True
                    Catch
                        ReconnectTimer.Enabled = True
                    End Try

                End Try
            End If
        End If

    End Sub

    Private Sub ReconnectTimer_Tick(sender As Object, e As EventArgs) Handles ReconnectTimer.Tick
        ' Despite its name, this timer ends the form by disposing it; failure paths and a finished
        ' save enable it, while both history buttons disable it.
        Me.Dispose()
    End Sub

    Private Sub ShowAllTestsButton_Click(sender As Object, e As EventArgs) Handles ShowAllTestsButton.Click
        ' Keeps the form open while browsing and appends every stored test record from file number
        ' 2 below the current rows, reusing columns: 0 a running number from 1, 1 SampleCount, 2
        ' TestedOn, 3 Duration (the test code), 4 Tester and 5 Comment.
        ReconnectTimer.Enabled = False

        Dim Max_Rows As Integer = ResultsGrid.Rows.Count - 1

        Dim currentRow As Integer = 0


        For PoolSettings.SelectedRowIndex = 1 To CType(PoolSettings.CurrentCounters.TestCount, Integer)
            FileGet(2, PoolSettings.CurrentSession, PoolSettings.SelectedRowIndex)
            ResultsGrid.Rows.Add()
            Max_Rows = Max_Rows + 1
            currentRow = currentRow + 1
            ResultsGrid.Item(0, Max_Rows).Value = currentRow
            ResultsGrid.Item(1, Max_Rows).Value = PoolSettings.CurrentSession.SampleCount
            ResultsGrid.Item(2, Max_Rows).Value = PoolSettings.CurrentSession.TestedOn
            ResultsGrid.Item(3, Max_Rows).Value = PoolSettings.CurrentSession.Duration
            Try
                ResultsGrid.Item(4, Max_Rows).Value = PoolSettings.CurrentSession.Tester
            Catch ex As Exception
            End Try
            Try
                ResultsGrid.Item(5, Max_Rows).Value = PoolSettings.CurrentSession.Comment
            Catch ex As Exception
            End Try
        Next

        ' changesMade True stops the close prompt from offering to save this view, and Save is
        ' disabled because these rows do not follow the customer and pool layout save_in_DGV
        ' expects.
        changesMade = True
        SaveButton.Enabled = False
    End Sub

    Private Sub ResultsGrid_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles ResultsGrid.CellEndEdit
        ' Both comma and dot become PoolSettings.ReportTitle, used here as the decimal separator
        ' for CType, so either typed form parses; formatted values are written back with a dot.
        ResultsGrid.Item(e.ColumnIndex, e.RowIndex).Value = Replace(ResultsGrid.Item(e.ColumnIndex, e.RowIndex).Value, ",", PoolSettings.ReportTitle)
        ResultsGrid.Item(e.ColumnIndex, e.RowIndex).Value = Replace(ResultsGrid.Item(e.ColumnIndex, e.RowIndex).Value, ".", PoolSettings.ReportTitle)

        If ResultsGrid.Item(e.ColumnIndex, e.RowIndex).Value Is Nothing Then Exit Sub

        ' Columns 4 to 8 get two decimals, e.g. 0,5 becomes 0.50 when ReportTitle is the separator
        ' the culture parses. Input that is not a number is cleared unless it equals the
        ' CompanyName placeholder.
        If e.ColumnIndex <= 8 And e.ColumnIndex > 3 Then
            Try
                ResultsGrid.Item(e.ColumnIndex, e.RowIndex).Value = Format(CType(ResultsGrid.Item(e.ColumnIndex, e.RowIndex).Value, Single), "0.00")
                ResultsGrid.Item(e.ColumnIndex, e.RowIndex).Value = Replace(ResultsGrid.Item(e.ColumnIndex, e.RowIndex).Value, ",", ".")
            Catch
                If ResultsGrid.Item(e.ColumnIndex, e.RowIndex).Value <> PoolSettings.CompanyName Then ResultsGrid.Item(e.ColumnIndex, e.RowIndex).Value = ""
            End Try
        ElseIf e.ColumnIndex = 13 Then
            ' Temperature keeps one decimal when Temperature_Main is 2 and is rounded to whole
            ' degrees otherwise, matching ShowAllSeriesButton_Click.
            If PoolSettings.SecondaryProfile.MainParameters.Temperature_Main = 2 Then
                Try
                    ResultsGrid.Item(e.ColumnIndex, e.RowIndex).Value = Format(CType(ResultsGrid.Item(e.ColumnIndex, e.RowIndex).Value, Single), "0.0")
                    ResultsGrid.Item(e.ColumnIndex, e.RowIndex).Value = Replace(ResultsGrid.Item(e.ColumnIndex, e.RowIndex).Value, ",", ".")
                Catch
                    If ResultsGrid.Item(e.ColumnIndex, e.RowIndex).Value <> PoolSettings.CompanyName Then ResultsGrid.Item(e.ColumnIndex, e.RowIndex).Value = ""
                End Try
            Else
                Try
                    ResultsGrid.Item(e.ColumnIndex, e.RowIndex).Value = Format(CType(ResultsGrid.Item(e.ColumnIndex, e.RowIndex).Value, Single), "0")
                    ResultsGrid.Item(e.ColumnIndex, e.RowIndex).Value = Replace(ResultsGrid.Item(e.ColumnIndex, e.RowIndex).Value, ",", ".")
                Catch
                    If ResultsGrid.Item(e.ColumnIndex, e.RowIndex).Value <> PoolSettings.CompanyName Then ResultsGrid.Item(e.ColumnIndex, e.RowIndex).Value = ""
                End Try
            End If
        ElseIf e.ColumnIndex > 8 And e.ColumnIndex <> 13 Then
            ' Columns 9 to 12 and 14 are whole numbers; format 0 produces no separator, so no dot
            ' replacement is needed.
            Try
                ResultsGrid.Item(e.ColumnIndex, e.RowIndex).Value = Format(CType(ResultsGrid.Item(e.ColumnIndex, e.RowIndex).Value, Single), "0")
            Catch
                If ResultsGrid.Item(e.ColumnIndex, e.RowIndex).Value <> PoolSettings.CompanyName Then ResultsGrid.Item(e.ColumnIndex, e.RowIndex).Value = ""
            End Try
        End If

    End Sub

    Private Sub ShowAllSeriesButton_Click(sender As Object, e As EventArgs) Handles ShowAllSeriesButton.Click
        ' Replaces the grid with every stored series from file number 3, record n in row n minus
        ' 1; column 1 shows IsValid, and columns 3 and 6 stay empty.
        ReconnectTimer.Enabled = False
        ResultsGrid.Rows.Clear()

        Dim Series_for_use As PoolSettings.TestResults = Nothing

        For PoolSettings.SelectedRowIndex = 1 To CType(PoolSettings.CurrentCounters.SeriesCount, Integer)
            FileGet(3, Series_for_use, PoolSettings.SelectedRowIndex)
            ResultsGrid.Rows.Add()
            ResultsGrid.Item(0, PoolSettings.SelectedRowIndex - 1).Value = Series_for_use.Sample
            ResultsGrid.Item(1, PoolSettings.SelectedRowIndex - 1).Value = Series_for_use.IsValid
            ResultsGrid.Item(2, PoolSettings.SelectedRowIndex - 1).Value = Series_for_use.TestedOn
            ResultsGrid.Item(4, PoolSettings.SelectedRowIndex - 1).Value = Series_for_use.Values.Free_Cl
            ResultsGrid.Item(5, PoolSettings.SelectedRowIndex - 1).Value = Series_for_use.Values.Tot_Cl
            ResultsGrid.Item(7, PoolSettings.SelectedRowIndex - 1).Value = Series_for_use.Values.Bromine
            ResultsGrid.Item(8, PoolSettings.SelectedRowIndex - 1).Value = Series_for_use.Values.pH
            ResultsGrid.Item(9, PoolSettings.SelectedRowIndex - 1).Value = Series_for_use.Values.Tot_Alk
            ResultsGrid.Item(10, PoolSettings.SelectedRowIndex - 1).Value = Series_for_use.Values.Ca_Hard
            ResultsGrid.Item(11, PoolSettings.SelectedRowIndex - 1).Value = Series_for_use.Values.ICA
            ResultsGrid.Item(12, PoolSettings.SelectedRowIndex - 1).Value = Series_for_use.Values.TDS

            ' Stored temperatures are Celsius; with Temperature_Main 1 they are shown in whole
            ' Fahrenheit degrees, otherwise with one decimal. Unparsable text is blanked unless it
            ' is the CompanyName placeholder.
            If PoolSettings.SecondaryProfile.MainParameters.Temperature_Main = 1 Then
                Try
                    Series_for_use.Values.Temp_C = Utilities.ReplaceConfiguredSeparator(Series_for_use.Values.Temp_C)
                    Series_for_use.Values.Temp_C = Format(Utilities.CelsiusToFahrenheit(CType(Series_for_use.Values.Temp_C, Single)), "0")
                Catch
                    If Series_for_use.Values.Temp_C <> PoolSettings.CompanyName Then Series_for_use.Values.Temp_C = ""

                End Try
            Else
                Try
                    Series_for_use.Values.Temp_C = Utilities.ReplaceConfiguredSeparator(Series_for_use.Values.Temp_C)
                    Series_for_use.Values.Temp_C = Format(CType(Series_for_use.Values.Temp_C, Single), "0.0")
                Catch
                    If Series_for_use.Values.Temp_C <> PoolSettings.CompanyName Then Series_for_use.Values.Temp_C = ""

                End Try
            End If

            ResultsGrid.Item(13, PoolSettings.SelectedRowIndex - 1).Value = Series_for_use.Values.Temp_C
            ResultsGrid.Item(14, PoolSettings.SelectedRowIndex - 1).Value = Series_for_use.Values.Acid_Demand
        Next

        changesMade = True
        SaveButton.Enabled = False

    End Sub

    Private Sub SaveButton_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        '
        'save all results for view
        '
        changesMade = True
        ' changesMade is set before this so the close prompt will not ask again; the grid is
        ' committed and then locked, with every column read-only and value columns back to white.
        ResultsGrid.EndEdit()
        ResultsGrid.EditMode = DataGridViewEditMode.EditProgrammatically

        Dim isEdited As Boolean = False

        '
        'READ_ONLY STD
        '
        For PoolSettings.SelectedRowIndex = 0 To 14
            ResultsGrid.Columns(PoolSettings.SelectedRowIndex).ReadOnly = True
            If PoolSettings.SelectedRowIndex > 3 Then ResultsGrid.Columns(PoolSettings.SelectedRowIndex).DefaultCellStyle.BackColor = Color.White
            ' Looks for coloured rows in column 1; read_results colours columns 0 to 3 together,
            ' so any of them would show it.
            If PoolSettings.SelectedRowIndex = 1 Then
                For row As Integer = 0 To ResultsGrid.RowCount - 1
                    If ResultsGrid.Item(PoolSettings.SelectedRowIndex, row).Style.BackColor = Color.PaleGreen Or ResultsGrid.Item(PoolSettings.SelectedRowIndex, row).Style.BackColor = Color.Pink Then
                        isEdited = True
                        Exit For
                    End If
                Next
            End If
        Next

        Dim ReadRes As DialogResult
        ' With coloured rows, No gives up saving and lets ReconnectTimer dispose the form, Cancel
        ' returns with the grid still locked, and Yes saves. Coloured rows are skipped by
        ' save_in_DGV, yet their raw records are still written by Save_all_results.
        If isEdited Then
            ReadRes = MessageBox.Show(Utilities.GetLocalizedString("M330") & Chr(13) & Chr(10) & Chr(13) & Chr(10) & Utilities.GetLocalizedString("M329"), Utilities.GetLocalizedString("M331"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button3)
            If ReadRes = Windows.Forms.DialogResult.No Then
                SaveButton.Enabled = False
                ReconnectTimer.Enabled = True
                Exit Sub
            ElseIf ReadRes = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        ' Raw records go to file 2 before grid rows go to file 3; afterwards ReconnectTimer
        ' disposes the form.
        Save_all_results()
        save_in_DGV()

        SaveButton.Enabled = False
        ReconnectTimer.Enabled = True
    End Sub

    Private Sub DeleteButton_Click(sender As Object, e As EventArgs) Handles DeleteButton.Click

        Utilities.CloseOpenForms()
        If ResultsGrid.SelectedRows.Count = 0 Then
            MessageBox.Show(Utilities.GetLocalizedString("M135"), Utilities.GetLocalizedString("M136"))
            Exit Sub
        End If

        Dim res As DialogResult
        res = MessageBox.Show(Utilities.GetLocalizedString("M137"), Utilities.GetLocalizedString("M138"), MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If res = Windows.Forms.DialogResult.No Then Exit Sub

        ' Selected rows are removed from the last selected to the first, so lower positions in
        ' SelectedRows stay valid. Each removed grid row also removes the results_from_PC entry at
        ' the same index, keeping both aligned for save_in_DGV; results, and thus
        ' Save_all_results, is not changed.
        For PoolSettings.SelectedRowIndex = ResultsGrid.SelectedRows.Count - 1 To 0 Step -1
            Dim removedIndex As Integer = ResultsGrid.SelectedRows(PoolSettings.SelectedRowIndex).Index
            If results_from_PC IsNot Nothing AndAlso removedIndex < results_from_PC.Length Then
                Dim keptResults As New System.Collections.Generic.List(Of PoolSettings.TestResults)(results_from_PC)
                keptResults.RemoveAt(removedIndex)
                results_from_PC = keptResults.ToArray()
            End If
            ResultsGrid.Rows.Remove(ResultsGrid.SelectedRows(PoolSettings.SelectedRowIndex))
        Next


    End Sub

    Private Sub EditButton_Click(sender As Object, e As EventArgs) Handles EditButton.Click
        ' Editing starts on cell entry. Ids, date and time stay read-only, combined chlorine stays
        ' read-only because read_results derives it, and the other value columns turn aqua and
        ' editable until SaveButton_Click locks them.
        ResultsGrid.EditMode = DataGridViewEditMode.EditOnEnter

        For PoolSettings.SelectedRowIndex = 0 To 3
            ResultsGrid.Columns(PoolSettings.SelectedRowIndex).ReadOnly = True
        Next
        For PoolSettings.SelectedRowIndex = 4 To 5
            ResultsGrid.Columns(PoolSettings.SelectedRowIndex).ReadOnly = False
            ResultsGrid.Columns(PoolSettings.SelectedRowIndex).DefaultCellStyle.BackColor = Color.Aqua
        Next
        ResultsGrid.Columns(6).ReadOnly = True

        For PoolSettings.SelectedRowIndex = 7 To 14
            ResultsGrid.Columns(PoolSettings.SelectedRowIndex).ReadOnly = False
            ResultsGrid.Columns(PoolSettings.SelectedRowIndex).DefaultCellStyle.BackColor = Color.Aqua
        Next
    End Sub


    Private Sub ResizeTimer_Tick(sender As Object, e As EventArgs) Handles ResizeTimer.Tick
        Dim time_availiable As Integer
        Dim pos_x As Integer
        Dim pos_y As Integer
        Dim sum_for_pos_y As Integer
        Dim sum_for_pos_x As Integer

        ' Runs once. The side border and caption height give change_x and change_y, which equal
        ' the outer size minus the client size, up to integer rounding.
        ResizeTimer.Enabled = False


        time_availiable = Utilities.GetCaptionHeight()
        pos_x = Me.Width
        pos_y = Me.Height
        sum_for_pos_x = (pos_x - Me.ClientSize.Width) / 2
        sum_for_pos_y = (pos_y - Me.ClientSize.Height - time_availiable) / 2

        Dim change_y As Integer
        Dim change_x As Integer


        change_y = time_availiable + 2 * sum_for_pos_y
        change_x = 2 * sum_for_pos_x

        If PoolSettings.IsDirty = False Then
            ' Without IsDirty the outer size comes from a fixed base of 1000 by 670 plus the
            ' frame, less 6 and 25, e.g. a 16-pixel horizontal frame gives 1000 + 16 - 6 = 1010;
            ' with IsDirty the current autosized size grows by the frame instead. The form is
            ' centred again afterwards.
            Me.Size = New Size(1000 + change_x - 6, 670 + change_y - 25)
        Else
            Me.Size = New Size(Me.Width + change_x - 6, Me.Height + change_y - 25)
        End If
        Utilities.CenterFormOnParent(Me)
    End Sub
End Class
