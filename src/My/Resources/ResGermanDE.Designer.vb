Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0")>  _
    Friend Class ResGermanDE
        
        Private Shared cachedResourceManager As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        Friend Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(cachedResourceManager, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("AquaMATE.ResGermanDE", GetType(ResGermanDE).Assembly)
                    cachedResourceManager = temp
                End If
                Return cachedResourceManager
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend Shared ReadOnly Property H000() As String
            Get
                Return ResourceManager.GetString("H000", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H001() As String
            Get
                Return ResourceManager.GetString("H001", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H002() As String
            Get
                Return ResourceManager.GetString("H002", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H003() As String
            Get
                Return ResourceManager.GetString("H003", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H004() As String
            Get
                Return ResourceManager.GetString("H004", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H005() As String
            Get
                Return ResourceManager.GetString("H005", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H006() As String
            Get
                Return ResourceManager.GetString("H006", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H007() As String
            Get
                Return ResourceManager.GetString("H007", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H008() As String
            Get
                Return ResourceManager.GetString("H008", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H009() As String
            Get
                Return ResourceManager.GetString("H009", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H010() As String
            Get
                Return ResourceManager.GetString("H010", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H011() As String
            Get
                Return ResourceManager.GetString("H011", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H012() As String
            Get
                Return ResourceManager.GetString("H012", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H013() As String
            Get
                Return ResourceManager.GetString("H013", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H014() As String
            Get
                Return ResourceManager.GetString("H014", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H015() As String
            Get
                Return ResourceManager.GetString("H015", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H016() As String
            Get
                Return ResourceManager.GetString("H016", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H017() As String
            Get
                Return ResourceManager.GetString("H017", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H018() As String
            Get
                Return ResourceManager.GetString("H018", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H019() As String
            Get
                Return ResourceManager.GetString("H019", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H020() As String
            Get
                Return ResourceManager.GetString("H020", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H021() As String
            Get
                Return ResourceManager.GetString("H021", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H022() As String
            Get
                Return ResourceManager.GetString("H022", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H023() As String
            Get
                Return ResourceManager.GetString("H023", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H024() As String
            Get
                Return ResourceManager.GetString("H024", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H025() As String
            Get
                Return ResourceManager.GetString("H025", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H026() As String
            Get
                Return ResourceManager.GetString("H026", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H027() As String
            Get
                Return ResourceManager.GetString("H027", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H028() As String
            Get
                Return ResourceManager.GetString("H028", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H029() As String
            Get
                Return ResourceManager.GetString("H029", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H030() As String
            Get
                Return ResourceManager.GetString("H030", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H031() As String
            Get
                Return ResourceManager.GetString("H031", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H032() As String
            Get
                Return ResourceManager.GetString("H032", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H033() As String
            Get
                Return ResourceManager.GetString("H033", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H034() As String
            Get
                Return ResourceManager.GetString("H034", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H035() As String
            Get
                Return ResourceManager.GetString("H035", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H036() As String
            Get
                Return ResourceManager.GetString("H036", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H037() As String
            Get
                Return ResourceManager.GetString("H037", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H038() As String
            Get
                Return ResourceManager.GetString("H038", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H039() As String
            Get
                Return ResourceManager.GetString("H039", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H040() As String
            Get
                Return ResourceManager.GetString("H040", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H041() As String
            Get
                Return ResourceManager.GetString("H041", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H042() As String
            Get
                Return ResourceManager.GetString("H042", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H043() As String
            Get
                Return ResourceManager.GetString("H043", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H044() As String
            Get
                Return ResourceManager.GetString("H044", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H045() As String
            Get
                Return ResourceManager.GetString("H045", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H046() As String
            Get
                Return ResourceManager.GetString("H046", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H047() As String
            Get
                Return ResourceManager.GetString("H047", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H048() As String
            Get
                Return ResourceManager.GetString("H048", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H049() As String
            Get
                Return ResourceManager.GetString("H049", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H050() As String
            Get
                Return ResourceManager.GetString("H050", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H051() As String
            Get
                Return ResourceManager.GetString("H051", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H052() As String
            Get
                Return ResourceManager.GetString("H052", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H053() As String
            Get
                Return ResourceManager.GetString("H053", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H054() As String
            Get
                Return ResourceManager.GetString("H054", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H055() As String
            Get
                Return ResourceManager.GetString("H055", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H056() As String
            Get
                Return ResourceManager.GetString("H056", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H057() As String
            Get
                Return ResourceManager.GetString("H057", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H058() As String
            Get
                Return ResourceManager.GetString("H058", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H059() As String
            Get
                Return ResourceManager.GetString("H059", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H060() As String
            Get
                Return ResourceManager.GetString("H060", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H061() As String
            Get
                Return ResourceManager.GetString("H061", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H062() As String
            Get
                Return ResourceManager.GetString("H062", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H063() As String
            Get
                Return ResourceManager.GetString("H063", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H064() As String
            Get
                Return ResourceManager.GetString("H064", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H065() As String
            Get
                Return ResourceManager.GetString("H065", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H066() As String
            Get
                Return ResourceManager.GetString("H066", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H067() As String
            Get
                Return ResourceManager.GetString("H067", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H068() As String
            Get
                Return ResourceManager.GetString("H068", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H069() As String
            Get
                Return ResourceManager.GetString("H069", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H070() As String
            Get
                Return ResourceManager.GetString("H070", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H071() As String
            Get
                Return ResourceManager.GetString("H071", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H072() As String
            Get
                Return ResourceManager.GetString("H072", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H073() As String
            Get
                Return ResourceManager.GetString("H073", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H074() As String
            Get
                Return ResourceManager.GetString("H074", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H075() As String
            Get
                Return ResourceManager.GetString("H075", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H076() As String
            Get
                Return ResourceManager.GetString("H076", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H077() As String
            Get
                Return ResourceManager.GetString("H077", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H078() As String
            Get
                Return ResourceManager.GetString("H078", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H079() As String
            Get
                Return ResourceManager.GetString("H079", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H080() As String
            Get
                Return ResourceManager.GetString("H080", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H081() As String
            Get
                Return ResourceManager.GetString("H081", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H082() As String
            Get
                Return ResourceManager.GetString("H082", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H083() As String
            Get
                Return ResourceManager.GetString("H083", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H084() As String
            Get
                Return ResourceManager.GetString("H084", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H085() As String
            Get
                Return ResourceManager.GetString("H085", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H086() As String
            Get
                Return ResourceManager.GetString("H086", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H087() As String
            Get
                Return ResourceManager.GetString("H087", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H088() As String
            Get
                Return ResourceManager.GetString("H088", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H089() As String
            Get
                Return ResourceManager.GetString("H089", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H090() As String
            Get
                Return ResourceManager.GetString("H090", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H091() As String
            Get
                Return ResourceManager.GetString("H091", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H092() As String
            Get
                Return ResourceManager.GetString("H092", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H093() As String
            Get
                Return ResourceManager.GetString("H093", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H094() As String
            Get
                Return ResourceManager.GetString("H094", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H095() As String
            Get
                Return ResourceManager.GetString("H095", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H096() As String
            Get
                Return ResourceManager.GetString("H096", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H097() As String
            Get
                Return ResourceManager.GetString("H097", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H098() As String
            Get
                Return ResourceManager.GetString("H098", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H099() As String
            Get
                Return ResourceManager.GetString("H099", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H100() As String
            Get
                Return ResourceManager.GetString("H100", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H101() As String
            Get
                Return ResourceManager.GetString("H101", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H102() As String
            Get
                Return ResourceManager.GetString("H102", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H103() As String
            Get
                Return ResourceManager.GetString("H103", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H104() As String
            Get
                Return ResourceManager.GetString("H104", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H105() As String
            Get
                Return ResourceManager.GetString("H105", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H106() As String
            Get
                Return ResourceManager.GetString("H106", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H107() As String
            Get
                Return ResourceManager.GetString("H107", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H108() As String
            Get
                Return ResourceManager.GetString("H108", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H109() As String
            Get
                Return ResourceManager.GetString("H109", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H110() As String
            Get
                Return ResourceManager.GetString("H110", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H111() As String
            Get
                Return ResourceManager.GetString("H111", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H112() As String
            Get
                Return ResourceManager.GetString("H112", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H113() As String
            Get
                Return ResourceManager.GetString("H113", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H114() As String
            Get
                Return ResourceManager.GetString("H114", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H115() As String
            Get
                Return ResourceManager.GetString("H115", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H116() As String
            Get
                Return ResourceManager.GetString("H116", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H117() As String
            Get
                Return ResourceManager.GetString("H117", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H118() As String
            Get
                Return ResourceManager.GetString("H118", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H119() As String
            Get
                Return ResourceManager.GetString("H119", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H120() As String
            Get
                Return ResourceManager.GetString("H120", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H121() As String
            Get
                Return ResourceManager.GetString("H121", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H122() As String
            Get
                Return ResourceManager.GetString("H122", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H123() As String
            Get
                Return ResourceManager.GetString("H123", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H124() As String
            Get
                Return ResourceManager.GetString("H124", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H125() As String
            Get
                Return ResourceManager.GetString("H125", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H126() As String
            Get
                Return ResourceManager.GetString("H126", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H127() As String
            Get
                Return ResourceManager.GetString("H127", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H128() As String
            Get
                Return ResourceManager.GetString("H128", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H129() As String
            Get
                Return ResourceManager.GetString("H129", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H130() As String
            Get
                Return ResourceManager.GetString("H130", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H131() As String
            Get
                Return ResourceManager.GetString("H131", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H132() As String
            Get
                Return ResourceManager.GetString("H132", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H133() As String
            Get
                Return ResourceManager.GetString("H133", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H134() As String
            Get
                Return ResourceManager.GetString("H134", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H135() As String
            Get
                Return ResourceManager.GetString("H135", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H136() As String
            Get
                Return ResourceManager.GetString("H136", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H137() As String
            Get
                Return ResourceManager.GetString("H137", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H138() As String
            Get
                Return ResourceManager.GetString("H138", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H139() As String
            Get
                Return ResourceManager.GetString("H139", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H140() As String
            Get
                Return ResourceManager.GetString("H140", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H141() As String
            Get
                Return ResourceManager.GetString("H141", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H142() As String
            Get
                Return ResourceManager.GetString("H142", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H143() As String
            Get
                Return ResourceManager.GetString("H143", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H144() As String
            Get
                Return ResourceManager.GetString("H144", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H145() As String
            Get
                Return ResourceManager.GetString("H145", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H146() As String
            Get
                Return ResourceManager.GetString("H146", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H147() As String
            Get
                Return ResourceManager.GetString("H147", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H148() As String
            Get
                Return ResourceManager.GetString("H148", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H149() As String
            Get
                Return ResourceManager.GetString("H149", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H150() As String
            Get
                Return ResourceManager.GetString("H150", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H151() As String
            Get
                Return ResourceManager.GetString("H151", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H152() As String
            Get
                Return ResourceManager.GetString("H152", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H153() As String
            Get
                Return ResourceManager.GetString("H153", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H154() As String
            Get
                Return ResourceManager.GetString("H154", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H155() As String
            Get
                Return ResourceManager.GetString("H155", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H156() As String
            Get
                Return ResourceManager.GetString("H156", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H157() As String
            Get
                Return ResourceManager.GetString("H157", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H158() As String
            Get
                Return ResourceManager.GetString("H158", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H159() As String
            Get
                Return ResourceManager.GetString("H159", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H160() As String
            Get
                Return ResourceManager.GetString("H160", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H161() As String
            Get
                Return ResourceManager.GetString("H161", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H162() As String
            Get
                Return ResourceManager.GetString("H162", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H163() As String
            Get
                Return ResourceManager.GetString("H163", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H164() As String
            Get
                Return ResourceManager.GetString("H164", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H165() As String
            Get
                Return ResourceManager.GetString("H165", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H166() As String
            Get
                Return ResourceManager.GetString("H166", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H167() As String
            Get
                Return ResourceManager.GetString("H167", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H168() As String
            Get
                Return ResourceManager.GetString("H168", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H169() As String
            Get
                Return ResourceManager.GetString("H169", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H170() As String
            Get
                Return ResourceManager.GetString("H170", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H171() As String
            Get
                Return ResourceManager.GetString("H171", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H172() As String
            Get
                Return ResourceManager.GetString("H172", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H173() As String
            Get
                Return ResourceManager.GetString("H173", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H174() As String
            Get
                Return ResourceManager.GetString("H174", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H175() As String
            Get
                Return ResourceManager.GetString("H175", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H176() As String
            Get
                Return ResourceManager.GetString("H176", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H177() As String
            Get
                Return ResourceManager.GetString("H177", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H178() As String
            Get
                Return ResourceManager.GetString("H178", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H179() As String
            Get
                Return ResourceManager.GetString("H179", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H180() As String
            Get
                Return ResourceManager.GetString("H180", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H181() As String
            Get
                Return ResourceManager.GetString("H181", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H182() As String
            Get
                Return ResourceManager.GetString("H182", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H183() As String
            Get
                Return ResourceManager.GetString("H183", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H184() As String
            Get
                Return ResourceManager.GetString("H184", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H185() As String
            Get
                Return ResourceManager.GetString("H185", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H186() As String
            Get
                Return ResourceManager.GetString("H186", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H187() As String
            Get
                Return ResourceManager.GetString("H187", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H188() As String
            Get
                Return ResourceManager.GetString("H188", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H189() As String
            Get
                Return ResourceManager.GetString("H189", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H190() As String
            Get
                Return ResourceManager.GetString("H190", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H191() As String
            Get
                Return ResourceManager.GetString("H191", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H192() As String
            Get
                Return ResourceManager.GetString("H192", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H193() As String
            Get
                Return ResourceManager.GetString("H193", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H194() As String
            Get
                Return ResourceManager.GetString("H194", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H195() As String
            Get
                Return ResourceManager.GetString("H195", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H196() As String
            Get
                Return ResourceManager.GetString("H196", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H197() As String
            Get
                Return ResourceManager.GetString("H197", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H198() As String
            Get
                Return ResourceManager.GetString("H198", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H199() As String
            Get
                Return ResourceManager.GetString("H199", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H200() As String
            Get
                Return ResourceManager.GetString("H200", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H201() As String
            Get
                Return ResourceManager.GetString("H201", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H202() As String
            Get
                Return ResourceManager.GetString("H202", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H203() As String
            Get
                Return ResourceManager.GetString("H203", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H204() As String
            Get
                Return ResourceManager.GetString("H204", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H205() As String
            Get
                Return ResourceManager.GetString("H205", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H206() As String
            Get
                Return ResourceManager.GetString("H206", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H207() As String
            Get
                Return ResourceManager.GetString("H207", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H208() As String
            Get
                Return ResourceManager.GetString("H208", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H209() As String
            Get
                Return ResourceManager.GetString("H209", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H210() As String
            Get
                Return ResourceManager.GetString("H210", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H211() As String
            Get
                Return ResourceManager.GetString("H211", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H212() As String
            Get
                Return ResourceManager.GetString("H212", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H213() As String
            Get
                Return ResourceManager.GetString("H213", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H214() As String
            Get
                Return ResourceManager.GetString("H214", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H215() As String
            Get
                Return ResourceManager.GetString("H215", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H216() As String
            Get
                Return ResourceManager.GetString("H216", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H217() As String
            Get
                Return ResourceManager.GetString("H217", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H218() As String
            Get
                Return ResourceManager.GetString("H218", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H219() As String
            Get
                Return ResourceManager.GetString("H219", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H220() As String
            Get
                Return ResourceManager.GetString("H220", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H221() As String
            Get
                Return ResourceManager.GetString("H221", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H222() As String
            Get
                Return ResourceManager.GetString("H222", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H223() As String
            Get
                Return ResourceManager.GetString("H223", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H224() As String
            Get
                Return ResourceManager.GetString("H224", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H225() As String
            Get
                Return ResourceManager.GetString("H225", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H226() As String
            Get
                Return ResourceManager.GetString("H226", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H227() As String
            Get
                Return ResourceManager.GetString("H227", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H228() As String
            Get
                Return ResourceManager.GetString("H228", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H229() As String
            Get
                Return ResourceManager.GetString("H229", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H230() As String
            Get
                Return ResourceManager.GetString("H230", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H231() As String
            Get
                Return ResourceManager.GetString("H231", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H232() As String
            Get
                Return ResourceManager.GetString("H232", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H233() As String
            Get
                Return ResourceManager.GetString("H233", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H234() As String
            Get
                Return ResourceManager.GetString("H234", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H235() As String
            Get
                Return ResourceManager.GetString("H235", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H236() As String
            Get
                Return ResourceManager.GetString("H236", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H237() As String
            Get
                Return ResourceManager.GetString("H237", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H238() As String
            Get
                Return ResourceManager.GetString("H238", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H239() As String
            Get
                Return ResourceManager.GetString("H239", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H240() As String
            Get
                Return ResourceManager.GetString("H240", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H241() As String
            Get
                Return ResourceManager.GetString("H241", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H242() As String
            Get
                Return ResourceManager.GetString("H242", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H243() As String
            Get
                Return ResourceManager.GetString("H243", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H244() As String
            Get
                Return ResourceManager.GetString("H244", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H245() As String
            Get
                Return ResourceManager.GetString("H245", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H246() As String
            Get
                Return ResourceManager.GetString("H246", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H247() As String
            Get
                Return ResourceManager.GetString("H247", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H248() As String
            Get
                Return ResourceManager.GetString("H248", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H249() As String
            Get
                Return ResourceManager.GetString("H249", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H250() As String
            Get
                Return ResourceManager.GetString("H250", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H251() As String
            Get
                Return ResourceManager.GetString("H251", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H252() As String
            Get
                Return ResourceManager.GetString("H252", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H253() As String
            Get
                Return ResourceManager.GetString("H253", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H254() As String
            Get
                Return ResourceManager.GetString("H254", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H255() As String
            Get
                Return ResourceManager.GetString("H255", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H256() As String
            Get
                Return ResourceManager.GetString("H256", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H257() As String
            Get
                Return ResourceManager.GetString("H257", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H258() As String
            Get
                Return ResourceManager.GetString("H258", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H259() As String
            Get
                Return ResourceManager.GetString("H259", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H260() As String
            Get
                Return ResourceManager.GetString("H260", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H261() As String
            Get
                Return ResourceManager.GetString("H261", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H262() As String
            Get
                Return ResourceManager.GetString("H262", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H263() As String
            Get
                Return ResourceManager.GetString("H263", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H264() As String
            Get
                Return ResourceManager.GetString("H264", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H265() As String
            Get
                Return ResourceManager.GetString("H265", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H266() As String
            Get
                Return ResourceManager.GetString("H266", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H267() As String
            Get
                Return ResourceManager.GetString("H267", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H268() As String
            Get
                Return ResourceManager.GetString("H268", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H269() As String
            Get
                Return ResourceManager.GetString("H269", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H270() As String
            Get
                Return ResourceManager.GetString("H270", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H271() As String
            Get
                Return ResourceManager.GetString("H271", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H272() As String
            Get
                Return ResourceManager.GetString("H272", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H273() As String
            Get
                Return ResourceManager.GetString("H273", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H274() As String
            Get
                Return ResourceManager.GetString("H274", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H275() As String
            Get
                Return ResourceManager.GetString("H275", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property H276() As String
            Get
                Return ResourceManager.GetString("H276", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
