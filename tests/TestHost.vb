Imports System.Reflection

''' <summary>
''' Where the tests begin: behind the licence gate, at the MDI, as AccessKeyForm's Continue shows it during the
''' trial (no registration is made or faked). Data files live in the program's folder, as in a run.
''' </summary>
Friend Module TestHost

    ''' <summary>Closes every window and data file, and deletes the data files, so that the next start is a first one.</summary>
    Friend Sub FreshStart()
        CloseAll()
        For Each pattern As String In New String() {"*.daf", "*.ini"}
            For Each file As String In IO.Directory.GetFiles(Application.StartupPath, pattern)
                IO.File.Delete(file)
            Next
        Next
        If IO.Directory.Exists(Application.StartupPath & "/Memo") Then IO.Directory.Delete(Application.StartupPath & "/Memo", True)
    End Sub

    ''' <summary>Shows the MDI main window (its Load reads or creates the data files) and returns it.</summary>
    Friend Function OpenMdi() As MainForm3
        Dim mdi As MainForm3 = My.Forms.MainForm3
        mdi.Show()
        Application.DoEvents()
        Return mdi
    End Function

    ''' <summary>
    ''' Closes the windows and the program's data files. The VB runtime keeps the file numbers of each assembly
    ''' apart, so the program's files are closed as the program's own FileClose() would close them.
    ''' </summary>
    Friend Sub CloseAll()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            f.Dispose()
        Next
        GetType(FileSystem).GetMethod("CloseAllFiles", BindingFlags.NonPublic Or BindingFlags.Static, Nothing,
                                       New Type() {GetType(Assembly)}, Nothing).Invoke(Nothing, New Object() {GetType(MainForm3).Assembly})
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Runs an action that shows message boxes and answers each with the next of the answers (OK past their end).
    ''' Returns the texts of the boxes shown.
    ''' </summary>
    Friend Function Answering(answers As DialogResult(), action As Action) As List(Of String)
        Dim texts As New List(Of String)
        Dim ticker As New Timer With {.Interval = 100}
        AddHandler ticker.Tick,
            Sub()
                For Each box As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                    If box.GetType().Name = "MessageBoxForm" AndAlso box.Visible AndAlso box.DialogResult = DialogResult.None Then
                        texts.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
                        box.DialogResult = If(texts.Count <= answers.Length, answers(texts.Count - 1), DialogResult.OK)
                    End If
                Next
            End Sub
        ticker.Start()
        Try
            action()
        Finally
            ticker.Dispose()
        End Try
        Return texts
    End Function
End Module
