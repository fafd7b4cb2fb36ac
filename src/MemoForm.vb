''' <summary>
''' Keeps a memo for the active customer in a text file named "CM" plus the customer id, in the
''' folder formed by Application.StartupPath plus PoolSettings.ResourceName31. Load sizes the form
''' around MemoText, reads the file and clears the shared PoolSettings.MemoChanged flag. Typing sets
''' that flag, and on close the flag decides whether the file is rewritten or deleted.
''' </summary>
Public Class MemoForm

    Private Sub MemoForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim msFileName As String = "CM" & PoolSettings.ActiveCustomer.CustomerId & ".txt"

        ' The file is written only for edited, non-blank text; whitespace-only text matches
        ' neither branch, so the file stays as it was.
        If MemoText.Text.Trim <> "" And PoolSettings.MemoChanged Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & PoolSettings.ResourceName31 & "\" & msFileName, MemoText.Text, False)
        ElseIf MemoText.Text = "" And PoolSettings.MemoChanged Then
            Try
                ' A missing file or a failed delete is ignored, so closing still goes ahead.
                Kill(Application.StartupPath & PoolSettings.ResourceName31 & "\" & msFileName)
            Catch
            End Try
        End If
        PoolSettings.MemoChanged = False
    End Sub

    Private Sub MemoForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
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

        ' MemoText.Left is counted twice so the right margin mirrors the left: with Left 12 and
        ' Width 260, nRight = 24 + 260 + 16 = 300.
        nRight = MemoText.Left * 2 + MemoText.Width + nRight
        nBottom = MemoText.Top * 2 + MemoText.Height + nBottom

        Me.Size = New System.Drawing.Size(nRight, nBottom)
        '-----------------------------------------------------------------------------------------------------
        msFileName = "CM" & PoolSettings.ActiveCustomer.CustomerId & ".txt"
        Try
            ' If the file is absent or unreadable, the exception is swallowed and MemoText keeps
            ' its existing text.
            MemoText.Text = My.Computer.FileSystem.ReadAllText(Application.StartupPath & PoolSettings.ResourceName31 & "\" & msFileName)
        Catch
        End Try

        ' Setting MemoText.Text above raises TextChanged, which sets the flag. Clearing it here
        ' means that opening and closing the form without typing leaves the file untouched.
        PoolSettings.MemoChanged = False

    End Sub

    Private Sub MemoText_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MemoText.TextChanged
        PoolSettings.MemoChanged = True
    End Sub
End Class
