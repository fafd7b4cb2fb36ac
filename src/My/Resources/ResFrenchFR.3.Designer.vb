Option Strict On
Option Explicit On

Namespace My.Resources

    Partial Friend Class ResFrenchFR

        Friend Shared ReadOnly Property Message261() As String
            Get
                Return ResourceManager.GetString("M261", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message262() As String
            Get
                Return ResourceManager.GetString("M262", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message263() As String
            Get
                Return ResourceManager.GetString("M263", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message264() As String
            Get
                Return ResourceManager.GetString("M264", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message265() As String
            Get
                Return ResourceManager.GetString("M265", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message266() As String
            Get
                Return ResourceManager.GetString("M266", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message267() As String
            Get
                Return ResourceManager.GetString("M267", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message268() As String
            Get
                Return ResourceManager.GetString("M268", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message269() As String
            Get
                Return ResourceManager.GetString("M269", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message270() As String
            Get
                Return ResourceManager.GetString("M270", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message271() As String
            Get
                Return ResourceManager.GetString("M271", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message272() As String
            Get
                Return ResourceManager.GetString("M272", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message273() As String
            Get
                Return ResourceManager.GetString("M273", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message274() As String
            Get
                Return ResourceManager.GetString("M274", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message275() As String
            Get
                Return ResourceManager.GetString("M275", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message276() As String
            Get
                Return ResourceManager.GetString("M276", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message277() As String
            Get
                Return ResourceManager.GetString("M277", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message278() As String
            Get
                Return ResourceManager.GetString("M278", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message279() As String
            Get
                Return ResourceManager.GetString("M279", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message280() As String
            Get
                Return ResourceManager.GetString("M280", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message281() As String
            Get
                Return ResourceManager.GetString("M281", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message282() As String
            Get
                Return ResourceManager.GetString("M282", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message283() As String
            Get
                Return ResourceManager.GetString("M283", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message284() As String
            Get
                Return ResourceManager.GetString("M284", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message285() As String
            Get
                Return ResourceManager.GetString("M285", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message286() As String
            Get
                Return ResourceManager.GetString("M286", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message287() As String
            Get
                Return ResourceManager.GetString("M287", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message288() As String
            Get
                Return ResourceManager.GetString("M288", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message289() As String
            Get
                Return ResourceManager.GetString("M289", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message290() As String
            Get
                Return ResourceManager.GetString("M290", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message291() As String
            Get
                Return ResourceManager.GetString("M291", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message292() As String
            Get
                Return ResourceManager.GetString("M292", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message293() As String
            Get
                Return ResourceManager.GetString("M293", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message294() As String
            Get
                Return ResourceManager.GetString("M294", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message295() As String
            Get
                Return ResourceManager.GetString("M295", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message296() As String
            Get
                Return ResourceManager.GetString("M296", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message297() As String
            Get
                Return ResourceManager.GetString("M297", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message298() As String
            Get
                Return ResourceManager.GetString("M298", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message299() As String
            Get
                Return ResourceManager.GetString("M299", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message300() As String
            Get
                Return ResourceManager.GetString("M300", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message301() As String
            Get
                Return ResourceManager.GetString("M301", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message302() As String
            Get
                Return ResourceManager.GetString("M302", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message303() As String
            Get
                Return ResourceManager.GetString("M303", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message304() As String
            Get
                Return ResourceManager.GetString("M304", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message305() As String
            Get
                Return ResourceManager.GetString("M305", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message306() As String
            Get
                Return ResourceManager.GetString("M306", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message307() As String
            Get
                Return ResourceManager.GetString("M307", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message308() As String
            Get
                Return ResourceManager.GetString("M308", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message309() As String
            Get
                Return ResourceManager.GetString("M309", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message310() As String
            Get
                Return ResourceManager.GetString("M310", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message311() As String
            Get
                Return ResourceManager.GetString("M311", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message312() As String
            Get
                Return ResourceManager.GetString("M312", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message313() As String
            Get
                Return ResourceManager.GetString("M313", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message314() As String
            Get
                Return ResourceManager.GetString("M314", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message315() As String
            Get
                Return ResourceManager.GetString("M315", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message316() As String
            Get
                Return ResourceManager.GetString("M316", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message317() As String
            Get
                Return ResourceManager.GetString("M317", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message318() As String
            Get
                Return ResourceManager.GetString("M318", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message319() As String
            Get
                Return ResourceManager.GetString("M319", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message320() As String
            Get
                Return ResourceManager.GetString("M320", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message321() As String
            Get
                Return ResourceManager.GetString("M321", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message322() As String
            Get
                Return ResourceManager.GetString("M322", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message323() As String
            Get
                Return ResourceManager.GetString("M323", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message324() As String
            Get
                Return ResourceManager.GetString("M324", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message325() As String
            Get
                Return ResourceManager.GetString("M325", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message326() As String
            Get
                Return ResourceManager.GetString("M326", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message327() As String
            Get
                Return ResourceManager.GetString("M327", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message328() As String
            Get
                Return ResourceManager.GetString("M328", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message329() As String
            Get
                Return ResourceManager.GetString("M329", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message330() As String
            Get
                Return ResourceManager.GetString("M330", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message331() As String
            Get
                Return ResourceManager.GetString("M331", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message332() As String
            Get
                Return ResourceManager.GetString("M332", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message333() As String
            Get
                Return ResourceManager.GetString("M333", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message334() As String
            Get
                Return ResourceManager.GetString("M334", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message335() As String
            Get
                Return ResourceManager.GetString("M335", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message336() As String
            Get
                Return ResourceManager.GetString("M336", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message337() As String
            Get
                Return ResourceManager.GetString("M337", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message338() As String
            Get
                Return ResourceManager.GetString("M338", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message339() As String
            Get
                Return ResourceManager.GetString("M339", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message340() As String
            Get
                Return ResourceManager.GetString("M340", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message341() As String
            Get
                Return ResourceManager.GetString("M341", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message342() As String
            Get
                Return ResourceManager.GetString("M342", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message343() As String
            Get
                Return ResourceManager.GetString("M343", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message344() As String
            Get
                Return ResourceManager.GetString("M344", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message345() As String
            Get
                Return ResourceManager.GetString("M345", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message346() As String
            Get
                Return ResourceManager.GetString("M346", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message347() As String
            Get
                Return ResourceManager.GetString("M347", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message348() As String
            Get
                Return ResourceManager.GetString("M348", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message349() As String
            Get
                Return ResourceManager.GetString("M349", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message350() As String
            Get
                Return ResourceManager.GetString("M350", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message351() As String
            Get
                Return ResourceManager.GetString("M351", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message352() As String
            Get
                Return ResourceManager.GetString("M352", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message353() As String
            Get
                Return ResourceManager.GetString("M353", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message354() As String
            Get
                Return ResourceManager.GetString("M354", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message355() As String
            Get
                Return ResourceManager.GetString("M355", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message356() As String
            Get
                Return ResourceManager.GetString("M356", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message357() As String
            Get
                Return ResourceManager.GetString("M357", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message358() As String
            Get
                Return ResourceManager.GetString("M358", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message359() As String
            Get
                Return ResourceManager.GetString("M359", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message360() As String
            Get
                Return ResourceManager.GetString("M360", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message361() As String
            Get
                Return ResourceManager.GetString("M361", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message362() As String
            Get
                Return ResourceManager.GetString("M362", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message363() As String
            Get
                Return ResourceManager.GetString("M363", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message364() As String
            Get
                Return ResourceManager.GetString("M364", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message365() As String
            Get
                Return ResourceManager.GetString("M365", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message366() As String
            Get
                Return ResourceManager.GetString("M366", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message367() As String
            Get
                Return ResourceManager.GetString("M367", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message368() As String
            Get
                Return ResourceManager.GetString("M368", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message369() As String
            Get
                Return ResourceManager.GetString("M369", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message370() As String
            Get
                Return ResourceManager.GetString("M370", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message371() As String
            Get
                Return ResourceManager.GetString("M371", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message372() As String
            Get
                Return ResourceManager.GetString("M372", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message373() As String
            Get
                Return ResourceManager.GetString("M373", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message374() As String
            Get
                Return ResourceManager.GetString("M374", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message375() As String
            Get
                Return ResourceManager.GetString("M375", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message376() As String
            Get
                Return ResourceManager.GetString("M376", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message377() As String
            Get
                Return ResourceManager.GetString("M377", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message378() As String
            Get
                Return ResourceManager.GetString("M378", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message379() As String
            Get
                Return ResourceManager.GetString("M379", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message380() As String
            Get
                Return ResourceManager.GetString("M380", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message381() As String
            Get
                Return ResourceManager.GetString("M381", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message382() As String
            Get
                Return ResourceManager.GetString("M382", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message383() As String
            Get
                Return ResourceManager.GetString("M383", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message384() As String
            Get
                Return ResourceManager.GetString("M384", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message385() As String
            Get
                Return ResourceManager.GetString("M385", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message386() As String
            Get
                Return ResourceManager.GetString("M386", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message387() As String
            Get
                Return ResourceManager.GetString("M387", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message388() As String
            Get
                Return ResourceManager.GetString("M388", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message389() As String
            Get
                Return ResourceManager.GetString("M389", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message390() As String
            Get
                Return ResourceManager.GetString("M390", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message391() As String
            Get
                Return ResourceManager.GetString("M391", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message392() As String
            Get
                Return ResourceManager.GetString("M392", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message393() As String
            Get
                Return ResourceManager.GetString("M393", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message394() As String
            Get
                Return ResourceManager.GetString("M394", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message395() As String
            Get
                Return ResourceManager.GetString("M395", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message396() As String
            Get
                Return ResourceManager.GetString("M396", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message397() As String
            Get
                Return ResourceManager.GetString("M397", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message398() As String
            Get
                Return ResourceManager.GetString("M398", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message399() As String
            Get
                Return ResourceManager.GetString("M399", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Message400() As String
            Get
                Return ResourceManager.GetString("M400", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0000() As String
            Get
                Return ResourceManager.GetString("T0000", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0001() As String
            Get
                Return ResourceManager.GetString("T0001", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0002() As String
            Get
                Return ResourceManager.GetString("T0002", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0003() As String
            Get
                Return ResourceManager.GetString("T0003", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0004() As String
            Get
                Return ResourceManager.GetString("T0004", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0005() As String
            Get
                Return ResourceManager.GetString("T0005", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0006() As String
            Get
                Return ResourceManager.GetString("T0006", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0007() As String
            Get
                Return ResourceManager.GetString("T0007", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0008() As String
            Get
                Return ResourceManager.GetString("T0008", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0009() As String
            Get
                Return ResourceManager.GetString("T0009", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0010() As String
            Get
                Return ResourceManager.GetString("T0010", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0011() As String
            Get
                Return ResourceManager.GetString("T0011", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0012() As String
            Get
                Return ResourceManager.GetString("T0012", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0013() As String
            Get
                Return ResourceManager.GetString("T0013", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0014() As String
            Get
                Return ResourceManager.GetString("T0014", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0015() As String
            Get
                Return ResourceManager.GetString("T0015", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0016() As String
            Get
                Return ResourceManager.GetString("T0016", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0017() As String
            Get
                Return ResourceManager.GetString("T0017", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0018() As String
            Get
                Return ResourceManager.GetString("T0018", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0019() As String
            Get
                Return ResourceManager.GetString("T0019", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0020() As String
            Get
                Return ResourceManager.GetString("T0020", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0021() As String
            Get
                Return ResourceManager.GetString("T0021", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0022() As String
            Get
                Return ResourceManager.GetString("T0022", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0023() As String
            Get
                Return ResourceManager.GetString("T0023", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0024() As String
            Get
                Return ResourceManager.GetString("T0024", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0025() As String
            Get
                Return ResourceManager.GetString("T0025", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0026() As String
            Get
                Return ResourceManager.GetString("T0026", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0027() As String
            Get
                Return ResourceManager.GetString("T0027", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0028() As String
            Get
                Return ResourceManager.GetString("T0028", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0029() As String
            Get
                Return ResourceManager.GetString("T0029", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0030() As String
            Get
                Return ResourceManager.GetString("T0030", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0031() As String
            Get
                Return ResourceManager.GetString("T0031", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0032() As String
            Get
                Return ResourceManager.GetString("T0032", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0033() As String
            Get
                Return ResourceManager.GetString("T0033", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0034() As String
            Get
                Return ResourceManager.GetString("T0034", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0035() As String
            Get
                Return ResourceManager.GetString("T0035", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0036() As String
            Get
                Return ResourceManager.GetString("T0036", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0037() As String
            Get
                Return ResourceManager.GetString("T0037", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0038() As String
            Get
                Return ResourceManager.GetString("T0038", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0039() As String
            Get
                Return ResourceManager.GetString("T0039", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0040() As String
            Get
                Return ResourceManager.GetString("T0040", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0041() As String
            Get
                Return ResourceManager.GetString("T0041", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0042() As String
            Get
                Return ResourceManager.GetString("T0042", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0043() As String
            Get
                Return ResourceManager.GetString("T0043", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0044() As String
            Get
                Return ResourceManager.GetString("T0044", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0045() As String
            Get
                Return ResourceManager.GetString("T0045", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0046() As String
            Get
                Return ResourceManager.GetString("T0046", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0047() As String
            Get
                Return ResourceManager.GetString("T0047", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0048() As String
            Get
                Return ResourceManager.GetString("T0048", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0049() As String
            Get
                Return ResourceManager.GetString("T0049", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0050() As String
            Get
                Return ResourceManager.GetString("T0050", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0051() As String
            Get
                Return ResourceManager.GetString("T0051", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0052() As String
            Get
                Return ResourceManager.GetString("T0052", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0053() As String
            Get
                Return ResourceManager.GetString("T0053", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0054() As String
            Get
                Return ResourceManager.GetString("T0054", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0055() As String
            Get
                Return ResourceManager.GetString("T0055", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0056() As String
            Get
                Return ResourceManager.GetString("T0056", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0057() As String
            Get
                Return ResourceManager.GetString("T0057", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0058() As String
            Get
                Return ResourceManager.GetString("T0058", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0059() As String
            Get
                Return ResourceManager.GetString("T0059", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0060() As String
            Get
                Return ResourceManager.GetString("T0060", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0061() As String
            Get
                Return ResourceManager.GetString("T0061", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0062() As String
            Get
                Return ResourceManager.GetString("T0062", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0063() As String
            Get
                Return ResourceManager.GetString("T0063", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0064() As String
            Get
                Return ResourceManager.GetString("T0064", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0065() As String
            Get
                Return ResourceManager.GetString("T0065", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0066() As String
            Get
                Return ResourceManager.GetString("T0066", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0067() As String
            Get
                Return ResourceManager.GetString("T0067", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0068() As String
            Get
                Return ResourceManager.GetString("T0068", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0069() As String
            Get
                Return ResourceManager.GetString("T0069", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0070() As String
            Get
                Return ResourceManager.GetString("T0070", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0071() As String
            Get
                Return ResourceManager.GetString("T0071", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0072() As String
            Get
                Return ResourceManager.GetString("T0072", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0073() As String
            Get
                Return ResourceManager.GetString("T0073", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0074() As String
            Get
                Return ResourceManager.GetString("T0074", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0075() As String
            Get
                Return ResourceManager.GetString("T0075", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0076() As String
            Get
                Return ResourceManager.GetString("T0076", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0077() As String
            Get
                Return ResourceManager.GetString("T0077", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0078() As String
            Get
                Return ResourceManager.GetString("T0078", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0079() As String
            Get
                Return ResourceManager.GetString("T0079", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0080() As String
            Get
                Return ResourceManager.GetString("T0080", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0081() As String
            Get
                Return ResourceManager.GetString("T0081", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0082() As String
            Get
                Return ResourceManager.GetString("T0082", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0083() As String
            Get
                Return ResourceManager.GetString("T0083", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0084() As String
            Get
                Return ResourceManager.GetString("T0084", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0085() As String
            Get
                Return ResourceManager.GetString("T0085", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0086() As String
            Get
                Return ResourceManager.GetString("T0086", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0087() As String
            Get
                Return ResourceManager.GetString("T0087", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0088() As String
            Get
                Return ResourceManager.GetString("T0088", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0089() As String
            Get
                Return ResourceManager.GetString("T0089", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0090() As String
            Get
                Return ResourceManager.GetString("T0090", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0091() As String
            Get
                Return ResourceManager.GetString("T0091", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0092() As String
            Get
                Return ResourceManager.GetString("T0092", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0093() As String
            Get
                Return ResourceManager.GetString("T0093", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0094() As String
            Get
                Return ResourceManager.GetString("T0094", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0095() As String
            Get
                Return ResourceManager.GetString("T0095", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0096() As String
            Get
                Return ResourceManager.GetString("T0096", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0097() As String
            Get
                Return ResourceManager.GetString("T0097", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0098() As String
            Get
                Return ResourceManager.GetString("T0098", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0099() As String
            Get
                Return ResourceManager.GetString("T0099", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0100() As String
            Get
                Return ResourceManager.GetString("T0100", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0101() As String
            Get
                Return ResourceManager.GetString("T0101", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0102() As String
            Get
                Return ResourceManager.GetString("T0102", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0103() As String
            Get
                Return ResourceManager.GetString("T0103", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0104() As String
            Get
                Return ResourceManager.GetString("T0104", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0105() As String
            Get
                Return ResourceManager.GetString("T0105", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0106() As String
            Get
                Return ResourceManager.GetString("T0106", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0107() As String
            Get
                Return ResourceManager.GetString("T0107", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0108() As String
            Get
                Return ResourceManager.GetString("T0108", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0109() As String
            Get
                Return ResourceManager.GetString("T0109", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0110() As String
            Get
                Return ResourceManager.GetString("T0110", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0111() As String
            Get
                Return ResourceManager.GetString("T0111", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0112() As String
            Get
                Return ResourceManager.GetString("T0112", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0113() As String
            Get
                Return ResourceManager.GetString("T0113", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0114() As String
            Get
                Return ResourceManager.GetString("T0114", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0115() As String
            Get
                Return ResourceManager.GetString("T0115", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0116() As String
            Get
                Return ResourceManager.GetString("T0116", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0117() As String
            Get
                Return ResourceManager.GetString("T0117", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0118() As String
            Get
                Return ResourceManager.GetString("T0118", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0119() As String
            Get
                Return ResourceManager.GetString("T0119", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0120() As String
            Get
                Return ResourceManager.GetString("T0120", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0121() As String
            Get
                Return ResourceManager.GetString("T0121", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0122() As String
            Get
                Return ResourceManager.GetString("T0122", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0123() As String
            Get
                Return ResourceManager.GetString("T0123", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0124() As String
            Get
                Return ResourceManager.GetString("T0124", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0125() As String
            Get
                Return ResourceManager.GetString("T0125", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0126() As String
            Get
                Return ResourceManager.GetString("T0126", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0127() As String
            Get
                Return ResourceManager.GetString("T0127", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0128() As String
            Get
                Return ResourceManager.GetString("T0128", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0129() As String
            Get
                Return ResourceManager.GetString("T0129", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0130() As String
            Get
                Return ResourceManager.GetString("T0130", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0131() As String
            Get
                Return ResourceManager.GetString("T0131", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0132() As String
            Get
                Return ResourceManager.GetString("T0132", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0133() As String
            Get
                Return ResourceManager.GetString("T0133", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0134() As String
            Get
                Return ResourceManager.GetString("T0134", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0135() As String
            Get
                Return ResourceManager.GetString("T0135", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0136() As String
            Get
                Return ResourceManager.GetString("T0136", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0137() As String
            Get
                Return ResourceManager.GetString("T0137", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Text0138() As String
            Get
                Return ResourceManager.GetString("T0138", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
