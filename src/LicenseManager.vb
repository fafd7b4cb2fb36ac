''' <summary>
''' Checks that a license ID is available, and converts stored data files from older program
''' versions into the current record layouts. VerifyLicense reconciles an ID read from a file in the
''' startup folder with a registry value, and closes the application when neither source supplies
''' one. UpgradeDatabase picks a path from the stored version string. It first rewrites the settings
''' record from LegacyDatabase to CurrentDatabase, then widens the license record and reads it back
''' into PoolSettings.CurrentCounters, whose counts size and drive a sequential conversion of six
''' product lists. The module-level structures carry data between these steps. DecodeHexValue
''' reverses EncodeHexValue when both get the same Multiplier and Addition.
''' </summary>
Module LicenseManager

    ''' <summary>
    ''' Declared without bounds, so the array is Nothing until some code assigns or ReDims it.
    ''' Indexing it before then throws NullReferenceException.
    ''' </summary>
    Public ReceiptRecords() As ReceiptRecord
    ''' <summary>
    ''' Like ReceiptRecords, this array is Nothing until assigned, and ReceiptHeader is its element
    ''' type.
    ''' </summary>
    Public ReceiptHeaders() As ReceiptHeader
    Public IsInitialized As Boolean = False

    ''' <summary>
    ''' UpgradeDatabase reads into and writes from these module-level structures, so their contents
    ''' remain after it returns.
    ''' </summary>
    Public LicenseBlock As LicenseRecord
    ''' <summary>
    ''' Built field by field from LicenseBlock, with ClipLeft, ClipTop and ClipRight set to -1. It
    ''' is then written as record 1 of the recreated 160-byte license file.
    ''' </summary>
    Public ExtendedLicenseBlock As ExtendedLicenseRecord
    ''' <summary>
    ''' Filled by FileGet from record 1 of the old 1400-byte settings file. Its ColumnWidths array
    ''' is given 16 elements just before that read.
    ''' </summary>
    Public LegacyData As LegacyDatabase
    ''' <summary>
    ''' Receives the copied legacy fields and the fixed starting values for the newer fields. It is
    ''' then written as record 1 of the 1700-byte settings file, under the intermediate name first.
    ''' </summary>
    Public CurrentData As CurrentDatabase

    ''' <summary>
    ''' Makes sure a license ID exists in the startup-folder file or in the registry. A file ID is
    ''' copied into the registry, and the file is deleted once both hold the same ID. With no ID
    ''' from either source, the application is closed.
    ''' </summary>
    Public Sub VerifyLicense()

        ' Starts as "" so that, when the file can't be opened or read, the Trim comparisons below
        ' still work on a string and treat the file as giving no ID.
        Dim strLicenseId As String = ""
        ' Stays "" when the registry value is created in this call, because only the Else branch
        ' below reads it. See the trace at the first registry write after the comparison.
        Dim strRegistryId As String = ""

        ' Cleared first so the check at the end sees only an ID found in this call.
        PoolSettings.LastLoadedFile = ""

        ' A missing or unreadable file is ignored. strLicenseId then stays "" and the registry
        ' becomes the only source.
        Try
            ' reader is declared As Object, so ReadLine and Close are resolved at run time. Only
            ' the first line of the file is used as the ID.
            Dim reader As Object = New System.IO.StreamReader(Application.StartupPath & "\" & PoolSettings.ResourceName30)
            ' ReadLine returns the first line without its line terminator. Spaces around the ID
            ' are kept, and only the Trim in the later comparison ignores them.
            strLicenseId = reader.ReadLine()
            ' Close releases the file handle, which the Kill further down needs before it can
            ' delete the same file.
            reader.Close()
            ' Set only after a successful read, so LastLoadedFile keeps the "" assigned above when
            ' opening or reading fails.
            PoolSettings.LastLoadedFile = strLicenseId
        Catch
        End Try

        ' All registry calls here build the key path and value name the same way, so a change to
        ' one must be made to all of them. A missing value is created from the file ID, which may
        ' be "".
        If My.Computer.Registry.GetValue(PoolSettings.ResourceName39 & PoolSettings.ResourceName40 & Application.ProductName, Utilities.SafeDecodeBase64("UAByAG8AZAB1AGMAdABJAEQA"), Nothing) = Nothing Then
            ' Registry.GetValue returns Nothing here both when the key is missing and when the
            ' value is missing, so either case leads to this branch, and SetValue creates the key
            ' path as needed. The late-bound comparison with Nothing also treats a stored empty
            ' string as missing.
            My.Computer.Registry.SetValue(PoolSettings.ResourceName39 & PoolSettings.ResourceName40 & Application.ProductName, Utilities.SafeDecodeBase64("UAByAG8AZAB1AGMAdABJAEQA"), PoolSettings.LastLoadedFile)
        Else
            ' GetValue is called a second time instead of reusing the first result. The returned
            ' Object is converted to String on assignment.
            strRegistryId = My.Computer.Registry.GetValue(PoolSettings.ResourceName39 & PoolSettings.ResourceName40 & Application.ProductName, Utilities.SafeDecodeBase64("UAByAG8AZAB1AGMAdABJAEQA"), Nothing)
            ' The file ID takes priority. The registry ID is used only when the file gave none.
            If PoolSettings.LastLoadedFile = "" Then
                ' For example, with no file and a registry value "K1", LastLoadedFile becomes
                ' "K1", and the final check lets the application continue.
                PoolSettings.LastLoadedFile = strRegistryId
            End If
        End If

        ' The comparison ignores leading and trailing spaces. A non-empty file ID that differs
        ' overwrites the registry value, and the file is kept.
        If Not (strLicenseId.Trim = strRegistryId.Trim) And Not (strLicenseId = "") Then
            ' Trace: on a first run with file ID "A" and no registry value, the branch above
            ' creates the value "A", but strRegistryId is still "". This branch therefore writes
            ' "A" again and keeps the file. The next run finds "A" in both places, takes the
            ' ElseIf and deletes the file.
            My.Computer.Registry.SetValue(PoolSettings.ResourceName39 & PoolSettings.ResourceName40 & Application.ProductName, Utilities.SafeDecodeBase64("UAByAG8AZAB1AGMAdABJAEQA"), strLicenseId)
        ElseIf strLicenseId.Trim = strRegistryId.Trim Then
            Try
                ' Kill raises an error when the file doesn't exist, as in the both-empty case, or
                ' when it can't be deleted. The empty Catch discards either error and the method
                ' goes on to the final check.
                Kill(Application.StartupPath & "\" & PoolSettings.ResourceName30)
            Catch ex As Exception
            End Try
        End If

        ' No ID came from either source. Application.Exit returns to the caller, so code after
        ' VerifyLicense still runs until the message loops end.
        If PoolSettings.LastLoadedFile = "" Then
            Utilities.CloseOpenForms()
            ' The text puts PoolSettings.SpaceText between words and wraps the product name in one
            ' double quote on each side, because """" in a string literal is a single quote
            ' character. vbCrLf appears twice to leave a blank line before the last sentence.
            MessageBox.Show("The license ID is missing." & PoolSettings.SpaceText & "The" & PoolSettings.SpaceText & """" & Application.ProductName & """" & PoolSettings.SpaceText & "application will be closed." & vbCrLf & vbCrLf & "Please contact your supplier!")
            Application.Exit()
        End If

    End Sub

#Region "CHK / ADD Functions"

    ''' <summary>
    ''' ValueStartEncrypted = Hex(Starts * Multiplier + Addition)
    ''' </summary>
    Public Function EncodeHexValue(ByVal Startups As Integer, _
           ByVal Multiplier As Integer, _
           ByVal Addition As Integer) As String

        ' Hex of a negative result gives the 32-bit two's-complement digits. For example, -1
        ' becomes "FFFFFFFF".
        Dim Starts As Integer = 0

        ' Example: 5 startups with Multiplier 3 and Addition 7 give 22, returned as "16". The
        ' arithmetic is in Integer and throws OverflowException when the result leaves the Integer
        ' range.
        Starts = Startups * Multiplier + Addition

        ' Hex returns uppercase digits without "&H" and without leading zeros.
        Return Hex(Starts)

    End Function

    ''' <summary>
    ''' Starts = (CLng("&amp;H" &amp; EncryptedStarts) - Addition) / Multiplier
    ''' </summary>
    Public Function DecodeHexValue(ByVal EncryptedStarts As String, _
           ByVal Multiplier As Integer, _
           ByVal Addition As Integer) As Integer

        Dim Output As Integer = 0

        ' "&H" is prefixed so CLng parses the text as hexadecimal, for example "16" gives 22. Text
        ' that is not hex digits throws InvalidCastException.
        Dim SS As Integer = CLng("&H" & EncryptedStarts)
        ' With Multiplier 3 and Addition 7, 22 gives (22 - 7) / 3 = 5. "/" divides as Double and
        ' the result is rounded when stored in the Integer, so 23 gives 5 as well. Multiplier must
        ' not be zero.
        Output = (SS - Addition) / Multiplier

        ' Round trip: EncodeHexValue(5, 3, 7) gives "16", and DecodeHexValue("16", 3, 7) gives 5.
        ' The encoding and decoding sides must therefore pass the same Multiplier and Addition.
        Return Output

    End Function

    ''' <summary>
    ''' Converts the program's stored files when ProdVersion is older than the running
    ''' Application.ProductVersion. It returns True only when a conversion finished or the version
    ''' needed none. The steps are ordered: the settings record comes first, then the license
    ''' record, whose rewritten values are read back as the counts that size and drive the
    ''' product-list conversion. An error in the first step returns False. Errors in the second step
    ''' are not caught here and reach the caller.
    ''' </summary>
    Public Function UpgradeDatabase(ByVal ProdVersion As String) As Boolean

        ' 100 marks a version that is not in the table; only 1 and 2 lead to a conversion.
        Dim totVers As Integer = 100
        Dim strVersS(27) As String
        ' Shared by the version-table loop and by the 16-element copy loop of the settings step.
        Dim j As Integer = 0

        For j = 1 To 26
            ' j runs from 1 to 26 and appends 33 to 58 to the shared prefix. Entry 27 uses another
            ' prefix with 59, and index 0 stays empty.
            strVersS(j) = Utilities.SafeDecodeBase64("MQAuADAALgAwAC4AMAA=") & CStr(32 + j)
        Next
        strVersS(27) = Utilities.SafeDecodeBase64("MQAuADAALgAxAC4AMAA=") & CStr(59)

        ' Only an older stored version is converted. An equal version reaches neither branch, and
        ' the function returns the default False.
        If ProdVersion < Application.ProductVersion Then

            If ProdVersion = strVersS(1) Or ProdVersion = strVersS(2) Or ProdVersion = strVersS(3) Or ProdVersion = strVersS(4) Or ProdVersion = strVersS(5) Or ProdVersion = strVersS(6) Or ProdVersion = strVersS(7) _
            Then

                ' The three version tests are separate Ifs, but all 27 table entries differ in
                ' their numeric suffix, 33 to 59, so at most one test matches.
                totVers = 1
            End If

            If ProdVersion = strVersS(8) Or ProdVersion = strVersS(9) _
            Then

                totVers = 2
            End If

            ' These versions already use the current formats, so the function reports success
            ' without touching any file.
            If ProdVersion = strVersS(10) Or ProdVersion = strVersS(11) Or ProdVersion = strVersS(12) Or ProdVersion = strVersS(13) Or ProdVersion = strVersS(14) Or ProdVersion = strVersS(15) _
             Or ProdVersion = strVersS(16) Or ProdVersion = strVersS(17) Or ProdVersion = strVersS(18) Or ProdVersion = strVersS(19) Or ProdVersion = strVersS(20) Or ProdVersion = strVersS(21) _
             Or ProdVersion = strVersS(22) Or ProdVersion = strVersS(23) Or ProdVersion = strVersS(24) Or ProdVersion = strVersS(25) Or ProdVersion = strVersS(26) _
             Or ProdVersion = strVersS(27) _
            Then

                ' My.Forms.WaitForm refers to the form's default instance. It is hidden here
                ' before the early return, just as both conversion steps hide it before their file
                ' work.
                My.Forms.WaitForm.Hide()
                Return True
            End If

            ' Versions are converted in steps. totVers 1 runs this step and then the license and
            ' product-list step, totVers 2 runs only the second step, and the initial 100 runs
            ' neither and ends with False.
            If totVers <= 1 Then

                ' Hidden before the file work starts. For totVers 1 the second step calls Hide
                ' again, which has no further effect on a form that is already hidden.
                My.Forms.WaitForm.Hide()

                ' Only this settings step is inside a Try, so FileOpen, FileGet, FilePut, Kill and
                ' Rename errors here all end in the Catch below.
                Try
                    ' fl1 is the settings file being converted. It is both the source and, after
                    ' the Rename, the final name of the converted data.
                    Dim fl1 As String = Application.StartupPath & "\" & PoolSettings.ResourceName15
                    ' fl2 is the intermediate file. If it is left over from an earlier attempt,
                    ' FileOpen opens it and FilePut overwrites its record 1.
                    Dim fl2 As String = Application.StartupPath & "\" & PoolSettings.ResourceName24

                    ' Both arrays get 16 elements, indexes 0 to 15, so the copy loop below can
                    ' address them on both sides.
                    ReDim LegacyData.ColumnWidths(15)
                    ReDim CurrentData.ColumnWidths(15)

                    ' Record 1 of this 1400-byte random file holds the whole legacy settings
                    ' structure. FilePut raises an error when a structure does not fit the record
                    ' length, so the 1700 used for the new file must grow with CurrentDatabase.
                    FileOpen(30, fl1, OpenMode.Random, , , 1400)
                    ' FileGet with record number 1 reads from the start of the file into the
                    ' module-level LegacyData.
                    FileGet(30, LegacyData, 1)

                    ' The file must be closed before the Kill further down, which cannot delete a
                    ' file that is still open.
                    FileClose(30)

                    ' Indexes 0 to 15 match the 16 elements created by the two ReDims. A wider
                    ' loop would throw IndexOutOfRangeException.
                    For j = 0 To 15
                        CurrentData.ColumnWidths(j) = LegacyData.ColumnWidths(j)
                    Next
                    ' Fields are copied by name, not by position, so the two structures don't need
                    ' matching field orders for this copy. Each one must still match the file it
                    ' is read from or written to.
                    CurrentData.ShowGrid = LegacyData.ShowGrid
                    CurrentData.WeightUnit = LegacyData.WeightUnit

                    CurrentData.ShowHeader = LegacyData.ShowHeader
                    CurrentData.HeaderHeight = LegacyData.HeaderHeight

                    CurrentData.ReportTitle = LegacyData.ReportTitle
                    CurrentData.ReportScale = LegacyData.ReportScale

                    ' The two DoNotUseIscolored types are separate nested structures, so the flags
                    ' are copied one at a time rather than as a whole.
                    CurrentData.ContactFlags.Company = LegacyData.ContactFlags.Company
                    CurrentData.ContactFlags.Slogan = LegacyData.ContactFlags.Slogan
                    CurrentData.ContactFlags.Street = LegacyData.ContactFlags.Street
                    CurrentData.ContactFlags.City = LegacyData.ContactFlags.City
                    CurrentData.ContactFlags.State = LegacyData.ContactFlags.State
                    CurrentData.ContactFlags.Country = LegacyData.ContactFlags.Country
                    CurrentData.ContactFlags.Phone = LegacyData.ContactFlags.Phone
                    CurrentData.ContactFlags.CellPhone = LegacyData.ContactFlags.CellPhone
                    CurrentData.ContactFlags.Fax = LegacyData.ContactFlags.Fax
                    CurrentData.ContactFlags.eMail = LegacyData.ContactFlags.eMail
                    CurrentData.ContactFlags.WebSite = LegacyData.ContactFlags.WebSite
                    CurrentData.ContactFlags.MessageText = LegacyData.ContactFlags.MessageText

                    CurrentData.BodyFont = LegacyData.BodyFont
                    CurrentData.HeaderFont = LegacyData.HeaderFont
                    CurrentData.ShowBorders = LegacyData.ShowBorders
                    CurrentData.ShowLogo = LegacyData.ShowLogo
                    CurrentData.ShowPageNumbers = LegacyData.ShowPageNumbers
                    CurrentData.PrintInColor = LegacyData.PrintInColor
                    CurrentData.LandscapeMode = LegacyData.LandscapeMode

                    CurrentData.LeftMargin = LegacyData.LeftMargin
                    CurrentData.FooterText = LegacyData.FooterText
                    CurrentData.FooterScale = LegacyData.FooterScale
                    CurrentData.ShowFooter = LegacyData.ShowFooter
                    CurrentData.ShowDate = LegacyData.ShowDate
                    CurrentData.ShowTime = LegacyData.ShowTime
                    CurrentData.ShowTitlePage = LegacyData.ShowTitlePage
                    CurrentData.SecondaryTitle = LegacyData.SecondaryTitle
                    CurrentData.TopMargin = LegacyData.TopMargin
                    CurrentData.RightMargin = LegacyData.RightMargin
                    CurrentData.BottomMargin = LegacyData.BottomMargin
                    CurrentData.GutterWidth = LegacyData.GutterWidth
                    CurrentData.ShowRowLines = LegacyData.ShowRowLines
                    CurrentData.ShowColumnLines = LegacyData.ShowColumnLines
                    CurrentData.TableCaption = LegacyData.TableCaption
                    CurrentData.TableScale = LegacyData.TableScale
                    CurrentData.ShowTableCaption = LegacyData.ShowTableCaption
                    CurrentData.ShowTotals = LegacyData.ShowTotals
                    CurrentData.ShowSubtotals = LegacyData.ShowSubtotals
                    CurrentData.ShowNotes = LegacyData.ShowNotes
                    CurrentData.NoteText = LegacyData.NoteText
                    CurrentData.NoteIndent = LegacyData.NoteIndent
                    CurrentData.NoteSpacing = LegacyData.NoteSpacing
                    CurrentData.NoteLines = LegacyData.NoteLines
                    CurrentData.NoteColumns = LegacyData.NoteColumns
                    CurrentData.SignatureLabel = LegacyData.SignatureLabel
                    CurrentData.SignatureScale = LegacyData.SignatureScale
                    CurrentData.ShowSignature = LegacyData.ShowSignature
                    CurrentData.ShowStamp = LegacyData.ShowStamp
                    CurrentData.ShowWatermark = LegacyData.ShowWatermark
                    CurrentData.ShowBarcode = LegacyData.ShowBarcode
                    CurrentData.BarcodeText = LegacyData.BarcodeText
                    CurrentData.BarcodeWidth = LegacyData.BarcodeWidth
                    CurrentData.BarcodeHeight = LegacyData.BarcodeHeight
                    CurrentData.BarcodeX = LegacyData.BarcodeX
                    CurrentData.BarcodeY = LegacyData.BarcodeY
                    CurrentData.LogoPath = LegacyData.LogoPath
                    CurrentData.LogoScale = LegacyData.LogoScale
                    CurrentData.ShowLogoBorder = LegacyData.ShowLogoBorder
                    CurrentData.ShowLogoCaption = LegacyData.ShowLogoCaption
                    CurrentData.ShowQrCode = LegacyData.ShowQrCode
                    CurrentData.ShowAddress = LegacyData.ShowAddress
                    CurrentData.AddressLabel = LegacyData.AddressLabel
                    CurrentData.AddressLines = LegacyData.AddressLines
                    CurrentData.AddressIndent = LegacyData.AddressIndent
                    CurrentData.AddressSpacing = LegacyData.AddressSpacing
                    CurrentData.AddressWidth = LegacyData.AddressWidth
                    CurrentData.ContactLabel = LegacyData.ContactLabel
                    CurrentData.ContactScale = LegacyData.ContactScale
                    CurrentData.ShowContactLabel = LegacyData.ShowContactLabel

                    CurrentData.ContactFormat = LegacyData.ContactFormat
                    CurrentData.ContactLines = LegacyData.ContactLines
                    CurrentData.ContactIndent = LegacyData.ContactIndent
                    CurrentData.ContactSpacing = LegacyData.ContactSpacing
                    CurrentData.ContactWidth = LegacyData.ContactWidth

                    CurrentData.ShowContactDetails = LegacyData.ShowContactDetails
                    CurrentData.PrintSettings = LegacyData.PrintSettings
                    CurrentData.ShowPrintDialog = LegacyData.ShowPrintDialog
                    CurrentData.ShowPreview = LegacyData.ShowPreview

                    CurrentData.AllowCopies = LegacyData.AllowCopies
                    CurrentData.CollateCopies = LegacyData.CollateCopies
                    CurrentData.DuplexPrint = LegacyData.DuplexPrint
                    CurrentData.ShowProgress = LegacyData.ShowProgress
                    CurrentData.ConfirmPrint = LegacyData.ConfirmPrint
                    CurrentData.LogPrint = LegacyData.LogPrint

                    CurrentData.ShowFooterLine = LegacyData.ShowFooterLine

                    CurrentData.PageSetup = LegacyData.PageSetup
                    CurrentData.PageLabel = LegacyData.PageLabel
                    CurrentData.PageScale = LegacyData.PageScale
                    CurrentData.ShowPageBorder = LegacyData.ShowPageBorder
                    CurrentData.ShowPageHeader = LegacyData.ShowPageHeader
                    CurrentData.ShowPageFooter = LegacyData.ShowPageFooter
                    CurrentData.ShowPageMargin = LegacyData.ShowPageMargin
                    CurrentData.PageFooterText = LegacyData.PageFooterText
                    CurrentData.PageWidth = LegacyData.PageWidth
                    CurrentData.PageHeight = LegacyData.PageHeight
                    CurrentData.PageColumns = LegacyData.PageColumns
                    CurrentData.PageRows = LegacyData.PageRows
                    ' From here on the fields exist only in CurrentDatabase. They get fixed
                    ' starting values instead of copies.
                    CurrentData.FontName = "Arial"
                    CurrentData.FontSize = 10
                    CurrentData.FontBold = False
                    CurrentData.FontColorName = ""
                    CurrentData.FontColorR = 50
                    CurrentData.FontColorG = 50
                    CurrentData.FontColorB = 50
                    CurrentData.FontAlpha = 100
                    CurrentData.ShowFontShadow = False
                    CurrentData.ShowFontOutline = False
                    CurrentData.UseItalic = False
                    CurrentData.UseUnderline = False
                    CurrentData.UseStrikethrough = False
                    CurrentData.UseHighlight = False
                    CurrentData.UseSmallCaps = False
                    CurrentData.UseAllCaps = False
                    CurrentData.ShowTextBorder = False
                    CurrentData.ShowTextShading = False
                    CurrentData.ShowTextIndent = False
                    CurrentData.ShowTextSpacing = False
                    CurrentData.ShowTextJustify = False

                    ' The converted settings go to a second file first. The old file is replaced
                    ' only after that write, by deleting it and renaming the new one.
                    FileOpen(31, fl2, OpenMode.Random, , , 1700)

                    ' FilePut writes CurrentData as record 1 of fl2. If that raises an error, the
                    ' Catch returns False before either file has been deleted or renamed.
                    FilePut(31, CurrentData, 1)

                    ' Closing file number 31 completes the write and frees the handle, which the
                    ' Rename below needs.
                    FileClose(31)

                    ' Kill removes the old settings. If Rename then fails, the Catch returns
                    ' False, and the converted settings exist only under the fl2 name.
                    Kill(fl1)
                    ' Rename gives fl2 the old file's name, so later reads find the converted
                    ' settings at the same path as before.
                    Rename(fl2, fl1)

                Catch ex As Exception

                    ' Any error here also skips the license and product-list step, because the
                    ' function returns at once.
                    Return False

                End Try

            End If

            ' Reached with totVers 1 after a successful settings step, or with totVers 2 directly.
            If totVers <= 2 Then

                ' This step has no Try, so any file error from here on goes to the caller instead
                ' of producing False.
                My.Forms.WaitForm.Hide()
                ' The second step converts the license file from a 130-byte LicenseRecord record
                ' to a 160-byte ExtendedLicenseRecord record, and then converts the chemical
                ' product lists.
                Dim fllCon As String = Application.StartupPath & "\" & PoolSettings.ResourceName01

                ' File.Exists also returns False when the path can't be checked, for example
                ' without permission. That case also ends the step with False.
                If System.IO.File.Exists(fllCon) = True Then

                    ' File number 1 is used for the old read, the rewrite and the read-back, so no
                    ' other code may have number 1 open while this runs.
                    FileOpen(1, fllCon, OpenMode.Random, , , 130)
                    ' Reads the 14 Long fields of LicenseRecord from the start of record 1. The
                    ' 130-byte length is the old record size.
                    FileGet(1, LicenseBlock, 1)

                    ' Each LicenseRecord field is copied into a fixed ExtendedLicenseRecord slot.
                    ' This pairing, not the field names, defines the new layout.
                    ExtendedLicenseBlock.PrintOffsetX = LicenseBlock.LicenseNumber
                    ' These three slots have no legacy source and start at -1.
                    ExtendedLicenseBlock.ClipLeft = -1
                    ExtendedLicenseBlock.ClipTop = -1
                    ExtendedLicenseBlock.ClipRight = -1
                    ExtendedLicenseBlock.RulerOffset = LicenseBlock.LastCheckTime
                    ExtendedLicenseBlock.ZoomLevel = LicenseBlock.ChecksumValue
                    ' In declaration order, the mapping keeps legacy fields 1 to 4 in new slots 1
                    ' to 4 and puts the three -1 values in slots 5 to 7. Legacy fields 5 to 14
                    ' move three slots down to 8 to 17. For example, MaxInstalls, the 5th legacy
                    ' field, lands in ClipBottom, the 8th new field.
                    ExtendedLicenseBlock.PrintOffsetY = LicenseBlock.ExpiryDays
                    ExtendedLicenseBlock.TextOffsetY = LicenseBlock.ActivationCount

                    ExtendedLicenseBlock.MarginStepX = LicenseBlock.TrialDays
                    ExtendedLicenseBlock.MarginStepY = LicenseBlock.GraceDays
                    ExtendedLicenseBlock.ClipBottom = LicenseBlock.MaxInstalls
                    ExtendedLicenseBlock.TabStop1 = LicenseBlock.SeatCount
                    ExtendedLicenseBlock.TabStop2 = LicenseBlock.FeatureFlags
                    ExtendedLicenseBlock.TabStop3 = LicenseBlock.ModuleFlags
                    ExtendedLicenseBlock.RulerWidth = LicenseBlock.UsageCount
                    ExtendedLicenseBlock.RulerHeight = LicenseBlock.ServerStamp
                    ExtendedLicenseBlock.TextOffsetX = LicenseBlock.ProductKey

                    ' The file is closed before Kill and then recreated, so it is opened again
                    ' with the new record length.
                    FileClose(1)
                    ' Kill needs the file closed, which FileClose just did. The file is then
                    ' recreated empty under the same name.
                    Kill(fllCon)
                    FileOpen(1, fllCon, OpenMode.Random, , , 160)
                    ' Written as record 1 of the freshly created file, so this record is the
                    ' file's whole content.
                    FilePut(1, ExtendedLicenseBlock, 1)
                    FileClose(1)

                Else
                    ' Without the license file there are no counts for the product lists, so
                    ' nothing further is converted.
                    Return False
                End If

                ' New on a structure gives default fields only, so all six arrays in each catalog
                ' are Nothing until they are sized below.
                Dim RegArray1 As New LegacyProductCatalog
                Dim NewRegArray1 As New ProductCatalog

                ' Checked again right after the file was written above. If the file is gone, the
                ' Else returns False and no product list is touched.
                If System.IO.File.Exists(fllCon) = True Then

                    FileOpen(1, fllCon, OpenMode.Random, , , 160)
                    ' The license file just written is read back into PoolSettings.CurrentCounters
                    ' with the same 160-byte record. The slot each legacy value was copied into
                    ' above therefore decides which counter it becomes, and PhReducerCount to
                    ' CyanuricIncreaserCount below come from this read.
                    FileGet(1, PoolSettings.CurrentCounters, 1)
                    ' Closed at once. From here on only the counts in PoolSettings.CurrentCounters
                    ' are used, not the file.
                    FileClose(1)
                Else
                    Return False

                End If

                Dim fl1 As String
                Dim fl2 As String
                ' fl1 is the old product-list file, read in place. fl2 receives the converted
                ' records and later takes fl1's name.
                fl1 = Application.StartupPath & "\" & PoolSettings.ResourceName09
                fl2 = Application.StartupPath & "\" & PoolSettings.ResourceName25
                ' Each array is sized by its count, giving indexes 0 to count. The loops use 1 to
                ' count and leave element 0 unused. A count of 0 gives one unused element and a
                ' loop that does not run.
                RegArray1.LegacyPhMinusProducts = New LegacyProductCatalog.pHminusStruct(PoolSettings.CurrentCounters.PhReducerCount) {}
                RegArray1.LegacyPhPlusProducts = New LegacyProductCatalog.pHplusStruct(PoolSettings.CurrentCounters.PhIncreaserCount) {}
                RegArray1.LegacyAlkalinityMinusProducts = New LegacyProductCatalog.TAminusStruct(PoolSettings.CurrentCounters.AlkalinityReducerCount) {}
                RegArray1.LegacyAlkalinityPlusProducts = New LegacyProductCatalog.TAplusStruct(PoolSettings.CurrentCounters.AlkalinityIncreaserCount) {}
                RegArray1.LegacyCalciumHardnessPlusProducts = New LegacyProductCatalog.CHplusStruct(PoolSettings.CurrentCounters.CalciumIncreaserCount) {}
                RegArray1.LegacyIsocyanuricPlusProducts = New LegacyProductCatalog.ICAplusStruct(PoolSettings.CurrentCounters.CyanuricIncreaserCount) {}

                ' The new arrays use the same six counts, so index i in each loop is valid on both
                ' the legacy and the new side.
                NewRegArray1.PhMinusProducts = New ProductCatalog.pHminusStruct(PoolSettings.CurrentCounters.PhReducerCount) {}
                NewRegArray1.PhPlusProducts = New ProductCatalog.pHplusStruct(PoolSettings.CurrentCounters.PhIncreaserCount) {}
                NewRegArray1.AlkalinityMinusProducts = New ProductCatalog.TAminusStruct(PoolSettings.CurrentCounters.AlkalinityReducerCount) {}
                NewRegArray1.AlkalinityPlusProducts = New ProductCatalog.TAplusStruct(PoolSettings.CurrentCounters.AlkalinityIncreaserCount) {}
                NewRegArray1.CalciumHardnessPlusProducts = New ProductCatalog.CHplusStruct(PoolSettings.CurrentCounters.CalciumIncreaserCount) {}
                NewRegArray1.IsocyanuricPlusProducts = New ProductCatalog.ICAplusStruct(PoolSettings.CurrentCounters.CyanuricIncreaserCount) {}

                ' Without the old product file, the function ends with the default False after the
                ' license file has already been converted.
                If System.IO.File.Exists(fl1) = True Then
                    ' Both files are read and written in sequence without record numbers, so each
                    ' FileGet and FilePut takes the next 400-byte record. The six loops must keep
                    ' this category order and use the same counts as the file was written with, or
                    ' every later record is read into the wrong structure.
                    FileOpen(32, fl1, OpenMode.Random, , , 400)
                    ' Both files start at record 1 after FileOpen, so the first FileGet and
                    ' FilePut act on record 1.
                    FileOpen(33, fl2, OpenMode.Random, , , 400)
                    ' pH-reducer records come first in both files, at records 1 to PhReducerCount.
                    For i As Integer = 1 To PoolSettings.CurrentCounters.PhReducerCount
                        ' Without a record number, FileGet reads the record after the last one
                        ' accessed on file 32. One call per iteration keeps the reads aligned.
                        FileGet(32, RegArray1.LegacyPhMinusProducts(i))  'read structure
                        NewRegArray1.PhMinusProducts(i).BrandName = RegArray1.LegacyPhMinusProducts(i).BrandName
                        NewRegArray1.PhMinusProducts(i).IsAvailable = RegArray1.LegacyPhMinusProducts(i).IsAvailable
                        NewRegArray1.PhMinusProducts(i).UnitSingle = RegArray1.LegacyPhMinusProducts(i).UnitSingle
                        NewRegArray1.PhMinusProducts(i).UnitPlural = RegArray1.LegacyPhMinusProducts(i).UnitPlural
                        NewRegArray1.PhMinusProducts(i).UnitShape = RegArray1.LegacyPhMinusProducts(i).UnitShape
                        NewRegArray1.PhMinusProducts(i).Purpose = RegArray1.LegacyPhMinusProducts(i).Purpose
                        ' Weight_g and Weight are both Decimal, so the value is carried over
                        ' unchanged.
                        NewRegArray1.PhMinusProducts(i).Weight = RegArray1.LegacyPhMinusProducts(i).Weight_g
                        ' Legacy weights were stored only in grams as Weight_g, so every converted
                        ' product is tagged with the gram unit.
                        NewRegArray1.PhMinusProducts(i).Weight_Metric_US = PoolSettings.WeightUnit.gram_1
                        NewRegArray1.PhMinusProducts(i).Description = RegArray1.LegacyPhMinusProducts(i).Description
                        NewRegArray1.PhMinusProducts(i).ChemName = RegArray1.LegacyPhMinusProducts(i).ChemName
                        NewRegArray1.PhMinusProducts(i).AddChemNames = RegArray1.LegacyPhMinusProducts(i).AddChemNames
                        NewRegArray1.PhMinusProducts(i).ChemFormImaqe = RegArray1.LegacyPhMinusProducts(i).ChemFormImaqe
                        NewRegArray1.PhMinusProducts(i).ConcentrPcent = RegArray1.LegacyPhMinusProducts(i).ConcentrPcent
                        NewRegArray1.PhMinusProducts(i).IsSolid = RegArray1.LegacyPhMinusProducts(i).IsSolid
                        NewRegArray1.PhMinusProducts(i).EquivRatio = RegArray1.LegacyPhMinusProducts(i).EquivRatio
                        NewRegArray1.PhMinusProducts(i).Density = RegArray1.LegacyPhMinusProducts(i).Density
                        NewRegArray1.PhMinusProducts(i).Dosage = RegArray1.LegacyPhMinusProducts(i).Dosage
                        NewRegArray1.PhMinusProducts(i).MaxDosage = RegArray1.LegacyPhMinusProducts(i).MaxDosage
                        ' Without a record number, FilePut writes after the last record written to
                        ' file 33. The output therefore keeps the input's category order and
                        ' record positions.
                        FilePut(33, NewRegArray1.PhMinusProducts(i))  'load structure with data

                    Next i

                    ' pH-increaser records follow directly. With PhReducerCount 3 and
                    ' PhIncreaserCount 2 they are records 4 and 5.
                    For i As Integer = 1 To PoolSettings.CurrentCounters.PhIncreaserCount
                        FileGet(32, RegArray1.LegacyPhPlusProducts(i))  'read structure
                        NewRegArray1.PhPlusProducts(i).BrandName = RegArray1.LegacyPhPlusProducts(i).BrandName
                        NewRegArray1.PhPlusProducts(i).IsAvailable = RegArray1.LegacyPhPlusProducts(i).IsAvailable
                        NewRegArray1.PhPlusProducts(i).UnitSingle = RegArray1.LegacyPhPlusProducts(i).UnitSingle
                        NewRegArray1.PhPlusProducts(i).UnitPlural = RegArray1.LegacyPhPlusProducts(i).UnitPlural
                        NewRegArray1.PhPlusProducts(i).UnitShape = RegArray1.LegacyPhPlusProducts(i).UnitShape
                        NewRegArray1.PhPlusProducts(i).Purpose = RegArray1.LegacyPhPlusProducts(i).Purpose
                        NewRegArray1.PhPlusProducts(i).Weight = RegArray1.LegacyPhPlusProducts(i).Weight_g
                        NewRegArray1.PhPlusProducts(i).Weight_Metric_US = PoolSettings.WeightUnit.gram_1
                        NewRegArray1.PhPlusProducts(i).Description = RegArray1.LegacyPhPlusProducts(i).Description
                        NewRegArray1.PhPlusProducts(i).ChemName = RegArray1.LegacyPhPlusProducts(i).ChemName
                        ' Fields are copied by name, so the different order of ChemFormImaqe and
                        ' AddChemNames in the pHplus structures does not mix up values.
                        NewRegArray1.PhPlusProducts(i).AddChemNames = RegArray1.LegacyPhPlusProducts(i).AddChemNames
                        NewRegArray1.PhPlusProducts(i).ChemFormImaqe = RegArray1.LegacyPhPlusProducts(i).ChemFormImaqe
                        NewRegArray1.PhPlusProducts(i).ConcentrPcent = RegArray1.LegacyPhPlusProducts(i).ConcentrPcent
                        NewRegArray1.PhPlusProducts(i).IsSolid = RegArray1.LegacyPhPlusProducts(i).IsSolid
                        NewRegArray1.PhPlusProducts(i).EquivRatio = RegArray1.LegacyPhPlusProducts(i).EquivRatio
                        NewRegArray1.PhPlusProducts(i).Density = RegArray1.LegacyPhPlusProducts(i).Density
                        NewRegArray1.PhPlusProducts(i).Dosage = RegArray1.LegacyPhPlusProducts(i).Dosage
                        NewRegArray1.PhPlusProducts(i).MaxDosage = RegArray1.LegacyPhPlusProducts(i).MaxDosage
                        FilePut(33, NewRegArray1.PhPlusProducts(i))  'load structure with data
                    Next i

                    ' Alkalinity-reducer records start after the two pH categories. Continuing the
                    ' example, with AlkalinityReducerCount 4 they are records 6 to 9.
                    For i As Integer = 1 To PoolSettings.CurrentCounters.AlkalinityReducerCount
                        FileGet(32, RegArray1.LegacyAlkalinityMinusProducts(i))  'read structure
                        NewRegArray1.AlkalinityMinusProducts(i).BrandName = RegArray1.LegacyAlkalinityMinusProducts(i).BrandName
                        NewRegArray1.AlkalinityMinusProducts(i).IsAvailable = RegArray1.LegacyAlkalinityMinusProducts(i).IsAvailable
                        NewRegArray1.AlkalinityMinusProducts(i).UnitSingle = RegArray1.LegacyAlkalinityMinusProducts(i).UnitSingle
                        NewRegArray1.AlkalinityMinusProducts(i).UnitPlural = RegArray1.LegacyAlkalinityMinusProducts(i).UnitPlural
                        NewRegArray1.AlkalinityMinusProducts(i).UnitShape = RegArray1.LegacyAlkalinityMinusProducts(i).UnitShape
                        NewRegArray1.AlkalinityMinusProducts(i).Purpose = RegArray1.LegacyAlkalinityMinusProducts(i).Purpose
                        NewRegArray1.AlkalinityMinusProducts(i).Weight = RegArray1.LegacyAlkalinityMinusProducts(i).Weight_g
                        NewRegArray1.AlkalinityMinusProducts(i).Weight_Metric_US = PoolSettings.WeightUnit.gram_1
                        NewRegArray1.AlkalinityMinusProducts(i).Description = RegArray1.LegacyAlkalinityMinusProducts(i).Description
                        NewRegArray1.AlkalinityMinusProducts(i).ChemName = RegArray1.LegacyAlkalinityMinusProducts(i).ChemName
                        NewRegArray1.AlkalinityMinusProducts(i).AddChemNames = RegArray1.LegacyAlkalinityMinusProducts(i).AddChemNames
                        NewRegArray1.AlkalinityMinusProducts(i).ChemFormImaqe = RegArray1.LegacyAlkalinityMinusProducts(i).ChemFormImaqe
                        NewRegArray1.AlkalinityMinusProducts(i).ConcentrPcent = RegArray1.LegacyAlkalinityMinusProducts(i).ConcentrPcent
                        NewRegArray1.AlkalinityMinusProducts(i).IsSolid = RegArray1.LegacyAlkalinityMinusProducts(i).IsSolid
                        NewRegArray1.AlkalinityMinusProducts(i).EquivRatio = RegArray1.LegacyAlkalinityMinusProducts(i).EquivRatio
                        NewRegArray1.AlkalinityMinusProducts(i).Density = RegArray1.LegacyAlkalinityMinusProducts(i).Density
                        NewRegArray1.AlkalinityMinusProducts(i).Dosage = RegArray1.LegacyAlkalinityMinusProducts(i).Dosage
                        NewRegArray1.AlkalinityMinusProducts(i).MaxDosage = RegArray1.LegacyAlkalinityMinusProducts(i).MaxDosage

                        FilePut(33, NewRegArray1.AlkalinityMinusProducts(i))  'load structure with data
                    Next i

                    ' Alkalinity-increaser records come next, from record 10 onward in the example
                    ' above.
                    For i As Integer = 1 To PoolSettings.CurrentCounters.AlkalinityIncreaserCount
                        FileGet(32, RegArray1.LegacyAlkalinityPlusProducts(i))  'read structure
                        NewRegArray1.AlkalinityPlusProducts(i).BrandName = RegArray1.LegacyAlkalinityPlusProducts(i).BrandName
                        NewRegArray1.AlkalinityPlusProducts(i).IsAvailable = RegArray1.LegacyAlkalinityPlusProducts(i).IsAvailable
                        NewRegArray1.AlkalinityPlusProducts(i).UnitSingle = RegArray1.LegacyAlkalinityPlusProducts(i).UnitSingle
                        NewRegArray1.AlkalinityPlusProducts(i).UnitPlural = RegArray1.LegacyAlkalinityPlusProducts(i).UnitPlural
                        NewRegArray1.AlkalinityPlusProducts(i).UnitShape = RegArray1.LegacyAlkalinityPlusProducts(i).UnitShape
                        NewRegArray1.AlkalinityPlusProducts(i).Purpose = RegArray1.LegacyAlkalinityPlusProducts(i).Purpose
                        NewRegArray1.AlkalinityPlusProducts(i).Weight = RegArray1.LegacyAlkalinityPlusProducts(i).Weight_g
                        NewRegArray1.AlkalinityPlusProducts(i).Weight_Metric_US = PoolSettings.WeightUnit.gram_1
                        NewRegArray1.AlkalinityPlusProducts(i).Description = RegArray1.LegacyAlkalinityPlusProducts(i).Description
                        NewRegArray1.AlkalinityPlusProducts(i).ChemName = RegArray1.LegacyAlkalinityPlusProducts(i).ChemName
                        NewRegArray1.AlkalinityPlusProducts(i).AddChemNames = RegArray1.LegacyAlkalinityPlusProducts(i).AddChemNames
                        NewRegArray1.AlkalinityPlusProducts(i).ChemFormImaqe = RegArray1.LegacyAlkalinityPlusProducts(i).ChemFormImaqe
                        NewRegArray1.AlkalinityPlusProducts(i).ConcentrPcent = RegArray1.LegacyAlkalinityPlusProducts(i).ConcentrPcent
                        NewRegArray1.AlkalinityPlusProducts(i).IsSolid = RegArray1.LegacyAlkalinityPlusProducts(i).IsSolid
                        NewRegArray1.AlkalinityPlusProducts(i).EquivRatio = RegArray1.LegacyAlkalinityPlusProducts(i).EquivRatio
                        NewRegArray1.AlkalinityPlusProducts(i).Density = RegArray1.LegacyAlkalinityPlusProducts(i).Density
                        NewRegArray1.AlkalinityPlusProducts(i).Dosage = RegArray1.LegacyAlkalinityPlusProducts(i).Dosage
                        NewRegArray1.AlkalinityPlusProducts(i).MaxDosage = RegArray1.LegacyAlkalinityPlusProducts(i).MaxDosage

                        FilePut(33, NewRegArray1.AlkalinityPlusProducts(i))  'load structure with data
                    Next i


                    ' Calcium-hardness records follow the four earlier categories. With a count of
                    ' 0 the loop body never runs, and this category reads and writes no record.
                    For i As Integer = 1 To PoolSettings.CurrentCounters.CalciumIncreaserCount
                        FileGet(32, RegArray1.LegacyCalciumHardnessPlusProducts(i))  'read structure
                        NewRegArray1.CalciumHardnessPlusProducts(i).BrandName = RegArray1.LegacyCalciumHardnessPlusProducts(i).BrandName
                        NewRegArray1.CalciumHardnessPlusProducts(i).IsAvailable = RegArray1.LegacyCalciumHardnessPlusProducts(i).IsAvailable
                        NewRegArray1.CalciumHardnessPlusProducts(i).UnitSingle = RegArray1.LegacyCalciumHardnessPlusProducts(i).UnitSingle
                        NewRegArray1.CalciumHardnessPlusProducts(i).UnitPlural = RegArray1.LegacyCalciumHardnessPlusProducts(i).UnitPlural
                        NewRegArray1.CalciumHardnessPlusProducts(i).UnitShape = RegArray1.LegacyCalciumHardnessPlusProducts(i).UnitShape
                        NewRegArray1.CalciumHardnessPlusProducts(i).Purpose = RegArray1.LegacyCalciumHardnessPlusProducts(i).Purpose
                        NewRegArray1.CalciumHardnessPlusProducts(i).Weight = RegArray1.LegacyCalciumHardnessPlusProducts(i).Weight_g
                        NewRegArray1.CalciumHardnessPlusProducts(i).Weight_Metric_US = PoolSettings.WeightUnit.gram_1
                        NewRegArray1.CalciumHardnessPlusProducts(i).Description = RegArray1.LegacyCalciumHardnessPlusProducts(i).Description
                        NewRegArray1.CalciumHardnessPlusProducts(i).ChemName = RegArray1.LegacyCalciumHardnessPlusProducts(i).ChemName
                        NewRegArray1.CalciumHardnessPlusProducts(i).AddChemNames = RegArray1.LegacyCalciumHardnessPlusProducts(i).AddChemNames
                        NewRegArray1.CalciumHardnessPlusProducts(i).ChemFormImaqe = RegArray1.LegacyCalciumHardnessPlusProducts(i).ChemFormImaqe
                        NewRegArray1.CalciumHardnessPlusProducts(i).ConcentrPcent = RegArray1.LegacyCalciumHardnessPlusProducts(i).ConcentrPcent
                        NewRegArray1.CalciumHardnessPlusProducts(i).IsSolid = RegArray1.LegacyCalciumHardnessPlusProducts(i).IsSolid
                        NewRegArray1.CalciumHardnessPlusProducts(i).EquivRatio = RegArray1.LegacyCalciumHardnessPlusProducts(i).EquivRatio
                        NewRegArray1.CalciumHardnessPlusProducts(i).Density = RegArray1.LegacyCalciumHardnessPlusProducts(i).Density
                        NewRegArray1.CalciumHardnessPlusProducts(i).Dosage = RegArray1.LegacyCalciumHardnessPlusProducts(i).Dosage
                        NewRegArray1.CalciumHardnessPlusProducts(i).MaxDosage = RegArray1.LegacyCalciumHardnessPlusProducts(i).MaxDosage

                        FilePut(33, NewRegArray1.CalciumHardnessPlusProducts(i))  'load structure with data
                    Next i

                    ' The isocyanuric category is last in both files. Its structures have no
                    ' MaxDosage, so the copy ends with Dosage.
                    For i As Integer = 1 To PoolSettings.CurrentCounters.CyanuricIncreaserCount
                        FileGet(32, RegArray1.LegacyIsocyanuricPlusProducts(i))  'read structure
                        NewRegArray1.IsocyanuricPlusProducts(i).BrandName = RegArray1.LegacyIsocyanuricPlusProducts(i).BrandName
                        NewRegArray1.IsocyanuricPlusProducts(i).IsAvailable = RegArray1.LegacyIsocyanuricPlusProducts(i).IsAvailable
                        NewRegArray1.IsocyanuricPlusProducts(i).UnitSingle = RegArray1.LegacyIsocyanuricPlusProducts(i).UnitSingle
                        NewRegArray1.IsocyanuricPlusProducts(i).UnitPlural = RegArray1.LegacyIsocyanuricPlusProducts(i).UnitPlural
                        NewRegArray1.IsocyanuricPlusProducts(i).UnitShape = RegArray1.LegacyIsocyanuricPlusProducts(i).UnitShape
                        NewRegArray1.IsocyanuricPlusProducts(i).Purpose = RegArray1.LegacyIsocyanuricPlusProducts(i).Purpose
                        NewRegArray1.IsocyanuricPlusProducts(i).Weight = RegArray1.LegacyIsocyanuricPlusProducts(i).Weight_g
                        NewRegArray1.IsocyanuricPlusProducts(i).Weight_Metric_US = PoolSettings.WeightUnit.gram_1
                        NewRegArray1.IsocyanuricPlusProducts(i).Description = RegArray1.LegacyIsocyanuricPlusProducts(i).Description
                        NewRegArray1.IsocyanuricPlusProducts(i).ChemName = RegArray1.LegacyIsocyanuricPlusProducts(i).ChemName
                        NewRegArray1.IsocyanuricPlusProducts(i).AddChemNames = RegArray1.LegacyIsocyanuricPlusProducts(i).AddChemNames
                        NewRegArray1.IsocyanuricPlusProducts(i).ChemFormImaqe = RegArray1.LegacyIsocyanuricPlusProducts(i).ChemFormImaqe
                        NewRegArray1.IsocyanuricPlusProducts(i).ConcentrPcent = RegArray1.LegacyIsocyanuricPlusProducts(i).ConcentrPcent
                        NewRegArray1.IsocyanuricPlusProducts(i).IsSolid = RegArray1.LegacyIsocyanuricPlusProducts(i).IsSolid
                        NewRegArray1.IsocyanuricPlusProducts(i).EquivRatio = RegArray1.LegacyIsocyanuricPlusProducts(i).EquivRatio
                        NewRegArray1.IsocyanuricPlusProducts(i).Density = RegArray1.LegacyIsocyanuricPlusProducts(i).Density
                        NewRegArray1.IsocyanuricPlusProducts(i).Dosage = RegArray1.LegacyIsocyanuricPlusProducts(i).Dosage

                        FilePut(33, NewRegArray1.IsocyanuricPlusProducts(i))  'load structure with data
                    Next i
                    ' Each file is closed before the Kill or Rename that acts on it.
                    FileClose(32)
                    ' The old product file is deleted only after file 32 has been closed on the
                    ' line above.
                    Kill(fl1)
                    FileClose(33)
                    ' Rename needs file 33 closed, which the line above does. Afterwards the
                    ' converted list sits under the old file name.
                    Rename(fl2, fl1)

                    ' True is returned only after all six product lists have been written.
                    Return True

                End If

            Else
                ' Also reached when ProdVersion is "". An empty string compares lower than any
                ' non-empty ProductVersion but matches no table entry.
                Return False
            End If

        ElseIf ProdVersion > Application.ProductVersion Then

            ' Data from a newer program version is never converted.
            Return False

        End If

    End Function

#End Region

    ''' <summary>
    ''' Settings layout written as record 1 of the 1700-byte file. FilePut stores fields in
    ''' declaration order, so reordering or retyping fields changes how existing files are read. The
    ''' fields after PageRows have no counterpart in LegacyDatabase.
    ''' </summary>
    Public Structure CurrentDatabase
        ''' <summary>
        ''' As the first field, WeightUnit is the first value FilePut writes into the record. The
        ''' conversion copies it from the legacy field of the same name.
        ''' </summary>
        Public WeightUnit As PoolSettings.WeightUnit
        Public ReportTitle As String
        Public ReportScale As Single
        Public ShowHeader As Boolean
        Public HeaderHeight As Integer
        ''' <summary>
        ''' Typed as this structure's own nested DoNotUseIscolored, a separate type from the
        ''' LegacyDatabase one with the same name.
        ''' </summary>
        Public ContactFlags As DoNotUseIscolored
        ''' <summary>
        ''' A dynamic array that is Nothing until UpgradeDatabase ReDims it to 16 elements, indexes
        ''' 0 to 15, before filling it.
        ''' </summary>
        Public ColumnWidths() As Integer
        Public ShowGrid As Boolean
        Public HeaderFont As PoolSettings.NameFormat
        Public BodyFont As PoolSettings.CustomerType
        Public ShowBorders As Boolean
        Public ShowLogo As Boolean
        Public ShowPageNumbers As Boolean
        Public PrintInColor As Boolean
        Public LandscapeMode As Boolean
        Public LeftMargin As Integer
        Public FooterText As String
        Public FooterScale As Single
        Public ShowFooter As Boolean
        Public ShowDate As Boolean
        Public ShowTime As Boolean
        Public ShowTitlePage As Boolean
        Public SecondaryTitle As String
        Public TopMargin As Integer
        Public RightMargin As Integer
        Public BottomMargin As Integer
        Public GutterWidth As Integer
        Public ShowRowLines As Boolean
        Public ShowColumnLines As Boolean
        Public TableCaption As String
        Public TableScale As Single
        Public ShowTableCaption As Boolean
        Public ShowTotals As Boolean
        Public ShowSubtotals As Boolean
        Public ShowNotes As Boolean
        Public NoteText As String
        Public NoteIndent As Integer
        Public NoteSpacing As Integer
        Public NoteLines As Integer
        Public NoteColumns As Integer
        Public SignatureLabel As String
        Public SignatureScale As Single
        Public ShowSignature As Boolean
        Public ShowStamp As Boolean
        Public ShowWatermark As Boolean
        Public ShowBarcode As Boolean
        Public BarcodeText As String
        Public BarcodeWidth As Integer
        Public BarcodeHeight As Integer
        Public BarcodeX As Integer
        Public BarcodeY As Integer
        Public LogoPath As String
        Public LogoScale As Single
        Public ShowLogoBorder As Boolean
        Public ShowLogoCaption As Boolean
        Public ShowQrCode As Boolean
        Public ShowAddress As Boolean
        Public AddressLabel As String
        Public AddressLines As Integer
        Public AddressIndent As Integer
        Public AddressSpacing As Integer
        Public AddressWidth As Integer
        Public ContactLabel As String
        Public ContactScale As Single
        Public ShowContactLabel As Boolean
        Public ContactFormat As String
        Public ContactLines As Integer
        Public ContactIndent As Integer
        Public ContactSpacing As Integer
        Public ContactWidth As Integer
        Public ShowContactDetails As Boolean
        Public PrintSettings As PoolSettings.CustomerDisplayMode
        Public ShowPrintDialog As Boolean
        Public ShowPreview As Boolean
        Public AllowCopies As Boolean
        Public CollateCopies As Boolean
        Public DuplexPrint As Boolean
        Public ShowProgress As Boolean
        Public ConfirmPrint As Boolean
        Public LogPrint As Boolean
        Public ShowFooterLine As Boolean
        Public PageSetup As PoolSettings.PoolDetailLevel
        Public PageLabel As String
        Public PageScale As Single
        Public ShowPageBorder As Boolean
        Public ShowPageHeader As Boolean
        Public ShowPageFooter As Boolean
        Public ShowPageMargin As Boolean
        Public PageFooterText As String
        Public PageWidth As Integer
        Public PageHeight As Integer
        Public PageColumns As Integer
        Public PageRows As Integer
        ''' <summary>
        ''' The first field that UpgradeDatabase sets to a fixed value instead of a copy, here
        ''' "Arial".
        ''' </summary>
        Public FontName As String
        Public FontSize As Single
        Public FontBold As Boolean
        ''' <summary>
        ''' Set to "" on conversion, while FontColorR, FontColorG and FontColorB get 50 each.
        ''' </summary>
        Public FontColorName As String
        Public FontColorR As Integer
        Public FontColorG As Integer
        Public FontColorB As Integer
        ''' <summary>
        ''' Set to 100 on conversion.
        ''' </summary>
        Public FontAlpha As Integer
        Public ShowFontShadow As Boolean
        Public ShowFontOutline As Boolean
        Public UseItalic As Boolean
        Public UseUnderline As Boolean
        Public UseStrikethrough As Boolean
        Public UseHighlight As Boolean
        Public UseSmallCaps As Boolean
        Public UseAllCaps As Boolean
        Public ShowTextBorder As Boolean
        Public ShowTextShading As Boolean
        Public ShowTextIndent As Boolean
        Public ShowTextSpacing As Boolean
        ''' <summary>
        ''' The last field, so it is the last value written to the record. Like every flag from
        ''' ShowFontShadow on, it is set to False on conversion.
        ''' </summary>
        Public ShowTextJustify As Boolean

        ''' <summary>
        ''' Twelve Boolean flags, copied one by one from the legacy type with the same field names.
        ''' </summary>
        Public Structure DoNotUseIscolored
            Public Company As Boolean
            Public Slogan As Boolean
            Public Street As Boolean
            Public City As Boolean
            Public State As Boolean
            Public Country As Boolean
            Public Phone As Boolean
            Public CellPhone As Boolean
            Public Fax As Boolean
            Public eMail As Boolean
            Public WebSite As Boolean
            Public MessageText As Boolean
        End Structure
    End Structure

    ''' <summary>
    ''' Layout of the 1400-byte settings record from older versions. It is only read, and it must
    ''' keep the field order and types of the data on disk.
    ''' </summary>
    Public Structure LegacyDatabase
        ''' <summary>
        ''' The field list matches CurrentDatabase up to PageRows, with the same order and types.
        ''' </summary>
        Public WeightUnit As PoolSettings.WeightUnit
        Public ReportTitle As String
        Public ReportScale As Single
        Public ShowHeader As Boolean
        Public HeaderHeight As Integer
        Public ContactFlags As DoNotUseIscolored
        ''' <summary>
        ''' Given 16 elements by ReDim before FileGet reads the record.
        ''' </summary>
        Public ColumnWidths() As Integer
        Public ShowGrid As Boolean
        Public HeaderFont As PoolSettings.NameFormat
        Public BodyFont As PoolSettings.CustomerType
        Public ShowBorders As Boolean
        Public ShowLogo As Boolean
        Public ShowPageNumbers As Boolean
        Public PrintInColor As Boolean
        Public LandscapeMode As Boolean
        Public LeftMargin As Integer
        Public FooterText As String
        Public FooterScale As Single
        Public ShowFooter As Boolean
        Public ShowDate As Boolean
        Public ShowTime As Boolean
        Public ShowTitlePage As Boolean
        Public SecondaryTitle As String
        Public TopMargin As Integer
        Public RightMargin As Integer
        Public BottomMargin As Integer
        Public GutterWidth As Integer
        Public ShowRowLines As Boolean
        Public ShowColumnLines As Boolean
        Public TableCaption As String
        Public TableScale As Single
        Public ShowTableCaption As Boolean
        Public ShowTotals As Boolean
        Public ShowSubtotals As Boolean
        Public ShowNotes As Boolean
        Public NoteText As String
        Public NoteIndent As Integer
        Public NoteSpacing As Integer
        Public NoteLines As Integer
        Public NoteColumns As Integer
        Public SignatureLabel As String
        Public SignatureScale As Single
        Public ShowSignature As Boolean
        Public ShowStamp As Boolean
        Public ShowWatermark As Boolean
        Public ShowBarcode As Boolean
        Public BarcodeText As String
        Public BarcodeWidth As Integer
        Public BarcodeHeight As Integer
        Public BarcodeX As Integer
        Public BarcodeY As Integer
        Public LogoPath As String
        Public LogoScale As Single
        Public ShowLogoBorder As Boolean
        Public ShowLogoCaption As Boolean
        Public ShowQrCode As Boolean
        Public ShowAddress As Boolean
        Public AddressLabel As String
        Public AddressLines As Integer
        Public AddressIndent As Integer
        Public AddressSpacing As Integer
        Public AddressWidth As Integer
        Public ContactLabel As String
        Public ContactScale As Single
        Public ShowContactLabel As Boolean
        Public ContactFormat As String
        Public ContactLines As Integer
        Public ContactIndent As Integer
        Public ContactSpacing As Integer
        Public ContactWidth As Integer
        Public ShowContactDetails As Boolean
        Public PrintSettings As PoolSettings.CustomerDisplayMode
        Public ShowPrintDialog As Boolean
        Public ShowPreview As Boolean
        Public AllowCopies As Boolean
        Public CollateCopies As Boolean
        Public DuplexPrint As Boolean
        Public ShowProgress As Boolean
        Public ConfirmPrint As Boolean
        Public LogPrint As Boolean
        Public ShowFooterLine As Boolean
        Public PageSetup As PoolSettings.PoolDetailLevel
        Public PageLabel As String
        Public PageScale As Single
        Public ShowPageBorder As Boolean
        Public ShowPageHeader As Boolean
        Public ShowPageFooter As Boolean
        Public ShowPageMargin As Boolean
        Public PageFooterText As String
        Public PageWidth As Integer
        Public PageHeight As Integer
        Public PageColumns As Integer
        Public PageRows As Integer

        ''' <summary>
        ''' Holds the same twelve flags as CurrentDatabase.DoNotUseIscolored, but it is a separate
        ''' type, so an instance can't be assigned directly from one to the other.
        ''' </summary>
        Public Structure DoNotUseIscolored
            Public Company As Boolean
            Public Slogan As Boolean
            Public Street As Boolean
            Public City As Boolean
            Public State As Boolean
            Public Country As Boolean
            Public Phone As Boolean
            Public CellPhone As Boolean
            Public Fax As Boolean
            Public eMail As Boolean
            Public WebSite As Boolean
            Public MessageText As Boolean
        End Structure
    End Structure

    ''' <summary>
    ''' 17 Long fields of 8 bytes each take 136 bytes, which fits in the 160-byte license record.
    ''' </summary>
    Public Structure ExtendedLicenseRecord
        ''' <summary>
        ''' Receives LicenseNumber. As the first field, it sits at the start of the 160-byte record.
        ''' </summary>
        Public PrintOffsetX As Long
        Public PrintOffsetY As Long
        Public TextOffsetX As Long
        Public TextOffsetY As Long
        ''' <summary>
        ''' ClipLeft, ClipTop and ClipRight are fields 5 to 7 in declaration order, the three slots
        ''' written as -1.
        ''' </summary>
        Public ClipLeft As Long
        Public ClipTop As Long
        Public ClipRight As Long
        ''' <summary>
        ''' Receives MaxInstalls. It is the 8th field here but the 5th in LicenseRecord.
        ''' </summary>
        Public ClipBottom As Long
        Public TabStop1 As Long
        Public TabStop2 As Long
        Public TabStop3 As Long
        Public MarginStepX As Long
        Public MarginStepY As Long
        Public RulerOffset As Long
        Public RulerWidth As Long
        Public RulerHeight As Long
        ''' <summary>
        ''' Receives ChecksumValue, the last legacy field. As the 17th field, it is the last value
        ''' in the record.
        ''' </summary>
        Public ZoomLevel As Long
    End Structure

    ''' <summary>
    ''' Each product structure is stored in 400-byte records. Compared with the legacy structures,
    ''' Weight replaces Weight_g and Weight_Metric_US follows it.
    ''' </summary>
    Public Structure ProductCatalog
        ''' <summary>
        ''' The order of these array fields does not decide the file order, because each element is
        ''' written by its own FilePut. The conversion writes pH-reducer products first even though
        ''' PhPlusProducts is declared first.
        ''' </summary>
        Public PhPlusProducts() As pHplusStruct
        Public PhMinusProducts() As pHminusStruct
        Public AlkalinityMinusProducts() As TAminusStruct
        Public AlkalinityPlusProducts() As TAplusStruct
        Public CalciumHardnessPlusProducts() As CHplusStruct
        Public IsocyanuricPlusProducts() As ICAplusStruct

        ''' <summary>
        ''' Calcium-hardness layout, filled in the fifth conversion loop. Its fields and order are
        ''' the same as TAminusStruct, TAplusStruct and pHminusStruct.
        ''' </summary>
        Public Structure CHplusStruct
            Public BrandName As String
            Public IsAvailable As Boolean
            Public UnitSingle As String
            Public UnitPlural As String
            Public UnitShape As String
            Public Purpose As String
            ''' <summary>
            ''' Decimal weight copied unchanged from the legacy Weight_g.
            ''' </summary>
            Public Weight As Decimal
            ''' <summary>
            ''' Placed right after Weight. The conversion sets it to PoolSettings.WeightUnit.gram_1
            ''' for every product in all six categories.
            ''' </summary>
            Public Weight_Metric_US As PoolSettings.WeightUnit
            Public Description As String
            Public ChemName As String
            Public AddChemNames As String
            Public ChemFormImaqe As Integer
            Public ConcentrPcent As Integer
            Public IsSolid As Boolean
            Public EquivRatio As Single
            Public Density As Single
            Public Dosage As Single
            Public MaxDosage As Single
        End Structure

        ''' <summary>
        ''' This structure has no MaxDosage field, and neither does its legacy counterpart.
        ''' </summary>
        Public Structure ICAplusStruct
            Public BrandName As String
            Public IsAvailable As Boolean
            Public UnitSingle As String
            Public UnitPlural As String
            Public UnitShape As String
            Public Purpose As String
            Public Weight As Decimal
            Public Weight_Metric_US As PoolSettings.WeightUnit
            Public Description As String
            Public ChemName As String
            Public AddChemNames As String
            Public ChemFormImaqe As Integer
            Public ConcentrPcent As Integer
            Public IsSolid As Boolean
            Public EquivRatio As Single
            Public Density As Single
            Public Dosage As Single
        End Structure

        ''' <summary>
        ''' Alkalinity-reducer layout, filled in the third conversion loop.
        ''' </summary>
        Public Structure TAminusStruct
            Public BrandName As String
            Public IsAvailable As Boolean
            Public UnitSingle As String
            Public UnitPlural As String
            Public UnitShape As String
            Public Purpose As String
            Public Weight As Decimal
            Public Weight_Metric_US As PoolSettings.WeightUnit
            Public Description As String
            Public ChemName As String
            Public AddChemNames As String
            Public ChemFormImaqe As Integer
            Public ConcentrPcent As Integer
            Public IsSolid As Boolean
            Public EquivRatio As Single
            Public Density As Single
            Public Dosage As Single
            Public MaxDosage As Single
        End Structure

        ''' <summary>
        ''' Alkalinity-increaser layout, filled in the fourth conversion loop.
        ''' </summary>
        Public Structure TAplusStruct
            Public BrandName As String
            Public IsAvailable As Boolean
            Public UnitSingle As String
            Public UnitPlural As String
            Public UnitShape As String
            Public Purpose As String
            Public Weight As Decimal
            Public Weight_Metric_US As PoolSettings.WeightUnit
            Public Description As String
            Public ChemName As String
            Public AddChemNames As String
            Public ChemFormImaqe As Integer
            Public ConcentrPcent As Integer
            Public IsSolid As Boolean
            Public EquivRatio As Single
            Public Density As Single
            Public Dosage As Single
            Public MaxDosage As Single
        End Structure

        ''' <summary>
        ''' pH-reducer layout, filled in the first conversion loop, so its records start the
        ''' converted file.
        ''' </summary>
        Public Structure pHminusStruct
            Public BrandName As String
            Public IsAvailable As Boolean
            Public UnitSingle As String
            Public UnitPlural As String
            Public UnitShape As String
            Public Purpose As String
            Public Weight As Decimal
            Public Weight_Metric_US As PoolSettings.WeightUnit
            Public Description As String
            Public ChemName As String
            Public AddChemNames As String
            Public ChemFormImaqe As Integer
            Public ConcentrPcent As Integer
            Public IsSolid As Boolean
            Public EquivRatio As Single
            Public Density As Single
            Public Dosage As Single
            Public MaxDosage As Single
        End Structure

        ''' <summary>
        ''' FilePut and FileGet store fields in declaration order. In this structure ChemFormImaqe
        ''' comes before AddChemNames, unlike the other five product structures, and the legacy
        ''' pHplusStruct has the same order, so keep both matching the data on disk.
        ''' </summary>
        Public Structure pHplusStruct
            Public BrandName As String
            Public IsAvailable As Boolean
            Public UnitSingle As String
            Public UnitPlural As String
            Public UnitShape As String
            Public Purpose As String
            Public Weight As Decimal
            Public Weight_Metric_US As PoolSettings.WeightUnit
            Public Description As String
            Public ChemName As String
            Public ChemFormImaqe As Integer
            Public AddChemNames As String
            Public ConcentrPcent As Integer
            Public IsSolid As Boolean
            Public EquivRatio As Single
            Public Density As Single
            Public Dosage As Single
            Public MaxDosage As Single
        End Structure
    End Structure

    ''' <summary>
    ''' Element type of ReceiptHeaders. It uses the same PoolSettings types in the same sequence as
    ''' ReceiptRecord, plus an extra Integer, Priority, between Route and Unit.
    ''' </summary>
    Public Structure ReceiptHeader
        Public Slot As Integer
        Public Count As Integer
        Public Ticks As Long
        Public Stamp As DateTime
        Public IsVoided As Boolean
        Public Remark As String
        Public Amount As Decimal
        Public Client As PoolSettings.PoolUsage
        Public Vendor As PoolSettings.PoolSurface
        Public Method As PoolSettings.LocationType
        Public Levy As PoolSettings.UsageLevel
        Public Carrier As PoolSettings.CirculationLevel
        Public Phase As PoolSettings.SunExposure
        Public Route As PoolSettings.Sanitizer
        Public Priority As Integer
        Public Unit As PoolSettings.TestFrequency
        Public Cause As PoolSettings.FilterType
        Public Rebate As Decimal
        Public IsLocked As Boolean
    End Structure

    ''' <summary>
    ''' Element type of ReceiptRecords. Nine of its fields use enum types from PoolSettings.
    ''' </summary>
    Public Structure ReceiptRecord
        Public Index As Integer
        Public Quantity As Integer
        Public Code As Long
        ''' <summary>
        ''' Date is bracketed because it is a Visual Basic keyword.
        ''' </summary>
        Public [Date] As DateTime
        Public IsPaid As Boolean
        Public Note As String
        Public Total As Decimal
        Public Customer As PoolSettings.PoolUsage
        Public Supplier As PoolSettings.PoolSurface
        Public Payment As PoolSettings.LocationType
        Public Tax As PoolSettings.UsageLevel
        Public Shipping As PoolSettings.CirculationLevel
        Public Status As PoolSettings.SunExposure
        Public Channel As PoolSettings.Sanitizer
        Public Currency As PoolSettings.TestFrequency
        Public Reason As PoolSettings.FilterType
        Public Balance As Decimal
        Public IsClosed As Boolean
    End Structure

    ''' <summary>
    ''' Product layouts as found in older files. Field order and types must match those files for
    ''' the sequential reads to line up.
    ''' </summary>
    Public Structure LegacyProductCatalog
        ''' <summary>
        ''' One array per product category. Only the conversion loops fill them, reading one
        ''' 400-byte record per element.
        ''' </summary>
        Public LegacyPhPlusProducts() As pHplusStruct
        Public LegacyPhMinusProducts() As pHminusStruct
        Public LegacyAlkalinityMinusProducts() As TAminusStruct
        Public LegacyAlkalinityPlusProducts() As TAplusStruct
        Public LegacyCalciumHardnessPlusProducts() As CHplusStruct
        Public LegacyIsocyanuricPlusProducts() As ICAplusStruct

        Public Structure CHplusStruct
            Public BrandName As String
            Public IsAvailable As Boolean
            Public UnitSingle As String
            Public UnitPlural As String
            Public UnitShape As String
            Public Purpose As String
            ''' <summary>
            ''' The legacy weight field has no unit field after it, so the conversion supplies
            ''' Weight_Metric_US itself.
            ''' </summary>
            Public Weight_g As Decimal
            Public Description As String
            Public ChemName As String
            Public AddChemNames As String
            Public ChemFormImaqe As Integer
            Public ConcentrPcent As Integer
            Public IsSolid As Boolean
            Public EquivRatio As Single
            Public Density As Single
            Public Dosage As Single
            Public MaxDosage As Single
        End Structure

        ''' <summary>
        ''' Like its ProductCatalog counterpart, it ends with Dosage, and its records are the last
        ''' ones in the old file.
        ''' </summary>
        Public Structure ICAplusStruct
            Public BrandName As String
            Public IsAvailable As Boolean
            Public UnitSingle As String
            Public UnitPlural As String
            Public UnitShape As String
            Public Purpose As String
            Public Weight_g As Decimal
            Public Description As String
            Public ChemName As String
            Public AddChemNames As String
            Public ChemFormImaqe As Integer
            Public ConcentrPcent As Integer
            Public IsSolid As Boolean
            Public EquivRatio As Single
            Public Density As Single
            Public Dosage As Single
        End Structure

        Public Structure TAminusStruct
            Public BrandName As String
            Public IsAvailable As Boolean
            Public UnitSingle As String
            Public UnitPlural As String
            Public UnitShape As String
            Public Purpose As String
            Public Weight_g As Decimal
            Public Description As String
            Public ChemName As String
            Public AddChemNames As String
            Public ChemFormImaqe As Integer
            Public ConcentrPcent As Integer
            Public IsSolid As Boolean
            Public EquivRatio As Single
            Public Density As Single
            Public Dosage As Single
            Public MaxDosage As Single
        End Structure

        Public Structure TAplusStruct
            Public BrandName As String
            Public IsAvailable As Boolean
            Public UnitSingle As String
            Public UnitPlural As String
            Public UnitShape As String
            Public Purpose As String
            Public Weight_g As Decimal
            Public Description As String
            Public ChemName As String
            Public AddChemNames As String
            Public ChemFormImaqe As Integer
            Public ConcentrPcent As Integer
            Public IsSolid As Boolean
            Public EquivRatio As Single
            Public Density As Single
            Public Dosage As Single
            Public MaxDosage As Single
        End Structure

        ''' <summary>
        ''' Read in the first conversion loop, from records 1 to PhReducerCount.
        ''' </summary>
        Public Structure pHminusStruct
            Public BrandName As String
            Public IsAvailable As Boolean
            Public UnitSingle As String
            Public UnitPlural As String
            Public UnitShape As String
            Public Purpose As String
            Public Weight_g As Decimal
            Public Description As String
            Public ChemName As String
            Public AddChemNames As String
            Public ChemFormImaqe As Integer
            Public ConcentrPcent As Integer
            Public IsSolid As Boolean
            Public EquivRatio As Single
            Public Density As Single
            Public Dosage As Single
            Public MaxDosage As Single
        End Structure

        ''' <summary>
        ''' ChemFormImaqe precedes AddChemNames here, as in ProductCatalog.pHplusStruct. The files
        ''' store fields in declaration order, so this order must stay as it is.
        ''' </summary>
        Public Structure pHplusStruct
            Public BrandName As String
            Public IsAvailable As Boolean
            Public UnitSingle As String
            Public UnitPlural As String
            Public UnitShape As String
            Public Purpose As String
            Public Weight_g As Decimal
            Public Description As String
            Public ChemName As String
            Public ChemFormImaqe As Integer
            Public AddChemNames As String
            Public ConcentrPcent As Integer
            Public IsSolid As Boolean
            Public EquivRatio As Single
            Public Density As Single
            Public Dosage As Single
            Public MaxDosage As Single
        End Structure
    End Structure

    ''' <summary>
    ''' 14 Long fields of 8 bytes each take 112 bytes, which fits in the 130-byte record it is read
    ''' from.
    ''' </summary>
    Public Structure LicenseRecord
        ''' <summary>
        ''' The first field, at the start of the 130-byte record. It is copied into PrintOffsetX.
        ''' </summary>
        Public LicenseNumber As Long
        Public ExpiryDays As Long
        Public ProductKey As Long
        Public ActivationCount As Long
        ''' <summary>
        ''' MaxInstalls, the 5th field, is where the three-slot shift starts: it is copied into
        ''' ClipBottom, the 8th field of ExtendedLicenseRecord.
        ''' </summary>
        Public MaxInstalls As Long
        Public SeatCount As Long
        Public FeatureFlags As Long
        Public ModuleFlags As Long
        Public TrialDays As Long
        Public GraceDays As Long
        Public LastCheckTime As Long
        Public UsageCount As Long
        Public ServerStamp As Long
        ''' <summary>
        ''' Last of the 14 fields, copied into ZoomLevel.
        ''' </summary>
        Public ChecksumValue As Long
    End Structure

End Module
