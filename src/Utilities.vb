''' <summary>
''' Supplies shared helpers for system, culture and hardware queries, Base64 and DES text encoding,
''' localized resource lookup, water-chemistry and unit calculations, and the conversion of stored
''' product records between languages. Most helpers keep no state of their own but read live values
''' from PoolSettings, such as the active language, unit divisors and labels, and catalog records,
''' so their results change with those settings. The metric and US formatters produce texts that
''' ParseWeightText, ParseUsWeight and ParseMetricWeight read back, so a format and its parser must
''' change together. The module-level RunningTotal is overwritten by several formatters and parsers.
''' The two language conversions switch the secondary profile language to read old and new resource
''' texts, and leave it on the new language.
''' </summary>
Friend Module Utilities

    ''' <summary>
    ''' Shared accumulator: FormatGramWithMeasure and ParseWeightText reset it to 0,
    ''' FormatImperialWeight overwrites it with the parsed gram value, and ParseWeightText sums each
    ''' parsed entry into it before formatting, so a reader sees only the result of the last of
    ''' these calls.
    ''' </summary>
    Public RunningTotal As Decimal

    ''' <summary>
    ''' Message box with infos about language an culture settings
    ''' </summary>
    Public Sub ShowCultureInfo()
        ' Eleven slots, indexes 0 to 10, one label-and-value line each; the loop below walks the
        ' same fixed range, so adding a line means raising the bound in both places. All values
        ' come from the current thread culture.
        Dim AllInfos(10) As Object, Scratch As String = ""

        AllInfos(0) = "English name = " & System.Globalization.CultureInfo.CurrentCulture.EnglishName
        AllInfos(1) = "Windows language name = " & System.Globalization.CultureInfo.CurrentCulture.ThreeLetterWindowsLanguageName
        AllInfos(2) = "2 letter ISO language name = " & System.Globalization.CultureInfo.CurrentCulture.TwoLetterISOLanguageName
        AllInfos(3) = "LICD = " & System.Globalization.CultureInfo.CurrentCulture.LCID.ToString
        AllInfos(4) = "Date deparator = " & System.Globalization.CultureInfo.CurrentCulture.DateTimeFormat.DateSeparator.ToString
        AllInfos(5) = "Time deparator = " & System.Globalization.CultureInfo.CurrentCulture.DateTimeFormat.TimeSeparator.ToString
        AllInfos(6) = "Display name = " & System.Globalization.CultureInfo.CurrentCulture.DisplayName.ToString
        AllInfos(7) = "ietf language tag = " & System.Globalization.CultureInfo.CurrentCulture.IetfLanguageTag
        AllInfos(8) = "Currency symbol = " & System.Globalization.CultureInfo.CurrentCulture.NumberFormat.CurrencySymbol
        AllInfos(9) = "ISO language name = " & System.Globalization.CultureInfo.CurrentCulture.ThreeLetterISOLanguageName
        AllInfos(10) = "Date and time format = " & System.Globalization.CultureInfo.CurrentCulture.DateTimeFormat.FullDateTimePattern

        ' Each line is followed by a CR LF pair, so the text ends with a trailing line break.
        For x As Integer = 0 To 10
            Scratch &= AllInfos(x) & vbCrLf
        Next

        ' first close all openes forms from AquaMATE
        CloseOpenForms()

        ' The text is gathered before the forms are closed and shown afterwards in a box with no
        ' owner window.
        MessageBox.Show(Scratch)
    End Sub

    ''' <summary>
    ''' Returns the window title height
    ''' </summary>
    Public Function GetCaptionHeight() As Integer
        ' Reads the system metric in pixels on every call, so it follows changes to the system
        ' settings while the program runs.
        Return SystemInformation.CaptionHeight
    End Function

    ''' <summary>
    ''' Returns the width of the window border
    ''' </summary>
    Public Function GetBorderWidth() As Integer
        ' BorderSize is the single-line window border; the 3D getters below read Border3DSize
        ' instead. All four border values are in pixels.
        Return SystemInformation.BorderSize.Width
    End Function

    ''' <summary>
    ''' Returns the width of the window 3D border
    ''' </summary>
    Public Function Get3DBorderWidth() As Integer
        Return SystemInformation.Border3DSize.Width
    End Function

    ''' <summary>
    ''' Returns the height of the window border
    ''' </summary>
    Public Function GetBorderHeight() As Integer
        Return SystemInformation.BorderSize.Height
    End Function

    ''' <summary>
    ''' Returns the height of the window 3D border
    ''' </summary>
    Public Function Get3DBorderHeight() As Integer
        Return SystemInformation.Border3DSize.Height
    End Function

    ''' <summary>
    ''' Returns the current language ID
    ''' </summary>
    ''' <remarks>
    ''' ex: 1033 = English, 1031 = German
    ''' </remarks>
    Public Function GetCultureLcid() As Integer

        ' Comes from the current thread culture, the same source ShowCultureInfo lists, not from
        ' the language chosen in PoolSettings.
        Return System.Globalization.CultureInfo.CurrentCulture.LCID

    End Function

    ''' <summary>
    ''' Returns True if any config was found
    ''' </summary>
    Public Function HasAnyRegistrationValue() As Boolean
        ' True as soon as any of the three customer fields is non-empty. VB string equality treats
        ' Nothing like an empty string, so an unset field counts as empty. Or evaluates all three
        ' operands.
        If Not PoolSettings.ActiveCustomer.Street2 = "" Or Not PoolSettings.ActiveCustomer.Phone2 = "" Or _
        Not PoolSettings.ActiveCustomer.Mobile = "" Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns the processor IDs, element 0 holds the number of processors
    ''' </summary>
    Public Function GetProcessorIds(ByVal Architecture_32or64 As String) As Array
        ' Layout of the result: index 0 holds the processor count as text, indexes 1 to count hold
        ' one ID each, in the order WMI returns the processors.
        Dim ProcessorIds() As String
        Dim Processor As System.Management.ManagementObject
        Dim Processors As System.Management.ManagementObjectCollection
        Dim Searcher As System.Management.ManagementObjectSearcher
        Dim Count As Integer

        ' Only the exact text "32" runs the WMI query; any other argument, including "64", yields
        ' the fixed one-entry fallback below.
        If Architecture_32or64 = "32" Then
            Count = 0
            ' Queries Win32_Processor through WMI for the ProcessorId property only.
            Searcher = New System.Management.ManagementObjectSearcher("Select ProcessorId From Win32_Processor")
            Processors = Searcher.Get()
            For Each Processor In Processors
                Count += 1
                ' The array grows by one slot per processor with Preserve, keeping earlier IDs;
                ' slot 0 stays reserved for the count written after the loop.
                ReDim Preserve ProcessorIds(Count)
                ProcessorIds.SetValue(Processor("ProcessorID"), Count)
            Next
            ' Written after the loop so it holds the final count, e.g. "2" for two processors.
            ProcessorIds.SetValue(CStr(Count), 0)
        Else
            ' The fallback has the same shape as a query result: count "1" in slot 0 and one
            ' placeholder ID in slot 1.
            ReDim ProcessorIds(1)
            ProcessorIds.SetValue("1", 0)
            ProcessorIds.SetValue("CPUidUnknown", 1)
        End If

        Return ProcessorIds
    End Function

    ''' <summary>
    ''' Returns the processor IDs or an unknown ID in case of an error
    ''' </summary>
    Public Function GetProcessorIdsOrFallback() As Array
        Dim ProcessorIds() As String
        Dim Processor As System.Management.ManagementObject
        Dim Processors As System.Management.ManagementObjectCollection
        Dim Searcher As System.Management.ManagementObjectSearcher
        Dim Count As Integer

        ' Same layout as GetProcessorIds, index 0 the count, but the query runs regardless of
        ' architecture and every failure turns into the one-entry placeholder result.
        Try
            Count = 0
            Searcher = New System.Management.ManagementObjectSearcher("Select ProcessorId From Win32_Processor")
            Processors = Searcher.Get()
            For Each Processor In Processors
                Count += 1
                ReDim Preserve ProcessorIds(Count)
                ' An ID that is blank after trimming is stored as the placeholder text, so each
                ' slot from 1 to the count holds a non-empty value.
                If Processor("ProcessorID").ToString.Trim <> "" Then
                    ProcessorIds.SetValue(Processor("ProcessorID").ToString, Count)
                Else
                    ProcessorIds.SetValue("CPUidUnknown", Count)
                End If
            Next
            ProcessorIds.SetValue(CStr(Count), 0)
        Catch ex As Exception
            ' Any exception, whether from WMI or a null ProcessorID property, discards partial
            ' results and returns count "1" with the placeholder ID.
            ReDim ProcessorIds(1)
            ProcessorIds.SetValue("1", 0)
            ProcessorIds.SetValue("CPUidUnknown", 1)
        End Try

        Return ProcessorIds
    End Function

    ''' <summary>
    ''' Returns the processor architecture
    ''' </summary>
    Public Function GetProcessorArchitecture() As String
        Dim Processor As System.Management.ManagementObject
        Dim Architecture As Integer
        Dim Query As System.Management.SelectQuery
        Dim Searcher As System.Management.ManagementObjectSearcher

        ' Enumerates all Win32_Processor instances; the loop keeps only the last one's
        ' Architecture, and with no instances the value stays 0.
        Query = New System.Management.SelectQuery("Win32_Processor")
        Searcher = New System.Management.ManagementObjectSearcher(Query)
        For Each Processor In Searcher.Get()
            Architecture = CInt(Processor("Architecture"))
        Next

        ' Maps the WMI Win32_Processor Architecture code to a name, e.g. 9 gives "x64". Unlisted
        ' codes return the text "False", not a Boolean.
        Select Case Architecture
            Case 0
                Return "x86"
            Case 1
                Return "MIPS"
            Case 2
                Return "Alpha"
            Case 3
                Return "PowerPC"
            Case 6
                Return "ia64"
            Case 9
                Return "x64"
            Case Else
                Return "False"
        End Select
    End Function

    ''' <summary>
    ''' Returns the serial number of the mother board
    ''' </summary>
    Public Function GetMotherboardSerial(ByVal Architecture_32or64 As String) As String
        Dim SerialNumber As String
        Dim Board As System.Management.ManagementObject
        Dim Query As System.Management.SelectQuery
        Dim Searcher As System.Management.ManagementObjectSearcher

        ' As with GetProcessorIds, only "32" runs the query; other arguments return the fixed
        ' placeholder serial.
        If Architecture_32or64 = "32" Then
            Query = New System.Management.SelectQuery("Win32_BaseBoard")
            Searcher = New System.Management.ManagementObjectSearcher(Query)
            ' If several baseboards are reported, the last serial is kept; with none, SerialNumber
            ' is never assigned and Nothing is returned.
            For Each Board In Searcher.Get()
                SerialNumber = Board("SerialNumber").ToString
            Next
        Else
            SerialNumber = "MotherBoardUnknown"
        End If

        Return SerialNumber
    End Function

    ''' <summary>
    ''' Returns the name of the Windows version
    ''' </summary>
    Public Function GetWindowsName() As String
        ' Decides first on the platform, then on major and minor version, e.g. Win32NT 5.1 gives
        ' "Windows XP" and 6.1 gives "Windows 7 / Win2008 R2 Server". Any NT major version above
        ' 6, or NT 6 with a minor version above 2, falls through to "Unknown".
        Select Case Environment.OSVersion.Platform
            Case PlatformID.Win32S
                Return "Win 3.1"
            Case PlatformID.Win32Windows
                Select Case Environment.OSVersion.Version.Minor
                    Case 0
                        Return "Windows 95"
                    Case 10
                        Return "Windows 98"
                    Case 90
                        Return "WinME"
                    Case Else
                        Return "Unknown"
                End Select
            Case PlatformID.Win32NT
                Select Case Environment.OSVersion.Version.Major
                    Case 3
                        Return "NT 3.51"
                    Case 4
                        Return "NT 4.0"
                    Case 5
                        Select Case Environment.OSVersion.Version.Minor
                            Case 0
                                Return "Win2000"
                            Case 1
                                Return "Windows XP"
                            Case 2
                                Return "Win2003"
                            Case Else
                                Return "Unknown"
                        End Select
                    Case 6
                        Select Case Environment.OSVersion.Version.Minor
                            Case 0
                                Return "Vista / Win2008 Server"
                            Case 1
                                Return "Windows 7 / Win2008 R2 Server"
                            Case 2
                                Return "Windows 8 / Win2012 Server"
                            Case Else
                                Return "Unknown"
                        End Select
                    Case Else
                        Return "Unknown"
                End Select
            Case PlatformID.WinCE
                Return "Win CE"
            Case Else
                Return "Unknown"
        End Select
    End Function

    ''' <summary>
    ''' Returns a one character code of the Windows version
    ''' </summary>
    Public Function GetWindowsCode() As String
        ' Mirrors the branches of GetWindowsName one for one but returns a single character, e.g.
        ' NT 5.1 gives "8" and NT 6.1 gives "C"; each unknown case gives "0". Both functions must
        ' be changed together to stay in step.
        Select Case Environment.OSVersion.Platform
            Case PlatformID.Win32S
                Return "1"
            Case PlatformID.Win32Windows
                Select Case Environment.OSVersion.Version.Minor
                    Case 0
                        Return "2"
                    Case 10
                        Return "3"
                    Case 90
                        Return "4"
                    Case Else
                        Return "0"
                End Select
            Case PlatformID.Win32NT
                Select Case Environment.OSVersion.Version.Major
                    Case 3
                        Return "5"
                    Case 4
                        Return "6"
                    Case 5
                        Select Case Environment.OSVersion.Version.Minor
                            Case 0
                                Return "7"
                            Case 1
                                Return "8"
                            Case 2
                                Return "9"
                            Case Else
                                Return "0"
                        End Select
                    Case 6
                        Select Case Environment.OSVersion.Version.Minor
                            Case 0
                                Return "B"
                            Case 1
                                Return "C"
                            Case 2
                                Return "D"
                            Case Else
                                Return "0"
                        End Select
                    Case Else
                        Return "0"
                End Select
            Case PlatformID.WinCE
                Return "A"
            Case Else
                Return "0"
        End Select
    End Function

    ''' <summary>
    ''' Returns "32" or "64" from the processor identifier in the registry
    ''' </summary>
    Public Function GetOsBitness() As String
        ' Reads the Identifier of the first processor key under HKLM and treats any text
        ' containing "x86" as 32-bit. If the key or value is missing, the chained call throws, and
        ' nothing here catches it.
        If My.Computer.Registry.LocalMachine.OpenSubKey("Hardware\Description\System\CentralProcessor\0").GetValue("Identifier").ToString.Contains("x86") Then
            Return "32"
        End If
        Return "64"
    End Function

    ''' <summary>
    ''' Returns "32" or "64" from the environment
    ''' </summary>
    Public Function GetArchitectureFromEnvironment() As String
        ' PROCESSOR_ARCHITECTURE describes the running process, so a 32-bit process on 64-bit
        ' Windows sees "x86" here.
        Dim Architecture As String = Environment.GetEnvironmentVariable("PROCESSOR_ARCHITECTURE")
        ' Compares only the first three characters, ignoring case, so "x86" or "X86" give "32"; a
        ' missing or empty variable also gives "32", everything else "64". IIf evaluates both
        ' branches, which is harmless for these constants.
        Return CStr(IIf(String.IsNullOrEmpty(Architecture) Or String.Compare(Architecture, 0, "x86", 0, 3, True) = 0, "32", "64"))
    End Function

    ''' <summary>
    ''' Returns "32" or "64" from the pointer size
    ''' </summary>
    Public Function GetPointerBitness() As String
        ' IntPtr.Size is 8 only in a 64-bit process, so this reports the bitness of the running
        ' process, not of Windows.
        If IntPtr.Size = 8 Then
            Return "64"
        End If
        Return "32"
    End Function

    ''' <summary>
    ''' Launch the default email application with the mailTo string.
    ''' </summary>
    Public Function OpenMailto(ByVal MailtoString As String) As Boolean
        ' Starts the mailto text through the shell, which hands it to the registered mail handler.
        Dim objProcess As New System.Diagnostics.Process
        objProcess.StartInfo.FileName = MailtoString
        ' Shell execution is needed for a URI such as mailto: to be resolved to an application;
        ' without it Start would treat the text as an executable path.
        objProcess.StartInfo.UseShellExecute = True
        objProcess.StartInfo.RedirectStandardOutput = False

        'launch aplikation
        objProcess.Start()
        ' Dispose only releases this Process object's resources; the launched mail program keeps
        ' running.
        objProcess.Dispose()
    End Function

    ''' <summary>
    ''' Generates a random number from Low and High values
    ''' </summary>
    ''' <param name="Low"></param>
    ''' <param name="High"></param>
    ''' <returns>Random number</returns>
    Public Function RandomInRange(ByVal Low As Long, ByVal High As Long) As Long

        ' Reseeds the VB random generator from the system timer on every call.
        Randomize()

        ' Rnd returns a value from 0 up to but not including 1, so the result lies in Low to High
        ' inclusive: for Low 1 and High 6, Rnd 0 gives 1 and Rnd 0.99 gives Floor(6.94) = 6.
        Return CLng(Math.Floor((High - Low + 1) * Rnd() + Low))

    End Function

    ''' <summary>
    ''' Convert a numerice value to an alphabetic value
    ''' </summary>
    ''' <param name="RandomNumber"></param>
    Public Function EncodeRandomCode(ByVal RandomNumber As Long) As String

        ' Obscures a number as text: multiply by a key digit, add an offset, write the result as
        ' hex and swap each character pair. DecodeRandomCode undoes the steps in reverse order
        ' with the same constants.
        Dim CryptCode As Long
        Dim FileCode As String
        Dim RandomCode As String

        Dim KeyCode As Integer
        Dim EnterKeyPath As String
        Dim EnterKeyTo As String

        ' Get the key code 
        EnterKeyPath = SafeDecodeBase64("MwA5ADUAMAA2AA==")
        ' Only the first character of the decoded key text is used, converted to an integer
        ' multiplier; a non-digit there makes CInt throw.
        KeyCode = CInt(Mid(EnterKeyPath, 1, 1))

        ' This text is converted to Long in the next step and used as an added offset, so it must
        ' hold a number.
        EnterKeyTo = SafeDecodeBase64("")

        ' This function and DecodeRandomCode must read the same multiplier and offset, or codes no
        ' longer round-trip.
        CryptCode = (RandomNumber * KeyCode) + CType(EnterKeyTo, Long)

        ' 4 - Convert to HEX
        FileCode = Conversion.Hex(CryptCode)

        ' 5 - Swap code
        RandomCode = ReverseCharPairs(FileCode)

        ' The hex text is uppercase with no prefix and no leading zeros; for example, a product of
        ' 4660 gives hex "1234" and, after pair swapping, "2143".
        Return RandomCode

    End Function

    ''' <summary>
    ''' Convert an alphabetic value to numerice value 
    ''' </summary>
    ''' <param name="RandomCode"></param>
    Public Function DecodeRandomCode(ByVal RandomCode As String) As Long

        ' Reverses EncodeRandomCode: swap the pairs back, parse the hex with an &H prefix,
        ' subtract the offset, then divide by the multiplier.
        Dim RandomNumber As Integer
        Dim FileCode As String

        Dim KeyCode As Integer
        Dim EnterKeyPath As String
        Dim EnterKeyTo As String

        ' Get the key code 
        EnterKeyPath = SafeDecodeBase64("MwA5ADUAMAA2AA==")
        ' Must read the same first character as EncodeRandomCode so that the division below undoes
        ' its multiplication.
        KeyCode = CInt(Mid(EnterKeyPath, 1, 1))

        ' Same offset text as in the encoder; subtracting it below undoes the addition there.
        EnterKeyTo = SafeDecodeBase64("")

        ' 5 - Swap code
        FileCode = ReverseCharPairs(RandomCode)

        ' 4 - Convert from HEX to integer
        RandomNumber = CType("&H" & FileCode, Long)

        ' 3 - Decrypt === CryptCode = RandomNumber * KeyCode + EnterKeyTo 
        RandomNumber = RandomNumber - CType(EnterKeyTo, Long)

        ' 2 - Divide with key code   === CryptCode = RandomNumber * KeyCode 
        RandomNumber = CInt(RandomNumber / KeyCode)
        ' Pair swapping is its own inverse, which is why the decoder reuses ReverseCharPairs. The
        ' division uses / and CInt, so a code that does not divide evenly is rounded to the
        ' nearest whole number rather than rejected.
        Return RandomNumber

    End Function

    ''' <summary>
    ''' Convert the hexa code with swapped characters 
    ''' </summary>
    ''' <param name="HexNumber"></param>
    ''' <returns>hex code with swapped characters</returns>
    Public Function ReverseCharPairs(ByVal HexNumber As String) As String

        Dim strResult As String = ""
        Dim i As Integer

        'If length of the hexa string is even
        If HexNumber.Length Mod 2 = 0 Then
            ' Even length: walks positions 1, 3, 5 and so on and writes each pair as second
            ' character then first, e.g. "ABCD" becomes "BADC".
            For i = 1 To HexNumber.Length - 1 Step 2
                strResult = strResult & Mid(HexNumber, (i + 1), 1)
                strResult = strResult & Mid(HexNumber, i, 1)
            Next
        Else
            ' Odd length: swaps every full pair and stops before the last character, which is
            ' appended unchanged below, e.g. "1A2B3" becomes "A1B23". An empty string returns
            ' empty, and applying the function twice restores the input.
            For i = 1 To HexNumber.Length - 2 Step 2
                strResult = strResult & Mid(HexNumber, (i + 1), 1)
                strResult = strResult & Mid(HexNumber, i, 1)
            Next
            strResult = strResult & Mid(HexNumber, HexNumber.Length, 1)
        End If

        Return strResult
    End Function

    ''' <summary>
    ''' Close all forms
    ''' </summary>
    Public Sub CloseOpenForms()
        ' The empty Catch means an exception on one form silently skips all forms after it in this
        ' list.
        Try
            ' Reading a My.Forms property creates a default instance when none exists, but Created
            ' stays False until that instance has a window, so only forms actually shown get
            ' closed.
            If My.Forms.ProductSelectionForm.Created Then My.Forms.ProductSelectionForm.Close()
            If My.Forms.frmMsgBoxMultiLanguages.Created Then My.Forms.frmMsgBoxMultiLanguages.Close()
            ' This form alone has its unsaved-changes flag set to False before it is closed.
            If My.Forms.AnalysesTableForm.Created Then
                My.Forms.AnalysesTableForm.HasUnsavedChanges = False
                My.Forms.AnalysesTableForm.Close()
            End If
            ' Unlike the others, DosingForm is closed depending on PoolSettings.IsVisible rather
            ' than on its own Created state.
            If PoolSettings.IsVisible Then My.Forms.DosingForm.Close()
            If My.Forms.DisplayEditProductProperties.Created Then My.Forms.DisplayEditProductProperties.Close()
            If My.Forms.DisplayChangeTestName.Created Then My.Forms.DisplayChangeTestName.Close()
            If My.Forms.frmAllAccessories.Created Then My.Forms.frmAllAccessories.Close()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Encode a string to base64, returns "Unable to do" on error
    ''' </summary>
    Public Function SafeEncodeBase64(ByVal VolumeUSgal As String) As String
        ' StoreInBase64Code Base64-encodes the UTF-16 bytes of the text; any exception, such as a
        ' Nothing argument, returns the literal "Unable to do" in place of the encoding.
        Try
            Dim EncodedText As String = StoreInBase64Code(VolumeUSgal)
            Return EncodedText
        Catch ex As Exception
            Return "Unable to do"
        End Try
    End Function

    ''' <summary>
    ''' Decode a base64 string, returns "Unable to do" on error
    ''' </summary>
    Public Function SafeDecodeBase64(ByVal VolMetric As String) As String
        ' Decoding expects Base64 of UTF-16 little-endian bytes, as SafeEncodeBase64 produces;
        ' malformed Base64 lands in the Catch.
        Dim SourceText As String = VolMetric
        Try
            Dim DecodedText As String = GetFromBase64Code(SourceText)
            Return DecodedText
        Catch ex As Exception
            ' The same literal as the encoder's error result; EncodeRandomCode and
            ' DecodeRandomCode pass their decoded texts straight to CInt or CType, which throw on
            ' this text.
            Return "Unable to do"
        End Try
    End Function

    ''' <summary>
    ''' Read the whole text of a file, returns "ERROR" on error
    ''' </summary>
    Public Function ReadFileText(ByVal FilePath As String) As String
        ' Returns the whole file as one string, or the literal "ERROR" if opening or reading fails
        ' for any reason, such as a missing file or denied access.
        Dim Reader As System.IO.StreamReader
        Try
            ' StreamReader honours a byte order mark and otherwise reads the file as UTF-8.
            Reader = New System.IO.StreamReader(FilePath)
            Dim FileText As String = Reader.ReadToEnd()
            Reader.Close()
            Return FileText
        Catch ex As Exception
            Return "ERROR"
        End Try
    End Function

    ''' <summary>
    ''' Write a text into a file, returns True if saved
    ''' </summary>
    Public Function WriteFileText(ByVal strData As String, ByVal FullPath As String, Optional ByVal ErrInfo As String = "") As Boolean
        Dim Saved As Boolean = False
        Dim Writer As System.IO.StreamWriter
        Try
            ' This StreamWriter constructor creates or overwrites the file and writes UTF-8
            ' without a byte order mark.
            Writer = New System.IO.StreamWriter(FullPath)
            Writer.Write(strData)
            Writer.Close()
            ' Set only after Close returns, and Close flushes the writer, so True means the whole
            ' text reached the file.
            Saved = True
        Catch ex As Exception
            ' Any exception while opening, writing or closing returns False.
            Return Saved
        End Try
        Return Saved
    End Function

    ''' <summary>
    ''' Center a form in the client area of its parent
    ''' </summary>
    Public Sub CenterFormOnParent(ByRef frm As Object)
        ' Late-bound on Object: frm needs Left, Top, Width, Height and a Parent with ClientSize,
        ' or the call fails at run time. For a parent 800 wide and a form 300 wide, Left becomes
        ' (800 - 300) / 2 = 250.
        frm.Left = GetLarger((frm.Parent.ClientSize.Width - frm.Width) / 2, 0)
        ' GetLarger clamps to 0, so a form taller or wider than its parent is pinned to the top or
        ' left edge instead of getting a negative position.
        frm.Top = GetLarger((frm.Parent.ClientSize.Height - frm.Height) / 2, 0)
    End Sub

    ''' <summary>
    ''' Returns the larger of two values
    ''' </summary>
    Public Function GetLarger(ByRef x As Object, ByRef y As Object) As Object
        ' Compares late-bound; on a tie y is returned. IIf evaluates both x and y before choosing.
        Return IIf(x > y, x, y)
    End Function

    ''' <summary>
    ''' Returns the text of a resource in the current language and replaces the placeholders
    ''' </summary>
    ''' <param name="resID">Resource key</param>
    ''' <param name="varRemplacement">Pairs of placeholder and replacement text</param>
    Public Function GetLocalizedString(ByVal resID As String, ByVal ParamArray varRemplacement() As Object) As String
        Dim i As Long
        Dim Count As Integer = varRemplacement.Length
        Dim Result As String

        ' The resource set is picked from PoolSettings.SecondaryProfile.Language, which the
        ' language conversion routines switch to read texts of another language. For a language
        ' not in this list, Result stays Nothing.
        If PoolSettings.SecondaryProfile.Language = PoolSettings.Language.English_US Then
            ' ResourceManager.GetString returns Nothing for a key missing from that resource set.
            Result = My.Resources.ResEnglishUS.ResourceManager.GetString(resID)
        ElseIf PoolSettings.SecondaryProfile.Language = PoolSettings.Language.English_UK Then
            Result = My.Resources.ResEnglishUK.ResourceManager.GetString(resID)
        ElseIf PoolSettings.SecondaryProfile.Language = PoolSettings.Language.German Then
            Result = My.Resources.ResGermanDE.ResourceManager.GetString(resID)
        ElseIf PoolSettings.SecondaryProfile.Language = PoolSettings.Language.Italian Then
            Result = My.Resources.ResItalianIT.ResourceManager.GetString(resID)
        ElseIf PoolSettings.SecondaryProfile.Language = PoolSettings.Language.French Then
            Result = My.Resources.ResFrenchFR.ResourceManager.GetString(resID)
        ElseIf PoolSettings.SecondaryProfile.Language = PoolSettings.Language.Spanish Then
            Result = My.Resources.ResSpanishES.ResourceManager.GetString(resID)
        End If

        Dim Position As Integer
        Dim SearchText As String, ReplaceText As String
        ' Replacements come in search-and-replace pairs, so the count must be even: element i is
        ' searched for and element i + 1 inserted.
        For i = 0 To Count - 1 Step 2
            SearchText = CStr(varRemplacement(i))
            ReplaceText = CStr(varRemplacement(i + 1))
            ' Every occurrence is replaced, and each pass searches again from the start of the
            ' text, so a replacement text must not contain its own search text.
            Do
                Position = InStr(Result, SearchText)
                If Position > 0 Then
                    ' Rebuilds the string around the match: for "Add |1 now" and the pair "|1",
                    ' "salt", Position is 5, Left keeps "Add ", Right keeps 10 - 2 - 5 + 1 = 4
                    ' characters " now", giving "Add salt now".
                    Result = Left(Result, Position - 1) & ReplaceText & Right(Result, Len(Result) - Len(SearchText) - Position + 1)
                End If
            Loop Until Position = 0
        Next

        ' With no language match or a missing key, InStr finds nothing in the Nothing text and
        ' Nothing is returned.
        Return Result
    End Function

    ''' <summary>
    ''' Shift the character codes of a string
    ''' </summary>
    Public Function ShiftCharCodes(ByVal strValue As String) As String
        Dim i As Integer
        Dim Result As String

        ' Each character moves by PoolSettings.PrintCopies: down when its code is at least that
        ' amount, otherwise up, so codes never go negative. With a shift of 3, "A" (65) becomes
        ' code 62 and code 2 becomes 5.
        For i = 0 To strValue.Length - 1
            If Asc(strValue(i)) >= PoolSettings.PrintCopies Then
                Result &= Chr(Asc(strValue(i)) - PoolSettings.PrintCopies)
            Else
                Result &= Chr(Asc(strValue(i)) + PoolSettings.PrintCopies)
            End If
        Next

        ' Result starts as Nothing; concatenation treats it as empty, but an empty input returns
        ' Nothing itself.
        Return Result
    End Function

    ''' <summary>
    ''' Insert a line break between all characters of a string
    ''' </summary>
    Public Function InsertLineBreaksBetweenChars(ByVal strValue As String) As String
        Dim i As Integer
        Dim Result As String = ""

        ' Adds CR LF after every character except the last, e.g. "abc" becomes "a", "b" and "c" on
        ' three lines with no trailing break; an empty input returns an empty string.
        For i = 1 To strValue.Length
            If i < strValue.Length Then
                Result = Result & Mid(strValue, i, 1) & vbCrLf
            Else
                Result &= Mid(strValue, i, 1)
            End If
        Next

        Return Result
    End Function

    ''' <summary>
    ''' Calculate the saturation index, returns -1000 if a value is out of range
    ''' </summary>
    Public Function CalculateSaturationIndex(ByVal ApplyTAcorrection As Boolean, ByVal pHvalue As Single, ByVal TempCelsius As Single, ByVal CaHardness As Integer, ByVal TA As Integer, ByVal ICA As Integer, Optional ByVal TDS As Integer = 1000) As Single

        ' Any input outside these ranges returns the sentinel -1000 before a table is read. The
        ' bounds also limit the indexes used below, e.g. TDS up to 12000 gives a TDS table index
        ' of at most 1200 and pH 9 a correction index of 90.
        If pHvalue < 5 Or pHvalue > 9 Or CaHardness < 0 Or CaHardness > 1000 Or TA < 0 Or TA > 800 Or ICA < 0 Or ICA > 300 Or TDS < 0 Or TDS > 12000 Or TempCelsius < 2 Or TempCelsius > 50 Then
            Return -1000
        End If

        Try
            If Not ApplyTAcorrection Then
                ' Without correction the index is pH plus the temperature, calcium and alkalinity
                ' factors minus the TDS factor. CInt rounds half to even, so 24.5 °C reads table
                ' entry 24 and TDS 1005 reads entry 100.
                Return pHvalue + PoolSettings.DosageSet.TemperatureFactor(CInt(TempCelsius)) + PoolSettings.DosageSet.CalciumFactor(CaHardness) + PoolSettings.DosageSet.AlkalinityFactor(TA) - PoolSettings.DosageSet.TdsFactor(CInt(TDS / 10))
            End If
            If ApplyTAcorrection Then
                ' The pH selects the correction factor in tenths, e.g. pH 7.4 reads entry 74; TA
                ' 120 with a factor of 0.3 and ICA 50 gives CInt(120 - 15) = 105.
                Dim CorrectedTA As Integer = CInt(TA - PoolSettings.DosageSet.CyanuricCorrectionFactor(CInt(pHvalue * 10)) * ICA)
                ' Clamped so the alkalinity table is never indexed with a negative value, which
                ' would happen when the cyanuric correction exceeds TA.
                If CorrectedTA < 0 Then
                    CorrectedTA = 0
                End If
                Return pHvalue + PoolSettings.DosageSet.TemperatureFactor(CInt(TempCelsius)) + PoolSettings.DosageSet.CalciumFactor(CaHardness) + PoolSettings.DosageSet.AlkalinityFactor(CorrectedTA) - PoolSettings.DosageSet.TdsFactor(CInt(TDS / 10))
            End If
        Catch ex As Exception
            ' Any failure in the table lookups, such as an index outside a table, gives the same
            ' -1000 sentinel as invalid input.
            Return -1000
        End Try

    End Function

    ''' <summary>
    ''' Return only the value CustomerNumber and PoolNumber as value
    ''' </summary>
    Public Function BuildCustomerPoolCode(CustomerNumber As Integer, PoolNumber As Integer) As String

        ' Pads the customer to four digits and the pool to two, e.g. 12 and 3 give "001203";
        ' ExtractCustomerNumber and ExtractPoolNumber split that layout back apart, which holds
        ' while both numbers fit their widths.
        Dim sCustomerNumber As String = Format(CustomerNumber, "0000")
        Dim sPoolNumber As String = Format(PoolNumber, "00")

        Return sCustomerNumber & sPoolNumber

    End Function

    ''' <summary>
    ''' Return only the value CustomerNumber of CustomerNumber and PoolNumber
    ''' </summary>
    Public Function ExtractCustomerNumber(CustPoolNumber As Integer) As Integer

        ' Pads to six digits and drops the last two, e.g. 1203 becomes "001203", then "0012",
        ' giving 12.
        Dim str As String = Format(CustPoolNumber, "000000")
        Dim CustNumber As String = str.Remove(4, 2)

        Return CInt(CustNumber)

    End Function

    ''' <summary>
    ''' Return only the value PoolNumber of CustomerNumber and PoolNumber
    ''' </summary>
    Public Function ExtractPoolNumber(CustPoolNumber As Integer) As Integer

        Dim PoolNumber As String = Format(CustPoolNumber, "000000")

        Dim PoolNo As String
        ' Takes characters 5 and 6 of the padded text, e.g. 1203 gives "03" and so 3.
        PoolNo = Mid(PoolNumber, 5, 2)

        Return CInt(PoolNo)

    End Function

    ''' <summary>
    ''' Replace the configured separator in a string value
    ''' </summary>
    Public Function ReplaceConfiguredSeparator(Value As String) As String

        Dim ConvertStr As String = Value
        ' Replaces every occurrence of the ReportFooter text with the ReportTitle text; an empty
        ' ReportFooter makes String.Replace throw, and a Nothing Value fails on the call.
        ConvertStr = Value.Replace(PoolSettings.ReportFooter, PoolSettings.ReportTitle)

        Return ConvertStr

    End Function

    ''' <summary>
    ''' Return Celsius value from Fahrenheit value
    ''' </summary>
    ''' <remarks>
    ''' C = (5/9) * (F - 32)
    ''' </remarks>
    Public Function FahrenheitToCelsius(Fahrenheid As Single) As Single

        ' 0.5555... is 5/9 written out, e.g. 212 °F gives 100 °C and 32 °F gives 0.
        Return 0.5555555555555556 * (Fahrenheid - 32)

    End Function

    ''' <summary>
    ''' Return Fahrenheit value from Celsius value
    ''' </summary>
    ''' <remarks>
    ''' F = (9/5) * C + 32
    ''' </remarks>
    Public Function CelsiusToFahrenheit(Celsius As Single) As Single

        ' 1.8 is 9/5, e.g. 100 °C gives 212 °F; this and FahrenheitToCelsius invert each other up
        ' to Single rounding.
        Return 1.8 * Celsius + 32

    End Function

    ''' <summary>
    ''' Round a value bigger than 20 to the closest value
    ''' 5 10 25 50 100 250 500 1000 5000
    ''' </summary>
    Public Function RoundVolumeForDisplay(Value As Long) As Integer

        ' Picks a rounding step from the size of the value and delegates to RoundToFigure, e.g. 37
        ' uses step 5 and becomes 35, 730 uses step 25 and becomes 725, 3040 uses step 100 and
        ' becomes 3000. Values below 20, including negatives, are returned unrounded.
        Select Case Value
            Case Is < 20
                Return CInt(Value)
            Case Is < 100
                Return CInt(RoundToFigure(CInt(Value), "5"))
            Case Is <= 500
                Return CInt(RoundToFigure(CInt(Value), "10"))
            Case Is <= 1000
                Return CInt(RoundToFigure(CInt(Value), "25"))
            Case Is <= 2500
                Return CInt(RoundToFigure(CInt(Value), "50"))
            Case Is <= 6000
                Return CInt(RoundToFigure(CInt(Value), "100"))
            Case Is <= 10000
                Return CInt(RoundToFigure(CInt(Value), "250"))
            Case Is <= 25000
                Return CInt(RoundToFigure(CInt(Value), "500"))
            Case Is <= 100000
                Return CInt(RoundToFigure(CInt(Value), "1000"))
            Case Else
                Return CInt(RoundToFigure(CInt(Value), "5000"))
        End Select

    End Function

    ''' <summary>
    ''' Format a gram value in g or kg
    ''' </summary>
    Public Function FormatGramWeight(Value As String) As String

        ' An empty text returns empty, and so does text that CInt cannot convert; CInt rounds
        ' decimals half to even, so "12.5" gives 12.
        If Not Value = "" Then
            Dim GramValue As Integer
            Try
                GramValue = CInt(Value)
            Catch
                Return ("")
            End Try

            ' Calculate in addapted metric unit
            If GramValue < 1000 Then
                ' Below 1000 the grams are shown as a whole number, e.g. "850 g"; negative values
                ' also take this branch.
                Return GramValue.ToString & " g"
            ElseIf GramValue >= 1000 And GramValue < 10000 Then
                ' From 1 kg the decimals shrink as the value grows: 2340 gives "2.34 kg", 12500
                ' gives "12.5 kg" and 30000 gives "30 kg". Format uses the current culture's
                ' decimal separator, which ParseWeightText then relies on when reading the text
                ' back.
                Return Format(GramValue / 1000, "0.00") & " kg"
            ElseIf GramValue >= 10000 And GramValue < 25000 Then
                Return Format(GramValue / 1000, "0.0") & " kg"
            Else
                Return Format(GramValue / 1000, "0") & " kg"
            End If

        Else

            Return ""

        End If

    End Function

    ''' <summary>
    ''' Round a gram value to a standard measure and format it in g or kg
    ''' </summary>
    Public Function FormatGramWithMeasure(Value As String) As String

        Dim GramValue As Integer
        Dim RoundFigure As String = ""

        ' Clears the shared RunningTotal on every call, even though this function never adds to
        ' it.
        RunningTotal = 0

        If Not Value = "" Then
            Try
                ' Same input rules as FormatGramWeight: empty or non-numeric text returns an empty
                ' string.
                GramValue = CInt(Value)
            Catch
                Return ("") ' Not a str
            End Try
        Else

            Return ""

        End If

        ' Calculate in addapted metric unit
        If GramValue < 1000 Then

            ' Below 1 kg the same steps as RoundVolumeForDisplay apply: under 20 unrounded, then
            ' steps of 5, 10 and 25, e.g. 730 gives "725 g".
            Select Case GramValue
                Case Is < 20
                    Return GramValue.ToString & " g"
                Case Is < 100
                    Return RoundToFigure(GramValue, "5").ToString & " g"
                Case Is <= 500
                    Return RoundToFigure(GramValue, "10").ToString & " g"
                Case Is > 500
                    Return RoundToFigure(GramValue, "25").ToString & " g"
            End Select

        ElseIf GramValue >= 1000 Then

            Select Case GramValue
                Case Is < 2500
                    ' From 1 kg the value is rounded in grams first and then shown in kg, e.g.
                    ' 1234 rounds to 1250 in steps of 50 and shows as "1.25 kg", and 18300 rounds
                    ' to 18500 in steps of 500 and shows as "18.5 kg". These upper bounds are
                    ' exclusive while RoundVolumeForDisplay's are inclusive, so 2500 uses step 100
                    ' here but step 50 there.
                    Return Format(RoundToFigure(GramValue, "50") / 1000, "0.00") & " kg"
                Case Is < 6000
                    Return Format(RoundToFigure(GramValue, "100") / 1000, "0.00") & " kg"
                Case Is < 10000
                    Return Format(RoundToFigure(GramValue, "250") / 1000, "0.00") & " kg"
                Case Is < 25000
                    Return Format(RoundToFigure(GramValue, "500") / 1000, "0.0") & " kg"
                Case Is < 100000
                    Return Format(RoundToFigure(GramValue, "1000") / 1000, "0") & " kg"
                Case Else
                    Return Format(RoundToFigure(GramValue, "5000") / 1000, "0") & " kg"
            End Select
        End If

    End Function

    ''' <summary>
    ''' Format a ml value in ml or L
    ''' </summary>
    Public Function FormatMillilitres(Value As String) As String

        ' Same thresholds and formats as FormatGramWeight with ml and L as the units, e.g. 2340
        ' gives "2.34 L".
        If Not Value = "" Then
            Dim MlValue As Integer
            Try
                MlValue = CInt(Value)
            Catch
                Return ("")
            End Try

            ' Calculate in addapted metric unit
            If MlValue < 1000 Then
                Return MlValue.ToString & " ml"
            ElseIf MlValue >= 1000 And MlValue < 10000 Then
                Return Format(MlValue / 1000, "0.00") & " L"
            ElseIf MlValue >= 10000 And MlValue < 25000 Then
                Return Format(MlValue / 1000, "0.0") & " L"
            Else
                Return Format(MlValue / 1000, "0") & " L"
            End If

        Else

            Return ""

        End If

    End Function

    ''' <summary>
    ''' Round a ml value to a standard measure and format it in ml or L
    ''' </summary>
    Public Function FormatMillilitresAndLitres(Value As String) As String

        Dim MlValue As Integer
        Dim RoundFigure As String = ""

        ' Empty or non-numeric text returns an empty string; unlike FormatGramWithMeasure, this
        ' function leaves RunningTotal alone.
        If Not Value = "" Then
            Try
                MlValue = CInt(Value)
            Catch
                Return ("")
            End Try
        Else

            Return ""

        End If

        ' Calculate in addapted metric unit
        If MlValue < 1000 Then

            ' Mirrors FormatGramWithMeasure step for step with ml and L labels, e.g. 1234 gives
            ' "1.25 L".
            Select Case MlValue
                Case Is < 20
                    Return MlValue.ToString & " ml"
                Case Is < 100
                    Return RoundToFigure(MlValue, "5").ToString & " ml"
                Case Is <= 500
                    Return RoundToFigure(MlValue, "10").ToString & " ml"
                Case Is > 500
                    Return RoundToFigure(MlValue, "25").ToString & " ml"
            End Select

        ElseIf MlValue >= 1000 Then

            Select Case MlValue
                Case Is < 2500
                    Return Format(RoundToFigure(MlValue, "50") / 1000, "0.00") & " L"
                Case Is < 6000
                    Return Format(RoundToFigure(MlValue, "100") / 1000, "0.00") & " L"
                Case Is < 10000
                    Return Format(RoundToFigure(MlValue, "250") / 1000, "0.00") & " L"
                Case Is < 25000
                    Return Format(RoundToFigure(MlValue, "500") / 1000, "0.0") & " L"
                Case Is < 100000
                    Return Format(RoundToFigure(MlValue, "1000") / 1000, "0") & " L"
                Case Else
                    Return Format(RoundToFigure(MlValue, "5000") / 1000, "0") & " L"
            End Select
        End If

    End Function

    ''' <summary>
    ''' Round a value to the closest multiple of the round figure
    ''' </summary>
    Public Function RoundToFigure(intValue As Integer, strRoundFigure As String) As Integer

        ' Rounds a non-negative value to the nearest multiple of the step named by the text, with
        ' halves rounding up, e.g. 1250 with "100" gives 1300. A step text not listed here matches
        ' no case and returns 0.
        Select Case strRoundFigure
            Case "5"
                ' For step 5, remainders 0 to 2 round down and 3 or 4 round up, e.g. 37 gives 35
                ' and 38 gives 40.
                If intValue Mod 5 <= 2 Then
                    ' The / operator yields a Double, so Math.Floor gives the lower multiple,
                    ' which is converted back to Integer on return.
                    Return (Math.Floor(intValue / 5) * 5)
                ElseIf intValue Mod 5 > 2 Then
                    Return (Math.Floor(intValue / 5) * 5) + 5
                End If
            Case "10"
                If intValue Mod 10 < 5 Then
                    Return (Math.Floor(intValue / 10) * 10)
                ElseIf intValue Mod 10 >= 5 Then
                    Return (Math.Floor(intValue / 10) * 10) + 10
                End If
            Case "25"
                ' Step 25 has no whole-number half, so remainders from 13 up round up, e.g. 738
                ' with remainder 13 gives 750.
                If intValue Mod 25 < 13 Then
                    Return (Math.Floor(intValue / 25) * 25)
                ElseIf intValue Mod 25 >= 13 Then
                    Return (Math.Floor(intValue / 25) * 25) + 25
                End If
            Case "50"
                If intValue Mod 50 < 25 Then
                    Return (Math.Floor(intValue / 50) * 50)
                ElseIf intValue Mod 50 >= 25 Then
                    Return (Math.Floor(intValue / 50) * 50) + 50
                End If
            Case "100"
                If intValue Mod 100 < 50 Then
                    Return (Math.Floor(intValue / 100) * 100)
                ElseIf intValue Mod 100 >= 50 Then
                    Return (Math.Floor(intValue / 100) * 100) + 100
                End If
            Case "250"
                If intValue Mod 250 < 125 Then
                    Return (Math.Floor(intValue / 250) * 250)
                ElseIf intValue Mod 250 >= 125 Then
                    Return (Math.Floor(intValue / 250) * 250) + 250
                End If
            Case "500"
                If intValue Mod 500 < 250 Then
                    Return (Math.Floor(intValue / 500) * 500)
                ElseIf intValue Mod 500 >= 250 Then
                    Return (Math.Floor(intValue / 500) * 500) + 500
                End If
            Case "1000"
                If intValue Mod 1000 < 500 Then
                    Return (Math.Floor(intValue / 1000) * 1000)
                ElseIf intValue Mod 1000 >= 500 Then
                    Return (Math.Floor(intValue / 1000) * 1000) + 1000
                End If
            Case "5000"
                ' e.g. 122400 has remainder 2400 and gives 120000, while 122600 gives 125000.
                If intValue Mod 5000 < 2500 Then
                    Return (Math.Floor(intValue / 5000) * 5000)
                ElseIf intValue Mod 5000 >= 2500 Then
                    Return (Math.Floor(intValue / 5000) * 5000) + 5000
                End If

        End Select

    End Function

    ''' <summary>
    ''' Format a gram value in ounces with fractions
    ''' </summary>
    Public Function FormatPoundsAndOunces(ByVal Value As String) As String
        Dim Ounces As Integer
        Dim GramValue As Integer
        Dim OunceRest As Single
        Dim Fraction As String
        Dim Result As String = ""

        ' Empty or non-numeric text returns an empty string.
        If Value <> "" Then
            Try
                GramValue = CInt(Value)
            Catch ex As Exception
                Return ""
            End Try
        Else
            Return ""
        End If

        ' PoolSettings.CurrentAlkalinity.Target serves as grams per displayed unit and TargetNote
        ' as its label. With a divisor of 28, 100 g is 3.57 units: Ounces 3, rest 0.57, which
        ' ToFraction turns into "½", giving "3½" and the label.
        If GramValue >= PoolSettings.CurrentAlkalinity.Target Then
            Ounces = CInt(Math.Floor(GramValue / PoolSettings.CurrentAlkalinity.Target))
            OunceRest = CSng(GramValue / PoolSettings.CurrentAlkalinity.Target - Ounces)
            ' Below 6 whole units the remainder is shown in quarters, from 6 on only in halves.
            If Ounces < 6 Then
                Fraction = ToFraction(OunceRest, True)
            Else
                Fraction = ToFraction(OunceRest, False)
            End If
            ' "+1" means the remainder rounds up to a whole unit, so the count is raised and no
            ' fraction is shown.
            If Fraction = "+1" Then
                Ounces += 1
                Fraction = ""
            End If
            ' From 12 whole units the fraction is dropped, so the remainder is truncated unless it
            ' already rounded up to "+1".
            If Ounces >= 12 Then
                Fraction = ""
            End If
            Result = Ounces.ToString & Fraction & " " & PoolSettings.CurrentAlkalinity.TargetNote
        ElseIf GramValue < PoolSettings.CurrentAlkalinity.Target Then
            ' Below one unit only a fraction can appear; Ounces starts at 0, so "+1" makes it
            ' exactly 1, and a remainder of 0.125 or less gives "0" with the label.
            Fraction = ToFraction(GramValue / PoolSettings.CurrentAlkalinity.Target, True)
            If Fraction = "+1" Then
                Ounces += 1
                Fraction = ""
            End If
            If Not Ounces = 0 Or Not Fraction = "" Then
                If Ounces > 0 Then
                    Result = Ounces.ToString & Fraction & " " & PoolSettings.CurrentAlkalinity.TargetNote
                Else
                    Result = Fraction & " " & PoolSettings.CurrentAlkalinity.TargetNote
                End If
            Else
                Result = "0 " & PoolSettings.CurrentAlkalinity.TargetNote
            End If
        End If

        Return Result
    End Function

    ''' <summary>
    ''' Format a gram value in pounds and ounces
    ''' </summary>
    Public Function FormatImperialWeight(ByVal Value As String) As String
        Dim Ounces As Integer, Pounds As Integer
        Dim GramValue As Integer
        Dim OunceGrams As Single, OunceRest As Single
        Dim Fraction As String
        Dim Result As String = ""

        If Value <> "" Then
            Try
                GramValue = CInt(Value)
            Catch ex As Exception
                Return ""
            End Try
        Else
            Return ""
        End If

        ' Overwrites the shared RunningTotal with the parsed gram value.
        RunningTotal = GramValue

        ' CurrentAlkalinity.Level serves as grams per large unit with LevelNote as its label,
        ' Target as grams per small unit with TargetNote. The branches run from large to small: at
        ' least one large unit, at least one small unit, then below one small unit.
        If GramValue >= PoolSettings.CurrentAlkalinity.Level Then
            Pounds = CInt(Math.Floor(GramValue / PoolSettings.CurrentAlkalinity.Level))
            ' From 20 large units the value is rounded to whole large units and small units are
            ' dropped.
            If Pounds >= 20 Then
                Pounds = CInt(Math.Floor(GramValue / PoolSettings.CurrentAlkalinity.Level + 0.5))
                Result = Pounds.ToString & " " & PoolSettings.CurrentAlkalinity.LevelNote
            ElseIf Pounds < 20 Then
                OunceGrams = CSng(GramValue - Pounds * PoolSettings.CurrentAlkalinity.Level)
                ' The leftover grams are rounded to the nearest whole small unit, and reaching 16
                ' carries into the large unit. With divisors 454 and 28, 1000 g gives 2 large
                ' units and 92 g left, Floor(3.29 + 0.5) = 3, so "2", LevelNote, "3", TargetNote.
                Ounces = CInt(Math.Floor(OunceGrams / PoolSettings.CurrentAlkalinity.Target + 0.5))
                If Ounces = 16 Then
                    Pounds += 1
                    Ounces = 0
                End If
                If Ounces <> 0 Then
                    Result = Pounds.ToString & " " & PoolSettings.CurrentAlkalinity.LevelNote & " " & Ounces.ToString & " " & PoolSettings.CurrentAlkalinity.TargetNote
                Else
                    Result = Pounds.ToString & " " & PoolSettings.CurrentAlkalinity.LevelNote
                End If
            End If
        ElseIf GramValue >= PoolSettings.CurrentAlkalinity.Target Then
            Ounces = CInt(Math.Floor(GramValue / PoolSettings.CurrentAlkalinity.Target))
            ' From 12 small units the value is rounded to whole small units; a rounded 16 is shown
            ' as one large unit instead.
            If Ounces >= 12 Then
                Ounces = CInt(Math.Floor(GramValue / PoolSettings.CurrentAlkalinity.Target + 0.5))
                If Ounces = 16 Then
                    Pounds += 1
                    Result = Pounds.ToString & " " & PoolSettings.CurrentAlkalinity.LevelNote
                Else
                    Result = Ounces.ToString & " " & PoolSettings.CurrentAlkalinity.TargetNote
                End If
            ElseIf Ounces < 12 Then
                ' The quotient lies from Ounces up to Ounces + 1, so Mod Ounces leaves just its
                ' fractional part, e.g. 3.4 Mod 3 = 0.4.
                OunceRest = CSng(GramValue / PoolSettings.CurrentAlkalinity.Target Mod Ounces)
                If Ounces < 6 Then
                    Fraction = ToFraction(OunceRest, True)
                Else
                    Fraction = ToFraction(OunceRest, False)
                End If
                ' A remainder that rounds up adds one whole small unit and removes the fraction.
                If Fraction = "+1" Then
                    Ounces += 1
                    If Ounces = 16 Then
                        Pounds += 1
                        Ounces = 0
                    End If
                    Fraction = ""
                End If
                If Not Ounces = 0 And Pounds > 0 Then
                    Result = Pounds.ToString & " " & PoolSettings.CurrentAlkalinity.LevelNote & " " & Ounces.ToString & Fraction & " " & PoolSettings.CurrentAlkalinity.TargetNote
                ElseIf Pounds > 0 Then
                    Result = Pounds.ToString & " " & PoolSettings.CurrentAlkalinity.LevelNote
                Else
                    Result = Ounces.ToString & Fraction & " " & PoolSettings.CurrentAlkalinity.TargetNote
                End If
            End If
        ElseIf GramValue < PoolSettings.CurrentAlkalinity.Target Then
            ' Below one small unit the result is a bare fraction, exactly one unit after "+1", or
            ' "0" with the label when the remainder is 0.125 or less.
            Fraction = ToFraction(GramValue / PoolSettings.CurrentAlkalinity.Target, True)
            If Fraction = "+1" Then
                Ounces += 1
                Fraction = ""
            End If
            If Ounces <> 0 Then
                Result = Ounces.ToString & Fraction & " " & PoolSettings.CurrentAlkalinity.TargetNote
            ElseIf Fraction <> "" Then
                Result = Fraction & " " & PoolSettings.CurrentAlkalinity.TargetNote
            Else
                Result = "0 " & PoolSettings.CurrentAlkalinity.TargetNote
            End If
        End If

        Return Result
    End Function

    ''' <summary>
    ''' Format a ml value in fluid ounces with fractions
    ''' </summary>
    Public Function FormatFluidOunces(ByVal Value As String) As String
        Dim Ounces As Integer
        Dim MlValue As Integer
        Dim OunceRest As Single
        Dim Fraction As String
        Dim Result As String = ""

        If Value <> "" Then
            Try
                MlValue = CInt(Value)
            Catch ex As Exception
                Return ""
            End Try
        Else
            Return ""
        End If

        ' Same logic as FormatPoundsAndOunces for volumes:
        ' PoolSettings.CurrentReadings.Temperature is millilitres per displayed unit and
        ' TemperatureNote its label; quarters below 6 units, halves from 6, no fraction from 12.
        If MlValue >= PoolSettings.CurrentReadings.Temperature Then
            Ounces = CInt(Math.Floor(MlValue / PoolSettings.CurrentReadings.Temperature))
            OunceRest = CSng(MlValue / PoolSettings.CurrentReadings.Temperature - Ounces)
            If Ounces < 6 Then
                Fraction = ToFraction(OunceRest, True)
            Else
                Fraction = ToFraction(OunceRest, False)
            End If
            If Fraction = "+1" Then
                Ounces += 1
                Fraction = ""
            End If
            If Ounces >= 12 Then
                Fraction = ""
            End If
            Result = Ounces.ToString & Fraction & " " & PoolSettings.CurrentReadings.TemperatureNote
        ElseIf MlValue < PoolSettings.CurrentReadings.Temperature Then
            ' Below one unit only a fraction, exactly 1 after "+1", or "0" with the label is
            ' shown.
            Fraction = ToFraction(MlValue / PoolSettings.CurrentReadings.Temperature, True)
            If Fraction = "+1" Then
                Ounces += 1
                Fraction = ""
            End If
            If Not Ounces = 0 Or Not Fraction = "" Then
                If Ounces > 0 Then
                    Result = Ounces.ToString & Fraction & " " & PoolSettings.CurrentReadings.TemperatureNote
                Else
                    Result = Fraction & " " & PoolSettings.CurrentReadings.TemperatureNote
                End If
            Else
                Result = "0 " & PoolSettings.CurrentReadings.TemperatureNote
            End If
        End If

        Return Result
    End Function

    ''' <summary>
    ''' Format a ml value in gallons, quarts, cups or fluid ounces
    ''' </summary>
    Public Function FormatImperialVolume(ByVal Value As String) As String
        Dim Ounces As Integer
        Dim MlValue As Integer
        Dim OunceRest As Single, Quantity As Single
        Dim Fraction As String
        Dim Result As String = ""

        If Value <> "" Then
            Try
                MlValue = CInt(Value)
            Catch ex As Exception
                Return ""
            End Try
        Else
            Return ""
        End If

        ' Tries the divisors from the largest unit down, Chlorine, Ph, Hardness, then Temperature,
        ' and uses the first one the value reaches, so they must be in descending order.
        If MlValue >= PoolSettings.CurrentReadings.Chlorine Then
            Quantity = CSng(MlValue / PoolSettings.CurrentReadings.Chlorine)
            ' Large-unit amounts keep two decimals below 5, one below 25 and none beyond.
            If Quantity < 5 Then
                Result = Format(Quantity, "0.00") & " " & PoolSettings.CurrentReadings.ChlorineNote
            ElseIf Quantity < 25 Then
                Result = Format(Quantity, "0.0") & " " & PoolSettings.CurrentReadings.ChlorineNote
            Else
                Result = Format(Quantity, "0") & " " & PoolSettings.CurrentReadings.ChlorineNote
            End If
        ElseIf MlValue >= PoolSettings.CurrentReadings.Ph Then
            Quantity = CSng(MlValue / PoolSettings.CurrentReadings.Ph)
            ' The two middle units are always shown as decimals, two places for PhNote and one for
            ' HardnessNote, never as fractions.
            Result = Format(Quantity, "0.00") & " " & PoolSettings.CurrentReadings.PhNote
        ElseIf MlValue >= PoolSettings.CurrentReadings.Hardness Then
            Quantity = CSng(MlValue / PoolSettings.CurrentReadings.Hardness)
            Result = Format(Quantity, "0.0") & " " & PoolSettings.CurrentReadings.HardnessNote
        ElseIf MlValue >= PoolSettings.CurrentReadings.Temperature Then
            ' In the small unit, quotients below 6 get quarter fractions, below 12 half fractions,
            ' and from 12 only the truncated whole number.
            Ounces = CInt(Math.Floor(MlValue / PoolSettings.CurrentReadings.Temperature))
            If MlValue / PoolSettings.CurrentReadings.Temperature < 6 Then
                OunceRest = CSng(MlValue / PoolSettings.CurrentReadings.Temperature - Ounces)
                Fraction = ToFraction(OunceRest, True)
                If Fraction = "+1" Then
                    Ounces += 1
                    Fraction = ""
                End If
                Result = Ounces.ToString & Fraction & " " & PoolSettings.CurrentReadings.TemperatureNote
            ElseIf MlValue / PoolSettings.CurrentReadings.Temperature < 12 Then
                OunceRest = CSng(MlValue / PoolSettings.CurrentReadings.Temperature - Ounces)
                Fraction = ToFraction(OunceRest, False)
                If Fraction = "+1" Then
                    Ounces += 1
                    Fraction = ""
                End If
                Result = Ounces.ToString & Fraction & " " & PoolSettings.CurrentReadings.TemperatureNote
            Else
                ' Int truncates, so 13.8 units show as 13.
                Ounces = CInt(Int(MlValue / PoolSettings.CurrentReadings.Temperature))
                Result = Ounces.ToString & " " & PoolSettings.CurrentReadings.TemperatureNote
            End If
        ElseIf MlValue < PoolSettings.CurrentReadings.Temperature Then
            ' Below one small unit the same fraction-only rules as in FormatFluidOunces apply.
            Fraction = ToFraction(MlValue / PoolSettings.CurrentReadings.Temperature, True)
            If Fraction = "+1" Then
                Ounces += 1
                Fraction = ""
            End If
            If Ounces <> 0 Then
                Result = Ounces.ToString & Fraction & " " & PoolSettings.CurrentReadings.TemperatureNote
            ElseIf Fraction <> "" Then
                Result = Fraction & " " & PoolSettings.CurrentReadings.TemperatureNote
            Else
                Result = "0 " & PoolSettings.CurrentReadings.TemperatureNote
            End If
        End If

        Return Result
    End Function

    ''' <summary>
    ''' Convert the decimal part of a value to a fraction text, "+1" means round up
    ''' </summary>
    Private Function ToFraction(ByVal value As Double, ByVal quarterSteps As Boolean) As String
        Dim Fraction As String = ""

        ' Maps a remainder between 0 and 1 to a display fraction. With quarter steps each fraction
        ' covers half a step on either side: up to 0.125 none, to 0.375 "¼", to 0.625 "½", to
        ' 0.875 "¾", to 1 "+1".
        If quarterSteps Then
            If value <= 0.125 Then
                Fraction = ""
            ElseIf value > 0.125 And value <= 0.25 Then
                Fraction = "¼"
            ElseIf value > 0.25 And value <= 0.375 Then
                Fraction = "¼"
            ElseIf value > 0.375 And value <= 0.5 Then
                Fraction = "½"
            ElseIf value > 0.5 And value <= 0.625 Then
                Fraction = "½"
            ElseIf value > 0.625 And value <= 0.75 Then
                Fraction = "¾"
            ElseIf value > 0.75 And value <= 0.875 Then
                Fraction = "¾"
            ElseIf value > 0.875 And value <= 1 Then
                Fraction = "+1"
            End If
            Return Fraction
        End If

        ' Half steps: up to 0.25 none, to 0.75 "½", to 1 "+1". In both modes a value below 0 gives
        ' an empty string via the first branch, and a value above 1 matches no branch and also
        ' gives an empty string.
        If Not quarterSteps Then
            If value <= 0.25 Then
                Fraction = ""
            ElseIf value > 0.25 And value <= 0.75 Then
                Fraction = "½"
            ElseIf value > 0.75 And value <= 1 Then
                Fraction = "+1"
            End If
            Return Fraction
        End If
    End Function

    ''' <summary>
    ''' Convert a volume from the main unit to the second unit
    ''' </summary>
    Public Function ConvertVolumeUnits(ByVal VolumeToConvert As Decimal, ByVal VolumeMain As Integer, ByVal VolumeSecond As Integer) As Decimal
        Dim CubicMeters As Decimal

        ' Converts through cubic metres: the source unit code is first turned into cubic metres,
        ' then into the target code. Code 1 divides by 1000, code 2 is taken as is, code 3 uses
        ' PoolSettings.DensityFactor per thousand and code 4 uses
        ' PoolSettings.CurrentReadings.Chlorine per million.
        If VolumeMain = 2 Then
            CubicMeters = VolumeToConvert
        ElseIf VolumeMain = 3 Then
            CubicMeters = CDec(VolumeToConvert * PoolSettings.DensityFactor / 1000)
        ElseIf VolumeMain = 4 Then
            ' FormatImperialVolume divides millilitres by the same Chlorine value, so it counts
            ' millilitres per unit, and dividing by a million turns that into cubic metres.
            CubicMeters = CDec(VolumeToConvert * PoolSettings.CurrentReadings.Chlorine / 1000000)
        ElseIf VolumeMain = 1 Then
            ' e.g. 5000 in code 1 gives 5 cubic metres, and target code 1 multiplies back to 5000.
            CubicMeters = VolumeToConvert / 1000
        End If

        Dim Result As Decimal
        ' An unknown source code leaves 0 cubic metres and an unknown target code leaves Result at
        ' 0, so both give 0 rather than an error.
        If VolumeSecond = 1 Then
            Result = CubicMeters * 1000
        ElseIf VolumeSecond = 2 Then
            Result = CubicMeters
        ElseIf VolumeSecond = 3 Then
            Result = CDec(CubicMeters * 1000 / PoolSettings.DensityFactor)
        ElseIf VolumeSecond = 4 Then
            Result = CDec(CubicMeters * 1000000 / PoolSettings.CurrentReadings.Chlorine)
        End If

        Return Result
    End Function

    ''' <summary>
    ''' Convert a concentration between the main unit and the second unit
    ''' </summary>
    Public Function ConvertConcentration(Concentration As Single, FromUnitToUnit As UnitConversionMode, _
                              Concentration_Second As Integer, CaH_or_TA_value As ConcentrationTarget) As String

        ' Scales a concentration between the main unit and one of five secondary units by a fixed
        ' factor; main to second keeps one decimal, second to main rounds to a whole number. For
        ' code 3, 100 gives "10.0" and 10 gives "100" back.
        Select Case FromUnitToUnit
            Case UnitConversionMode.MainToSecond
                If Concentration_Second = 1 Then
                    Return Format(Concentration * 0.067, "0.0")
                ElseIf Concentration_Second = 2 Then
                    Return Format(Concentration * 0.056, "0.0")
                ElseIf Concentration_Second = 3 Then
                    Return Format(Concentration * 0.1, "0.0")
                ElseIf Concentration_Second = 4 Then
                    Return Format(Concentration * 0.058, "0.0")

                ElseIf Concentration_Second = 5 Then
                    ' Code 5 depends on the quantity: calcium hardness and total alkalinity use
                    ' different factors and two decimals; any other combination ends without a
                    ' Return and gives Nothing.
                    If CaH_or_TA_value = ConcentrationTarget.CaH_2 Then
                        Return Format(Concentration * 0.00999, "0.00")
                    ElseIf CaH_or_TA_value = ConcentrationTarget.TA_1 Then
                        Return Format(Concentration * 0.02, "0.00")
                    End If
                End If
            Case UnitConversionMode.SecondToMain
                If Concentration_Second = 1 Then
                    ' Dividing by the same factors inverts the first branch, e.g. code 1 turns 6.7
                    ' back into "100".
                    Return Format(Concentration / 0.067, "0")
                ElseIf Concentration_Second = 2 Then
                    Return Format(Concentration / 0.056, "0")
                ElseIf Concentration_Second = 3 Then
                    Return Format(Concentration / 0.1, "0")
                ElseIf Concentration_Second = 4 Then
                    Return Format(Concentration / 0.058, "0")

                ElseIf Concentration_Second = 5 Then
                    If CaH_or_TA_value = ConcentrationTarget.CaH_2 Then
                        Return Format(Concentration / 0.00999, "0")
                    ElseIf CaH_or_TA_value = ConcentrationTarget.TA_1 Then
                        Return Format(Concentration / 0.02, "0")
                    End If
                End If
        End Select

    End Function

    ''' <summary>
    ''' Add up formatted weight or volume texts and return the total formatted
    ''' </summary>
    Public Function ParseWeightText(ByVal WeightOrVolume As WeightOrVolumeKind, ByVal enuVolumeValue As PoolSettings.VolumeUnit, ByVal Value As Array, ByVal ArrayDimension As Integer) As String
        ' Sums a list of formatted amounts into one total and formats it again; Value must hold
        ' indexes 0 to ArrayDimension, with texts in the forms the formatters of this module
        ' produce.
        Dim Fraction As Decimal
        Dim Character As String
        Dim i As Integer, Position As Integer
        Dim Numbers(ArrayDimension) As String
        Dim Quantities(ArrayDimension) As Decimal
        Dim k As Integer

        ' RunningTotal is the shared accumulator; it is reset here and holds the sum of the parsed
        ' entries when the function returns.
        RunningTotal = 0
        Character = ""

        If WeightOrVolume = WeightOrVolumeKind.Weight_1 Then
            Select Case enuVolumeValue
                ' For these unit choices weights are metric: a " g" text counts as grams, a " kg"
                ' text is multiplied by 1000, and any other text adds 0, e.g. "850 g" and "1.25
                ' kg" total 2100 and return "2.10 kg".
                Case PoolSettings.VolumeUnit.Litres_1, PoolSettings.VolumeUnit.CubicMeters_2, PoolSettings.VolumeUnit.ImperialGallons_3
                    For i = 0 To ArrayDimension
                        ' " g" is checked first; it cannot match a kg text, where the space is
                        ' followed by "k".
                        Position = InStr(CStr(Value(i)), " g")
                        If Position > 0 Then
                            Numbers(i) = Mid(CStr(Value(i)), 1, Position - 1)
                            Quantities(i) = CDec(Numbers(i))
                        Else
                            Position = InStr(CStr(Value(i)), " kg")
                            If Position > 0 Then
                                Numbers(i) = Mid(CStr(Value(i)), 1, Position - 1)
                                Quantities(i) = CDec(Numbers(i)) * 1000
                            End If
                        End If
                        RunningTotal += Quantities(i)
                    Next
                    Return FormatGramWeight(CStr(RunningTotal))

                ' For US gallons weights use the small and large US labels: digits and any ¼, ½ or
                ' ¾ before TargetNote give small units, the number before LevelNote is multiplied
                ' by 16, and the total goes to FormatOunceValue.
                Case PoolSettings.VolumeUnit.USgallons_4
                    For i = 0 To ArrayDimension
                        Fraction = 0
                        Position = InStr(CStr(Value(i)), " " & PoolSettings.CurrentAlkalinity.TargetNote)
                        If Position > 0 Then
                            k = Position
                            ' Walks backward from the character before the label, turning ¼, ½ or
                            ' ¾ into a fraction and prepending other characters to the number
                            ' until a space is reached. The comparison includes the digits
                            ' gathered so far, so a fraction sign is recognised only directly
                            ' before the label. A text of 2, LevelNote, 3½, TargetNote gives 3.5 +
                            ' 2 × 16 = 35.5.
                            Do
                                k -= 1
                                ' Stops at the start of the text when no space precedes the
                                ' number, as in a text with only small units.
                                If k = 0 Then Exit Do
                                Character = Mid(CStr(Value(i)), k, 1) & Numbers(i)
                                If Character = "¼" Then
                                    Fraction = 0.25D
                                ElseIf Character = "½" Then
                                    Fraction = 0.5D
                                ElseIf Character = "¾" Then
                                    Fraction = 0.75D
                                Else
                                    Numbers(i) = Mid(CStr(Value(i)), k, 1) & Numbers(i)
                                End If
                            Loop While Mid(CStr(Value(i)), k, 1) <> " "
                            Quantities(i) += CDec(Numbers(i)) + Fraction
                        End If
                        Position = InStr(CStr(Value(i)), " " & PoolSettings.CurrentAlkalinity.LevelNote)
                        If Position > 0 Then
                            ' The large-unit number is everything before its label, so it must
                            ' start the text.
                            Numbers(i) = Mid(CStr(Value(i)), 1, Position - 1)
                            Quantities(i) += CDec(Numbers(i)) * 16
                        End If
                        RunningTotal += Quantities(i)
                    Next
                    Return FormatOunceValue(WeightOrVolumeKind.Weight_1, RunningTotal)
            End Select

        ElseIf WeightOrVolume = WeightOrVolumeKind.Volume_2 Then
            Select Case enuVolumeValue
                ' Metric volumes follow the same rules as metric weights, with " ml" and " L".
                Case PoolSettings.VolumeUnit.Litres_1, PoolSettings.VolumeUnit.CubicMeters_2, PoolSettings.VolumeUnit.ImperialGallons_3
                    For i = 0 To ArrayDimension
                        Position = InStr(CStr(Value(i)), " ml")
                        If Position > 0 Then
                            Numbers(i) = Mid(CStr(Value(i)), 1, Position - 1)
                            Quantities(i) = CDec(Numbers(i))
                        Else
                            Position = InStr(CStr(Value(i)), " L")
                            If Position > 0 Then
                                Numbers(i) = Mid(CStr(Value(i)), 1, Position - 1)
                                Quantities(i) = CDec(Numbers(i)) * 1000
                            End If
                        End If
                        RunningTotal += Quantities(i)
                    Next
                    Return FormatMillilitres(CStr(RunningTotal))

                ' US volumes: the small unit before TemperatureNote is read with its fraction, and
                ' the larger labels count 8, 32 and 128 small units, the same ratios
                ' FormatOunceValue divides by, so totals round-trip between the two.
                Case PoolSettings.VolumeUnit.USgallons_4
                    For i = 0 To ArrayDimension
                        Fraction = 0
                        Position = InStr(CStr(Value(i)), " " & PoolSettings.CurrentReadings.TemperatureNote)
                        If Position > 0 Then
                            k = Position
                            Do
                                k -= 1
                                If k = 0 Then Exit Do
                                Character = Mid(CStr(Value(i)), k, 1) & Numbers(i)
                                If Character = "¼" Then
                                    Fraction = 0.25D
                                ElseIf Character = "½" Then
                                    Fraction = 0.5D
                                ElseIf Character = "¾" Then
                                    Fraction = 0.75D
                                Else
                                    Numbers(i) = Mid(CStr(Value(i)), k, 1) & Numbers(i)
                                End If
                            Loop While Mid(CStr(Value(i)), k, 1) <> " "
                            ' Here each label assigns Quantities(i) rather than adding to it, so
                            ' each entry is expected to carry a single unit.
                            Quantities(i) = CDec(Numbers(i)) + Fraction
                        End If
                        Position = InStr(CStr(Value(i)), " " & PoolSettings.CurrentReadings.HardnessNote)
                        If Position > 0 Then
                            Numbers(i) = Mid(CStr(Value(i)), 1, Position - 1)
                            Quantities(i) = CDec(Numbers(i)) * 8
                        End If
                        Position = InStr(CStr(Value(i)), " " & PoolSettings.CurrentReadings.PhNote)
                        If Position > 0 Then
                            Numbers(i) = Mid(CStr(Value(i)), 1, Position - 1)
                            Quantities(i) = CDec(Numbers(i)) * 32
                        End If
                        Position = InStr(CStr(Value(i)), " " & PoolSettings.CurrentReadings.ChlorineNote)
                        If Position > 0 Then
                            Numbers(i) = Mid(CStr(Value(i)), 1, Position - 1)
                            Quantities(i) = CDec(Numbers(i)) * 128
                        End If
                        RunningTotal += Quantities(i)
                    Next
                    Return FormatOunceValue(WeightOrVolumeKind.Volume_2, RunningTotal)
            End Select
        End If

        ' Any other combination of kind and unit returns an empty string, with RunningTotal left
        ' at 0.
        Return ""
    End Function

    ''' <summary>
    ''' Convert a US weight text (pounds and ounces) to grams
    ''' </summary>
    Public Function ParseUsWeight(ByVal USweightFormat As String) As Decimal
        ' Fraction is an Object holding a Double, so the additions below are late-bound.
        Dim Fraction As Object = 0
        Dim Character As String = ""
        Dim Position As Object
        Dim Ounces As Decimal
        Dim Digits As String = ""

        ' Reads the small units before TargetNote the same way ParseWeightText does, then adds 16
        ' per large unit before LevelNote, and converts the total to grams by multiplying with
        ' CurrentAlkalinity.Target.
        Position = InStr(USweightFormat, " " & PoolSettings.CurrentAlkalinity.TargetNote)
        If Position > 0 Then
            Dim k As Integer = CInt(Position)
            Do
                k -= 1
                If k = 0 Then Exit Do
                Character = Mid(USweightFormat, k, 1) & Digits
                If Character = "¼" Then
                    Fraction = 0.25
                ElseIf Character = "½" Then
                    Fraction = 0.5
                ElseIf Character = "¾" Then
                    Fraction = 0.75
                Else
                    Digits = Mid(USweightFormat, k, 1) & Digits
                End If
            Loop While Mid(USweightFormat, k, 1) <> " "
            ' A text holding only a fraction, such as "½" before the label, leaves no digits, so
            ' the fraction alone is used.
            If Digits.Trim <> "" Then
                Ounces = CDec(Digits) + Fraction
            Else
                Ounces = CDec(Fraction)
            End If
        End If

        Position = InStr(USweightFormat, " " & PoolSettings.CurrentAlkalinity.LevelNote)
        If Position > 0 Then
            Digits = Mid(USweightFormat, 1, Position - 1)
            Ounces = Ounces + CDec(Digits) * 16
        End If

        ' e.g. 2 large and 3½ small units give 35.5 small units times Target grams; a text with
        ' neither label returns 0.
        Return Ounces * PoolSettings.CurrentAlkalinity.Target
    End Function

    ''' <summary>
    ''' Convert a metric weight text (g or kg) to grams
    ''' </summary>
    Public Function ParseMetricWeight(ByVal MetricWeightFormat As String) As Decimal
        ' Returns whole grams: a " g" number as it stands, a " kg" number times 1000, anything
        ' else 0, e.g. "1.25 kg" gives 1250. CInt rounds half to even, so "2.5 g" gives 2.
        Dim Position As Object = InStr(MetricWeightFormat, " g")
        Dim Grams As Integer
        Dim Digits As String = ""

        If Position > 0 Then
            Digits = Mid(MetricWeightFormat, 1, Position - 1)
            Grams = CInt(CDec(Digits))
        Else
            Position = InStr(MetricWeightFormat, " kg")
            If Position > 0 Then
                Digits = Mid(MetricWeightFormat, 1, Position - 1)
                Grams = CInt(CDec(Digits) * 1000)
            End If
        End If

        Return Grams
    End Function

    ''' <summary>
    ''' Build an array of number labels, element 0 holds the dimension
    ''' </summary>
    Public Function BuildNumberLabels(ByVal ArrayDimension As Integer, ByVal startValue As Integer) As Object
        Dim i As Integer
        Dim Label As String
        Dim Labels(ArrayDimension) As String

        Label = ""
        ' Slot 0 holds the dimension as text and slots 1 to ArrayDimension hold startValue + i,
        ' e.g. (3, 10) gives "3", "11", "12", "13".
        Labels.SetValue(CStr(ArrayDimension), 0)
        For i = 1 To ArrayDimension
            Label = CStr(startValue + i)
            Labels.SetValue(Label, i)
        Next

        Return Labels
    End Function

    ''' <summary>
    ''' Split a total quantity in doses of whole tablets, element 0 holds the number of doses
    ''' </summary>
    Public Function SplitDoseQuantities(ByVal TotalQtyGram As Integer, ByVal MaxDivQtyGram As Integer, ByVal DoseCount As Integer, ByVal TabletWeightInGram As Decimal, ByVal ProductName As String, ByVal UnitSingel As String, ByVal UnitPlural As String) As Object
        ' Element 0 of the result holds the dose count and the following elements the grams per
        ' dose, counted in whole tablets when the split succeeds.
        Dim Remainder As Decimal
        Dim TabletCount As Integer
        Dim i As Integer = 0
        Dim Doses As Integer = 0
        Dim Quantities(0) As Integer
        ' Tolerance is a factor just above 1; its excess over 1 is the accepted relative deviation
        ' from the total, 5% by default.
        Dim Tolerance As Single = 1.05F

        ' The more tablets a maximum dose holds, the tighter the tolerance: 0.01% above 10000
        ' tablets, stepping up to 2.5% above 40 tablets.
        If MaxDivQtyGram > 10000 * TabletWeightInGram Then
            Tolerance = 1.0001F
        ElseIf MaxDivQtyGram > 4000 * TabletWeightInGram Then
            Tolerance = 1.00025F
        ElseIf MaxDivQtyGram > 1000 * TabletWeightInGram Then
            Tolerance = 1.001F
        ElseIf MaxDivQtyGram > 400 * TabletWeightInGram Then
            Tolerance = 1.0025F
        ElseIf MaxDivQtyGram > 100 * TabletWeightInGram Then
            Tolerance = 1.01F
        ElseIf MaxDivQtyGram > 40 * TabletWeightInGram Then
            Tolerance = 1.025F
        End If

        ' Mod works on Decimal here, so tablet weights with fractions are allowed.
        Remainder = MaxDivQtyGram Mod TabletWeightInGram

        Dim TabletSum As Integer, QuantitySum As Integer
        ' The split is used only when the maximum dose is close to a whole number of tablets,
        ' measured against the total: either the leftover or the shortfall to the next tablet must
        ' be below (Tolerance - 1) × TotalQtyGram.
        If CSng(Remainder) < (Tolerance - 1) * TotalQtyGram Or CSng(TabletWeightInGram - Remainder) < (Tolerance - 1) * TotalQtyGram Then
            ' CInt rounds to the nearest tablet count, which matches whichever of the two tests
            ' passed.
            TabletCount = CInt(MaxDivQtyGram / TabletWeightInGram)
            Doses = DoseCount
            ReDim Quantities(Doses)
            ' Fills doses 1 to DoseCount - 1 with that many tablets each; the last dose is decided
            ' below.
            For i = 1 To DoseCount - 1
                Quantities(i) = CInt(TabletCount * TabletWeightInGram)
                TabletSum += TabletCount
            Next
            ' If those doses already reach the total within tolerance, the last slot stays 0.
            If CSng(TabletSum * TabletWeightInGram) > (1 - (Tolerance - 1)) * TotalQtyGram And CSng(TabletSum * TabletWeightInGram) < (1 + (Tolerance - 1)) * TotalQtyGram Then
                Quantities(Doses) = 0
            Else
                ' Otherwise the last dose takes the rest of the total in whole tablets.
                TabletCount = CInt((TotalQtyGram - (Doses - 1) * Quantities(1)) / TabletWeightInGram)
                If TabletCount >= 1 Then
                    Quantities(Doses) = CInt(TabletCount * TabletWeightInGram)
                    ' A last dose of 10% or less of a full dose is spread evenly over the others
                    ' and zeroed; with two doses the array also shrinks to one dose.
                    If Quantities(Doses) <= 0.1 * Quantities(1) Then
                        For i = 1 To Doses - 1
                            Quantities(i) = CInt(Quantities(i) + Quantities(Doses) / (Doses - 1))
                        Next
                        Quantities(Doses) = 0
                        If Doses = 2 Then
                            Doses -= 1
                            ReDim Preserve Quantities(Doses)
                        End If
                    ElseIf Quantities(Doses) > 0.9 * Quantities(1) Then
                        ' A last dose above 90% of a full dose makes all doses equal to their
                        ' average and adds one empty slot, raising the count by one.
                        For i = 1 To Doses
                            QuantitySum += Quantities(i)
                        Next
                        For i = 1 To Doses
                            Quantities(i) = CInt(QuantitySum / Doses)
                        Next
                        Doses += 1
                        ReDim Preserve Quantities(Doses)
                        Quantities(Doses) = 0
                    End If
                End If
            End If
        Else
            ' When the maximum does not fit whole tablets, one dose carries the whole total; Doses
            ' is never set on this path, so element 0 stays 0.
            ReDim Quantities(1)
            Quantities(1) = TotalQtyGram
        End If

        ' Worked example: total 1000, maximum 500, two doses, 20 g tablets. Tolerance stays 1.05
        ' and 500 Mod 20 is 0, so dose 1 gets 25 tablets; the rest is 25 tablets, above 90%, so
        ' the result is {3, 500, 500, 0}.
        Quantities(0) = Doses
        Return Quantities
    End Function

    ''' <summary>
    ''' Returns the number of tablets for a gram value or a message if it does not fit
    ''' </summary>
    Public Function FormatTabletCount(ByVal VolumeValue As PoolSettings.VolumeUnit, ByVal ProductName As String, ByVal TabletWeightInGram As Decimal, ByVal GramValue As Decimal, ByVal UnitSingel As String, ByVal UnitPlural As String) As String
        ' Grams must not round to 0, since the deviation below divides by it.
        Dim Grams As Integer = CInt(GramValue)
        Dim Tablets As Integer = CInt(Grams / TabletWeightInGram)
        ' Relative difference between the nearest whole tablet count and the requested grams, e.g.
        ' 205 g with 20 g tablets gives 10 tablets and (200 - 205) / 205, about -2.4%.
        Dim Deviation As Decimal = (Tablets * TabletWeightInGram - Grams) / Grams

        ' Within 1% the plain count is returned, singular for exactly one tablet; 101 or more
        ' tablets return an empty string.
        If CDbl(Math.Abs(Deviation)) <= 0.01 Then
            If Math.Round(Grams / TabletWeightInGram, 0) = 1 Then
                Return CStr(Math.Round(Grams / TabletWeightInGram, 0)) & " " & UnitSingel
            End If
            If Math.Round(Grams / TabletWeightInGram, 0) < 101 Then
                Return CStr(Math.Round(Grams / TabletWeightInGram, 0)) & " " & UnitPlural
            End If
            Return ""
        End If

        ' Between 1% and 5% the count is prefixed with the localized X056 text, so the 205 g
        ' example returns that text, " 10 " and the plural unit.
        If CDbl(Math.Abs(Deviation)) < 0.05 Then
            If Math.Round(Grams / TabletWeightInGram, 0) = 1 Then
                Return GetLocalizedString("X056") & " " & CStr(Math.Round(Grams / TabletWeightInGram, 0)) & " " & UnitSingel
            End If
            If Math.Round(Grams / TabletWeightInGram, 0) < 101 Then
                Return GetLocalizedString("X056") & " " & CStr(Math.Round(Grams / TabletWeightInGram, 0)) & " " & UnitPlural
            End If
            Return ""
        End If

        ' Beyond 5% the T0931 text is returned with |1 replaced by the product and |2 by the
        ' plural unit, followed on a new line by T0932.
        Return GetLocalizedString("T0931", "|1", ProductName, "|2", UnitPlural) & vbCrLf & GetLocalizedString("T0932")
    End Function

    ''' <summary>
    ''' Format an ounce or fluid ounce value in the adapted US unit
    ''' </summary>
    Public Function FormatOunceValue(WeightOrVolume As WeightOrVolumeKind, ozORflozValue As Decimal) As String

        ' Splits the amount into whole units and the decimal rest; the rest becomes a fraction
        ' only when above 0.1.
        Dim TotalUnit As Integer = CInt(Math.Floor(ozORflozValue))
        Dim DecimalAlc As Single = CSng(ozORflozValue - TotalUnit)
        Dim AddFraction As String = ""

        ' The Value is a weight 
        If WeightOrVolume = WeightOrVolumeKind.Weight_1 Then
            ' Weights under 16 small units are shown with a quarter fraction; a "+1" fraction sets
            ' the value to the next whole number and falls through to the large-unit formatting
            ' below.
            If TotalUnit < 16 Then
                If DecimalAlc > 0.1 Then AddFraction = ToFraction(DecimalAlc, True)
                If AddFraction = "+1" Then
                    ozORflozValue = CDec(TotalUnit + 1)
                Else
                    Return (TotalUnit).ToString & AddFraction & " " & PoolSettings.CurrentAlkalinity.TargetNote
                End If
            End If
            ' Larger weights are shown in large units of 16 small units, two decimals below 10,
            ' one below 25, none beyond, e.g. 40 gives "2.50".
            Select Case ozORflozValue / 16
                Case Is < 10
                    Return Format(ozORflozValue / 16, "0.00") & " " & PoolSettings.CurrentAlkalinity.LevelNote
                Case Is < 25
                    Return Format(ozORflozValue / 16, "0.0") & " " & PoolSettings.CurrentAlkalinity.LevelNote
                Case Else
                    Return Format(ozORflozValue / 16, "0") & " " & PoolSettings.CurrentAlkalinity.LevelNote
            End Select

        ElseIf WeightOrVolume = WeightOrVolumeKind.Volume_2 Then
            ' The Value is a Volume 
            If TotalUnit < 8 Then
                ' Volumes under 8 small units get a quarter fraction; after "+1" a value still
                ' under 8 is returned as a whole number, while 8 falls through to the next unit.
                If DecimalAlc > 0.1 Then AddFraction = ToFraction(DecimalAlc, True)
                If AddFraction = "+1" Then
                    ozORflozValue = TotalUnit + 1
                    If ozORflozValue < 8 Then Return (TotalUnit + 1).ToString & " " & PoolSettings.CurrentReadings.TemperatureNote
                Else
                    Return (TotalUnit).ToString & AddFraction & " " & PoolSettings.CurrentReadings.TemperatureNote
                End If
            End If
            ' From 8 to 32 small units the HardnessNote unit of 8 is used, from 32 to 128 the
            ' PhNote unit of 32, e.g. 48 gives "1.50" with PhNote.
            If ozORflozValue >= 8 And ozORflozValue < 32 Then
                Return Format(ozORflozValue / 8, "0.00") & " " & PoolSettings.CurrentReadings.HardnessNote
            End If
            If ozORflozValue >= 32 And ozORflozValue < 128 Then
                Return Format(ozORflozValue / 32, "0.00") & " " & PoolSettings.CurrentReadings.PhNote
            End If
            ' From 128 the ChlorineNote unit of 128 uses the same decimal steps as large weights;
            ' a kind other than Weight_1 or Volume_2 returns Nothing.
            If ozORflozValue >= 128 Then
                Select Case ozORflozValue / 128
                    Case Is < 10
                        Return Format(ozORflozValue / 128, "0.00") & " " & PoolSettings.CurrentReadings.ChlorineNote
                    Case Is < 25
                        Return Format(ozORflozValue / 128, "0.0") & " " & PoolSettings.CurrentReadings.ChlorineNote
                    Case Else
                        Return Format(ozORflozValue / 128, "0") & " " & PoolSettings.CurrentReadings.ChlorineNote
                End Select
            End If
        End If

    End Function

    ''' <summary>
    ''' Linear interpolation between two values
    ''' </summary>
    ''' <param name="Position"></param>
    ''' <param name="ValueX_o"></param>
    ''' <param name="ValueX_m"></param>
    ''' <param name="m_value"></param>
    Public Function InterpolateLinear(ByVal Position As Integer, ByVal ValueX_o As Double, ByVal ValueX_m As Double, ByVal m_value As Integer) As Double

        Dim CalcResult As Double

        'calculate result
        CalcResult = ValueX_o + Position * ((ValueX_m - ValueX_o) / m_value)

        Return CalcResult
    End Function

    ''' <summary>
    ''' check if Internet Connection is Available
    ''' </summary>
    ''' <returns>true or false</returns>
    Public Function IsInternetAvailable() As Boolean

        Dim objWebReq As System.Net.WebRequest
        Dim objResp As System.Net.WebResponse
        Dim objURLList As System.Uri()

        Dim i As Integer
        Dim bConnected As Boolean = False

        ' Slot 0 stays empty; the loop uses slots 1 to 3.
        ReDim objURLList(3)
        objURLList(1) = New System.Uri("http://www.microsoft.com/")
        objURLList(2) = New System.Uri("http://www.google.com/")
        objURLList(3) = New System.Uri("http://www.vendor.example/")

        ' Tries the addresses in order and stops at the first that answers; a failed request,
        ' including one answered with an HTTP error status, throws and moves on to the next. Each
        ' request blocks until it answers or times out.
        For i = 1 To 3
            objWebReq = System.Net.WebRequest.Create(objURLList(i))
            Try
                objResp = objWebReq.GetResponse
                ' Closing the response frees its connection.
                objResp.Close()
                objWebReq = Nothing
                bConnected = True
            Catch ex As Exception
                objResp = Nothing
                objWebReq = Nothing
                bConnected = False
            End Try
            If bConnected Then Exit For
        Next

        ' True only if one of the three requests got a response.
        If bConnected Then Return True
        If Not bConnected Then Return False

    End Function

    ''' <summary>
    ''' Repeat a string a number of times and add it before or after another string
    ''' </summary>
    Public Function RepeatAndAppend(StringToAdd As String, NumberOfTimes As Integer, AddToStringstr As String, BeforeOrAfter As AddPosition) As String
        ' Builds the repeated text first, e.g. "-" 3 times with "x" gives "---x" before or "x---"
        ' after; zero or negative counts add nothing, and a position value outside the enum
        ' returns the text "False".
        Dim I As Integer, NewString As String = ""
        For I = 1 To NumberOfTimes
            NewString = NewString & StringToAdd
        Next

        Select Case BeforeOrAfter
            Case AddPosition.Before_1
                Return NewString & AddToStringstr
            Case AddPosition.After_2
                Return AddToStringstr & NewString
            Case Else
                Return "False"
        End Select
    End Function

    ''' <summary>
    ''' Change the language of the product database
    ''' </summary>
    ''' <param name="OldLanguage">Old language</param>
    ''' <param name="NewLanguage">New language</param>
    Public Sub ConvertDataLanguage(OldLanguage As PoolSettings.Language, NewLanguage As PoolSettings.Language)

        ' exit sub in case of languages noch defined befor program start!
        If OldLanguage = PoolSettings.Language.NoneLanguage_0 Or NewLanguage = PoolSettings.Language.NoneLanguage_0 Then Exit Sub

        'prepard old language to replace
        PoolSettings.SecondaryProfile.Language = OldLanguage

        ' The old language was set just above, so every GetLocalizedString call until the switch
        ' below returns old-language texts; these tables must be built before the language
        ' changes. Rows 1 to 5 hold a unit with its singular in column 0 and plural in column 1,
        ' and the metric units are the same in every language.
        Dim ArrayOldLanguage(PoolSettings.LastUnitIndex, 1) As Object
        ArrayOldLanguage(1, 0) = "g"
        ArrayOldLanguage(1, 1) = "g"
        ArrayOldLanguage(2, 0) = "ml"
        ArrayOldLanguage(2, 1) = "ml"
        ArrayOldLanguage(3, 0) = GetLocalizedString("T0012")
        ArrayOldLanguage(3, 1) = GetLocalizedString("T0013")
        ArrayOldLanguage(4, 0) = GetLocalizedString("T0014")
        ArrayOldLanguage(4, 1) = GetLocalizedString("T0015")
        ArrayOldLanguage(5, 0) = GetLocalizedString("T0016")
        ArrayOldLanguage(5, 1) = GetLocalizedString("T0017")

        ' The values for the shape
        Dim ArrayOldLanguageSingleLines(PoolSettings.LastReadingLabelIndex) As Object
        ' Shape labels 1 to 8 in the old language, matched against each record's UnitShape.
        ArrayOldLanguageSingleLines(1) = GetLocalizedString("T0018")
        ArrayOldLanguageSingleLines(2) = GetLocalizedString("T0019")
        ArrayOldLanguageSingleLines(3) = GetLocalizedString("T0020")
        ArrayOldLanguageSingleLines(4) = GetLocalizedString("T0021")
        ArrayOldLanguageSingleLines(5) = GetLocalizedString("T0022")
        ArrayOldLanguageSingleLines(6) = GetLocalizedString("T0023")
        ArrayOldLanguageSingleLines(7) = GetLocalizedString("T0024")
        ArrayOldLanguageSingleLines(8) = GetLocalizedString("T0025")

        ' The values of the chemical name and purpose
        Dim ArraUpDwnChemOldLang(PoolSettings.LastProductIndex) As PoolSettings.ProductRecord
        ' Product rows are sparse, with gaps between groups; each row pairs the localized name
        ' with a fixed purpose code, so a catalog record matches only when both agree.
        ArraUpDwnChemOldLang(1).Code = GetLocalizedString("T0026")
        ArraUpDwnChemOldLang(1).Purpose = "pHp"
        ArraUpDwnChemOldLang(2).Code = GetLocalizedString("T0028")
        ArraUpDwnChemOldLang(2).Purpose = "pHp"
        ArraUpDwnChemOldLang(3).Code = GetLocalizedString("T0030")
        ArraUpDwnChemOldLang(3).Purpose = "pHp"
        ArraUpDwnChemOldLang(4).Code = GetLocalizedString("T0032")
        ArraUpDwnChemOldLang(4).Purpose = "pHp"
        ArraUpDwnChemOldLang(10).Code = GetLocalizedString("T0034")
        ArraUpDwnChemOldLang(10).Purpose = "pHm"
        ArraUpDwnChemOldLang(11).Code = GetLocalizedString("T0036")
        ArraUpDwnChemOldLang(11).Purpose = "pHm"
        ArraUpDwnChemOldLang(12).Code = GetLocalizedString("T0038")
        ArraUpDwnChemOldLang(12).Purpose = "pHm"
        ArraUpDwnChemOldLang(20).Code = GetLocalizedString("T0040")
        ArraUpDwnChemOldLang(20).Purpose = "TAm"
        ArraUpDwnChemOldLang(21).Code = GetLocalizedString("T0042")
        ArraUpDwnChemOldLang(21).Purpose = "TAm"
        ArraUpDwnChemOldLang(22).Code = GetLocalizedString("T0044")
        ArraUpDwnChemOldLang(22).Purpose = "TAm"
        ArraUpDwnChemOldLang(30).Code = GetLocalizedString("T0046")
        ArraUpDwnChemOldLang(30).Purpose = "TAp"
        ArraUpDwnChemOldLang(35).Code = GetLocalizedString("T0048")
        ArraUpDwnChemOldLang(35).Purpose = "CHp"
        ArraUpDwnChemOldLang(36).Code = GetLocalizedString("T0050")
        ArraUpDwnChemOldLang(36).Purpose = "CHp"
        ArraUpDwnChemOldLang(40).Code = GetLocalizedString("T0054")
        ArraUpDwnChemOldLang(40).Purpose = "ICA"

        ' start to convert to the new language
        PoolSettings.SecondaryProfile.Language = NewLanguage

        ' The language has now been switched, so these are the same keys read in the new language;
        ' it stays switched when the procedure ends.
        Dim ArrayNewLanguage(PoolSettings.LastUnitIndex, 1) As Object
        ArrayNewLanguage(1, 0) = "g"
        ArrayNewLanguage(1, 1) = "g"
        ArrayNewLanguage(2, 0) = "ml"
        ArrayNewLanguage(2, 1) = "ml"
        ArrayNewLanguage(3, 0) = GetLocalizedString("T0012")
        ArrayNewLanguage(3, 1) = GetLocalizedString("T0013")
        ArrayNewLanguage(4, 0) = GetLocalizedString("T0014")
        ArrayNewLanguage(4, 1) = GetLocalizedString("T0015")
        ArrayNewLanguage(5, 0) = GetLocalizedString("T0016")
        ArrayNewLanguage(5, 1) = GetLocalizedString("T0017")

        ' The new values for the shape
        Dim ArrayNewLanguageSingleLines(PoolSettings.LastReadingLabelIndex) As Object
        ArrayNewLanguageSingleLines(1) = GetLocalizedString("T0018")
        ArrayNewLanguageSingleLines(2) = GetLocalizedString("T0019")
        ArrayNewLanguageSingleLines(3) = GetLocalizedString("T0020")
        ArrayNewLanguageSingleLines(4) = GetLocalizedString("T0021")
        ArrayNewLanguageSingleLines(5) = GetLocalizedString("T0022")
        ArrayNewLanguageSingleLines(6) = GetLocalizedString("T0023")
        ArrayNewLanguageSingleLines(7) = GetLocalizedString("T0024")
        ArrayNewLanguageSingleLines(8) = GetLocalizedString("T0025")

        'The values of the chemical name and purpose and unit
        Dim ArraUpDwnChemNewLang(PoolSettings.LastProductIndex) As PoolSettings.ProductRecord
        ' Each new name comes with a second text from the following resource key, written to
        ' AddChemNames; Purpose is not set here because matching uses the old table's purpose.
        ArraUpDwnChemNewLang(1).Code = GetLocalizedString("T0026")
        ArraUpDwnChemNewLang(1).Sku = GetLocalizedString("T0027")
        ArraUpDwnChemNewLang(2).Code = GetLocalizedString("T0028")
        ArraUpDwnChemNewLang(2).Sku = GetLocalizedString("T0029")
        ArraUpDwnChemNewLang(3).Code = GetLocalizedString("T0030")
        ArraUpDwnChemNewLang(3).Sku = GetLocalizedString("T0031")
        ArraUpDwnChemNewLang(4).Code = GetLocalizedString("T0032")
        ArraUpDwnChemNewLang(4).Sku = GetLocalizedString("T0033")
        ArraUpDwnChemNewLang(10).Code = GetLocalizedString("T0034")
        ArraUpDwnChemNewLang(10).Sku = GetLocalizedString("T0035")
        ArraUpDwnChemNewLang(11).Code = GetLocalizedString("T0036")
        ArraUpDwnChemNewLang(11).Sku = GetLocalizedString("T0037")
        ArraUpDwnChemNewLang(12).Code = GetLocalizedString("T0038")
        ArraUpDwnChemNewLang(12).Sku = GetLocalizedString("T0039")
        ArraUpDwnChemNewLang(20).Code = GetLocalizedString("T0040")
        ArraUpDwnChemNewLang(20).Sku = GetLocalizedString("T0041")
        ArraUpDwnChemNewLang(21).Code = GetLocalizedString("T0042")
        ArraUpDwnChemNewLang(21).Sku = GetLocalizedString("T0043")
        ArraUpDwnChemNewLang(22).Code = GetLocalizedString("T0044")
        ArraUpDwnChemNewLang(22).Sku = GetLocalizedString("T0045")
        ArraUpDwnChemNewLang(30).Code = GetLocalizedString("T0046")
        ArraUpDwnChemNewLang(30).Sku = GetLocalizedString("T0047")
        ArraUpDwnChemNewLang(35).Code = GetLocalizedString("T0048")
        ArraUpDwnChemNewLang(35).Sku = GetLocalizedString("T0049")
        ArraUpDwnChemNewLang(36).Code = GetLocalizedString("T0050")
        ArraUpDwnChemNewLang(36).Sku = GetLocalizedString("T0051")
        ArraUpDwnChemNewLang(40).Code = GetLocalizedString("T0054")
        ArraUpDwnChemNewLang(40).Sku = GetLocalizedString("T0055")

        'replace database language
        For x As Integer = 1 To CInt(PoolSettings.CurrentCounters.PhReducerCount)
            ' Each pH reducer record is compared with every product row; a record whose name and
            ' purpose match no row keeps its texts unchanged.
            For y As Integer = 1 To PoolSettings.LastProductIndex
                If PoolSettings.CatalogStore.PhReducers(x).ChemName = ArraUpDwnChemOldLang(y).Code And _
                PoolSettings.CatalogStore.PhReducers(x).Purpose = ArraUpDwnChemOldLang(y).Purpose Then

                    ' Renames the record and replaces its extra names with the new language's
                    ' texts.
                    PoolSettings.CatalogStore.PhReducers(x).ChemName = ArraUpDwnChemNewLang(y).Code
                    PoolSettings.CatalogStore.PhReducers(x).AddChemNames = ArraUpDwnChemNewLang(y).Sku

                    ' convert unit
                    For i As Integer = 1 To PoolSettings.LastUnitIndex
                        ' Units are matched on the singular form only, then both singular and
                        ' plural are replaced.
                        If PoolSettings.CatalogStore.PhReducers(x).UnitSingle = ArrayOldLanguage(i, 0) Then
                            PoolSettings.CatalogStore.PhReducers(x).UnitSingle = ArrayNewLanguage(i, 0)
                            PoolSettings.CatalogStore.PhReducers(x).UnitPlural = ArrayNewLanguage(i, 1)
                            Exit For
                        End If
                    Next

                    ' convert Shape text
                    For i As Integer = 1 To PoolSettings.LastReadingLabelIndex
                        ' Only the first matching shape label is replaced.
                        If PoolSettings.CatalogStore.PhReducers(x).UnitShape = ArrayOldLanguageSingleLines(i) Then
                            PoolSettings.CatalogStore.PhReducers(x).UnitShape = ArrayNewLanguageSingleLines(i)
                            Exit For
                        End If
                    Next

                    ' Leaving the product loop after the first match keeps the renamed record from
                    ' being compared again with later rows, where its new name could equal another
                    ' old name.
                    Exit For
                End If
            Next
        Next

        ' Same conversion for the pH increaser records.
        For x As Integer = 1 To CInt(PoolSettings.CurrentCounters.PhIncreaserCount)
            For y As Integer = 1 To PoolSettings.LastProductIndex
                If PoolSettings.CatalogStore.PhIncreasers(x).ChemName = ArraUpDwnChemOldLang(y).Code And _
                PoolSettings.CatalogStore.PhIncreasers(x).Purpose = ArraUpDwnChemOldLang(y).Purpose Then

                    PoolSettings.CatalogStore.PhIncreasers(x).ChemName = ArraUpDwnChemNewLang(y).Code
                    PoolSettings.CatalogStore.PhIncreasers(x).AddChemNames = ArraUpDwnChemNewLang(y).Sku

                    ' convert unit
                    For i As Integer = 1 To PoolSettings.LastUnitIndex
                        If PoolSettings.CatalogStore.PhIncreasers(x).UnitSingle = ArrayOldLanguage(i, 0) Then
                            PoolSettings.CatalogStore.PhIncreasers(x).UnitSingle = ArrayNewLanguage(i, 0)
                            PoolSettings.CatalogStore.PhIncreasers(x).UnitPlural = ArrayNewLanguage(i, 1)
                            Exit For
                        End If
                    Next

                    ' convert Shape text
                    For i As Integer = 1 To PoolSettings.LastReadingLabelIndex
                        If PoolSettings.CatalogStore.PhIncreasers(x).UnitShape = ArrayOldLanguageSingleLines(i) Then
                            PoolSettings.CatalogStore.PhIncreasers(x).UnitShape = ArrayNewLanguageSingleLines(i)
                            Exit For
                        End If
                    Next

                    Exit For
                End If
            Next
        Next

        ' Same conversion for the alkalinity reducer records.
        For x As Integer = 1 To CInt(PoolSettings.CurrentCounters.AlkalinityReducerCount)
            For y As Integer = 1 To PoolSettings.LastProductIndex
                If PoolSettings.CatalogStore.AlkalinityReducers(x).ChemName = ArraUpDwnChemOldLang(y).Code And _
                PoolSettings.CatalogStore.AlkalinityReducers(x).Purpose = ArraUpDwnChemOldLang(y).Purpose Then

                    PoolSettings.CatalogStore.AlkalinityReducers(x).ChemName = ArraUpDwnChemNewLang(y).Code
                    PoolSettings.CatalogStore.AlkalinityReducers(x).AddChemNames = ArraUpDwnChemNewLang(y).Sku

                    ' convert unit
                    For i As Integer = 1 To PoolSettings.LastUnitIndex
                        If PoolSettings.CatalogStore.AlkalinityReducers(x).UnitSingle = ArrayOldLanguage(i, 0) Then
                            PoolSettings.CatalogStore.AlkalinityReducers(x).UnitSingle = ArrayNewLanguage(i, 0)
                            PoolSettings.CatalogStore.AlkalinityReducers(x).UnitPlural = ArrayNewLanguage(i, 1)
                            Exit For
                        End If
                    Next

                    ' convert Shape text
                    For i As Integer = 1 To PoolSettings.LastReadingLabelIndex
                        If PoolSettings.CatalogStore.AlkalinityReducers(x).UnitShape = ArrayOldLanguageSingleLines(i) Then
                            PoolSettings.CatalogStore.AlkalinityReducers(x).UnitShape = ArrayNewLanguageSingleLines(i)
                            Exit For
                        End If
                    Next

                    Exit For
                End If
            Next
        Next

        ' Same conversion for the alkalinity increaser records.
        For x As Integer = 1 To CInt(PoolSettings.CurrentCounters.AlkalinityIncreaserCount)
            For y As Integer = 1 To PoolSettings.LastProductIndex
                If PoolSettings.CatalogStore.AlkalinityIncreasers(x).ChemName = ArraUpDwnChemOldLang(y).Code And _
                PoolSettings.CatalogStore.AlkalinityIncreasers(x).Purpose = ArraUpDwnChemOldLang(y).Purpose Then

                    PoolSettings.CatalogStore.AlkalinityIncreasers(x).ChemName = ArraUpDwnChemNewLang(y).Code
                    PoolSettings.CatalogStore.AlkalinityIncreasers(x).AddChemNames = ArraUpDwnChemNewLang(y).Sku

                    ' convert unit
                    For i As Integer = 1 To PoolSettings.LastUnitIndex
                        If PoolSettings.CatalogStore.AlkalinityIncreasers(x).UnitSingle = ArrayOldLanguage(i, 0) Then
                            PoolSettings.CatalogStore.AlkalinityIncreasers(x).UnitSingle = ArrayNewLanguage(i, 0)
                            PoolSettings.CatalogStore.AlkalinityIncreasers(x).UnitPlural = ArrayNewLanguage(i, 1)
                            Exit For
                        End If
                    Next

                    ' convert Shape text
                    For i As Integer = 1 To PoolSettings.LastReadingLabelIndex
                        If PoolSettings.CatalogStore.AlkalinityIncreasers(x).UnitShape = ArrayOldLanguageSingleLines(i) Then
                            PoolSettings.CatalogStore.AlkalinityIncreasers(x).UnitShape = ArrayNewLanguageSingleLines(i)
                            Exit For
                        End If
                    Next

                    Exit For
                End If
            Next
        Next

        ' Same conversion for the calcium increaser records.
        For x As Integer = 1 To CInt(PoolSettings.CurrentCounters.CalciumIncreaserCount)
            For y As Integer = 1 To PoolSettings.LastProductIndex
                If PoolSettings.CatalogStore.CalciumIncreasers(x).ChemName = ArraUpDwnChemOldLang(y).Code And _
                PoolSettings.CatalogStore.CalciumIncreasers(x).Purpose = ArraUpDwnChemOldLang(y).Purpose Then

                    PoolSettings.CatalogStore.CalciumIncreasers(x).ChemName = ArraUpDwnChemNewLang(y).Code
                    PoolSettings.CatalogStore.CalciumIncreasers(x).AddChemNames = ArraUpDwnChemNewLang(y).Sku

                    ' convert unit
                    For i As Integer = 1 To PoolSettings.LastUnitIndex
                        If PoolSettings.CatalogStore.CalciumIncreasers(x).UnitSingle = ArrayOldLanguage(i, 0) Then
                            PoolSettings.CatalogStore.CalciumIncreasers(x).UnitSingle = ArrayNewLanguage(i, 0)
                            PoolSettings.CatalogStore.CalciumIncreasers(x).UnitPlural = ArrayNewLanguage(i, 1)
                            Exit For
                        End If
                    Next

                    ' convert Shape text
                    For i As Integer = 1 To PoolSettings.LastReadingLabelIndex
                        If PoolSettings.CatalogStore.CalciumIncreasers(x).UnitShape = ArrayOldLanguageSingleLines(i) Then
                            PoolSettings.CatalogStore.CalciumIncreasers(x).UnitShape = ArrayNewLanguageSingleLines(i)
                            Exit For
                        End If
                    Next

                    Exit For
                End If
            Next
        Next

        ' Same conversion for the cyanuric increaser records; the Exit For closing its match block
        ' has the same role as in the loops above.
        For x As Integer = 1 To CInt(PoolSettings.CurrentCounters.CyanuricIncreaserCount)
            For y As Integer = 1 To PoolSettings.LastProductIndex
                If PoolSettings.CatalogStore.CyanuricIncreasers(x).ChemName = ArraUpDwnChemOldLang(y).Code And _
                PoolSettings.CatalogStore.CyanuricIncreasers(x).Purpose = ArraUpDwnChemOldLang(y).Purpose Then

                    PoolSettings.CatalogStore.CyanuricIncreasers(x).ChemName = ArraUpDwnChemNewLang(y).Code
                    PoolSettings.CatalogStore.CyanuricIncreasers(x).AddChemNames = ArraUpDwnChemNewLang(y).Sku

                    ' convert unit
                    For i As Integer = 1 To PoolSettings.LastUnitIndex
                        If PoolSettings.CatalogStore.CyanuricIncreasers(x).UnitSingle = ArrayOldLanguage(i, 0) Then
                            PoolSettings.CatalogStore.CyanuricIncreasers(x).UnitSingle = ArrayNewLanguage(i, 0)
                            PoolSettings.CatalogStore.CyanuricIncreasers(x).UnitPlural = ArrayNewLanguage(i, 1)
                            Exit For
                        End If
                    Next

                    ' convert Shape text
                    For i As Integer = 1 To PoolSettings.LastReadingLabelIndex
                        If PoolSettings.CatalogStore.CyanuricIncreasers(x).UnitShape = ArrayOldLanguageSingleLines(i) Then
                            PoolSettings.CatalogStore.CyanuricIncreasers(x).UnitShape = ArrayNewLanguageSingleLines(i)
                            Exit For
                        End If
                    Next

                    ' The 'Exit for statement' below should not be removed!! 
                    Exit For
                End If
            Next
        Next

        ' delete all temporary files
        Try
            ' Closes file number 5 and deletes the stored file; the empty Catch ignores a failure
            ' of either step, and a failure in FileClose also skips the delete.
            FileClose(5)
            Kill(Application.StartupPath & "\" & PoolSettings.ResourceName09)
        Catch ex As Exception
            ' Do nothing
        End Try

        Dim PathToSaveProjectFile As String
        PathToSaveProjectFile = Application.StartupPath & "\" & PoolSettings.ResourceName09
        ' Reopens the file for random access with 400-byte records; each record written must fit
        ' that length.
        FileOpen(5, PathToSaveProjectFile, OpenMode.Random, , , 400)

        ' Records are written one after another without record numbers in a fixed group order: pH
        ' reducers, pH increasers, alkalinity reducers and increasers, calcium and cyanuric
        ' increasers; reading them back depends on this order and on the counts.
        For x As Integer = 1 To CInt(PoolSettings.CurrentCounters.PhReducerCount)
            FilePut(5, PoolSettings.CatalogStore.PhReducers(x))
        Next
        For x As Integer = 1 To CInt(PoolSettings.CurrentCounters.PhIncreaserCount)
            FilePut(5, PoolSettings.CatalogStore.PhIncreasers(x))
        Next
        For x As Integer = 1 To CInt(PoolSettings.CurrentCounters.AlkalinityReducerCount)
            FilePut(5, PoolSettings.CatalogStore.AlkalinityReducers(x))
        Next
        For x As Integer = 1 To CInt(PoolSettings.CurrentCounters.AlkalinityIncreaserCount)
            FilePut(5, PoolSettings.CatalogStore.AlkalinityIncreasers(x))
        Next
        For x As Integer = 1 To CInt(PoolSettings.CurrentCounters.CalciumIncreaserCount)
            FilePut(5, PoolSettings.CatalogStore.CalciumIncreasers(x))
        Next
        ' File number 5 is left open after this last group is written.
        For x As Integer = 1 To CInt(PoolSettings.CurrentCounters.CyanuricIncreaserCount)
            FilePut(5, PoolSettings.CatalogStore.CyanuricIncreasers(x))
        Next

    End Sub

    ''' <summary>
    ''' Encrypt the text with the key text 
    ''' </summary>
    ''' <param name="strText">Text to translate</param>
    ''' <param name="strEncrKey">Encrypt key text</param>
    ''' <returns>Translated text</returns>
    Public Function EncryptText(ByVal strText As String, ByVal strEncrKey As String) As String
        ' Encrypts the UTF-8 bytes of strText with DES and returns Base64; DecryptText reverses it
        ' with the same key text.
        Dim byKey() As Byte
        Dim IV() As Byte = {&H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0}
        Dim inputByteArray() As Byte

        Try
            ' The key is the UTF-8 bytes of the first 8 characters; DES needs exactly 8 bytes, so
            ' a shorter key or one with multi-byte characters throws and ends in the Catch.
            byKey = System.Text.Encoding.UTF8.GetBytes(Left(strEncrKey, 8))
            inputByteArray = System.Text.Encoding.UTF8.GetBytes(strText)
            Dim des As New System.Security.Cryptography.DESCryptoServiceProvider()
            Dim ms As System.IO.MemoryStream = New System.IO.MemoryStream()
            Dim cs As System.Security.Cryptography.CryptoStream = New System.Security.Cryptography.CryptoStream(ms, des.CreateEncryptor(byKey, IV), System.Security.Cryptography.CryptoStreamMode.Write)
            cs.Write(inputByteArray, 0, inputByteArray.Length)
            ' FlushFinalBlock writes the padded last block, without which the output would be
            ' incomplete.
            cs.FlushFinalBlock()
            Return Convert.ToBase64String(ms.ToArray())
        Catch e As Exception
            ' On any exception the exception message is returned in place of the Base64 text.
            Return e.Message
        End Try
    End Function

    ''' <summary>
    ''' Decrypt the text with the key text 
    ''' </summary>
    ''' <param name="strText">Text to translate</param>
    ''' <param name="sDecrKey">Decrypt key text</param>
    ''' <returns>Translated text</returns>
    Public Function DecryptText(ByVal strText As String, ByVal sDecrKey As String) As String
        Dim byKey() As Byte
        Dim IV() As Byte = {&H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0}
        ' This array is replaced by the decoded Base64 bytes below, so its initial size has no
        ' effect.
        Dim inputByteArray(strText.Length) As Byte
        Try
            ' Must be derived exactly as in EncryptText, from the first 8 characters as UTF-8.
            byKey = System.Text.Encoding.UTF8.GetBytes(Left(sDecrKey, 8))
            Dim des As New System.Security.Cryptography.DESCryptoServiceProvider()
            ' Text that is not valid Base64 throws here and returns the exception message.
            inputByteArray = Convert.FromBase64String(strText)
            Dim ms As System.IO.MemoryStream = New System.IO.MemoryStream()
            Dim cs As System.Security.Cryptography.CryptoStream = New System.Security.Cryptography.CryptoStream(ms, des.CreateDecryptor(byKey, IV), System.Security.Cryptography.CryptoStreamMode.Write)
            cs.Write(inputByteArray, 0, inputByteArray.Length)
            ' With a wrong key the padding check on the final block can fail and throw; otherwise
            ' the decrypted bytes are decoded as UTF-8.
            cs.FlushFinalBlock()
            Dim encoding As System.Text.Encoding = System.Text.Encoding.UTF8
            Return encoding.GetString(ms.ToArray())
        Catch e As Exception
            Return e.Message
        End Try
    End Function

    ''' <summary>
    ''' code, store and decoded to base64
    ''' </summary>
    ''' <param name="val">String to translate</param>
    ''' <returns>Translated string</returns>
    Private Function StoreInBase64Code(ByVal val As String) As String

        'code text
        Dim StoreText() As Byte = System.Text.Encoding.Unicode.GetBytes(val)
        'Convert Byte into Base64
        Dim Base64CodeText As String = Convert.ToBase64String(StoreText)

        'Return Base64 code
        Return Base64CodeText

    End Function

    ''' <summary>
    ''' the decoded base64code
    ''' </summary>
    ''' <param name="val">String to translate</param>
    ''' <returns>Translated string</returns>
    Private Function GetFromBase64Code(ByVal val As String) As String

        ' Expects Base64 of UTF-16 little-endian bytes, the form StoreInBase64Code produces;
        ' invalid Base64 throws, which SafeDecodeBase64 catches.
        Dim Base64CodeText() As Byte = Convert.FromBase64String(val)
        ' Convert Base64 code into String
        Dim StringText As String = System.Text.Encoding.Unicode.GetString(Base64CodeText)

        'Return the source text
        Return StringText
    End Function

    ''' <summary>
    ''' Change language of the test module test database
    ''' </summary>
    ''' <param name="OldLanguage">Old language</param>
    ''' <param name="NewLanguage">New language</param>
    Public Sub ConvertStoredLanguage(OldLanguage As Object, NewLanguage As Object)

        ' exit sub in case of languages noch defined befor program start!
        If OldLanguage = 0 Or NewLanguage = 0 Then Exit Sub

        'prepard old language to replace
        PoolSettings.SecondaryProfile.Language = CType(OldLanguage, PoolSettings.Language)

        ' Same two-phase lookup as ConvertDataLanguage: these tables are built while the old
        ' language set just above is active. Both arguments are Object, so the comparison with 0
        ' and the casts are late-bound and accept any value convertible to the language enum.
        Dim ArrayOldLanguage(PoolSettings.LastUnitIndex, 1) As Object
        ArrayOldLanguage(1, 0) = "g"
        ArrayOldLanguage(1, 1) = "g"
        ArrayOldLanguage(2, 0) = "ml"
        ArrayOldLanguage(2, 1) = "ml"
        ArrayOldLanguage(3, 0) = GetLocalizedString("T0012")
        ArrayOldLanguage(3, 1) = GetLocalizedString("T0013")
        ArrayOldLanguage(4, 0) = GetLocalizedString("T0014")
        ArrayOldLanguage(4, 1) = GetLocalizedString("T0015")
        ArrayOldLanguage(5, 0) = GetLocalizedString("T0016")
        ArrayOldLanguage(5, 1) = GetLocalizedString("T0017")

        ' The values for the shape
        Dim ArrayOldLanguageSingleLines(PoolSettings.LastReadingLabelIndex) As Object
        ArrayOldLanguageSingleLines(1) = GetLocalizedString("T0018")
        ArrayOldLanguageSingleLines(2) = GetLocalizedString("T0019")
        ArrayOldLanguageSingleLines(3) = GetLocalizedString("T0020")
        ArrayOldLanguageSingleLines(4) = GetLocalizedString("T0021")
        ArrayOldLanguageSingleLines(5) = GetLocalizedString("T0022")
        ArrayOldLanguageSingleLines(6) = GetLocalizedString("T0023")
        ArrayOldLanguageSingleLines(7) = GetLocalizedString("T0024")
        ArrayOldLanguageSingleLines(8) = GetLocalizedString("T0025")

        ' The values of the test chemical name
        Dim ArraUpDwnChemOldLang(PoolSettings.SummaryCount) As PoolSettings.ProductSummary
        ' Old test names, indexes 1 to 15; matching here uses the name alone.
        ArraUpDwnChemOldLang(1).Code = GetLocalizedString("T0059")
        ArraUpDwnChemOldLang(2).Code = GetLocalizedString("T0061")
        ArraUpDwnChemOldLang(3).Code = GetLocalizedString("T0063")
        ArraUpDwnChemOldLang(4).Code = GetLocalizedString("T0065")
        ArraUpDwnChemOldLang(5).Code = GetLocalizedString("T0067")
        ArraUpDwnChemOldLang(6).Code = GetLocalizedString("T0070")
        ArraUpDwnChemOldLang(7).Code = GetLocalizedString("T0073")
        ArraUpDwnChemOldLang(8).Code = GetLocalizedString("T0076")
        ArraUpDwnChemOldLang(9).Code = GetLocalizedString("T0079")
        ArraUpDwnChemOldLang(10).Code = GetLocalizedString("T0081")
        ArraUpDwnChemOldLang(11).Code = GetLocalizedString("T0083")
        ArraUpDwnChemOldLang(12).Code = GetLocalizedString("T0086")
        ArraUpDwnChemOldLang(13).Code = GetLocalizedString("T0089")
        ArraUpDwnChemOldLang(14).Code = GetLocalizedString("T0091")
        ArraUpDwnChemOldLang(15).Code = GetLocalizedString("T0093")

        ' start to convert to the new language
        PoolSettings.SecondaryProfile.Language = CType(NewLanguage, PoolSettings.Language)

        ' Read after switching to the new language, which stays set afterwards.
        Dim ArrayNewLanguage(PoolSettings.LastUnitIndex, 1) As Object
        ArrayNewLanguage(1, 0) = "g"
        ArrayNewLanguage(1, 1) = "g"
        ArrayNewLanguage(2, 0) = "ml"
        ArrayNewLanguage(2, 1) = "ml"
        ArrayNewLanguage(3, 0) = GetLocalizedString("T0012")
        ArrayNewLanguage(3, 1) = GetLocalizedString("T0013")
        ArrayNewLanguage(4, 0) = GetLocalizedString("T0014")
        ArrayNewLanguage(4, 1) = GetLocalizedString("T0015")
        ArrayNewLanguage(5, 0) = GetLocalizedString("T0016")
        ArrayNewLanguage(5, 1) = GetLocalizedString("T0017")

        ' The new values for the shape
        Dim ArrayNewLanguageSingleLines(PoolSettings.LastReadingLabelIndex) As Object
        ArrayNewLanguageSingleLines(1) = GetLocalizedString("T0018")
        ArrayNewLanguageSingleLines(2) = GetLocalizedString("T0019")
        ArrayNewLanguageSingleLines(3) = GetLocalizedString("T0020")
        ArrayNewLanguageSingleLines(4) = GetLocalizedString("T0021")
        ArrayNewLanguageSingleLines(5) = GetLocalizedString("T0022")
        ArrayNewLanguageSingleLines(6) = GetLocalizedString("T0023")
        ArrayNewLanguageSingleLines(7) = GetLocalizedString("T0024")
        ArrayNewLanguageSingleLines(8) = GetLocalizedString("T0025")

        'The values of the test chemical name and test name
        Dim ArraUpDwnChemNewLang(PoolSettings.SummaryCount) As PoolSettings.ProductSummary
        ' Several of the new second texts join two resource strings with PoolSettings.SpaceText
        ' between them.
        ArraUpDwnChemNewLang(1).Code = GetLocalizedString("T0059")
        ArraUpDwnChemNewLang(1).Sku = GetLocalizedString("T0060")
        ArraUpDwnChemNewLang(2).Code = GetLocalizedString("T0061")
        ArraUpDwnChemNewLang(2).Sku = GetLocalizedString("T0062")
        ArraUpDwnChemNewLang(3).Code = GetLocalizedString("T0063")
        ArraUpDwnChemNewLang(3).Sku = GetLocalizedString("T0064")
        ArraUpDwnChemNewLang(4).Code = GetLocalizedString("T0065")
        ArraUpDwnChemNewLang(4).Sku = GetLocalizedString("T0066")
        ArraUpDwnChemNewLang(5).Code = GetLocalizedString("T0067")
        ArraUpDwnChemNewLang(5).Sku = GetLocalizedString("T0068") & PoolSettings.SpaceText & GetLocalizedString("T0069")
        ArraUpDwnChemNewLang(6).Code = GetLocalizedString("T0070")
        ArraUpDwnChemNewLang(6).Sku = GetLocalizedString("T0071") & PoolSettings.SpaceText & GetLocalizedString("T0072")
        ArraUpDwnChemNewLang(7).Code = GetLocalizedString("T0073")
        ArraUpDwnChemNewLang(7).Sku = GetLocalizedString("T0074") & PoolSettings.SpaceText & GetLocalizedString("T0075")
        ArraUpDwnChemNewLang(8).Code = GetLocalizedString("T0076")
        ArraUpDwnChemNewLang(8).Sku = GetLocalizedString("T0077") & PoolSettings.SpaceText & GetLocalizedString("T0078")
        ArraUpDwnChemNewLang(9).Code = GetLocalizedString("T0079")
        ArraUpDwnChemNewLang(9).Sku = GetLocalizedString("T0080")
        ArraUpDwnChemNewLang(10).Code = GetLocalizedString("T0081")
        ArraUpDwnChemNewLang(10).Sku = GetLocalizedString("T0082")
        ArraUpDwnChemNewLang(11).Code = GetLocalizedString("T0083")
        ArraUpDwnChemNewLang(11).Sku = GetLocalizedString("T0084") & PoolSettings.SpaceText & GetLocalizedString("T0085")
        ArraUpDwnChemNewLang(12).Code = GetLocalizedString("T0086")
        ArraUpDwnChemNewLang(12).Sku = GetLocalizedString("T0087") & PoolSettings.SpaceText & GetLocalizedString("T0088")
        ArraUpDwnChemNewLang(13).Code = GetLocalizedString("T0089")
        ArraUpDwnChemNewLang(13).Sku = GetLocalizedString("T0090")
        ArraUpDwnChemNewLang(14).Code = GetLocalizedString("T0091")
        ArraUpDwnChemNewLang(14).Sku = GetLocalizedString("T0092")
        ArraUpDwnChemNewLang(15).Code = GetLocalizedString("T0093")
        ArraUpDwnChemNewLang(15).Sku = GetLocalizedString("T0094") & PoolSettings.SpaceText & GetLocalizedString("T0095")

        'replace database language
        For i As Integer = 1 To CInt(PoolSettings.CurrentCounters.ChlorineDonorCount)
            ' Reads record i from file number 10 into PoolSettings.DefaultPackage; that file must
            ' already be open for random access, since nothing here opens or closes it.
            FileGet(10, PoolSettings.DefaultPackage, i)

            ' Barcode holds the test name compared with the old names; Note receives the new
            ' second text.
            For u As Integer = 1 To PoolSettings.SummaryCount
                If PoolSettings.DefaultPackage.Barcode = ArraUpDwnChemOldLang(u).Code Then

                    PoolSettings.DefaultPackage.Barcode = ArraUpDwnChemNewLang(u).Code
                    PoolSettings.DefaultPackage.Note = ArraUpDwnChemNewLang(u).Sku

                    ' convert unit
                    For y As Integer = 1 To PoolSettings.LastUnitIndex
                        ' Formula and Supplier hold the singular and plural unit; matching uses
                        ' the singular form only.
                        If PoolSettings.DefaultPackage.Formula = ArrayOldLanguage(y, 0) Then
                            PoolSettings.DefaultPackage.Formula = ArrayNewLanguage(y, 0)
                            PoolSettings.DefaultPackage.Supplier = ArrayNewLanguage(y, 1)
                            Exit For
                        End If
                    Next

                    ' convert Shape text
                    For y As Integer = 1 To PoolSettings.LastReadingLabelIndex
                        ' LotNumber holds the shape label.
                        If PoolSettings.DefaultPackage.LotNumber = ArrayOldLanguageSingleLines(y) Then
                            PoolSettings.DefaultPackage.LotNumber = ArrayNewLanguageSingleLines(y)
                            Exit For
                        End If
                    Next

                    ' Only matched records are written back, to the same record number, so
                    ' unmatched ones stay as stored.
                    FilePut(10, PoolSettings.DefaultPackage, i)

                    ' Stops after the first match so the renamed record is not compared with the
                    ' remaining names.
                    Exit For
                End If
            Next u

        Next

    End Sub

    ''' <summary>
    ''' Direction for ConvertConcentration: 1 multiplies by the unit factor, 2 divides by it.
    ''' </summary>
    Public Enum UnitConversionMode
        MainToSecond = 1
        SecondToMain = 2
    End Enum

    ''' <summary>
    ''' Selects the factor ConvertConcentration uses for secondary unit code 5.
    ''' </summary>
    Public Enum ConcentrationTarget
        TA_1 = 1
        CaH_2 = 2
    End Enum

    ''' <summary>
    ''' Where RepeatAndAppend places the repeated text; other values make it return "False".
    ''' </summary>
    Public Enum AddPosition
        Before_1 = 1
        After_2 = 2
    End Enum

    ''' <summary>
    ''' Chooses weight or volume parsing and labels in ParseWeightText and FormatOunceValue.
    ''' </summary>
    Public Enum WeightOrVolumeKind
        Weight_1 = 1
        Volume_2 = 2
    End Enum

End Module
