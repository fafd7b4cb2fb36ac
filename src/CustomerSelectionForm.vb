''' <summary>
''' Lets the user tick customers in a list and hands their ids to the print options dialog. On load
''' it sizes the form around the list and the print button, sets localized captions and fills the
''' list from the customer records file. Every list item ends with the customer id inside " [" and
''' "]". The print handler parses that id back out of each ticked item and stores it in
''' PoolSettings.TestDays, with the count in PoolSettings.TestInterval, before opening
''' CustomerPrintOptionsDialog.
''' </summary>
Public Class CustomerSelectionForm

    ''' <summary>
    ''' Reads records 1 through the stored customer count from file number 7, which must already be
    ''' open, and adds one item per record not skipped below.
    ''' </summary>
    Private Sub FillCheckedListBoxCustomer()
        Dim CustomerCount As Integer
        Dim CurrentCustomerNumber As Integer
        Dim CustomerRecord As PoolSettings.CustomerRecord

        CustomerList.Items.Clear()

        CustomerCount = CInt(PoolSettings.CurrentCounters.CustomerCount)

        For CurrentCustomerNumber = 1 To CustomerCount
            FileGet(7, CustomerRecord, CurrentCustomerNumber)

            ' Records whose IsActive is True are left out of the list.
            If CustomerRecord.IsActive = True Then
                Continue For
            End If

            ' The item text is Street2 followed by " - ", or a single space if Street2 is empty,
            ' then whichever of Phone2 and Mobile are non-empty. When both are empty, the ElseIf
            ' on Phone2 matches and the item holds only the space and the id.
            If (CustomerRecord.Phone2 <> "") And (CustomerRecord.Mobile <> "") Then
                If CustomerRecord.Street2 <> "" Then
                    CustomerList.Items.Add(CustomerRecord.Street2 & " - " & CustomerRecord.Phone2 & " " & CustomerRecord.Mobile & " [" & CustomerRecord.CustomerId & "]")
                Else
                    CustomerList.Items.Add(" " & CustomerRecord.Phone2 & " " & CustomerRecord.Mobile & " [" & CustomerRecord.CustomerId & "]")
                End If
            ElseIf CustomerRecord.Phone2 = "" Then
                If CustomerRecord.Street2 <> "" Then
                    CustomerList.Items.Add(CustomerRecord.Street2 & " - " & CustomerRecord.Mobile & " [" & CustomerRecord.CustomerId & "]")
                Else
                    CustomerList.Items.Add(" " & CustomerRecord.Mobile & " [" & CustomerRecord.CustomerId & "]")
                End If
            ElseIf CustomerRecord.Mobile = "" Then
                If CustomerRecord.Street2 <> "" Then
                    CustomerList.Items.Add(CustomerRecord.Street2 & " - " & CustomerRecord.Phone2 & " [" & CustomerRecord.CustomerId & "]")
                Else
                    CustomerList.Items.Add(" " & CustomerRecord.Phone2 & " [" & CustomerRecord.CustomerId & "]")
                End If
            End If
        Next


    End Sub


    Private Sub CustomerSelectionForm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Dim FormHeight As Integer
        Dim FormWidth As Integer
        Dim TitleBarHeight As Integer
        Dim ButtonYPos As Integer
        Dim XOffset As Integer
        Dim YOffset As Integer
        Dim ListBoxPositionX As Integer

        Dim ClientX, ClientY As Integer
        Dim XTitleBarHeight As Integer

        XTitleBarHeight = Utilities.GetCaptionHeight()

        FormWidth = Me.Width
        FormHeight = Me.Height
        ClientX = Me.ClientSize.Width
        ClientY = Me.ClientSize.Height

        ' Half the difference between outer and client size gives the frame thickness per side;
        ' for example, Width 300 and client width 284 give XOffset 8. The vertical case also
        ' subtracts the caption height.
        XOffset = (FormWidth - ClientX) / 2
        YOffset = (FormHeight - ClientY - XTitleBarHeight) / 2

        TitleBarHeight = XTitleBarHeight + 2 * YOffset

        ListBoxPositionX = 2 * XOffset

        ' This value becomes the whole form height, leaving half a button height of margin below
        ' PrintButton plus the frame and caption.
        ButtonYPos = PrintButton.Top + 1.5 * PrintButton.Height + TitleBarHeight

        Me.Size = New Size(2 * CustomerList.Left + CustomerList.Width + ListBoxPositionX, ButtonYPos)

        Me.Text = Utilities.GetLocalizedString("T0791", New Object() {})
        CancelButton.Text = Utilities.GetLocalizedString("X015", New Object() {})
        PrintButton.Text = Utilities.GetLocalizedString("X040", New Object() {})
        SelectLabel.Text = Utilities.GetLocalizedString("T0792", New Object() {})

        Call FillCheckedListBoxCustomer()

    End Sub

    Private Sub PrintButton_Click(sender As System.Object, e As System.EventArgs) Handles PrintButton.Click

        Dim X As Integer
        Dim XStartBracketPos, XEndBracketPos As Integer
        Dim XIDString As String

        ' Clears the previous selection. Index 0 of TestDays is never filled, so ids occupy
        ' indexes 1 to TestInterval.
        ReDim PoolSettings.TestDays(0)
        PoolSettings.TestInterval = 0

        For X = 0 To CustomerList.Items.Count - 1
            If CustomerList.GetItemCheckState(X) = CheckState.Checked Then

                PoolSettings.TestInterval = PoolSettings.TestInterval + 1
                ReDim Preserve PoolSettings.TestDays(PoolSettings.TestInterval)

                ' For the item " 555 [42]", " [" is found at 5 and "]" at 9, so Mid starts at 7
                ' and takes 2 characters, yielding "42".
                XStartBracketPos = InStr(CStr(CustomerList.Items(X)), " [")
                XEndBracketPos = InStr(CStr(CustomerList.Items(X)), "]")

                XIDString = Mid(CStr(CustomerList.Items(X)), XStartBracketPos + 2, XEndBracketPos - (XStartBracketPos + 2))
                PoolSettings.TestDays(PoolSettings.TestInterval) = CInt(XIDString)


            End If
        Next

        ' If no items are ticked, the handler closes open forms and shows a message instead of
        ' opening the dialog.
        If PoolSettings.TestInterval = 0 Then
            Call Utilities.CloseOpenForms()
            MessageBox.Show(Utilities.GetLocalizedString("M139", New Object() {}), Utilities.GetLocalizedString("M140", New Object() {}), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        My.Forms.CustomerPrintOptionsDialog.Show()
        ' Centers the already shown dialog over MainForm3 and keeps it on top; this form then
        ' closes.
        My.Forms.CustomerPrintOptionsDialog.Left = (My.Forms.MainForm3.Left + (My.Forms.MainForm3.Width / 2)) - (My.Forms.CustomerPrintOptionsDialog.Width / 2)
        My.Forms.CustomerPrintOptionsDialog.Top = (My.Forms.MainForm3.Top + (My.Forms.MainForm3.Height / 2)) - (My.Forms.CustomerPrintOptionsDialog.Height / 2)
        My.Forms.CustomerPrintOptionsDialog.TopMost = True

        Call Me.Close()

    End Sub

    Private Sub CancelButton_Click(sender As System.Object, e As System.EventArgs) Handles CancelButton.Click
        Call Me.Close()
    End Sub
End Class
