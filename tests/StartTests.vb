''' <summary>The program's start: the splash and its licence gate.</summary>
Public Class StartTests

    <Fact>
    Public Sub StartStopsAtTheLicenceGateWhereTheProgramWasNeverInstalled()
        ' FreshStart clears the data files and resets module state, so this value is still absent
        ' and Main has to stop at the gate.
        TestHost.FreshStart()
        Assert.Null(My.Computer.Registry.GetValue(PoolSettings.ResourceName33, PoolSettings.ResourceName34, Nothing))

        Dim shown As List(Of String) = TestHost.Answering({DialogResult.OK}, Sub() My.MyApplication.Main(New String() {}))

        Assert.Equal(1, shown.Count)
        Assert.StartsWith("M337", shown(0))
        ' The gate ends the run before the MDI opens or any data file is created.
        Assert.Empty(Application.OpenForms.OfType(Of MainForm3)())
        Assert.Empty(IO.Directory.GetFiles(Application.StartupPath, "*.daf"))
    End Sub
End Class
