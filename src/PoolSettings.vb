''' <summary>
''' Holds the program's shared state as module-level fields: page and selection positions, report
''' and company text, pool measurements and targets, dose tables, status flags, and single instances
''' of the record structures declared below. Members of a Visual Basic module are shared, so every
''' form and routine that touches one of these fields reads and writes the same value, and the
''' module does no locking around them. The field initializers run in their textual order the first
''' time the module is used. During that run a key is built, each literal goes through EncryptText,
''' and the result comes back through DecryptText and SafeDecodeBase64 into a public ResourceName
''' field. The enums and structures below give those fields their shapes, from customer and product
''' records to the nested limit sets of a pool profile.
''' </summary>
Module PoolSettings
    Public PageSize As SizeF
    ''' <summary>
    ''' SelectedRowIndex, SelectedColumnIndex and SelectedTabIndex start at 0, which is also the
    ''' first valid index. An unset field therefore looks the same as a selection of the first row,
    ''' column or tab.
    ''' </summary>
    Public SelectedRowIndex As Integer
    Public SelectedColumnIndex As Integer
    Public SelectedTabIndex As Integer
    ''' <summary>
    ''' String fields with no initializer start as Nothing rather than an empty string. The Visual
    ''' Basic = operator treats Nothing and "" as equal, but calling a member such as Length on an
    ''' unset field throws NullReferenceException.
    ''' </summary>
    Public LastLoadedFile As String
    Public ReportTitle As String
    Public ReportFooter As String
    ''' <summary>
    ''' Every array declared with empty parentheses is Nothing until some code assigns or ReDims it.
    ''' Indexing it or reading its Length first throws NullReferenceException. Nothing in this
    ''' module keeps these name arrays the same length as each other.
    ''' </summary>
    Public ProductNames() As String
    Public ProductUnits() As String
    Public ProductPurposes() As String
    Public ProductDescriptions() As String
    Public ChemicalNames() As String
    Public ChemicalFormulas() As String
    Public ChemicalBrands() As String
    ''' <summary>
    ''' The company text fields are independent strings that nothing in this module sets. They stay
    ''' Nothing until assigned.
    ''' </summary>
    Public CompanyName As String
    Public CompanyAddress As String
    Public CompanyPhone As String
    Public CompanyFax As String
    Public CompanyEmail As String
    Public CompanyWebsite As String
    Public CompanySlogan As String
    Public CompanyCity As String
    Public CompanyCountry As String
    Public CompanyState As String
    ''' <summary>
    ''' PoolVolumeLitres, PoolLengthMetres, PoolWidthMetres and PoolDepthMetres are separate Double
    ''' fields that start at 0. This module does not derive the volume from the three dimensions, so
    ''' changing one leaves the others as they were.
    ''' </summary>
    Public PoolVolumeLitres As Double
    Public PoolLengthMetres As Double
    Public PoolWidthMetres As Double
    Public PoolDepthMetres As Double
    Public FlowRate As Double
    ''' <summary>
    ''' TargetPh is a plain Double. Nothing here clamps it to the MinPhValue and MaxPhValue
    ''' constants declared further down.
    ''' </summary>
    Public TargetPh As Double
    Public TargetChlorine As Double
    Public TargetAlkalinity As Double
    Public PrintCopies As Integer
    Public PageNumber As Integer
    ''' <summary>
    ''' Each Single dose table sits next to an Integer index field with a similar name. Nothing in
    ''' this module keeps that index inside the table's bounds, and the table itself stays Nothing
    ''' until it is sized.
    ''' </summary>
    Public ChlorineDoseTable() As Single
    Public ChlorineDoseIndex As Integer
    Public PhDoseTable() As Single
    Public PhDoseIndex As Integer
    Public AlkalinityDoseTable() As Single
    Public AlkalinityDoseIndex As Integer
    Public HardnessDoseTable() As Single
    ''' <summary>
    ''' ExposureHours, DaysSinceTest and TestDays are Integer arrays that start as Nothing.
    ''' TestInterval is a separate scalar and is not tied to any of them here.
    ''' </summary>
    Public ExposureHours() As Integer
    Public DaysSinceTest() As Integer
    Public IsMetric As Boolean
    Public ShowHelp As Boolean
    Public IsSaltPool As Boolean
    Public IsUpdating As Boolean
    Public LastSaveTicks As Long
    Public LastError As String
    ''' <summary>
    ''' CustomerFilter numbers its members from 1, so this field starts at 0, a value that matches
    ''' no named member. A Select Case over the three members falls through to Case Else, or does
    ''' nothing, until the field is assigned.
    ''' </summary>
    Public CustomerFilterMode As PoolSettings.CustomerFilter
    Public TestDays() As Integer
    Public TestInterval As Integer
    Public ReportYear As Integer
    Public ProductPrice As Decimal
    ''' <summary>
    ''' Public Const values are compiled into the code that uses them. Changing one means rebuilding
    ''' every project that reads it.
    ''' </summary>
    Public Const MaxPools As Integer = 5
    Public Const MinPhValue As Double = 6.5
    Public Const MaxPhValue As Double = 8.2
    ''' <summary>
    ''' These four limits hold 80, 100, 140 and 160, the same numbers as the ConcreteLimit enum
    ''' members below. The two sets are separate declarations, so editing one leaves the other
    ''' unchanged.
    ''' </summary>
    Public Const MinStandardLimit As Integer = 80
    Public Const MinConcreteLimit As Integer = 100
    Public Const MaxStandardLimit As Integer = 140
    Public Const MaxConcreteLimit As Integer = 160
    ''' <summary>
    ''' ReadingFlags holds four Booleans that all start False, so a fresh CurrentFlags reports no
    ''' readings present.
    ''' </summary>
    Public CurrentFlags As PoolSettings.ReadingFlags
    ''' <summary>
    ''' PoolGeometry holds only scalar fields. Assigning DefaultGeometry or BackupGeometry to
    ''' PoolShape therefore makes a fully independent copy, and later edits to one do not show in
    ''' the other.
    ''' </summary>
    Public PoolShape As PoolSettings.PoolGeometry
    Public BackupGeometry As PoolSettings.PoolGeometry
    Public DefaultGeometry As PoolSettings.PoolGeometry
    ''' <summary>
    ''' PoolProfile contains arrays (Tags, Models, Equipment). Assigning PrimaryProfile to
    ''' SecondaryProfile copies the scalars but leaves both profiles pointing at the same arrays, so
    ''' changing an element through one shows through the other.
    ''' </summary>
    Public PrimaryProfile As PoolSettings.PoolProfile
    Public SecondaryProfile As PoolSettings.PoolProfile
    ''' <summary>
    ''' ChemicalProducts is Nothing until sized. LastProductIndex is a separate Integer that nothing
    ''' here keeps within the array's bounds.
    ''' </summary>
    Public ChemicalProducts() As PoolSettings.ProductRecord
    Public LastProductIndex As Integer
    Public FlowCurveSettings As PoolSettings.FlowCurve
    Public LastUnitIndex As Integer
    ''' <summary>
    ''' DoseUnitNames is a two-dimensional String array. Its bounds are set for both dimensions at
    ''' once when it is ReDimmed, and a later ReDim Preserve can change only the last dimension.
    ''' </summary>
    Public DoseUnitNames(,) As String
    Public LastReadingLabelIndex As Integer
    Public ReadingLabels() As String
    Public MonthIndex As Integer
    Public YearIndex As Integer
    Public DayIndex As Integer
    ''' <summary>
    ''' HelpImage is a reference that starts as Nothing. ImageCache further down is a separate array
    ''' that this module does not link to it.
    ''' </summary>
    Public HelpImage As Image
    ''' <summary>
    ''' CatalogStore is a ProductCatalog value whose six arrays all start as Nothing, so each
    ''' product list must be sized before it is indexed.
    ''' </summary>
    Public CatalogStore As PoolSettings.ProductCatalog
    Public ProductSummaries() As PoolSettings.ProductSummary
    ''' <summary>
    ''' SummaryCount is a separate Integer. Nothing in this module makes it match the length of
    ''' ProductSummaries.
    ''' </summary>
    Public SummaryCount As Integer
    Public DefaultPackage As PoolSettings.ChemicalPackage
    Public LabelSet As PoolSettings.ProductLabels
    Public ProductDetailList() As PoolSettings.ProductDetails
    Public ActiveCustomer As PoolSettings.CustomerRecord
    Public SelectedCustomer As PoolSettings.CustomerRecord
    ''' <summary>
    ''' CustomerProfiles and BackupProfiles are separate arrays. Assigning one array variable to the
    ''' other shares the array rather than copying it, while copying elements one by one copies each
    ''' structure.
    ''' </summary>
    Public CustomerProfiles() As PoolSettings.CustomerProfile
    Public BackupProfiles() As PoolSettings.CustomerProfile
    Public PoolTypeNames() As String
    Public PoolTypeCodes() As String
    Public ReadingNames() As String
    Public UnitNames() As String
    Public StatusNames() As String
    Public ExposureNames() As String
    Public FilterNames() As String
    Public ActionNames() As String
    Public ReminderNames() As String
    ''' <summary>
    ''' DosageSet holds six Single arrays, all Nothing until sized.
    ''' </summary>
    Public DosageSet As PoolSettings.DosageSet2
    ''' <summary>
    ''' FillSettings and RefillSettings are two separate PoolDimensions values with only scalar
    ''' fields. Setting one never changes the other.
    ''' </summary>
    Public FillSettings As PoolSettings.PoolDimensions
    Public RefillSettings As PoolSettings.PoolDimensions
    Public Limits As PoolSettings.TestLimits
    Public SettingEntry As PoolSettings.SettingEntry2
    Public TreatmentLog As PoolSettings.TreatmentRecord
    ''' <summary>
    ''' The explicit False is the same as the Boolean default. It only makes the starting state
    ''' plain to read.
    ''' </summary>
    Public IsDirty As Boolean = False
    Public MemoChanged As Boolean
    ''' <summary>
    ''' The ! suffix makes 1.0 a Single literal. Both factors start at 1, so a length multiplied by
    ''' them is unchanged until they are set; for example 200 × 1.0 × 1.0 stays 200.
    ''' </summary>
    Public ZoomFactor As Single = 1.0!
    Public ScaleFactor As Single = 1.0!

    ''' <summary>
    ''' KeySeed must be declared above CipherKey. Module initializers run top to bottom, and a field
    ''' read before its own initializer has run is still Nothing. Any exception thrown by a
    ''' Utilities call in this block surfaces as a TypeInitializationException, and the whole module
    ''' is then unusable for the rest of the process.
    ''' </summary>
    Private KeySeed As String = Utilities.SafeEncodeBase64("VAAuAEIAaQBlAGsAZQBuAHMA")
    ''' <summary>
    ''' CipherKey passes KeySeed through SafeDecodeBase64 twice, one pass more than the single
    ''' SafeEncodeBase64 applied on the line above. Every EncryptText and DecryptText call in this
    ''' block takes this same key.
    ''' </summary>
    Private CipherKey As String = Utilities.SafeDecodeBase64(Utilities.SafeDecodeBase64(KeySeed))
    ''' <summary>
    ''' Each private EncryptedName field passes one literal and CipherKey to EncryptText. Each one
    ''' is read only by the ResourceName initializer with the same number. A new entry needs a
    ''' private line here and a public line in the block below, and both must come after CipherKey.
    ''' </summary>
    Private EncryptedName01 As String = Utilities.EncryptText("UgBlAGMAbwByAGQAcwAuAGkAbgBpAA==", CipherKey)
    Private EncryptedName02 As String = Utilities.EncryptText("QwB1AHMAdABvAG0AZQByAC4AZABhAGYA", CipherKey)
    Private EncryptedName03 As String = Utilities.EncryptText("UABvAG8AbAAuAGQAYQBmAA==", CipherKey)
    Private EncryptedName04 As String = Utilities.EncryptText("UwBlAHIAaQBlAHMALgBkAGEAZgA=", CipherKey)
    Private EncryptedName05 As String = Utilities.EncryptText("VABlAHMAdABzAC4AZABhAGYA", CipherKey)
    Private EncryptedName06 As String = Utilities.EncryptText("QwB1AHMAdABvAG0AZQByAC4AYgBhAGsA", CipherKey)
    Private EncryptedName07 As String = Utilities.EncryptText("UABvAG8AbAAuAGIAYQBrAA==", CipherKey)
    Private EncryptedName08 As String = Utilities.EncryptText("UwBlAHIAaQBlAHMALgBiAGEAawA=", CipherKey)
    Private EncryptedName09 As String = Utilities.EncryptText("UAByAG8AZAB1AGMAdABzAC4AZABhAGYA", CipherKey)
    Private EncryptedName10 As String = Utilities.EncryptText("UgBlAGMAbwByAGQAcwBCAGEAYwBrAHUAcAAuAGkAbgBpAA==", CipherKey)
    Private EncryptedName11 As String = Utilities.EncryptText("QwB1AHMAdABvAG0AZQByAEIAYQBjAGsAdQBwAC4AZABhAGYA", CipherKey)
    Private EncryptedName12 As String = Utilities.EncryptText("UABvAG8AbABCAGEAYwBrAHUAcAAuAGQAYQBmAA==", CipherKey)
    Private EncryptedName13 As String = Utilities.EncryptText("UwBlAHIAaQBlAHMAQgBhAGMAawB1AHAALgBkAGEAZgA=", CipherKey)
    Private EncryptedName14 As String = Utilities.EncryptText("QwBvAG4AZgBpAGcALgBpAG4AaQA=", CipherKey)
    Private EncryptedName15 As String = Utilities.EncryptText("VgBhAHIARABpAHYALgBpAG4AaQA=", CipherKey)
    Private EncryptedName16 As String = Utilities.EncryptText("UAByAG8AZABTAGUAbAAuAGkAbgBpAA==", CipherKey)
    Private EncryptedName17 As String = Utilities.EncryptText("RABlAHMAUAByAG8AZAAuAGQAYQBmAA==", CipherKey)
    Private EncryptedName18 As String = Utilities.EncryptText("UwBXAEMALgBkAGEAZgA=", CipherKey)
    Private EncryptedName19 As String = Utilities.EncryptText("UABoAG8AcwBSAGUAbQAuAGQAYQBmAA==", CipherKey)
    Private EncryptedName20 As String = Utilities.EncryptText("RABlAGYAYQB1AGwAdAAuAGkAbgBpAA==", CipherKey)
    Private EncryptedName21 As String = Utilities.EncryptText("QQBNAEUAVQBMAEEAXwBEAEUALgBkAGEAZgA=", CipherKey)
    Private EncryptedName22 As String = Utilities.EncryptText("QQBNAEUAVQBMAEEAXwBVAEsALgBkAGEAZgA=", CipherKey)
    Private EncryptedName23 As String = Utilities.EncryptText("QQBNAEUAVQBMAEEAXwBVAFMALgBkAGEAZgA=", CipherKey)
    Private EncryptedName24 As String = Utilities.EncryptText("VgBhAHIARABpAHYALgBuAGUAdwA=", CipherKey)
    Private EncryptedName25 As String = Utilities.EncryptText("UAByAG8AZAB1AGMAdABzAC4AbgBlAHcA", CipherKey)
    Private EncryptedName26 As String = Utilities.EncryptText("RABlAHMAUAByAG8AZAAuAGMAbwBwAA==", CipherKey)
    Private EncryptedName27 As String = Utilities.EncryptText("RABlAHMAUAByAG8AZAAuAGIAYQBrAA==", CipherKey)
    Private EncryptedName28 As String = Utilities.EncryptText("UwBXAEMALgBiAGEAawA=", CipherKey)
    Private EncryptedName29 As String = Utilities.EncryptText("UABoAG8AcwBSAGUAbQAuAGMAbwBwAA==", CipherKey)
    Private EncryptedName30 As String = Utilities.EncryptText("QQBxAHUAYQBNAEEAVABFAC4AZgBpAGwA", CipherKey)
    Private EncryptedName31 As String = Utilities.EncryptText("XABNAGUAbQBvAA==", CipherKey)
    Private EncryptedName32 As String = Utilities.EncryptText("MQA1ADAA", CipherKey)
    Private EncryptedName33 As String = Utilities.EncryptText("SABLAEUAWQBfAEMAVQBSAFIARQBOAFQAXwBVAFMARQBSAFwAUwBvAGYAdAB3AGEAcgBlAFwAVABpAG4AdABvAG0AZQB0AGUAcgBcAEEAcQB1AGEATQBBAFQARQBcAA==", CipherKey)
    Private EncryptedName34 As String = Utilities.EncryptText("QQBwAHAAUwBlAGMAVgBhAGwA", CipherKey)
    Private EncryptedName35 As String = Utilities.EncryptText("MQAwADAAMAA=", CipherKey)
    Private EncryptedName36 As String = Utilities.EncryptText("NAA5ADcAMgA2ADMAMQA=", CipherKey)
    Private EncryptedName37 As String = Utilities.EncryptText("MQAwADAA", CipherKey)
    Private EncryptedName38 As String = Utilities.EncryptText("NwAyADgAMQA2ADUAMwA=", CipherKey)
    Private EncryptedName39 As String = Utilities.EncryptText("SABLAEUAWQBfAEMAVQBSAFIARQBOAFQAXwBVAFMARQBSAFwAUwBvAGYAdAB3AGEAcgBlAFwA", CipherKey)
    Private EncryptedName40 As String = Utilities.EncryptText("VABpAG4AdABvAG0AZQB0AGUAcgBcAA==", CipherKey)
    Private EncryptedName41 As String = Utilities.EncryptText("RgBfAEUAbgB0AHIAeQA=", CipherKey)
    Private EncryptedName42 As String = Utilities.EncryptText("QwBvAG4AdAByAG8AbAA=", CipherKey)
    Private EncryptedName43 As String = Utilities.EncryptText("MQAwADAAMAAwADAAMAAwAA==", CipherKey)
    Private EncryptedName44 As String = Utilities.EncryptText("OQA5ADkAOQA5ADkAOQA5AA==", CipherKey)
    Private EncryptedName45 As String = Utilities.EncryptText("QwBfAEUAbgB0AHIAeQA=", CipherKey)
    Private EncryptedName46 As String = Utilities.EncryptText("UgBLAEMA", CipherKey)
    Private EncryptedName47 As String = Utilities.EncryptText("UAByAG8AZAB1AGMAdABWAGUAcgBzAGkAbwBuAA==", CipherKey)
    ''' <summary>
    ''' Each ResourceName field passes its matching EncryptedName field and CipherKey to
    ''' DecryptText, then passes that result to SafeDecodeBase64. This happens once, while the
    ''' module initializes, not on each read. The fields are public and not ReadOnly, so any code
    ''' can overwrite one, and the computed value is then gone for the rest of the run.
    ''' </summary>
    Public ResourceName01 As String = Utilities.SafeDecodeBase64(Utilities.DecryptText(EncryptedName01, CipherKey))
    Public ResourceName02 As String = Utilities.SafeDecodeBase64(Utilities.DecryptText(EncryptedName02, CipherKey))
    Public ResourceName03 As String = Utilities.SafeDecodeBase64(Utilities.DecryptText(EncryptedName03, CipherKey))
    Public ResourceName04 As String = Utilities.SafeDecodeBase64(Utilities.DecryptText(EncryptedName04, CipherKey))
    Public ResourceName05 As String = Utilities.SafeDecodeBase64(Utilities.DecryptText(EncryptedName05, CipherKey))
    Public ResourceName06 As String = Utilities.SafeDecodeBase64(Utilities.DecryptText(EncryptedName06, CipherKey))
    Public ResourceName07 As String = Utilities.SafeDecodeBase64(Utilities.DecryptText(EncryptedName07, CipherKey))
    Public ResourceName08 As String = Utilities.SafeDecodeBase64(Utilities.DecryptText(EncryptedName08, CipherKey))
    Public ResourceName09 As String = Utilities.SafeDecodeBase64(Utilities.DecryptText(EncryptedName09, CipherKey))
    Public ResourceName10 As String = Utilities.SafeDecodeBase64(Utilities.DecryptText(EncryptedName10, CipherKey))
    Public ResourceName11 As String = Utilities.SafeDecodeBase64(Utilities.DecryptText(EncryptedName11, CipherKey))
    Public ResourceName12 As String = Utilities.SafeDecodeBase64(Utilities.DecryptText(EncryptedName12, CipherKey))
    Public ResourceName13 As String = Utilities.SafeDecodeBase64(Utilities.DecryptText(EncryptedName13, CipherKey))
    Public ResourceName14 As String = Utilities.SafeDecodeBase64(Utilities.DecryptText(EncryptedName14, CipherKey))
    Public ResourceName15 As String = Utilities.SafeDecodeBase64(Utilities.DecryptText(EncryptedName15, CipherKey))
    Public ResourceName16 As String = Utilities.SafeDecodeBase64(Utilities.DecryptText(EncryptedName16, CipherKey))
    Public ResourceName17 As String = Utilities.SafeDecodeBase64(Utilities.DecryptText(EncryptedName17, CipherKey))
    Public ResourceName18 As String = Utilities.SafeDecodeBase64(Utilities.DecryptText(EncryptedName18, CipherKey))
    Public ResourceName19 As String = Utilities.SafeDecodeBase64(Utilities.DecryptText(EncryptedName19, CipherKey))
    Public ResourceName20 As String = Utilities.SafeDecodeBase64(Utilities.DecryptText(EncryptedName20, CipherKey))
    Public ResourceName21 As String = Utilities.SafeDecodeBase64(Utilities.DecryptText(EncryptedName21, CipherKey))
    Public ResourceName22 As String = Utilities.SafeDecodeBase64(Utilities.DecryptText(EncryptedName22, CipherKey))
    Public ResourceName23 As String = Utilities.SafeDecodeBase64(Utilities.DecryptText(EncryptedName23, CipherKey))
    Public ResourceName24 As String = Utilities.SafeDecodeBase64(Utilities.DecryptText(EncryptedName24, CipherKey))
    Public ResourceName25 As String = Utilities.SafeDecodeBase64(Utilities.DecryptText(EncryptedName25, CipherKey))
    Public ResourceName26 As String = Utilities.SafeDecodeBase64(Utilities.DecryptText(EncryptedName26, CipherKey))
    Public ResourceName27 As String = Utilities.SafeDecodeBase64(Utilities.DecryptText(EncryptedName27, CipherKey))
    Public ResourceName28 As String = Utilities.SafeDecodeBase64(Utilities.DecryptText(EncryptedName28, CipherKey))
    Public ResourceName29 As String = Utilities.SafeDecodeBase64(Utilities.DecryptText(EncryptedName29, CipherKey))
    Public ResourceName30 As String = Utilities.SafeDecodeBase64(Utilities.DecryptText(EncryptedName30, CipherKey))
    Public ResourceName31 As String = Utilities.SafeDecodeBase64(Utilities.DecryptText(EncryptedName31, CipherKey))
    Public ResourceName32 As String = Utilities.SafeDecodeBase64(Utilities.DecryptText(EncryptedName32, CipherKey))
    Public ResourceName33 As String = Utilities.SafeDecodeBase64(Utilities.DecryptText(EncryptedName33, CipherKey))
    Public ResourceName34 As String = Utilities.SafeDecodeBase64(Utilities.DecryptText(EncryptedName34, CipherKey))
    Public ResourceName35 As String = Utilities.SafeDecodeBase64(Utilities.DecryptText(EncryptedName35, CipherKey))
    Public ResourceName36 As String = Utilities.SafeDecodeBase64(Utilities.DecryptText(EncryptedName36, CipherKey))
    Public ResourceName37 As String = Utilities.SafeDecodeBase64(Utilities.DecryptText(EncryptedName37, CipherKey))
    Public ResourceName38 As String = Utilities.SafeDecodeBase64(Utilities.DecryptText(EncryptedName38, CipherKey))
    Public ResourceName39 As String = Utilities.SafeDecodeBase64(Utilities.DecryptText(EncryptedName39, CipherKey))
    Public ResourceName40 As String = Utilities.SafeDecodeBase64(Utilities.DecryptText(EncryptedName40, CipherKey))
    Public ResourceName41 As String = Utilities.SafeDecodeBase64(Utilities.DecryptText(EncryptedName41, CipherKey))
    Public ResourceName42 As String = Utilities.SafeDecodeBase64(Utilities.DecryptText(EncryptedName42, CipherKey))
    Public ResourceName43 As String = Utilities.SafeDecodeBase64(Utilities.DecryptText(EncryptedName43, CipherKey))
    Public ResourceName44 As String = Utilities.SafeDecodeBase64(Utilities.DecryptText(EncryptedName44, CipherKey))
    Public ResourceName45 As String = Utilities.SafeDecodeBase64(Utilities.DecryptText(EncryptedName45, CipherKey))
    Public ResourceName46 As String = Utilities.SafeDecodeBase64(Utilities.DecryptText(EncryptedName46, CipherKey))
    Public ResourceName47 As String = Utilities.SafeDecodeBase64(Utilities.DecryptText(EncryptedName47, CipherKey))
    Public EmptyValue As String = Utilities.SafeDecodeBase64("")
    Public BlankText As String = ""
    ''' <summary>
    ''' SpaceText holds a single space character.
    ''' </summary>
    Public SpaceText As String = " "
    Public DefaultText As String = ""
    ''' <summary>
    ''' The SerialPort is constructed while the module initializes, and the SerialPort constructor
    ''' does not open the port. IsConnected below starts False, and nothing in this module ties it
    ''' to the port's state.
    ''' </summary>
    Public ScalePort As System.IO.Ports.SerialPort = New System.IO.Ports.SerialPort
    ''' <summary>
    ''' DefaultTimeout is a Double holding 120. DefaultRate holds the Integer 120 boxed as Object,
    ''' so code that reads it has to convert it, for example with CInt(DefaultRate), before doing
    ''' arithmetic.
    ''' </summary>
    Public DefaultTimeout As Double = 120
    Public DefaultRate As Object = 120
    Public LastBrandIndex As Integer = 0
    ''' <summary>
    ''' All of these status Booleans start False except IsEnabled, which starts True. They are plain
    ''' fields that raise no events, so other code learns of a change only by reading them again.
    ''' </summary>
    Public IsBusy As Boolean = False
    Public IsConnected As Boolean = False
    Public IsSaving As Boolean = False
    Public IsLoaded As Boolean = False
    ''' <summary>
    ''' ReadCount and WriteCount start at 0. Under Visual Basic's default overflow checking,
    ''' incrementing either past Integer.MaxValue throws OverflowException instead of wrapping.
    ''' </summary>
    Public ReadCount As Integer = 0
    Public WriteCount As Integer = 0
    Public IsEditing As Boolean = False
    Public IsLocked As Boolean = False
    Public IsRunning As Boolean = False
    Public IsPrinting As Boolean = False
    Public IsExporting As Boolean = False
    Public IsEnabled As Boolean = True
    Public IsChanged As Boolean = False
    Public IsSelected As Boolean = False
    Public IsHidden As Boolean = False
    Public IsReadOnly As Boolean = False
    Public IsVisible As Boolean = False
    ''' <summary>
    ''' The D suffix makes each constant a Decimal. ChlorineStep and ScaleFive both hold 0.5, and
    ''' ZeroAmount and ZeroRate both hold 0, but they are separate names, so changing one leaves its
    ''' twin untouched.
    ''' </summary>
    Public Const ChlorineStep As Decimal = 0.5D
    Public Const PhStep As Decimal = 0.3D
    Public Const DoubleFactor As Decimal = 2D
    Public Const TenthFactor As Decimal = 0.1D
    Public Const FifteenthFactor As Decimal = 1.5D
    Public Const ZeroAmount As Decimal = 0D
    Public Const ThreeUnits As Decimal = 3D
    Public Const ScaleFive As Decimal = 0.5D
    Public Const SixUnits As Decimal = 6D
    Public Const ZeroRate As Decimal = 0D
    Public Const DefaultSaltLimit As Decimal = 150D
    Public Const NegativeOffset As Decimal = 6.8D
    Public Const EightUnits As Decimal = 8D
    Public Const SevenUnits As Decimal = 7D
    ''' <summary>
    ''' ShiftValue is the Decimal 8.2, while MaxPhValue above is the Double 8.2. When the two meet
    ''' in one expression, Visual Basic converts the Decimal to Double first.
    ''' </summary>
    Public Const ShiftValue As Decimal = 8.2D
    ''' <summary>
    ''' As New on a structure gives the same result as a plain declaration: a value with every
    ''' number at 0, every Boolean False and every string or array Nothing.
    ''' </summary>
    Public CurrentAlkalinity As New PoolSettings.AlkalinityReading
    Public CurrentReadings As New PoolSettings.TestReadings
    ''' <summary>
    ''' DensityFactor is an ordinary Double field, not a Const, so any code can change it at run
    ''' time.
    ''' </summary>
    Public DensityFactor As Double = 4.546092188
    Public CurrentCounters As New PoolSettings.DosageCounters
    Public CurrentOptions As New PoolSettings.ReportOptions
    Public CurrentSession As New PoolSettings.TestSession
    Public CurrentResults As New PoolSettings.TestResults
    ''' <summary>
    ''' A Visual Basic array bound gives the highest index, not the count, so ImageCache(10) has 11
    ''' slots, 0 through 10, each Nothing until filled.
    ''' </summary>
    Public ImageCache(10) As Image

    Public Enum CustomerFilter
        ActiveCustomer_1 = 1
        CustomerSelection_2 = 2
        AllCustomers_3 = 3
    End Enum

    ''' <summary>
    ''' Language is one of the few enums here that names 0, so a PoolProfile whose Language was
    ''' never set reads as NoneLanguage_0.
    ''' </summary>
    Public Enum Language
        NoneLanguage_0 = 0
        English_US = 1
        English_UK = 2
        German = 3
        French = 4
        Italian = 5
        Spanish = 6
    End Enum

    Public Enum RegulationStatus
        RegulatedAuthorized_1 = 1
        RegulatedNotAuthorized_2 = 2
        Unregulated_3 = 3
    End Enum

    Public Enum CustomerType
        All_1 = 1
        Private_2 = 2
        Corporate_3 = 3
    End Enum

    Public Enum WeightUnit
        UNDEFINED = 0
        gram_1 = 1
        ounce_2 = 2
        Metric = 0
    End Enum

    Public Enum NameFormat
        FamName_GivName_Comp_1 = 1
        GivName_FamName_Comp_2 = 2
        Comp_FamName_GivName_3 = 3
    End Enum

    ''' <summary>
    ''' UsageLevel names 0 as None and ends with Last_6, one above the highest level,
    ''' VeryIntensive_5.
    ''' </summary>
    Public Enum UsageLevel
        None = 0
        Low_1 = 1
        Average_2 = 2
        High_3 = 3
        Intensive_4 = 4
        VeryIntensive_5 = 5
        Last_6 = 6
    End Enum

    ''' <summary>
    ''' LocationType also runs from None at 0 to Last_4, one above Indoor_3.
    ''' </summary>
    Public Enum LocationType
        None = 0
        Outdoor_1 = 1
        OutdoorCovered_2 = 2
        Indoor_3 = 3
        Last_4 = 4
    End Enum

    Public Enum SunExposure
        None = 0
        None_1 = 1
        Little_2 = 2
        Average_3 = 3
        Plenty_4 = 4
        Last_5 = 5
    End Enum

    ''' <summary>
    ''' The member name AverageIrrgular_2 is spelled as it is here. Code and any stored text that
    ''' refer to it by name must use that exact spelling.
    ''' </summary>
    Public Enum CirculationLevel
        None = 0
        VeryLow_1 = 1
        AverageIrrgular_2 = 2
        AverageConstant_3 = 3
        IntensiveConstant_4 = 4
        Last_5 = 5
    End Enum

    ''' <summary>
    ''' AlkalinityReading pairs a Double with a note string twice, once for the measured level and
    ''' once for the target. Both numbers start at 0 and both notes start as Nothing.
    ''' </summary>
    Public Structure AlkalinityReading
        Public Level As Double
        Public LevelNote As String
        Public Target As Double
        Public TargetNote As String
    End Structure

    ''' <summary>
    ''' ReportOptions is one large value type. Each assignment copies every scalar field, but the
    ''' ColumnWidths array is shared between the copies. Its enum fields NameFormat, CustomerType,
    ''' DisplayMode and DetailLevel all number their members from 1, so a fresh value holds 0 in
    ''' each.
    ''' </summary>
    Public Structure ReportOptions
        Public WeightUnits As PoolSettings.WeightUnit
        Public Heading As String
        Public HeadingSize As Single
        Public ShowHeading As Boolean
        Public HeadingIndent As Integer
        ''' <summary>
        ''' ColorFlags holds one Boolean per company detail, all False in a new ReportOptions.
        ''' </summary>
        Public ColorFlags As DoNotUseIscolored
        Public ColumnWidths() As Integer
        Public ShowColumns As Boolean
        Public NameFormat As PoolSettings.NameFormat
        Public CustomerType As PoolSettings.CustomerType
        Public ShowDates As Boolean
        Public ShowTotals As Boolean
        Public ShowNotes As Boolean
        Public ShowLogo As Boolean
        Public ShowPageNumbers As Boolean
        Public PageMargin As Integer
        Public Footer As String
        Public FooterSize As Single
        Public ShowFooter As Boolean
        Public ShowSummary As Boolean
        Public ShowCharts As Boolean
        Public ShowGrid As Boolean
        Public Caption As String
        Public CaptionIndent As Integer
        Public RowHeight As Integer
        Public RowSpacing As Integer
        Public ColumnSpacing As Integer
        Public ShowBorders As Boolean
        Public ShowHeaderRow As Boolean
        Public Subtitle As String
        Public SubtitleSize As Single
        Public ShowSubtitle As Boolean
        Public ShowRegister As Boolean
        Public ShowSignature As Boolean
        Public ShowStamp As Boolean
        Public Prefix As String
        Public PrefixWidth As Integer
        Public MaxRows As Integer
        Public MinRows As Integer
        Public RowLimit As Integer
        Public Suffix As String
        Public SuffixSize As Single
        Public ShowSuffix As Boolean
        Public ShowRowNumbers As Boolean
        Public ShowUnits As Boolean
        Public ShowRemarks As Boolean
        Public Remarks As String
        Public RemarksWidth As Integer
        Public RemarksRows As Integer
        Public RemarksIndent As Integer
        Public RemarksSpacing As Integer
        Public Reference As String
        Public ReferenceSize As Single
        Public ShowReference As Boolean
        Public ShowVersion As Boolean
        Public ShowAuthor As Boolean
        Public ShowDate As Boolean
        Public Author As String
        Public AuthorWidth As Integer
        Public AuthorRows As Integer
        Public AuthorIndent As Integer
        Public AuthorSpacing As Integer
        Public Version As String
        Public VersionSize As Single
        Public ShowTitle As Boolean
        Public Title As String
        Public TitleWidth As Integer
        Public TitleRows As Integer
        Public TitleIndent As Integer
        Public TitleSpacing As Integer
        Public ShowHistory As Boolean
        Public DisplayMode As PoolSettings.CustomerDisplayMode
        Public ShowExtras As Boolean
        Public ShowAlerts As Boolean
        Public ShowWarnings As Boolean
        Public ShowErrors As Boolean
        Public ShowInfo As Boolean
        Public ShowDetails As Boolean
        Public ShowOptions As Boolean
        Public ShowFlags As Boolean
        Public ShowAdvanced As Boolean
        Public DetailLevel As PoolSettings.PoolDetailLevel
        Public Category As String
        Public CategorySize As Single
        Public ShowCategory As Boolean
        Public ShowIndex As Boolean
        Public ShowRanking As Boolean
        Public ShowComparison As Boolean
        Public Comparison As String
        Public ComparisonWidth As Integer
        Public ComparisonRows As Integer
        Public ComparisonIndent As Integer
        Public ComparisonSpacing As Integer
        Public Note As String
        Public NoteSize As Single
        Public ShowNote As Boolean
        Public Legend As String
        Public LegendWidth As Integer
        Public LegendRows As Integer
        Public LegendIndent As Integer
        Public LegendSpacing As Integer
        Public ShowLegend As Boolean
        Public ShowHeaders As Boolean
        Public ShowFooters As Boolean
        Public ShowMarks As Boolean
        Public ShowLabels As Boolean
        Public ShowBars As Boolean
        Public ShowLines As Boolean
        Public ShowPoints As Boolean
        Public ShowBoxes As Boolean
        Public ShowShading As Boolean
        Public ShowHighlights As Boolean
        Public ShowMargins As Boolean
        Public ShowWatermark As Boolean

        ''' <summary>
        ''' DoNotUseIscolored has twelve Boolean fields, Company through MessageText. Each one is
        ''' separate, and they all start False.
        ''' </summary>
        Public Structure DoNotUseIscolored
            Public Company As Boolean
            Public Slogan As Boolean
            Public Street As Boolean
            Public City As Boolean
            Public State As Boolean
            Public Country As Boolean
            Public Phone As Boolean
            Public CellPhone As Boolean
            Public Fax As Boolean
            Public eMail As Boolean
            Public WebSite As Boolean
            Public MessageText As Boolean
        End Structure
    End Structure

    ''' <summary>
    ''' PoolDimensions holds a Single width and height plus Integer MinSize, MaxSize, StepSize and
    ''' Count. Nothing here checks that MinSize is at most MaxSize or that StepSize is not zero.
    ''' </summary>
    Public Structure PoolDimensions
        Public Width As Single
        Public Height As Single
        Public MinSize As Integer
        Public MaxSize As Integer
        Public StepSize As Integer
        Public Count As Integer
    End Structure

    ''' <summary>
    ''' FlowCurve holds eleven Single factors, one plain factor per product kind plus separate Max
    ''' factors. All of them start at 0, so a multiplication by an unset factor yields 0.
    ''' </summary>
    Public Structure FlowCurve
        Public PhReducerFactor As Single
        Public PhIncreaserFactor As Single
        Public AlkalinityIncreaserFactor As Single
        Public AlkalinityReducerFactor As Single
        Public CalciumIncreaserFactor As Single
        Public CyanuricIncreaserFactor As Single
        Public PhReducerMaxFactor As Single
        Public PhIncreaserMaxFactor As Single
        Public AlkalinityReducerMaxFactor As Single
        Public AlkalinityIncreaserMaxFactor As Single
        Public CalciumIncreaserMaxFactor As Single
    End Structure

    ''' <summary>
    ''' ProductRecord keeps its unit in two forms, UnitIndex and the UnitSingle and UnitPlural
    ''' strings. Nothing here keeps the index and the strings in agreement.
    ''' </summary>
    Public Structure ProductRecord
        Public Code As String
        Public UnitIndex As Integer
        Public UnitSingle As String
        Public UnitPlural As String
        Public DefaultReading As Integer
        Public Purpose As String
        Public Sku As String
        Public ImageIndex As Integer
        Public IsSolid As Boolean
        ''' <summary>
        ''' MinConcentration and MaxConcentration are Integers, while UnitCost and EquivRatio are
        ''' Singles. Nothing in this structure enforces an order between the two concentration
        ''' bounds.
        ''' </summary>
        Public MinConcentration As Integer
        Public MaxConcentration As Integer
        Public UnitCost As Single
        Public EquivRatio As Single
    End Structure

    ''' <summary>
    ''' ProductSummary keeps Stock and Quantity as separate Integers, and InStock as a Boolean that
    ''' nothing here derives from Stock.
    ''' </summary>
    Public Structure ProductSummary
        Public Code As String
        Public Position As Integer
        Public Formula As String
        Public Supplier As String
        Public Stock As Integer
        Public Sku As String
        Public Quantity As Integer

        Public InStock As Boolean
        Public IsActive As Boolean
        Public IsFeatured As Boolean
        Public Rating As Single
    End Structure

    ''' <summary>
    ''' CustomerRecord keeps counts beside several arrays (AddressCount beside Addresses, PhoneCount
    ''' beside Phones, ServiceCount beside Services, InvoiceCount beside Invoices). Nothing in the
    ''' structure makes a count match its array's length, and every array starts as Nothing.
    ''' </summary>
    Public Structure CustomerRecord
        Public CustomerId As Integer
        ''' <summary>
        ''' AccountNumber is a Long while CustomerId is an Integer, so the two need not hold the
        ''' same range of values.
        ''' </summary>
        Public AccountNumber As Long
        Public CreatedOn As Date
        Public IsActive As Boolean
        Public PoolCount As Integer
        Public Street2 As String
        Public City2 As String
        Public State2 As String
        Public Phone2 As String
        Public Mobile As String
        Public Fax2 As String
        Public Email As String
        Public Website As String
        Public Company2 As String
        Public Contact As String
        Public Notes As String
        Public Rating As Integer
        Public Tags() As String
        Public Emails() As String
        Public AddressCount As Integer
        Public Addresses() As String
        Public Phones() As String
        Public PhoneCount As Integer
        Public Pools() As String
        Public Services() As String
        Public ServiceCount As Integer
        Public Contacts() As String
        Public Invoices() As String
        Public InvoiceCount As Integer
        Public Payments() As String
        Public Receipts() As String
        Public IsVerified As Boolean
    End Structure

    ''' <summary>
    ''' ChemicalPackage stores PackWeight as a Decimal and Volume as a Single. InStock and IsActive
    ''' are separate flags that nothing here derives from Units.
    ''' </summary>
    Public Structure ChemicalPackage
        Public Code As String
        Public IsSealed As Boolean
        Public Formula As String
        Public Supplier As String
        Public LotNumber As String
        Public PackWeight As Decimal
        Public Label As String
        Public Barcode As String
        Public Units As Integer
        Public Note As String

        Public InStock As Boolean
        Public Volume As Single
        Public IsActive As Boolean
        Public IsFeatured As Boolean
        Public Rating As Single
    End Structure

    ''' <summary>
    ''' ConcentrationUnit, HardnessUnit, CustomerDisplayMode, PoolDetailLevel, TemperatureScale,
    ''' ProductForm and VolumeUnit all start at 1. A field of any of these types that was never
    ''' assigned holds 0, which matches no named member.
    ''' </summary>
    Public Enum ConcentrationUnit
        ppm_1 = 1
        mgPerLiter_2 = 2
    End Enum

    Public Enum HardnessUnit
        EnglishDegree_1 = 1
        GermanDegree_2 = 2
        FrenchDegree_3 = 3
        USADegrees_4 = 4
        mmolPerLiter_5 = 5
    End Enum

    Public Enum CustomerDisplayMode
        IDnumCompanyAndName_1 = 1
        CompanyAndName_2 = 2
        IDnumOnly_3 = 3
    End Enum

    Public Enum PoolDetailLevel
        PoolNone_1 = 1
        PoolLimited_2 = 2
        PoolDetailed_3 = 3
    End Enum

    Public Enum TemperatureScale
        Fahrenheit_1 = 1
        Celsius_2 = 2
    End Enum

    ''' <summary>
    ''' ProductForm lists seven forms numbered 1 through 7, with no name for 0.
    ''' </summary>
    Public Enum ProductForm
        Liquid = 1
        Powder = 2
        Granules = 3
        Flakes = 4
        Tabs = 5
        Briquettes = 6
        Sticks = 7
    End Enum

    Public Enum VolumeUnit
        Litres_1 = 1
        CubicMeters_2 = 2
        ImperialGallons_3 = 3
        USgallons_4 = 4
    End Enum

    ''' <summary>
    ''' TestSession keeps IsOpen and IsComplete as separate flags, so both can be True at once
    ''' unless other code prevents it.
    ''' </summary>
    Public Structure TestSession
        Public IsOpen As Boolean
        Public IsComplete As Boolean
        Public SampleCount As Integer
        Public Duration As Integer
        Public TestedOn As Date
        Public Tester As String
        Public Comment As String
    End Structure

    ''' <summary>
    ''' PoolProfile mixes scalars, three arrays and three nested value types. A copy of a profile
    ''' gets its own copies of the nested limit sets, but it shares Tags, Models and Equipment with
    ''' the original.
    ''' </summary>
    Public Structure PoolProfile
        Public Language As PoolSettings.Language
        Public PoolNumber As Integer
        ''' <summary>
        ''' PoolVolume is an Integer, unlike the module-level PoolVolumeLitres Double, so storing a
        ''' fractional volume here drops the fraction.
        ''' </summary>
        Public PoolVolume As Integer

        Public PoolName As String
        Public OwnerName As String
        Public Location As String
        Public [Operator] As String
        Public Technician As String
        Public Notes As String
        Public Tags() As String
        Public Models() As String
        Public Equipment() As String

        Public Manufacturer As String
        Public Serial As String
        Public Installer As String
        Public Material As String
        Public Finish As String
        Public SurfaceNote As String

        ''' <summary>
        ''' MainParameters holds Integer codes and TextParameters holds strings under the same six
        ''' member names. Nothing keeps a code and its text in step.
        ''' </summary>
        Public MainParameters As DoNotUseA
        Public TextParameters As DoNotUseB
        Public PoolLimits As DoNotUseG

        Public Structure DoNotUseA
            Public Concentr_Main As Integer
            Public Concentr_Second As Integer
            Public Temperature_Main As Integer
            Public Temperature_Second As Integer
            Public Volume_Main As Integer
            Public Volume_Second As Integer
        End Structure

        Public Structure DoNotUseB
            Public Concentr_Main As String
            Public Concentr_Second As String
            Public Temperature_Main As String
            Public Temperature_Second As String
            Public Volume_Main As String
            Public Volume_Second As String
        End Structure

        ''' <summary>
        ''' DoNotUseG holds four nested structures, one per pool category, with identical lists of
        ''' nineteen fields. They are still distinct types, so one cannot be assigned to another
        ''' without copying each field by hand.
        ''' </summary>
        Public Structure DoNotUseG
            Public DoNotUseStr As String
            Public PrivatePool As DoNotUseC
            Public ResidentialPool As DoNotUseD
            Public Hotel_School_Camping_Resort_Pool As DoNotUseE
            Public PublicPool As DoNotUseF
            Public Structure DoNotUseC
                ''' <summary>
                ''' The Regulation fields are plain Integers. A fresh value holds 0, which matches
                ''' none of the RegulationStatus members, since that enum starts at 1.
                ''' </summary>
                Public Min_Cl2 As Single
                Public Max_Cl2 As Single
                Public Max_Cl2_CombinedCl2 As Single
                Public MinpH As Single
                Public MaxpH As Single
                Public Cl2_Regulation As Integer
                Public Min_Cl2_ICA As Single
                Public Max_Cl2_ICA As Single
                Public Max_Cl2_ICA_CombinedCl2 As Single
                Public MaxICA As Integer
                Public Cl2_as_HOCl As Boolean
                Public MinpH_ICA As Single
                Public MaxpH_ICA As Single
                Public Cl2_ICA_Regulation As Integer
                Public Min_Br As Single
                Public Max_Br As Single
                Public MinpH_Br As Single
                Public MaxpH_Br As Single
                Public Br_Regulation As Integer
            End Structure
            Public Structure DoNotUseD
                Public Min_Cl2 As Single
                Public Max_Cl2 As Single
                Public Max_Cl2_CombinedCl2 As Single
                Public MinpH As Single
                Public MaxpH As Single
                Public Cl2_Regulation As Integer
                Public Min_Cl2_ICA As Single
                Public Max_Cl2_ICA As Single
                Public Max_Cl2_ICA_CombinedCl2 As Single
                Public MaxICA As Integer
                Public Cl2_as_HOCl As Boolean
                Public MinpH_ICA As Single
                Public MaxpH_ICA As Single
                Public Cl2_ICA_Regulation As Integer
                Public Min_Br As Single
                Public Max_Br As Single
                Public MinpH_Br As Single
                Public MaxpH_Br As Single
                Public Br_Regulation As Integer
            End Structure
            Public Structure DoNotUseE
                Public Min_Cl2 As Single
                Public Max_Cl2 As Single
                Public Max_Cl2_CombinedCl2 As Single
                Public MinpH As Single
                Public MaxpH As Single
                Public Cl2_Regulation As Integer
                Public Min_Cl2_ICA As Single
                Public Max_Cl2_ICA As Single
                Public Max_Cl2_ICA_CombinedCl2 As Single
                Public MaxICA As Integer
                Public Cl2_as_HOCl As Boolean
                Public MinpH_ICA As Single
                Public MaxpH_ICA As Single
                Public Cl2_ICA_Regulation As Integer
                Public Min_Br As Single
                Public Max_Br As Single
                Public MinpH_Br As Single
                Public MaxpH_Br As Single
                Public Br_Regulation As Integer
            End Structure
            Public Structure DoNotUseF
                Public Min_Cl2 As Single
                Public Max_Cl2 As Single
                Public Max_Cl2_CombinedCl2 As Single
                Public MinpH As Single
                Public MaxpH As Single
                Public Cl2_Regulation As Integer
                Public Min_Cl2_ICA As Single
                Public Max_Cl2_ICA As Single
                Public Max_Cl2_ICA_CombinedCl2 As Single
                Public MaxICA As Integer
                Public Cl2_as_HOCl As Boolean
                Public MinpH_ICA As Single
                Public MaxpH_ICA As Single
                Public Cl2_ICA_Regulation As Integer
                Public Min_Br As Single
                Public Max_Br As Single
                Public MinpH_Br As Single
                Public MaxpH_Br As Single
                Public Br_Regulation As Integer
            End Structure
        End Structure
    End Structure

    ''' <summary>
    ''' TestLimits mixes types: chlorine bounds are Decimal, pH bounds are Single, and the other
    ''' bounds are Long. Comparing a Single pH reading with a Decimal chlorine bound requires a
    ''' conversion.
    ''' </summary>
    Public Structure TestLimits
        Public MinChlorine As Decimal
        Public MaxChlorine As Decimal
        Public MinPh As Single
        Public MaxPh As Single
        Public MinAlkalinity As Long
        Public MaxAlkalinity As Long
        Public MinHardness As Long
        Public MaxHardness As Long
        Public MinTemperature As Long
        Public MaxTemperature As Long
        Public MinSalt As Long
        Public MaxSalt As Long
        Public MinCyanuric As Long
        Public MaxCyanuric As Long
        ''' <summary>
        ''' ConcreteMin and ConcreteMax are typed as ConcreteLimit, whose lowest member is 80. A new
        ''' TestLimits therefore holds 0 in both, which is none of the four named values.
        ''' </summary>
        Public ConcreteMin As PoolSettings.ConcreteLimit
        Public ConcreteMax As PoolSettings.ConcreteLimit
    End Structure

    Public Structure ReadingFlags
        Public HasChlorine As Boolean
        Public HasPh As Boolean
        Public HasAlkalinity As Boolean
        Public HasHardness As Boolean
    End Structure

    ''' <summary>
    ''' DosageCounters keeps every count as a Long starting at 0. The deleted counts are separate
    ''' from the live counts, and nothing here subtracts one from the other.
    ''' </summary>
    Public Structure DosageCounters
        Public CustomerCount As Long
        Public ProfileCount As Long
        Public TestCount As Long
        Public SeriesCount As Long
        Public DeletedCustomerCount As Long
        Public DeletedProfileCount As Long
        Public DeletedSeriesCount As Long
        Public PhReducerCount As Long
        Public PhIncreaserCount As Long
        Public AlkalinityReducerCount As Long
        Public AlkalinityIncreaserCount As Long
        Public CalciumIncreaserCount As Long
        Public CyanuricIncreaserCount As Long
        Public ChlorineDonorCount As Long
        Public SaltChlorinatorCount As Long
        Public PhosphateRemoverCount As Long
        Public LastSaltChlorinatorNumber As Long
    End Structure

    ''' <summary>
    ''' TreatmentRecord stores Amount, Cost, Discount and Total as separate Decimals. Nothing in
    ''' this structure computes Total from the others.
    ''' </summary>
    Public Structure TreatmentRecord
        Public Product As String
        Public Amount As Decimal
        Public Cost As Decimal
        Public Unit As String
        Public Total As Decimal
        Public Discount As Decimal
        Public Notes As String
        Public IsPaid As Boolean
        Public Day As Integer
        Public [Operator] As String
        Public Month As Integer
        Public Period As String
        Public IsDone As Boolean
    End Structure

    ''' <summary>
    ''' PoolUsage, PoolSurface, Sanitizer and FilterType each name 0 as None and end with a Last
    ''' member one above their highest real value. For example, PoolSurface ends at Last_10 after
    ''' Marble_9.
    ''' </summary>
    Public Enum PoolUsage
        None = 0
        Family_1 = 1
        Residential_2 = 2
        Hotel_etc_3 = 3
        Public_4 = 4
        Last_5 = 5
    End Enum

    Public Enum PoolSurface
        None = 0
        PCVliner_1 = 1
        PolyestMonobloc_2 = 2
        Tiled_3 = 3
        StainlessSteel_4 = 4
        PolymerCement_5 = 5
        Fibreglass_6 = 6
        Painted_7 = 7
        Unsurfaced_8 = 8
        Marble_9 = 9
        Last_10 = 10
    End Enum

    Public Enum Sanitizer
        None = 0
        Chlorine_1 = 1
        Bromine_2 = 2
        SaltChlorination_3 = 3
        Other_4 = 4
        None_5 = 5
        Last_6 = 6
    End Enum

    Public Enum FilterType
        None = 0
        Sand_1 = 1
        Cartridge_2 = 2
        DE_3 = 3
        MultiLayer_4 = 4
        Other_5 = 5
        Last_6 = 6
    End Enum

    ''' <summary>
    ''' ProductDetails holds only strings, all Nothing in a new value.
    ''' </summary>
    Public Structure ProductDetails
        Public Name As String
        Public Brand As String
        Public Category As String
        Public Description2 As String
        Public Usage As String
        Public Warning As String
        Public Storage As String
        Public Disposal As String
        Public Handling As String
        Public Hazard As String
        Public Symbol As String
        Public Signal As String
        Public Statement As String
    End Structure

    ''' <summary>
    ''' ProductLabels holds six separate label strings rather than an array, so code that loops over
    ''' them has to name each field.
    ''' </summary>
    Public Structure ProductLabels
        Public Label1 As String
        Public Label2 As String
        Public Label3 As String
        Public Label4 As String
        Public Label5 As String
        Public Label6 As String
    End Structure

    ''' <summary>
    ''' ProductCatalog groups six arrays of product kinds, each of its own nested type. They all
    ''' start as Nothing and must be sized one by one.
    ''' </summary>
    Public Structure ProductCatalog
        Public PhIncreasers() As pHplusStruct
        Public PhReducers() As pHminusStruct
        Public AlkalinityReducers() As TAminusStruct
        Public AlkalinityIncreasers() As TAplusStruct
        Public CalciumIncreasers() As CHplusStruct
        Public CyanuricIncreasers() As ICAplusStruct

        ''' <summary>
        ''' Inside a Structure, Dim declares a Public field. These members are therefore as
        ''' reachable as the Public fields of the other structures.
        ''' </summary>
        Public Structure pHplusStruct
            Dim BrandName As String
            Dim IsAvailable As Boolean
            Dim UnitSingle As String
            Dim UnitPlural As String
            Dim UnitShape As String
            Dim Purpose As String
            Dim Weight As Decimal
            Dim Weight_Metric_US As PoolSettings.WeightUnit
            Dim Description As String
            Dim ChemName As String
            Dim ChemFormImaqe As Integer
            Dim AddChemNames As String
            Dim ConcentrPcent As Integer
            Dim IsSolid As Boolean
            Dim EquivRatio As Single
            Dim Density As Single
            Dim Dosage As Single
            Dim MaxDosage As Single
        End Structure
        Public Structure pHminusStruct
            Dim BrandName As String
            Dim IsAvailable As Boolean
            Dim UnitSingle As String
            Dim UnitPlural As String
            Dim UnitShape As String
            Dim Purpose As String
            Dim Weight As Decimal
            Dim Weight_Metric_US As PoolSettings.WeightUnit
            Dim Description As String
            Dim ChemName As String
            Dim AddChemNames As String
            Dim ChemFormImaqe As Integer
            Dim ConcentrPcent As Integer
            Dim IsSolid As Boolean
            Dim EquivRatio As Single
            Dim Density As Single
            Dim Dosage As Single
            Dim MaxDosage As Single
        End Structure
        Public Structure TAminusStruct
            Dim BrandName As String
            Dim IsAvailable As Boolean
            Dim UnitSingle As String
            Dim UnitPlural As String
            Dim UnitShape As String
            Dim Purpose As String
            Dim Weight As Decimal
            Dim Weight_Metric_US As PoolSettings.WeightUnit
            Dim Description As String
            Dim ChemName As String
            Dim AddChemNames As String
            Dim ChemFormImaqe As Integer
            Dim ConcentrPcent As Integer
            Dim IsSolid As Boolean
            Dim EquivRatio As Single
            Dim Density As Single
            Dim Dosage As Single
            Dim MaxDosage As Single
        End Structure
        Public Structure TAplusStruct
            Dim BrandName As String
            Dim IsAvailable As Boolean
            Dim UnitSingle As String
            Dim UnitPlural As String
            Dim UnitShape As String
            Dim Purpose As String
            Dim Weight As Decimal
            Dim Weight_Metric_US As PoolSettings.WeightUnit
            Dim Description As String
            Dim ChemName As String
            Dim AddChemNames As String
            Dim ChemFormImaqe As Integer
            Dim ConcentrPcent As Integer
            Dim IsSolid As Boolean
            Dim EquivRatio As Single
            Dim Density As Single
            Dim Dosage As Single
            Dim MaxDosage As Single
        End Structure
        Public Structure CHplusStruct
            Dim BrandName As String
            Dim IsAvailable As Boolean
            Dim UnitSingle As String
            Dim UnitPlural As String
            Dim UnitShape As String
            Dim Purpose As String
            Dim Weight As Decimal
            Dim Weight_Metric_US As PoolSettings.WeightUnit
            Dim Description As String
            Dim ChemName As String
            Dim AddChemNames As String
            Dim ChemFormImaqe As Integer
            Dim ConcentrPcent As Integer
            Dim IsSolid As Boolean
            Dim EquivRatio As Single
            Dim Density As Single
            Dim Dosage As Single
            Dim MaxDosage As Single
        End Structure
        Public Structure ICAplusStruct
            Dim BrandName As String
            Dim IsAvailable As Boolean
            Dim UnitSingle As String
            Dim UnitPlural As String
            Dim UnitShape As String
            Dim Purpose As String
            Dim Weight As Decimal
            Dim Weight_Metric_US As PoolSettings.WeightUnit
            Dim Description As String
            Dim ChemName As String
            Dim AddChemNames As String
            Dim ChemFormImaqe As Integer
            Dim ConcentrPcent As Integer
            Dim IsSolid As Boolean
            Dim EquivRatio As Single
            Dim Density As Single
            Dim Dosage As Single
        End Structure
    End Structure

    ''' <summary>
    ''' SettingEntry2 pairs a string Key and Label with a Long Value and two Integer positions,
    ''' Index and Order. Nothing here keeps Index and Order apart or unique.
    ''' </summary>
    Public Structure SettingEntry2
        Public Key As String
        Public Value As Long
        Public Index As Integer
        Public Label As String
        Public Order As Integer
    End Structure

    ''' <summary>
    ''' TestResults keeps a count, a sample number and a date beside the nested TestValues.
    ''' ResultCount is not derived from the nested values.
    ''' </summary>
    Public Structure TestResults
        Public IsValid As Boolean
        Public ResultCount As Integer
        Public Sample As Integer
        Public TestedOn As Date
        Public Values As TestValues
        ''' <summary>
        ''' Every reading in TestValues is a String with its own DateTime stamp, which starts at the
        ''' default DateTime value. The declaration order puts pH_DateT before Bromine and pH after
        ''' Bromine_DateT, so stamps and readings pair by name, not by position.
        ''' </summary>
        Public Structure TestValues
            Dim Free_Cl_DateT As DateTime
            Dim Free_Cl As String
            Dim Tot_Cl_DateT As DateTime
            Dim Tot_Cl As String
            Dim pH_DateT As DateTime
            Dim Bromine As String
            Dim Bromine_DateT As DateTime
            Dim pH As String
            Dim Tot_Alk_DateT As DateTime
            Dim Tot_Alk As String
            Dim Ca_Hard_DateT As DateTime
            Dim Ca_Hard As String
            Dim ICA_DateT As DateTime
            Dim ICA As String
            Dim TDS As String
            Dim Temp_C As String
            Dim Temp_F As String
            Dim Acid_Demand As String
        End Structure
    End Structure

    ''' <summary>
    ''' ConcreteLimit members hold the literal thresholds 80, 100, 140 and 160. Converting one with
    ''' CInt gives that number directly.
    ''' </summary>
    Public Enum ConcreteLimit
        MinNotConcrete = 80
        MinConcrete = 100
        MaxNotConcrete = 140
        MaxConcrete = 160
    End Enum

    ''' <summary>
    ''' PoolGeometry stores Length and Width as Singles but Depth as an Integer, so a fractional
    ''' depth assigned here loses its fraction.
    ''' </summary>
    Public Structure PoolGeometry
        Public Length As Single
        Public Width As Single
        Public Depth As Integer
        Public Shape As Integer
        Public Corners As Integer
        Public Capacity As Integer
    End Structure

    Public Enum TestFrequency
        None = 0
        Irregular_1 = 1
        RegularShort_2 = 2
        RegularProlonged_3 = 3
        Last_4 = 4
    End Enum

    ''' <summary>
    ''' BalanceStatus names 0, so a field of this type that was never set reads as
    ''' BalanceNotCorrected_0.
    ''' </summary>
    Public Enum BalanceStatus
        BalanceNotCorrected_0 = 0
        BalanceCorrected_1 = 1
        BalanceGreenZone_2 = 2
        BalanceOneParameter_3 = 3
    End Enum

    ''' <summary>
    ''' TestReadings pairs each Double measurement with a note string. Every number starts at 0 and
    ''' every note at Nothing, so a reading of 0 cannot be told from one never taken.
    ''' </summary>
    Public Structure TestReadings
        Public Chlorine As Double
        Public ChlorineNote As String
        Public Ph As Double
        Public PhNote As String
        Public Alkalinity As Double
        Public AlkalinityNote As String
        Public Hardness As Double
        Public HardnessNote As String
        Public Temperature As Double
        Public TemperatureNote As String
    End Structure

    ''' <summary>
    ''' DosageSet2 holds six Single arrays that start as Nothing. Nothing here requires them to
    ''' share a length.
    ''' </summary>
    Public Structure DosageSet2
        Public TemperatureFactor() As Single
        Public CalciumFactor() As Single
        Public AlkalinityFactor() As Single
        Public TdsFactor() As Single
        Public CyanuricCorrectionFactor() As Single
        Public Cyanuric() As Single
    End Structure

    ''' <summary>
    ''' Every enum field of CustomerProfile names 0 as None, so a new profile reads None for usage,
    ''' surface, location, level, circulation, sun, sanitizer, frequency and filter until each is
    ''' set.
    ''' </summary>
    Public Structure CustomerProfile
        Public Id As Integer
        Public Number As Integer
        Public Token As Long
        Public Created As Date
        Public IsActive As Boolean
        Public Name As String
        Public Balance As Decimal
        Public Usage As PoolSettings.PoolUsage
        Public Surface As PoolSettings.PoolSurface
        Public Location As PoolSettings.LocationType
        Public Level As PoolSettings.UsageLevel
        Public Circulation As PoolSettings.CirculationLevel
        Public Sun As PoolSettings.SunExposure
        Public SanitizerKind As PoolSettings.Sanitizer
        Public Rank As Integer
        Public Frequency As PoolSettings.TestFrequency
        Public Filter As PoolSettings.FilterType
        Public Rate As Decimal
        Public IsVerified As Boolean
    End Structure
End Module
