''' <summary>
''' Keeps the picture boxes created for the table screen in creation order, so a box's Tag (its
''' 1-based position) can be turned back into a row index.
''' </summary>
Public Class PictureBoxCollection
    Inherits CollectionBase

    Private ReadOnly _form As Form
    ''' Create a new PictureBoxCollection within the context of the form
    ''' passed as "host".
    Public Sub New(ByVal host As Form)
        ' preserve a reference to the form on which pictureboxes
        ' will be placed 
        _form = host
    End Sub
    ''' <summary>
    ''' Plain bordered box with no image and no click handler, unlike the AddStepPicture methods.
    ''' </summary>
    Public Function AddPictureBox(ByVal TopInt As Integer, ByVal LeftInt As Integer, ByVal WidthInt As Integer, ByVal HeightInt As Integer) As PictureBox

        Dim p As New PictureBox 'Add the new PictureBox to our list.
        List.Add(p) ' Add the new PictureBox to our Form.
        _form.Controls.Add(p)
        ' Setting Parent after the Add moves the box into ActivePanel's controls, so that panel
        ' shows it.
        p.Parent = App.Forms.MainForm2.ActivePanel

        p.Top = TopInt
        p.Left = LeftInt
        p.Width = WidthInt
        p.Height = HeightInt

        p.BorderStyle = BorderStyle.Fixed3D

        ' Tag is set after List.Add, so it is the 1-based position across every box in this
        ' collection. The first box gets Tag 1, and its click handler reads row 0.
        p.Tag = Count
        Return p ' let the caller send back the new picturebox
    End Function
    ''' <summary>
    ''' Help picture wired to OnPictureOneClicked. Each AddStepPicture method pairs its box with the
    ''' handler for that chemical.
    ''' </summary>
    Public Function AddStepPictureOne(ByVal TopInt As Integer, ByVal LeftInt As Integer, ByVal WidthInt As Integer, ByVal HeightInt As Integer) As PictureBox

        Dim p As New PictureBox 'Add the new PictureBox to our list.
        AddHandler p.Click, New EventHandler(AddressOf OnPictureOneClicked)

        List.Add(p) ' Add the new PictureBox to our Form.
        _form.Controls.Add(p)
        p.Parent = App.Forms.MainForm2.ActivePanel
        p.Image = PoolSettings.HelpImage
        ' Stretches the help image to whatever width and height the caller passes.
        p.SizeMode = PictureBoxSizeMode.StretchImage

        p.Top = TopInt
        p.Left = LeftInt
        p.Width = WidthInt
        p.Height = HeightInt


        ' Same 1-based Tag as in AddPictureBox. Tags stay in step with rows only while boxes are
        ' removed from the end.
        p.Tag = Count

        Return p ' let the caller send back the new picturebox

    End Function

    Public Function AddStepPictureTwo(ByVal TopInt As Integer, ByVal LeftInt As Integer, ByVal WidthInt As Integer, ByVal HeightInt As Integer) As PictureBox

        Dim p As New PictureBox 'Add the new PictureBox to our list.
        AddHandler p.Click, New EventHandler(AddressOf OnPictureTwoClicked)

        List.Add(p) ' Add the new PictureBox to our Form.
        _form.Controls.Add(p)
        p.Parent = App.Forms.MainForm2.ActivePanel
        p.Image = PoolSettings.HelpImage
        p.SizeMode = PictureBoxSizeMode.StretchImage

        p.Top = TopInt
        p.Left = LeftInt
        p.Width = WidthInt
        p.Height = HeightInt

        p.Tag = Count

        Return p ' let the caller send back the new picturebox

    End Function
    Public Function AddStepPictureThree(ByVal TopInt As Integer, ByVal LeftInt As Integer, ByVal WidthInt As Integer, ByVal HeightInt As Integer) As PictureBox

        Dim p As New PictureBox 'Add the new PictureBox to our list.
        AddHandler p.Click, New EventHandler(AddressOf OnPictureThreeClicked)

        List.Add(p) ' Add the new PictureBox to our Form.
        _form.Controls.Add(p)
        p.Parent = App.Forms.MainForm2.ActivePanel
        p.Image = PoolSettings.HelpImage
        p.SizeMode = PictureBoxSizeMode.StretchImage

        p.Top = TopInt
        p.Left = LeftInt
        p.Width = WidthInt
        p.Height = HeightInt

        p.Tag = Count

        Return p ' let the caller send back the new picturebox

    End Function
    Public Function AddStepPictureFour(ByVal TopInt As Integer, ByVal LeftInt As Integer, ByVal WidthInt As Integer, ByVal HeightInt As Integer) As PictureBox

        Dim p As New PictureBox 'Add the new PictureBox to our list.
        AddHandler p.Click, New EventHandler(AddressOf OnPictureFourClicked)

        List.Add(p) ' Add the new PictureBox to our Form.
        _form.Controls.Add(p)
        p.Parent = App.Forms.MainForm2.ActivePanel
        p.Image = PoolSettings.HelpImage
        p.SizeMode = PictureBoxSizeMode.StretchImage

        p.Top = TopInt
        p.Left = LeftInt
        p.Width = WidthInt
        p.Height = HeightInt

        p.Tag = Count

        Return p ' let the caller send back the new picturebox

    End Function

    Public Function AddStepPictureFive(ByVal TopInt As Integer, ByVal LeftInt As Integer, ByVal WidthInt As Integer, ByVal HeightInt As Integer) As PictureBox

        Dim p As New PictureBox 'Add the new PictureBox to our list.
        AddHandler p.Click, New EventHandler(AddressOf OnPictureFiveClicked)

        List.Add(p) ' Add the new PictureBox to our Form.
        _form.Controls.Add(p)
        p.Parent = App.Forms.MainForm2.ActivePanel
        p.Image = PoolSettings.HelpImage
        p.SizeMode = PictureBoxSizeMode.StretchImage

        p.Top = TopInt
        p.Left = LeftInt
        p.Width = WidthInt
        p.Height = HeightInt

        p.Tag = Count

        Return p ' let the caller send back the new picturebox

    End Function

    Public Function AddStepPictureSix(ByVal TopInt As Integer, ByVal LeftInt As Integer, ByVal WidthInt As Integer, ByVal HeightInt As Integer) As PictureBox

        Dim p As New PictureBox 'Add the new PictureBox to our list.
        AddHandler p.Click, New EventHandler(AddressOf OnPictureSixClicked)

        List.Add(p) ' Add the new PictureBox to our Form.
        _form.Controls.Add(p)
        p.Parent = App.Forms.MainForm2.ActivePanel
        p.Image = PoolSettings.HelpImage
        p.SizeMode = PictureBoxSizeMode.StretchImage

        p.Top = TopInt
        p.Left = LeftInt
        p.Width = WidthInt
        p.Height = HeightInt

        p.Tag = Count

        Return p ' let the caller send back the new picturebox

    End Function


    Public Sub RemoveLastPicture()
        ' Does nothing on an empty collection. Only the last box can go, which keeps the Tags of
        ' the rest matching their positions.
        If Count > 0 Then ' remove the last PictureBox from the list.
            _form.Controls.Remove(Me(Count - 1))
            Me(Count - 1).Dispose()
            List.RemoveAt(Count - 1)
        End If
    End Sub
    Default Public ReadOnly Property Item(ByVal Index As Integer) As PictureBox
        Get
            ' Throws if Index is out of range.
            Return CType(List(Index), PictureBox)
        End Get
    End Property

    ''' <summary>
    ''' Splits the stored text for this row and column 1 into name, hint and unit at the localized
    ''' X051 separator.
    ''' </summary>
    Public Sub OnPictureOneClicked(ByVal sender As Object, ByVal e As EventArgs)
        Dim Index As Integer
        ' The Tag holds a 1-based position, so subtracting 1 gives the 0-based row for BuildRowReport.
        Index = CInt(CType(sender, PictureBox).Tag) - 1
        ' This lookup and the PlaceRowPanel call sit outside the Try, so a failure in them does
        ' not become the notice.
        Dim MyText As String = App.Forms.MainForm2.BuildRowReport(Index, 1)
        App.Forms.MainForm2.PlaceRowPanel(1)
        Dim MyBlank As Integer

        Dim FirstInt As Integer
        ' Slots 1 to 3 are used and slot 0 is left empty, matching the 1-based Mid and InStr.
        Dim MyTemp(3) As String
        Try
            ' InStr returns 0 when the separator is absent. The length MyBlank - 1 then becomes
            ' -1, and Mid throws, so empty, Nothing or separator-free text ends in the Catch.
            MyBlank = InStr(1, MyText, Utilities.GetLocalizedString("X051"), CompareMethod.Binary)
            MyTemp(1) = Mid(MyText, 1, MyBlank - 1)

            ' The +1 skips exactly one character, so the separator must be one character long.
            FirstInt = MyBlank + 1
            MyBlank = InStr(FirstInt, MyText, Utilities.GetLocalizedString("X051"), CompareMethod.Binary)

            ' With no second separator, everything after the first one is the hint, and the unit
            ' box gets Nothing, which shows as empty.
            If MyBlank < 1 Then
                MyTemp(2) = Mid(MyText, FirstInt, MyText.Length - (FirstInt - 1))
            Else
                ' Worked case: a one-character separator at positions 2 and 4 of a 5-character
                ' text gives name = char 1, hint = Mid(text, 3, 1) = char 3, and unit = Mid(text,
                ' 5, 5 - 4) = char 5.
                MyTemp(2) = Mid(MyText, FirstInt, MyBlank - FirstInt)

                FirstInt = MyBlank + 1
                MyTemp(3) = Mid(MyText, FirstInt, MyText.Length - (FirstInt - 1))
            End If
            App.Forms.MainForm2.Label5.Text = MyTemp(1)
            App.Forms.MainForm2.InputTextBox.Text = MyTemp(2)
            App.Forms.MainForm2.OutputTextBox.Text = MyTemp(3)
            App.Forms.MainForm2.RowPanel7.Visible = True

        Catch
            App.Forms.MainForm2.InputTextBox.Text = Utilities.GetLocalizedString("T0900")
            ' Shown on both paths, so it does not indicate a successful split.
            App.Forms.MainForm2.RowPanel7.Visible = True
        End Try
    End Sub

    ''' <summary>
    ''' Same split as OnPictureOneClicked, reading column 2 and passing 2 to PlaceRowPanel.
    ''' </summary>
    Public Sub OnPictureTwoClicked(ByVal sender As Object, ByVal e As EventArgs)
        Dim Index As Integer
        Index = CInt(CType(sender, PictureBox).Tag) - 1
        Dim MyText As String = App.Forms.MainForm2.BuildRowReport(Index, 2)
        App.Forms.MainForm2.PlaceRowPanel(2)
        Dim MyBlank As Integer

        Dim FirstInt As Integer
        Dim MyTemp(3) As String
        Try
            MyBlank = InStr(1, MyText, Utilities.GetLocalizedString("X051"), CompareMethod.Binary)
            MyTemp(1) = Mid(MyText, 1, MyBlank - 1)

            FirstInt = MyBlank + 1
            MyBlank = InStr(FirstInt, MyText, Utilities.GetLocalizedString("X051"), CompareMethod.Binary)

            If MyBlank < 1 Then
                MyTemp(2) = Mid(MyText, FirstInt, MyText.Length - (FirstInt - 1))
            Else
                MyTemp(2) = Mid(MyText, FirstInt, MyBlank - FirstInt)

                FirstInt = MyBlank + 1
                MyTemp(3) = Mid(MyText, FirstInt, MyText.Length - (FirstInt - 1))
            End If
            App.Forms.MainForm2.Label5.Text = MyTemp(1)
            App.Forms.MainForm2.InputTextBox.Text = MyTemp(2)
            App.Forms.MainForm2.OutputTextBox.Text = MyTemp(3)
            App.Forms.MainForm2.RowPanel7.Visible = True

        Catch
            App.Forms.MainForm2.InputTextBox.Text = Utilities.GetLocalizedString("T0900")
            App.Forms.MainForm2.RowPanel7.Visible = True
        End Try

    End Sub

    ''' <summary>
    ''' Same split as OnPictureOneClicked, reading column 3 and passing 3 to PlaceRowPanel.
    ''' </summary>
    Public Sub OnPictureThreeClicked(ByVal sender As Object, ByVal e As EventArgs)
        Dim Index As Integer
        Index = CInt(CType(sender, PictureBox).Tag) - 1
        Dim MyText As String = App.Forms.MainForm2.BuildRowReport(Index, 3)
        App.Forms.MainForm2.PlaceRowPanel(3)
        Dim MyBlank As Integer

        Dim FirstInt As Integer
        Dim MyTemp(3) As String
        Try
            MyBlank = InStr(1, MyText, Utilities.GetLocalizedString("X051"), CompareMethod.Binary)
            MyTemp(1) = Mid(MyText, 1, MyBlank - 1)

            FirstInt = MyBlank + 1
            MyBlank = InStr(FirstInt, MyText, Utilities.GetLocalizedString("X051"), CompareMethod.Binary)

            If MyBlank < 1 Then
                MyTemp(2) = Mid(MyText, FirstInt, MyText.Length - (FirstInt - 1))
            Else
                MyTemp(2) = Mid(MyText, FirstInt, MyBlank - FirstInt)

                FirstInt = MyBlank + 1
                MyTemp(3) = Mid(MyText, FirstInt, MyText.Length - (FirstInt - 1))
            End If
            App.Forms.MainForm2.Label5.Text = MyTemp(1)
            App.Forms.MainForm2.InputTextBox.Text = MyTemp(2)
            App.Forms.MainForm2.OutputTextBox.Text = MyTemp(3)
            App.Forms.MainForm2.RowPanel7.Visible = True

        Catch
            App.Forms.MainForm2.InputTextBox.Text = Utilities.GetLocalizedString("T0900")
            App.Forms.MainForm2.RowPanel7.Visible = True
        End Try
    End Sub

    ''' <summary>
    ''' Same split as OnPictureOneClicked, reading column 4 and passing 4 to PlaceRowPanel.
    ''' </summary>
    Public Sub OnPictureFourClicked(ByVal sender As Object, ByVal e As EventArgs)
        Dim Index As Integer
        Index = CInt(CType(sender, PictureBox).Tag) - 1
        Dim MyText As String = App.Forms.MainForm2.BuildRowReport(Index, 4)
        App.Forms.MainForm2.PlaceRowPanel(4)
        Dim MyBlank As Integer

        Dim FirstInt As Integer
        Dim MyTemp(3) As String
        Try
            MyBlank = InStr(1, MyText, Utilities.GetLocalizedString("X051"), CompareMethod.Binary)
            MyTemp(1) = Mid(MyText, 1, MyBlank - 1)

            FirstInt = MyBlank + 1
            MyBlank = InStr(FirstInt, MyText, Utilities.GetLocalizedString("X051"), CompareMethod.Binary)

            If MyBlank < 1 Then
                MyTemp(2) = Mid(MyText, FirstInt, MyText.Length - (FirstInt - 1))
            Else
                MyTemp(2) = Mid(MyText, FirstInt, MyBlank - FirstInt)

                FirstInt = MyBlank + 1
                MyTemp(3) = Mid(MyText, FirstInt, MyText.Length - (FirstInt - 1))
            End If
            App.Forms.MainForm2.Label5.Text = MyTemp(1)
            App.Forms.MainForm2.InputTextBox.Text = MyTemp(2)
            App.Forms.MainForm2.OutputTextBox.Text = MyTemp(3)
            App.Forms.MainForm2.RowPanel7.Visible = True

        Catch
            App.Forms.MainForm2.InputTextBox.Text = Utilities.GetLocalizedString("T0900")
            App.Forms.MainForm2.RowPanel7.Visible = True
        End Try
    End Sub

    ''' <summary>
    ''' Same split as OnPictureOneClicked, reading column 5 and passing 5 to PlaceRowPanel.
    ''' </summary>
    Public Sub OnPictureFiveClicked(ByVal sender As Object, ByVal e As EventArgs)
        Dim Index As Integer
        Index = CInt(CType(sender, PictureBox).Tag) - 1
        Dim MyText As String = App.Forms.MainForm2.BuildRowReport(Index, 5)
        App.Forms.MainForm2.PlaceRowPanel(5)
        Dim MyBlank As Integer

        Dim FirstInt As Integer
        Dim MyTemp(3) As String
        Try
            MyBlank = InStr(1, MyText, Utilities.GetLocalizedString("X051"), CompareMethod.Binary)
            MyTemp(1) = Mid(MyText, 1, MyBlank - 1)

            FirstInt = MyBlank + 1
            MyBlank = InStr(FirstInt, MyText, Utilities.GetLocalizedString("X051"), CompareMethod.Binary)

            If MyBlank < 1 Then
                MyTemp(2) = Mid(MyText, FirstInt, MyText.Length - (FirstInt - 1))
            Else
                MyTemp(2) = Mid(MyText, FirstInt, MyBlank - FirstInt)

                FirstInt = MyBlank + 1
                MyTemp(3) = Mid(MyText, FirstInt, MyText.Length - (FirstInt - 1))
            End If
            App.Forms.MainForm2.Label5.Text = MyTemp(1)
            App.Forms.MainForm2.InputTextBox.Text = MyTemp(2)
            App.Forms.MainForm2.OutputTextBox.Text = MyTemp(3)
            App.Forms.MainForm2.RowPanel7.Visible = True

        Catch
            App.Forms.MainForm2.InputTextBox.Text = Utilities.GetLocalizedString("T0900")
            App.Forms.MainForm2.RowPanel7.Visible = True
        End Try
    End Sub

    ''' <summary>
    ''' Same split as OnPictureOneClicked, reading column 6 and passing 6 to PlaceRowPanel.
    ''' </summary>
    Public Sub OnPictureSixClicked(ByVal sender As Object, ByVal e As EventArgs)
        Dim Index As Integer
        Index = CInt(CType(sender, PictureBox).Tag) - 1
        Dim MyText As String = App.Forms.MainForm2.BuildRowReport(Index, 6)
        App.Forms.MainForm2.PlaceRowPanel(6)
        Dim MyBlank As Integer

        Dim FirstInt As Integer
        Dim MyTemp(3) As String
        Try
            MyBlank = InStr(1, MyText, Utilities.GetLocalizedString("X051"), CompareMethod.Binary)
            MyTemp(1) = Mid(MyText, 1, MyBlank - 1)

            FirstInt = MyBlank + 1
            MyBlank = InStr(FirstInt, MyText, Utilities.GetLocalizedString("X051"), CompareMethod.Binary)

            If MyBlank < 1 Then
                MyTemp(2) = Mid(MyText, FirstInt, MyText.Length - (FirstInt - 1))
            Else
                MyTemp(2) = Mid(MyText, FirstInt, MyBlank - FirstInt)

                FirstInt = MyBlank + 1
                MyTemp(3) = Mid(MyText, FirstInt, MyText.Length - (FirstInt - 1))
            End If
            App.Forms.MainForm2.Label5.Text = MyTemp(1)
            App.Forms.MainForm2.InputTextBox.Text = MyTemp(2)
            App.Forms.MainForm2.OutputTextBox.Text = MyTemp(3)
            App.Forms.MainForm2.RowPanel7.Visible = True

        Catch
            App.Forms.MainForm2.InputTextBox.Text = Utilities.GetLocalizedString("T0900")
            App.Forms.MainForm2.RowPanel7.Visible = True
        End Try
    End Sub

End Class

''' <summary>
''' Keeps the pick lists created for the table screen in creation order. Any change to any of them
''' marks the table as edited.
''' </summary>
Public Class DomainUpDownCollection
    Inherits CollectionBase

    Private ReadOnly _form As Form
    ''' Create a new DomainUpDownCollection within the context of the form
    ''' passed as "host".
    Public Sub New(ByVal host As Form)
        ' preserve a reference to the form on which the DomainUpDown controls
        ' will be placed 
        _form = host
    End Sub
    Public Function AddDomainUpDown(ByVal TopInt As Integer, ByVal LeftInt As Integer, ByVal WidthInt As Integer) As DomainUpDown

        Dim p As New DomainUpDown 'Add the new DomainUpDown to our list.
        ' The handler is attached before any text is set, so even text set by code afterwards
        ' marks the table as edited.
        AddHandler p.TextChanged, New EventHandler(AddressOf OnDomainTextChanged)

        List.Add(p) ' Add the new DomainUpDown to our Form.
        _form.Controls.Add(p)
        ' As with the picture boxes, ActivePanel becomes the displayed parent.
        p.Parent = App.Forms.MainForm2.ActivePanel

        p.Top = TopInt
        p.Left = LeftInt
        p.Width = WidthInt

        p.BackColor = System.Drawing.Color.White
        ' Users can only step through the list items and cannot type free text.
        p.ReadOnly = True
        ' Same 1-based position Tag as the picture boxes.
        p.Tag = Count

        Return p ' let the caller send back the new DomainUpDown
    End Function

    Public Sub RemoveLastDomainUpDown()
        ' Does nothing when the collection is empty.
        If Count > 0 Then ' remove the last DomainUpDown from the list.
            _form.Controls.Remove(Me(Count - 1))
            Dim p As DomainUpDown = Me(Count - 1)
            RemoveHandler p.TextChanged, AddressOf OnDomainTextChanged
            p.Dispose()
            List.RemoveAt(Count - 1)
        End If
    End Sub
    Default Public ReadOnly Property Item(ByVal Index As Integer) As DomainUpDown
        Get
            Return CType(List(Index), DomainUpDown)
        End Get
    End Property

    ''' <summary>
    ''' Only raises the flag and never clears it. Clearing is left to whoever reads MainForm2.HasChanges.
    ''' </summary>
    Public Sub OnDomainTextChanged(ByVal sender As Object, ByVal e As EventArgs)

        App.Forms.MainForm2.HasChanges = True

    End Sub


End Class
