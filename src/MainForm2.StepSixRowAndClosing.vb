' Grows the step six grid of input rows and decides what happens when the form closes.
' AddStepSixRow either shows the next row that already exists but is hidden, or, once every
' existing row is shown, builds a new row of controls below the last one. currentCounts(6) is the
' next row to show and rowLimits(6) is the last existing row; they stay in step across calls. On
' closing with unsaved changes, the user is asked either to confirm closing despite duplicate text
' or to save first.
Partial Class MainForm2
    Inherits System.Windows.Forms.Form

    Private Sub AddStepSixRow()

        ActivePanel = Step6Panel
        Dim Upper As Integer
        Dim Left As Integer
        Dim X As Integer

        ' A hidden row is still available while the next index is at most the limit; with limit 5
        ' and count 3, row 3 is shown and the count becomes 4.
        If currentCounts(6) <= rowLimits(6) Then

            RowNumberLabels6(currentCounts(6)).Visible = True
            BrandBoxes6(currentCounts(6)).Visible = True
            DescriptionBoxes6(currentCounts(6)).Visible = True
            ProductBoxes6(currentCounts(6)).Visible = True
            ConcentrationBoxes6(currentCounts(6)).Visible = True
            ProductPictures6(currentCounts(6)).Visible = True
            ReadingBoxes6(currentCounts(6)).Visible = True
            ' This row's WeightBoxes6 entry stays hidden even though the rest of the row is shown.
            WeightBoxes6(currentCounts(6)).Visible = False
            HelpPictures6(currentCounts(6)).Visible = True
            BrandBoxes6(currentCounts(6)).Focus()
            currentCounts(6) += 1
        Else

            ' Every existing row is visible, so the new row is placed relative to the last one.
            BrandBoxes6(rowLimits(6)).Focus()

            ' Queued window messages are processed before the last row's location is read.
            System.Windows.Forms.Application.DoEvents()

            Upper = BrandBoxes6(rowLimits(6)).Location.Y
            Left = BrandBoxes6(rowLimits(6)).Location.X

            ' Each new control sits rowHeight below the last row's Y, at the X and width of its
            ' column.
            RowNumberLabels6.AddLabel(Upper + rowHeight, columnX(1), columnWidths(1), Me.ControlHeight)
            BrandBoxes6.AddTextBox(Upper + rowHeight, columnX(2), columnWidths(2))
            DescriptionBoxes6.AddTextEntry(Upper + rowHeight, columnX(3), columnWidths(3))
            ProductBoxes6.AddProductBox6(Upper + rowHeight, columnX(4), columnWidths(4))
            ConcentrationBoxes6.AddDomainUpDown(Upper + rowHeight, columnX(5), columnWidths(5))
            ProductPictures6.AddPictureBox(Upper + rowHeight, columnX(6), columnWidths(6), Me.ControlHeight)
            ReadingBoxes6.AddReadingBox6(Upper + rowHeight, columnX(7), columnWidths(7))
            WeightBoxes6.AddHiddenTextBox(Upper + rowHeight, columnX(8), columnWidths(8))
            HelpPictures6.AddStepPictureSix(Upper + rowHeight, columnX(9), columnWidths(9), Me.ControlHeight)

            ' Only products of type "ICA" go into the new row's list, scanning indexes 1 through
            ' LastProductIndex.
            For X = 1 To PoolSettings.LastProductIndex
                If PoolSettings.ChemicalProducts(X).Purpose = "ICA" Then ProductBoxes6(rowLimits(6) + 1).Items.Add(PoolSettings.ChemicalProducts(X).Code)
            Next

            Me.HintToolTip.SetToolTip(Me.HelpPictures6(rowLimits(6) + 1), Utilities.GetLocalizedString("T0879"))

            BrandBoxes6(rowLimits(6) + 1).Focus()

            ' After a new row is built, the count is set past the limit, so the next call builds
            ' another row. With limit 5 the limit becomes 6 and the count 7.
            rowLimits(6) += 1
            currentCounts(6) = rowLimits(6) + 1
        End If

    End Sub

    Private Sub MainForm2_FormClosing(
    ByVal sender As Object,
    ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Dim hasDuplicates As Boolean
        Dim answer As System.Windows.Forms.DialogResult

        ' Without changes the form closes with no prompts.
        If Not HasChanges Then Exit Sub

        ' The duplicate check decides which of the two prompts is shown.
        hasDuplicates = Me.HasDuplicateText()

        If hasDuplicates Then

            Utilities.CloseOpenForms()

            ' No is the default button, so pressing Enter cancels the close. Yes closes without
            ' saving.
            answer = MessageBox.Show(Utilities.GetLocalizedString("M153"),
                                Utilities.GetLocalizedString("T0006"),
                                MessageBoxButtons.YesNo,
                                MessageBoxIcon.Question,
                                MessageBoxDefaultButton.Button2)
            If answer = Windows.Forms.DialogResult.No Then

                e.Cancel = True
                Exit Sub

            End If

        ElseIf Not hasDuplicates Then

            Utilities.CloseOpenForms()

            'Ask user if they wish to save changes
            answer = MessageBox.Show(Utilities.GetLocalizedString("M022"),
                                Utilities.GetLocalizedString("T0006"),
                                MessageBoxButtons.YesNo,
                                MessageBoxIcon.Question,
                                MessageBoxDefaultButton.Button2)
            If answer = Windows.Forms.DialogResult.No Then

                Exit Sub

            ElseIf answer = Windows.Forms.DialogResult.Yes Then

                Call SaveDosageData()

            End If

        End If

    End Sub

End Class
