' Fills the main form's pool detail inputs from one customer profile and, while
' PoolSettings.IsExporting is set, copies the same values into labels on the pool chemistry form,
' converting volume and pump rate into a second unit when one is configured. Volume and rate use
' one formatting rule: two decimals when the unit code is 2 and the value is under 25, otherwise
' whole numbers with thousands grouping. Closing the form asks about unsaved changes, then either
' undoes pending deletions, saves the record, or cancels. Unless PoolSettings.IsMetric is set, the
' close is turned into a hide.
Option Strict Off
Option Explicit On

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set by the closing handler when ValidateInput returns True, and cleared again whichever
    ''' answer the user gives.
    ''' </summary>
    Public HasUnsavedChanges As Boolean

    ''' <summary>
    ''' Blanks only the editable pool fields. NoteTextBox and ValueTextBox are left as they are, and
    ''' LoadPoolDetails overwrites them anyway.
    ''' </summary>
    Public Sub ClearInputs()
        ThirdTextBox2.Text = ""
        FourthTextBox.Text = ""
        FifthTextBox.Text = ""
        FirstComboBox.Text = ""
        SecondComboBox.Text = ""
        ThirdComboBox.Text = ""
        FourthComboBox.Text = ""
        FifthComboBox.Text = ""
        SixthComboBox.Text = ""
        SeventhComboBox.Text = ""
        EighthComboBox.Text = ""
        NinthComboBox.Text = ""
    End Sub
    ''' <summary>
    ''' PlIndex is used directly as the index into CustomerProfiles and is not range-checked here.
    ''' </summary>
    Public Sub LoadPoolDetails(ByVal PlIndex As Integer)

        Dim i As Integer
        i = PlIndex

        NoteTextBox.Text = CStr(PoolSettings.CustomerProfiles(i).Number)
        ValueTextBox.Text = CStr(PoolSettings.CustomerProfiles(i).Created)
        ThirdTextBox2.Text = PoolSettings.CustomerProfiles(i).Name
        If PoolSettings.IsExporting Then
            ' Copies the current position from SecondNumericUpDown2, which also feeds the counter
            ' label below.
            App.Forms.PoolChemistryForm.nudPoolDescription.Value = CDec(SecondNumericUpDown2.Value)
            App.Forms.PoolChemistryForm.txtPoolDescription.Text = PoolSettings.CustomerProfiles(i).Name
            ' Shows the ID only when it is positive. Zero or a negative number leaves the label
            ' blank.
            If Not PoolSettings.CustomerProfiles(i).Number <= 0 Then
                App.Forms.PoolChemistryForm.LblPoolIDValue.Text = CStr(PoolSettings.CustomerProfiles(i).Number)
            Else
                App.Forms.PoolChemistryForm.LblPoolIDValue.Text = ""
            End If
            ' Shows position over total, for example position 3 of a customer with 5 pools gives
            ' "3/5".
            App.Forms.PoolChemistryForm.lblPoolCounter.Text = CStr(SecondNumericUpDown2.Value) & "/" & CStr(PoolSettings.ActiveCustomer.PoolCount)
        End If

        If PoolSettings.CustomerProfiles(i).Balance > 0 Then

            ' Example with main unit code 2: a balance of 12.5 shows "12.50", while 1234.4 takes
            ' the other branch and shows "1,234". A balance of zero or less leaves both fields
            ' blank.
            If PoolSettings.SecondaryProfile.MainParameters.Volume_Main = 2 And PoolSettings.CustomerProfiles(i).Balance < CDec(25) Then
                FourthTextBox.Text = Format(PoolSettings.CustomerProfiles(i).Balance, "#,##0.00")
                If PoolSettings.IsExporting Then
                    App.Forms.PoolChemistryForm.lblPvolumeMain.Text = Format(PoolSettings.CustomerProfiles(i).Balance, "#,##0.00")
                End If
            Else
                FourthTextBox.Text = Format(PoolSettings.CustomerProfiles(i).Balance, "#,##0")
                If PoolSettings.IsExporting Then
                    App.Forms.PoolChemistryForm.lblPvolumeMain.Text = Format(PoolSettings.CustomerProfiles(i).Balance, "#,##0")
                End If
            End If
        Else
            FourthTextBox.Text = ""
            If PoolSettings.IsExporting Then
                App.Forms.PoolChemistryForm.lblPvolumeMain.Text = ""
            End If
        End If

        If PoolSettings.IsExporting Then
            If PoolSettings.CustomerProfiles(i).Balance > 0 Then
                ' Converts only when a second unit is set (non-zero) and differs from the main
                ' unit. Otherwise the second column repeats the main label, so the main label must
                ' already be filled above.
                If (PoolSettings.SecondaryProfile.MainParameters.Volume_Second <> 0 And PoolSettings.SecondaryProfile.MainParameters.Volume_Main <> PoolSettings.SecondaryProfile.MainParameters.Volume_Second) Then


                    If PoolSettings.SecondaryProfile.MainParameters.Volume_Second = 2 Then


                        ' The two-decimal test is made on the converted value, not the stored one.
                        ' The same conversion is computed again for display.
                        If Utilities.ConvertVolumeUnits(PoolSettings.CustomerProfiles(i).Balance, PoolSettings.SecondaryProfile.MainParameters.Volume_Main, PoolSettings.SecondaryProfile.MainParameters.Volume_Second) < CDec(25) Then
                            App.Forms.PoolChemistryForm.lblPvolumeSecond.Text = Format(Utilities.ConvertVolumeUnits(PoolSettings.CustomerProfiles(i).Balance, PoolSettings.SecondaryProfile.MainParameters.Volume_Main, PoolSettings.SecondaryProfile.MainParameters.Volume_Second), "#,##0.00")
                        Else
                            App.Forms.PoolChemistryForm.lblPvolumeSecond.Text = Format(Utilities.ConvertVolumeUnits(PoolSettings.CustomerProfiles(i).Balance, PoolSettings.SecondaryProfile.MainParameters.Volume_Main, PoolSettings.SecondaryProfile.MainParameters.Volume_Second), "#,##0")
                        End If
                    Else
                        App.Forms.PoolChemistryForm.lblPvolumeSecond.Text = Format(Utilities.ConvertVolumeUnits(PoolSettings.CustomerProfiles(i).Balance, PoolSettings.SecondaryProfile.MainParameters.Volume_Main, PoolSettings.SecondaryProfile.MainParameters.Volume_Second), "#,##0")
                    End If
                Else
                    App.Forms.PoolChemistryForm.lblPvolumeSecond.Text = App.Forms.PoolChemistryForm.lblPvolumeMain.Text
                End If
            Else
                App.Forms.PoolChemistryForm.lblPvolumeSecond.Text = ""
            End If
        End If


        If PoolSettings.IsExporting Then
            ' Unit codes index ChemicalFormulas directly to get the unit text. Capacity labels add
            ' " / h" to it.
            App.Forms.PoolChemistryForm.lblVolumeUnitMain.Text = PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.MainParameters.Volume_Main)
            App.Forms.PoolChemistryForm.lblCapacityUnitMain.Text = PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.MainParameters.Volume_Main) & " / h"
            ' A second unit of 0 hides all four second-column labels. Any other value shows them
            ' again, so a later load can undo an earlier hide.
            If PoolSettings.SecondaryProfile.MainParameters.Volume_Second = 0 Then
                App.Forms.PoolChemistryForm.lblPvolumeSecond.Visible = False
                App.Forms.PoolChemistryForm.lblVolumeUnitSecond.Visible = False
                App.Forms.PoolChemistryForm.lblPpumpcapacitySecond.Visible = False
                App.Forms.PoolChemistryForm.lblCapacityUnitSecond.Visible = False
            Else
                App.Forms.PoolChemistryForm.lblVolumeUnitSecond.Text = PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.MainParameters.Volume_Second)
                App.Forms.PoolChemistryForm.lblCapacityUnitSecond.Text = PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.MainParameters.Volume_Second) & " / h"
                App.Forms.PoolChemistryForm.lblPvolumeSecond.Visible = True
                App.Forms.PoolChemistryForm.lblVolumeUnitSecond.Visible = True
                App.Forms.PoolChemistryForm.lblPpumpcapacitySecond.Visible = True
                App.Forms.PoolChemistryForm.lblCapacityUnitSecond.Visible = True
            End If

        ' This pump-rate block sits inside the export If that closes further down, so it runs only
        ' while exporting.
        If PoolSettings.CustomerProfiles(i).Rate > 0 Then

            If (PoolSettings.SecondaryProfile.MainParameters.Volume_Second <> 0 And PoolSettings.SecondaryProfile.MainParameters.Volume_Main <> PoolSettings.SecondaryProfile.MainParameters.Volume_Second) Then


                If PoolSettings.SecondaryProfile.MainParameters.Volume_Second = 2 Then

                    If Utilities.ConvertVolumeUnits(PoolSettings.CustomerProfiles(i).Rate, PoolSettings.SecondaryProfile.MainParameters.Volume_Main, PoolSettings.SecondaryProfile.MainParameters.Volume_Second) < CDec(25) Then
                        App.Forms.PoolChemistryForm.lblPpumpcapacitySecond.Text = Format(Utilities.ConvertVolumeUnits(PoolSettings.CustomerProfiles(i).Rate, PoolSettings.SecondaryProfile.MainParameters.Volume_Main, PoolSettings.SecondaryProfile.MainParameters.Volume_Second), "#,##0.00")
                    Else
                        App.Forms.PoolChemistryForm.lblPpumpcapacitySecond.Text = Format(Utilities.ConvertVolumeUnits(PoolSettings.CustomerProfiles(i).Rate, PoolSettings.SecondaryProfile.MainParameters.Volume_Main, PoolSettings.SecondaryProfile.MainParameters.Volume_Second), "#,##0")
                    End If
                Else
                    App.Forms.PoolChemistryForm.lblPpumpcapacitySecond.Text = Format(Utilities.ConvertVolumeUnits(PoolSettings.CustomerProfiles(i).Rate, PoolSettings.SecondaryProfile.MainParameters.Volume_Main, PoolSettings.SecondaryProfile.MainParameters.Volume_Second), "#,##0")
                End If
            Else
                ' Formatted here as for the main column, since FifthTextBox is filled only further down.
                App.Forms.PoolChemistryForm.lblPpumpcapacitySecond.Text = Format(PoolSettings.CustomerProfiles(i).Rate, If(PoolSettings.SecondaryProfile.MainParameters.Volume_Main = 2 And PoolSettings.CustomerProfiles(i).Rate < CDec(25), "#,##0.00", "#,##0"))
            End If
        Else
            App.Forms.PoolChemistryForm.lblPpumpcapacitySecond.Text = ""
        End If

        End If


        ' Stored codes start at 1 and combo indexes at 0, so code 1 selects the first item. Code 0
        ' gives -1, which clears the selection. A code past the item count raises an out-of-range
        ' error.
        FirstComboBox.SelectedIndex = PoolSettings.CustomerProfiles(i).Usage - 1
        SecondComboBox.SelectedIndex = PoolSettings.CustomerProfiles(i).Surface - 1
        ThirdComboBox.SelectedIndex = PoolSettings.CustomerProfiles(i).Location - 1
        FourthComboBox.SelectedIndex = PoolSettings.CustomerProfiles(i).Level - 1
        FifthComboBox.SelectedIndex = PoolSettings.CustomerProfiles(i).Circulation - 1
        SixthComboBox.SelectedIndex = PoolSettings.CustomerProfiles(i).Sun - 1
        SeventhComboBox.SelectedIndex = PoolSettings.CustomerProfiles(i).SanitizerKind - 1
        ' Runs after SeventhComboBox has its selection, so that choice is already in place when it
        ' is called.
        Call SelectMatchingItem(i)
        EighthComboBox.SelectedIndex = PoolSettings.CustomerProfiles(i).Frequency - 1
        NinthComboBox.SelectedIndex = PoolSettings.CustomerProfiles(i).Filter - 1

        ' Uses the same decimal rule as the volume. This fills the main pump-rate column, which
        ' the export block above does not set.
        If PoolSettings.CustomerProfiles(i).Rate > 0 Then

            If PoolSettings.SecondaryProfile.MainParameters.Volume_Main = 2 And PoolSettings.CustomerProfiles(i).Rate < CDec(25) Then
                FifthTextBox.Text = Format(PoolSettings.CustomerProfiles(i).Rate, "#,##0.00")
                If PoolSettings.IsExporting Then
                    App.Forms.PoolChemistryForm.lblPpumpcapacityMain.Text = Format(PoolSettings.CustomerProfiles(i).Rate, "#,##0.00")
                End If
            Else
                FifthTextBox.Text = Format(PoolSettings.CustomerProfiles(i).Rate, "#,##0")
                If PoolSettings.IsExporting Then
                    App.Forms.PoolChemistryForm.lblPpumpcapacityMain.Text = Format(PoolSettings.CustomerProfiles(i).Rate, "#,##0")
                End If
            End If

        Else
            FifthTextBox.Text = ""
            If PoolSettings.IsExporting Then
                App.Forms.PoolChemistryForm.lblPpumpcapacityMain.Text = ""
            End If
        End If

        If PoolSettings.IsExporting Then
            ' These name arrays are indexed by the raw stored code with no -1, unlike the combo
            ' boxes. So each array must have an entry at the code's own position.
            App.Forms.PoolChemistryForm.lblPcategory.Text = PoolSettings.PoolTypeNames(PoolSettings.CustomerProfiles(i).Usage)
            App.Forms.PoolChemistryForm.lblPcoating.Text = PoolSettings.PoolTypeCodes(PoolSettings.CustomerProfiles(i).Surface)
            App.Forms.PoolChemistryForm.lblPlocation.Text = PoolSettings.ReadingNames(PoolSettings.CustomerProfiles(i).Location)
            App.Forms.PoolChemistryForm.lblPfrequency.Text = PoolSettings.UnitNames(PoolSettings.CustomerProfiles(i).Level)
            App.Forms.PoolChemistryForm.lblPsunshine.Text = PoolSettings.StatusNames(PoolSettings.CustomerProfiles(i).Circulation)
            App.Forms.PoolChemistryForm.lblPpollution.Text = PoolSettings.ExposureNames(PoolSettings.CustomerProfiles(i).Sun)
            App.Forms.PoolChemistryForm.lblPtreatment.Text = PoolSettings.FilterNames(PoolSettings.CustomerProfiles(i).SanitizerKind)
            App.Forms.PoolChemistryForm.lblPfreshwater.Text = PoolSettings.ActionNames(PoolSettings.CustomerProfiles(i).Frequency)
            App.Forms.PoolChemistryForm.lblPfiltration.Text = PoolSettings.ReminderNames(PoolSettings.CustomerProfiles(i).Filter)

        End If


    End Sub

    ''' <summary>
    ''' Example: with LowerPercentLimit at 250 the threshold is 2.5. A named profile with balance
    ''' 2.5 returns True, and any profile with an empty name returns False.
    ''' </summary>
    Public Function IsPoolAboveThreshold(ByVal PoolIndex As Integer) As Boolean

        If PoolSettings.CustomerProfiles(PoolIndex).Name <> "" And PoolSettings.CustomerProfiles(PoolIndex).Balance >= LowerPercentLimit / 100 Then
            IsPoolAboveThreshold = True
        Else
            IsPoolAboveThreshold = False
        End If

    End Function

    ''' <summary>
    ''' Handles Activated, so it runs each time the form gains focus. Because IsLocked is cleared
    ''' afterwards, the form is centred only on the first activation after the flag is set.
    ''' </summary>
    Private Sub OnFormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If PoolSettings.IsLocked Then
            Utilities.CenterFormOnParent(Me)
        End If
        PoolSettings.IsLocked = False
    End Sub

    Private Sub OnFormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' FormClosed is not raised when the closing handler sets e.Cancel, so this flag is cleared
        ' only on a real close, not when the form is only hidden.
        PoolSettings.CurrentFlags.HasChlorine = False
    End Sub

    Private Sub OnFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Dim answer As System.Windows.Forms.DialogResult
        Dim Index As Integer
        Dim File_Entrance As String
        Dim ex As System.Exception

        'Event vor dem Schliessen (= Beenden eigentliches Programm)
        If Not PoolSettings.IsEditing Then
            ' Other forms are closed here only when not editing. They are closed again below
            ' whenever there are unsaved changes.
            Utilities.CloseOpenForms()
        End If
        Me.SaveCustomerDetails()

        ' SaveCustomerDetails runs first, so this check sees the state after that call.
        If ValidateInput() = True Then  'Dateänderungen noch nicht gespeichert
            HasUnsavedChanges = True
        End If

        If HasUnsavedChanges Then

            Utilities.CloseOpenForms()

            answer = System.Windows.Forms.MessageBox.Show(Utilities.GetLocalizedString("M096"), Utilities.GetLocalizedString("M097"), System.Windows.Forms.MessageBoxButtons.YesNoCancel, System.Windows.Forms.MessageBoxIcon.Question, System.Windows.Forms.MessageBoxDefaultButton.Button1)


            If answer = System.Windows.Forms.DialogResult.No Then

                ' "No" discards changes: each file renamed with a delete mark is renamed back.
                ' DeletedFilePaths is read from index 1 up to DeletedFileCount.
                If DeletedFileCount > 0 Then

                    For Index = 1 To DeletedFileCount

                        Try

                            ' Replace removes every "Del" in the file name, case-sensitive, not
                            ' in the folders above it.
                            File_Entrance = PathWithoutDeleteMark(DeletedFilePaths(Index))

                            ' The Catch is empty, so a rename that fails skips only that file and
                            ' the loop goes on with the rest.
                            Rename(DeletedFilePaths(Index), File_Entrance)

                        Catch ex

                        End Try

                    Next

                    ' Resets the list so the same paths are not restored a second time on a later
                    ' close.
                    DeletedFileCount = 0
                    ReDim DeletedFilePaths(0)

                End If

                HasUnsavedChanges = False
                If Not PoolSettings.IsMetric Then
                    ' Option Strict Off lets 1 convert to True. The close is cancelled and the
                    ' form hidden instead, unless IsMetric asks for a real close.
                    e.Cancel = 1
                    Me.Hide()
                End If
            ElseIf answer = System.Windows.Forms.DialogResult.Yes Then
                SaveRecord()
                HasUnsavedChanges = False
                If Not PoolSettings.IsMetric Then
                    e.Cancel = 1
                    Me.Hide()
                End If
            ElseIf answer = System.Windows.Forms.DialogResult.Cancel Then
                HasUnsavedChanges = False
                ' Cancel keeps the form open and also clears IsMetric, so the next close attempt
                ' falls back to hiding.
                PoolSettings.IsMetric = False
                e.Cancel = 1
            End If

        Else
            ' Without pending changes no question is asked, and the same hide-or-close rule
            ' applies.
            If Not PoolSettings.IsMetric Then
                e.Cancel = 1
                Me.Hide()
            End If
        End If


        ' Reset after every path, including a cancelled close, so the next closing pass again
        ' closes open forms at the start.
        PoolSettings.IsEditing = False

    End Sub


End Class
