Imports System.Reflection

''' <summary>
''' Where the tests begin: behind the licence gate, at the MDI, as AccessKeyForm's Continue shows it during the
''' trial (no registration is made or faked). Data files live in the program's folder, as in a run.
''' </summary>
Friend Module TestHost

    ''' <summary>Closes everything and deletes the data files: the next start is a first one, in a new process.</summary>
    Friend Sub FreshStart()
        CloseAll()
        For Each pattern As String In New String() {"*.daf", "*.ini"}
            For Each file As String In IO.Directory.GetFiles(Application.StartupPath, pattern)
                IO.File.Delete(file)
            Next
        Next
        If IO.Directory.Exists(Application.StartupPath & "/Memo") Then IO.Directory.Delete(Application.StartupPath & "/Memo", True)
        ' No version of the program stored yet (MainForm3.StartupChecks's CheckSoftwareVersion writes it on a first start).
        Dim key As String = PoolSettings.ResourceName39 & GetType(MainForm3).Assembly.GetCustomAttribute(Of AssemblyProductAttribute)().Product
        Using stored As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(key.Substring(key.IndexOf("\"c) + 1), True)
            If stored IsNot Nothing Then stored.DeleteValue(PoolSettings.ResourceName47, False)
        End Using
        NewProcess()
    End Sub

    ''' <summary>Closes everything and starts again on the files the last run left: the MDI of a new process.</summary>
    Friend Function Restart() As MainForm3
        CloseAll()
        NewProcess()
        Return OpenMdi()
    End Function

    ''' <summary>Shows the MDI main window (its Load reads or creates the data files) and returns it.</summary>
    Friend Function OpenMdi() As MainForm3
        Dim mdi As MainForm3 = My.Forms.MainForm3
        mdi.Show()
        Application.DoEvents()
        Return mdi
    End Function

    ''' <summary>
    ''' Opens the customer window from the MDI's customer button, saves customer 1 with one pool of the volume
    ''' given (fill adds to the pool's fields first) and leaves it loaded as the active customer.
    ''' </summary>
    Friend Function SaveCustomerWithPool(volume As String, Optional fill As Action(Of MainForm) = Nothing) As MainForm
        OpenMdi().FourthButton.PerformClick()
        Dim window As MainForm = My.Forms.MainForm
        For i As Integer = 1 To 50
            If Not window.RefreshTimer.Enabled Then Exit For
            Threading.Thread.Sleep(10)
            Application.DoEvents()
        Next
        window.FirstInputBox.Text = "1"
        window.MainTextBox.Text = "Acme"
        window.ThirdTextBox2.Text = "Garden"
        window.FourthTextBox.Focus()
        window.FourthTextBox.Text = volume
        window.FirstComboBox.Focus()
        If fill IsNot Nothing Then fill(window)
        Answering({DialogResult.OK}, Sub() window.FirstToolButton.PerformClick())
        Return window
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
    ''' Runs an action and answers each modal window it shows (message boxes, the print, page and font dialogs, the
    ''' program's own dialogs) with the next of the answers, OK past their end: OK presses the window's accept (or
    ''' Apply) button, so that its handler runs. Returns the texts of the message boxes and the titles of the others.
    ''' </summary>
    Friend Function Answering(answers As DialogResult(), action As Action) As List(Of String)
        Dim texts As New List(Of String)
        Dim answered As New HashSet(Of Form)
        Dim ticker As New Timer With {.Interval = 100}
        AddHandler ticker.Tick,
            Sub()
                For Each box As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                    If box.Modal AndAlso box.Visible AndAlso answered.Add(box) Then
                        Dim message As FieldInfo = box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                        texts.Add(If(message Is Nothing, box.Text, CStr(message.GetValue(box))))
                        Dim answer As DialogResult = If(texts.Count <= answers.Length, answers(texts.Count - 1), DialogResult.OK)
                        Dim accept As IButtonControl = box.AcceptButton
                        Dim apply As PropertyInfo = box.GetType().GetProperty("ApplyButton", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                        If accept Is Nothing AndAlso apply IsNot Nothing Then accept = CType(apply.GetValue(box), IButtonControl)
                        If answer = DialogResult.OK AndAlso accept IsNot Nothing Then accept.PerformClick() Else box.DialogResult = answer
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

    ''' <summary>Module state as a new process has it, and the language SplashForm's Load takes on a first start.</summary>
    Private Sub NewProcess()
        For Each field As FieldInfo In GetType(PoolSettings).GetFields(BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic)
            If Not field.IsLiteral Then field.SetValue(Nothing, Nothing)
        Next
        GetType(PoolSettings).TypeInitializer.Invoke(Nothing, Nothing)
        PoolSettings.SecondaryProfile.Language = PoolSettings.Language.English_UK
    End Sub
End Module
