' Gates start-up of the application behind an access key, keeping a start-up count and a random
' license ID in the registry. The Load handler either creates these values on first start or reads
' them back, checks them against each other and shows the license agreement, the remaining count
' and the code the user needs. Continue then does one of two things. With a typed key it checks
' the key against the license ID and, on a match, writes a fixed value to both count entries and
' opens MainForm3. With an empty box it uses up start-ups. The fields iNrInitialKeysValid,
' sLicenseID and sSerNr are set in Load and read later by the Continue, mail and clipboard
' handlers, so Load must run first. The other handlers build a key request (mailto, a rich text
' panel, clipboard) and print, copy or save the agreement.
Imports System.Text

Public Class AccessKeyForm
    ''' <summary>
    ''' Set in Load, either from the initial count on first start or from the decoded registry
    ''' entries. Save_Press lowers it and writes it back, encoded into two registry entries.
    ''' </summary>
    Private iNrInitialKeysValid As Integer          'number of start-ups still valid
    Private sLicenseID As String                    'random code shown to the user and stored coded in the registry
    Private sLicenseAccessCode As String

    ''' <summary>
    ''' Counts wrong or unparsable keys while this form is open. When it reaches exactly 3, the
    ''' start-ups are reduced and the application exits.
    ''' </summary>
    Private iStatFailures As Short                  'number of failures when registering the Access Key
    ''' <summary>
    ''' Mirrors the agree checkbox. Continue and Cancel write it to the registry, and Load reads it
    ''' back so the box keeps its state between runs.
    ''' </summary>
    Private bChecked As Boolean = False             'flag testing if the ACCEPT condition is checked
    ''' <summary>
    ''' sIac/sIdeb are the parameter pair used with EncodeHexValue/DecodeHexValue for the
    ''' ResourceName41 entry, and sComp/sXpr the pair for the ResourceName42 entry. Each is passed
    ''' through CInt, so each must hold a numeric string.
    ''' </summary>
    Private sIac As String = PoolSettings.ResourceName35
    Private sIdeb As String = PoolSettings.ResourceName36
    Private sComp As String = PoolSettings.ResourceName37
    Private sXpr As String = PoolSettings.ResourceName38
    ''' <summary>
    ''' The count written to both entries once a correct key is entered. It comes from the same
    ''' resource as sComp.
    ''' </summary>
    Private sVal As String = PoolSettings.ResourceName37
    ''' <summary>
    ''' Only its fourth character is used. CInt(Mid(sLicenseKey, 4, 1)) is the amount subtracted
    ''' from the start-up count each time start-ups are used up.
    ''' </summary>
    Private sLicenseKey As String = Utilities.SafeDecodeBase64("")
    ''' <summary>
    ''' Built once per load by SetUp_Reg. It is shown, mailed and copied after a dash following
    ''' sLicenseID.
    ''' </summary>
    Private sSerNr As String                        'system's code (Windows code, platform and bitness)

    ''' <summary>
    ''' Character index where the next printed page starts. pd_BeginPrint resets it and pd_PrintPage
    ''' advances it.
    ''' </summary>
    Private iPrCount As Integer                     'for the index of the print string
    ''' <summary>
    ''' Gets a copy of the agreement RTF in Load. Printing reads from this hidden control, not from
    ''' LicenseRichText.
    ''' </summary>
    Private prtData As New PrintUtilities.PrintableRichTextBox

    ''' <summary>
    ''' Form constructor.
    ''' </summary>
    Public Sub New()
        'INITIALIZE COMPONENTS 
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Builds the system code from the Windows code, the processor architecture and the bitness of OS and application.
    ''' </summary>
    ''' <returns>A String containing the building blocks of the system code</returns>
    ''' -----------------------------------------------------------------------------------------
    Private Function SetUp_Reg() As String

        Dim sL As String
        Dim sOSBits As String
        Dim sP As String = ""
        Dim sO As String
        Dim sPlatform As String = ""
        sOSBits = ""
        Dim sA As String
        Dim sAppBits As String = ""

        'Windows code
        Try
            ' Each probe has its own Try, so a failing probe only leaves its own part at the
            ' default empty string and the other probes still run.
            sP = Utilities.GetWindowsCode()
        Catch exp As Exception
        End Try

        'processor architecture
        Try
            sPlatform = Utilities.GetProcessorArchitecture()
        Catch exp As Exception
        End Try

        'OS bitness
        Try
            sOSBits = Utilities.GetOsBitness()
        Catch exp As Exception
        End Try

        'application bitness
        Try
            sAppBits = Utilities.GetPointerBitness()
        Catch exp As Exception
        End Try

        sL = ""
        ' If the platform probe failed, sPlatform is "" and lands in Case Else as "0". Only the
        ' literal "False" leaves this part empty.
        If sPlatform <> "False" Then
            Select Case sPlatform
                Case "x86"
                    sL = "1"
                Case "MIPS"
                    sL = "2"
                Case "Alpha"
                    sL = "3"
                Case "PowerPC"
                    sL = "4"
                Case "ia64"
                    sL = "5"
                Case "x64"
                    sL = "6"
                Case Else
                    sL = "0"
            End Select
        End If

        sO = ""
        ' Anything other than "32" or "64", including an empty string after a failed probe, is
        ' coded as "0". The application bitness below follows the same rule.
        If sOSBits = "32" Then
            sO = "1"
        ElseIf sOSBits = "64" Then
            sO = "2"
        Else : sO = "0"
        End If

        sA = ""
        If sAppBits = "32" Then
            sA = "1"
        ElseIf sAppBits = "64" Then
            sA = "2"
        Else : sA = "0"
        End If

        ' The result is the Windows code followed by three digits. For example, x64 hardware, a
        ' 64-bit OS and a 32-bit process give "6", "2" and "1", so "621" is appended.
        Return sP & sL & sO & sA

    End Function

    '----------------------------------------------------------
    'validates the access key given by the user
    '----------------------------------------------------------

    Private Sub Save_Press(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContinueButton.Click

        ' The agree state is set and stored first, so it is saved even if the key check later
        ' exits the application. A failed registry write is ignored.
        bChecked = True

        Try
            'value tested when closing the form
            My.Computer.Registry.SetValue(PoolSettings.ResourceName39 & PoolSettings.ResourceName40 & Application.ProductName, Utilities.SafeDecodeBase64("TABpAGMAZQBuAHMAZQBDAGgAZQBjAGsAZQBkAA=="), bChecked)
        Catch
        End Try

        Dim sB_DATA As String
        Dim sK_Box As String
        Dim iCodPart As Integer
        Dim oExp As Exception
        Dim sB_Rw As String
        Dim sK_Rw As String

        'KEYCODE GIVEN BY USER
        If AccessKeyTextBox.Text.Trim <> "" Then
            'validate the given access key and start up program

            'retrieve cod part
            Try
                ' Non-numeric or out-of-range text makes CInt throw. The Catch counts this as a
                ' failure just like a wrong key.
                iCodPart = CInt(AccessKeyTextBox.Text)
            Catch oExp
                MessageBox.Show(Utilities.GetLocalizedString("M219"))
                iStatFailures += 1
                ' On the third failure, start-ups are subtracted and both entries are rewritten
                ' with the same count, so the equality check in Load still passes on the next
                ' start.
                If iStatFailures = 3 Then
                    MessageBox.Show(Utilities.GetLocalizedString("M223") & vbCrLf & vbCrLf & Utilities.GetLocalizedString("M224", "|1", Application.ProductName))
                    iNrInitialKeysValid -= CInt(Mid(sLicenseKey, 4, 1))
                    sK_Box = LicenseManager.EncodeHexValue(iNrInitialKeysValid, CInt(sIac), CInt(sIdeb))
                    sB_DATA = LicenseManager.EncodeHexValue(iNrInitialKeysValid, CInt(sComp), CInt(sXpr))

                    Try
                        ' The two entries live under different key paths (one adds
                        ' ResourceName40), and the same count is encoded with a different
                        ' parameter pair in each.
                        My.Computer.Registry.SetValue(PoolSettings.ResourceName39 & PoolSettings.ResourceName40 & Application.ProductName, PoolSettings.ResourceName41, sK_Box)
                        My.Computer.Registry.SetValue(PoolSettings.ResourceName39 & Application.ProductName, PoolSettings.ResourceName42, sB_DATA)
                    Catch
                        MessageBox.Show(Utilities.GetLocalizedString("M221"))
                    End Try

                    ' Exits after reducing. Exit Sub keeps the code below from running in the
                    ' meantime.
                    Application.Exit()
                    Exit Sub
                Else
                    ' Below three failures the box is cleared and the form stays open for another
                    ' try.
                    Me.AccessKeyTextBox.Text = ""
                    Exit Sub
                End If
            End Try
            'examine if the code is ok -> else - return a message to the user that the code is wrong - after 3 failures the start-ups are reduced
            If iCodPart = Utilities.DecodeRandomCode(sLicenseID) Then
                ' A correct key replaces the count with sVal in both entries. Since both decode to
                ' the same value, Load reads sVal as the count on later starts.
                sK_Rw = LicenseManager.EncodeHexValue(CInt(sVal), CInt(sIac), CInt(sIdeb))
                sB_Rw = LicenseManager.EncodeHexValue(CInt(sVal), CInt(sComp), CInt(sXpr))

                Try
                    My.Computer.Registry.SetValue(PoolSettings.ResourceName39 & PoolSettings.ResourceName40 & Application.ProductName, PoolSettings.ResourceName41, sK_Rw)
                    My.Computer.Registry.SetValue(PoolSettings.ResourceName39 & Application.ProductName, PoolSettings.ResourceName42, sB_Rw)

                    MessageBox.Show(Utilities.GetLocalizedString("M220", "|1", Application.ProductName))
                    ' Set only after both writes succeed. If a write throws, M221 is shown and
                    ' control falls through to Application.Exit at the end.
                    LicenseManager.IsInitialized = True

                    'show the main form
                    My.Forms.MainForm3.Show()
                    ' The form is hidden, not closed, after MainForm3 is shown.
                    Me.Hide()
                    Exit Sub

                Catch oExp
                    MessageBox.Show(Utilities.GetLocalizedString("M221"))
                End Try

            Else
                MessageBox.Show(Utilities.GetLocalizedString("M222"))
                iStatFailures += 1
                If iStatFailures = 3 Then
                    MessageBox.Show(Utilities.GetLocalizedString("M223") & vbCrLf & vbCrLf & Utilities.GetLocalizedString("M224", "|1", Application.ProductName))

                    iNrInitialKeysValid = iNrInitialKeysValid - (CInt(Mid(sLicenseKey, 4, 1)))
                    sK_Box = LicenseManager.EncodeHexValue(iNrInitialKeysValid, CInt(sIac), CInt(sIdeb))
                    sB_DATA = LicenseManager.EncodeHexValue(iNrInitialKeysValid, CInt(sComp), CInt(sXpr))

                    Try
                        My.Computer.Registry.SetValue(PoolSettings.ResourceName39 & PoolSettings.ResourceName40 & Application.ProductName, PoolSettings.ResourceName41, sK_Box)
                        My.Computer.Registry.SetValue(PoolSettings.ResourceName39 & Application.ProductName, PoolSettings.ResourceName42, sB_DATA)

                    Catch
                        MessageBox.Show(Utilities.GetLocalizedString("M221"))
                    End Try
                Else
                    Me.AccessKeyTextBox.Text = ""
                    Exit Sub
                End If
            End If

        ElseIf iNrInitialKeysValid <= 0 Then
            'no start-ups left

            MessageBox.Show(Utilities.GetLocalizedString("M225") & vbCrLf & vbCrLf & Utilities.GetLocalizedString("M226", "|1", Application.ProductName), Application.ProductName)
        Else

            ' Empty key with start-ups left: one decrement is used up, both entries are rewritten
            ' and the main form opens.
            iNrInitialKeysValid -= CInt(Mid(sLicenseKey, 4, 1))

            sK_Box = LicenseManager.EncodeHexValue(iNrInitialKeysValid, CInt(sIac), CInt(sIdeb))
            sB_DATA = LicenseManager.EncodeHexValue(iNrInitialKeysValid, CInt(sComp), CInt(sXpr))

            Try
                My.Computer.Registry.SetValue(PoolSettings.ResourceName39 & PoolSettings.ResourceName40 & Application.ProductName, PoolSettings.ResourceName41, sK_Box)
                My.Computer.Registry.SetValue(PoolSettings.ResourceName39 & Application.ProductName, PoolSettings.ResourceName42, sB_DATA)

            Catch
                MessageBox.Show(Utilities.GetLocalizedString("M221"))
                Application.Exit()
            End Try
            My.Forms.MainForm3.Show()
            Me.Hide()
            Exit Sub
        End If

        ' Reached after a failed registry write for a correct key, after a third wrong key, or
        ' with an empty key and no start-ups left.
        Application.Exit()

    End Sub

    '----------------------------------------------------------
    'prepares the keys and the texts of the form
    '----------------------------------------------------------

    Private Sub AccessKeyForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' IsDirty switches the form to font scaling and AutoSize. StartupTimer_Tick branches on
        ' the same flag when it sizes the form.
        If PoolSettings.IsDirty Then
            Me.AutoScaleMode = AutoScaleMode.Font
            AutoSize = True
        End If
        ' Computed before any branch, so every path below can show it.
        sSerNr = SetUp_Reg()

        Dim bKeysPresent As Boolean
        Dim sEULA As String
        Dim sRTF As String
        Dim sD As String
        Dim sMax As String
        Dim sMin As String
        Dim sHashFile As String
        Dim sCoded As String
        Dim lRandom As Long
        Dim sB_DATA As String
        Dim sK_Box As String
        Dim iValData As Integer
        Dim iValKey As Integer
        Dim sPack As String
        Dim sLib As String
        Dim sData As String
        Dim sDat As String

        Me.Text = Utilities.GetLocalizedString("T1101", "|1", Application.ProductName)
        Me.LicenseIdTextBox.Text = PoolSettings.LastLoadedFile
        sHashFile = Application.StartupPath & "\" & PoolSettings.ResourceName15
        bKeysPresent = False
        ' Keys count as present only when both encoded entries exist. A missing value reads as
        ' Nothing.
        If My.Computer.Registry.GetValue(PoolSettings.ResourceName39 & Application.ProductName, PoolSettings.ResourceName42, Nothing) = Nothing _
                Or My.Computer.Registry.GetValue(PoolSettings.ResourceName39 & PoolSettings.ResourceName40 & Application.ProductName, PoolSettings.ResourceName41, Nothing) = Nothing Then
            bKeysPresent = False
        Else
            bKeysPresent = True
        End If
        sMin = PoolSettings.ResourceName43
        sMax = PoolSettings.ResourceName44

        ' Three cases follow. With no file and no keys, this is a first start. With the file but
        ' no keys, the file is moved into the ResourceName31 subfolder. Otherwise the keys are
        ' read; this includes keys present with no file.
        If Not IO.File.Exists(sHashFile) And Not bKeysPresent Then
            'FIRST START: build the keys
            iNrInitialKeysValid = CInt(Mid(PoolSettings.ResourceName32, 1, 2))
            ' A random number between sMin and sMax (both parsed as Long) is turned into the
            ' license ID, which is shown with the system code.
            lRandom = Utilities.RandomInRange(CLng(sMin), CLng(sMax))
            sLicenseID = Utilities.EncodeRandomCode(lRandom)
            Me.CodeTextBox.Text = sLicenseID & "-" & sSerNr

            ' Stores a shifted copy in which each character code is raised by 10; for example "A"
            ' (65) becomes "K" (75). Load later shifts it back and compares the result with the
            ' plain copy.
            sCoded = ""
            For i As Integer = 1 To sLicenseID.Length
                sCoded += Chr(Asc(Mid(sLicenseID, i, 1)) + 10)
            Next
            ' Both entries start with the same initial count, encoded with different parameter
            ' pairs.
            sK_Box = LicenseManager.EncodeHexValue(iNrInitialKeysValid, CInt(sIac), CInt(sIdeb))
            sB_DATA = LicenseManager.EncodeHexValue(iNrInitialKeysValid, CInt(sComp), CInt(sXpr))

            Try
                My.Computer.Registry.SetValue(PoolSettings.ResourceName39 & PoolSettings.ResourceName40 & Application.ProductName, PoolSettings.ResourceName41, sK_Box)
                My.Computer.Registry.SetValue(PoolSettings.ResourceName39 & Application.ProductName, PoolSettings.ResourceName42, sB_DATA)
                ' The shifted ID and the plain ID go under the two different key paths.
                My.Computer.Registry.SetValue(PoolSettings.ResourceName39 & PoolSettings.ResourceName40 & Application.ProductName, PoolSettings.ResourceName45, sCoded)
                My.Computer.Registry.SetValue(PoolSettings.ResourceName39 & Application.ProductName, PoolSettings.ResourceName46, sLicenseID)
            Catch
                MessageBox.Show(Utilities.GetLocalizedString("M221"))
                Application.Exit()
            End Try

            Try
                ' Moves the file from the subfolder back to the startup folder. If the move fails,
                ' for example because the file is not there, the error is ignored.
                IO.File.Move(Application.StartupPath & PoolSettings.ResourceName31 & "\" & PoolSettings.ResourceName15, Application.StartupPath & "\" & PoolSettings.ResourceName15)
            Catch ex As Exception
            End Try

        ElseIf IO.File.Exists(sHashFile) And Not bKeysPresent Then
            ' In this branch the count stays 0 and sLicenseID stays unset. The label shows the
            ' T1103 text, and Continue with an empty box takes the no-start-ups path.
            IO.File.Move(Application.StartupPath & "\" & PoolSettings.ResourceName15, Application.StartupPath & PoolSettings.ResourceName31 & "\" & PoolSettings.ResourceName15)

        Else

            'KEY ALREADY PRESENT

            Try
                ' Reads back the two encoded counts written on first start or by Save_Press.
                sLib = CStr(My.Computer.Registry.GetValue(PoolSettings.ResourceName39 & PoolSettings.ResourceName40 & Application.ProductName, PoolSettings.ResourceName41, Nothing))
                sPack = CStr(My.Computer.Registry.GetValue(PoolSettings.ResourceName39 & Application.ProductName, PoolSettings.ResourceName42, Nothing))

                ' A missing entry gets its own negative marker (-10 or -11). The two markers
                ' differ from each other, so a missing entry never passes the equality check
                ' below.
                If sLib = Nothing Or sPack = Nothing Then
                    If sLib = Nothing Then
                        iValKey = -10
                    End If
                    If sPack = Nothing Then
                        iValData = -11
                    End If
                Else
                    'ensures that the keys have not been changed
                    iValKey = LicenseManager.DecodeHexValue(sLib, CInt(sIac), CInt(sIdeb))
                    iValData = LicenseManager.DecodeHexValue(sPack, CInt(sComp), CInt(sXpr))
                End If

                ' Both entries must decode to the same count. On a mismatch a message is shown,
                ' the registry keys are deleted and the application exits.
                If iValKey <> iValData Then
                    Dim sMsg As String
                    sMsg = Utilities.GetLocalizedString("M227") & vbCrLf & vbCrLf & Utilities.GetLocalizedString("M228", "|1", Application.ProductName)
                    MessageBox.Show(sMsg)
                    ' The False argument makes DeleteSubKey return quietly when the subkey does
                    ' not exist.
                    My.Computer.Registry.CurrentUser.DeleteSubKey(Utilities.SafeDecodeBase64("") & Application.ProductName, False)
                    My.Computer.Registry.CurrentUser.DeleteSubKeyTree(Utilities.SafeDecodeBase64("UwBvAGYAdAB3AGEAcgBlAFwAVABpAG4AdABvAG0AZQB0AGUAcgA="))
                    Application.Exit()
                Else
                    ' The matching decoded value becomes the remaining start-up count.
                    iNrInitialKeysValid = iValKey
                End If

                'now let's take a look to the code that is stored in the registry
                sData = ""
                ' Reads the shifted copy and the plain license ID written on first start.
                sData = CStr(My.Computer.Registry.GetValue(PoolSettings.ResourceName39 & PoolSettings.ResourceName40 & Application.ProductName, PoolSettings.ResourceName45, Nothing))
                sLicenseID = CStr(My.Computer.Registry.GetValue(PoolSettings.ResourceName39 & Application.ProductName, PoolSettings.ResourceName46, Nothing))

                sDat = ""
                ' Undoes the +10 shift; for example "K" (75) becomes "A" (65). If the value is
                ' missing, sData is Nothing, .Length throws, and the empty Catch below skips the
                ' rest of this block.
                For i As Integer = 1 To sData.Length
                    sDat += Chr(Asc(Mid(sData, i, 1)) - 10)
                Next
                ' The restored text must equal the stored plain ID, otherwise M229 is shown and
                ' the application exits.
                If sLicenseID <> sDat Then
                    MessageBox.Show(Utilities.GetLocalizedString("M229"))
                    Application.Exit()
                End If

                ' Shown here only once both copies agree.
                Me.CodeTextBox.Text = sLicenseID & "-" & sSerNr       'show the registered code number to the user

            Catch
                'this is just done in case somebody deletes manually only one of the two keys
            End Try
        End If

        Try
            ' CBool(Nothing) is False, so a missing value leaves the box unchecked.
            bChecked = CBool(My.Computer.Registry.GetValue(PoolSettings.ResourceName39 & PoolSettings.ResourceName40 & Application.ProductName, Utilities.SafeDecodeBase64("TABpAGMAZQBuAHMAZQBDAGgAZQBjAGsAZQBkAA=="), Nothing))
            Me.AgreeCheckBox.Checked = bChecked
        Catch
        End Try


        'build the start up expiration message
        If iNrInitialKeysValid = 1 Then
            ' A count of exactly one uses the T1102 text.
            sD = Utilities.GetLocalizedString("T1102", "|1", iNrInitialKeysValid)
        ElseIf iNrInitialKeysValid <= 0 Then
            ' Zero or negative counts are clamped to 0 and use the T1103 text.
            iNrInitialKeysValid = 0
            sD = Utilities.GetLocalizedString("T1103")
        Else
            If iNrInitialKeysValid < 0 Then iNrInitialKeysValid = 0
            sD = Utilities.GetLocalizedString("T1104", "|1", iNrInitialKeysValid)
        End If

        ' Joins the warning lines with the expiration text built just above.
        Me.StartUpsWarningLabel.Text = Utilities.GetLocalizedString("T1105") & vbCrLf & Utilities.GetLocalizedString("T1106", "|1", Application.ProductName) & vbCrLf & Utilities.GetLocalizedString("T1107", "|1", ControlChars.Quote & PoolSettings.EmptyValue & ControlChars.Quote) & PoolSettings.SpaceText & Utilities.GetLocalizedString("T1108") & vbCrLf & sD
        Me.AgreeCheckBox.Text = Utilities.GetLocalizedString("T1109")
        Me.LicenseIdLabel.Text = Utilities.GetLocalizedString("T1110")
        Me.CodeLabel.Text = Utilities.GetLocalizedString("T1111")
        Me.KeyLabel.Text = Utilities.GetLocalizedString("T1112")
        Me.OpenMailEditorButton.Text = Utilities.GetLocalizedString("T1113")
        Me.ShowTxtButton.Text = Utilities.GetLocalizedString("T1114")
        Me.RequestChoicesLabel.Text = Utilities.GetLocalizedString("T1115")
        Me.OpenMailEditorLabel.Text = Utilities.GetLocalizedString("T1116")
        Me.SendMailLabel.Text = Utilities.GetLocalizedString("T1117", "|1", ControlChars.Quote & PoolSettings.EmptyValue & ControlChars.Quote) & PoolSettings.SpaceText & Utilities.GetLocalizedString("T1118", "|1", ControlChars.Quote & ShowTxtButton.Text & ControlChars.Quote)

        'toolstrip buttons
        Me.PrintToolButton.ToolTipText = Utilities.GetLocalizedString("T1119")
        Me.CopyToolButton.ToolTipText = Utilities.GetLocalizedString("T1120")
        Me.SaveToolButton.ToolTipText = Utilities.GetLocalizedString("T1121")
        ' These start-up items are replaced by five buttons the first time the panel is
        ' right-clicked.
        Me.ShowTxtMenu.Items.Add(Utilities.GetLocalizedString("T1122"))
        Me.ShowTxtMenu.Items.Add("-")

        'control the content of the agree checkbox
        Me.AgreeCheckBox.Checked = bChecked
        Me.CancelButton.Text = Utilities.GetLocalizedString("X059")
        Me.ContinueButton.Text = Utilities.GetLocalizedString("X040")
        ' Continue stays disabled until the agreement is checked. Check_Agree_Class keeps the two
        ' in step afterwards.
        If Me.AgreeCheckBox.Checked = False Then
            Me.ContinueButton.Enabled = False
        End If
        Me.LicenseWarningLabel.Text = Utilities.GetLocalizedString("T1123") & PoolSettings.SpaceText & Utilities.GetLocalizedString("T1124")

        'make text for Licence Agreement
        sEULA = ""

        Try
            ' US English and any language not listed both use ResourceName23.
            If PoolSettings.SecondaryProfile.Language = PoolSettings.Language.English_US Then
                sRTF = Utilities.ReadFileText(Application.StartupPath & "\" & PoolSettings.ResourceName23)
            ElseIf PoolSettings.SecondaryProfile.Language = PoolSettings.Language.English_UK Then
                sRTF = Utilities.ReadFileText(Application.StartupPath & "\" & PoolSettings.ResourceName22)
            ElseIf PoolSettings.SecondaryProfile.Language = PoolSettings.Language.German Then
                sRTF = Utilities.ReadFileText(Application.StartupPath & "\" & PoolSettings.ResourceName21)
            Else
                sRTF = Utilities.ReadFileText(Application.StartupPath & "\" & PoolSettings.ResourceName23)
            End If
            ' The file holds the RTF as Base64. SaveToolButton_Click decodes the same files in the
            ' same way.
            sEULA = Utilities.SafeDecodeBase64(sRTF)

            ' The visible box and the hidden print control get the same RTF.
            Me.LicenseRichText.Rtf = sEULA
            prtData.Rtf = sEULA

        Catch
            Dim sMsg As String = ""
            sMsg += Utilities.GetLocalizedString("M332") & PoolSettings.SpaceText & Utilities.GetLocalizedString("M333", "|1", Application.ProductName) & ControlChars.CrLf & ControlChars.CrLf & Utilities.GetLocalizedString("M334") & PoolSettings.SpaceText & Utilities.GetLocalizedString("M335", "|1", Application.ProductName) & ControlChars.CrLf & Utilities.GetLocalizedString("M238")
            MessageBox.Show(sMsg, Utilities.GetLocalizedString("M336"))

            ' Any failure in reading, decoding or loading the RTF shows a combined message and
            ' ends the application.
            Application.Exit()

        End Try

        ' Starts the one-shot timer that resizes the form after Load has finished.
        Me.StartupTimer.Enabled = True

    End Sub

    '------------------------------------------------------
    'support functions for the various parts of the class
    '------------------------------------------------------

    'cancel: stores the state of the "Accept" checkbox and closes the application
    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton.Click

        ' Stores the current checkbox state so the next start restores it before the application
        ' closes.
        bChecked = Me.AgreeCheckBox.Checked
        Try
            My.Computer.Registry.SetValue(PoolSettings.ResourceName39 & PoolSettings.ResourceName40 & Application.ProductName, Utilities.SafeDecodeBase64("TABpAGMAZQBuAHMAZQBDAGgAZQBjAGsAZQBkAA=="), bChecked)
        Catch
        End Try
        Application.Exit()
    End Sub

    Private Sub Check_Agree_Class(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AgreeCheckBox.CheckedChanged
        ' Continue is enabled exactly while the agreement is checked.
        If Me.AgreeCheckBox.Checked = True Then
            Me.ContinueButton.Enabled = True
        Else
            Me.ContinueButton.Enabled = False
        End If
    End Sub

    'mail to request KEY
    Private Sub OpenMailEditorButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpenMailEditorButton.Click
        Dim sSbr As String
        ' The same T1127 subject appears in the text panel and in the clipboard items.
        sSbr = Utilities.GetLocalizedString("T1127", "|1", Application.ProductName)

        ' Line breaks are written as %0D%0A because the text goes into a mailto URI. The other
        ' parts are joined without encoding.
        Dim sMsgB As String() = New String() {Utilities.GetLocalizedString("T1129", "|1", Application.ProductName, "|2", Application.ProductVersion & PoolSettings.SpaceText & PoolSettings.DefaultText), PoolSettings.SpaceText, "%0D%0A%0D%0A", Utilities.GetLocalizedString("T1130") & PoolSettings.SpaceText & PoolSettings.LastLoadedFile, PoolSettings.SpaceText, "%0D%0A", Utilities.GetLocalizedString("T1131") & PoolSettings.SpaceText & sLicenseID & "-" & sSerNr, PoolSettings.SpaceText, "%0D%0A"}
        Dim sMsg As String = String.Concat(sMsgB)


        Dim sb As System.Text.StringBuilder
        Dim sSubject As String
        Dim sBody As String
        sb = New System.Text.StringBuilder
        sSubject = "?subject=" & sSbr
        sBody = "&body=" & sMsg

        ' The recipient is PoolSettings.EmptyValue, the same value the text panel shows as the
        ' address.
        sb.Append("mailto:" & PoolSettings.EmptyValue)
        sb.Append(sSubject)
        sb.Append(sBody)

        Try
            ' If the mail client cannot be opened, M230 is shown instead.
            Utilities.OpenMailto(sb.ToString)
        Catch
            MessageBox.Show(Utilities.GetLocalizedString("M230"))
        End Try
    End Sub

    Private Sub ShowTxtButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowTxtButton.Click
        ' The panel is rebuilt from scratch on each click.
        Me.ShowTxtRichText.Clear()
        Dim position As Short = 0
        ' Change the Selection font to Arial, 12pt, style=bold and Color=chocolate
        Dim fnt As New Font("Arial", 12, FontStyle.Bold Or FontStyle.Underline, GraphicsUnit.Point)
        Dim clr As Color = Color.Chocolate
        ' Each block selects a zero-length range at the end and sets the font and color, and then
        ' assigning SelectedText inserts text in that style. position tracks the end. For example,
        ' a 10-character title plus vbCrLf moves it to 12.
        Me.ShowTxtRichText.[Select](position, 0)
        Me.ShowTxtRichText.SelectionFont = fnt
        Me.ShowTxtRichText.SelectionColor = clr
        ' title is added to the text
        Dim sAdded As String = Utilities.GetLocalizedString("T1125") & vbCrLf
        Me.ShowTxtRichText.SelectedText = sAdded
        position = CShort(position + sAdded.Length)
        ' Change the Selection font to Arial 10pt, style=normal and Color=black
        Dim fnt2 As New Font("Arial", 10, FontStyle.Regular, GraphicsUnit.Point)
        Dim clr2 As Color = Color.Black
        Me.ShowTxtRichText.[Select](position, 0)
        Me.ShowTxtRichText.SelectionFont = fnt2
        Me.ShowTxtRichText.SelectionColor = clr2
        ' email address is added to the text
        sAdded = PoolSettings.EmptyValue & vbCrLf & vbCrLf
        Me.ShowTxtRichText.SelectedText = sAdded
        position = CShort(position + sAdded.Length)
        ' title font
        Me.ShowTxtRichText.[Select](position, 0)
        Me.ShowTxtRichText.SelectionFont = fnt
        Me.ShowTxtRichText.SelectionColor = clr
        ' title is added to the text
        sAdded = Utilities.GetLocalizedString("T1126") & vbCrLf
        Me.ShowTxtRichText.SelectedText = sAdded
        position = CShort(position + sAdded.Length)
        ' normal font
        Me.ShowTxtRichText.[Select](position, 0)
        Me.ShowTxtRichText.SelectionFont = fnt2
        Me.ShowTxtRichText.SelectionColor = clr2
        ' subject is added to the text
        sAdded = Utilities.GetLocalizedString("T1127", "|1", Application.ProductName) & vbCrLf & vbCrLf
        Me.ShowTxtRichText.SelectedText = sAdded
        position = CShort(position + sAdded.Length)
        ' title font
        Me.ShowTxtRichText.[Select](position, 0)
        Me.ShowTxtRichText.SelectionFont = fnt
        Me.ShowTxtRichText.SelectionColor = clr
        ' title is added to the text
        sAdded = Utilities.GetLocalizedString("T1128") & vbCrLf
        Me.ShowTxtRichText.SelectedText = sAdded
        position = CShort(position + sAdded.Length)
        ' normal font
        Me.ShowTxtRichText.[Select](position, 0)
        Me.ShowTxtRichText.SelectionFont = fnt2
        Me.ShowTxtRichText.SelectionColor = clr2

        '''' message is added to the text

        ' A strings array is created to strings added to the rich edit content        
        Dim asRichAddedStre(12) As String
        ' The same body as the mail, but with real line breaks in place of %0D%0A.
        asRichAddedStre(0) = Utilities.GetLocalizedString("T1129", "|1", Application.ProductName, "|2", Application.ProductVersion & PoolSettings.SpaceText & PoolSettings.DefaultText)
        asRichAddedStre(1) = vbCrLf & vbCrLf
        asRichAddedStre(2) = Utilities.GetLocalizedString("T1130")
        asRichAddedStre(3) = PoolSettings.SpaceText
        asRichAddedStre(4) = PoolSettings.LastLoadedFile
        asRichAddedStre(5) = PoolSettings.SpaceText
        asRichAddedStre(6) = vbCrLf
        asRichAddedStre(7) = Utilities.GetLocalizedString("T1131")
        asRichAddedStre(8) = PoolSettings.SpaceText
        asRichAddedStre(9) = sLicenseID
        asRichAddedStre(10) = "-"
        asRichAddedStre(11) = sSerNr
        asRichAddedStre(12) = vbCrLf
        ' the strings are added to the re content
        sAdded = String.Concat(asRichAddedStre)
        Me.ShowTxtRichText.SelectedText = sAdded
        ' After the text is added, the rtb width, height and position is set

        ShowTxtRichText.Width = CType(350 * PoolSettings.ZoomFactor, Integer)
        ' Width scales with ZoomFactor and height with ScaleFactor.
        ShowTxtRichText.Height = CType(200 * PoolSettings.ScaleFactor, Integer)

        ' the new rtb position is set to the middle of the form
        Dim NewLoc As Point
        ' the x position of the rtb is set to half the form width minus the rtb width
        NewLoc = New Point(CType(((Me.Width - ShowTxtRichText.Width) / 2), Integer), CType((188 * PoolSettings.ScaleFactor), Integer))
        ' Centers the panel horizontally. For example, a 600-pixel form and a 350-pixel panel give
        ' x = 125. Top is 188 scaled.
        Me.ShowTxtRichText.Location = NewLoc

        ' A new point is created to set up a new position for the picturebox close
        Dim newlocTx As Point
        ' A new point is set to a new position placed in the top right corner of the rtb
        newlocTx = New Point(ShowTxtRichText.Left + ShowTxtRichText.Width - CloseTextPicture.Width - 3, ShowTxtRichText.Top + 3)
        ' Places the close picture 3 pixels in from the panel's top-right corner.
        Me.CloseTextPicture.Location = newlocTx

        Me.ShowTxtRichText.Visible = True
        ' the close picture box is visible
        Me.CloseTextPicture.Visible = True

        ' Keeps the close picture above the panel so it can be clicked.
        Me.CloseTextPicture.BringToFront()

    End Sub

    ' close picturebox hides it as well as the rich text box
    Private Sub CloseTextPicture_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CloseTextPicture.Click
        ' Hides the panel and its close picture together. The text stays until the next rebuild.
        Me.ShowTxtRichText.Visible = False
        Me.CloseTextPicture.Visible = False

    End Sub

    Private Sub ShowTxtRichText_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ShowTxtRichText.MouseDown
        ' if the pressed key is the right one then
        If e.Button = MouseButtons.Right Then
            ' Show the context menu
            Me.ShowTxtMenu.Show(Me.ShowTxtRichText, e.Location)

            ' Declares new context menus
            Dim cmsOpenDupMnu As ToolStripButton
            Dim cmsOpenDupMnu2 As ToolStripButton
            Dim cmsOpenDupMnu3 As ToolStripButton
            Dim cmsOpenDupMnu4 As ToolStripButton
            Dim cmsOpenDupMnu5 As ToolStripButton

            ' Create the menu objects
            With Me.ShowTxtMenu
                ' The items are cleared and five new buttons created on every right-click, so each
                ' handler is attached to fresh objects.
                .Items.Clear()
                cmsOpenDupMnu = New ToolStripButton
                cmsOpenDupMnu2 = New ToolStripButton
                cmsOpenDupMnu3 = New ToolStripButton
                cmsOpenDupMnu4 = New ToolStripButton
                cmsOpenDupMnu5 = New ToolStripButton

                ' Define menu text
                cmsOpenDupMnu.Text = Utilities.GetLocalizedString("T1132")
                cmsOpenDupMnu2.Text = Utilities.GetLocalizedString("T1133")
                cmsOpenDupMnu3.Text = Utilities.GetLocalizedString("T1134")
                cmsOpenDupMnu4.Text = Utilities.GetLocalizedString("T1135")
                cmsOpenDupMnu5.Text = Utilities.GetLocalizedString("T1136")

                ' Add the menu to the context menu
                .Items.Add(cmsOpenDupMnu)
                .Items.Add(cmsOpenDupMnu2)
                .Items.Add(cmsOpenDupMnu3)
                .Items.Add("-")
                .Items.Add(cmsOpenDupMnu4)
                .Items.Add(cmsOpenDupMnu5)

                ' if there is no text selected then 
                ' disable the corresponding menu
                If Me.ShowTxtRichText.SelectedText = "" Then
                    ' The fourth button copies the selection, so it is disabled when nothing is
                    ' selected.
                    cmsOpenDupMnu4.Enabled = False
                End If

                ' set the handler
                AddHandler cmsOpenDupMnu.Click, AddressOf Me.cmsMenuEmail_Click
                ' The handlers run as follows. The first copies the address value, the second the
                ' subject, the third the message body, the fourth the selection, and the fifth the
                ' full mail text.
                AddHandler cmsOpenDupMnu2.Click, AddressOf Me.cmsMenuAll_Click
                AddHandler cmsOpenDupMnu3.Click, AddressOf Me.cmsMenuSelection_Click
                AddHandler cmsOpenDupMnu4.Click, AddressOf Me.cmsClearText
                AddHandler cmsOpenDupMnu5.Click, AddressOf Me.cmsSelectAll

            End With
        End If
    End Sub

    Private Sub cmsClearText(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Copies the current selection. With no selection it shows M231 and copies nothing.
        If Me.ShowTxtRichText.SelectedText <> "" Then
            Clipboard.SetText(ShowTxtRichText.SelectedText)
        Else
            MessageBox.Show(Utilities.GetLocalizedString("M231"), Utilities.GetLocalizedString("M232"))
            Exit Sub
        End If

    End Sub

    Private Sub cmsMenuEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Copies PoolSettings.EmptyValue, the value used as the mail recipient.
        Clipboard.SetText(PoolSettings.EmptyValue)
    End Sub

    Private Sub cmsMenuAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Copies the T1127 subject line on its own.
        Clipboard.SetText(Utilities.GetLocalizedString("T1127", "|1", Application.ProductName))
    End Sub

    Private Sub cmsMenuSelection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim sClip As String

        ' Builds the message body with the license ID and system code, using real CRLF breaks.
        Dim sMsgB As String() = New String() {Utilities.GetLocalizedString("T1129", "|1", Application.ProductName, "|2", Application.ProductVersion & PoolSettings.SpaceText & PoolSettings.DefaultText), ControlChars.CrLf & ControlChars.CrLf, Utilities.GetLocalizedString("T1130") & PoolSettings.SpaceText & PoolSettings.LastLoadedFile, PoolSettings.SpaceText, ControlChars.CrLf, Utilities.GetLocalizedString("T1131") & PoolSettings.SpaceText & sLicenseID & "-" & sSerNr, ControlChars.CrLf}

        sClip = String.Concat(sMsgB)
        Clipboard.SetText(sClip)
    End Sub

    Private Sub cmsSelectAll(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim sSbj As String

        ' Address line, subject line and body are joined into one block for pasting into any mail
        ' program.
        Dim sMsgB_1 As String() = New String() {Utilities.GetLocalizedString("T1137") & PoolSettings.SpaceText & PoolSettings.EmptyValue, ControlChars.CrLf, ControlChars.CrLf, Utilities.GetLocalizedString("T1138") & PoolSettings.SpaceText & Utilities.GetLocalizedString("T1127", "|1", Application.ProductName), ControlChars.CrLf, ControlChars.CrLf, Utilities.GetLocalizedString("T1139") & ControlChars.CrLf & Utilities.GetLocalizedString("T1129", "|1", Application.ProductName, "|2", Application.ProductVersion & PoolSettings.SpaceText & PoolSettings.DefaultText), PoolSettings.SpaceText & ControlChars.CrLf, ControlChars.CrLf, Utilities.GetLocalizedString("T1130") & PoolSettings.SpaceText & PoolSettings.LastLoadedFile, PoolSettings.SpaceText, ControlChars.CrLf, Utilities.GetLocalizedString("T1131") & PoolSettings.SpaceText & sLicenseID & "-" & sSerNr, ControlChars.CrLf}
        sSbj = String.Concat(sMsgB_1)
        Clipboard.SetText(sSbj)
    End Sub

    ''' <summary>
    ''' Each print job starts from the first character of prtData.
    ''' </summary>
    Private Sub pd_BeginPrint(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintEventArgs) Handles PrintDoc.BeginPrint
        'initialize index for printing
        Me.iPrCount = 0
    End Sub

    Private Sub pd_PrintPage(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDoc.PrintPage
        ' PrintPage returns the index after the last character that fit. For example, with 5000
        ' characters a first page ending at 2100 sets HasMorePages, and the next call starts at
        ' 2100.
        iPrCount = prtData.PrintPage(iPrCount, prtData.TextLength, ev)

        ' Check for more pages.
        If (iPrCount < prtData.TextLength) Then
            ev.HasMorePages = True
        Else : ev.HasMorePages = False
        End If
    End Sub

    Private Sub PrintToolButton_Click(sender As System.Object, e As System.EventArgs) Handles PrintToolButton.Click
        Try
            ' Disabled while the dialog and printing run, and re-enabled on both the success and
            ' the error paths.
            Me.PrintToolButton.Enabled = False
            With Me.PrintSetupDialog

                ' allow printing to a file
                .AllowPrintToFile = True
                If .ShowDialog() = DialogResult.OK Then

                    ' If Ok, print document.
                    Me.PrintDoc.PrinterSettings = .PrinterSettings
                    ' Printing fires pd_BeginPrint once and then pd_PrintPage until HasMorePages
                    ' is False.
                    Me.PrintDoc.Print()
                End If
            End With
            Me.PrintToolButton.Enabled = True

        Catch e1 As Exception

            MessageBox.Show(e1.Message, Utilities.GetLocalizedString("M233"))
            Me.PrintToolButton.Enabled = True

        End Try
    End Sub

    Private Sub CopyToolButton_Click(sender As System.Object, e As System.EventArgs) Handles CopyToolButton.Click
        Dim ido As New DataObject
        ' Puts the displayed agreement on the clipboard in RTF format.
        ido.SetData(DataFormats.Rtf, Me.LicenseRichText.Rtf)
        Clipboard.SetDataObject(ido)
    End Sub

    Private Sub SaveToolButton_Click(sender As System.Object, e As System.EventArgs) Handles SaveToolButton.Click
        Dim strCont As Object
        Dim sEULA As String
        'make text for Licence Agreement
        Try
            If PoolSettings.SecondaryProfile.Language = PoolSettings.Language.English_US Then
                ' Reads the same per-language file as Load, so the saved text is the same as the
                ' one shown.
                sEULA = Utilities.ReadFileText(Application.StartupPath & "\" & PoolSettings.ResourceName23)
            ElseIf PoolSettings.SecondaryProfile.Language = PoolSettings.Language.English_UK Then
                sEULA = Utilities.ReadFileText(Application.StartupPath & "\" & PoolSettings.ResourceName22)
            ElseIf PoolSettings.SecondaryProfile.Language = PoolSettings.Language.German Then
                sEULA = Utilities.ReadFileText(Application.StartupPath & "\" & PoolSettings.ResourceName21)
            Else
                sEULA = Utilities.ReadFileText(Application.StartupPath & "\" & PoolSettings.ResourceName23)
            End If
        Catch
            ' A read failure shows M332 and leaves the dialog closed.
            MessageBox.Show(Utilities.GetLocalizedString("M332"))
            Exit Sub
        End Try
        ' Decodes the Base64 file content to RTF before saving.
        strCont = Utilities.SafeDecodeBase64(sEULA)

        With Me.SaveRtfDialog
            ' Proposes "<product> EULA.rtf", asks before overwriting, and offers only the RTF
            ' filter.
            .OverwritePrompt = True
            .FileName = Application.ProductName & PoolSettings.SpaceText & "EULA.rtf"
            .SupportMultiDottedExtensions = False
            .DefaultExt = ".rtf"
            .AddExtension = True
            .Filter = "Rich Text (*.rtf)|*.rtf"

            If .ShowDialog() = DialogResult.OK Then
                ' The user selected a file and clicked OK
                Try
                    ' FilterIndex 1 is the only filter defined above.
                    If .FilterIndex = 1 Then
                        ' check if the extension will be automatically added or not
                        If .FileName.Length > 3 Then
                            ' Retrieve the file's extension
                            If Mid(.FileName, (.FileName.Length - 3), 4).ToLower <> ".rtf" Then
                                ' The check compares the last four characters, ignoring case. For
                                ' example, "EULA.RTF" passes unchanged, while "Report" becomes
                                ' "Report.rtf".
                                .FileName = .FileName & ".rtf"
                            End If
                        End If
                        'save the file
                        Utilities.WriteFileText(CType(strCont, String), .FileName, "")
                    End If
                Catch ex As Exception
                    ' Display the error message 
                    MessageBox.Show(ex.Message, Utilities.GetLocalizedString("M234"))
                End Try

            End If

        End With

    End Sub

    ''' <summary>
    ''' Runs once. The timer disables itself at the start.
    ''' </summary>
    Private Sub StartupTimer_Tick(sender As System.Object, e As System.EventArgs) Handles StartupTimer.Tick
        Me.StartupTimer.Enabled = False
        Dim dint_width As Integer
        Dim dint_height As Integer
        Dim dint_side As Integer
        Dim dint_border As Integer

        Dim dint_titlebar As Integer
        Dim dint_form As Integer

        ' The side border is (outer width - client width) / 2. The bottom border is (outer height
        ' - client height - caption) / 2.
        dint_titlebar = Utilities.GetCaptionHeight()
        dint_width = Me.Width
        dint_side = CInt((dint_width - Me.ClientSize.Width) / 2)
        dint_height = Me.Height
        dint_border = CInt((dint_height - Me.ClientSize.Height - dint_titlebar) / 2)

        ' For example, a caption of 23 and borders of 8 give 39 for the vertical frame.
        dint_form = dint_titlebar + (2 * dint_border)

        Dim dint_frm_width As Integer
        ' For example, a 582-pixel outer width and a 566-pixel client width give a side of 8 and a
        ' frame width of 16.
        dint_frm_width = (2 * dint_side)

        ' Without IsDirty the form is sized from the fixed client size 566 x 606 plus the frame.
        ' With IsDirty the frame is added to the size AutoSize produced.
        If PoolSettings.IsDirty = False Then

            ' For example, a frame width of 16 and a vertical frame of 39 give 576 x 620.
            Me.Size = New Size(CType(566 + dint_frm_width - 6, Integer), CType(606 + dint_form - 25, Integer))
            ' Places the toolbar one pixel below the agreement box.
            Me.MainToolStrip.Top = Me.LicenseRichText.Top + Me.LicenseRichText.Height + 1

        Else

            ' Adds the same frame amounts to the current size.
            Me.Size = New Size(CType(Me.Width + dint_frm_width - 6, Integer), CType(Me.Height + dint_form - 25, Integer))
            ' As above, the toolbar sits just under the agreement box.
            Me.MainToolStrip.Top = LicenseRichText.Top + LicenseRichText.Height + 1

        End If

    End Sub

End Class
