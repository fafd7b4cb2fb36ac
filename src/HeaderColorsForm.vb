''' <summary>
''' Lets the user choose which header items are switched on, using the flags in
''' PoolSettings.CurrentOptions.HeaderInfo. On load, the form sizes itself, sets localized captions
''' and copies each flag into its check box. Button1 copies the boxes back into the flags, writes
''' the options to file 6, closes the form and asks the main form to reset its agency text. Button2
''' closes without copying anything, so edits are dropped. The select-all box checks or clears all
''' eleven item boxes at once.
''' </summary>
Public Class HeaderColorsForm

    ''' <summary>
    ''' Used by the select-all handler; it sets only the eleven item boxes and never the select-all
    ''' box, so it cannot retrigger that handler.
    ''' </summary>
    Private Sub EnableAllCheckBoxes()
        CompanyCheckBox.Checked = True
        SloganCheckBox.Checked = True
        StreetCheckBox.Checked = True
        CityCheckBox.Checked = True
        StateCheckBox.Checked = True
        PhoneCheckBox.Checked = True
        CellPhoneCheckBox.Checked = True
        FaxCheckBox.Checked = True
        EMailCheckBox.Checked = True
        WebSiteCheckBox.Checked = True
        MessageTextCheckBox.Checked = True
    End Sub

    Private Sub DisableAllCheckBoxes()
        CompanyCheckBox.Checked = False
        SloganCheckBox.Checked = False
        StreetCheckBox.Checked = False
        CityCheckBox.Checked = False
        StateCheckBox.Checked = False
        PhoneCheckBox.Checked = False
        CellPhoneCheckBox.Checked = False
        FaxCheckBox.Checked = False
        EMailCheckBox.Checked = False
        WebSiteCheckBox.Checked = False
        MessageTextCheckBox.Checked = False
    End Sub

    ''' <summary>
    ''' Sizing relies on integer conversion of the Double results of "/" and "1.5 *", which rounds
    ''' rather than truncates.
    ''' </summary>
    Private Sub HeaderColorsForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim nTop, ThisHeight, ThisWidth As Integer
        Dim h As Integer = Utilities.GetCaptionHeight()
        Dim w As Integer = Me.Width
        Dim lMargin, tMargin As Integer
        Dim RHS As Integer

        ' The border width is half the difference between the outer and client widths. For
        ' example, a width of 316 with a client width of 300 gives 8.
        lMargin = (w - Me.ClientSize.Width) / 2
        ' The caption height is taken out first, so tMargin is only the frame. For example, (339 -
        ' 300 - 23) / 2 = 8.
        tMargin = (Me.Height - Me.ClientSize.Height - h) / 2

        ThisHeight = (tMargin * 2) + h
        RHS = lMargin * 2
        ' The width keeps HeaderLabel's left gap on both sides plus both borders. For example, a
        ' Left of 12 and a Width of 200 give 24 + 200 + 16 = 240.
        ThisWidth = (HeaderLabel.Left * 2) + HeaderLabel.Width + RHS

        ' The height ends half a button below Button1, plus the caption and frame.
        nTop = Button1.Top + (1.5 * Button1.Height) + ThisHeight
        Me.Size = New Size(ThisWidth, nTop)

        HeaderLabel.Text = Utilities.GetLocalizedString("T0701")

        Button1.Text = Utilities.GetLocalizedString("X037")
        Button2.Text = Utilities.GetLocalizedString("X015")

        CompanyCheckBox.Text = Utilities.GetLocalizedString("T0702")
        SloganCheckBox.Text = Utilities.GetLocalizedString("T0490")
        StreetCheckBox.Text = Utilities.GetLocalizedString("T0491")
        CityCheckBox.Text = Utilities.GetLocalizedString("T0492")
        StateCheckBox.Text = Utilities.GetLocalizedString("T0703")
        PhoneCheckBox.Text = Utilities.GetLocalizedString("T0704")
        CellPhoneCheckBox.Text = Utilities.GetLocalizedString("T0705")
        FaxCheckBox.Text = Utilities.GetLocalizedString("T0706")
        EMailCheckBox.Text = Utilities.GetLocalizedString("T0636")
        WebSiteCheckBox.Text = Utilities.GetLocalizedString("T0638")
        MessageTextCheckBox.Text = Utilities.GetLocalizedString("T0707")

        SelectAllCheckBox.Text = Utilities.GetLocalizedString("X038")

        ' The select-all box is not synced here, so it keeps its designer state whatever these
        ' flags are.
        CompanyCheckBox.Checked = PoolSettings.CurrentOptions.HeaderInfo.Company
        SloganCheckBox.Checked = PoolSettings.CurrentOptions.HeaderInfo.Slogan
        StreetCheckBox.Checked = PoolSettings.CurrentOptions.HeaderInfo.Street
        CityCheckBox.Checked = PoolSettings.CurrentOptions.HeaderInfo.City
        StateCheckBox.Checked = PoolSettings.CurrentOptions.HeaderInfo.State
        PhoneCheckBox.Checked = PoolSettings.CurrentOptions.HeaderInfo.Phone
        CellPhoneCheckBox.Checked = PoolSettings.CurrentOptions.HeaderInfo.CellPhone
        FaxCheckBox.Checked = PoolSettings.CurrentOptions.HeaderInfo.Fax
        EMailCheckBox.Checked = PoolSettings.CurrentOptions.HeaderInfo.eMail
        WebSiteCheckBox.Checked = PoolSettings.CurrentOptions.HeaderInfo.WebSite
        MessageTextCheckBox.Checked = PoolSettings.CurrentOptions.HeaderInfo.MessageText

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only this handler writes the check boxes back into the shared options.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        PoolSettings.CurrentOptions.HeaderInfo.Company = CompanyCheckBox.Checked
        PoolSettings.CurrentOptions.HeaderInfo.Slogan = SloganCheckBox.Checked
        PoolSettings.CurrentOptions.HeaderInfo.Street = StreetCheckBox.Checked
        PoolSettings.CurrentOptions.HeaderInfo.City = CityCheckBox.Checked
        PoolSettings.CurrentOptions.HeaderInfo.State = StateCheckBox.Checked
        PoolSettings.CurrentOptions.HeaderInfo.Phone = PhoneCheckBox.Checked
        PoolSettings.CurrentOptions.HeaderInfo.CellPhone = CellPhoneCheckBox.Checked
        PoolSettings.CurrentOptions.HeaderInfo.Fax = FaxCheckBox.Checked
        PoolSettings.CurrentOptions.HeaderInfo.eMail = EMailCheckBox.Checked
        PoolSettings.CurrentOptions.HeaderInfo.WebSite = WebSiteCheckBox.Checked
        PoolSettings.CurrentOptions.HeaderInfo.MessageText = MessageTextCheckBox.Checked

        ' FilePut stores the whole options structure as record 1 of file number 6, replacing the
        ' earlier record. It needs that file number to be open already.
        FilePut(6, PoolSettings.CurrentOptions, 1)
        Me.Close()

        ' Close does not end this handler, so the main form is still updated after the dialog has
        ' closed.
        App.Forms.MainForm2.ResetAgencyInfoText()

    End Sub

    ''' <summary>
    ''' Unchecking this box clears every item box, including those that were loaded as checked.
    ''' </summary>
    Private Sub SelectAllCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SelectAllCheckBox.CheckedChanged
        If SelectAllCheckBox.Checked Then
            SelectAllCheckBox.Text = Utilities.GetLocalizedString("X039")
            EnableAllCheckBoxes()
        ElseIf Not SelectAllCheckBox.Checked Then
            SelectAllCheckBox.Text = Utilities.GetLocalizedString("X038")
            DisableAllCheckBoxes()
        End If
    End Sub
End Class
