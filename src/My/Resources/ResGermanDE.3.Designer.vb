Namespace My.Resources

    Partial Friend Class ResGermanDE

        Friend Shared ReadOnly Property M262() As String
            Get
                Return ResourceManager.GetString("M262", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M263() As String
            Get
                Return ResourceManager.GetString("M263", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M264() As String
            Get
                Return ResourceManager.GetString("M264", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M265() As String
            Get
                Return ResourceManager.GetString("M265", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M266() As String
            Get
                Return ResourceManager.GetString("M266", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M267() As String
            Get
                Return ResourceManager.GetString("M267", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M268() As String
            Get
                Return ResourceManager.GetString("M268", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M269() As String
            Get
                Return ResourceManager.GetString("M269", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M270() As String
            Get
                Return ResourceManager.GetString("M270", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M271() As String
            Get
                Return ResourceManager.GetString("M271", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M272() As String
            Get
                Return ResourceManager.GetString("M272", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M273() As String
            Get
                Return ResourceManager.GetString("M273", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M274() As String
            Get
                Return ResourceManager.GetString("M274", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M275() As String
            Get
                Return ResourceManager.GetString("M275", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M276() As String
            Get
                Return ResourceManager.GetString("M276", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M277() As String
            Get
                Return ResourceManager.GetString("M277", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M278() As String
            Get
                Return ResourceManager.GetString("M278", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M279() As String
            Get
                Return ResourceManager.GetString("M279", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M280() As String
            Get
                Return ResourceManager.GetString("M280", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M281() As String
            Get
                Return ResourceManager.GetString("M281", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M282() As String
            Get
                Return ResourceManager.GetString("M282", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M283() As String
            Get
                Return ResourceManager.GetString("M283", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M284() As String
            Get
                Return ResourceManager.GetString("M284", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M285() As String
            Get
                Return ResourceManager.GetString("M285", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M286() As String
            Get
                Return ResourceManager.GetString("M286", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M287() As String
            Get
                Return ResourceManager.GetString("M287", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M288() As String
            Get
                Return ResourceManager.GetString("M288", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M289() As String
            Get
                Return ResourceManager.GetString("M289", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M290() As String
            Get
                Return ResourceManager.GetString("M290", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M291() As String
            Get
                Return ResourceManager.GetString("M291", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M292() As String
            Get
                Return ResourceManager.GetString("M292", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M293() As String
            Get
                Return ResourceManager.GetString("M293", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M294() As String
            Get
                Return ResourceManager.GetString("M294", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M295() As String
            Get
                Return ResourceManager.GetString("M295", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M296() As String
            Get
                Return ResourceManager.GetString("M296", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M297() As String
            Get
                Return ResourceManager.GetString("M297", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M298() As String
            Get
                Return ResourceManager.GetString("M298", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M299() As String
            Get
                Return ResourceManager.GetString("M299", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M300() As String
            Get
                Return ResourceManager.GetString("M300", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M301() As String
            Get
                Return ResourceManager.GetString("M301", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M302() As String
            Get
                Return ResourceManager.GetString("M302", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M303() As String
            Get
                Return ResourceManager.GetString("M303", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M304() As String
            Get
                Return ResourceManager.GetString("M304", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M305() As String
            Get
                Return ResourceManager.GetString("M305", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M306() As String
            Get
                Return ResourceManager.GetString("M306", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M307() As String
            Get
                Return ResourceManager.GetString("M307", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M308() As String
            Get
                Return ResourceManager.GetString("M308", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M309() As String
            Get
                Return ResourceManager.GetString("M309", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M310() As String
            Get
                Return ResourceManager.GetString("M310", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M311() As String
            Get
                Return ResourceManager.GetString("M311", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M312() As String
            Get
                Return ResourceManager.GetString("M312", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M313() As String
            Get
                Return ResourceManager.GetString("M313", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M314() As String
            Get
                Return ResourceManager.GetString("M314", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M315() As String
            Get
                Return ResourceManager.GetString("M315", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M316() As String
            Get
                Return ResourceManager.GetString("M316", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M317() As String
            Get
                Return ResourceManager.GetString("M317", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M318() As String
            Get
                Return ResourceManager.GetString("M318", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M319() As String
            Get
                Return ResourceManager.GetString("M319", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M320() As String
            Get
                Return ResourceManager.GetString("M320", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M321() As String
            Get
                Return ResourceManager.GetString("M321", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M322() As String
            Get
                Return ResourceManager.GetString("M322", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M323() As String
            Get
                Return ResourceManager.GetString("M323", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M324() As String
            Get
                Return ResourceManager.GetString("M324", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M325() As String
            Get
                Return ResourceManager.GetString("M325", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M326() As String
            Get
                Return ResourceManager.GetString("M326", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M327() As String
            Get
                Return ResourceManager.GetString("M327", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M328() As String
            Get
                Return ResourceManager.GetString("M328", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M329() As String
            Get
                Return ResourceManager.GetString("M329", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M330() As String
            Get
                Return ResourceManager.GetString("M330", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M331() As String
            Get
                Return ResourceManager.GetString("M331", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M332() As String
            Get
                Return ResourceManager.GetString("M332", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M333() As String
            Get
                Return ResourceManager.GetString("M333", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M334() As String
            Get
                Return ResourceManager.GetString("M334", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M335() As String
            Get
                Return ResourceManager.GetString("M335", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M336() As String
            Get
                Return ResourceManager.GetString("M336", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M337() As String
            Get
                Return ResourceManager.GetString("M337", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M338() As String
            Get
                Return ResourceManager.GetString("M338", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M339() As String
            Get
                Return ResourceManager.GetString("M339", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M340() As String
            Get
                Return ResourceManager.GetString("M340", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M341() As String
            Get
                Return ResourceManager.GetString("M341", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M342() As String
            Get
                Return ResourceManager.GetString("M342", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M343() As String
            Get
                Return ResourceManager.GetString("M343", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M344() As String
            Get
                Return ResourceManager.GetString("M344", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M345() As String
            Get
                Return ResourceManager.GetString("M345", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M346() As String
            Get
                Return ResourceManager.GetString("M346", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M347() As String
            Get
                Return ResourceManager.GetString("M347", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M348() As String
            Get
                Return ResourceManager.GetString("M348", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M349() As String
            Get
                Return ResourceManager.GetString("M349", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M350() As String
            Get
                Return ResourceManager.GetString("M350", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M351() As String
            Get
                Return ResourceManager.GetString("M351", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M352() As String
            Get
                Return ResourceManager.GetString("M352", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M353() As String
            Get
                Return ResourceManager.GetString("M353", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M354() As String
            Get
                Return ResourceManager.GetString("M354", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M355() As String
            Get
                Return ResourceManager.GetString("M355", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M356() As String
            Get
                Return ResourceManager.GetString("M356", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M357() As String
            Get
                Return ResourceManager.GetString("M357", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M358() As String
            Get
                Return ResourceManager.GetString("M358", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M359() As String
            Get
                Return ResourceManager.GetString("M359", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M360() As String
            Get
                Return ResourceManager.GetString("M360", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M361() As String
            Get
                Return ResourceManager.GetString("M361", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M362() As String
            Get
                Return ResourceManager.GetString("M362", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M363() As String
            Get
                Return ResourceManager.GetString("M363", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M364() As String
            Get
                Return ResourceManager.GetString("M364", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M365() As String
            Get
                Return ResourceManager.GetString("M365", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M366() As String
            Get
                Return ResourceManager.GetString("M366", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M367() As String
            Get
                Return ResourceManager.GetString("M367", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M368() As String
            Get
                Return ResourceManager.GetString("M368", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M369() As String
            Get
                Return ResourceManager.GetString("M369", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M370() As String
            Get
                Return ResourceManager.GetString("M370", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M371() As String
            Get
                Return ResourceManager.GetString("M371", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M372() As String
            Get
                Return ResourceManager.GetString("M372", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M373() As String
            Get
                Return ResourceManager.GetString("M373", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M374() As String
            Get
                Return ResourceManager.GetString("M374", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M375() As String
            Get
                Return ResourceManager.GetString("M375", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M376() As String
            Get
                Return ResourceManager.GetString("M376", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M377() As String
            Get
                Return ResourceManager.GetString("M377", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M378() As String
            Get
                Return ResourceManager.GetString("M378", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M379() As String
            Get
                Return ResourceManager.GetString("M379", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M380() As String
            Get
                Return ResourceManager.GetString("M380", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M381() As String
            Get
                Return ResourceManager.GetString("M381", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M382() As String
            Get
                Return ResourceManager.GetString("M382", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M383() As String
            Get
                Return ResourceManager.GetString("M383", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M384() As String
            Get
                Return ResourceManager.GetString("M384", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M385() As String
            Get
                Return ResourceManager.GetString("M385", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M386() As String
            Get
                Return ResourceManager.GetString("M386", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M387() As String
            Get
                Return ResourceManager.GetString("M387", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M388() As String
            Get
                Return ResourceManager.GetString("M388", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M389() As String
            Get
                Return ResourceManager.GetString("M389", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M390() As String
            Get
                Return ResourceManager.GetString("M390", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M391() As String
            Get
                Return ResourceManager.GetString("M391", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M392() As String
            Get
                Return ResourceManager.GetString("M392", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M393() As String
            Get
                Return ResourceManager.GetString("M393", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M394() As String
            Get
                Return ResourceManager.GetString("M394", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M395() As String
            Get
                Return ResourceManager.GetString("M395", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M396() As String
            Get
                Return ResourceManager.GetString("M396", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M397() As String
            Get
                Return ResourceManager.GetString("M397", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M398() As String
            Get
                Return ResourceManager.GetString("M398", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M399() As String
            Get
                Return ResourceManager.GetString("M399", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M400() As String
            Get
                Return ResourceManager.GetString("M400", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0000() As String
            Get
                Return ResourceManager.GetString("T0000", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0001() As String
            Get
                Return ResourceManager.GetString("T0001", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0002() As String
            Get
                Return ResourceManager.GetString("T0002", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0003() As String
            Get
                Return ResourceManager.GetString("T0003", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0004() As String
            Get
                Return ResourceManager.GetString("T0004", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0005() As String
            Get
                Return ResourceManager.GetString("T0005", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0006() As String
            Get
                Return ResourceManager.GetString("T0006", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0007() As String
            Get
                Return ResourceManager.GetString("T0007", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0008() As String
            Get
                Return ResourceManager.GetString("T0008", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0009() As String
            Get
                Return ResourceManager.GetString("T0009", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0010() As String
            Get
                Return ResourceManager.GetString("T0010", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0011() As String
            Get
                Return ResourceManager.GetString("T0011", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0012() As String
            Get
                Return ResourceManager.GetString("T0012", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0013() As String
            Get
                Return ResourceManager.GetString("T0013", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0014() As String
            Get
                Return ResourceManager.GetString("T0014", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0015() As String
            Get
                Return ResourceManager.GetString("T0015", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0016() As String
            Get
                Return ResourceManager.GetString("T0016", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0017() As String
            Get
                Return ResourceManager.GetString("T0017", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0018() As String
            Get
                Return ResourceManager.GetString("T0018", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0019() As String
            Get
                Return ResourceManager.GetString("T0019", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0020() As String
            Get
                Return ResourceManager.GetString("T0020", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0021() As String
            Get
                Return ResourceManager.GetString("T0021", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0022() As String
            Get
                Return ResourceManager.GetString("T0022", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0023() As String
            Get
                Return ResourceManager.GetString("T0023", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0024() As String
            Get
                Return ResourceManager.GetString("T0024", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0025() As String
            Get
                Return ResourceManager.GetString("T0025", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0026() As String
            Get
                Return ResourceManager.GetString("T0026", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0027() As String
            Get
                Return ResourceManager.GetString("T0027", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0028() As String
            Get
                Return ResourceManager.GetString("T0028", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0029() As String
            Get
                Return ResourceManager.GetString("T0029", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0030() As String
            Get
                Return ResourceManager.GetString("T0030", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0031() As String
            Get
                Return ResourceManager.GetString("T0031", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0032() As String
            Get
                Return ResourceManager.GetString("T0032", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0033() As String
            Get
                Return ResourceManager.GetString("T0033", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0034() As String
            Get
                Return ResourceManager.GetString("T0034", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0035() As String
            Get
                Return ResourceManager.GetString("T0035", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0036() As String
            Get
                Return ResourceManager.GetString("T0036", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0037() As String
            Get
                Return ResourceManager.GetString("T0037", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0038() As String
            Get
                Return ResourceManager.GetString("T0038", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0039() As String
            Get
                Return ResourceManager.GetString("T0039", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0040() As String
            Get
                Return ResourceManager.GetString("T0040", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0041() As String
            Get
                Return ResourceManager.GetString("T0041", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0042() As String
            Get
                Return ResourceManager.GetString("T0042", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0043() As String
            Get
                Return ResourceManager.GetString("T0043", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0044() As String
            Get
                Return ResourceManager.GetString("T0044", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0045() As String
            Get
                Return ResourceManager.GetString("T0045", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0046() As String
            Get
                Return ResourceManager.GetString("T0046", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0047() As String
            Get
                Return ResourceManager.GetString("T0047", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0048() As String
            Get
                Return ResourceManager.GetString("T0048", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0049() As String
            Get
                Return ResourceManager.GetString("T0049", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0050() As String
            Get
                Return ResourceManager.GetString("T0050", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0051() As String
            Get
                Return ResourceManager.GetString("T0051", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0052() As String
            Get
                Return ResourceManager.GetString("T0052", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0053() As String
            Get
                Return ResourceManager.GetString("T0053", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0054() As String
            Get
                Return ResourceManager.GetString("T0054", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0055() As String
            Get
                Return ResourceManager.GetString("T0055", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0056() As String
            Get
                Return ResourceManager.GetString("T0056", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0057() As String
            Get
                Return ResourceManager.GetString("T0057", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0058() As String
            Get
                Return ResourceManager.GetString("T0058", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0059() As String
            Get
                Return ResourceManager.GetString("T0059", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0060() As String
            Get
                Return ResourceManager.GetString("T0060", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0061() As String
            Get
                Return ResourceManager.GetString("T0061", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0062() As String
            Get
                Return ResourceManager.GetString("T0062", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0063() As String
            Get
                Return ResourceManager.GetString("T0063", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0064() As String
            Get
                Return ResourceManager.GetString("T0064", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0065() As String
            Get
                Return ResourceManager.GetString("T0065", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0066() As String
            Get
                Return ResourceManager.GetString("T0066", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0067() As String
            Get
                Return ResourceManager.GetString("T0067", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0068() As String
            Get
                Return ResourceManager.GetString("T0068", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0069() As String
            Get
                Return ResourceManager.GetString("T0069", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0070() As String
            Get
                Return ResourceManager.GetString("T0070", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0071() As String
            Get
                Return ResourceManager.GetString("T0071", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0072() As String
            Get
                Return ResourceManager.GetString("T0072", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0073() As String
            Get
                Return ResourceManager.GetString("T0073", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0074() As String
            Get
                Return ResourceManager.GetString("T0074", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0075() As String
            Get
                Return ResourceManager.GetString("T0075", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0076() As String
            Get
                Return ResourceManager.GetString("T0076", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0077() As String
            Get
                Return ResourceManager.GetString("T0077", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0078() As String
            Get
                Return ResourceManager.GetString("T0078", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0079() As String
            Get
                Return ResourceManager.GetString("T0079", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0080() As String
            Get
                Return ResourceManager.GetString("T0080", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0081() As String
            Get
                Return ResourceManager.GetString("T0081", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0082() As String
            Get
                Return ResourceManager.GetString("T0082", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0083() As String
            Get
                Return ResourceManager.GetString("T0083", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0084() As String
            Get
                Return ResourceManager.GetString("T0084", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0085() As String
            Get
                Return ResourceManager.GetString("T0085", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0086() As String
            Get
                Return ResourceManager.GetString("T0086", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0087() As String
            Get
                Return ResourceManager.GetString("T0087", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0088() As String
            Get
                Return ResourceManager.GetString("T0088", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0089() As String
            Get
                Return ResourceManager.GetString("T0089", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0090() As String
            Get
                Return ResourceManager.GetString("T0090", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0091() As String
            Get
                Return ResourceManager.GetString("T0091", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0092() As String
            Get
                Return ResourceManager.GetString("T0092", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0093() As String
            Get
                Return ResourceManager.GetString("T0093", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0094() As String
            Get
                Return ResourceManager.GetString("T0094", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0095() As String
            Get
                Return ResourceManager.GetString("T0095", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0096() As String
            Get
                Return ResourceManager.GetString("T0096", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0097() As String
            Get
                Return ResourceManager.GetString("T0097", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0098() As String
            Get
                Return ResourceManager.GetString("T0098", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0099() As String
            Get
                Return ResourceManager.GetString("T0099", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0100() As String
            Get
                Return ResourceManager.GetString("T0100", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0101() As String
            Get
                Return ResourceManager.GetString("T0101", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0102() As String
            Get
                Return ResourceManager.GetString("T0102", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0103() As String
            Get
                Return ResourceManager.GetString("T0103", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0104() As String
            Get
                Return ResourceManager.GetString("T0104", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0105() As String
            Get
                Return ResourceManager.GetString("T0105", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0106() As String
            Get
                Return ResourceManager.GetString("T0106", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0107() As String
            Get
                Return ResourceManager.GetString("T0107", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0108() As String
            Get
                Return ResourceManager.GetString("T0108", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0109() As String
            Get
                Return ResourceManager.GetString("T0109", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0110() As String
            Get
                Return ResourceManager.GetString("T0110", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0111() As String
            Get
                Return ResourceManager.GetString("T0111", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0112() As String
            Get
                Return ResourceManager.GetString("T0112", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0113() As String
            Get
                Return ResourceManager.GetString("T0113", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0114() As String
            Get
                Return ResourceManager.GetString("T0114", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0115() As String
            Get
                Return ResourceManager.GetString("T0115", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0116() As String
            Get
                Return ResourceManager.GetString("T0116", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0117() As String
            Get
                Return ResourceManager.GetString("T0117", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0118() As String
            Get
                Return ResourceManager.GetString("T0118", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0119() As String
            Get
                Return ResourceManager.GetString("T0119", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0120() As String
            Get
                Return ResourceManager.GetString("T0120", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0121() As String
            Get
                Return ResourceManager.GetString("T0121", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0122() As String
            Get
                Return ResourceManager.GetString("T0122", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0123() As String
            Get
                Return ResourceManager.GetString("T0123", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0124() As String
            Get
                Return ResourceManager.GetString("T0124", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0125() As String
            Get
                Return ResourceManager.GetString("T0125", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0126() As String
            Get
                Return ResourceManager.GetString("T0126", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0127() As String
            Get
                Return ResourceManager.GetString("T0127", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0128() As String
            Get
                Return ResourceManager.GetString("T0128", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0129() As String
            Get
                Return ResourceManager.GetString("T0129", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0130() As String
            Get
                Return ResourceManager.GetString("T0130", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0131() As String
            Get
                Return ResourceManager.GetString("T0131", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0132() As String
            Get
                Return ResourceManager.GetString("T0132", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0133() As String
            Get
                Return ResourceManager.GetString("T0133", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0134() As String
            Get
                Return ResourceManager.GetString("T0134", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0135() As String
            Get
                Return ResourceManager.GetString("T0135", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0136() As String
            Get
                Return ResourceManager.GetString("T0136", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0137() As String
            Get
                Return ResourceManager.GetString("T0137", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0138() As String
            Get
                Return ResourceManager.GetString("T0138", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0139() As String
            Get
                Return ResourceManager.GetString("T0139", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
