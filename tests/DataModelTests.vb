Imports System.Reflection

''' <summary>
''' The data model's jobs: the records written to and read from their files, the saturation index, the unit
''' conversions of the dosing forms, and the texts of the chosen language.
''' </summary>
Public Class DataModelTests

    <Fact>
    Public Sub RecordsRoundTripThroughTheirFiles()
        TestHost.FreshStart()
        TestHost.OpenMdi()
        TestHost.CloseAll()

        ' The options record as the first start wrote it, changed and written back.
        Dim options As New PoolSettings.ReportOptions
        FileOpen(1, DataFile(PoolSettings.ResourceName15), OpenMode.Random, , , 1700)
        FileGet(1, options, 1)
        Assert.Equal("Arial", options.Heading)
        Assert.Equal(1, options.PageMargin)
        options.Legend = "PDF"
        options.DetailLevel = PoolSettings.PoolDetailLevel.PoolDetailed_3
        FilePut(1, options, 1)
        FileClose(1)

        ' A customer with its contact arrays sized as MainForm3.FormLoad sizes them, its pool, and the counters.
        Dim customer As New PoolSettings.CustomerRecord With {.CustomerId = 17, .Street2 = "Acme", .Phone2 = "Doe", .Mobile = "Jane", .CreatedOn = #5/6/2024#, .PoolCount = 1}
        ReDim customer.Tags(5), customer.Emails(5), customer.Addresses(5), customer.Phones(5), customer.Pools(5), customer.Services(5), customer.Contacts(5), customer.Invoices(5), customer.Payments(3), customer.Receipts(3)
        customer.Tags(2) = "office"
        customer.Receipts(3) = "www.example.org"
        Dim pool As New PoolSettings.CustomerProfile With {.Id = 17, .Number = 1, .Name = "Main pool", .Balance = 48.5D, .SanitizerKind = PoolSettings.Sanitizer.SaltChlorination_3}
        Dim counters As New PoolSettings.DosageCounters With {.CustomerCount = 1, .ProfileCount = 1}
        FileOpen(1, DataFile(PoolSettings.ResourceName02), OpenMode.Random, , , 2350)
        FilePut(1, customer, 1)
        FileClose(1)
        FileOpen(1, DataFile(PoolSettings.ResourceName03), OpenMode.Random, , , 175)
        FilePut(1, pool, 1)
        FileClose(1)
        FileOpen(1, DataFile(PoolSettings.ResourceName01), OpenMode.Random, , , 160)
        FilePut(1, counters, 1)
        FileClose(1)

        ' A second start reads the counters and the options back.
        TestHost.Restart()
        Assert.Equal(1L, PoolSettings.CurrentCounters.ProfileCount)
        Assert.Equal("PDF", PoolSettings.CurrentOptions.Legend)
        Assert.Equal(PoolSettings.PoolDetailLevel.PoolDetailed_3, PoolSettings.CurrentOptions.DetailLevel)
        TestHost.CloseAll()

        Dim customerRead As New PoolSettings.CustomerRecord
        Dim poolRead As New PoolSettings.CustomerProfile
        FileOpen(1, DataFile(PoolSettings.ResourceName02), OpenMode.Random, , , 2350)
        FileGet(1, customerRead, 1)
        FileClose(1)
        FileOpen(1, DataFile(PoolSettings.ResourceName03), OpenMode.Random, , , 175)
        FileGet(1, poolRead, 1)
        FileClose(1)
        Assert.Equal(17, customerRead.CustomerId)
        Assert.Equal("Doe", customerRead.Phone2)
        Assert.Equal(#5/6/2024#, customerRead.CreatedOn)
        Assert.Equal("office", customerRead.Tags(2))
        Assert.Equal("www.example.org", customerRead.Receipts(3))
        Assert.Equal("Main pool", poolRead.Name)
        Assert.Equal(48.5D, poolRead.Balance)
        Assert.Equal(PoolSettings.Sanitizer.SaltChlorination_3, poolRead.SanitizerKind)
    End Sub

    <Fact>
    Public Sub SaturationIndexTellsBalancedFromCorrosiveWater()
        TestHost.FreshStart()
        TestHost.OpenMdi()

        ' pH, degrees C, calcium hardness, alkalinity, CyA, TDS: the MDI's load fills the factor tables. The
        ' balanced water's alkalinity is corrected for its CyA (without it the index would be -0.02).
        Dim balanced As Single = Utilities.CalculateSaturationIndex(True, 7.4, 28, 250, 100, 30, 1000)
        Dim corrosive As Single = Utilities.CalculateSaturationIndex(False, 6.8, 10, 50, 40, 0, 1000)
        Assert.InRange(balanced, -0.07!, -0.04!)
        Assert.InRange(corrosive, -2.3!, -2.0!)
        Assert.Equal(-1000.0!, Utilities.CalculateSaturationIndex(False, 4.5, 28, 250, 100, 0, 1000))
        TestHost.CloseAll()
    End Sub

    <Fact>
    Public Sub UnitConversionsOfTheDosingForms()
        TestHost.FreshStart()
        TestHost.OpenMdi()

        Assert.Equal("2 lb 3 oz", Utilities.FormatImperialWeight("1000"))
        Assert.InRange(Utilities.ParseUsWeight("2 lb 3½ oz"), 1006D, 1007D)
        Assert.Equal(Format(2.64, "0.00") & " gal", Utilities.FormatImperialVolume("10000"))
        ' 10 litres in US gallons and back
        Assert.Equal(2.64D, Math.Round(Utilities.ConvertVolumeUnits(10D, 1, 4), 2))
        Assert.Equal(10D, Math.Round(Utilities.ConvertVolumeUnits(2.641721D, 4, 1), 3))
        TestHost.CloseAll()
    End Sub

    <Fact>
    Public Sub TextsComeFromTheChosenLanguage()
        ' Every table holds each key as its own text, so each table used here marks its texts with its language.
        Dim chosen As PoolSettings.Language = PoolSettings.SecondaryProfile.Language
        UseTable("ResGermanDE", New MarkedTable("de"))
        UseTable("ResFrenchFR", New MarkedTable("fr"))
        Try
            PoolSettings.SecondaryProfile.Language = PoolSettings.Language.German
            Assert.Equal("de T0263 Main pool", Utilities.GetLocalizedString("T0263", "|1", "Main pool"))
            PoolSettings.SecondaryProfile.Language = PoolSettings.Language.French
            Assert.Equal("fr T0263 Main pool", Utilities.GetLocalizedString("T0263", "|1", "Main pool"))
        Finally
            UseTable("ResGermanDE", Nothing)
            UseTable("ResFrenchFR", Nothing)
            PoolSettings.SecondaryProfile.Language = chosen
        End Try
    End Sub

    ''' <summary>A data file beside the program, named as the program names it.</summary>
    Private Shared Function DataFile(name As String) As String
        Return Application.StartupPath & "\" & name
    End Function

    ''' <summary>Puts a table in place of a language's string table (Nothing: the embedded one again).</summary>
    Private Shared Sub UseTable(tableName As String, table As Resources.ResourceManager)
        Dim tableClass As Type = GetType(PoolSettings).Assembly.GetType("My.Resources." & tableName)
        tableClass.GetFields(BindingFlags.Static Or BindingFlags.NonPublic).First(Function(f) f.FieldType Is GetType(Resources.ResourceManager)).SetValue(Nothing, table)
    End Sub

    Private Class MarkedTable
        Inherits Resources.ResourceManager
        Private ReadOnly Mark As String
        Public Sub New(mark As String)
            Me.Mark = mark
        End Sub
        Public Overrides Function GetString(name As String) As String
            Return Mark & " " & name & " |1"
        End Function
    End Class

End Class
