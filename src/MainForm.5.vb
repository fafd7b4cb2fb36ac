Option Strict Off
Option Explicit On

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    Public HasUnsavedChanges As Boolean

    ''' <summary>
    ''' NoteTextBox and ValueTextBox are not cleared here.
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
    ''' PlIndex indexes CustomerProfiles. The report form is written only while IsExporting is set.
    ''' </summary>
    Public Sub LoadPoolDetails(ByVal PlIndex As Integer)

        Dim i As Integer
        i = PlIndex

        NoteTextBox.Text = CStr(PoolSettings.CustomerProfiles(i).PoolId)
        ValueTextBox.Text = CStr(PoolSettings.CustomerProfiles(i).PoolValue)
        ThirdTextBox2.Text = PoolSettings.CustomerProfiles(i).Description
        If PoolSettings.IsExporting Then
            App.Forms.ChemicalListForm.nudPoolDescription.Value = CDec(SecondNumericUpDown2.Value)
            App.Forms.ChemicalListForm.txtPoolDescription.Text = PoolSettings.CustomerProfiles(i).Description
            ' An id of zero or below is shown as blank rather than as a number.
            If Not PoolSettings.CustomerProfiles(i).PoolId <= 0 Then
                App.Forms.ChemicalListForm.LblPoolIDValue.Text = CStr(PoolSettings.CustomerProfiles(i).PoolId)
            Else
                App.Forms.ChemicalListForm.LblPoolIDValue.Text = ""
            End If
            ' This shows as position/total, for example "3/12".
            App.Forms.ChemicalListForm.lblPoolCounter.Text = CStr(SecondNumericUpDown2.Value) & "/" & CStr(PoolSettings.ActiveCustomer.PoolCount)
        End If

        If PoolSettings.CustomerProfiles(i).Volume > 0 Then

            ' Two decimals are used only for main unit code 2 below 25: 12.5 shows "12.50", while
            ' 1234.6 shows "1,235".
            If PoolSettings.SecondaryProfile.Volumes.Volume_Main = 2 And PoolSettings.CustomerProfiles(i).Volume < CDec(25) Then
                FourthTextBox.Text = Format(PoolSettings.CustomerProfiles(i).Volume, "#,##0.00")
                If PoolSettings.IsExporting Then
                    App.Forms.ChemicalListForm.lblPvolumeMain.Text = Format(PoolSettings.CustomerProfiles(i).Volume, "#,##0.00")
                End If
            Else
                FourthTextBox.Text = Format(PoolSettings.CustomerProfiles(i).Volume, "#,##0")
                If PoolSettings.IsExporting Then
                    App.Forms.ChemicalListForm.lblPvolumeMain.Text = Format(PoolSettings.CustomerProfiles(i).Volume, "#,##0")
                End If
            End If
        Else
            FourthTextBox.Text = ""
            If PoolSettings.IsExporting Then
                App.Forms.ChemicalListForm.lblPvolumeMain.Text = ""
            End If
        End If

        If PoolSettings.IsExporting Then
            If PoolSettings.CustomerProfiles(i).Volume > 0 Then
                ' A converted second value appears only when a second unit is set and differs from
                ' the main one. Otherwise the main text is copied.
                If (PoolSettings.SecondaryProfile.Volumes.Volume_Second <> 0 And PoolSettings.SecondaryProfile.Volumes.Volume_Main <> PoolSettings.SecondaryProfile.Volumes.Volume_Second) Then


                    If PoolSettings.SecondaryProfile.Volumes.Volume_Second = 2 Then


                        ' The 25 threshold applies to the converted value, not the stored one.
                        If Utilities.ConvertVolumeUnits(PoolSettings.CustomerProfiles(i).Volume, PoolSettings.SecondaryProfile.Volumes.Volume_Main, PoolSettings.SecondaryProfile.Volumes.Volume_Second) < CDec(25) Then
                            App.Forms.ChemicalListForm.lblPvolumeSecond.Text = Format(Utilities.ConvertVolumeUnits(PoolSettings.CustomerProfiles(i).Volume, PoolSettings.SecondaryProfile.Volumes.Volume_Main, PoolSettings.SecondaryProfile.Volumes.Volume_Second), "#,##0.00")
                        Else
                            App.Forms.ChemicalListForm.lblPvolumeSecond.Text = Format(Utilities.ConvertVolumeUnits(PoolSettings.CustomerProfiles(i).Volume, PoolSettings.SecondaryProfile.Volumes.Volume_Main, PoolSettings.SecondaryProfile.Volumes.Volume_Second), "#,##0")
                        End If
                    Else
                        App.Forms.ChemicalListForm.lblPvolumeSecond.Text = Format(Utilities.ConvertVolumeUnits(PoolSettings.CustomerProfiles(i).Volume, PoolSettings.SecondaryProfile.Volumes.Volume_Main, PoolSettings.SecondaryProfile.Volumes.Volume_Second), "#,##0")
                    End If
                Else
                    ' This relies on lblPvolumeMain having been filled above, so that block must
                    ' stay first.
                    App.Forms.ChemicalListForm.lblPvolumeSecond.Text = App.Forms.ChemicalListForm.lblPvolumeMain.Text
                End If
            Else
                App.Forms.ChemicalListForm.lblPvolumeSecond.Text = ""
            End If
        End If


        If PoolSettings.IsExporting Then
            App.Forms.ChemicalListForm.lblVolumeUnitMain.Text = PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.Volumes.Volume_Main)
            App.Forms.ChemicalListForm.lblCapacityUnitMain.Text = PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.Volumes.Volume_Main) & " / h"
            ' Second unit code 0 means no second unit, and the whole second column of the report
            ' is hidden.
            If PoolSettings.SecondaryProfile.Volumes.Volume_Second = 0 Then
                App.Forms.ChemicalListForm.lblPvolumeSecond.Visible = False
                App.Forms.ChemicalListForm.lblVolumeUnitSecond.Visible = False
                App.Forms.ChemicalListForm.lblPpumpcapacitySecond.Visible = False
                App.Forms.ChemicalListForm.lblCapacityUnitSecond.Visible = False
            Else
                App.Forms.ChemicalListForm.lblVolumeUnitSecond.Text = PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.Volumes.Volume_Second)
                App.Forms.ChemicalListForm.lblCapacityUnitSecond.Text = PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.Volumes.Volume_Second) & " / h"
                App.Forms.ChemicalListForm.lblPvolumeSecond.Visible = True
                App.Forms.ChemicalListForm.lblVolumeUnitSecond.Visible = True
                App.Forms.ChemicalListForm.lblPpumpcapacitySecond.Visible = True
                App.Forms.ChemicalListForm.lblCapacityUnitSecond.Visible = True
            End If

        If PoolSettings.CustomerProfiles(i).PumpCapacity > 0 Then

            If (PoolSettings.SecondaryProfile.Volumes.Volume_Second <> 0 And PoolSettings.SecondaryProfile.Volumes.Volume_Main <> PoolSettings.SecondaryProfile.Volumes.Volume_Second) Then


                If PoolSettings.SecondaryProfile.Volumes.Volume_Second = 2 Then

                    If Utilities.ConvertVolumeUnits(PoolSettings.CustomerProfiles(i).PumpCapacity, PoolSettings.SecondaryProfile.Volumes.Volume_Main, PoolSettings.SecondaryProfile.Volumes.Volume_Second) < CDec(25) Then
                        App.Forms.ChemicalListForm.lblPpumpcapacitySecond.Text = Format(Utilities.ConvertVolumeUnits(PoolSettings.CustomerProfiles(i).PumpCapacity, PoolSettings.SecondaryProfile.Volumes.Volume_Main, PoolSettings.SecondaryProfile.Volumes.Volume_Second), "#,##0.00")
                    Else
                        App.Forms.ChemicalListForm.lblPpumpcapacitySecond.Text = Format(Utilities.ConvertVolumeUnits(PoolSettings.CustomerProfiles(i).PumpCapacity, PoolSettings.SecondaryProfile.Volumes.Volume_Main, PoolSettings.SecondaryProfile.Volumes.Volume_Second), "#,##0")
                    End If
                Else
                    App.Forms.ChemicalListForm.lblPpumpcapacitySecond.Text = Format(Utilities.ConvertVolumeUnits(PoolSettings.CustomerProfiles(i).PumpCapacity, PoolSettings.SecondaryProfile.Volumes.Volume_Main, PoolSettings.SecondaryProfile.Volumes.Volume_Second), "#,##0")
                End If
            Else
                App.Forms.ChemicalListForm.lblPpumpcapacitySecond.Text = FifthTextBox.Text
            End If
        Else
            App.Forms.ChemicalListForm.lblPpumpcapacitySecond.Text = ""
        End If

        End If


        ' Stored codes are 1-based. A code of 0 gives -1, which clears the selection. A code past
        ' the item count throws.
        FirstComboBox.SelectedIndex = PoolSettings.CustomerProfiles(i).Category - 1
        SecondComboBox.SelectedIndex = PoolSettings.CustomerProfiles(i).Coating - 1
        ThirdComboBox.SelectedIndex = PoolSettings.CustomerProfiles(i).Location - 1
        FourthComboBox.SelectedIndex = PoolSettings.CustomerProfiles(i).Frequency - 1
        FifthComboBox.SelectedIndex = PoolSettings.CustomerProfiles(i).Sunshine - 1
        SixthComboBox.SelectedIndex = PoolSettings.CustomerProfiles(i).Pollution - 1
        SeventhComboBox.SelectedIndex = PoolSettings.CustomerProfiles(i).Treatment - 1
        Call SelectMatchingItem(i)
        EighthComboBox.SelectedIndex = PoolSettings.CustomerProfiles(i).Freshwater - 1
        NinthComboBox.SelectedIndex = PoolSettings.CustomerProfiles(i).Filtration - 1

        If PoolSettings.CustomerProfiles(i).PumpCapacity > 0 Then

            If PoolSettings.SecondaryProfile.Volumes.Volume_Main = 2 And PoolSettings.CustomerProfiles(i).PumpCapacity < CDec(25) Then
                FifthTextBox.Text = Format(PoolSettings.CustomerProfiles(i).PumpCapacity, "#,##0.00")
                If PoolSettings.IsExporting Then
                    App.Forms.ChemicalListForm.lblPpumpcapacityMain.Text = Format(PoolSettings.CustomerProfiles(i).PumpCapacity, "#,##0.00")
                End If
            Else
                FifthTextBox.Text = Format(PoolSettings.CustomerProfiles(i).PumpCapacity, "#,##0")
                If PoolSettings.IsExporting Then
                    App.Forms.ChemicalListForm.lblPpumpcapacityMain.Text = Format(PoolSettings.CustomerProfiles(i).PumpCapacity, "#,##0")
                End If
            End If

        Else
            FifthTextBox.Text = ""
            If PoolSettings.IsExporting Then
                App.Forms.ChemicalListForm.lblPpumpcapacityMain.Text = ""
            End If
        End If

        If PoolSettings.IsExporting Then
            ' These lookups use the stored 1-based code directly as the index, unlike the combo
            ' boxes above.
            App.Forms.ChemicalListForm.lblPcategory.Text = PoolSettings.PoolTypeNames(PoolSettings.CustomerProfiles(i).Category)
            App.Forms.ChemicalListForm.lblPcoating.Text = PoolSettings.PoolTypeCodes(PoolSettings.CustomerProfiles(i).Coating)
            App.Forms.ChemicalListForm.lblPlocation.Text = PoolSettings.ReadingNames(PoolSettings.CustomerProfiles(i).Location)
            App.Forms.ChemicalListForm.lblPfrequency.Text = PoolSettings.UnitNames(PoolSettings.CustomerProfiles(i).Frequency)
            App.Forms.ChemicalListForm.lblPsunshine.Text = PoolSettings.StatusNames(PoolSettings.CustomerProfiles(i).Sunshine)
            App.Forms.ChemicalListForm.lblPpollution.Text = PoolSettings.ExposureNames(PoolSettings.CustomerProfiles(i).Pollution)
            App.Forms.ChemicalListForm.lblPtreatment.Text = PoolSettings.FilterNames(PoolSettings.CustomerProfiles(i).Treatment)
            App.Forms.ChemicalListForm.lblPfreshwater.Text = PoolSettings.ActionNames(PoolSettings.CustomerProfiles(i).Freshwater)
            App.Forms.ChemicalListForm.lblPfiltration.Text = PoolSettings.ReminderNames(PoolSettings.CustomerProfiles(i).Filtration)

        End If


    End Sub

    Public Function IsPoolAboveThreshold(ByVal PoolIndex As Integer) As Boolean

        ' / is floating division, so a limit of 250 requires a volume of at least 2.5. An empty
        ' description always fails. And evaluates both sides.
        If PoolSettings.CustomerProfiles(PoolIndex).Description <> "" And PoolSettings.CustomerProfiles(PoolIndex).Volume >= LowerPercentLimit / 100 Then
            IsPoolAboveThreshold = True
        Else
            IsPoolAboveThreshold = False
        End If

    End Function

    ''' <summary>
    ''' This handles Activated, so it runs each time the window gains focus. Clearing IsLocked means
    ''' only the first activation after a lock centres the form.
    ''' </summary>
    Private Sub OnFormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If PoolSettings.IsLocked Then
            Utilities.CenterFormOnParent(Me)
        End If
        PoolSettings.IsLocked = False
    End Sub

    Private Sub OnFormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        PoolSettings.CurrentFlags.IsMainFormOpen = False
    End Sub

    Private Sub OnFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Dim answer As System.Windows.Forms.DialogResult
        Dim Index As Integer
        Dim File_Entrance As String
        Dim ex As System.Exception

        'Event vor dem Schliessen (= Beenden eigentliches Programm)
        If Not PoolSettings.IsEditing Then
            Utilities.CloseOpenForms()
        End If
        ' Customer details are written back before the change check runs, on every close attempt.
        Me.SaveCustomerDetails()

        ' True from ValidateInput means there are edits not yet saved. The flag is only raised
        ' here, and only the dialog answers clear it.
        If ValidateInput() = True Then  'Dateänderungen noch nicht gespeichert
            HasUnsavedChanges = True
        End If

        If HasUnsavedChanges Then

            ' Open forms are closed before the prompt even while editing, although the step above
            ' skipped that.
            Utilities.CloseOpenForms()

            answer = System.Windows.Forms.MessageBox.Show(Utilities.GetLocalizedString("M096"), Utilities.GetLocalizedString("M097"), System.Windows.Forms.MessageBoxButtons.YesNoCancel, System.Windows.Forms.MessageBoxIcon.Question, System.Windows.Forms.MessageBoxDefaultButton.Button1)


            If answer = System.Windows.Forms.DialogResult.No Then

                If DeletedFileCount > 0 Then

                    ' The list is 1-based, so slot 0 is never read. Slots 1 to DeletedFileCount
                    ' must hold the renamed paths. A failed rename is skipped so the other files
                    ' are still restored.
                    For Index = 1 To DeletedFileCount

                        Try

                            ' Replace removes every "Del" in the whole path, case-sensitive, not
                            ' only a marker at the end.
                            File_Entrance = DeletedFilePaths(Index).Replace("Del", "")

                            Rename(DeletedFilePaths(Index), File_Entrance)

                        Catch ex

                        End Try

                    Next

                    DeletedFileCount = 0
                    ' This resets the list to a single unused slot 0, matching the count of 0.
                    ReDim DeletedFilePaths(0)

                End If

                HasUnsavedChanges = False
                If Not PoolSettings.IsMetric Then
                    ' With Option Strict Off, 1 becomes True. The close is cancelled and the
                    ' window is only hidden unless IsMetric is set.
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
                PoolSettings.IsMetric = False
                e.Cancel = 1
            End If

        Else
            If Not PoolSettings.IsMetric Then
                e.Cancel = 1
                Me.Hide()
            End If
        End If


        ' This is reset on every close attempt, including a cancelled one.
        PoolSettings.IsEditing = False

    End Sub


End Class
