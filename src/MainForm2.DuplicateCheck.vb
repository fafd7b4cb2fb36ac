' Checks six groups of brand text boxes for repeated entries. Each group is an array, BrandBoxes1
' through BrandBoxes6, whose last checked index comes from the matching rowLimits entry. Inside
' one group, every visible box is compared with every other visible box using trimmed text. Groups
' are never compared with each other. The first repeat found closes other forms, shows a message
' naming that group and returns True, so callers can treat True as "stop, input invalid".
Partial Public Class MainForm2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Scans the groups in order 1 to 6 and returns on the first duplicate, so at most one message
    ''' is shown per call. Each BrandBoxesN array must hold at least rowLimits(N)+1 elements or the
    ''' indexing fails.
    ''' </summary>
    Private Function HasDuplicateText() As Boolean
        ' Stays False when no group contains a repeat, including when every box is hidden or
        ' blank.
        HasDuplicateText = False
        ' Both loops cover the same range, so each unordered pair is visited twice, as (i,j) and
        ' (j,i). This does not change the result because the first match exits.
        For outerIndex As Integer = 0 To rowLimits(1)
            For innerIndex As Integer = 0 To rowLimits(1)
                ' Hidden boxes are ignored, so a stale value left in a hidden row cannot trigger
                ' the message. The outerIndex <> innerIndex test stops a box from matching itself.
                If outerIndex <> innerIndex And BrandBoxes1(outerIndex).Visible And BrandBoxes1(innerIndex).Visible Then
                    ' Trimming makes " X1" and "X1 " count as equal. Boxes that are empty or
                    ' whitespace-only never count, so several blank rows are allowed.
                    If Trim(BrandBoxes1(outerIndex).Text) = Trim(BrandBoxes1(innerIndex).Text) And Not Trim(BrandBoxes1(outerIndex).Text) = "" Then
                        Utilities.CloseOpenForms()
                        ' The first line uses the group-specific key (M142 here, M145 to M149 for
                        ' later groups), followed by the shared key M143. M144 is the caption for
                        ' every group.
                        MessageBox.Show(Utilities.GetLocalizedString("M142") & vbCrLf & Utilities.GetLocalizedString("M143"), Utilities.GetLocalizedString("M144"), MessageBoxButtons.OK)
                        HasDuplicateText = True
                        ' Leaves at once, so later groups are not checked once a duplicate is
                        ' reported.
                        Exit Function
                    End If
                End If
            Next
        Next
        ' Group 2 repeats the same test against rowLimits(2). Only the message key differs.
        For outerIndex As Integer = 0 To rowLimits(2)
            For innerIndex As Integer = 0 To rowLimits(2)
                If outerIndex <> innerIndex And BrandBoxes2(outerIndex).Visible And BrandBoxes2(innerIndex).Visible Then
                    If Trim(BrandBoxes2(outerIndex).Text) = Trim(BrandBoxes2(innerIndex).Text) And Not Trim(BrandBoxes2(outerIndex).Text) = "" Then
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
                If outerIndex <> innerIndex And BrandBoxes3(outerIndex).Visible And BrandBoxes3(innerIndex).Visible Then
                    If Trim(BrandBoxes3(outerIndex).Text) = Trim(BrandBoxes3(innerIndex).Text) And Not Trim(BrandBoxes3(outerIndex).Text) = "" Then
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
                If outerIndex <> innerIndex And BrandBoxes4(outerIndex).Visible And BrandBoxes4(innerIndex).Visible Then
                    If Trim(BrandBoxes4(outerIndex).Text) = Trim(BrandBoxes4(innerIndex).Text) And Not Trim(BrandBoxes4(outerIndex).Text) = "" Then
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
                If outerIndex <> innerIndex And BrandBoxes5(outerIndex).Visible And BrandBoxes5(innerIndex).Visible Then
                    If Trim(BrandBoxes5(outerIndex).Text) = Trim(BrandBoxes5(innerIndex).Text) And Not Trim(BrandBoxes5(outerIndex).Text) = "" Then
                        Utilities.CloseOpenForms()
                        MessageBox.Show(Utilities.GetLocalizedString("M148") & vbCrLf & Utilities.GetLocalizedString("M143"), Utilities.GetLocalizedString("M144"), MessageBoxButtons.OK)
                        HasDuplicateText = True
                        Exit Function
                    End If
                End If
            Next
        Next
        ' Last group. Falling out of this loop returns the default False.
        For outerIndex As Integer = 0 To rowLimits(6)
            For innerIndex As Integer = 0 To rowLimits(6)
                If outerIndex <> innerIndex And BrandBoxes6(outerIndex).Visible And BrandBoxes6(innerIndex).Visible Then
                    If Trim(BrandBoxes6(outerIndex).Text) = Trim(BrandBoxes6(innerIndex).Text) And Not Trim(BrandBoxes6(outerIndex).Text) = "" Then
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
