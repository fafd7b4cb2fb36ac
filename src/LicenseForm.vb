Imports System.Drawing.Printing

Partial Public Class LicenseForm
    ' Description
    ' Informationfenster zur Lizenzinfo, welche gedruckt und als rtf-Dokument abgespeichert werden kann
    ' 
    ' Subroutines:
    ' - Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
    ' - Private Sub LicenseForm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
    ' - Private Sub LicenseForm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
    ' - Private Sub LicenseForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    ' - Private Sub DocumentToPrint_BeginPrint(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintEventArgs) Handles DocumentToPrint.BeginPrint
    ' - Private Sub DocumentToPrint_PrintPage(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs) Handles DocumentToPrint.PrintPage
    ' - Private Sub PrintButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintButton.Click
    ' - Private Sub CopyButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CopyButton.Click
    ' - Private Sub SaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click
    ' 
    ' Status    checked (language support)

    Private printPosition As Integer
    ''' <summary>
    ''' Printing uses this separate box, which is loaded with the same RTF as LicenseText in Load,
    ''' so the printed text matches the displayed text.
    ''' </summary>
    Private rtbPrint As New PrintUtilities.PrintableRichTextBox()

    ''' <summary>
    ''' Only closes the form; the Deactivate handler restores the main window's DataManagement menu.
    ''' </summary>
    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        CloseButton.Click
        ' Description
        ' Button CloseButton: Fenster schliessen
        '
        ' Parameters
        ' nil
        '
        ' Calls
        ' nil
        '
        ' Called from
        ' nil
        '
        ' Status    checked (language support)

        Close()
    End Sub

    ' Einbindung der Lizenz-info

    Private Sub LicenseForm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Description
        ' Menü Datenverwaltung im Hauptfenster deaktivieren
        '
        ' Parameters
        ' nil
        '
        ' Calls
        ' nil
        '
        ' Called from
        ' MDIform Event 
        '
        ' Status    checked 

        My.Forms.MainForm3.MainToolStrip.Enabled = False

    End Sub

    ''' <summary>
    ''' Counterpart of Activated: DataManagement is disabled only while this form is the active one
    ''' and is re-enabled when focus leaves it.
    ''' </summary>
    Private Sub LicenseForm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        ' Description

        ' Parameters
        ' nil
        '
        ' Calls
        ' nil
        '
        ' Called from
        ' MDIform Event 
        '
        ' Status    checked 

        My.Forms.MainForm3.MainToolStrip.Enabled = True
    End Sub

    ' Window Informationsfenster zur Lizenzinfo auf die Windowsoberfläche
    ' zeigen
    Private Sub LicenseForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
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

        Dim formWidth As Integer
        Dim borderWidth As Integer
        Dim rtfText As String
        Dim filePath As String
        Dim newHeight As Integer
        Dim newWidth As Integer
        Dim frameWidth As Integer

        ' The size is derived from the controls rather than the designer ClientSize. Example:
        ' Width 532 with ClientSize.Width 526 gives a border of 3 and a frame of 6, so newWidth =
        ' 524 + 0 + 6 = 530.
        formWidth = Me.Width
        ' "/" returns a Double, and the assignment rounds half to even, so an odd difference of 7
        ' gives a border of 4.
        borderWidth = (formWidth - Me.ClientSize.Width) / 2
        frameWidth = 2 * borderWidth
        newWidth = LicenseText.Width + LicenseText.Left + frameWidth
        ' The height ends half a button below the close button. Example: Top 267 and Height 22
        ' give 267 + 33 = 300.
        newHeight = CloseButton.Top + 1.5 * CloseButton.Height
        Me.Size = New Size(newWidth, newHeight)

        ' Button Position
        Toolbar.Top = LicenseText.Top + LicenseText.Height + 3

        ' Button & Tooltips text
        CloseButton.Text = Utilities.GetLocalizedString("X060")  ' = "Close"
        CopyButton.ToolTipText = Utilities.GetLocalizedString("T1120") ' = "Copies the selected text to the clipboard"
        PrintButton.ToolTipText = Utilities.GetLocalizedString("T1119") ' = "Print"
        SaveButton.ToolTipText = Utilities.GetLocalizedString("T1121") ' = "Save text as file"

        ' Label to display license text
        rtfText = ""
        Try
            ' US English and every language not listed use ResourceName23; UK English uses
            ' ResourceName22 and German uses ResourceName21. SaveButton_Click repeats this choice
            ' and must be changed with it.
            If PoolSettings.SecondaryProfile.Language = PoolSettings.Language.English_US Then
                filePath = Utilities.ReadFileText(Application.StartupPath & "\" & PoolSettings.ResourceName23)
            ElseIf PoolSettings.SecondaryProfile.Language = PoolSettings.Language.English_UK Then
                filePath = Utilities.ReadFileText(Application.StartupPath & "\" & PoolSettings.ResourceName22)
            ElseIf PoolSettings.SecondaryProfile.Language = PoolSettings.Language.German Then
                filePath = Utilities.ReadFileText(Application.StartupPath & "\" & PoolSettings.ResourceName21)
            Else
                filePath = Utilities.ReadFileText(Application.StartupPath & "\" & PoolSettings.ResourceName23)
            End If

            ' filePath holds the text returned by ReadFileText, which is decoded here into the RTF
            ' shown and printed.
            rtfText = Utilities.SafeDecodeBase64(filePath)
            LicenseText.Rtf = rtfText
            rtbPrint.Rtf = rtfText
        Catch
            LicenseText.Clear()
            MessageBox.Show(Utilities.GetLocalizedString("M332"))
        End Try


    End Sub

    ' Printing

    Private Sub DocumentToPrint_BeginPrint(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintEventArgs) Handles _
        DocumentToPrint.BeginPrint
        ' Description
        ' -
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

        printPosition = 0
    End Sub

    ''' <summary>
    ''' Each page continues from printPosition, and BeginPrint resets it to 0, so every print job
    ''' starts at the first character.
    ''' </summary>
    Private Sub DocumentToPrint_PrintPage(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs) Handles _
        DocumentToPrint.PrintPage
        ' Description
        ' Printing the data content of the license text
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

        printPosition = rtbPrint.PrintPage(printPosition, rtbPrint.TextLength, ev)

        ' Pages are requested until the returned position reaches the end of the text. Empty text
        ' prints one page.
        If printPosition < rtbPrint.TextLength Then
            ev.HasMorePages = True
        Else
            ev.HasMorePages = False
        End If
    End Sub

    Private Sub PrintButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        PrintButton.Click
        ' Description
        ' Methode PrintDialog-Box zu verknüpfen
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

        Try
            ' The dialog's printer settings are applied only on OK; cancelling prints nothing.
            If PrintOptions.ShowDialog() = Windows.Forms.DialogResult.OK Then
                DocumentToPrint.PrinterSettings = PrintOptions.PrinterSettings
                DocumentToPrint.Print()
            End If
        Catch ex As Exception
            ' Printing errors, such as a missing printer, are reported with caption M233 instead
            ' of propagating.
            MessageBox.Show(ex.Message, Utilities.GetLocalizedString("M233"))
        End Try
    End Sub

    Private Sub CopyButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        CopyButton.Click
        ' Description
        ' Kopieren der Lizenzvereinbarung in die Zwischenablage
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

        Dim dataObj As New DataObject()

        ' Copies the whole document in RTF, not just the current selection.
        dataObj.SetData(DataFormats.Rtf, LicenseText.Rtf)
        Clipboard.SetDataObject(dataObj)
    End Sub

    ''' <summary>
    ''' Saves the decoded resource file content, not LicenseText.Rtf, using the same language choice
    ''' as LicenseForm_Load.
    ''' </summary>
    Private Sub SaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        SaveButton.Click
        ' Description
        ' Methode Speichern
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

        Dim filePath As String
        Dim fileContent As Object

        Try
            If PoolSettings.SecondaryProfile.Language = PoolSettings.Language.English_US Then
                filePath = Utilities.ReadFileText(Application.StartupPath & "\" & PoolSettings.ResourceName23)
            ElseIf PoolSettings.SecondaryProfile.Language = PoolSettings.Language.English_UK Then
                filePath = Utilities.ReadFileText(Application.StartupPath & "\" & PoolSettings.ResourceName22)
            ElseIf PoolSettings.SecondaryProfile.Language = PoolSettings.Language.German Then
                filePath = Utilities.ReadFileText(Application.StartupPath & "\" & PoolSettings.ResourceName21)
            Else
                filePath = Utilities.ReadFileText(Application.StartupPath & "\" & PoolSettings.ResourceName23)
            End If
        Catch
            ' A read failure aborts before the save dialog is shown.
            MessageBox.Show(Utilities.GetLocalizedString("M332"))
            Exit Sub
        End Try

        fileContent = Utilities.SafeDecodeBase64(filePath)

        With SaveDialog
            .OverwritePrompt = True
            ' The suggested name is ProductName, then SpaceText, then "EULA.rtf".
            .FileName = Application.ProductName & PoolSettings.SpaceText & "EULA" & ".rtf"
            .AddExtension = True
            .Filter = "Rich Text (*.rtf)|*.rtf"

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Try
                    ' The filter has a single entry, so index 1 is the only one the dialog can
                    ' return.
                    If .FilterIndex = 1 Then
                        ' Mid is 1-based, so it takes the last four characters. Example: "a.rtf"
                        ' has length 5 and yields ".rtf". The check ignores case, and names of
                        ' three characters or fewer are kept unchanged.
                        If .FileName.Length > 3 Then
                            If Mid(.FileName, .FileName.Length - 3, 4).ToLower <> ".rtf" Then
                                .FileName = .FileName & ".rtf"
                            End If
                        End If
                        Utilities.WriteFileText(fileContent, .FileName, "")
                    End If
                Catch ex As Exception
                    ' Write errors are reported with caption M234.
                    MessageBox.Show(ex.Message, Utilities.GetLocalizedString("M234"))
                End Try
            End If
        End With
    End Sub

End Class
