''' <summary>
''' Shown before fish data is transferred. Continue stores the checkbox state and opens
''' PhotometerForm; Cancel only closes.
''' </summary>
Public Class WarningForm

    ' Description
    ' Dialogfenster zum Launch des IRIMconnect Anhangs, um Fischdaten zu überspielen
    ' 
    ' Subroutines:
    ' - Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    ' - Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    ' - Private Sub CancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton.Click
    ' - Private Sub ContinueButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContinueButton.Click
    ' - Private Sub WarningForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    ' 
    ' Status    checked (language support)

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes without saving the checkbox state and without opening the transfer form.
    ''' </summary>
    Private Sub CancelButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        ' Description
        ' Button Cancel: Fenster schliessen
        '
        ' Parameters
        ' nil
        '
        ' Calls
        ' nil
        '
        ' Called from
        ' application 
        '
        ' Status    checked

        Me.Close()
    End Sub

    Private Sub ContinueButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContinueButton.Click
        ' Description
        ' Button "Continue": Wenn auf "Continue" dann darf Einstellung (Aufrufdialog nicht immer zeigen) gespeichert werden (Checkbox)
        '
        ' Parameters
        ' nil
        '
        ' Calls
        ' nil
        '
        ' Called from
        ' application 
        '
        ' Status    checked (language support), 09.10.

        If DoNotShowCheckBox.Checked Then
            ' Either branch sets ShowHeaderRow to the checkbox state and writes the options
            ' as record 1 of file number 6, which must already be open or FilePut throws.
            PoolSettings.CurrentOptions.ShowHeaderRow = True
            FilePut(6, PoolSettings.CurrentOptions, 1)
        Else
            If Not DoNotShowCheckBox.Checked Then
                PoolSettings.CurrentOptions.ShowHeaderRow = False
                FilePut(6, PoolSettings.CurrentOptions, 1)
            End If
        End If

        Me.Close()

        ' Lets pending messages, including this form's close, be processed before the transfer
        ' form is shown.
        System.Windows.Forms.Application.DoEvents()

        ' Zugehörigkeit zu MdiParent holen, sonst wird das Fenster hinter Hauptprogramm angezeigt
        PhotometerForm.MdiParent = My.Forms.MainForm3
        PhotometerForm.Show()
        PhotometerForm.Select()

        ' If the transfer form's message contains the T0751 or T0752 text, the cursors stay
        ' unchanged; otherwise both show the wait cursor.
        If InStr(PhotometerForm.StatusLabel.Text, Utilities.GetLocalizedString("T0751")) > 0 Or InStr(PhotometerForm.StatusLabel.Text, Utilities.GetLocalizedString("T0752")) > 0 Then
        Else
            PhotometerForm.Cursor = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor
        End If
    End Sub

    Private Sub WarningForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Description
        ' Fenster Laden: Eigenschaften setzen
        '
        ' Parameters
        ' nil
        '
        ' Calls
        ' nil
        '
        ' Called from
        ' application 
        '
        ' Status    checked (language support), 09.10.09

        Dim hohe, xPosition, yPosition, breite As Integer
        Dim TitleBarHeight As Integer

        ' Example: Height 240, ClientSize.Height 210 and a caption of 22 give a frame of (240 -
        ' 210 - 22) / 2 = 4, so yPosition = 22 + 8 = 30.
        TitleBarHeight = Utilities.GetCaptionHeight()
        breite = Me.Width
        hohe = Me.Height
        xPosition = (breite - Me.ClientSize.Width) / 2
        yPosition = (hohe - Me.ClientSize.Height - TitleBarHeight) / 2
        yPosition = TitleBarHeight + 2 * yPosition
        xPosition = 2 * (xPosition)
        ' The label's left margin is repeated on the right: 356 + 18 + the side frames.
        breite = Me.WarningLabel.Width + 2 * Me.WarningLabel.Left + xPosition
        ' 174 + 34.5 + 30 = 238.5, which the Integer assignment rounds half to even, giving 238.
        hohe = Me.ContinueButton.Top + 1.5 * ContinueButton.Height + yPosition
        Me.Size = New Size(breite, hohe)

        ContinueButton.Text = Utilities.GetLocalizedString("X040")
        CancelButton.Text = Utilities.GetLocalizedString("X015")
        WarningLabel.Text = Utilities.GetLocalizedString("T0731") & vbCrLf & vbCrLf & Utilities.GetLocalizedString("T0732")
        DoNotShowCheckBox.Text = Utilities.GetLocalizedString("T0733")

        ' Continue starts with focus, so Enter or Space runs it.
        ContinueButton.Select()
    End Sub


End Class
