''' <summary>
''' Keeps a per-pool memo file named "PM" plus Utilities.BuildCustomerPoolCode of the active
''' customer id and PoolIndex, in the same folder the customer memo uses. Load reads PoolIndex from
''' the PoolSettings.CustomerProfiles entry chosen by MainForm.SecondNumericUpDown2. FormClosing
''' then uses PoolIndex again to rebuild the same file name, so Load must run first. The edit flag
''' here is PoolSettings.IsSaltPool: TextChanged sets it, Load clears it after reading, and closing
''' checks it before writing or deleting.
''' </summary>
Public Class PoolMemoForm
    ''' <summary>
    ''' This is the profile's Number and not the up-down's value. Load and FormClosing must agree on
    ''' it.
    ''' </summary>
    Public PoolIndex As Integer

    Private Sub PoolMemoForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim msFileName As String = "PM" & Utilities.BuildCustomerPoolCode(PoolSettings.ActiveCustomer.CustomerId, PoolIndex) & ".txt"

        ' The file is saved only when the text was edited and is not blank. Whitespace-only text
        ' leaves the existing file in place.
        If PoolMemoText.Text.Trim <> "" And PoolSettings.IsSaltPool Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & PoolSettings.ResourceName31 & "\" & msFileName, PoolMemoText.Text, False)
        ElseIf PoolMemoText.Text = "" And PoolSettings.IsSaltPool Then
            Try
                ' Deleting a file that does not exist throws; the empty Catch lets closing
                ' continue.
                Kill(Application.StartupPath & PoolSettings.ResourceName31 & "\" & msFileName)
            Catch
            End Try
        End If
        PoolSettings.IsSaltPool = False
    End Sub

    Private Sub PoolMemoForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If PoolSettings.IsDirty = True Then
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.AutoSize = True
        End If
        Dim nWidth As Integer
        Dim nHeight As Integer
        Dim nBottom As Integer
        Dim nRight As Integer
        Dim msFileName As String
        Dim nFormTitleHeight As Integer = Utilities.GetCaptionHeight()
        ''---------------------------------------------------------------------------------------------
        nWidth = (Me.Width - Me.ClientSize.Width) / 2
        nHeight = (Me.Height - Me.ClientSize.Height - nFormTitleHeight) / 2
        nBottom = nFormTitleHeight + nHeight * 2
        nRight = nWidth * 2

        ' Same fit as the customer memo form: with PoolMemoText.Top 10, Height 280, caption 24 and
        ' an 8-pixel bottom border, nBottom = 20 + 280 + 40 = 340.
        nRight = PoolMemoText.Left * 2 + PoolMemoText.Width + nRight
        nBottom = PoolMemoText.Top * 2 + PoolMemoText.Height + nBottom

        Me.Size = New System.Drawing.Size(nRight, nBottom)
        '-----------------------------------------------------------------------------------------------------
        PoolIndex = PoolSettings.CustomerProfiles(MainForm.SecondNumericUpDown2.Value).Number
        msFileName = "PM" & Utilities.BuildCustomerPoolCode(PoolSettings.ActiveCustomer.CustomerId, PoolIndex) & ".txt"
        Try
            PoolMemoText.Text = My.Computer.FileSystem.ReadAllText(Application.StartupPath & PoolSettings.ResourceName31 & "\" & msFileName)
        Catch
        End Try

        ' Reading the file into PoolMemoText fired TextChanged. Resetting here keeps an unedited
        ' memo from being rewritten on close.
        PoolSettings.IsSaltPool = False
    End Sub

    Private Sub PoolMemoText_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PoolMemoText.TextChanged
        PoolSettings.IsSaltPool = True
    End Sub
End Class
