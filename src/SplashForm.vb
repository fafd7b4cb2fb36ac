''' <summary>
''' Shows a rounded, DPI-aware splash window while it loads saved profiles or picks a language from
''' the current culture, matches a processor list stored in the registry against this machine, and
''' reads back two encoded licence values. Load does all of that work, leaves the decoded numbers in
''' the module fields, and then starts CloseTimer. Timer ticks, clicks on the form or its controls,
''' and Enter or Escape all lead to GotoNextForm, which opens the main form only when both decoded
''' numbers equal one configured value, and the access key form otherwise. FadeTimer raises the
''' opacity on its own.
''' </summary>
Public Class SplashForm

    ''' <summary>
    ''' Raw registry strings; Load fills them and decodes them into the two integers below.
    ''' </summary>
    Private msVersionCCID As String
    Private msNumberCCID As String
    Private mnVersionCCID As Integer
    Private mnNumberCCID As Integer

#Region "Windows & Form Control"

    ''' <summary>
    ''' Stops CloseTimer first, so a click or key press made before the timer fires prevents a
    ''' second navigation from the timer.
    ''' </summary>
    Private Sub GotoNextForm()

        Dim userpermission As String = PoolSettings.ResourceName37
        ' This implicit String-to-Integer conversion throws if the setting is not numeric.
        Dim forcechangepassword As Integer = userpermission
        CloseTimer.Enabled = False

        ' Both decoded values must equal the same number; if Load's Try block failed, they keep
        ' their old values (0 on first load).
        If mnVersionCCID = forcechangepassword And mnNumberCCID = forcechangepassword Then
            LicenseManager.IsInitialized = True
            Me.Hide()
            MainForm3.Show()
        Else
            Me.Hide()
            AccessKeyForm.Show()
        End If
    End Sub

    Private Sub SplashForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Click

        GotoNextForm()
    End Sub

    Private Sub SplashForm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress

        If e.KeyChar = Chr(Keys.Enter) Or e.KeyChar = Chr(Keys.Escape) Then
            GotoNextForm()
        End If
    End Sub

    Private Sub SplashForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The scale factors are computed against 96, the standard Windows DPI baseline; at 120 DPI
        ' the width gives ZoomFactor 1.25.
        PoolSettings.PageSize = Me.CurrentAutoScaleDimensions
        If PoolSettings.PageSize.Height <> 96.0! Or PoolSettings.PageSize.Width <> 96.0! Then
            PoolSettings.IsDirty = True
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.AutoSize = True
            PoolSettings.ZoomFactor = PoolSettings.PageSize.Width / 96.0!
            PoolSettings.ScaleFactor = PoolSettings.PageSize.Height / 96.0!
        End If

        Dim sExportPathAndFileName As String = Application.StartupPath & "\" & PoolSettings.ResourceName14

        If System.IO.File.Exists(sExportPathAndFileName) = True Then
            ' Random-access file with 1500-byte records: record 1 holds the primary profile and
            ' record 2 the secondary.
            FileOpen(4, sExportPathAndFileName, OpenMode.Random, , , 1500)
            FileGet(4, PoolSettings.PrimaryProfile, 1)
            FileGet(4, PoolSettings.SecondaryProfile, 2)
            Dim nr As Integer() = New Integer(0) {4}
            FileClose(nr)
        Else
            PoolSettings.BlankText = Globalization.CultureInfo.CurrentCulture.IetfLanguageTag

            ' Only the two-letter prefix is checked after the US/CA cases, so "de-AT" gives German
            ' and "en-AU" gives English UK.
            If PoolSettings.BlankText = "en-US" Or PoolSettings.BlankText = "en-CA" Then
                PoolSettings.SecondaryProfile.Language = PoolSettings.Language.English_US
            ElseIf Mid(PoolSettings.BlankText, 1, 2) = "en" Then
                PoolSettings.SecondaryProfile.Language = PoolSettings.Language.English_UK
            ElseIf Mid(PoolSettings.BlankText, 1, 2) = "de" Then
                PoolSettings.SecondaryProfile.Language = PoolSettings.Language.German
            ElseIf Mid(PoolSettings.BlankText, 1, 2) = "fr" Then
                PoolSettings.SecondaryProfile.Language = PoolSettings.Language.French
            ElseIf Mid(PoolSettings.BlankText, 1, 2) = "it" Then
                PoolSettings.SecondaryProfile.Language = PoolSettings.Language.Italian
            ElseIf Mid(PoolSettings.BlankText, 1, 2) = "es" Then
                PoolSettings.SecondaryProfile.Language = PoolSettings.Language.Spanish
            Else    'The generic default is English UK.
                PoolSettings.SecondaryProfile.Language = PoolSettings.Language.English_UK
            End If
        End If
        '************************************************************************************************************************************************
        Dim gbLegalAccess As Boolean = False
        PoolSettings.BlankText = Globalization.CultureInfo.CurrentCulture.IetfLanguageTag

        Dim path As New System.Drawing.Drawing2D.GraphicsPath

        path.StartFigure()
        ' Four 80x80 arcs, one per corner, give corners with a 40-pixel radius; the Region clips
        ' the window to that outline.
        path.AddArc(New Rectangle(0, 0, 80, 80), 180, 90)
        path.AddArc(New Rectangle(Me.Width - 80, 0, 80, 80), -90, 90)
        path.AddArc(New Rectangle(Me.Width - 80, Me.Height - 80, 80, 80), 0, 90)
        path.AddArc(New Rectangle(0, Me.Height - 80, 80, 80), 90, 90)
        path.CloseFigure()
        Me.Region = New Region(path)

        ' Upper-cases the first character of the localized version text and appends the rest of
        ' the text with the version filled in.
        Dim sVersionInitial As String = Mid(Utilities.GetLocalizedString("T0661"), 1, 1).ToUpper
        Dim nVersionLength As Integer = Utilities.GetLocalizedString("T0661", "|1", Application.ProductVersion).Length
        VersionLabel.Text = sVersionInitial & Mid(Utilities.GetLocalizedString("T0661", "|1", Application.ProductVersion), 2, nVersionLength) & PoolSettings.DefaultText

        ' Right-aligns the label against the form's edge.
        VersionLabel.Left = Me.Width - VersionLabel.Width

        ' The loops below treat element 0 as the count of processor ids and elements 1 to count as
        ' the ids.
        Dim id As Array = Utilities.GetProcessorIdsOrFallback()
        Dim processorCCID As String = ""
        Dim RawText As String
        Dim strippedNewlines As String = ""
        Dim CPUstrings() As String
        Dim delims As Integer = 0
        Dim lastdelims As Integer
        Dim delimcount As Integer = 0

        ' A missing registry value ends start-up; Exit Sub is needed because Application.Exit does
        ' not stop this handler.
        If My.Computer.Registry.GetValue(PoolSettings.ResourceName33, PoolSettings.ResourceName34, Nothing) = Nothing _
        Then
            MessageBox.Show(Utilities.GetLocalizedString("M337") _
                            & vbCrLf & PoolSettings.SpaceText _
                            & Utilities.GetLocalizedString("M338", "|", Application.ProductName) _
                            & vbCrLf & vbCrLf _
                            & Utilities.GetLocalizedString("M238"))
            Application.Exit()
            Exit Sub
        Else
            RawText = My.Computer.Registry.GetValue(PoolSettings.ResourceName33, PoolSettings.ResourceName34, Nothing)
            processorCCID = Utilities.SafeDecodeBase64(RawText)
            ' Splits the decoded text on hyphens into CPUstrings(1..delimcount), leaving index 0
            ' unused; "A-B-C" gives "A", "B", then "C", because Mid clamps the final length.
            Do
                lastdelims = delims + 1
                delims = InStr(lastdelims, processorCCID, Chr(45))
                If delims > 0 Then
                    delimcount = delimcount + 1
                    ReDim Preserve CPUstrings(delimcount)
                    CPUstrings(delimcount) = Mid(processorCCID, lastdelims, delims - lastdelims)
                Else
                    delimcount = delimcount + 1
                    ReDim Preserve CPUstrings(delimcount)
                    CPUstrings(delimcount) = Mid(processorCCID, lastdelims, processorCCID.Length - delims)
                End If
            Loop Until delims = 0
        End If

        Dim access As Boolean = False
        Dim location() As Boolean
        Dim testCPU As Integer
        Dim testDelim As Integer

        ReDim location(id.GetValue(0))
        ' Every stored entry is compared with every machine id; one match is enough.
        For testCPU = 1 To id.GetValue(0)
            For testDelim = 1 To delimcount
                If CPUstrings(testDelim) = id.GetValue(testCPU) Then
                    access = True
                End If
            Next
        Next
        ' When nothing matches, the message is shown and the registry values below are written.
        If access = False Then
            MessageBox.Show(Utilities.GetLocalizedString("M339") _
            & vbNewLine & vbNewLine & Utilities.GetLocalizedString("M340"), Utilities.GetLocalizedString("M341", "|1", Application.ProductName))
            gbLegalAccess = True
        End If

        Dim gh_SubVersionNumber As String
        Dim gh_CCIDLicenceMajorVersionNumber As String
        Dim gh_CCIDLicenceMinorVersionNumber As String
        Dim gh_CCIDLicenceSubVersionNumber As String

        gh_CCIDLicenceMinorVersionNumber = PoolSettings.ResourceName36
        gh_CCIDLicenceMajorVersionNumber = PoolSettings.ResourceName35
        gh_CCIDLicenceSubVersionNumber = PoolSettings.ResourceName37
        gh_SubVersionNumber = PoolSettings.ResourceName38

        ' The first two characters must be numeric or CInt throws.
        Dim smajrv As String = Mid(PoolSettings.ResourceName32, 1, 2)

        ' The second and third arguments passed here are the same ones passed to DecodeHexValue
        ' below, so decoding reverses this encoding.
        Dim CCIDEncryption As String = LicenseManager.EncodeHexValue(CInt(smajrv), CInt(gh_CCIDLicenceMajorVersionNumber), CInt(gh_CCIDLicenceMinorVersionNumber))

        Dim CCIDNumberEncryption As String = LicenseManager.EncodeHexValue(CInt(smajrv), CInt(gh_CCIDLicenceSubVersionNumber), CInt(gh_SubVersionNumber))

        If gbLegalAccess = True Then

            My.Computer.Registry.SetValue(PoolSettings.ResourceName39 & PoolSettings.ResourceName40 & Application.ProductName, _
                                                             PoolSettings.ResourceName41, CCIDEncryption)

            My.Computer.Registry.SetValue(PoolSettings.ResourceName39 & Application.ProductName, PoolSettings.ResourceName42, CCIDNumberEncryption)

            Dim HostPCCPUID As [Object]
            Dim FullTintIDFieldValue As String
            Dim sRangeStart As String = PoolSettings.ResourceName43
            Dim sRangeEnd As String = PoolSettings.ResourceName44
            Dim nRandomCode As Long = Utilities.RandomInRange(CLng(sRangeStart), CLng(sRangeEnd))

            HostPCCPUID = Utilities.EncodeRandomCode(nRandomCode)
            ' Each character moves up 10 code points, so "0" (48) becomes ":" (58); VB treats the
            ' initial Nothing as an empty string when concatenating.
            For testCPU = 1 To HostPCCPUID.Length
                FullTintIDFieldValue = FullTintIDFieldValue _
                                        & Chr(Asc(Mid(HostPCCPUID, testCPU, 1)) + 10) ' Shift ASCII Characters up to get away from Anomolies!
            Next
            My.Computer.Registry.SetValue(PoolSettings.ResourceName39 & PoolSettings.ResourceName40 & Application.ProductName, _
                                              PoolSettings.ResourceName45, FullTintIDFieldValue)
            ' The unshifted code is stored separately from the shifted one.
            My.Computer.Registry.SetValue(PoolSettings.ResourceName39 & Application.ProductName, PoolSettings.ResourceName46, HostPCCPUID)
        End If

        ' Runs after any writes above, so it sees the values just written.
        LicenseManager.VerifyLicense()

        ' Any failure here, such as a missing value or a failed decode, is swallowed, and the
        ' integer fields keep their previous values.
        Try
            msVersionCCID = My.Computer.Registry.GetValue(PoolSettings.ResourceName39 & PoolSettings.ResourceName40 & Application.ProductName, PoolSettings.ResourceName41, Nothing)
            msNumberCCID = My.Computer.Registry.GetValue(PoolSettings.ResourceName39 & Application.ProductName, PoolSettings.ResourceName42, Nothing)

            mnVersionCCID = LicenseManager.DecodeHexValue(msVersionCCID, CInt(gh_CCIDLicenceMajorVersionNumber), CInt(gh_CCIDLicenceMinorVersionNumber))
            mnNumberCCID = LicenseManager.DecodeHexValue(msNumberCCID, CInt(gh_CCIDLicenceSubVersionNumber), CInt(gh_SubVersionNumber))
        Catch
        End Try
        ' The timer starts only after all loading is done, so its tick always sees the decoded
        ' values.
        CloseTimer.Enabled = True
    End Sub

    Private Sub CloseTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseTimer.Tick
        ' Disabled first so the tick cannot fire again while the next form opens.
        CloseTimer.Enabled = False
        GotoNextForm()
    End Sub

    ''' <summary>
    ''' Like the other click handlers, it leads straight to GotoNextForm.
    ''' </summary>
    Private Sub ApplicationTitle_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        GotoNextForm()
    End Sub

    Private Sub Copyright_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        GotoNextForm()
    End Sub

    Private Sub VersionLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles VersionLabel.Click
        GotoNextForm()
    End Sub

    Private Sub FadeTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FadeTimer.Tick
        ' Each tick adds 0.025, so going from 0 to fully opaque takes 40 ticks, after which the
        ' timer stops itself.
        Me.Opacity = Me.Opacity + 0.025
        If Me.Opacity >= 1 Then
            FadeTimer.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Clicking the logo skips the rest of the splash delay.
    ''' </summary>
    Private Sub LogoPictureBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LogoPictureBox.Click
        GotoNextForm()
    End Sub
#End Region

End Class
