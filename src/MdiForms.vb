''' <summary>
''' Windows that the code closes or hides when they are open but whose own code is not
''' in this project: their callers only ask whether they were created, and close or hide them.
''' </summary>
Public Class MainMation
    Inherits System.Windows.Forms.Form
End Class

Public Class FindPending
    Inherits System.Windows.Forms.Form
End Class

Public Class HelpForm
    Inherits System.Windows.Forms.Form
End Class

Public Class WaitForm
    Inherits System.Windows.Forms.Form
End Class

Public Class frmMsgBoxMultiLanguages
    Inherits System.Windows.Forms.Form
End Class

Public Class DisplayEditProductProperties
    Inherits System.Windows.Forms.Form
End Class

Public Class DisplayChangeTestName
    Inherits System.Windows.Forms.Form
End Class

Public Class frmAllAccessories
    Inherits System.Windows.Forms.Form
End Class
