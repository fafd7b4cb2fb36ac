''' <summary>
''' Lets the user pick one preferred brand for each water-chemistry product category that has at
''' least two available products in the catalog, and saves those choices as a record. On load, the
''' form counts the available products in each of six catalog groups and records each qualifying
''' group's key in elementKeys, in a fixed order. It then fills one checked list per qualifying
''' group, pre-checking the brand saved in PoolSettings.LabelSet (read from file number 9), and
''' sizes the window to the number of lists. The six SelectedIndexChanged handlers keep at most one
''' item checked per list. OK copies each list's checked brand back into LabelSet and writes the
''' record only when every visible list has a choice.
''' </summary>
Public Class ProductSelectionForm

    ''' <summary>
    ''' Starts at 0 and is only incremented, once per qualifying group, during Load. It is therefore
    ''' the number of filled lists and the highest used slot of elementKeys, and OK relies on it
    ''' through elementKeys.
    ''' </summary>
    Private selectionCount As Integer = 0   ' the number of elements that have more than one product to choose from
    ''' <summary>
    ''' Slots 1 to 6 are used and slot 0 stays empty; slot n holds the group key shown in the nth
    ''' category list, so OK can map a list's number back to its LabelSet field.
    ''' </summary>
    Private elementKeys(6) As String

    Private Sub ProductSelectionForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Purpose   : set up the form
        ' Date      : August 2009


        Dim i As Integer
        Dim bconexp As Boolean, pexp As Long
        Dim bconhaz As Boolean, phaz As Long
        Dim btaexp As Boolean, taexp As Long
        Dim btahaz As Boolean, tahaz As Long
        Dim bchexp As Boolean, chexp As Long
        Dim bcahaz As Boolean, cahaz As Long
        Dim ctl As System.Windows.Forms.Control
        Dim j As Integer
        Dim bnew As Boolean
        Dim chklist1 As CheckedListBox
        Dim lbl1 As Label
        Dim itemIndex As Integer, topIndex As Integer

        Me.Text = Utilities.GetLocalizedString("T0951")
        OkButton.Text = Utilities.GetLocalizedString("X014")
        CancelButton.Text = Utilities.GetLocalizedString("X015")

        '==== determine which Elements have more than one product

        For i = 1 To PoolSettings.CurrentCounters.PhIncreaserCount
            ' Only available products are counted; a group qualifies when at least two are
            ' available. For example, three pH increasers with two available gives pexp = 2, so
            ' "pHp" takes the next slot.
            If PoolSettings.CatalogStore.PhIncreasers(i).IsAvailable Then
                bconexp = True
                pexp = pexp + 1
            End If
        Next
        If bconexp And pexp > 1 Then
            selectionCount = selectionCount + 1
            ' Groups are tested in the order pHp, pHm, TAp, TAm, CHp, CAp, so the lists fill in
            ' that order and no slot is skipped. For example, if only the TAp and CAp groups
            ' qualify, list 1 shows alkalinity increasers and list 2 shows cyanuric increasers.
            elementKeys(selectionCount) = "pHp"
        End If
        For i = 1 To PoolSettings.CurrentCounters.PhReducerCount
            If PoolSettings.CatalogStore.PhReducers(i).IsAvailable Then
                bconhaz = True
                phaz = phaz + 1
            End If
        Next
        If bconhaz And phaz > 1 Then
            selectionCount = selectionCount + 1
            elementKeys(selectionCount) = "pHm"
        End If
        For i = 1 To PoolSettings.CurrentCounters.AlkalinityIncreaserCount
            If PoolSettings.CatalogStore.AlkalinityIncreasers(i).IsAvailable Then
                btahaz = True
                tahaz = tahaz + 1
            End If
        Next
        If btahaz And tahaz > 1 Then
            selectionCount = selectionCount + 1
            elementKeys(selectionCount) = "TAp"
        End If
        For i = 1 To PoolSettings.CurrentCounters.AlkalinityReducerCount
            If PoolSettings.CatalogStore.AlkalinityReducers(i).IsAvailable Then
                btaexp = True
                taexp = taexp + 1
            End If
        Next
        If btaexp And taexp > 1 Then
            selectionCount = selectionCount + 1
            elementKeys(selectionCount) = "TAm"
        End If
        For i = 1 To PoolSettings.CurrentCounters.CalciumIncreaserCount
            If PoolSettings.CatalogStore.CalciumIncreasers(i).IsAvailable Then
                bchexp = True
                chexp = chexp + 1
            End If
        Next
        If bchexp And chexp > 1 Then
            selectionCount = selectionCount + 1
            elementKeys(selectionCount) = "CHp"
        End If
        For i = 1 To PoolSettings.CurrentCounters.CyanuricIncreaserCount
            If PoolSettings.CatalogStore.CyanuricIncreasers(i).IsAvailable Then
                bcahaz = True
                cahaz = cahaz + 1
            End If
        Next
        If bcahaz And cahaz > 1 Then
            selectionCount = selectionCount + 1
            elementKeys(selectionCount) = "CAp"
        End If


        ' With one list the small caption replaces the main one. With more than one the main
        ' caption gets plural text. With none, neither caption is changed.
        If selectionCount = 1 Then
            CaptionSmallLabel.Text = Utilities.GetLocalizedString("T0952")
            CaptionLabel.Visible = False
            CaptionSmallLabel.Visible = True
        ElseIf selectionCount > 1 Then
            CaptionLabel.Text = Utilities.GetLocalizedString("T0953")
        End If

        '==== Hide anything bigger than we need
        For Each ctl In Me.Controls
            ' The last character of the name is read as the list's number, so this only matches
            ' names made of the prefix plus one digit. Controls numbered above selectionCount are
            ' left as they are.
            If Mid(ctl.Name, 1, ctl.Name.Length - 1) = "chkList" Then
                If CInt(Mid(ctl.Name, ctl.Name.Length, 1)) <= selectionCount Then
                    ctl.Visible = True
                End If
            End If
            If Mid(ctl.Name, 1, ctl.Name.Length - 1) = "lbl" Then
                If CInt(Mid(ctl.Name, ctl.Name.Length, 1)) <= selectionCount Then
                    ctl.Visible = True
                End If
            End If
        Next

        '==== Get the last saved product labels
        FileGet(9, PoolSettings.LabelSet, 1)

        '==== Add products to the check lists and Check or not depending on the saved record
        For i = 1 To selectionCount
            If i = 1 Then
                chklist1 = CategoryList1
                lbl1 = CategoryLabel1
            ElseIf i = 2 Then
                chklist1 = CategoryList2
                lbl1 = CategoryLabel2
            ElseIf i = 3 Then
                chklist1 = CategoryList3
                lbl1 = CategoryLabel3
            ElseIf i = 4 Then
                chklist1 = CategoryList4
                lbl1 = CategoryLabel4
            ElseIf i = 5 Then
                chklist1 = CategoryList5
                lbl1 = CategoryLabel5
            ElseIf i = 6 Then
                chklist1 = CategoryList6
                lbl1 = CategoryLabel6
            End If

            ' Each pass picks the list and label with the same number as the slot, then fills it
            ' from the catalog group named by that slot's key.
            bnew = False
            Select Case elementKeys(i)
                Case "pHp"
                    ' itemIndex tracks the position each available product takes in the list.
                    ' topIndex remembers the last product whose brand equals the saved label, so
                    ' the list scrolls to it.
                    itemIndex = -1 : topIndex = 0
                    lbl1.Text = Utilities.GetLocalizedString("T0886")
                    For j = 1 To PoolSettings.CurrentCounters.PhIncreaserCount
                        If PoolSettings.CatalogStore.PhIncreasers(j).IsAvailable Then
                            itemIndex = itemIndex + 1
                            ' Every matching brand is checked, so duplicate brand names in a group
                            ' would all start checked. For example, available brands A, B, C with
                            ' B saved gives B checked and topIndex 1. With no match, nothing is
                            ' checked and the list stays at the top.
                            If PoolSettings.CatalogStore.PhIncreasers(j).BrandName = PoolSettings.LabelSet.Label1 Then
                                bnew = True : topIndex = itemIndex
                            Else
                                bnew = False
                            End If
                            chklist1.Items.Add(PoolSettings.CatalogStore.PhIncreasers(j).BrandName, bnew)
                        End If
                    Next
                    ' TopIndex can only be applied once the items exist, which is why it comes
                    ' after the loop.
                    chklist1.TopIndex = topIndex
                Case "pHm"
                    ' Each remaining case repeats the pHp pattern with its own catalog group,
                    ' caption string and LabelSet field. The field numbers follow the key order,
                    ' Label1 to Label6.
                    itemIndex = -1 : topIndex = 0
                    lbl1.Text = Utilities.GetLocalizedString("T0885")
                    For j = 1 To PoolSettings.CurrentCounters.PhReducerCount
                        If PoolSettings.CatalogStore.PhReducers(j).IsAvailable Then
                            itemIndex = itemIndex + 1
                            If PoolSettings.CatalogStore.PhReducers(j).BrandName = PoolSettings.LabelSet.Label2 Then
                                bnew = True : topIndex = itemIndex
                            Else
                                bnew = False
                            End If
                            chklist1.Items.Add(PoolSettings.CatalogStore.PhReducers(j).BrandName, bnew)
                        End If
                    Next
                    chklist1.TopIndex = topIndex
                Case "TAp"
                    itemIndex = -1 : topIndex = 0
                    lbl1.Text = Utilities.GetLocalizedString("T0954")
                    For j = 1 To PoolSettings.CurrentCounters.AlkalinityIncreaserCount
                        If PoolSettings.CatalogStore.AlkalinityIncreasers(j).IsAvailable Then
                            itemIndex = itemIndex + 1
                            If PoolSettings.CatalogStore.AlkalinityIncreasers(j).BrandName = PoolSettings.LabelSet.Label3 Then
                                bnew = True : topIndex = itemIndex
                            Else
                                bnew = False
                            End If
                            chklist1.Items.Add(PoolSettings.CatalogStore.AlkalinityIncreasers(j).BrandName, bnew)
                        End If
                    Next
                    chklist1.TopIndex = topIndex
                Case "TAm"
                    itemIndex = -1 : topIndex = 0
                    lbl1.Text = Utilities.GetLocalizedString("T0955")
                    For j = 1 To PoolSettings.CurrentCounters.AlkalinityReducerCount
                        If PoolSettings.CatalogStore.AlkalinityReducers(j).IsAvailable Then
                            itemIndex = itemIndex + 1
                            If PoolSettings.CatalogStore.AlkalinityReducers(j).BrandName = PoolSettings.LabelSet.Label4 Then
                                bnew = True : topIndex = itemIndex
                            Else
                                bnew = False
                            End If
                            chklist1.Items.Add(PoolSettings.CatalogStore.AlkalinityReducers(j).BrandName, bnew)
                        End If
                    Next
                    chklist1.TopIndex = topIndex
                Case "CHp"
                    itemIndex = -1 : topIndex = 0
                    lbl1.Text = Utilities.GetLocalizedString("T0889")
                    For j = 1 To PoolSettings.CurrentCounters.CalciumIncreaserCount
                        If PoolSettings.CatalogStore.CalciumIncreasers(j).IsAvailable Then
                            itemIndex = itemIndex + 1
                            If PoolSettings.CatalogStore.CalciumIncreasers(j).BrandName = PoolSettings.LabelSet.Label5 Then
                                bnew = True : topIndex = itemIndex
                            Else
                                bnew = False
                            End If
                            chklist1.Items.Add(PoolSettings.CatalogStore.CalciumIncreasers(j).BrandName, bnew)
                        End If
                    Next
                    chklist1.TopIndex = topIndex
                Case "CAp"
                    itemIndex = -1 : topIndex = 0
                    lbl1.Text = Utilities.GetLocalizedString("T0956")
                    For j = 1 To PoolSettings.CurrentCounters.CyanuricIncreaserCount
                        If PoolSettings.CatalogStore.CyanuricIncreasers(j).IsAvailable Then
                            itemIndex = itemIndex + 1
                            If PoolSettings.CatalogStore.CyanuricIncreasers(j).BrandName = PoolSettings.LabelSet.Label6 Then
                                bnew = True : topIndex = itemIndex
                            Else
                                bnew = False
                            End If
                            chklist1.Items.Add(PoolSettings.CatalogStore.CyanuricIncreasers(j).BrandName, bnew)
                        End If
                    Next
                    chklist1.TopIndex = topIndex
            End Select

        Next


        '==== resize
        If selectionCount = 1 Then
            ' The width places the list with equal margins on both sides. For example, list Left
            ' 12 and Width 200 gives a form width of 224; OK is then centred at 56 and Cancel at
            ' 168, a quarter and three quarters across.
            Me.Width = (2 * CategoryList1.Left + CategoryList1.Width)
            OkButton.Left = Me.Width / 4 - OkButton.Width / 2
            CancelButton.Left = 3 * (Me.Width / 4) - CancelButton.Width / 2
            OkButton.Top = CategoryList1.Top + 50
            CancelButton.Top = CategoryList1.Top + 50
            Me.Height = CancelButton.Top + 60
        ElseIf selectionCount = 2 Then
            ' For two or more lists, the buttons are placed 50 below the tops of the last pair of
            ' lists and the form ends 60 below Cancel. With no lists none of these branches runs,
            ' so the designer size and button positions stay.
            OkButton.Top = CategoryList1.Top + 50
            CancelButton.Top = CategoryList2.Top + 50
            Me.Height = CancelButton.Top + 60
        ElseIf selectionCount >= 3 AndAlso selectionCount <= 4 Then
            OkButton.Top = CategoryList3.Top + 50
            CancelButton.Top = CategoryList4.Top + 50
            Me.Height = CancelButton.Top + 60
        ElseIf selectionCount >= 5 AndAlso selectionCount <= 6 Then
            OkButton.Top = CategoryList5.Top + 50
            CancelButton.Top = CategoryList6.Top + 50
            Me.Height = CancelButton.Top + 60
        End If

        ' This runs after the resize, so the centring uses the final width. The sum treats
        ' PoolChemistryForm.Left as an offset inside MainForm3. Top is not set here.
        Me.Left = MainForm3.Left + PoolChemistryForm.Left + PoolChemistryForm.Width / 2 - Me.Width / 2

        ' Height is finished by the timer tick, which runs after Load has returned.
        UpdateTimer.Enabled = True

    End Sub

    ''' <summary>
    ''' Saves only if every visible list has a checked brand; otherwise it shows a warning and
    ''' leaves the form open without writing the file.
    ''' </summary>
    Private Sub OkButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkButton.Click
        ' Purpose   : Hit Save
        ' Date      : August 2009

        Dim ctl As Control
        Dim i As Integer
        Dim ChkList As CheckedListBox
        Dim results(6) As String
        Dim max As Integer

        ' Lists are visited in Me.Controls order, not by number, so max is gathered as the loop
        ' goes and the results check runs afterwards.
        For Each ctl In Me.Controls
            If Mid(ctl.Name, 1, ctl.Name.Length - 1) = "chkList" Then
                ChkList = CType(ctl, CheckedListBox)
                If ChkList.Visible Then
                    ' The trailing digit is converted implicitly from the string that Mid returns,
                    ' and it indexes both results and elementKeys.
                    Dim bal As Integer = Mid(ctl.Name, ctl.Name.Length, 1)
                    If max < bal Then
                        max = bal
                    End If
                    ' The entry is marked failing until a checked item is found. Slots of lists
                    ' that are not visible stay Nothing and so never block the save.
                    results(bal) = "Not OK"
                    For i = 0 To ChkList.Items.Count - 1
                        If ChkList.GetItemCheckState(i) = CheckState.Checked Then
                            Select Case elementKeys(bal)
                                Case "pHp"
                                    ' Only the first checked item is used because of the Exit For
                                    ' below. The SelectedIndexChanged handlers normally leave no
                                    ' more than one checked.
                                    PoolSettings.LabelSet.Label1 = ChkList.Items(i).ToString
                                Case "pHm"
                                    PoolSettings.LabelSet.Label2 = ChkList.Items(i).ToString
                                Case "TAp"
                                    PoolSettings.LabelSet.Label3 = ChkList.Items(i).ToString
                                Case "TAm"
                                    PoolSettings.LabelSet.Label4 = ChkList.Items(i).ToString
                                Case "CHp"
                                    PoolSettings.LabelSet.Label5 = ChkList.Items(i).ToString
                                Case "CAp"
                                    PoolSettings.LabelSet.Label6 = ChkList.Items(i).ToString
                            End Select
                            results(bal) = "OK"
                            Exit For
                        End If
                    Next
                End If
            End If
        Next


        For i = 1 To max
            ' Lists are checked from 1 up to the highest visible number. The first one without a
            ' choice stops the save.
            If results(i) = "Not OK" Then
                Utilities.CloseOpenForms()
                MessageBox.Show(Utilities.GetLocalizedString("M156"), Utilities.GetLocalizedString("M157"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ' The return comes before FilePut. Any LabelSet fields assigned above stay changed
                ' in memory while record 1 of the file keeps its old contents.
                Exit Sub
            End If
        Next

        '==== Save
        FilePut(9, PoolSettings.LabelSet, 1)

        ' The chemistry form is shown before this form closes.
        PoolChemistryForm.ShowCenteredForm()
        Me.Close()

    End Sub

    ''' <summary>
    ''' Nothing is read from the lists and no file is written. LabelSet keeps whatever Load read
    ''' into it.
    ''' </summary>
    Private Sub CancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        ' Purpose   : Hit quit
        ' Date      : August 2009

        Me.Close()

    End Sub

    ''' <summary>
    ''' Makes the list behave as a single choice: when the newly selected item is checked, every
    ''' other checked item is cleared. If the selected item is unchecked or nothing is selected,
    ''' other checks are left alone.
    ''' </summary>
    Private Sub CategoryList1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CategoryList1.SelectedIndexChanged
        If CategoryList1.SelectedIndex > -1 Then
            If CategoryList1.GetItemCheckState(CategoryList1.SelectedIndex) = CheckState.Checked Then
                ' SetItemCheckState is only called on items that are currently checked, which
                ' skips needless changes to items already unchecked.
                For i = 0 To CategoryList1.Items.Count - 1
                    If i <> CategoryList1.SelectedIndex Then
                        If CategoryList1.GetItemCheckState(i) = CheckState.Checked Then
                            CategoryList1.SetItemCheckState(i, CheckState.Unchecked)
                        End If
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps list 2 at most one checked item, in the same way as list 1.
    ''' </summary>
    Private Sub CategoryList2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CategoryList2.SelectedIndexChanged
        If CategoryList2.SelectedIndex > -1 Then
            If CategoryList2.GetItemCheckState(CategoryList2.SelectedIndex) = CheckState.Checked Then
                For i = 0 To CategoryList2.Items.Count - 1
                    If i <> CategoryList2.SelectedIndex Then
                        If CategoryList2.GetItemCheckState(i) = CheckState.Checked Then
                            CategoryList2.SetItemCheckState(i, CheckState.Unchecked)
                        End If
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps list 3 at most one checked item, in the same way as list 1.
    ''' </summary>
    Private Sub CategoryList3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CategoryList3.SelectedIndexChanged

        If CategoryList3.SelectedIndex > -1 Then
            If CategoryList3.GetItemCheckState(CategoryList3.SelectedIndex) = CheckState.Checked Then
                For i = 0 To CategoryList3.Items.Count - 1
                    If i <> CategoryList3.SelectedIndex Then
                        If CategoryList3.GetItemCheckState(i) = CheckState.Checked Then
                            CategoryList3.SetItemCheckState(i, CheckState.Unchecked)
                        End If
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps list 4 at most one checked item, in the same way as list 1.
    ''' </summary>
    Private Sub CategoryList4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CategoryList4.SelectedIndexChanged
        If CategoryList4.SelectedIndex > -1 Then
            If CategoryList4.GetItemCheckState(CategoryList4.SelectedIndex) = CheckState.Checked Then
                For i = 0 To CategoryList4.Items.Count - 1
                    If i <> CategoryList4.SelectedIndex Then
                        If CategoryList4.GetItemCheckState(i) = CheckState.Checked Then
                            CategoryList4.SetItemCheckState(i, CheckState.Unchecked)
                        End If
                    End If
                Next
            End If
        End If
    End Sub


    ''' <summary>
    ''' Keeps list 5 at most one checked item, in the same way as list 1.
    ''' </summary>
    Private Sub CategoryList5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CategoryList5.SelectedIndexChanged
        If CategoryList5.SelectedIndex > -1 Then
            If CategoryList5.GetItemCheckState(CategoryList5.SelectedIndex) = CheckState.Checked Then
                For i = 0 To CategoryList5.Items.Count - 1
                    If i <> CategoryList5.SelectedIndex Then
                        If CategoryList5.GetItemCheckState(i) = CheckState.Checked Then
                            CategoryList5.SetItemCheckState(i, CheckState.Unchecked)
                        End If
                    End If
                Next
            End If
        End If
    End Sub


    ''' <summary>
    ''' Keeps list 6 at most one checked item, in the same way as list 1.
    ''' </summary>
    Private Sub CategoryList6_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CategoryList6.SelectedIndexChanged
        If CategoryList6.SelectedIndex > -1 Then
            If CategoryList6.GetItemCheckState(CategoryList6.SelectedIndex) = CheckState.Checked Then
                For i = 0 To CategoryList6.Items.Count - 1
                    If i <> CategoryList6.SelectedIndex Then
                        If CategoryList6.GetItemCheckState(i) = CheckState.Checked Then
                            CategoryList6.SetItemCheckState(i, CheckState.Unchecked)
                        End If
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs once after Load, which enabled the timer. It adds the window's non-client height, less
    ''' 25, to the height Load set.
    ''' </summary>
    Private Sub UpdateTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateTimer.Tick

        ' Disabling the timer first makes the height adjustment happen once rather than on every
        ' tick.
        UpdateTimer.Enabled = False

        Dim rTB, rW As Integer
        Dim rT As Integer = Utilities.GetCaptionHeight()
        ' Outer height minus client height is the title bar plus the top and bottom borders, so
        ' removing the caption height and halving gives one border's thickness. For example,
        ' Height 300, client 261 and caption 23 give rTB = 8.
        rTB = (Me.Height - ClientSize.Height - rT) / 2
        rW = rT + 2 * rTB
        ' rW is the caption plus two borders. With the numbers above it is 39, so a height of 300
        ' becomes 314 while the width stays the same.
        Me.Size = New Size(Me.Width, Me.Height + rW - 25)

    End Sub
End Class
