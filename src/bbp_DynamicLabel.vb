' Keeps two growable lists of Windows Forms controls, labels and text boxes, that are created at
' run time at given positions. Each add call creates a control, appends it to the list, adds it to
' the host form and then moves it into a panel of MainForm2, so list order matches creation order.
' RemoveLast undoes the most recent add by detaching that control from its parent and dropping its
' list entry. Every text box reports edits through MarkChanged, which sets the main form's
' HasChanges flag.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Collections
Imports System.Drawing


Public Class LabelCollection
    Inherits CollectionBase


    ''' <summary>
    ''' Host form given to the constructor; new controls are added here first, before they are
    ''' reparented to a panel.
    ''' </summary>
    Private ReadOnly ParentForm As Form

    Public Function AddLabel(ByVal TopInt As Integer, ByVal LeftInt As Integer, ByVal WidthInt As Integer, ByVal HeightInt As Integer) As Label

        Dim Item As New Label

        Me.List.Add(Item)

        ParentForm.Controls.Add(Item)

        ' Assigning Parent moves the label out of ParentForm.Controls and into ActivePanel, because
        ' a control has only one parent.
        Item.Parent = My.Forms.MainForm2.ActivePanel

        Item.Top = TopInt
        Item.Left = LeftInt
        Item.Width = WidthInt
        Item.TextAlign = ContentAlignment.MiddleLeft

        ' Count is read after the add, so Tag is one-based: the first label sits at index 0 with
        ' Tag 1 and text "1".
        Item.Tag = Me.Count

        Item.Text = (Me.Count).ToString

        Return Item

    End Function

    Public Function AddCaptionLabel(ByVal TopInt As Integer, ByVal LeftInt As Integer) As Label

        Dim Item As New Label

        Me.List.Add(Item)

        ParentForm.Controls.Add(Item)

        ' Caption labels go to PreviewPanel rather than ActivePanel.
        Item.Parent = My.Forms.MainForm2.PreviewPanel

        Item.Top = TopInt
        Item.Left = LeftInt
        Item.ForeColor = Color.Navy
        Item.TextAlign = ContentAlignment.MiddleLeft
        ' No text or width is set here; AutoSize lets the label size itself once the caller
        ' assigns text.
        Item.AutoSize = True
        Item.Tag = Me.Count

        Return Item

    End Function

    Public Sub New(ByVal host As Form)


        ParentForm = host
    End Sub

    Default Public ReadOnly Property Item(ByVal Index As Integer) As Label
        Get

            ' Index is zero-based; an index outside 0 to Count - 1 makes the underlying list throw
            ' rather than return Nothing.
            Return DirectCast(Me.List(Index), Label)

        End Get
    End Property


    Public Sub RemoveLast()

        ' Calling this on an empty collection does nothing.
        If Me.Count > 0 Then

            ' The control is taken off its parent before the list entry is dropped, while Item(Count
            ' - 1) still finds it.
            If Item(Me.Count - 1).Parent IsNot Nothing Then Item(Me.Count - 1).Parent.Controls.Remove(Item(Me.Count - 1))
            Me.List.RemoveAt(Me.Count - 1)

        End If


    End Sub
End Class

Public Class TextBoxCollection
    Inherits CollectionBase

    Private ReadOnly ParentForm As Form

    Public Function AddTextBox(ByVal TopInt As Integer, ByVal LeftInt As Integer, ByVal WidthInt As Integer) As TextBox

        Dim Item As New TextBox
        ' Each added text box is wired to MarkChanged, so any change to its text, including one
        ' made by code, flags unsaved changes.
        AddHandler Item.TextChanged, AddressOf Me.MarkChanged

        Me.List.Add(Item)

        ParentForm.Controls.Add(Item)

        Item.Parent = My.Forms.MainForm2.ActivePanel
        Item.Top = TopInt
        Item.Left = LeftInt
        Item.Width = WidthInt

        Item.MaxLength = 50

        Item.Tag = Me.Count

        Return Item

    End Function


    Public Function AddTextEntry(ByVal TopInt As Integer, ByVal LeftInt As Integer, ByVal WidthInt As Integer) As TextBox

        Dim Item As New TextBox
        AddHandler Item.TextChanged, AddressOf Me.MarkChanged

        Me.List.Add(Item)

        ParentForm.Controls.Add(Item)

        Item.Parent = My.Forms.MainForm2.ActivePanel
        Item.Top = TopInt
        Item.Left = LeftInt
        Item.Width = WidthInt

        Item.MaxLength = 50

        Item.Tag = Me.Count

        Return Item

    End Function


    Public Function AddHiddenTextBox(ByVal TopInt As Integer, ByVal LeftInt As Integer, ByVal WidthInt As Integer) As TextBox

        Dim Item As New TextBox
        AddHandler Item.TextChanged, AddressOf Me.MarkChanged

        Me.List.Add(Item)

        ParentForm.Controls.Add(Item)

        Item.Parent = My.Forms.MainForm2.ActivePanel

        Item.Top = TopInt
        Item.Left = LeftInt
        Item.Width = WidthInt

        ' Hidden boxes hold at most 8 characters, are right-aligned and start invisible; a caller
        ' must set Visible to show one.
        Item.MaxLength = 8
        Item.TextAlign = HorizontalAlignment.Right

        Item.Tag = Me.Count

        Item.Visible = False

        Return Item

    End Function


    Public Sub New(ByVal host As Form)


        ParentForm = host
    End Sub

    Default Public ReadOnly Property Item(ByVal Index As Integer) As TextBox
        Get

            Return DirectCast(Me.List(Index), TextBox)

        End Get
    End Property


    Public Sub RemoveLast()

        If Me.Count > 0 Then

            ' The handler is unhooked first so the detached box no longer sets HasChanges if its
            ' text changes later.
            RemoveHandler Item(Me.Count - 1).TextChanged, AddressOf Me.MarkChanged
            If Item(Me.Count - 1).Parent IsNot Nothing Then Item(Me.Count - 1).Parent.Controls.Remove(Item(Me.Count - 1))
            Me.List.RemoveAt(Me.Count - 1)

        End If


    End Sub

    ''' <summary>
    ''' Shared handler for all text boxes in the list; it only raises the flag and never clears it.
    ''' </summary>
    Public Sub MarkChanged(ByVal sender As Object, ByVal e As EventArgs)

        My.Forms.MainForm2.HasChanges = True

    End Sub

End Class
