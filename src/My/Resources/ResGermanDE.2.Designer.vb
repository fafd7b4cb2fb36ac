Namespace My.Resources

    Partial Friend Class ResGermanDE

        Friend Shared ReadOnly Property H277() As String
            Get
                Return ResourceManager.GetString("H277", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property H278() As String
            Get
                Return ResourceManager.GetString("H278", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property H279() As String
            Get
                Return ResourceManager.GetString("H279", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property H280() As String
            Get
                Return ResourceManager.GetString("H280", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property H281() As String
            Get
                Return ResourceManager.GetString("H281", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property H282() As String
            Get
                Return ResourceManager.GetString("H282", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property H283() As String
            Get
                Return ResourceManager.GetString("H283", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property H284() As String
            Get
                Return ResourceManager.GetString("H284", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property H285() As String
            Get
                Return ResourceManager.GetString("H285", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property H286() As String
            Get
                Return ResourceManager.GetString("H286", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property H287() As String
            Get
                Return ResourceManager.GetString("H287", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property H288() As String
            Get
                Return ResourceManager.GetString("H288", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property H289() As String
            Get
                Return ResourceManager.GetString("H289", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property H290() As String
            Get
                Return ResourceManager.GetString("H290", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property H291() As String
            Get
                Return ResourceManager.GetString("H291", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property H292() As String
            Get
                Return ResourceManager.GetString("H292", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property H293() As String
            Get
                Return ResourceManager.GetString("H293", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property H294() As String
            Get
                Return ResourceManager.GetString("H294", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property H295() As String
            Get
                Return ResourceManager.GetString("H295", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property H296() As String
            Get
                Return ResourceManager.GetString("H296", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property H297() As String
            Get
                Return ResourceManager.GetString("H297", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property H298() As String
            Get
                Return ResourceManager.GetString("H298", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property H299() As String
            Get
                Return ResourceManager.GetString("H299", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property H300() As String
            Get
                Return ResourceManager.GetString("H300", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M000() As String
            Get
                Return ResourceManager.GetString("M000", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M001() As String
            Get
                Return ResourceManager.GetString("M001", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M002() As String
            Get
                Return ResourceManager.GetString("M002", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M003() As String
            Get
                Return ResourceManager.GetString("M003", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M004() As String
            Get
                Return ResourceManager.GetString("M004", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M005() As String
            Get
                Return ResourceManager.GetString("M005", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M006() As String
            Get
                Return ResourceManager.GetString("M006", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M007() As String
            Get
                Return ResourceManager.GetString("M007", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M008() As String
            Get
                Return ResourceManager.GetString("M008", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M009() As String
            Get
                Return ResourceManager.GetString("M009", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M010() As String
            Get
                Return ResourceManager.GetString("M010", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M011() As String
            Get
                Return ResourceManager.GetString("M011", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M012() As String
            Get
                Return ResourceManager.GetString("M012", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M013() As String
            Get
                Return ResourceManager.GetString("M013", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M014() As String
            Get
                Return ResourceManager.GetString("M014", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M015() As String
            Get
                Return ResourceManager.GetString("M015", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M016() As String
            Get
                Return ResourceManager.GetString("M016", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M017() As String
            Get
                Return ResourceManager.GetString("M017", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M018() As String
            Get
                Return ResourceManager.GetString("M018", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M019() As String
            Get
                Return ResourceManager.GetString("M019", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M020() As String
            Get
                Return ResourceManager.GetString("M020", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M021() As String
            Get
                Return ResourceManager.GetString("M021", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M022() As String
            Get
                Return ResourceManager.GetString("M022", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M023() As String
            Get
                Return ResourceManager.GetString("M023", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M024() As String
            Get
                Return ResourceManager.GetString("M024", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M025() As String
            Get
                Return ResourceManager.GetString("M025", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M026() As String
            Get
                Return ResourceManager.GetString("M026", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M027() As String
            Get
                Return ResourceManager.GetString("M027", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M028() As String
            Get
                Return ResourceManager.GetString("M028", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M029() As String
            Get
                Return ResourceManager.GetString("M029", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M030() As String
            Get
                Return ResourceManager.GetString("M030", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M031() As String
            Get
                Return ResourceManager.GetString("M031", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M032() As String
            Get
                Return ResourceManager.GetString("M032", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M033() As String
            Get
                Return ResourceManager.GetString("M033", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M034() As String
            Get
                Return ResourceManager.GetString("M034", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M035() As String
            Get
                Return ResourceManager.GetString("M035", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M036() As String
            Get
                Return ResourceManager.GetString("M036", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M037() As String
            Get
                Return ResourceManager.GetString("M037", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M038() As String
            Get
                Return ResourceManager.GetString("M038", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M039() As String
            Get
                Return ResourceManager.GetString("M039", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M040() As String
            Get
                Return ResourceManager.GetString("M040", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M041() As String
            Get
                Return ResourceManager.GetString("M041", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M042() As String
            Get
                Return ResourceManager.GetString("M042", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M043() As String
            Get
                Return ResourceManager.GetString("M043", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M044() As String
            Get
                Return ResourceManager.GetString("M044", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M045() As String
            Get
                Return ResourceManager.GetString("M045", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M046() As String
            Get
                Return ResourceManager.GetString("M046", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M047() As String
            Get
                Return ResourceManager.GetString("M047", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M048() As String
            Get
                Return ResourceManager.GetString("M048", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M049() As String
            Get
                Return ResourceManager.GetString("M049", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M050() As String
            Get
                Return ResourceManager.GetString("M050", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M051() As String
            Get
                Return ResourceManager.GetString("M051", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M052() As String
            Get
                Return ResourceManager.GetString("M052", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M053() As String
            Get
                Return ResourceManager.GetString("M053", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M054() As String
            Get
                Return ResourceManager.GetString("M054", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M055() As String
            Get
                Return ResourceManager.GetString("M055", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M056() As String
            Get
                Return ResourceManager.GetString("M056", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M057() As String
            Get
                Return ResourceManager.GetString("M057", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M058() As String
            Get
                Return ResourceManager.GetString("M058", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M059() As String
            Get
                Return ResourceManager.GetString("M059", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M060() As String
            Get
                Return ResourceManager.GetString("M060", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M061() As String
            Get
                Return ResourceManager.GetString("M061", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M062() As String
            Get
                Return ResourceManager.GetString("M062", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M063() As String
            Get
                Return ResourceManager.GetString("M063", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M064() As String
            Get
                Return ResourceManager.GetString("M064", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M065() As String
            Get
                Return ResourceManager.GetString("M065", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M066() As String
            Get
                Return ResourceManager.GetString("M066", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M067() As String
            Get
                Return ResourceManager.GetString("M067", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M068() As String
            Get
                Return ResourceManager.GetString("M068", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M069() As String
            Get
                Return ResourceManager.GetString("M069", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M070() As String
            Get
                Return ResourceManager.GetString("M070", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M071() As String
            Get
                Return ResourceManager.GetString("M071", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M072() As String
            Get
                Return ResourceManager.GetString("M072", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M073() As String
            Get
                Return ResourceManager.GetString("M073", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M074() As String
            Get
                Return ResourceManager.GetString("M074", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M075() As String
            Get
                Return ResourceManager.GetString("M075", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M076() As String
            Get
                Return ResourceManager.GetString("M076", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M077() As String
            Get
                Return ResourceManager.GetString("M077", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M078() As String
            Get
                Return ResourceManager.GetString("M078", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M079() As String
            Get
                Return ResourceManager.GetString("M079", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M080() As String
            Get
                Return ResourceManager.GetString("M080", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M081() As String
            Get
                Return ResourceManager.GetString("M081", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M082() As String
            Get
                Return ResourceManager.GetString("M082", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M083() As String
            Get
                Return ResourceManager.GetString("M083", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M084() As String
            Get
                Return ResourceManager.GetString("M084", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M085() As String
            Get
                Return ResourceManager.GetString("M085", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M086() As String
            Get
                Return ResourceManager.GetString("M086", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M087() As String
            Get
                Return ResourceManager.GetString("M087", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M088() As String
            Get
                Return ResourceManager.GetString("M088", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M089() As String
            Get
                Return ResourceManager.GetString("M089", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M090() As String
            Get
                Return ResourceManager.GetString("M090", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M091() As String
            Get
                Return ResourceManager.GetString("M091", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M092() As String
            Get
                Return ResourceManager.GetString("M092", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M093() As String
            Get
                Return ResourceManager.GetString("M093", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M094() As String
            Get
                Return ResourceManager.GetString("M094", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M095() As String
            Get
                Return ResourceManager.GetString("M095", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M096() As String
            Get
                Return ResourceManager.GetString("M096", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M097() As String
            Get
                Return ResourceManager.GetString("M097", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M098() As String
            Get
                Return ResourceManager.GetString("M098", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M099() As String
            Get
                Return ResourceManager.GetString("M099", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M100() As String
            Get
                Return ResourceManager.GetString("M100", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M101() As String
            Get
                Return ResourceManager.GetString("M101", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M102() As String
            Get
                Return ResourceManager.GetString("M102", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M103() As String
            Get
                Return ResourceManager.GetString("M103", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M104() As String
            Get
                Return ResourceManager.GetString("M104", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M105() As String
            Get
                Return ResourceManager.GetString("M105", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M106() As String
            Get
                Return ResourceManager.GetString("M106", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M107() As String
            Get
                Return ResourceManager.GetString("M107", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M108() As String
            Get
                Return ResourceManager.GetString("M108", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M109() As String
            Get
                Return ResourceManager.GetString("M109", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M110() As String
            Get
                Return ResourceManager.GetString("M110", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M111() As String
            Get
                Return ResourceManager.GetString("M111", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M112() As String
            Get
                Return ResourceManager.GetString("M112", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M113() As String
            Get
                Return ResourceManager.GetString("M113", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M114() As String
            Get
                Return ResourceManager.GetString("M114", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M115() As String
            Get
                Return ResourceManager.GetString("M115", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M116() As String
            Get
                Return ResourceManager.GetString("M116", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M117() As String
            Get
                Return ResourceManager.GetString("M117", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M118() As String
            Get
                Return ResourceManager.GetString("M118", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M119() As String
            Get
                Return ResourceManager.GetString("M119", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M120() As String
            Get
                Return ResourceManager.GetString("M120", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M121() As String
            Get
                Return ResourceManager.GetString("M121", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M122() As String
            Get
                Return ResourceManager.GetString("M122", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M123() As String
            Get
                Return ResourceManager.GetString("M123", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M124() As String
            Get
                Return ResourceManager.GetString("M124", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M125() As String
            Get
                Return ResourceManager.GetString("M125", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M126() As String
            Get
                Return ResourceManager.GetString("M126", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M127() As String
            Get
                Return ResourceManager.GetString("M127", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M128() As String
            Get
                Return ResourceManager.GetString("M128", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M129() As String
            Get
                Return ResourceManager.GetString("M129", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M130() As String
            Get
                Return ResourceManager.GetString("M130", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M131() As String
            Get
                Return ResourceManager.GetString("M131", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M132() As String
            Get
                Return ResourceManager.GetString("M132", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M133() As String
            Get
                Return ResourceManager.GetString("M133", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M134() As String
            Get
                Return ResourceManager.GetString("M134", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M135() As String
            Get
                Return ResourceManager.GetString("M135", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M136() As String
            Get
                Return ResourceManager.GetString("M136", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M137() As String
            Get
                Return ResourceManager.GetString("M137", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M138() As String
            Get
                Return ResourceManager.GetString("M138", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M139() As String
            Get
                Return ResourceManager.GetString("M139", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M140() As String
            Get
                Return ResourceManager.GetString("M140", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M141() As String
            Get
                Return ResourceManager.GetString("M141", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M142() As String
            Get
                Return ResourceManager.GetString("M142", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M143() As String
            Get
                Return ResourceManager.GetString("M143", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M144() As String
            Get
                Return ResourceManager.GetString("M144", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M145() As String
            Get
                Return ResourceManager.GetString("M145", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M146() As String
            Get
                Return ResourceManager.GetString("M146", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M147() As String
            Get
                Return ResourceManager.GetString("M147", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M148() As String
            Get
                Return ResourceManager.GetString("M148", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M149() As String
            Get
                Return ResourceManager.GetString("M149", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M150() As String
            Get
                Return ResourceManager.GetString("M150", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M151() As String
            Get
                Return ResourceManager.GetString("M151", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M152() As String
            Get
                Return ResourceManager.GetString("M152", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M153() As String
            Get
                Return ResourceManager.GetString("M153", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M154() As String
            Get
                Return ResourceManager.GetString("M154", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M155() As String
            Get
                Return ResourceManager.GetString("M155", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M156() As String
            Get
                Return ResourceManager.GetString("M156", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M157() As String
            Get
                Return ResourceManager.GetString("M157", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M158() As String
            Get
                Return ResourceManager.GetString("M158", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M159() As String
            Get
                Return ResourceManager.GetString("M159", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M160() As String
            Get
                Return ResourceManager.GetString("M160", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M161() As String
            Get
                Return ResourceManager.GetString("M161", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M162() As String
            Get
                Return ResourceManager.GetString("M162", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M163() As String
            Get
                Return ResourceManager.GetString("M163", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M164() As String
            Get
                Return ResourceManager.GetString("M164", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M165() As String
            Get
                Return ResourceManager.GetString("M165", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M166() As String
            Get
                Return ResourceManager.GetString("M166", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M167() As String
            Get
                Return ResourceManager.GetString("M167", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M168() As String
            Get
                Return ResourceManager.GetString("M168", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M169() As String
            Get
                Return ResourceManager.GetString("M169", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M170() As String
            Get
                Return ResourceManager.GetString("M170", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M171() As String
            Get
                Return ResourceManager.GetString("M171", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M172() As String
            Get
                Return ResourceManager.GetString("M172", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M173() As String
            Get
                Return ResourceManager.GetString("M173", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M174() As String
            Get
                Return ResourceManager.GetString("M174", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M175() As String
            Get
                Return ResourceManager.GetString("M175", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M176() As String
            Get
                Return ResourceManager.GetString("M176", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M177() As String
            Get
                Return ResourceManager.GetString("M177", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M178() As String
            Get
                Return ResourceManager.GetString("M178", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M179() As String
            Get
                Return ResourceManager.GetString("M179", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M180() As String
            Get
                Return ResourceManager.GetString("M180", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M181() As String
            Get
                Return ResourceManager.GetString("M181", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M182() As String
            Get
                Return ResourceManager.GetString("M182", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M183() As String
            Get
                Return ResourceManager.GetString("M183", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M184() As String
            Get
                Return ResourceManager.GetString("M184", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M185() As String
            Get
                Return ResourceManager.GetString("M185", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M186() As String
            Get
                Return ResourceManager.GetString("M186", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M187() As String
            Get
                Return ResourceManager.GetString("M187", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M188() As String
            Get
                Return ResourceManager.GetString("M188", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M189() As String
            Get
                Return ResourceManager.GetString("M189", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M190() As String
            Get
                Return ResourceManager.GetString("M190", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M191() As String
            Get
                Return ResourceManager.GetString("M191", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M192() As String
            Get
                Return ResourceManager.GetString("M192", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M193() As String
            Get
                Return ResourceManager.GetString("M193", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M194() As String
            Get
                Return ResourceManager.GetString("M194", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M195() As String
            Get
                Return ResourceManager.GetString("M195", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M196() As String
            Get
                Return ResourceManager.GetString("M196", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M197() As String
            Get
                Return ResourceManager.GetString("M197", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M198() As String
            Get
                Return ResourceManager.GetString("M198", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M199() As String
            Get
                Return ResourceManager.GetString("M199", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M200() As String
            Get
                Return ResourceManager.GetString("M200", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M201() As String
            Get
                Return ResourceManager.GetString("M201", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M202() As String
            Get
                Return ResourceManager.GetString("M202", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M203() As String
            Get
                Return ResourceManager.GetString("M203", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M204() As String
            Get
                Return ResourceManager.GetString("M204", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M205() As String
            Get
                Return ResourceManager.GetString("M205", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M206() As String
            Get
                Return ResourceManager.GetString("M206", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M207() As String
            Get
                Return ResourceManager.GetString("M207", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M208() As String
            Get
                Return ResourceManager.GetString("M208", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M209() As String
            Get
                Return ResourceManager.GetString("M209", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M210() As String
            Get
                Return ResourceManager.GetString("M210", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M211() As String
            Get
                Return ResourceManager.GetString("M211", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M212() As String
            Get
                Return ResourceManager.GetString("M212", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M213() As String
            Get
                Return ResourceManager.GetString("M213", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M214() As String
            Get
                Return ResourceManager.GetString("M214", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M215() As String
            Get
                Return ResourceManager.GetString("M215", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M216() As String
            Get
                Return ResourceManager.GetString("M216", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M217() As String
            Get
                Return ResourceManager.GetString("M217", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M218() As String
            Get
                Return ResourceManager.GetString("M218", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M219() As String
            Get
                Return ResourceManager.GetString("M219", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M220() As String
            Get
                Return ResourceManager.GetString("M220", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M221() As String
            Get
                Return ResourceManager.GetString("M221", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M222() As String
            Get
                Return ResourceManager.GetString("M222", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M223() As String
            Get
                Return ResourceManager.GetString("M223", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M224() As String
            Get
                Return ResourceManager.GetString("M224", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M225() As String
            Get
                Return ResourceManager.GetString("M225", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M226() As String
            Get
                Return ResourceManager.GetString("M226", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M227() As String
            Get
                Return ResourceManager.GetString("M227", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M228() As String
            Get
                Return ResourceManager.GetString("M228", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M229() As String
            Get
                Return ResourceManager.GetString("M229", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M230() As String
            Get
                Return ResourceManager.GetString("M230", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M231() As String
            Get
                Return ResourceManager.GetString("M231", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M232() As String
            Get
                Return ResourceManager.GetString("M232", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M233() As String
            Get
                Return ResourceManager.GetString("M233", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M234() As String
            Get
                Return ResourceManager.GetString("M234", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M235() As String
            Get
                Return ResourceManager.GetString("M235", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M236() As String
            Get
                Return ResourceManager.GetString("M236", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M237() As String
            Get
                Return ResourceManager.GetString("M237", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M238() As String
            Get
                Return ResourceManager.GetString("M238", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M239() As String
            Get
                Return ResourceManager.GetString("M239", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M240() As String
            Get
                Return ResourceManager.GetString("M240", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M241() As String
            Get
                Return ResourceManager.GetString("M241", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M242() As String
            Get
                Return ResourceManager.GetString("M242", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M243() As String
            Get
                Return ResourceManager.GetString("M243", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M244() As String
            Get
                Return ResourceManager.GetString("M244", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M245() As String
            Get
                Return ResourceManager.GetString("M245", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M246() As String
            Get
                Return ResourceManager.GetString("M246", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M247() As String
            Get
                Return ResourceManager.GetString("M247", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M248() As String
            Get
                Return ResourceManager.GetString("M248", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M249() As String
            Get
                Return ResourceManager.GetString("M249", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M250() As String
            Get
                Return ResourceManager.GetString("M250", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M251() As String
            Get
                Return ResourceManager.GetString("M251", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M252() As String
            Get
                Return ResourceManager.GetString("M252", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M253() As String
            Get
                Return ResourceManager.GetString("M253", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M254() As String
            Get
                Return ResourceManager.GetString("M254", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M255() As String
            Get
                Return ResourceManager.GetString("M255", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M256() As String
            Get
                Return ResourceManager.GetString("M256", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M257() As String
            Get
                Return ResourceManager.GetString("M257", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M258() As String
            Get
                Return ResourceManager.GetString("M258", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M259() As String
            Get
                Return ResourceManager.GetString("M259", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M260() As String
            Get
                Return ResourceManager.GetString("M260", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property M261() As String
            Get
                Return ResourceManager.GetString("M261", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
