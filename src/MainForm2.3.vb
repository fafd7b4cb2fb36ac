Partial Public Class MainForm2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Groups are checked in order, and the function returns at the first duplicate, so only one
    ''' warning appears, naming the earliest group with a repeat. Returns False when no group has
    ''' one.
    ''' </summary>
    Private Function HasDuplicateText() As Boolean
        HasDuplicateText = False
        For outerIndex As Integer = 0 To rowLimits(1)
            For innerIndex As Integer = 0 To rowLimits(1)
                ' VB's And does not short-circuit, so both Visible properties are read even when
                ' the indices match. Every index up to the limit must exist in the collection.
                ' Hidden boxes never count.
                If outerIndex <> innerIndex And FirstBoxes(outerIndex).Visible And FirstBoxes(innerIndex).Visible Then
                    ' Trimmed text is compared, so " 12" matches "12". Blank or all-space boxes
                    ' are never treated as duplicates. Each pair is visited twice, which only
                    ' repeats the same test.
                    If Trim(FirstBoxes(outerIndex).Text) = Trim(FirstBoxes(innerIndex).Text) And Not Trim(FirstBoxes(outerIndex).Text) = "" Then
                        ' Other forms are closed before the warning is shown.
                        Utilities.CloseOpenForms()
                        ' The first key names the group (M142, then M145 to M149). M143 and the
                        ' M144 caption are shared by all six groups.
                        MessageBox.Show(Utilities.GetLocalizedString("M142") & vbCrLf & Utilities.GetLocalizedString("M143"), Utilities.GetLocalizedString("M144"), MessageBoxButtons.OK)
                        HasDuplicateText = True
                        Exit Function
                    End If
                End If
            Next
        Next
        For outerIndex As Integer = 0 To rowLimits(2)
            For innerIndex As Integer = 0 To rowLimits(2)
                If outerIndex <> innerIndex And LampTwo(outerIndex).Visible And LampTwo(innerIndex).Visible Then
                    If Trim(LampTwo(outerIndex).Text) = Trim(LampTwo(innerIndex).Text) And Not Trim(LampTwo(outerIndex).Text) = "" Then
                        Utilities.CloseOpenForms()
                        MessageBox.Show(Utilities.GetLocalizedString("M145") & vbCrLf & Utilities.GetLocalizedString("M143"), Utilities.GetLocalizedString("M144"), MessageBoxButtons.OK)
                        HasDuplicateText = True
                        Exit Function
                    End If
                End If
            Next
        Next
        For outerIndex As Integer = 0 To rowLimits(3)
            For innerIndex As Integer = 0 To rowLimits(3)
                If outerIndex <> innerIndex And LampThree(outerIndex).Visible And LampThree(innerIndex).Visible Then
                    If Trim(LampThree(outerIndex).Text) = Trim(LampThree(innerIndex).Text) And Not Trim(LampThree(outerIndex).Text) = "" Then
                        Utilities.CloseOpenForms()
                        MessageBox.Show(Utilities.GetLocalizedString("M146") & vbCrLf & Utilities.GetLocalizedString("M143"), Utilities.GetLocalizedString("M144"), MessageBoxButtons.OK)
                        HasDuplicateText = True
                        Exit Function
                    End If
                End If
            Next
        Next
        For outerIndex As Integer = 0 To rowLimits(4)
            For innerIndex As Integer = 0 To rowLimits(4)
                If outerIndex <> innerIndex And FourthBoxes(outerIndex).Visible And FourthBoxes(innerIndex).Visible Then
                    If Trim(FourthBoxes(outerIndex).Text) = Trim(FourthBoxes(innerIndex).Text) And Not Trim(FourthBoxes(outerIndex).Text) = "" Then
                        Utilities.CloseOpenForms()
                        MessageBox.Show(Utilities.GetLocalizedString("M147") & vbCrLf & Utilities.GetLocalizedString("M143"), Utilities.GetLocalizedString("M144"), MessageBoxButtons.OK)
                        HasDuplicateText = True
                        Exit Function
                    End If
                End If
            Next
        Next
        For outerIndex As Integer = 0 To rowLimits(5)
            For innerIndex As Integer = 0 To rowLimits(5)
                If outerIndex <> innerIndex And LampFive(outerIndex).Visible And LampFive(innerIndex).Visible Then
                    If Trim(LampFive(outerIndex).Text) = Trim(LampFive(innerIndex).Text) And Not Trim(LampFive(outerIndex).Text) = "" Then
                        Utilities.CloseOpenForms()
                        MessageBox.Show(Utilities.GetLocalizedString("M148") & vbCrLf & Utilities.GetLocalizedString("M143"), Utilities.GetLocalizedString("M144"), MessageBoxButtons.OK)
                        HasDuplicateText = True
                        Exit Function
                    End If
                End If
            Next
        Next
        For outerIndex As Integer = 0 To rowLimits(6)
            For innerIndex As Integer = 0 To rowLimits(6)
                If outerIndex <> innerIndex And LampSix(outerIndex).Visible And LampSix(innerIndex).Visible Then
                    If Trim(LampSix(outerIndex).Text) = Trim(LampSix(innerIndex).Text) And Not Trim(LampSix(outerIndex).Text) = "" Then
                        Utilities.CloseOpenForms()
                        MessageBox.Show(Utilities.GetLocalizedString("M149") & vbCrLf & Utilities.GetLocalizedString("M143"), Utilities.GetLocalizedString("M144"), MessageBoxButtons.OK)
                        HasDuplicateText = True
                        Exit Function
                    End If
                End If
            Next
        Next
    End Function

End Class
