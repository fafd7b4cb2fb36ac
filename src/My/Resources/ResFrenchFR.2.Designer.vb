Namespace My.Resources

    Partial Friend Class ResFrenchFR

        Inherits Object

        Friend Shared ReadOnly Property FrenchTextH277() As String
            Get
                Return ResourceManager.GetString("H277", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextH278() As String
            Get
                Return ResourceManager.GetString("H278", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextH279() As String
            Get
                Return ResourceManager.GetString("H279", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextH280() As String
            Get
                Return ResourceManager.GetString("H280", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextH281() As String
            Get
                Return ResourceManager.GetString("H281", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextH282() As String
            Get
                Return ResourceManager.GetString("H282", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextH283() As String
            Get
                Return ResourceManager.GetString("H283", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextH284() As String
            Get
                Return ResourceManager.GetString("H284", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextH285() As String
            Get
                Return ResourceManager.GetString("H285", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextH286() As String
            Get
                Return ResourceManager.GetString("H286", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextH287() As String
            Get
                Return ResourceManager.GetString("H287", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextH288() As String
            Get
                Return ResourceManager.GetString("H288", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextH289() As String
            Get
                Return ResourceManager.GetString("H289", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextH290() As String
            Get
                Return ResourceManager.GetString("H290", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextH291() As String
            Get
                Return ResourceManager.GetString("H291", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextH292() As String
            Get
                Return ResourceManager.GetString("H292", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextH293() As String
            Get
                Return ResourceManager.GetString("H293", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextH294() As String
            Get
                Return ResourceManager.GetString("H294", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextH295() As String
            Get
                Return ResourceManager.GetString("H295", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextH296() As String
            Get
                Return ResourceManager.GetString("H296", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextH297() As String
            Get
                Return ResourceManager.GetString("H297", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextH298() As String
            Get
                Return ResourceManager.GetString("H298", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextH299() As String
            Get
                Return ResourceManager.GetString("H299", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextH300() As String
            Get
                Return ResourceManager.GetString("H300", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM000() As String
            Get
                Return ResourceManager.GetString("M000", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM001() As String
            Get
                Return ResourceManager.GetString("M001", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM002() As String
            Get
                Return ResourceManager.GetString("M002", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM003() As String
            Get
                Return ResourceManager.GetString("M003", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM004() As String
            Get
                Return ResourceManager.GetString("M004", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM005() As String
            Get
                Return ResourceManager.GetString("M005", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM006() As String
            Get
                Return ResourceManager.GetString("M006", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM007() As String
            Get
                Return ResourceManager.GetString("M007", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM008() As String
            Get
                Return ResourceManager.GetString("M008", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM009() As String
            Get
                Return ResourceManager.GetString("M009", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM010() As String
            Get
                Return ResourceManager.GetString("M010", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM011() As String
            Get
                Return ResourceManager.GetString("M011", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM012() As String
            Get
                Return ResourceManager.GetString("M012", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM013() As String
            Get
                Return ResourceManager.GetString("M013", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM014() As String
            Get
                Return ResourceManager.GetString("M014", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM015() As String
            Get
                Return ResourceManager.GetString("M015", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM016() As String
            Get
                Return ResourceManager.GetString("M016", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM017() As String
            Get
                Return ResourceManager.GetString("M017", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM018() As String
            Get
                Return ResourceManager.GetString("M018", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM019() As String
            Get
                Return ResourceManager.GetString("M019", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM020() As String
            Get
                Return ResourceManager.GetString("M020", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM021() As String
            Get
                Return ResourceManager.GetString("M021", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM022() As String
            Get
                Return ResourceManager.GetString("M022", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM023() As String
            Get
                Return ResourceManager.GetString("M023", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM024() As String
            Get
                Return ResourceManager.GetString("M024", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM025() As String
            Get
                Return ResourceManager.GetString("M025", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM026() As String
            Get
                Return ResourceManager.GetString("M026", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM027() As String
            Get
                Return ResourceManager.GetString("M027", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM028() As String
            Get
                Return ResourceManager.GetString("M028", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM029() As String
            Get
                Return ResourceManager.GetString("M029", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM030() As String
            Get
                Return ResourceManager.GetString("M030", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM031() As String
            Get
                Return ResourceManager.GetString("M031", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM032() As String
            Get
                Return ResourceManager.GetString("M032", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM033() As String
            Get
                Return ResourceManager.GetString("M033", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM034() As String
            Get
                Return ResourceManager.GetString("M034", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM035() As String
            Get
                Return ResourceManager.GetString("M035", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM036() As String
            Get
                Return ResourceManager.GetString("M036", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM037() As String
            Get
                Return ResourceManager.GetString("M037", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM038() As String
            Get
                Return ResourceManager.GetString("M038", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM039() As String
            Get
                Return ResourceManager.GetString("M039", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM040() As String
            Get
                Return ResourceManager.GetString("M040", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM041() As String
            Get
                Return ResourceManager.GetString("M041", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM042() As String
            Get
                Return ResourceManager.GetString("M042", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM043() As String
            Get
                Return ResourceManager.GetString("M043", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM044() As String
            Get
                Return ResourceManager.GetString("M044", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM045() As String
            Get
                Return ResourceManager.GetString("M045", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM046() As String
            Get
                Return ResourceManager.GetString("M046", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM047() As String
            Get
                Return ResourceManager.GetString("M047", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM048() As String
            Get
                Return ResourceManager.GetString("M048", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM049() As String
            Get
                Return ResourceManager.GetString("M049", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM050() As String
            Get
                Return ResourceManager.GetString("M050", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM051() As String
            Get
                Return ResourceManager.GetString("M051", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM052() As String
            Get
                Return ResourceManager.GetString("M052", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM053() As String
            Get
                Return ResourceManager.GetString("M053", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM054() As String
            Get
                Return ResourceManager.GetString("M054", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM055() As String
            Get
                Return ResourceManager.GetString("M055", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM056() As String
            Get
                Return ResourceManager.GetString("M056", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM057() As String
            Get
                Return ResourceManager.GetString("M057", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM058() As String
            Get
                Return ResourceManager.GetString("M058", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM059() As String
            Get
                Return ResourceManager.GetString("M059", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM060() As String
            Get
                Return ResourceManager.GetString("M060", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM061() As String
            Get
                Return ResourceManager.GetString("M061", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM062() As String
            Get
                Return ResourceManager.GetString("M062", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM063() As String
            Get
                Return ResourceManager.GetString("M063", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM064() As String
            Get
                Return ResourceManager.GetString("M064", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM065() As String
            Get
                Return ResourceManager.GetString("M065", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM066() As String
            Get
                Return ResourceManager.GetString("M066", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM067() As String
            Get
                Return ResourceManager.GetString("M067", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM068() As String
            Get
                Return ResourceManager.GetString("M068", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM069() As String
            Get
                Return ResourceManager.GetString("M069", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM070() As String
            Get
                Return ResourceManager.GetString("M070", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM071() As String
            Get
                Return ResourceManager.GetString("M071", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM072() As String
            Get
                Return ResourceManager.GetString("M072", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM073() As String
            Get
                Return ResourceManager.GetString("M073", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM074() As String
            Get
                Return ResourceManager.GetString("M074", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM075() As String
            Get
                Return ResourceManager.GetString("M075", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM076() As String
            Get
                Return ResourceManager.GetString("M076", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM077() As String
            Get
                Return ResourceManager.GetString("M077", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM078() As String
            Get
                Return ResourceManager.GetString("M078", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM079() As String
            Get
                Return ResourceManager.GetString("M079", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM080() As String
            Get
                Return ResourceManager.GetString("M080", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM081() As String
            Get
                Return ResourceManager.GetString("M081", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM082() As String
            Get
                Return ResourceManager.GetString("M082", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM083() As String
            Get
                Return ResourceManager.GetString("M083", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM084() As String
            Get
                Return ResourceManager.GetString("M084", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM085() As String
            Get
                Return ResourceManager.GetString("M085", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM086() As String
            Get
                Return ResourceManager.GetString("M086", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM087() As String
            Get
                Return ResourceManager.GetString("M087", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM088() As String
            Get
                Return ResourceManager.GetString("M088", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM089() As String
            Get
                Return ResourceManager.GetString("M089", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM090() As String
            Get
                Return ResourceManager.GetString("M090", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM091() As String
            Get
                Return ResourceManager.GetString("M091", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM092() As String
            Get
                Return ResourceManager.GetString("M092", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM093() As String
            Get
                Return ResourceManager.GetString("M093", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM094() As String
            Get
                Return ResourceManager.GetString("M094", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM095() As String
            Get
                Return ResourceManager.GetString("M095", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM096() As String
            Get
                Return ResourceManager.GetString("M096", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM097() As String
            Get
                Return ResourceManager.GetString("M097", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM098() As String
            Get
                Return ResourceManager.GetString("M098", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM099() As String
            Get
                Return ResourceManager.GetString("M099", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM100() As String
            Get
                Return ResourceManager.GetString("M100", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM101() As String
            Get
                Return ResourceManager.GetString("M101", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM102() As String
            Get
                Return ResourceManager.GetString("M102", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM103() As String
            Get
                Return ResourceManager.GetString("M103", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM104() As String
            Get
                Return ResourceManager.GetString("M104", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM105() As String
            Get
                Return ResourceManager.GetString("M105", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM106() As String
            Get
                Return ResourceManager.GetString("M106", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM107() As String
            Get
                Return ResourceManager.GetString("M107", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM108() As String
            Get
                Return ResourceManager.GetString("M108", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM109() As String
            Get
                Return ResourceManager.GetString("M109", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM110() As String
            Get
                Return ResourceManager.GetString("M110", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM111() As String
            Get
                Return ResourceManager.GetString("M111", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM112() As String
            Get
                Return ResourceManager.GetString("M112", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM113() As String
            Get
                Return ResourceManager.GetString("M113", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM114() As String
            Get
                Return ResourceManager.GetString("M114", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM115() As String
            Get
                Return ResourceManager.GetString("M115", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM116() As String
            Get
                Return ResourceManager.GetString("M116", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM117() As String
            Get
                Return ResourceManager.GetString("M117", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM118() As String
            Get
                Return ResourceManager.GetString("M118", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM119() As String
            Get
                Return ResourceManager.GetString("M119", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM120() As String
            Get
                Return ResourceManager.GetString("M120", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM121() As String
            Get
                Return ResourceManager.GetString("M121", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM122() As String
            Get
                Return ResourceManager.GetString("M122", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM123() As String
            Get
                Return ResourceManager.GetString("M123", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM124() As String
            Get
                Return ResourceManager.GetString("M124", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM125() As String
            Get
                Return ResourceManager.GetString("M125", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM126() As String
            Get
                Return ResourceManager.GetString("M126", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM127() As String
            Get
                Return ResourceManager.GetString("M127", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM128() As String
            Get
                Return ResourceManager.GetString("M128", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM129() As String
            Get
                Return ResourceManager.GetString("M129", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM130() As String
            Get
                Return ResourceManager.GetString("M130", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM131() As String
            Get
                Return ResourceManager.GetString("M131", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM132() As String
            Get
                Return ResourceManager.GetString("M132", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM133() As String
            Get
                Return ResourceManager.GetString("M133", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM134() As String
            Get
                Return ResourceManager.GetString("M134", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM135() As String
            Get
                Return ResourceManager.GetString("M135", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM136() As String
            Get
                Return ResourceManager.GetString("M136", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM137() As String
            Get
                Return ResourceManager.GetString("M137", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM138() As String
            Get
                Return ResourceManager.GetString("M138", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM139() As String
            Get
                Return ResourceManager.GetString("M139", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM140() As String
            Get
                Return ResourceManager.GetString("M140", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM141() As String
            Get
                Return ResourceManager.GetString("M141", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM142() As String
            Get
                Return ResourceManager.GetString("M142", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM143() As String
            Get
                Return ResourceManager.GetString("M143", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM144() As String
            Get
                Return ResourceManager.GetString("M144", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM145() As String
            Get
                Return ResourceManager.GetString("M145", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM146() As String
            Get
                Return ResourceManager.GetString("M146", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM147() As String
            Get
                Return ResourceManager.GetString("M147", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM148() As String
            Get
                Return ResourceManager.GetString("M148", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM149() As String
            Get
                Return ResourceManager.GetString("M149", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM150() As String
            Get
                Return ResourceManager.GetString("M150", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM151() As String
            Get
                Return ResourceManager.GetString("M151", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM152() As String
            Get
                Return ResourceManager.GetString("M152", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM153() As String
            Get
                Return ResourceManager.GetString("M153", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM154() As String
            Get
                Return ResourceManager.GetString("M154", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM155() As String
            Get
                Return ResourceManager.GetString("M155", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM156() As String
            Get
                Return ResourceManager.GetString("M156", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM157() As String
            Get
                Return ResourceManager.GetString("M157", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM158() As String
            Get
                Return ResourceManager.GetString("M158", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM159() As String
            Get
                Return ResourceManager.GetString("M159", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM160() As String
            Get
                Return ResourceManager.GetString("M160", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM161() As String
            Get
                Return ResourceManager.GetString("M161", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM162() As String
            Get
                Return ResourceManager.GetString("M162", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM163() As String
            Get
                Return ResourceManager.GetString("M163", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM164() As String
            Get
                Return ResourceManager.GetString("M164", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM165() As String
            Get
                Return ResourceManager.GetString("M165", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM166() As String
            Get
                Return ResourceManager.GetString("M166", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM167() As String
            Get
                Return ResourceManager.GetString("M167", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM168() As String
            Get
                Return ResourceManager.GetString("M168", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM169() As String
            Get
                Return ResourceManager.GetString("M169", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM170() As String
            Get
                Return ResourceManager.GetString("M170", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM171() As String
            Get
                Return ResourceManager.GetString("M171", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM172() As String
            Get
                Return ResourceManager.GetString("M172", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM173() As String
            Get
                Return ResourceManager.GetString("M173", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM174() As String
            Get
                Return ResourceManager.GetString("M174", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM175() As String
            Get
                Return ResourceManager.GetString("M175", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM176() As String
            Get
                Return ResourceManager.GetString("M176", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM177() As String
            Get
                Return ResourceManager.GetString("M177", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM178() As String
            Get
                Return ResourceManager.GetString("M178", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM179() As String
            Get
                Return ResourceManager.GetString("M179", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM180() As String
            Get
                Return ResourceManager.GetString("M180", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM181() As String
            Get
                Return ResourceManager.GetString("M181", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM182() As String
            Get
                Return ResourceManager.GetString("M182", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM183() As String
            Get
                Return ResourceManager.GetString("M183", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM184() As String
            Get
                Return ResourceManager.GetString("M184", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM185() As String
            Get
                Return ResourceManager.GetString("M185", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM186() As String
            Get
                Return ResourceManager.GetString("M186", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM187() As String
            Get
                Return ResourceManager.GetString("M187", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM188() As String
            Get
                Return ResourceManager.GetString("M188", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM189() As String
            Get
                Return ResourceManager.GetString("M189", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM190() As String
            Get
                Return ResourceManager.GetString("M190", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM191() As String
            Get
                Return ResourceManager.GetString("M191", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM192() As String
            Get
                Return ResourceManager.GetString("M192", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM193() As String
            Get
                Return ResourceManager.GetString("M193", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM194() As String
            Get
                Return ResourceManager.GetString("M194", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM195() As String
            Get
                Return ResourceManager.GetString("M195", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM196() As String
            Get
                Return ResourceManager.GetString("M196", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM197() As String
            Get
                Return ResourceManager.GetString("M197", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM198() As String
            Get
                Return ResourceManager.GetString("M198", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM199() As String
            Get
                Return ResourceManager.GetString("M199", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM200() As String
            Get
                Return ResourceManager.GetString("M200", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM201() As String
            Get
                Return ResourceManager.GetString("M201", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM202() As String
            Get
                Return ResourceManager.GetString("M202", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM203() As String
            Get
                Return ResourceManager.GetString("M203", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM204() As String
            Get
                Return ResourceManager.GetString("M204", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM205() As String
            Get
                Return ResourceManager.GetString("M205", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM206() As String
            Get
                Return ResourceManager.GetString("M206", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM207() As String
            Get
                Return ResourceManager.GetString("M207", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM208() As String
            Get
                Return ResourceManager.GetString("M208", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM209() As String
            Get
                Return ResourceManager.GetString("M209", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM210() As String
            Get
                Return ResourceManager.GetString("M210", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM211() As String
            Get
                Return ResourceManager.GetString("M211", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM212() As String
            Get
                Return ResourceManager.GetString("M212", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM213() As String
            Get
                Return ResourceManager.GetString("M213", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM214() As String
            Get
                Return ResourceManager.GetString("M214", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM215() As String
            Get
                Return ResourceManager.GetString("M215", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM216() As String
            Get
                Return ResourceManager.GetString("M216", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM217() As String
            Get
                Return ResourceManager.GetString("M217", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM218() As String
            Get
                Return ResourceManager.GetString("M218", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM219() As String
            Get
                Return ResourceManager.GetString("M219", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM220() As String
            Get
                Return ResourceManager.GetString("M220", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM221() As String
            Get
                Return ResourceManager.GetString("M221", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM222() As String
            Get
                Return ResourceManager.GetString("M222", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM223() As String
            Get
                Return ResourceManager.GetString("M223", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM224() As String
            Get
                Return ResourceManager.GetString("M224", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM225() As String
            Get
                Return ResourceManager.GetString("M225", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM226() As String
            Get
                Return ResourceManager.GetString("M226", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM227() As String
            Get
                Return ResourceManager.GetString("M227", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM228() As String
            Get
                Return ResourceManager.GetString("M228", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM229() As String
            Get
                Return ResourceManager.GetString("M229", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM230() As String
            Get
                Return ResourceManager.GetString("M230", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM231() As String
            Get
                Return ResourceManager.GetString("M231", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM232() As String
            Get
                Return ResourceManager.GetString("M232", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM233() As String
            Get
                Return ResourceManager.GetString("M233", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM234() As String
            Get
                Return ResourceManager.GetString("M234", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM235() As String
            Get
                Return ResourceManager.GetString("M235", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM236() As String
            Get
                Return ResourceManager.GetString("M236", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM237() As String
            Get
                Return ResourceManager.GetString("M237", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM238() As String
            Get
                Return ResourceManager.GetString("M238", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM239() As String
            Get
                Return ResourceManager.GetString("M239", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM240() As String
            Get
                Return ResourceManager.GetString("M240", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM241() As String
            Get
                Return ResourceManager.GetString("M241", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM242() As String
            Get
                Return ResourceManager.GetString("M242", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM243() As String
            Get
                Return ResourceManager.GetString("M243", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM244() As String
            Get
                Return ResourceManager.GetString("M244", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM245() As String
            Get
                Return ResourceManager.GetString("M245", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM246() As String
            Get
                Return ResourceManager.GetString("M246", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM247() As String
            Get
                Return ResourceManager.GetString("M247", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM248() As String
            Get
                Return ResourceManager.GetString("M248", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM249() As String
            Get
                Return ResourceManager.GetString("M249", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM250() As String
            Get
                Return ResourceManager.GetString("M250", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM251() As String
            Get
                Return ResourceManager.GetString("M251", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM252() As String
            Get
                Return ResourceManager.GetString("M252", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM253() As String
            Get
                Return ResourceManager.GetString("M253", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM254() As String
            Get
                Return ResourceManager.GetString("M254", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM255() As String
            Get
                Return ResourceManager.GetString("M255", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM256() As String
            Get
                Return ResourceManager.GetString("M256", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM257() As String
            Get
                Return ResourceManager.GetString("M257", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM258() As String
            Get
                Return ResourceManager.GetString("M258", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM259() As String
            Get
                Return ResourceManager.GetString("M259", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrenchTextM260() As String
            Get
                Return ResourceManager.GetString("M260", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
