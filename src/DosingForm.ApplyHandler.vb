' Responds to the Apply event of ᣛᙅ with a handler that performs no action.
Partial Public Class DosingForm
    Inherits Form

    ''' <summary>
    ''' Handles requires ᣛᙅ to be a WithEvents field of DosingForm.
    ''' </summary>
    Private Sub HandleApply(sender As Object, e As EventArgs) Handles ᣛᙅ.Apply

    End Sub
End Class
