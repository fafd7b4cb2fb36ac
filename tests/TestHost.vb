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

    ''' <summary>Closes the windows and the data files that a test left open.</summary>
    Friend Sub CloseAll()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            f.Dispose()
        Next
        FileClose()
        Application.DoEvents()
    End Sub
End Module
