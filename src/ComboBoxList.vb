''' <summary>
''' Typed collection of ComboBoxes created at run time for the section panels of MainForm2. Each Add
''' method attaches a different TextChanged handler, and every box shares ComboBox_KeyPress.
''' </summary>
Public Class ComboBoxList
    Inherits CollectionBase

    ''' <summary>
    ''' Form that every new box joins first and that RemoveLast removes boxes from. It is set once
    ''' by the constructor and read by every Add method.
    ''' </summary>
    Private ReadOnly HostForm As Form

    Public Sub New(ByVal host As Form)
        ' A host of Nothing is accepted here. The first Add call, or a RemoveLast call on a
        ' non-empty list, then throws NullReferenceException when it reaches HostForm.Controls.
        HostForm = host
    End Sub

    ''' <summary>
    ''' Default property, so Me(i) reads the box at 0-based position i. An index outside 0 to Count
    ''' - 1 throws ArgumentOutOfRangeException from the underlying list. The cast succeeds for every
    ''' item the Add methods here store, since each stores a ComboBox.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal Index As Integer) As ComboBox
        Get
            ' CType on a reference type casts rather than copies. The caller therefore gets the
            ' same box that sits on the panel, and changes made through it show on screen.
            Return CType(List(Index), ComboBox)
        End Get
    End Property

    ''' <summary>
    ''' Builds one box whose text is matched against product codes, registers it in this list and on
    ''' the active panel, and returns it. Its TextChanged runs ProductBox1_TextChanged, which
    ''' refreshes the section 1 concentration, picture and reading boxes at the same channel index.
    ''' </summary>
    Public Function AddProductBox1(ByVal TopInt As Integer, ByVal LeftInt As Integer, ByVal WidthInt As Integer) As ComboBox
        Dim ChannelComboBox As New ComboBox()

        ' ProductBox1_TextChanged derives its channel from Tag. That Tag is only assigned at the
        ' end of this method, so the box's text must be set after this method returns.
        AddHandler ChannelComboBox.TextChanged, AddressOf ProductBox1_TextChanged
        ' The shared KeyPress handler swallows typed characters, so this box's text changes
        ' through list selection or through code rather than typing.
        AddHandler ChannelComboBox.KeyPress, AddressOf ComboBox_KeyPress

        ' Count grows by one here, and the Tag assignment below depends on that. If the Tag line
        ' moved above this one, every Tag would be one lower and the handlers would work on the
        ' previous channel.
        List.Add(ChannelComboBox)
        HostForm.Controls.Add(ChannelComboBox)

        ' Setting Parent moves the box out of HostForm.Controls and into ActivePanel, so Top and
        ' Left below are relative to the panel.
        ChannelComboBox.Parent = App.Forms.MainForm2.ActivePanel
        ChannelComboBox.Top = TopInt
        ChannelComboBox.Left = LeftInt
        ChannelComboBox.Width = WidthInt
        ' Count is read after List.Add, so Tag is this box's 1-based position in the list (the
        ' first box gets 1). The TextChanged handlers subtract 1 from Tag and use the result to
        ' index MainForm2's per-section collections, so boxes must be added in the same order as those
        ' arrays.
        ChannelComboBox.Tag = Count

        ' The caller receives the same object that is stored in the list and wired to the
        ' handlers. Filling its Items or setting its Text afterwards therefore acts on the
        ' registered box.
        Return ChannelComboBox
    End Function

    ''' <summary>
    ''' Built, placed and tagged as in AddProductBox1, but TextChanged goes to
    ''' ProductBox2_TextChanged, which works on the section 2 collections. Tag counts every box in
    ''' this list, whatever Add method made it. A single list that mixes product and reading boxes,
    ''' or several sections, therefore gives Tags that match no single section's order.
    ''' </summary>
    Public Function AddProductBox2(ByVal TopInt As Integer, ByVal LeftInt As Integer, ByVal WidthInt As Integer) As ComboBox
        Dim ChannelComboBox As New ComboBox()

        AddHandler ChannelComboBox.TextChanged, AddressOf ProductBox2_TextChanged
        AddHandler ChannelComboBox.KeyPress, AddressOf ComboBox_KeyPress

        List.Add(ChannelComboBox)
        HostForm.Controls.Add(ChannelComboBox)

        ChannelComboBox.Parent = App.Forms.MainForm2.ActivePanel
        ChannelComboBox.Top = TopInt
        ChannelComboBox.Left = LeftInt
        ChannelComboBox.Width = WidthInt
        ' With boxes added only to this list, the third box added here gets Tag 3, and its handler
        ' uses index 2 of each section 2 collection.
        ChannelComboBox.Tag = Count

        Return ChannelComboBox
    End Function

    ''' <summary>
    ''' Section 3 variant: TextChanged calls ProductBox3_TextChanged. Construction, reparenting and
    ''' Tag numbering are as in AddProductBox1.
    ''' </summary>
    Public Function AddProductBox3(ByVal TopInt As Integer, ByVal LeftInt As Integer, ByVal WidthInt As Integer) As ComboBox
        Dim ChannelComboBox As New ComboBox()

        AddHandler ChannelComboBox.TextChanged, AddressOf ProductBox3_TextChanged
        AddHandler ChannelComboBox.KeyPress, AddressOf ComboBox_KeyPress

        List.Add(ChannelComboBox)
        HostForm.Controls.Add(ChannelComboBox)

        ChannelComboBox.Parent = App.Forms.MainForm2.ActivePanel
        ChannelComboBox.Top = TopInt
        ChannelComboBox.Left = LeftInt
        ChannelComboBox.Width = WidthInt
        ChannelComboBox.Tag = Count

        Return ChannelComboBox
    End Function

    ''' <summary>
    ''' Section 4 variant: TextChanged calls ProductBox4_TextChanged. Construction, reparenting and
    ''' Tag numbering are as in AddProductBox1.
    ''' </summary>
    Public Function AddProductBox4(ByVal TopInt As Integer, ByVal LeftInt As Integer, ByVal WidthInt As Integer) As ComboBox
        Dim ChannelComboBox As New ComboBox()

        AddHandler ChannelComboBox.TextChanged, AddressOf ProductBox4_TextChanged
        AddHandler ChannelComboBox.KeyPress, AddressOf ComboBox_KeyPress

        List.Add(ChannelComboBox)
        HostForm.Controls.Add(ChannelComboBox)

        ChannelComboBox.Parent = App.Forms.MainForm2.ActivePanel
        ChannelComboBox.Top = TopInt
        ChannelComboBox.Left = LeftInt
        ChannelComboBox.Width = WidthInt
        ChannelComboBox.Tag = Count

        Return ChannelComboBox
    End Function

    ''' <summary>
    ''' Section 5 variant: TextChanged calls ProductBox5_TextChanged. Construction, reparenting and
    ''' Tag numbering are as in AddProductBox1.
    ''' </summary>
    Public Function AddProductBox5(ByVal TopInt As Integer, ByVal LeftInt As Integer, ByVal WidthInt As Integer) As ComboBox
        Dim ChannelComboBox As New ComboBox()

        AddHandler ChannelComboBox.TextChanged, AddressOf ProductBox5_TextChanged
        AddHandler ChannelComboBox.KeyPress, AddressOf ComboBox_KeyPress

        List.Add(ChannelComboBox)
        HostForm.Controls.Add(ChannelComboBox)

        ChannelComboBox.Parent = App.Forms.MainForm2.ActivePanel
        ChannelComboBox.Top = TopInt
        ChannelComboBox.Left = LeftInt
        ChannelComboBox.Width = WidthInt
        ChannelComboBox.Tag = Count

        Return ChannelComboBox
    End Function

    ''' <summary>
    ''' Section 6 variant: TextChanged calls ProductBox6_TextChanged. Construction, reparenting and
    ''' Tag numbering are as in AddProductBox1.
    ''' </summary>
    Public Function AddProductBox6(ByVal TopInt As Integer, ByVal LeftInt As Integer, ByVal WidthInt As Integer) As ComboBox
        Dim ChannelComboBox As New ComboBox()

        AddHandler ChannelComboBox.TextChanged, AddressOf ProductBox6_TextChanged
        AddHandler ChannelComboBox.KeyPress, AddressOf ComboBox_KeyPress

        List.Add(ChannelComboBox)
        HostForm.Controls.Add(ChannelComboBox)

        ChannelComboBox.Parent = App.Forms.MainForm2.ActivePanel
        ChannelComboBox.Top = TopInt
        ChannelComboBox.Left = LeftInt
        ChannelComboBox.Width = WidthInt
        ChannelComboBox.Tag = Count

        Return ChannelComboBox
    End Function

    ''' <summary>
    ''' Builds a reading box whose TextChanged runs ReadingBox1_TextChanged, which shows or hides
    ''' WeightBoxes1 at index Tag - 1. Creation, panel placement and Tag numbering follow
    ''' AddProductBox1, so Tag counts every box already in this list.
    ''' </summary>
    Public Function AddReadingBox1(ByVal TopInt As Integer, ByVal LeftInt As Integer, ByVal WidthInt As Integer) As ComboBox
        Dim ChannelComboBox As New ComboBox()

        AddHandler ChannelComboBox.TextChanged, AddressOf ReadingBox1_TextChanged
        AddHandler ChannelComboBox.KeyPress, AddressOf ComboBox_KeyPress

        List.Add(ChannelComboBox)
        HostForm.Controls.Add(ChannelComboBox)

        ChannelComboBox.Parent = App.Forms.MainForm2.ActivePanel
        ChannelComboBox.Top = TopInt
        ChannelComboBox.Left = LeftInt
        ChannelComboBox.Width = WidthInt
        ChannelComboBox.Tag = Count

        Return ChannelComboBox
    End Function

    ''' <summary>
    ''' Reading box for section 2: TextChanged runs ReadingBox2_TextChanged, which toggles
    ''' WeightBoxes2 at index Tag - 1. Otherwise it is built as in AddReadingBox1.
    ''' </summary>
    Public Function AddReadingBox2(ByVal TopInt As Integer, ByVal LeftInt As Integer, ByVal WidthInt As Integer) As ComboBox
        Dim ChannelComboBox As New ComboBox()

        AddHandler ChannelComboBox.TextChanged, AddressOf ReadingBox2_TextChanged
        AddHandler ChannelComboBox.KeyPress, AddressOf ComboBox_KeyPress

        List.Add(ChannelComboBox)
        HostForm.Controls.Add(ChannelComboBox)

        ChannelComboBox.Parent = App.Forms.MainForm2.ActivePanel
        ChannelComboBox.Top = TopInt
        ChannelComboBox.Left = LeftInt
        ChannelComboBox.Width = WidthInt
        ChannelComboBox.Tag = Count

        Return ChannelComboBox
    End Function

    ''' <summary>
    ''' Reading box for section 3: TextChanged runs ReadingBox3_TextChanged, which toggles
    ''' WeightBoxes3 at index Tag - 1.
    ''' </summary>
    Public Function AddReadingBox3(ByVal TopInt As Integer, ByVal LeftInt As Integer, ByVal WidthInt As Integer) As ComboBox
        Dim ChannelComboBox As New ComboBox()

        AddHandler ChannelComboBox.TextChanged, AddressOf ReadingBox3_TextChanged
        AddHandler ChannelComboBox.KeyPress, AddressOf ComboBox_KeyPress

        List.Add(ChannelComboBox)
        HostForm.Controls.Add(ChannelComboBox)

        ChannelComboBox.Parent = App.Forms.MainForm2.ActivePanel
        ChannelComboBox.Top = TopInt
        ChannelComboBox.Left = LeftInt
        ChannelComboBox.Width = WidthInt
        ChannelComboBox.Tag = Count

        Return ChannelComboBox
    End Function

    ''' <summary>
    ''' Reading box for section 4: TextChanged runs ReadingBox4_TextChanged, which toggles
    ''' WeightBoxes4 at index Tag - 1.
    ''' </summary>
    Public Function AddReadingBox4(ByVal TopInt As Integer, ByVal LeftInt As Integer, ByVal WidthInt As Integer) As ComboBox
        Dim ChannelComboBox As New ComboBox()

        AddHandler ChannelComboBox.TextChanged, AddressOf ReadingBox4_TextChanged
        AddHandler ChannelComboBox.KeyPress, AddressOf ComboBox_KeyPress

        List.Add(ChannelComboBox)
        HostForm.Controls.Add(ChannelComboBox)

        ChannelComboBox.Parent = App.Forms.MainForm2.ActivePanel
        ChannelComboBox.Top = TopInt
        ChannelComboBox.Left = LeftInt
        ChannelComboBox.Width = WidthInt
        ChannelComboBox.Tag = Count

        Return ChannelComboBox
    End Function

    ''' <summary>
    ''' Reading box for section 5: TextChanged runs ReadingBox5_TextChanged, which toggles
    ''' WeightBoxes5 at index Tag - 1.
    ''' </summary>
    Public Function AddReadingBox5(ByVal TopInt As Integer, ByVal LeftInt As Integer, ByVal WidthInt As Integer) As ComboBox
        Dim ChannelComboBox As New ComboBox()

        AddHandler ChannelComboBox.TextChanged, AddressOf ReadingBox5_TextChanged
        AddHandler ChannelComboBox.KeyPress, AddressOf ComboBox_KeyPress

        List.Add(ChannelComboBox)
        HostForm.Controls.Add(ChannelComboBox)

        ChannelComboBox.Parent = App.Forms.MainForm2.ActivePanel
        ChannelComboBox.Top = TopInt
        ChannelComboBox.Left = LeftInt
        ChannelComboBox.Width = WidthInt
        ChannelComboBox.Tag = Count

        Return ChannelComboBox
    End Function

    ''' <summary>
    ''' Reading box for section 6: TextChanged runs ReadingBox6_TextChanged, which toggles
    ''' WeightBoxes6 at index Tag - 1.
    ''' </summary>
    Public Function AddReadingBox6(ByVal TopInt As Integer, ByVal LeftInt As Integer, ByVal WidthInt As Integer) As ComboBox
        Dim ChannelComboBox As New ComboBox()

        AddHandler ChannelComboBox.TextChanged, AddressOf ReadingBox6_TextChanged
        AddHandler ChannelComboBox.KeyPress, AddressOf ComboBox_KeyPress

        List.Add(ChannelComboBox)
        HostForm.Controls.Add(ChannelComboBox)

        ChannelComboBox.Parent = App.Forms.MainForm2.ActivePanel
        ChannelComboBox.Top = TopInt
        ChannelComboBox.Left = LeftInt
        ChannelComboBox.Width = WidthInt
        ChannelComboBox.Tag = Count

        Return ChannelComboBox
    End Function

    ''' <summary>
    ''' Removes only the most recently added box, so each remaining box keeps a Tag equal to its
    ''' 1-based position. Removing from the middle through CollectionBase's own RemoveAt would leave
    ''' every later Tag one too high.
    ''' </summary>
    Public Sub RemoveLast()
        ' On an empty list nothing happens, and HostForm is not touched.
        If Count > 0 Then
            ' This line and the Dispose below both read Me(Count - 1) before RemoveAt shrinks
            ' Count. If run afterwards, the same expression would name the previous box, and that
            ' box would be removed or disposed instead.
            HostForm.Controls.Remove(Me(Count - 1))
            ' The box was reparented into MainForm2.ActivePanel; Dispose takes it off the panel and frees it.
            Me(Count - 1).Dispose()
            ' Dropping the list entry last keeps Count, and so the next Add's Tag, equal to the
            ' number of boxes left. For example, after removing one of 4 boxes, the next box added
            ' gets Tag 4 again.
            List.RemoveAt(Count - 1)
        End If
    End Sub

    ''' <summary>
    ''' Every box built here shares this handler. Because each character KeyPress is marked handled,
    ''' the TextChanged handlers normally see list entries or text set by code.
    ''' </summary>
    Public Sub ComboBox_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Finds the product whose Code equals the product box's text. It then rebuilds that channel's
    ''' concentration list, picture and reading list from the product's fields, and marks MainForm2
    ''' changed. For example, a sender with Tag 3 works on index 2 of ProductBoxes1,
    ''' ConcentrationBoxes1, ProductPictures1 and ReadingBoxes1.
    ''' </summary>
    Public Sub ProductBox1_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' Tag is 1-based; the channel index into MainForm2's collections is 0-based.
        Dim ChannelBoxInt As Integer = CInt(CType(sender, ComboBox).Tag) - 1
        ' w is declared outside the loop so that its value afterwards separates a match (1 to
        ' LastProductIndex) from no match. v walks the reading labels for solid products.
        Dim w, v As Integer

        ' ChemicalProducts is searched from index 1 up to LastProductIndex. When no name
        ' matches, the For counter ends one past the upper bound, which the next line tests.
        For w = 1 To PoolSettings.LastProductIndex
            ' Reads ProductBoxes1 at the sender's index rather than the sender itself, so the two
            ' are the same box only when ProductBoxes1 follows this list's order. The first equal
            ' Code wins, so a duplicate Code at a higher index is never reached. For example, with
            ' LastProductIndex 5 and a match at 3, Exit For leaves w = 3; with no match, w ends at
            ' 6.
            If App.Forms.MainForm2.ProductBoxes1(ChannelBoxInt).Text = PoolSettings.ChemicalProducts(w).Code Then
                Exit For
            End If
        Next

        ' Text that names no known product leaves every dependent box and MainForm2.HasChanges
        ' untouched. With LastProductIndex at 0 the loop never runs, w stays 1, and the
        ' handler always returns here.
        If w = PoolSettings.LastProductIndex + 1 Then Exit Sub
        ' The old choices are dropped and the text emptied before the new product's range is
        ' loaded. No entry from the previous product survives, even when the new product takes the
        ' disabled branch.
        App.Forms.MainForm2.ConcentrationBoxes1(ChannelBoxInt).Items.Clear()
        App.Forms.MainForm2.ConcentrationBoxes1(ChannelBoxInt).Text = ""

        ' Both bounds must be non-zero. A product with either bound at 0 gets the disabled box
        ' instead of a list.
        If PoolSettings.ChemicalProducts(w).MinConcentration <> 0 And PoolSettings.ChemicalProducts(w).MaxConcentration <> 0 Then
            App.Forms.MainForm2.ConcentrationBoxes1(ChannelBoxInt).Enabled = True

            ' Lists concentrations from high to low with a "%" suffix; for example, Max 12 and Min
            ' 10 give "12%", "11%", "10%". The counter is the shared field
            ' PoolSettings.SelectedRowIndex, so this loop overwrites it and leaves it at
            ' MinConcentration - 1 (9 in the example). If Max is below Min, the loop adds nothing.
            For PoolSettings.SelectedRowIndex = PoolSettings.ChemicalProducts(w).MaxConcentration To PoolSettings.ChemicalProducts(w).MinConcentration Step -1
                App.Forms.MainForm2.ConcentrationBoxes1(ChannelBoxInt).Items.Add(PoolSettings.SelectedRowIndex & "%")
            Next

            ' Selects the last entry, which is MinConcentration. In the 12-to-10 example,
            ' Items.Count is 3 and index 2 is "10%". When the loop added nothing, the index is -1,
            ' which leaves nothing selected.
            App.Forms.MainForm2.ConcentrationBoxes1(ChannelBoxInt).SelectedIndex = App.Forms.MainForm2.ConcentrationBoxes1(ChannelBoxInt).Items.Count - 1
        Else
            ' The box shows the localized string for key "X050" as plain text and is disabled, so
            ' the user cannot pick a concentration for this product.
            App.Forms.MainForm2.ConcentrationBoxes1(ChannelBoxInt).Text = Utilities.GetLocalizedString("X050")
            App.Forms.MainForm2.ConcentrationBoxes1(ChannelBoxInt).Enabled = False
        End If

        ' ImageIndex must be a valid index into ImageCache. The picture is replaced for every
        ' matched product, whichever concentration branch ran.
        App.Forms.MainForm2.ProductPictures1(ChannelBoxInt).Image = PoolSettings.ImageCache(PoolSettings.ChemicalProducts(w).ImageIndex)
        ' Cleared before refilling, so labels from the previous product never mix with the new
        ' ones.
        App.Forms.MainForm2.ReadingBoxes1(ChannelBoxInt).Items.Clear()

        ' A non-measurable product offers only ReadingLabels(1); a measurable one offers labels 2
        ' through LastReadingLabelIndex.
        If PoolSettings.ChemicalProducts(w).IsSolid = False Then
            App.Forms.MainForm2.ReadingBoxes1(ChannelBoxInt).Items.Add(PoolSettings.ReadingLabels(1))
        ElseIf PoolSettings.ChemicalProducts(w).IsSolid = True Then
            For v = 2 To PoolSettings.LastReadingLabelIndex
                App.Forms.MainForm2.ReadingBoxes1(ChannelBoxInt).Items.Add(PoolSettings.ReadingLabels(v))
            Next
        End If

        If PoolSettings.ChemicalProducts(w).IsSolid = False Then
            ' Items are filled before an index is picked. If this reading box was made by
            ' AddReadingBox1, its TextChanged handler therefore sees the new item count and sets
            ' WeightBoxes1 to match.
            App.Forms.MainForm2.ReadingBoxes1(ChannelBoxInt).SelectedIndex = 0
        ElseIf PoolSettings.ChemicalProducts(w).IsSolid = True Then
            ' Label v sits at index v - 2, so a DefaultReading of 2 selects the first entry and 5
            ' selects the fourth. DefaultReading must not exceed LastReadingLabelIndex, or setting SelectedIndex
            ' throws; a value of 1 leaves nothing selected.
            App.Forms.MainForm2.ReadingBoxes1(ChannelBoxInt).SelectedIndex = PoolSettings.ChemicalProducts(w).DefaultReading - 2
        End If

        ' Set only after every dependent box has been refilled. If selecting a reading above ran a
        ' ReadingBox handler, that handler has already set HasChanges, and this line sets it
        ' regardless.
        App.Forms.MainForm2.HasChanges = True
    End Sub

    ''' <summary>
    ''' Section 2 copy of ProductBox1_TextChanged. It applies the same lookup, concentration,
    ''' picture, reading-label and DefaultReading steps to ProductBoxes2, ConcentrationBoxes2,
    ''' ProductPictures2 and ReadingBoxes2.
    ''' </summary>
    Public Sub ProductBox2_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim ChannelBoxInt As Integer = CInt(CType(sender, ComboBox).Tag) - 1
        Dim w, v As Integer

        For w = 1 To PoolSettings.LastProductIndex
            If App.Forms.MainForm2.ProductBoxes2(ChannelBoxInt).Text = PoolSettings.ChemicalProducts(w).Code Then
                Exit For
            End If
        Next

        ' Text that matches no product Code leaves every section 2 box and HasChanges unchanged.
        If w = PoolSettings.LastProductIndex + 1 Then Exit Sub
        App.Forms.MainForm2.ConcentrationBoxes2(ChannelBoxInt).Items.Clear()
        App.Forms.MainForm2.ConcentrationBoxes2(ChannelBoxInt).Text = ""

        If PoolSettings.ChemicalProducts(w).MinConcentration <> 0 And PoolSettings.ChemicalProducts(w).MaxConcentration <> 0 Then
            App.Forms.MainForm2.ConcentrationBoxes2(ChannelBoxInt).Enabled = True

            ' This loop also uses PoolSettings.SelectedRowIndex as its counter, so each product
            ' handler that reaches it overwrites that shared field.
            For PoolSettings.SelectedRowIndex = PoolSettings.ChemicalProducts(w).MaxConcentration To PoolSettings.ChemicalProducts(w).MinConcentration Step -1
                App.Forms.MainForm2.ConcentrationBoxes2(ChannelBoxInt).Items.Add(PoolSettings.SelectedRowIndex & "%")
            Next

            App.Forms.MainForm2.ConcentrationBoxes2(ChannelBoxInt).SelectedIndex = App.Forms.MainForm2.ConcentrationBoxes2(ChannelBoxInt).Items.Count - 1
        Else
            App.Forms.MainForm2.ConcentrationBoxes2(ChannelBoxInt).Text = Utilities.GetLocalizedString("X050")
            App.Forms.MainForm2.ConcentrationBoxes2(ChannelBoxInt).Enabled = False
        End If

        ' The picture for channel index Tag - 1 in section 2 follows the matched product's
        ' ImageIndex.
        App.Forms.MainForm2.ProductPictures2(ChannelBoxInt).Image = PoolSettings.ImageCache(PoolSettings.ChemicalProducts(w).ImageIndex)
        App.Forms.MainForm2.ReadingBoxes2(ChannelBoxInt).Items.Clear()

        If PoolSettings.ChemicalProducts(w).IsSolid = False Then
            App.Forms.MainForm2.ReadingBoxes2(ChannelBoxInt).Items.Add(PoolSettings.ReadingLabels(1))
        ElseIf PoolSettings.ChemicalProducts(w).IsSolid = True Then
            For v = 2 To PoolSettings.LastReadingLabelIndex
                App.Forms.MainForm2.ReadingBoxes2(ChannelBoxInt).Items.Add(PoolSettings.ReadingLabels(v))
            Next
        End If

        If PoolSettings.ChemicalProducts(w).IsSolid = False Then
            App.Forms.MainForm2.ReadingBoxes2(ChannelBoxInt).SelectedIndex = 0
        ElseIf PoolSettings.ChemicalProducts(w).IsSolid = True Then
            ' A solid product's DefaultReading of 0 or lower gives an index below -1, and setting
            ' SelectedIndex to that throws ArgumentOutOfRangeException.
            App.Forms.MainForm2.ReadingBoxes2(ChannelBoxInt).SelectedIndex = PoolSettings.ChemicalProducts(w).DefaultReading - 2
        End If

        App.Forms.MainForm2.HasChanges = True
    End Sub

    ''' <summary>
    ''' Section 3 copy of ProductBox1_TextChanged, working on ProductBoxes3, ConcentrationBoxes3,
    ''' ProductPictures3 and ReadingBoxes3 at index Tag - 1.
    ''' </summary>
    Public Sub ProductBox3_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim ChannelBoxInt As Integer = CInt(CType(sender, ComboBox).Tag) - 1
        Dim w, v As Integer

        For w = 1 To PoolSettings.LastProductIndex
            If App.Forms.MainForm2.ProductBoxes3(ChannelBoxInt).Text = PoolSettings.ChemicalProducts(w).Code Then
                Exit For
            End If
        Next

        ' No matching Code means an early return, with section 3's boxes and HasChanges left as
        ' they were.
        If w = PoolSettings.LastProductIndex + 1 Then Exit Sub
        App.Forms.MainForm2.ConcentrationBoxes3(ChannelBoxInt).Items.Clear()
        App.Forms.MainForm2.ConcentrationBoxes3(ChannelBoxInt).Text = ""

        If PoolSettings.ChemicalProducts(w).MinConcentration <> 0 And PoolSettings.ChemicalProducts(w).MaxConcentration <> 0 Then
            App.Forms.MainForm2.ConcentrationBoxes3(ChannelBoxInt).Enabled = True

            ' Same descending fill as section 1; for example, Max 5 and Min 5 yields the single
            ' entry "5%", which the next step selects at index 0.
            For PoolSettings.SelectedRowIndex = PoolSettings.ChemicalProducts(w).MaxConcentration To PoolSettings.ChemicalProducts(w).MinConcentration Step -1
                App.Forms.MainForm2.ConcentrationBoxes3(ChannelBoxInt).Items.Add(PoolSettings.SelectedRowIndex & "%")
            Next

            App.Forms.MainForm2.ConcentrationBoxes3(ChannelBoxInt).SelectedIndex = App.Forms.MainForm2.ConcentrationBoxes3(ChannelBoxInt).Items.Count - 1
        Else
            App.Forms.MainForm2.ConcentrationBoxes3(ChannelBoxInt).Text = Utilities.GetLocalizedString("X050")
            App.Forms.MainForm2.ConcentrationBoxes3(ChannelBoxInt).Enabled = False
        End If

        App.Forms.MainForm2.ProductPictures3(ChannelBoxInt).Image = PoolSettings.ImageCache(PoolSettings.ChemicalProducts(w).ImageIndex)
        App.Forms.MainForm2.ReadingBoxes3(ChannelBoxInt).Items.Clear()

        If PoolSettings.ChemicalProducts(w).IsSolid = False Then
            App.Forms.MainForm2.ReadingBoxes3(ChannelBoxInt).Items.Add(PoolSettings.ReadingLabels(1))
        ElseIf PoolSettings.ChemicalProducts(w).IsSolid = True Then
            For v = 2 To PoolSettings.LastReadingLabelIndex
                App.Forms.MainForm2.ReadingBoxes3(ChannelBoxInt).Items.Add(PoolSettings.ReadingLabels(v))
            Next
        End If

        If PoolSettings.ChemicalProducts(w).IsSolid = False Then
            App.Forms.MainForm2.ReadingBoxes3(ChannelBoxInt).SelectedIndex = 0
        ElseIf PoolSettings.ChemicalProducts(w).IsSolid = True Then
            App.Forms.MainForm2.ReadingBoxes3(ChannelBoxInt).SelectedIndex = PoolSettings.ChemicalProducts(w).DefaultReading - 2
        End If

        App.Forms.MainForm2.HasChanges = True
    End Sub

    ''' <summary>
    ''' Section 4 copy of ProductBox1_TextChanged, working on ProductBoxes4, ConcentrationBoxes4,
    ''' ProductPictures4 and ReadingBoxes4 at index Tag - 1.
    ''' </summary>
    Public Sub ProductBox4_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim ChannelBoxInt As Integer = CInt(CType(sender, ComboBox).Tag) - 1
        Dim w, v As Integer

        For w = 1 To PoolSettings.LastProductIndex
            If App.Forms.MainForm2.ProductBoxes4(ChannelBoxInt).Text = PoolSettings.ChemicalProducts(w).Code Then
                Exit For
            End If
        Next

        ' No matching Code means an early return, with section 4's boxes and HasChanges left as
        ' they were.
        If w = PoolSettings.LastProductIndex + 1 Then Exit Sub
        App.Forms.MainForm2.ConcentrationBoxes4(ChannelBoxInt).Items.Clear()
        App.Forms.MainForm2.ConcentrationBoxes4(ChannelBoxInt).Text = ""

        If PoolSettings.ChemicalProducts(w).MinConcentration <> 0 And PoolSettings.ChemicalProducts(w).MaxConcentration <> 0 Then
            App.Forms.MainForm2.ConcentrationBoxes4(ChannelBoxInt).Enabled = True

            For PoolSettings.SelectedRowIndex = PoolSettings.ChemicalProducts(w).MaxConcentration To PoolSettings.ChemicalProducts(w).MinConcentration Step -1
                App.Forms.MainForm2.ConcentrationBoxes4(ChannelBoxInt).Items.Add(PoolSettings.SelectedRowIndex & "%")
            Next

            App.Forms.MainForm2.ConcentrationBoxes4(ChannelBoxInt).SelectedIndex = App.Forms.MainForm2.ConcentrationBoxes4(ChannelBoxInt).Items.Count - 1
        Else
            App.Forms.MainForm2.ConcentrationBoxes4(ChannelBoxInt).Text = Utilities.GetLocalizedString("X050")
            App.Forms.MainForm2.ConcentrationBoxes4(ChannelBoxInt).Enabled = False
        End If

        App.Forms.MainForm2.ProductPictures4(ChannelBoxInt).Image = PoolSettings.ImageCache(PoolSettings.ChemicalProducts(w).ImageIndex)
        App.Forms.MainForm2.ReadingBoxes4(ChannelBoxInt).Items.Clear()

        If PoolSettings.ChemicalProducts(w).IsSolid = False Then
            App.Forms.MainForm2.ReadingBoxes4(ChannelBoxInt).Items.Add(PoolSettings.ReadingLabels(1))
        ElseIf PoolSettings.ChemicalProducts(w).IsSolid = True Then
            For v = 2 To PoolSettings.LastReadingLabelIndex
                App.Forms.MainForm2.ReadingBoxes4(ChannelBoxInt).Items.Add(PoolSettings.ReadingLabels(v))
            Next
        End If

        If PoolSettings.ChemicalProducts(w).IsSolid = False Then
            App.Forms.MainForm2.ReadingBoxes4(ChannelBoxInt).SelectedIndex = 0
        ElseIf PoolSettings.ChemicalProducts(w).IsSolid = True Then
            ' Label v sits at index v - 2 here as well, so DefaultReading must line up with the
            ' labels loaded just above.
            App.Forms.MainForm2.ReadingBoxes4(ChannelBoxInt).SelectedIndex = PoolSettings.ChemicalProducts(w).DefaultReading - 2
        End If

        App.Forms.MainForm2.HasChanges = True
    End Sub

    ''' <summary>
    ''' Section 5 copy of ProductBox1_TextChanged, working on ProductBoxes5, ConcentrationBoxes5,
    ''' ProductPictures5 and ReadingBoxes5 at index Tag - 1.
    ''' </summary>
    Public Sub ProductBox5_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim ChannelBoxInt As Integer = CInt(CType(sender, ComboBox).Tag) - 1
        Dim w, v As Integer

        For w = 1 To PoolSettings.LastProductIndex
            If App.Forms.MainForm2.ProductBoxes5(ChannelBoxInt).Text = PoolSettings.ChemicalProducts(w).Code Then
                Exit For
            End If
        Next

        ' No matching Code means an early return, with section 5's boxes and HasChanges left as
        ' they were.
        If w = PoolSettings.LastProductIndex + 1 Then Exit Sub
        App.Forms.MainForm2.ConcentrationBoxes5(ChannelBoxInt).Items.Clear()
        App.Forms.MainForm2.ConcentrationBoxes5(ChannelBoxInt).Text = ""

        If PoolSettings.ChemicalProducts(w).MinConcentration <> 0 And PoolSettings.ChemicalProducts(w).MaxConcentration <> 0 Then
            App.Forms.MainForm2.ConcentrationBoxes5(ChannelBoxInt).Enabled = True

            ' Overwrites the shared PoolSettings.SelectedRowIndex in the same way as the other
            ' sections.
            For PoolSettings.SelectedRowIndex = PoolSettings.ChemicalProducts(w).MaxConcentration To PoolSettings.ChemicalProducts(w).MinConcentration Step -1
                App.Forms.MainForm2.ConcentrationBoxes5(ChannelBoxInt).Items.Add(PoolSettings.SelectedRowIndex & "%")
            Next

            App.Forms.MainForm2.ConcentrationBoxes5(ChannelBoxInt).SelectedIndex = App.Forms.MainForm2.ConcentrationBoxes5(ChannelBoxInt).Items.Count - 1
        Else
            App.Forms.MainForm2.ConcentrationBoxes5(ChannelBoxInt).Text = Utilities.GetLocalizedString("X050")
            App.Forms.MainForm2.ConcentrationBoxes5(ChannelBoxInt).Enabled = False
        End If

        App.Forms.MainForm2.ProductPictures5(ChannelBoxInt).Image = PoolSettings.ImageCache(PoolSettings.ChemicalProducts(w).ImageIndex)
        App.Forms.MainForm2.ReadingBoxes5(ChannelBoxInt).Items.Clear()

        If PoolSettings.ChemicalProducts(w).IsSolid = False Then
            App.Forms.MainForm2.ReadingBoxes5(ChannelBoxInt).Items.Add(PoolSettings.ReadingLabels(1))
        ElseIf PoolSettings.ChemicalProducts(w).IsSolid = True Then
            For v = 2 To PoolSettings.LastReadingLabelIndex
                App.Forms.MainForm2.ReadingBoxes5(ChannelBoxInt).Items.Add(PoolSettings.ReadingLabels(v))
            Next
        End If

        If PoolSettings.ChemicalProducts(w).IsSolid = False Then
            App.Forms.MainForm2.ReadingBoxes5(ChannelBoxInt).SelectedIndex = 0
        ElseIf PoolSettings.ChemicalProducts(w).IsSolid = True Then
            App.Forms.MainForm2.ReadingBoxes5(ChannelBoxInt).SelectedIndex = PoolSettings.ChemicalProducts(w).DefaultReading - 2
        End If

        App.Forms.MainForm2.HasChanges = True
    End Sub

    ''' <summary>
    ''' Section 6 copy of ProductBox1_TextChanged, working on ProductBoxes6, ConcentrationBoxes6,
    ''' ProductPictures6 and ReadingBoxes6 at index Tag - 1.
    ''' </summary>
    Public Sub ProductBox6_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim ChannelBoxInt As Integer = CInt(CType(sender, ComboBox).Tag) - 1
        Dim w, v As Integer

        For w = 1 To PoolSettings.LastProductIndex
            If App.Forms.MainForm2.ProductBoxes6(ChannelBoxInt).Text = PoolSettings.ChemicalProducts(w).Code Then
                Exit For
            End If
        Next

        ' No matching Code means an early return, with section 6's boxes and HasChanges left as
        ' they were.
        If w = PoolSettings.LastProductIndex + 1 Then Exit Sub
        App.Forms.MainForm2.ConcentrationBoxes6(ChannelBoxInt).Items.Clear()
        App.Forms.MainForm2.ConcentrationBoxes6(ChannelBoxInt).Text = ""

        If PoolSettings.ChemicalProducts(w).MinConcentration <> 0 And PoolSettings.ChemicalProducts(w).MaxConcentration <> 0 Then
            App.Forms.MainForm2.ConcentrationBoxes6(ChannelBoxInt).Enabled = True

            For PoolSettings.SelectedRowIndex = PoolSettings.ChemicalProducts(w).MaxConcentration To PoolSettings.ChemicalProducts(w).MinConcentration Step -1
                App.Forms.MainForm2.ConcentrationBoxes6(ChannelBoxInt).Items.Add(PoolSettings.SelectedRowIndex & "%")
            Next

            App.Forms.MainForm2.ConcentrationBoxes6(ChannelBoxInt).SelectedIndex = App.Forms.MainForm2.ConcentrationBoxes6(ChannelBoxInt).Items.Count - 1
        Else
            App.Forms.MainForm2.ConcentrationBoxes6(ChannelBoxInt).Text = Utilities.GetLocalizedString("X050")
            App.Forms.MainForm2.ConcentrationBoxes6(ChannelBoxInt).Enabled = False
        End If

        App.Forms.MainForm2.ProductPictures6(ChannelBoxInt).Image = PoolSettings.ImageCache(PoolSettings.ChemicalProducts(w).ImageIndex)
        App.Forms.MainForm2.ReadingBoxes6(ChannelBoxInt).Items.Clear()

        If PoolSettings.ChemicalProducts(w).IsSolid = False Then
            App.Forms.MainForm2.ReadingBoxes6(ChannelBoxInt).Items.Add(PoolSettings.ReadingLabels(1))
        ElseIf PoolSettings.ChemicalProducts(w).IsSolid = True Then
            For v = 2 To PoolSettings.LastReadingLabelIndex
                App.Forms.MainForm2.ReadingBoxes6(ChannelBoxInt).Items.Add(PoolSettings.ReadingLabels(v))
            Next
        End If

        If PoolSettings.ChemicalProducts(w).IsSolid = False Then
            App.Forms.MainForm2.ReadingBoxes6(ChannelBoxInt).SelectedIndex = 0
        ElseIf PoolSettings.ChemicalProducts(w).IsSolid = True Then
            ' The same DefaultReading range rule as in the other sections applies to this
            ' selection.
            App.Forms.MainForm2.ReadingBoxes6(ChannelBoxInt).SelectedIndex = PoolSettings.ChemicalProducts(w).DefaultReading - 2
        End If

        App.Forms.MainForm2.HasChanges = True
    End Sub

    ''' <summary>
    ''' Shows WeightBoxes1 for the channel only when a measurable product's list is loaded and
    ''' index 4 or higher is selected; otherwise hides it.
    ''' </summary>
    Public Sub ReadingBox1_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' Uses the same Tag - 1 mapping as the product handlers. It then reads ReadingBoxes1 at
        ' that index rather than the sender, so the two are the same box only when ReadingBoxes1
        ' follows this list's order.
        Dim ChannelBoxInt As Integer = CInt(CType(sender, ComboBox).Tag) - 1

        ' A non-solid product's list holds one entry, ReadingLabels(1). A solid product's list
        ' holds LastReadingLabelIndex - 1 entries, which is more than one once
        ' LastReadingLabelIndex is 3 or higher. An empty list also falls to the hiding branch.
        If App.Forms.MainForm2.ReadingBoxes1(ChannelBoxInt).Items.Count > 1 Then
            ' Index 4 in a solid product's list is ReadingLabels(6), since label v sits at v - 2.
            ' The weight box therefore needs LastReadingLabelIndex of 6 or more and a selection at
            ' or past label 6. A SelectedIndex of -1, with nothing selected, hides it.
            If App.Forms.MainForm2.ReadingBoxes1(ChannelBoxInt).SelectedIndex >= 4 Then
                App.Forms.MainForm2.WeightBoxes1(ChannelBoxInt).Visible = True
            Else
                App.Forms.MainForm2.WeightBoxes1(ChannelBoxInt).Visible = False
            End If
        Else
            App.Forms.MainForm2.WeightBoxes1(ChannelBoxInt).Visible = False
        End If

        ' HasChanges turns True on every text change of this box, including a selection made by
        ' code.
        App.Forms.MainForm2.HasChanges = True
    End Sub

    ''' <summary>
    ''' Same rule as ReadingBox1_TextChanged, applied to ReadingBoxes2 and WeightBoxes2.
    ''' </summary>
    Public Sub ReadingBox2_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' Channel index for section 2, derived from Tag exactly as in the section 1 handler.
        Dim ChannelBoxInt As Integer = CInt(CType(sender, ComboBox).Tag) - 1

        ' Same thresholds as section 1: more than one entry, then index 4 or above (label 6) shows
        ' WeightBoxes2.
        If App.Forms.MainForm2.ReadingBoxes2(ChannelBoxInt).Items.Count > 1 Then
            If App.Forms.MainForm2.ReadingBoxes2(ChannelBoxInt).SelectedIndex >= 4 Then
                App.Forms.MainForm2.WeightBoxes2(ChannelBoxInt).Visible = True
            Else
                App.Forms.MainForm2.WeightBoxes2(ChannelBoxInt).Visible = False
            End If
        Else
            App.Forms.MainForm2.WeightBoxes2(ChannelBoxInt).Visible = False
        End If

        App.Forms.MainForm2.HasChanges = True
    End Sub

    ''' <summary>
    ''' Same rule as ReadingBox1_TextChanged, applied to ReadingBoxes3 and WeightBoxes3.
    ''' </summary>
    Public Sub ReadingBox3_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim ChannelBoxInt As Integer = CInt(CType(sender, ComboBox).Tag) - 1

        ' For section 3, a selection at index 3 (label 5) still hides WeightBoxes3, while index 4
        ' (label 6) shows it.
        If App.Forms.MainForm2.ReadingBoxes3(ChannelBoxInt).Items.Count > 1 Then
            If App.Forms.MainForm2.ReadingBoxes3(ChannelBoxInt).SelectedIndex >= 4 Then
                App.Forms.MainForm2.WeightBoxes3(ChannelBoxInt).Visible = True
            Else
                App.Forms.MainForm2.WeightBoxes3(ChannelBoxInt).Visible = False
            End If
        Else
            App.Forms.MainForm2.WeightBoxes3(ChannelBoxInt).Visible = False
        End If

        App.Forms.MainForm2.HasChanges = True
    End Sub

    ''' <summary>
    ''' Same rule as ReadingBox1_TextChanged, applied to ReadingBoxes4 and WeightBoxes4.
    ''' </summary>
    Public Sub ReadingBox4_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim ChannelBoxInt As Integer = CInt(CType(sender, ComboBox).Tag) - 1

        ' For section 4, a non-solid product's single-entry list always hides WeightBoxes4,
        ' whatever is selected.
        If App.Forms.MainForm2.ReadingBoxes4(ChannelBoxInt).Items.Count > 1 Then
            If App.Forms.MainForm2.ReadingBoxes4(ChannelBoxInt).SelectedIndex >= 4 Then
                App.Forms.MainForm2.WeightBoxes4(ChannelBoxInt).Visible = True
            Else
                App.Forms.MainForm2.WeightBoxes4(ChannelBoxInt).Visible = False
            End If
        Else
            App.Forms.MainForm2.WeightBoxes4(ChannelBoxInt).Visible = False
        End If

        App.Forms.MainForm2.HasChanges = True
    End Sub

    ''' <summary>
    ''' Same rule as ReadingBox1_TextChanged, applied to ReadingBoxes5 and WeightBoxes5.
    ''' </summary>
    Public Sub ReadingBox5_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim ChannelBoxInt As Integer = CInt(CType(sender, ComboBox).Tag) - 1

        ' For section 5, WeightBoxes5 is shown only when a multi-entry list is loaded and its
        ' selection is at index 4 or higher.
        If App.Forms.MainForm2.ReadingBoxes5(ChannelBoxInt).Items.Count > 1 Then
            If App.Forms.MainForm2.ReadingBoxes5(ChannelBoxInt).SelectedIndex >= 4 Then
                App.Forms.MainForm2.WeightBoxes5(ChannelBoxInt).Visible = True
            Else
                App.Forms.MainForm2.WeightBoxes5(ChannelBoxInt).Visible = False
            End If
        Else
            App.Forms.MainForm2.WeightBoxes5(ChannelBoxInt).Visible = False
        End If

        App.Forms.MainForm2.HasChanges = True
    End Sub

    ''' <summary>
    ''' Same rule as ReadingBox1_TextChanged, applied to ReadingBoxes6 and WeightBoxes6.
    ''' </summary>
    Public Sub ReadingBox6_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim ChannelBoxInt As Integer = CInt(CType(sender, ComboBox).Tag) - 1

        ' For section 6, the same two tests decide whether WeightBoxes6 is shown.
        If App.Forms.MainForm2.ReadingBoxes6(ChannelBoxInt).Items.Count > 1 Then
            If App.Forms.MainForm2.ReadingBoxes6(ChannelBoxInt).SelectedIndex >= 4 Then
                App.Forms.MainForm2.WeightBoxes6(ChannelBoxInt).Visible = True
            Else
                App.Forms.MainForm2.WeightBoxes6(ChannelBoxInt).Visible = False
            End If
        Else
            App.Forms.MainForm2.WeightBoxes6(ChannelBoxInt).Visible = False
        End If

        ' As in the other reading handlers, HasChanges is set even when the weight box's
        ' visibility did not change.
        App.Forms.MainForm2.HasChanges = True
    End Sub

End Class
