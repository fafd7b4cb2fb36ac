' Updates a set of preview controls from the pages grid selection and restricts what the user can
' type into several inputs. When a row is selected, a value in column 3 shows the controls with an
' empty margin box. A value in column 4 instead reads record i+1 from file number 13 and shows its
' Month. Otherwise the controls are hidden. Two text boxes accept only digits and backspace, and
' the combo box responds only to the Up and Down arrows, copying its text into PreviewLabel.
Partial Public Class MainForm4
    Inherits Form

    Private Sub PagesGrid_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PagesGrid.SelectionChanged
        ' No control is changed while isDirty is True.
        If isDirty = True Then Exit Sub
        Dim startIndex As Integer = 0

        ' Each selected row is applied in turn, so with several rows selected the last one decides
        ' what the controls show.
        For i As Integer = startIndex To PagesGrid.RowCount - 1
            If PagesGrid.Rows(i).Selected = True Then
                If PagesGrid.Item(3, i).Value IsNot Nothing Then

                    ToLabel.Visible = True
                    MarginTextBox.Visible = True
                    PreviewLabel.Visible = True
                    MarginTextBox.Text = ""
                ElseIf PagesGrid.Item(4, i).Value IsNot Nothing Then
                    ToLabel.Visible = True
                    MarginTextBox.Visible = True
                    PreviewLabel.Visible = True

                    ' FileGet record numbers start at 1, so grid row 0 reads record 1. File number
                    ' 13 must already be open.
                    FileGet(13, PoolSettings.TreatmentLog, i + 1)
                    MarginTextBox.Text = PoolSettings.TreatmentLog.Month
                Else
                    ToLabel.Visible = False
                    MarginTextBox.Visible = False
                    PreviewLabel.Visible = False
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Clears the dose result, which belongs to the pool it was calculated for.
    ''' </summary>
    Public Sub ClearResult()
        HeaderTextBox.Text = ""
    End Sub

    Private Sub CalculateButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyButton.Click
        CalculateResult()
    End Sub

    Private Sub CopiesTextBox_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles PageRangeTextBox.KeyPress
        ' Codes 48 to 57 are the digits 0 to 9, and 8 is backspace. Any other key is swallowed;
        ' for example, "a" (97) is rejected.
        If (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) And Asc(e.KeyChar) <> 8 Then
            e.Handled = True
        End If
    End Sub

    Private Sub MarginTextBox_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MarginTextBox.KeyPress
        If (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) And Asc(e.KeyChar) <> 8 Then
            e.Handled = True
        End If
    End Sub

    Private Sub OrientationComboBox_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles OrientationComboBox.KeyDown
        ' Only the Up and Down arrows pass through to the combo box.
        If e.KeyCode <> Keys.Down And e.KeyCode <> Keys.Up Then e.Handled = True
    End Sub

    Private Sub OrientationComboBox_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles OrientationComboBox.KeyPress
        ' Every typed character is dropped, so the combo text can't be edited by typing.
        e.Handled = True
    End Sub

    Private Sub OrientationComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OrientationComboBox.SelectedIndexChanged
        PreviewLabel.Text = OrientationComboBox.Text
    End Sub
End Class
