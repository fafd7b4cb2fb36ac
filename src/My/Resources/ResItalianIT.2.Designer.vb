Option Strict On
Option Explicit On

Namespace My.Resources

    Partial Friend Class ResItalianIT

        Friend Shared ReadOnly Property Localized277() As String
            Get
                Return ResourceManager.GetString("H277", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized278() As String
            Get
                Return ResourceManager.GetString("H278", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized279() As String
            Get
                Return ResourceManager.GetString("H279", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized280() As String
            Get
                Return ResourceManager.GetString("H280", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized281() As String
            Get
                Return ResourceManager.GetString("H281", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized282() As String
            Get
                Return ResourceManager.GetString("H282", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized283() As String
            Get
                Return ResourceManager.GetString("H283", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized284() As String
            Get
                Return ResourceManager.GetString("H284", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized285() As String
            Get
                Return ResourceManager.GetString("H285", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized286() As String
            Get
                Return ResourceManager.GetString("H286", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized287() As String
            Get
                Return ResourceManager.GetString("H287", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized288() As String
            Get
                Return ResourceManager.GetString("H288", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized289() As String
            Get
                Return ResourceManager.GetString("H289", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized290() As String
            Get
                Return ResourceManager.GetString("H290", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized291() As String
            Get
                Return ResourceManager.GetString("H291", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized292() As String
            Get
                Return ResourceManager.GetString("H292", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized293() As String
            Get
                Return ResourceManager.GetString("H293", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized294() As String
            Get
                Return ResourceManager.GetString("H294", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized295() As String
            Get
                Return ResourceManager.GetString("H295", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized296() As String
            Get
                Return ResourceManager.GetString("H296", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized297() As String
            Get
                Return ResourceManager.GetString("H297", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized298() As String
            Get
                Return ResourceManager.GetString("H298", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized299() As String
            Get
                Return ResourceManager.GetString("H299", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized300() As String
            Get
                Return ResourceManager.GetString("H300", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized000() As String
            Get
                Return ResourceManager.GetString("M000", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized001() As String
            Get
                Return ResourceManager.GetString("M001", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized002() As String
            Get
                Return ResourceManager.GetString("M002", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized003() As String
            Get
                Return ResourceManager.GetString("M003", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized004() As String
            Get
                Return ResourceManager.GetString("M004", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized005() As String
            Get
                Return ResourceManager.GetString("M005", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized006() As String
            Get
                Return ResourceManager.GetString("M006", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized007() As String
            Get
                Return ResourceManager.GetString("M007", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized008() As String
            Get
                Return ResourceManager.GetString("M008", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized009() As String
            Get
                Return ResourceManager.GetString("M009", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized010() As String
            Get
                Return ResourceManager.GetString("M010", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized011() As String
            Get
                Return ResourceManager.GetString("M011", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized012() As String
            Get
                Return ResourceManager.GetString("M012", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized013() As String
            Get
                Return ResourceManager.GetString("M013", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized014() As String
            Get
                Return ResourceManager.GetString("M014", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized015() As String
            Get
                Return ResourceManager.GetString("M015", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized016() As String
            Get
                Return ResourceManager.GetString("M016", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized017() As String
            Get
                Return ResourceManager.GetString("M017", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized018() As String
            Get
                Return ResourceManager.GetString("M018", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized019() As String
            Get
                Return ResourceManager.GetString("M019", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized020() As String
            Get
                Return ResourceManager.GetString("M020", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized021() As String
            Get
                Return ResourceManager.GetString("M021", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized022() As String
            Get
                Return ResourceManager.GetString("M022", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized023() As String
            Get
                Return ResourceManager.GetString("M023", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized024() As String
            Get
                Return ResourceManager.GetString("M024", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized025() As String
            Get
                Return ResourceManager.GetString("M025", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized026() As String
            Get
                Return ResourceManager.GetString("M026", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized027() As String
            Get
                Return ResourceManager.GetString("M027", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized028() As String
            Get
                Return ResourceManager.GetString("M028", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized029() As String
            Get
                Return ResourceManager.GetString("M029", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized030() As String
            Get
                Return ResourceManager.GetString("M030", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized031() As String
            Get
                Return ResourceManager.GetString("M031", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized032() As String
            Get
                Return ResourceManager.GetString("M032", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized033() As String
            Get
                Return ResourceManager.GetString("M033", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized034() As String
            Get
                Return ResourceManager.GetString("M034", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized035() As String
            Get
                Return ResourceManager.GetString("M035", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized036() As String
            Get
                Return ResourceManager.GetString("M036", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized037() As String
            Get
                Return ResourceManager.GetString("M037", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized038() As String
            Get
                Return ResourceManager.GetString("M038", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized039() As String
            Get
                Return ResourceManager.GetString("M039", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized040() As String
            Get
                Return ResourceManager.GetString("M040", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized041() As String
            Get
                Return ResourceManager.GetString("M041", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized042() As String
            Get
                Return ResourceManager.GetString("M042", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized043() As String
            Get
                Return ResourceManager.GetString("M043", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized044() As String
            Get
                Return ResourceManager.GetString("M044", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized045() As String
            Get
                Return ResourceManager.GetString("M045", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized046() As String
            Get
                Return ResourceManager.GetString("M046", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized047() As String
            Get
                Return ResourceManager.GetString("M047", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized048() As String
            Get
                Return ResourceManager.GetString("M048", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized049() As String
            Get
                Return ResourceManager.GetString("M049", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized050() As String
            Get
                Return ResourceManager.GetString("M050", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized051() As String
            Get
                Return ResourceManager.GetString("M051", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized052() As String
            Get
                Return ResourceManager.GetString("M052", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized053() As String
            Get
                Return ResourceManager.GetString("M053", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized054() As String
            Get
                Return ResourceManager.GetString("M054", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized055() As String
            Get
                Return ResourceManager.GetString("M055", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized056() As String
            Get
                Return ResourceManager.GetString("M056", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized057() As String
            Get
                Return ResourceManager.GetString("M057", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized058() As String
            Get
                Return ResourceManager.GetString("M058", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized059() As String
            Get
                Return ResourceManager.GetString("M059", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized060() As String
            Get
                Return ResourceManager.GetString("M060", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized061() As String
            Get
                Return ResourceManager.GetString("M061", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized062() As String
            Get
                Return ResourceManager.GetString("M062", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized063() As String
            Get
                Return ResourceManager.GetString("M063", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized064() As String
            Get
                Return ResourceManager.GetString("M064", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized065() As String
            Get
                Return ResourceManager.GetString("M065", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized066() As String
            Get
                Return ResourceManager.GetString("M066", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized067() As String
            Get
                Return ResourceManager.GetString("M067", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized068() As String
            Get
                Return ResourceManager.GetString("M068", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized069() As String
            Get
                Return ResourceManager.GetString("M069", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized070() As String
            Get
                Return ResourceManager.GetString("M070", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized071() As String
            Get
                Return ResourceManager.GetString("M071", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized072() As String
            Get
                Return ResourceManager.GetString("M072", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized073() As String
            Get
                Return ResourceManager.GetString("M073", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized074() As String
            Get
                Return ResourceManager.GetString("M074", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized075() As String
            Get
                Return ResourceManager.GetString("M075", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized076() As String
            Get
                Return ResourceManager.GetString("M076", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized077() As String
            Get
                Return ResourceManager.GetString("M077", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized078() As String
            Get
                Return ResourceManager.GetString("M078", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized079() As String
            Get
                Return ResourceManager.GetString("M079", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized080() As String
            Get
                Return ResourceManager.GetString("M080", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized081() As String
            Get
                Return ResourceManager.GetString("M081", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized082() As String
            Get
                Return ResourceManager.GetString("M082", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized083() As String
            Get
                Return ResourceManager.GetString("M083", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized084() As String
            Get
                Return ResourceManager.GetString("M084", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized085() As String
            Get
                Return ResourceManager.GetString("M085", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized086() As String
            Get
                Return ResourceManager.GetString("M086", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized087() As String
            Get
                Return ResourceManager.GetString("M087", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized088() As String
            Get
                Return ResourceManager.GetString("M088", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized089() As String
            Get
                Return ResourceManager.GetString("M089", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized090() As String
            Get
                Return ResourceManager.GetString("M090", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized091() As String
            Get
                Return ResourceManager.GetString("M091", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized092() As String
            Get
                Return ResourceManager.GetString("M092", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized093() As String
            Get
                Return ResourceManager.GetString("M093", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized094() As String
            Get
                Return ResourceManager.GetString("M094", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized095() As String
            Get
                Return ResourceManager.GetString("M095", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized096() As String
            Get
                Return ResourceManager.GetString("M096", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized097() As String
            Get
                Return ResourceManager.GetString("M097", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized098() As String
            Get
                Return ResourceManager.GetString("M098", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized099() As String
            Get
                Return ResourceManager.GetString("M099", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized100() As String
            Get
                Return ResourceManager.GetString("M100", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized101() As String
            Get
                Return ResourceManager.GetString("M101", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized102() As String
            Get
                Return ResourceManager.GetString("M102", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized103() As String
            Get
                Return ResourceManager.GetString("M103", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized104() As String
            Get
                Return ResourceManager.GetString("M104", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized105() As String
            Get
                Return ResourceManager.GetString("M105", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized106() As String
            Get
                Return ResourceManager.GetString("M106", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized107() As String
            Get
                Return ResourceManager.GetString("M107", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized108() As String
            Get
                Return ResourceManager.GetString("M108", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized109() As String
            Get
                Return ResourceManager.GetString("M109", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized110() As String
            Get
                Return ResourceManager.GetString("M110", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized111() As String
            Get
                Return ResourceManager.GetString("M111", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized112() As String
            Get
                Return ResourceManager.GetString("M112", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized113() As String
            Get
                Return ResourceManager.GetString("M113", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized114() As String
            Get
                Return ResourceManager.GetString("M114", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized115() As String
            Get
                Return ResourceManager.GetString("M115", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized116() As String
            Get
                Return ResourceManager.GetString("M116", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized117() As String
            Get
                Return ResourceManager.GetString("M117", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized118() As String
            Get
                Return ResourceManager.GetString("M118", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized119() As String
            Get
                Return ResourceManager.GetString("M119", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized120() As String
            Get
                Return ResourceManager.GetString("M120", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized121() As String
            Get
                Return ResourceManager.GetString("M121", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized122() As String
            Get
                Return ResourceManager.GetString("M122", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized123() As String
            Get
                Return ResourceManager.GetString("M123", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized124() As String
            Get
                Return ResourceManager.GetString("M124", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized125() As String
            Get
                Return ResourceManager.GetString("M125", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized126() As String
            Get
                Return ResourceManager.GetString("M126", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized127() As String
            Get
                Return ResourceManager.GetString("M127", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized128() As String
            Get
                Return ResourceManager.GetString("M128", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized129() As String
            Get
                Return ResourceManager.GetString("M129", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized130() As String
            Get
                Return ResourceManager.GetString("M130", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized131() As String
            Get
                Return ResourceManager.GetString("M131", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized132() As String
            Get
                Return ResourceManager.GetString("M132", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized133() As String
            Get
                Return ResourceManager.GetString("M133", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized134() As String
            Get
                Return ResourceManager.GetString("M134", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized135() As String
            Get
                Return ResourceManager.GetString("M135", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized136() As String
            Get
                Return ResourceManager.GetString("M136", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized137() As String
            Get
                Return ResourceManager.GetString("M137", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized138() As String
            Get
                Return ResourceManager.GetString("M138", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized139() As String
            Get
                Return ResourceManager.GetString("M139", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized140() As String
            Get
                Return ResourceManager.GetString("M140", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized141() As String
            Get
                Return ResourceManager.GetString("M141", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized142() As String
            Get
                Return ResourceManager.GetString("M142", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized143() As String
            Get
                Return ResourceManager.GetString("M143", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized144() As String
            Get
                Return ResourceManager.GetString("M144", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized145() As String
            Get
                Return ResourceManager.GetString("M145", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized146() As String
            Get
                Return ResourceManager.GetString("M146", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized147() As String
            Get
                Return ResourceManager.GetString("M147", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized148() As String
            Get
                Return ResourceManager.GetString("M148", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized149() As String
            Get
                Return ResourceManager.GetString("M149", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized150() As String
            Get
                Return ResourceManager.GetString("M150", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized151() As String
            Get
                Return ResourceManager.GetString("M151", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized152() As String
            Get
                Return ResourceManager.GetString("M152", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized153() As String
            Get
                Return ResourceManager.GetString("M153", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized154() As String
            Get
                Return ResourceManager.GetString("M154", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized155() As String
            Get
                Return ResourceManager.GetString("M155", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized156() As String
            Get
                Return ResourceManager.GetString("M156", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized157() As String
            Get
                Return ResourceManager.GetString("M157", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized158() As String
            Get
                Return ResourceManager.GetString("M158", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized159() As String
            Get
                Return ResourceManager.GetString("M159", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized160() As String
            Get
                Return ResourceManager.GetString("M160", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized161() As String
            Get
                Return ResourceManager.GetString("M161", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized162() As String
            Get
                Return ResourceManager.GetString("M162", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized163() As String
            Get
                Return ResourceManager.GetString("M163", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized164() As String
            Get
                Return ResourceManager.GetString("M164", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized165() As String
            Get
                Return ResourceManager.GetString("M165", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized166() As String
            Get
                Return ResourceManager.GetString("M166", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized167() As String
            Get
                Return ResourceManager.GetString("M167", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized168() As String
            Get
                Return ResourceManager.GetString("M168", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized169() As String
            Get
                Return ResourceManager.GetString("M169", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized170() As String
            Get
                Return ResourceManager.GetString("M170", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized171() As String
            Get
                Return ResourceManager.GetString("M171", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized172() As String
            Get
                Return ResourceManager.GetString("M172", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized173() As String
            Get
                Return ResourceManager.GetString("M173", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized174() As String
            Get
                Return ResourceManager.GetString("M174", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized175() As String
            Get
                Return ResourceManager.GetString("M175", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized176() As String
            Get
                Return ResourceManager.GetString("M176", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized177() As String
            Get
                Return ResourceManager.GetString("M177", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized178() As String
            Get
                Return ResourceManager.GetString("M178", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized179() As String
            Get
                Return ResourceManager.GetString("M179", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized180() As String
            Get
                Return ResourceManager.GetString("M180", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized181() As String
            Get
                Return ResourceManager.GetString("M181", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized182() As String
            Get
                Return ResourceManager.GetString("M182", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized183() As String
            Get
                Return ResourceManager.GetString("M183", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized184() As String
            Get
                Return ResourceManager.GetString("M184", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized185() As String
            Get
                Return ResourceManager.GetString("M185", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized186() As String
            Get
                Return ResourceManager.GetString("M186", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized187() As String
            Get
                Return ResourceManager.GetString("M187", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized188() As String
            Get
                Return ResourceManager.GetString("M188", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized189() As String
            Get
                Return ResourceManager.GetString("M189", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized190() As String
            Get
                Return ResourceManager.GetString("M190", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized191() As String
            Get
                Return ResourceManager.GetString("M191", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized192() As String
            Get
                Return ResourceManager.GetString("M192", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized193() As String
            Get
                Return ResourceManager.GetString("M193", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized194() As String
            Get
                Return ResourceManager.GetString("M194", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized195() As String
            Get
                Return ResourceManager.GetString("M195", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized196() As String
            Get
                Return ResourceManager.GetString("M196", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized197() As String
            Get
                Return ResourceManager.GetString("M197", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized198() As String
            Get
                Return ResourceManager.GetString("M198", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized199() As String
            Get
                Return ResourceManager.GetString("M199", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized200() As String
            Get
                Return ResourceManager.GetString("M200", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized201() As String
            Get
                Return ResourceManager.GetString("M201", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized202() As String
            Get
                Return ResourceManager.GetString("M202", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized203() As String
            Get
                Return ResourceManager.GetString("M203", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized204() As String
            Get
                Return ResourceManager.GetString("M204", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized205() As String
            Get
                Return ResourceManager.GetString("M205", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized206() As String
            Get
                Return ResourceManager.GetString("M206", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized207() As String
            Get
                Return ResourceManager.GetString("M207", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized208() As String
            Get
                Return ResourceManager.GetString("M208", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized209() As String
            Get
                Return ResourceManager.GetString("M209", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized210() As String
            Get
                Return ResourceManager.GetString("M210", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized211() As String
            Get
                Return ResourceManager.GetString("M211", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized212() As String
            Get
                Return ResourceManager.GetString("M212", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized213() As String
            Get
                Return ResourceManager.GetString("M213", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized214() As String
            Get
                Return ResourceManager.GetString("M214", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized215() As String
            Get
                Return ResourceManager.GetString("M215", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized216() As String
            Get
                Return ResourceManager.GetString("M216", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized217() As String
            Get
                Return ResourceManager.GetString("M217", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized218() As String
            Get
                Return ResourceManager.GetString("M218", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized219() As String
            Get
                Return ResourceManager.GetString("M219", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized220() As String
            Get
                Return ResourceManager.GetString("M220", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized221() As String
            Get
                Return ResourceManager.GetString("M221", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized222() As String
            Get
                Return ResourceManager.GetString("M222", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized223() As String
            Get
                Return ResourceManager.GetString("M223", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized224() As String
            Get
                Return ResourceManager.GetString("M224", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized225() As String
            Get
                Return ResourceManager.GetString("M225", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized226() As String
            Get
                Return ResourceManager.GetString("M226", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized227() As String
            Get
                Return ResourceManager.GetString("M227", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized228() As String
            Get
                Return ResourceManager.GetString("M228", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized229() As String
            Get
                Return ResourceManager.GetString("M229", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized230() As String
            Get
                Return ResourceManager.GetString("M230", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized231() As String
            Get
                Return ResourceManager.GetString("M231", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized232() As String
            Get
                Return ResourceManager.GetString("M232", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized233() As String
            Get
                Return ResourceManager.GetString("M233", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized234() As String
            Get
                Return ResourceManager.GetString("M234", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized235() As String
            Get
                Return ResourceManager.GetString("M235", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized236() As String
            Get
                Return ResourceManager.GetString("M236", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized237() As String
            Get
                Return ResourceManager.GetString("M237", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized238() As String
            Get
                Return ResourceManager.GetString("M238", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized239() As String
            Get
                Return ResourceManager.GetString("M239", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized240() As String
            Get
                Return ResourceManager.GetString("M240", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized241() As String
            Get
                Return ResourceManager.GetString("M241", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized242() As String
            Get
                Return ResourceManager.GetString("M242", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized243() As String
            Get
                Return ResourceManager.GetString("M243", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized244() As String
            Get
                Return ResourceManager.GetString("M244", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized245() As String
            Get
                Return ResourceManager.GetString("M245", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized246() As String
            Get
                Return ResourceManager.GetString("M246", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized247() As String
            Get
                Return ResourceManager.GetString("M247", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized248() As String
            Get
                Return ResourceManager.GetString("M248", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized249() As String
            Get
                Return ResourceManager.GetString("M249", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized250() As String
            Get
                Return ResourceManager.GetString("M250", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized251() As String
            Get
                Return ResourceManager.GetString("M251", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized252() As String
            Get
                Return ResourceManager.GetString("M252", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized253() As String
            Get
                Return ResourceManager.GetString("M253", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized254() As String
            Get
                Return ResourceManager.GetString("M254", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized255() As String
            Get
                Return ResourceManager.GetString("M255", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized256() As String
            Get
                Return ResourceManager.GetString("M256", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized257() As String
            Get
                Return ResourceManager.GetString("M257", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized258() As String
            Get
                Return ResourceManager.GetString("M258", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized259() As String
            Get
                Return ResourceManager.GetString("M259", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized260() As String
            Get
                Return ResourceManager.GetString("M260", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Localized261() As String
            Get
                Return ResourceManager.GetString("M261", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
