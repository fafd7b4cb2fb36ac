Option Explicit On

Partial Public Class MainForm3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the shared settings the program reads at start, in a fixed order. It sets unit labels
    ''' and default profile limits, loads the stored profiles, and then, unless the form is busy or
    ''' closing, fills localized names, unit factors, product and dose tables, and opens the data
    ''' files under numbers 1 to 13. Later steps read values that earlier steps set: DoseUnitNames
    ''' must be filled before the products, and the counters must be read before the catalog. Steps
    ''' can't be reordered freely.
    ''' </summary>
    Private Sub MainForm3_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Each profile list gets slots 0 and 1, because New String(1) {} sizes by upper bound.
        ' Nothing here fills them, so both slots start as Nothing.
        PoolSettings.PrimaryProfile.Tags = New String(1) {}
        PoolSettings.PrimaryProfile.Models = New String(1) {}
        PoolSettings.PrimaryProfile.Equipment = New String(1) {}
        PoolSettings.SecondaryProfile.Tags = New String(1) {}
        PoolSettings.SecondaryProfile.Models = New String(1) {}
        PoolSettings.SecondaryProfile.Equipment = New String(1) {}
        ' ProductNames, ProductUnits and ProductPurposes are filled from index 1 further down,
        ' after the busy and closing checks. If load stops at those checks, every slot still holds
        ' Nothing.
        PoolSettings.ProductNames = New String(2) {}
        PoolSettings.ProductUnits = New String(7) {}
        PoolSettings.ProductPurposes = New String(4) {}
        PoolSettings.ProductDescriptions = New String(2) {}
        PoolSettings.ChemicalNames = New String(9) {}
        PoolSettings.ChemicalFormulas = New String(4) {}

        ' The temperature labels sit at 1 and 2, so Temperature_Main, which is set to 1 or 2
        ' below, indexes them directly.
        PoolSettings.ProductDescriptions(1) = "ºF"
        PoolSettings.ProductDescriptions(2) = "ºC"

        ' Only slots 1 and 2 are chosen by the Concentr_Main switch below. Slot 0 stays Nothing,
        ' and the other slots are only stored here.
        PoolSettings.ChemicalNames(1) = "ppm"
        PoolSettings.ChemicalNames(2) = "mg/L"
        PoolSettings.ChemicalNames(3) = "ºe"
        PoolSettings.ChemicalNames(4) = "ºdH"
        PoolSettings.ChemicalNames(5) = "ºTH"
        PoolSettings.ChemicalNames(6) = "ºdH"
        PoolSettings.ChemicalNames(7) = "ºTAC"
        PoolSettings.ChemicalNames(8) = "mmol/L"
        PoolSettings.ChemicalNames(9) = "gpg"

        ' Volume labels 1 to 4 line up with the four Volume_Main cases below. For example,
        ' Volume_Main = 4 selects "US gal" and Volume_Main = 2 selects "m³".
        PoolSettings.ChemicalFormulas(1) = "L"
        PoolSettings.ChemicalFormulas(2) = "m³"
        PoolSettings.ChemicalFormulas(3) = "Imp. gal"
        PoolSettings.ChemicalFormulas(4) = "US gal"

        PoolSettings.PrimaryProfile.Language = PoolSettings.SecondaryProfile.Language
        PoolSettings.PrimaryProfile.PoolVolume = 9600
        PoolSettings.PrimaryProfile.PoolNumber = PoolSettings.DefaultRate
        ' These are the private pool defaults. They reach the profile file only when it can't be
        ' read, because a successful FileGet further down replaces the whole PrimaryProfile, these
        ' limits included.
        PoolSettings.PrimaryProfile.PoolLimits.PrivatePool.Min_Cl2 = 0.3
        PoolSettings.PrimaryProfile.PoolLimits.PrivatePool.Max_Cl2 = 1.2
        PoolSettings.PrimaryProfile.PoolLimits.PrivatePool.Max_Cl2_CombinedCl2 = 0.5
        PoolSettings.PrimaryProfile.PoolLimits.PrivatePool.MinpH = 6.8
        PoolSettings.PrimaryProfile.PoolLimits.PrivatePool.MaxpH = 7.8
        PoolSettings.PrimaryProfile.PoolLimits.PrivatePool.Cl2_Regulation = 3
        PoolSettings.PrimaryProfile.PoolLimits.PrivatePool.Min_Cl2_ICA = 1.5
        PoolSettings.PrimaryProfile.PoolLimits.PrivatePool.Max_Cl2_ICA = 3
        PoolSettings.PrimaryProfile.PoolLimits.PrivatePool.Max_Cl2_ICA_CombinedCl2 = 0.5
        PoolSettings.PrimaryProfile.PoolLimits.PrivatePool.Cl2_as_HOCl = False
        PoolSettings.PrimaryProfile.PoolLimits.PrivatePool.MaxICA = 150
        PoolSettings.PrimaryProfile.PoolLimits.PrivatePool.MinpH_ICA = 6.8
        PoolSettings.PrimaryProfile.PoolLimits.PrivatePool.MaxpH_ICA = 7.8
        PoolSettings.PrimaryProfile.PoolLimits.PrivatePool.Cl2_ICA_Regulation = 3
        PoolSettings.PrimaryProfile.PoolLimits.PrivatePool.Min_Br = 1.5
        PoolSettings.PrimaryProfile.PoolLimits.PrivatePool.Max_Br = 6
        PoolSettings.PrimaryProfile.PoolLimits.PrivatePool.MinpH_Br = 7.2
        PoolSettings.PrimaryProfile.PoolLimits.PrivatePool.MaxpH_Br = 7.8
        PoolSettings.PrimaryProfile.PoolLimits.PrivatePool.Br_Regulation = 3

        ' The residential, hotel and public categories get identical values. They differ from the
        ' private pool in several fields, for example Min_Cl2 0.4 against 0.3 and MaxICA 80
        ' against 150. To change one shared default, change all three blocks alike.
        PoolSettings.PrimaryProfile.PoolLimits.ResidentialPool.Min_Cl2 = 0.4
        PoolSettings.PrimaryProfile.PoolLimits.ResidentialPool.Max_Cl2 = 1.4
        PoolSettings.PrimaryProfile.PoolLimits.ResidentialPool.Max_Cl2_CombinedCl2 = 0.6
        PoolSettings.PrimaryProfile.PoolLimits.ResidentialPool.MinpH = 6.8
        PoolSettings.PrimaryProfile.PoolLimits.ResidentialPool.MaxpH = 7.7
        PoolSettings.PrimaryProfile.PoolLimits.ResidentialPool.Cl2_Regulation = 3
        PoolSettings.PrimaryProfile.PoolLimits.ResidentialPool.Min_Cl2_ICA = 2.0
        PoolSettings.PrimaryProfile.PoolLimits.ResidentialPool.Max_Cl2_ICA = 4.0
        PoolSettings.PrimaryProfile.PoolLimits.ResidentialPool.Max_Cl2_ICA_CombinedCl2 = 0.6
        PoolSettings.PrimaryProfile.PoolLimits.ResidentialPool.Cl2_as_HOCl = False
        PoolSettings.PrimaryProfile.PoolLimits.ResidentialPool.MaxICA = 80
        PoolSettings.PrimaryProfile.PoolLimits.ResidentialPool.MinpH_ICA = 6.8
        PoolSettings.PrimaryProfile.PoolLimits.ResidentialPool.MaxpH_ICA = 7.7
        PoolSettings.PrimaryProfile.PoolLimits.ResidentialPool.Cl2_ICA_Regulation = 3
        PoolSettings.PrimaryProfile.PoolLimits.ResidentialPool.Min_Br = 2
        PoolSettings.PrimaryProfile.PoolLimits.ResidentialPool.Max_Br = 6
        PoolSettings.PrimaryProfile.PoolLimits.ResidentialPool.MinpH_Br = 7.2
        PoolSettings.PrimaryProfile.PoolLimits.ResidentialPool.MaxpH_Br = 7.8
        PoolSettings.PrimaryProfile.PoolLimits.ResidentialPool.Br_Regulation = 3

        PoolSettings.PrimaryProfile.PoolLimits.Hotel_School_Camping_Resort_Pool.Min_Cl2 = 0.4
        PoolSettings.PrimaryProfile.PoolLimits.Hotel_School_Camping_Resort_Pool.Max_Cl2 = 1.4
        PoolSettings.PrimaryProfile.PoolLimits.Hotel_School_Camping_Resort_Pool.Max_Cl2_CombinedCl2 = 0.6
        PoolSettings.PrimaryProfile.PoolLimits.Hotel_School_Camping_Resort_Pool.MinpH = 6.8
        PoolSettings.PrimaryProfile.PoolLimits.Hotel_School_Camping_Resort_Pool.MaxpH = 7.7
        PoolSettings.PrimaryProfile.PoolLimits.Hotel_School_Camping_Resort_Pool.Cl2_Regulation = 3
        PoolSettings.PrimaryProfile.PoolLimits.Hotel_School_Camping_Resort_Pool.Min_Cl2_ICA = 2.0
        PoolSettings.PrimaryProfile.PoolLimits.Hotel_School_Camping_Resort_Pool.Max_Cl2_ICA = 4.0
        PoolSettings.PrimaryProfile.PoolLimits.Hotel_School_Camping_Resort_Pool.Max_Cl2_ICA_CombinedCl2 = 0.6
        PoolSettings.PrimaryProfile.PoolLimits.Hotel_School_Camping_Resort_Pool.Cl2_as_HOCl = False
        PoolSettings.PrimaryProfile.PoolLimits.Hotel_School_Camping_Resort_Pool.MaxICA = 80
        PoolSettings.PrimaryProfile.PoolLimits.Hotel_School_Camping_Resort_Pool.MinpH_ICA = 6.8
        PoolSettings.PrimaryProfile.PoolLimits.Hotel_School_Camping_Resort_Pool.MaxpH_ICA = 7.7
        PoolSettings.PrimaryProfile.PoolLimits.Hotel_School_Camping_Resort_Pool.Cl2_ICA_Regulation = 3
        PoolSettings.PrimaryProfile.PoolLimits.Hotel_School_Camping_Resort_Pool.Min_Br = 2
        PoolSettings.PrimaryProfile.PoolLimits.Hotel_School_Camping_Resort_Pool.Max_Br = 6
        PoolSettings.PrimaryProfile.PoolLimits.Hotel_School_Camping_Resort_Pool.MinpH_Br = 7.2
        PoolSettings.PrimaryProfile.PoolLimits.Hotel_School_Camping_Resort_Pool.MaxpH_Br = 7.8
        PoolSettings.PrimaryProfile.PoolLimits.Hotel_School_Camping_Resort_Pool.Br_Regulation = 3

        PoolSettings.PrimaryProfile.PoolLimits.PublicPool.Min_Cl2 = 0.4
        PoolSettings.PrimaryProfile.PoolLimits.PublicPool.Max_Cl2 = 1.4
        PoolSettings.PrimaryProfile.PoolLimits.PublicPool.Max_Cl2_CombinedCl2 = 0.6
        PoolSettings.PrimaryProfile.PoolLimits.PublicPool.MinpH = 6.8
        PoolSettings.PrimaryProfile.PoolLimits.PublicPool.MaxpH = 7.7
        PoolSettings.PrimaryProfile.PoolLimits.PublicPool.Cl2_Regulation = 3
        PoolSettings.PrimaryProfile.PoolLimits.PublicPool.Min_Cl2_ICA = 2.0
        PoolSettings.PrimaryProfile.PoolLimits.PublicPool.Max_Cl2_ICA = 4.0
        PoolSettings.PrimaryProfile.PoolLimits.PublicPool.Max_Cl2_ICA_CombinedCl2 = 0.6
        PoolSettings.PrimaryProfile.PoolLimits.PublicPool.Cl2_as_HOCl = False
        PoolSettings.PrimaryProfile.PoolLimits.PublicPool.MaxICA = 80
        PoolSettings.PrimaryProfile.PoolLimits.PublicPool.MinpH_ICA = 6.8
        PoolSettings.PrimaryProfile.PoolLimits.PublicPool.MaxpH_ICA = 7.7
        PoolSettings.PrimaryProfile.PoolLimits.PublicPool.Cl2_ICA_Regulation = 3
        PoolSettings.PrimaryProfile.PoolLimits.PublicPool.Min_Br = 2
        PoolSettings.PrimaryProfile.PoolLimits.PublicPool.Max_Br = 6
        PoolSettings.PrimaryProfile.PoolLimits.PublicPool.MinpH_Br = 7.2
        PoolSettings.PrimaryProfile.PoolLimits.PublicPool.MaxpH_Br = 7.8
        PoolSettings.PrimaryProfile.PoolLimits.PublicPool.Br_Regulation = 3

        ' BlankText picks the unit defaults. Exactly "en-US" gives choices 1, 1, 4, which the
        ' switches below turn into ppm, ºF and US gal. Other "en" text gives 1, 2, 1, meaning ppm,
        ' ºC and L. Anything else gives 2, 2, 2, meaning mg/L, ºC and m³.
        If PoolSettings.BlankText = "en-US" Then
            PoolSettings.PrimaryProfile.MainParameters.Concentr_Main = 1
            PoolSettings.PrimaryProfile.MainParameters.Temperature_Main = 1
            PoolSettings.PrimaryProfile.MainParameters.Volume_Main = 4
        ElseIf Mid$(PoolSettings.BlankText, 1, 2) = "en" Then
            PoolSettings.PrimaryProfile.MainParameters.Concentr_Main = 1
            PoolSettings.PrimaryProfile.MainParameters.Temperature_Main = 2
            PoolSettings.PrimaryProfile.MainParameters.Volume_Main = 1
        Else
            PoolSettings.PrimaryProfile.MainParameters.Concentr_Main = 2
            PoolSettings.PrimaryProfile.MainParameters.Temperature_Main = 2
            PoolSettings.PrimaryProfile.MainParameters.Volume_Main = 2
        End If

        ' Each Select turns a numeric choice into its label text. A value outside the listed cases
        ' would leave the text field unchanged. All three choices were just set to listed values,
        ' so each text field is filled.
        Select Case PoolSettings.PrimaryProfile.MainParameters.Concentr_Main
            Case 1
                PoolSettings.PrimaryProfile.TextParameters.Concentr_Main = PoolSettings.ChemicalNames(1)
            Case 2
                PoolSettings.PrimaryProfile.TextParameters.Concentr_Main = PoolSettings.ChemicalNames(2)
        End Select
        Select Case PoolSettings.PrimaryProfile.MainParameters.Temperature_Main
            Case 1
                PoolSettings.PrimaryProfile.TextParameters.Temperature_Main = PoolSettings.ProductDescriptions(1)
            Case 2
                PoolSettings.PrimaryProfile.TextParameters.Temperature_Main = PoolSettings.ProductDescriptions(2)
        End Select
        Select Case PoolSettings.PrimaryProfile.MainParameters.Volume_Main
            Case 1
                PoolSettings.PrimaryProfile.TextParameters.Volume_Main = PoolSettings.ChemicalFormulas(1)
            Case 2
                PoolSettings.PrimaryProfile.TextParameters.Volume_Main = PoolSettings.ChemicalFormulas(2)
            Case 3
                PoolSettings.PrimaryProfile.TextParameters.Volume_Main = PoolSettings.ChemicalFormulas(3)
            Case 4
                PoolSettings.PrimaryProfile.TextParameters.Volume_Main = PoolSettings.ChemicalFormulas(4)
        End Select

        ' The profile file holds fixed-length 1500-byte records: record 1 is the primary profile
        ' and record 2 the secondary. A successful read replaces every default set above,
        ' including the unit choices and their label texts.
        Try
            Dim profilePath As String = Application.StartupPath & "\" & PoolSettings.ResourceName14
            FileOpen(4, profilePath, OpenMode.Random, , , 1500)
            FileGet(4, PoolSettings.PrimaryProfile, 1)
            FileGet(4, PoolSettings.SecondaryProfile, 2)
        Catch ex As Exception
            PoolSettings.SecondaryProfile = PoolSettings.PrimaryProfile
            FilePut(4, PoolSettings.PrimaryProfile, 1)
            FilePut(4, PoolSettings.SecondaryProfile, 2)
        End Try

        ' These run after the profiles are loaded and before the busy and closing checks. They see
        ' the stored profile values but none of the tables built below.
        InitializeSettings()
        InitializeControls()

        ' If either flag is set, the poll timer starts and load ends here. The localized names,
        ' conversion factors, product and dose tables, and every file after the profile file are
        ' then left unset.
        If isBusy Then
            PollTimer.Enabled = True
            Exit Sub
        End If
        If _isClosing Then
            PollTimer.Enabled = True
            Exit Sub
        End If

        ' Names are fetched by key and stored from index 1. Slot 6 of ProductUnits takes X065
        ' while its neighbours take X007 and X008, so the slot order, not the key order, decides
        ' what each index holds.
        PoolSettings.ProductNames(1) = Utilities.GetLocalizedString("X001")
        PoolSettings.ProductNames(2) = Utilities.GetLocalizedString("X002")

        PoolSettings.ProductUnits(1) = Utilities.GetLocalizedString("X003")
        PoolSettings.ProductUnits(2) = Utilities.GetLocalizedString("X004")
        PoolSettings.ProductUnits(3) = Utilities.GetLocalizedString("X005")
        PoolSettings.ProductUnits(4) = Utilities.GetLocalizedString("X006")
        PoolSettings.ProductUnits(5) = Utilities.GetLocalizedString("X007")
        PoolSettings.ProductUnits(6) = Utilities.GetLocalizedString("X065")
        PoolSettings.ProductUnits(7) = Utilities.GetLocalizedString("X008")

        PoolSettings.ProductPurposes(1) = Utilities.GetLocalizedString("X009")
        PoolSettings.ProductPurposes(2) = Utilities.GetLocalizedString("X010")
        PoolSettings.ProductPurposes(3) = Utilities.GetLocalizedString("X011")
        PoolSettings.ProductPurposes(4) = Utilities.GetLocalizedString("X012")


        ' The caption and toolbar tooltips come from localized keys. LayoutMdi tiles the open MDI
        ' child windows horizontally.
        Text = Utilities.GetLocalizedString("T0000")
        LayoutMdi(MdiLayout.TileHorizontal)

        FirstButton.ToolTipText = Utilities.GetLocalizedString("T0002")
        DropDownThree.ToolTipText = Utilities.GetLocalizedString("T0003")
        FourthButton.ToolTipText = Utilities.GetLocalizedString("T0004")
        SecondButton.ToolTipText = Utilities.GetLocalizedString("T0005")
        SixthButton.ToolTipText = Utilities.GetLocalizedString("T0006")
        FifthButton.ToolTipText = Utilities.GetLocalizedString("T0007")
        ThirdButton.ToolTipText = Utilities.GetLocalizedString("T0008")
        SeventhButton.ToolTipText = Utilities.GetLocalizedString("T0009")
        DropDownOne.ToolTipText = Utilities.GetLocalizedString("T0010")
        DropDownTwo.ToolTipText = Utilities.GetLocalizedString("T0011")

        ' The current culture's decimal mark is found by formatting 2.45 and taking its second
        ' character: "2.45" gives "." and "2,45" gives ",". ReportFooter gets the other mark. A
        ' culture whose mark is neither leaves ReportFooter unchanged.
        Dim sample As Single
        sample = 2.45
        PoolSettings.ReportTitle = Mid(sample.ToString, 2, 1)
        If PoolSettings.ReportTitle = "." Then
            PoolSettings.ReportFooter = ","
        ElseIf PoolSettings.ReportTitle = "," Then
            PoolSettings.ReportFooter = "."
        End If

        ' Each value is built as decoded text, then the decimal mark found above, then more
        ' decoded text. The CDbl calls below therefore parse them under the same culture that
        ' supplied the mark. CompanyState has no mark in it and is read with CInt.
        PoolSettings.CompanyAddress = Utilities.SafeDecodeBase64("MQA5ADIA") & PoolSettings.ReportTitle & Utilities.SafeDecodeBase64("MQA2ADIANgA=")
        PoolSettings.CompanyPhone = Utilities.SafeDecodeBase64("LQA2ADAA") & PoolSettings.ReportTitle & Utilities.SafeDecodeBase64("MQAyADIAMQA=")
        PoolSettings.CompanyFax = Utilities.SafeDecodeBase64("MAA2AA==") & PoolSettings.ReportTitle & Utilities.SafeDecodeBase64("MAA3ADUAMgA=")
        PoolSettings.CompanyEmail = Utilities.SafeDecodeBase64("LQAwAA==") & PoolSettings.ReportTitle & Utilities.SafeDecodeBase64("MQA5ADQAMwA=")
        PoolSettings.CompanyWebsite = Utilities.SafeDecodeBase64("MQAzAA==") & PoolSettings.ReportTitle & Utilities.SafeDecodeBase64("OQAxAA==")
        PoolSettings.CompanySlogan = Utilities.SafeDecodeBase64("MQAxADQA") & PoolSettings.ReportTitle & Utilities.SafeDecodeBase64("NgAwAA==")
        PoolSettings.CompanyCity = Utilities.SafeDecodeBase64("LQAxADcAOAA=") & PoolSettings.ReportTitle & Utilities.SafeDecodeBase64("NgA2AA==")
        PoolSettings.CompanyCountry = Utilities.SafeDecodeBase64("") & PoolSettings.ReportTitle & Utilities.SafeDecodeBase64("NgA4AA==")
        PoolSettings.CompanyState = Utilities.SafeDecodeBase64("MQAyADgA")

        ' CDbl and CInt parse with the current culture. That is why the mark had to come from that
        ' culture: text joined with the other mark could fail, or could parse to a different value
        ' where that mark is a group separator.
        PoolSettings.PoolVolumeLitres = CDbl(PoolSettings.CompanyAddress)
        PoolSettings.PoolLengthMetres = CDbl(PoolSettings.CompanyPhone)
        PoolSettings.PoolWidthMetres = CDbl(PoolSettings.CompanyFax)
        PoolSettings.PoolDepthMetres = CDbl(PoolSettings.CompanyEmail)
        PoolSettings.FlowRate = CDbl(PoolSettings.CompanyWebsite)
        PoolSettings.TargetPh = CDbl(PoolSettings.CompanySlogan)
        PoolSettings.TargetChlorine = CDbl(PoolSettings.CompanyCity)
        PoolSettings.TargetAlkalinity = CDbl(PoolSettings.CompanyCountry)
        PoolSettings.PrintCopies = CInt(PoolSettings.CompanyState)

        ' These limits are fixed defaults set on every load. They don't depend on the profile
        ' file.
        PoolSettings.Limits.MinChlorine = 40
        PoolSettings.Limits.MaxChlorine = 60
        PoolSettings.Limits.MinAlkalinity = 125
        PoolSettings.Limits.MaxAlkalinity = 175
        PoolSettings.Limits.MinHardness = 200
        PoolSettings.Limits.MaxHardness = 250
        PoolSettings.Limits.MaxTemperature = 30
        PoolSettings.Limits.MaxCyanuric = 150
        PoolSettings.Limits.MinSalt = 60
        PoolSettings.Limits.MaxSalt = 250

        ' Level is the number of grams in one pound, and Target is that divided by 16, about
        ' 28.3495 grams per ounce. LoadAndConvertEntries divides each amount by this Target, so
        ' 56.699 grams becomes about 2 ounces.
        PoolSettings.CurrentAlkalinity.Level = 453.59237
        PoolSettings.CurrentAlkalinity.LevelNote = "lb"
        PoolSettings.CurrentAlkalinity.Target = PoolSettings.CurrentAlkalinity.Level / 16
        PoolSettings.CurrentAlkalinity.TargetNote = "oz"

        ' Every volume factor comes from the one gallon value by the customary divisors. A quart
        ' is 3785.41178 / 4 = 946.352945, a pint is / 8, a cup is / 16, and a fluid ounce is /
        ' 128, about 29.5735. The fields are named after readings but hold these measures, each
        ' with its note.
        PoolSettings.CurrentReadings.Chlorine = 3785.41178
        PoolSettings.CurrentReadings.ChlorineNote = "gal"
        PoolSettings.CurrentReadings.Ph = PoolSettings.CurrentReadings.Chlorine / 4
        PoolSettings.CurrentReadings.PhNote = "qt"
        PoolSettings.CurrentReadings.Alkalinity = PoolSettings.CurrentReadings.Chlorine / 8
        PoolSettings.CurrentReadings.AlkalinityNote = "pt"
        PoolSettings.CurrentReadings.Hardness = PoolSettings.CurrentReadings.Chlorine / 16
        PoolSettings.CurrentReadings.HardnessNote = "cup"
        PoolSettings.CurrentReadings.Temperature = PoolSettings.CurrentReadings.Chlorine / 128
        PoolSettings.CurrentReadings.TemperatureNote = "fl.oz"

        ' DoseUnitNames has rows 0 to 5 and two columns: column 0 is the singular form and column
        ' 1 the plural. The products below copy column 0 into UnitSingle and column 1 into
        ' UnitPlural. Row 0 is unused, rows 1 and 2 keep one text for both forms, and rows 3 to 5
        ' are localized. The table must be filled before the products look it up.
        PoolSettings.LastUnitIndex = 5
        ReDim PoolSettings.DoseUnitNames(PoolSettings.LastUnitIndex, 1)
        PoolSettings.DoseUnitNames(1, 0) = "g"
        PoolSettings.DoseUnitNames(1, 1) = "g"
        PoolSettings.DoseUnitNames(2, 0) = "ml"
        PoolSettings.DoseUnitNames(2, 1) = "ml"
        PoolSettings.DoseUnitNames(3, 0) = Utilities.GetLocalizedString("T0012")
        PoolSettings.DoseUnitNames(3, 1) = Utilities.GetLocalizedString("T0013")
        PoolSettings.DoseUnitNames(4, 0) = Utilities.GetLocalizedString("T0014")
        PoolSettings.DoseUnitNames(4, 1) = Utilities.GetLocalizedString("T0015")
        PoolSettings.DoseUnitNames(5, 0) = Utilities.GetLocalizedString("T0016")
        PoolSettings.DoseUnitNames(5, 1) = Utilities.GetLocalizedString("T0017")

        ' ReadingLabels has slots 0 to 8, and slots 1 to 8 are filled. DayIndex is tied to
        ' LastReadingLabelIndex, so it is 8 here and moves if that count changes.
        PoolSettings.LastReadingLabelIndex = 8
        ReDim PoolSettings.ReadingLabels(PoolSettings.LastReadingLabelIndex)
        PoolSettings.MonthIndex = 1
        PoolSettings.YearIndex = 5
        PoolSettings.DayIndex = PoolSettings.LastReadingLabelIndex
        PoolSettings.ReadingLabels(1) = Utilities.GetLocalizedString("T0018")
        PoolSettings.ReadingLabels(2) = Utilities.GetLocalizedString("T0019")
        PoolSettings.ReadingLabels(3) = Utilities.GetLocalizedString("T0020")
        PoolSettings.ReadingLabels(4) = Utilities.GetLocalizedString("T0021")
        PoolSettings.ReadingLabels(5) = Utilities.GetLocalizedString("T0022")
        PoolSettings.ReadingLabels(6) = Utilities.GetLocalizedString("T0023")
        PoolSettings.ReadingLabels(7) = Utilities.GetLocalizedString("T0024")
        PoolSettings.ReadingLabels(8) = Utilities.GetLocalizedString("T0025")

        ' Eight images fill slots 1 to 8. Every ImageIndex given to a product below falls in that
        ' range, from 1 up to 8.
        PoolSettings.ImageCache(1) = My.Resources.ResLanguageIndep.sodium_hydroxide
        PoolSettings.ImageCache(2) = My.Resources.ResLanguageIndep.sodium_carbonate
        PoolSettings.ImageCache(3) = My.Resources.ResLanguageIndep.sodium_bicarbonate
        PoolSettings.ImageCache(4) = My.Resources.ResLanguageIndep.sodium_bisulfate
        PoolSettings.ImageCache(5) = My.Resources.ResLanguageIndep.hydrochloric_acid
        PoolSettings.ImageCache(6) = My.Resources.ResLanguageIndep.sulfuric_acid
        PoolSettings.ImageCache(7) = My.Resources.ResLanguageIndep.calcium_chloride
        PoolSettings.ImageCache(8) = My.Resources.ResLanguageIndep.cyanuric_acid

        ' Six groups get a factor, but only five get a Max factor. No Max value is set here for
        ' the cyanuric group.
        PoolSettings.FlowCurveSettings.PhReducerFactor = 7
        PoolSettings.FlowCurveSettings.PhIncreaserFactor = 8
        PoolSettings.FlowCurveSettings.AlkalinityIncreaserFactor = 1.68
        PoolSettings.FlowCurveSettings.AlkalinityReducerFactor = 2.4
        PoolSettings.FlowCurveSettings.CalciumIncreaserFactor = 1.11
        PoolSettings.FlowCurveSettings.CyanuricIncreaserFactor = 1
        PoolSettings.FlowCurveSettings.PhReducerMaxFactor = 30
        PoolSettings.FlowCurveSettings.PhIncreaserMaxFactor = 30
        PoolSettings.FlowCurveSettings.AlkalinityReducerMaxFactor = 30
        PoolSettings.FlowCurveSettings.AlkalinityIncreaserMaxFactor = 30
        PoolSettings.FlowCurveSettings.CalciumIncreaserMaxFactor = 50


        PoolSettings.HelpImage = My.Resources.ResLanguageIndep.Help

        ' ChemicalProducts gets slots 0 to 40, but only 14 are filled, in blocks by Purpose: 1 to
        ' 4 "pHp", 10 to 12 "pHm", 20 to 22 "TAm", 30 "TAp", 35 and 36 "CHp", and 40 "ICA". The
        ' other slots keep default values, with Code left as Nothing, so the Code scans below pass
        ' over them.
        PoolSettings.LastProductIndex = 40
        ReDim PoolSettings.ChemicalProducts(PoolSettings.LastProductIndex)
        PoolSettings.ChemicalProducts(1).Code = Utilities.GetLocalizedString("T0026")
        PoolSettings.ChemicalProducts(1).UnitIndex = 3
        ' UnitSingle and UnitPlural are read from DoseUnitNames through UnitIndex. With UnitIndex
        ' 3 they take the localized singular and plural of row 3; with UnitIndex 1 both are "g".
        PoolSettings.ChemicalProducts(1).UnitSingle = PoolSettings.DoseUnitNames(PoolSettings.ChemicalProducts(1).UnitIndex, 0)
        PoolSettings.ChemicalProducts(1).UnitPlural = PoolSettings.DoseUnitNames(PoolSettings.ChemicalProducts(1).UnitIndex, 1)
        PoolSettings.ChemicalProducts(1).DefaultReading = 3
        PoolSettings.ChemicalProducts(1).Purpose = "pHp"
        PoolSettings.ChemicalProducts(1).Sku = Utilities.GetLocalizedString("T0027")
        PoolSettings.ChemicalProducts(1).ImageIndex = 1
        PoolSettings.ChemicalProducts(1).IsSolid = True
        PoolSettings.ChemicalProducts(1).MinConcentration = 0
        PoolSettings.ChemicalProducts(1).MaxConcentration = 0
        PoolSettings.ChemicalProducts(1).EquivRatio = 0.754717
        PoolSettings.ChemicalProducts(2).Code = Utilities.GetLocalizedString("T0028")
        PoolSettings.ChemicalProducts(2).UnitIndex = 1
        PoolSettings.ChemicalProducts(2).UnitSingle = PoolSettings.DoseUnitNames(PoolSettings.ChemicalProducts(2).UnitIndex, 0)
        PoolSettings.ChemicalProducts(2).UnitPlural = PoolSettings.DoseUnitNames(PoolSettings.ChemicalProducts(2).UnitIndex, 1)
        PoolSettings.ChemicalProducts(2).DefaultReading = 1
        PoolSettings.ChemicalProducts(2).Purpose = "pHp"
        PoolSettings.ChemicalProducts(2).Sku = Utilities.GetLocalizedString("T0029")
        PoolSettings.ChemicalProducts(2).ImageIndex = 1
        ' Entries with IsSolid False carry a MinConcentration to MaxConcentration range, such as
        ' 10 to 50 here. The solid entries keep 0 and 0.
        PoolSettings.ChemicalProducts(2).IsSolid = False
        PoolSettings.ChemicalProducts(2).MinConcentration = 10
        PoolSettings.ChemicalProducts(2).MaxConcentration = 50
        PoolSettings.ChemicalProducts(2).EquivRatio = 0.754717
        PoolSettings.ChemicalProducts(3).Code = Utilities.GetLocalizedString("T0030")
        PoolSettings.ChemicalProducts(3).UnitIndex = 2
        PoolSettings.ChemicalProducts(3).UnitSingle = PoolSettings.DoseUnitNames(PoolSettings.ChemicalProducts(3).UnitIndex, 0)
        PoolSettings.ChemicalProducts(3).UnitPlural = PoolSettings.DoseUnitNames(PoolSettings.ChemicalProducts(3).UnitIndex, 1)
        PoolSettings.ChemicalProducts(3).DefaultReading = 2
        PoolSettings.ChemicalProducts(3).Purpose = "pHp"
        PoolSettings.ChemicalProducts(3).Sku = Utilities.GetLocalizedString("T0031")
        PoolSettings.ChemicalProducts(3).ImageIndex = 2
        PoolSettings.ChemicalProducts(3).IsSolid = True
        PoolSettings.ChemicalProducts(3).MinConcentration = 0
        PoolSettings.ChemicalProducts(3).MaxConcentration = 0
        PoolSettings.ChemicalProducts(3).EquivRatio = 1.0
        PoolSettings.ChemicalProducts(4).Code = Utilities.GetLocalizedString("T0032")
        PoolSettings.ChemicalProducts(4).UnitIndex = 2
        PoolSettings.ChemicalProducts(4).UnitSingle = PoolSettings.DoseUnitNames(PoolSettings.ChemicalProducts(4).UnitIndex, 0)
        PoolSettings.ChemicalProducts(4).UnitPlural = PoolSettings.DoseUnitNames(PoolSettings.ChemicalProducts(4).UnitIndex, 1)
        PoolSettings.ChemicalProducts(4).DefaultReading = 2
        PoolSettings.ChemicalProducts(4).Purpose = "pHp"
        PoolSettings.ChemicalProducts(4).Sku = Utilities.GetLocalizedString("T0033")
        PoolSettings.ChemicalProducts(4).ImageIndex = 3
        PoolSettings.ChemicalProducts(4).IsSolid = True
        PoolSettings.ChemicalProducts(4).MinConcentration = 0
        PoolSettings.ChemicalProducts(4).MaxConcentration = 0
        PoolSettings.ChemicalProducts(4).EquivRatio = 1.584906
        PoolSettings.ChemicalProducts(10).Code = Utilities.GetLocalizedString("T0034")
        PoolSettings.ChemicalProducts(10).UnitIndex = 2
        PoolSettings.ChemicalProducts(10).UnitSingle = PoolSettings.DoseUnitNames(PoolSettings.ChemicalProducts(10).UnitIndex, 0)
        PoolSettings.ChemicalProducts(10).UnitPlural = PoolSettings.DoseUnitNames(PoolSettings.ChemicalProducts(10).UnitIndex, 1)
        PoolSettings.ChemicalProducts(10).DefaultReading = 2
        PoolSettings.ChemicalProducts(10).Purpose = "pHm"
        PoolSettings.ChemicalProducts(10).Sku = Utilities.GetLocalizedString("T0035")
        PoolSettings.ChemicalProducts(10).ImageIndex = 4
        PoolSettings.ChemicalProducts(10).IsSolid = True
        PoolSettings.ChemicalProducts(10).MinConcentration = 0
        PoolSettings.ChemicalProducts(10).MaxConcentration = 0
        PoolSettings.ChemicalProducts(10).EquivRatio = 1
        PoolSettings.ChemicalProducts(11).Code = Utilities.GetLocalizedString("T0036")
        PoolSettings.ChemicalProducts(11).UnitIndex = 1
        PoolSettings.ChemicalProducts(11).UnitSingle = PoolSettings.DoseUnitNames(PoolSettings.ChemicalProducts(11).UnitIndex, 0)
        PoolSettings.ChemicalProducts(11).UnitPlural = PoolSettings.DoseUnitNames(PoolSettings.ChemicalProducts(11).UnitIndex, 1)
        PoolSettings.ChemicalProducts(11).DefaultReading = 1
        PoolSettings.ChemicalProducts(11).Purpose = "pHm"
        PoolSettings.ChemicalProducts(11).Sku = Utilities.GetLocalizedString("T0037")
        PoolSettings.ChemicalProducts(11).ImageIndex = 5
        PoolSettings.ChemicalProducts(11).IsSolid = False
        PoolSettings.ChemicalProducts(11).MinConcentration = 10
        PoolSettings.ChemicalProducts(11).MaxConcentration = 40
        PoolSettings.ChemicalProducts(11).EquivRatio = 0.301
        PoolSettings.ChemicalProducts(12).Code = Utilities.GetLocalizedString("T0038")
        PoolSettings.ChemicalProducts(12).UnitIndex = 1
        PoolSettings.ChemicalProducts(12).UnitSingle = PoolSettings.DoseUnitNames(PoolSettings.ChemicalProducts(12).UnitIndex, 0)
        PoolSettings.ChemicalProducts(12).UnitPlural = PoolSettings.DoseUnitNames(PoolSettings.ChemicalProducts(12).UnitIndex, 1)
        PoolSettings.ChemicalProducts(12).DefaultReading = 1
        PoolSettings.ChemicalProducts(12).Purpose = "pHm"
        PoolSettings.ChemicalProducts(12).Sku = Utilities.GetLocalizedString("T0039")
        PoolSettings.ChemicalProducts(12).ImageIndex = 6
        PoolSettings.ChemicalProducts(12).IsSolid = False
        PoolSettings.ChemicalProducts(12).MinConcentration = 10
        PoolSettings.ChemicalProducts(12).MaxConcentration = 98
        PoolSettings.ChemicalProducts(12).EquivRatio = 0.409
        PoolSettings.ChemicalProducts(20).Code = Utilities.GetLocalizedString("T0040")
        PoolSettings.ChemicalProducts(20).UnitIndex = 2
        PoolSettings.ChemicalProducts(20).UnitSingle = PoolSettings.DoseUnitNames(PoolSettings.ChemicalProducts(20).UnitIndex, 0)
        PoolSettings.ChemicalProducts(20).UnitPlural = PoolSettings.DoseUnitNames(PoolSettings.ChemicalProducts(20).UnitIndex, 1)
        PoolSettings.ChemicalProducts(20).DefaultReading = 2
        PoolSettings.ChemicalProducts(20).Purpose = "TAm"
        PoolSettings.ChemicalProducts(20).Sku = Utilities.GetLocalizedString("T0041")
        PoolSettings.ChemicalProducts(20).ImageIndex = 4
        PoolSettings.ChemicalProducts(20).IsSolid = True
        PoolSettings.ChemicalProducts(20).MinConcentration = 0
        PoolSettings.ChemicalProducts(20).MaxConcentration = 0
        PoolSettings.ChemicalProducts(20).EquivRatio = 1.0
        PoolSettings.ChemicalProducts(21).Code = Utilities.GetLocalizedString("T0042")
        PoolSettings.ChemicalProducts(21).UnitIndex = 1
        PoolSettings.ChemicalProducts(21).UnitSingle = PoolSettings.DoseUnitNames(PoolSettings.ChemicalProducts(21).UnitIndex, 0)
        PoolSettings.ChemicalProducts(21).UnitPlural = PoolSettings.DoseUnitNames(PoolSettings.ChemicalProducts(21).UnitIndex, 1)
        PoolSettings.ChemicalProducts(21).DefaultReading = 1
        PoolSettings.ChemicalProducts(21).Purpose = "TAm"
        PoolSettings.ChemicalProducts(21).Sku = Utilities.GetLocalizedString("T0043")
        PoolSettings.ChemicalProducts(21).ImageIndex = 5
        PoolSettings.ChemicalProducts(21).IsSolid = False
        PoolSettings.ChemicalProducts(21).MinConcentration = 10
        PoolSettings.ChemicalProducts(21).MaxConcentration = 40
        PoolSettings.ChemicalProducts(21).EquivRatio = 0.301
        PoolSettings.ChemicalProducts(22).Code = Utilities.GetLocalizedString("T0044")
        PoolSettings.ChemicalProducts(22).UnitIndex = 1
        PoolSettings.ChemicalProducts(22).UnitSingle = PoolSettings.DoseUnitNames(PoolSettings.ChemicalProducts(22).UnitIndex, 0)
        PoolSettings.ChemicalProducts(22).UnitPlural = PoolSettings.DoseUnitNames(PoolSettings.ChemicalProducts(22).UnitIndex, 1)
        PoolSettings.ChemicalProducts(22).DefaultReading = 1
        PoolSettings.ChemicalProducts(22).Purpose = "TAm"
        PoolSettings.ChemicalProducts(22).Sku = Utilities.GetLocalizedString("T0045")
        PoolSettings.ChemicalProducts(22).ImageIndex = 6
        PoolSettings.ChemicalProducts(22).IsSolid = False
        PoolSettings.ChemicalProducts(22).MinConcentration = 10
        PoolSettings.ChemicalProducts(22).MaxConcentration = 98
        PoolSettings.ChemicalProducts(22).EquivRatio = 0.409
        PoolSettings.ChemicalProducts(30).Code = Utilities.GetLocalizedString("T0046")
        PoolSettings.ChemicalProducts(30).UnitIndex = 2
        PoolSettings.ChemicalProducts(30).UnitSingle = PoolSettings.DoseUnitNames(PoolSettings.ChemicalProducts(30).UnitIndex, 0)
        PoolSettings.ChemicalProducts(30).UnitPlural = PoolSettings.DoseUnitNames(PoolSettings.ChemicalProducts(30).UnitIndex, 1)
        PoolSettings.ChemicalProducts(30).DefaultReading = 2
        PoolSettings.ChemicalProducts(30).Purpose = "TAp"
        PoolSettings.ChemicalProducts(30).Sku = Utilities.GetLocalizedString("T0047")
        PoolSettings.ChemicalProducts(30).ImageIndex = 3
        PoolSettings.ChemicalProducts(30).IsSolid = True
        PoolSettings.ChemicalProducts(30).MinConcentration = 0
        PoolSettings.ChemicalProducts(30).MaxConcentration = 0
        ' Entry 30 is the only product given a UnitCost here. The others keep the default value.
        PoolSettings.ChemicalProducts(30).UnitCost = 8.3
        PoolSettings.ChemicalProducts(30).EquivRatio = 1.0
        PoolSettings.ChemicalProducts(35).Code = Utilities.GetLocalizedString("T0048")
        PoolSettings.ChemicalProducts(35).UnitIndex = 4
        PoolSettings.ChemicalProducts(35).UnitSingle = PoolSettings.DoseUnitNames(PoolSettings.ChemicalProducts(35).UnitIndex, 0)
        PoolSettings.ChemicalProducts(35).UnitPlural = PoolSettings.DoseUnitNames(PoolSettings.ChemicalProducts(35).UnitIndex, 1)
        PoolSettings.ChemicalProducts(35).DefaultReading = 5
        PoolSettings.ChemicalProducts(35).Purpose = "CHp"
        PoolSettings.ChemicalProducts(35).Sku = Utilities.GetLocalizedString("T0049")
        PoolSettings.ChemicalProducts(35).ImageIndex = 7
        PoolSettings.ChemicalProducts(35).IsSolid = True
        PoolSettings.ChemicalProducts(35).MinConcentration = 0
        PoolSettings.ChemicalProducts(35).MaxConcentration = 0
        PoolSettings.ChemicalProducts(35).EquivRatio = 1.0
        PoolSettings.ChemicalProducts(36).Code = Utilities.GetLocalizedString("T0050")
        PoolSettings.ChemicalProducts(36).UnitIndex = 4
        PoolSettings.ChemicalProducts(36).UnitSingle = PoolSettings.DoseUnitNames(PoolSettings.ChemicalProducts(36).UnitIndex, 0)
        PoolSettings.ChemicalProducts(36).UnitPlural = PoolSettings.DoseUnitNames(PoolSettings.ChemicalProducts(36).UnitIndex, 1)
        PoolSettings.ChemicalProducts(36).DefaultReading = 5
        PoolSettings.ChemicalProducts(36).Purpose = "CHp"
        PoolSettings.ChemicalProducts(36).Sku = Utilities.GetLocalizedString("T0051")
        PoolSettings.ChemicalProducts(36).ImageIndex = 7
        PoolSettings.ChemicalProducts(36).IsSolid = True
        PoolSettings.ChemicalProducts(36).MinConcentration = 0
        PoolSettings.ChemicalProducts(36).MaxConcentration = 0
        PoolSettings.ChemicalProducts(36).EquivRatio = 1.3247
        PoolSettings.ChemicalProducts(40).Code = Utilities.GetLocalizedString("T0054")
        PoolSettings.ChemicalProducts(40).UnitIndex = 3
        PoolSettings.ChemicalProducts(40).UnitSingle = PoolSettings.DoseUnitNames(PoolSettings.ChemicalProducts(40).UnitIndex, 0)
        PoolSettings.ChemicalProducts(40).UnitPlural = PoolSettings.DoseUnitNames(PoolSettings.ChemicalProducts(40).UnitIndex, 1)
        PoolSettings.ChemicalProducts(40).DefaultReading = 3
        PoolSettings.ChemicalProducts(40).Purpose = "ICA"
        PoolSettings.ChemicalProducts(40).Sku = Utilities.GetLocalizedString("T0055")
        PoolSettings.ChemicalProducts(40).ImageIndex = 8
        PoolSettings.ChemicalProducts(40).IsSolid = True
        PoolSettings.ChemicalProducts(40).MinConcentration = 0
        PoolSettings.ChemicalProducts(40).MaxConcentration = 0
        PoolSettings.ChemicalProducts(40).EquivRatio = 1.0


        PoolSettings.CompanyName = Utilities.GetLocalizedString("X013")

        ' Three scans each find a product by its localized Code and take its MaxConcentration as a
        ' table size. They set PageNumber, which sizes ChlorineDoseTable; ChlorineDoseIndex, which
        ' sizes PhDoseTable; and PhDoseIndex, which sizes AlkalinityDoseTable. Exit For keeps the
        ' first match, and if no Code matches, the field keeps its earlier value.
        Dim i As Integer
        For i = 1 To PoolSettings.LastProductIndex
            If PoolSettings.ChemicalProducts(i).Code = Utilities.GetLocalizedString("T0056") Then
                PoolSettings.PageNumber = PoolSettings.ChemicalProducts(i).MaxConcentration
                Exit For
            End If
        Next i
        For i = 1 To PoolSettings.LastProductIndex
            If PoolSettings.ChemicalProducts(i).Code = Utilities.GetLocalizedString("T0057") Then
                PoolSettings.ChlorineDoseIndex = PoolSettings.ChemicalProducts(i).MaxConcentration
                Exit For
            End If
        Next i
        For i = 1 To PoolSettings.LastProductIndex
            If PoolSettings.ChemicalProducts(i).Code = Utilities.GetLocalizedString("T0058") Then
                PoolSettings.PhDoseIndex = PoolSettings.ChemicalProducts(i).MaxConcentration
                Exit For
            End If
        Next i
        ' The code box is centred on the form. For a form 800 wide and a box 200 wide, Left = 400
        ' - 100 = 300; CInt rounds odd half-pixel results.
        CodeTextBox.Left = CInt(Me.Width / 2 - CodeTextBox.Width / 2)

        ' The table is sized by PageNumber and filled at known points up to index 40, so
        ' PageNumber must be at least 40 or the last assignment throws. Index 0 isn't set here,
        ' and the zeros between known points are filled further down.
        ReDim PoolSettings.ChlorineDoseTable(PoolSettings.PageNumber)
        PoolSettings.ChlorineDoseTable(1) = 1.0032
        PoolSettings.ChlorineDoseTable(2) = 1.0082
        PoolSettings.ChlorineDoseTable(3) = 1.0132
        PoolSettings.ChlorineDoseTable(4) = 1.0181
        PoolSettings.ChlorineDoseTable(5) = 1.023
        PoolSettings.ChlorineDoseTable(10) = 1.0474
        PoolSettings.ChlorineDoseTable(15) = 1.0725
        PoolSettings.ChlorineDoseTable(20) = 1.098
        PoolSettings.ChlorineDoseTable(30) = 1.1493
        PoolSettings.ChlorineDoseTable(40) = 1.198

        ' This table is sized by ChlorineDoseIndex and set up to index 98, so that bound must be
        ' at least 98.
        ReDim PoolSettings.PhDoseTable(PoolSettings.ChlorineDoseIndex)
        PoolSettings.PhDoseTable(1) = 1.0054
        PoolSettings.PhDoseTable(2) = 1.0129
        PoolSettings.PhDoseTable(3) = 1.0198
        PoolSettings.PhDoseTable(4) = 1.0266
        PoolSettings.PhDoseTable(5) = 1.0334
        PoolSettings.PhDoseTable(10) = 1.0687
        PoolSettings.PhDoseTable(15) = 1.1048
        PoolSettings.PhDoseTable(20) = 1.143
        PoolSettings.PhDoseTable(30) = 1.2212
        PoolSettings.PhDoseTable(40) = 1.307
        PoolSettings.PhDoseTable(50) = 1.3989
        PoolSettings.PhDoseTable(60) = 1.5031
        PoolSettings.PhDoseTable(70) = 1.615
        PoolSettings.PhDoseTable(80) = 1.7323
        PoolSettings.PhDoseTable(85) = 1.7842
        PoolSettings.PhDoseTable(90) = 1.8197
        PoolSettings.PhDoseTable(95) = 1.8358
        PoolSettings.PhDoseTable(96) = 1.8604
        PoolSettings.PhDoseTable(97) = 1.8413
        PoolSettings.PhDoseTable(98) = 1.8411

        ' This table is sized by PhDoseIndex and set up to index 50, so that bound must be at
        ' least 50.
        ReDim PoolSettings.AlkalinityDoseTable(PoolSettings.PhDoseIndex)
        PoolSettings.AlkalinityDoseTable(1) = 1.0106
        PoolSettings.AlkalinityDoseTable(2) = 1.0219
        PoolSettings.AlkalinityDoseTable(3) = 1.0331
        PoolSettings.AlkalinityDoseTable(4) = 1.0443
        PoolSettings.AlkalinityDoseTable(5) = 1.0554
        PoolSettings.AlkalinityDoseTable(10) = 1.1111
        PoolSettings.AlkalinityDoseTable(15) = 1.1655
        PoolSettings.AlkalinityDoseTable(20) = 1.2219
        PoolSettings.AlkalinityDoseTable(30) = 1.3311
        PoolSettings.AlkalinityDoseTable(40) = 1.4339
        PoolSettings.AlkalinityDoseTable(50) = 1.529

        ' The gap scan records each run of zero entries. On a zero at i, the inner loop finds the
        ' next nonzero j, sets the run's end to j - 1 and moves i to j, so the scan resumes at j +
        ' 1. For ChlorineDoseTable, 6 to 9 lie between known 5 and 10 and form one run. A stored
        ' zero counts as a gap, so known points must be nonzero.
        Dim gapStarts(0) As Integer
        Dim gapEnds(0) As Integer
        Dim firstIndex As Integer
        Dim gapCount As Integer
        Dim j As Integer
        ' firstIndex goes from 0 to 1, so the scan starts at index 1. Index 0 isn't set here, and
        ' a run starting at 0 would need a neighbour at index -1.
        firstIndex += 1
        For i = firstIndex To PoolSettings.PageNumber
            If PoolSettings.ChlorineDoseTable(i) = 0 Then
                gapCount += 1
                ReDim Preserve gapStarts(gapCount)
                ReDim Preserve gapEnds(gapCount)
                gapStarts(gapCount) = i
                ' If no nonzero entry follows a run, its end stays 0 from ReDim Preserve. The fill
                ' loop then takes no steps for that run, and those entries stay zero.
                For j = i To PoolSettings.PageNumber
                    If PoolSettings.ChlorineDoseTable(j) <> 0 Then
                        gapEnds(gapCount) = j - 1
                        i = j
                        Exit For
                    End If
                Next
            End If
        Next
        ' Each run is filled from its known neighbours at start - 1 and end + 1. InterpolateLinear
        ' gets the step number within the run, both neighbour values, and a step count of run
        ' length plus one. For the run 6 to 9, it gets positions 1 to 4 with count 9 - 6 + 2 = 5.
        For i = 1 To gapCount
            Dim position As Integer
            position = 0
            For j = gapStarts(i) To gapEnds(i)
                position += 1
                PoolSettings.ChlorineDoseTable(j) = Utilities.InterpolateLinear(position, PoolSettings.ChlorineDoseTable(gapStarts(i) - 1), PoolSettings.ChlorineDoseTable(gapEnds(i) + 1), gapEnds(i) - gapStarts(i) + 2)
            Next j
        Next i

        ' The run arrays and counter are reset before each table. Without the reset, runs found
        ' for the previous table would be filled again with this table's values.
        firstIndex = 0
        gapCount = 0
        ReDim gapStarts(0)
        ReDim gapEnds(0)
        firstIndex += 1
        ' PhDoseTable is scanned with the same ChlorineDoseIndex that sized it, so the scan covers
        ' exactly its slots. Known points every 5 or 10 leave runs such as 86 to 89 between 85 and
        ' 90.
        For i = firstIndex To PoolSettings.ChlorineDoseIndex
            If PoolSettings.PhDoseTable(i) = 0 Then
                gapCount += 1
                ReDim Preserve gapStarts(gapCount)
                ReDim Preserve gapEnds(gapCount)
                gapStarts(gapCount) = i
                For j = i To PoolSettings.ChlorineDoseIndex
                    If PoolSettings.PhDoseTable(j) <> 0 Then
                        gapEnds(gapCount) = j - 1
                        i = j
                        Exit For
                    End If
                Next
            End If
        Next
        ' Runs in PhDoseTable are filled the same way. For example, the run 41 to 49 between 40
        ' and 50 gets positions 1 to 9 with count 49 - 41 + 2 = 10.
        For i = 1 To gapCount
            Dim position As Integer
            position = 0
            For j = gapStarts(i) To gapEnds(i)
                position += 1
                PoolSettings.PhDoseTable(j) = Utilities.InterpolateLinear(position, PoolSettings.PhDoseTable(gapStarts(i) - 1), PoolSettings.PhDoseTable(gapEnds(i) + 1), gapEnds(i) - gapStarts(i) + 2)
            Next j
        Next i

        ' AlkalinityDoseTable is scanned up to PhDoseIndex, the bound that sized it.
        firstIndex = 0
        gapCount = 0
        ReDim gapStarts(0)
        ReDim gapEnds(0)
        firstIndex += 1
        For i = firstIndex To PoolSettings.PhDoseIndex
            If PoolSettings.AlkalinityDoseTable(i) = 0 Then
                gapCount += 1
                ReDim Preserve gapStarts(gapCount)
                ReDim Preserve gapEnds(gapCount)
                gapStarts(gapCount) = i
                For j = i To PoolSettings.PhDoseIndex
                    If PoolSettings.AlkalinityDoseTable(j) <> 0 Then
                        gapEnds(gapCount) = j - 1
                        i = j
                        Exit For
                    End If
                Next
            End If
        Next
        ' The run 31 to 39 between known 30 and 50 gets positions 1 to 9 with count 10.
        For i = 1 To gapCount
            Dim position As Integer
            position = 0
            For j = gapStarts(i) To gapEnds(i)
                position += 1
                PoolSettings.AlkalinityDoseTable(j) = Utilities.InterpolateLinear(position, PoolSettings.AlkalinityDoseTable(gapStarts(i) - 1), PoolSettings.AlkalinityDoseTable(gapEnds(i) + 1), gapEnds(i) - gapStarts(i) + 2)
            Next j
        Next i

        ' ProductSummaries fills slots 1 to 15. Formula and Supplier are the singular and plural
        ' columns of DoseUnitNames at Position, so Position 1 gives "g" twice and Position 3 gives
        ' row 3's localized forms. Entries 1 to 4 use Position 1 and Stock 1, and entries 5 to 15
        ' use 3 and 3.
        PoolSettings.SummaryCount = 15
        ReDim PoolSettings.ProductSummaries(PoolSettings.SummaryCount)
        PoolSettings.ProductSummaries(1).Code = Utilities.GetLocalizedString("T0059")
        PoolSettings.ProductSummaries(1).Position = 1
        PoolSettings.ProductSummaries(1).Formula = PoolSettings.DoseUnitNames(PoolSettings.ProductSummaries(1).Position, 0)
        PoolSettings.ProductSummaries(1).Supplier = PoolSettings.DoseUnitNames(PoolSettings.ProductSummaries(1).Position, 1)
        PoolSettings.ProductSummaries(1).Stock = 1
        PoolSettings.ProductSummaries(1).Sku = Utilities.GetLocalizedString("T0060")
        PoolSettings.ProductSummaries(1).Quantity = 1
        PoolSettings.ProductSummaries(1).InStock = False
        PoolSettings.ProductSummaries(1).IsActive = False
        PoolSettings.ProductSummaries(1).IsFeatured = True
        PoolSettings.ProductSummaries(1).Rating = -1

        PoolSettings.ProductSummaries(2).Code = Utilities.GetLocalizedString("T0061")
        PoolSettings.ProductSummaries(2).Position = 1
        PoolSettings.ProductSummaries(2).Formula = PoolSettings.DoseUnitNames(PoolSettings.ProductSummaries(2).Position, 0)
        PoolSettings.ProductSummaries(2).Supplier = PoolSettings.DoseUnitNames(PoolSettings.ProductSummaries(2).Position, 1)
        PoolSettings.ProductSummaries(2).Stock = 1
        PoolSettings.ProductSummaries(2).Sku = Utilities.GetLocalizedString("T0062")
        PoolSettings.ProductSummaries(2).Quantity = 1
        PoolSettings.ProductSummaries(2).InStock = False
        PoolSettings.ProductSummaries(2).IsActive = False
        PoolSettings.ProductSummaries(2).IsFeatured = True
        PoolSettings.ProductSummaries(2).Rating = 15

        PoolSettings.ProductSummaries(3).Code = Utilities.GetLocalizedString("T0063")
        PoolSettings.ProductSummaries(3).Position = 1
        PoolSettings.ProductSummaries(3).Formula = PoolSettings.DoseUnitNames(PoolSettings.ProductSummaries(3).Position, 0)
        PoolSettings.ProductSummaries(3).Supplier = PoolSettings.DoseUnitNames(PoolSettings.ProductSummaries(3).Position, 1)
        PoolSettings.ProductSummaries(3).Stock = 1
        PoolSettings.ProductSummaries(3).Sku = Utilities.GetLocalizedString("T0064")
        PoolSettings.ProductSummaries(3).Quantity = 1
        PoolSettings.ProductSummaries(3).InStock = False
        PoolSettings.ProductSummaries(3).IsActive = False
        PoolSettings.ProductSummaries(3).IsFeatured = True
        PoolSettings.ProductSummaries(3).Rating = 12

        PoolSettings.ProductSummaries(4).Code = Utilities.GetLocalizedString("T0065")
        PoolSettings.ProductSummaries(4).Position = 1
        PoolSettings.ProductSummaries(4).Formula = PoolSettings.DoseUnitNames(PoolSettings.ProductSummaries(4).Position, 0)
        PoolSettings.ProductSummaries(4).Supplier = PoolSettings.DoseUnitNames(PoolSettings.ProductSummaries(4).Position, 1)
        PoolSettings.ProductSummaries(4).Stock = 1
        PoolSettings.ProductSummaries(4).Sku = Utilities.GetLocalizedString("T0066")
        PoolSettings.ProductSummaries(4).Quantity = 1
        PoolSettings.ProductSummaries(4).InStock = False
        PoolSettings.ProductSummaries(4).IsFeatured = True
        PoolSettings.ProductSummaries(4).Rating = 10

        PoolSettings.ProductSummaries(5).Code = Utilities.GetLocalizedString("T0067")
        PoolSettings.ProductSummaries(5).Position = 3
        PoolSettings.ProductSummaries(5).Formula = PoolSettings.DoseUnitNames(PoolSettings.ProductSummaries(5).Position, 0)
        PoolSettings.ProductSummaries(5).Supplier = PoolSettings.DoseUnitNames(PoolSettings.ProductSummaries(5).Position, 1)
        PoolSettings.ProductSummaries(5).Stock = 3
        ' Some Sku texts join two localized strings with SpaceText between them.
        PoolSettings.ProductSummaries(5).Sku = Utilities.GetLocalizedString("T0068") & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0069")
        PoolSettings.ProductSummaries(5).Quantity = 1
        PoolSettings.ProductSummaries(5).InStock = True
        PoolSettings.ProductSummaries(5).IsActive = False
        PoolSettings.ProductSummaries(5).IsFeatured = True
        PoolSettings.ProductSummaries(5).Rating = -1
        PoolSettings.ProductSummaries(6).Code = Utilities.GetLocalizedString("T0070")
        PoolSettings.ProductSummaries(6).Position = 3
        PoolSettings.ProductSummaries(6).Formula = PoolSettings.DoseUnitNames(PoolSettings.ProductSummaries(6).Position, 0)
        PoolSettings.ProductSummaries(6).Supplier = PoolSettings.DoseUnitNames(PoolSettings.ProductSummaries(6).Position, 1)
        PoolSettings.ProductSummaries(6).Stock = 3
        PoolSettings.ProductSummaries(6).Sku = Utilities.GetLocalizedString("T0071") & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0072")
        PoolSettings.ProductSummaries(6).Quantity = 1
        PoolSettings.ProductSummaries(6).InStock = True
        PoolSettings.ProductSummaries(6).IsActive = False
        PoolSettings.ProductSummaries(6).IsFeatured = True
        PoolSettings.ProductSummaries(6).Rating = 67
        PoolSettings.ProductSummaries(7).Code = Utilities.GetLocalizedString("T0073")
        PoolSettings.ProductSummaries(7).Position = 3
        PoolSettings.ProductSummaries(7).Formula = PoolSettings.DoseUnitNames(PoolSettings.ProductSummaries(7).Position, 0)
        PoolSettings.ProductSummaries(7).Supplier = PoolSettings.DoseUnitNames(PoolSettings.ProductSummaries(7).Position, 1)
        PoolSettings.ProductSummaries(7).Stock = 3
        PoolSettings.ProductSummaries(7).Sku = Utilities.GetLocalizedString("T0074") & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0075")
        PoolSettings.ProductSummaries(7).Quantity = 1
        PoolSettings.ProductSummaries(7).InStock = True
        PoolSettings.ProductSummaries(7).IsActive = False
        PoolSettings.ProductSummaries(7).IsFeatured = True
        PoolSettings.ProductSummaries(7).Rating = 73
        PoolSettings.ProductSummaries(8).Code = Utilities.GetLocalizedString("T0076")
        PoolSettings.ProductSummaries(8).Position = 3
        PoolSettings.ProductSummaries(8).Formula = PoolSettings.DoseUnitNames(PoolSettings.ProductSummaries(8).Position, 0)
        PoolSettings.ProductSummaries(8).Supplier = PoolSettings.DoseUnitNames(PoolSettings.ProductSummaries(8).Position, 1)
        PoolSettings.ProductSummaries(8).Stock = 3
        PoolSettings.ProductSummaries(8).Sku = Utilities.GetLocalizedString("T0077") & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0078")
        PoolSettings.ProductSummaries(8).Quantity = 1
        PoolSettings.ProductSummaries(8).InStock = True
        PoolSettings.ProductSummaries(8).IsActive = False
        PoolSettings.ProductSummaries(8).IsFeatured = True
        PoolSettings.ProductSummaries(8).Rating = 76
        PoolSettings.ProductSummaries(9).Code = Utilities.GetLocalizedString("T0079")
        PoolSettings.ProductSummaries(9).Position = 3
        PoolSettings.ProductSummaries(9).Formula = PoolSettings.DoseUnitNames(PoolSettings.ProductSummaries(9).Position, 0)
        PoolSettings.ProductSummaries(9).Supplier = PoolSettings.DoseUnitNames(PoolSettings.ProductSummaries(9).Position, 1)
        PoolSettings.ProductSummaries(9).Stock = 3
        PoolSettings.ProductSummaries(9).Sku = Utilities.GetLocalizedString("T0080")
        PoolSettings.ProductSummaries(9).Quantity = 1
        PoolSettings.ProductSummaries(9).InStock = True
        PoolSettings.ProductSummaries(9).IsActive = False
        PoolSettings.ProductSummaries(9).IsFeatured = True
        PoolSettings.ProductSummaries(9).Rating = -1
        PoolSettings.ProductSummaries(10).Code = Utilities.GetLocalizedString("T0081")
        PoolSettings.ProductSummaries(10).Position = 3
        PoolSettings.ProductSummaries(10).Formula = PoolSettings.DoseUnitNames(PoolSettings.ProductSummaries(10).Position, 0)
        PoolSettings.ProductSummaries(10).Supplier = PoolSettings.DoseUnitNames(PoolSettings.ProductSummaries(10).Position, 1)
        PoolSettings.ProductSummaries(10).Stock = 3
        PoolSettings.ProductSummaries(10).Sku = Utilities.GetLocalizedString("T0082")
        PoolSettings.ProductSummaries(10).Quantity = 1
        PoolSettings.ProductSummaries(10).InStock = True
        PoolSettings.ProductSummaries(10).IsActive = False
        PoolSettings.ProductSummaries(10).IsFeatured = True
        PoolSettings.ProductSummaries(10).Rating = 35
        PoolSettings.ProductSummaries(11).Code = Utilities.GetLocalizedString("T0083")
        PoolSettings.ProductSummaries(11).Position = 3
        PoolSettings.ProductSummaries(11).Formula = PoolSettings.DoseUnitNames(PoolSettings.ProductSummaries(11).Position, 0)
        PoolSettings.ProductSummaries(11).Supplier = PoolSettings.DoseUnitNames(PoolSettings.ProductSummaries(11).Position, 1)
        PoolSettings.ProductSummaries(11).Stock = 3
        PoolSettings.ProductSummaries(11).Sku = Utilities.GetLocalizedString("T0084") & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0085")
        PoolSettings.ProductSummaries(11).Quantity = 1
        PoolSettings.ProductSummaries(11).InStock = True
        ' Entries 11 to 15 set IsActive True. The earlier entries that set IsActive use False.
        PoolSettings.ProductSummaries(11).IsActive = True
        PoolSettings.ProductSummaries(11).IsFeatured = True
        PoolSettings.ProductSummaries(11).Rating = -1
        PoolSettings.ProductSummaries(12).Code = Utilities.GetLocalizedString("T0086")
        PoolSettings.ProductSummaries(12).Position = 3
        PoolSettings.ProductSummaries(12).Formula = PoolSettings.DoseUnitNames(PoolSettings.ProductSummaries(12).Position, 0)
        PoolSettings.ProductSummaries(12).Supplier = PoolSettings.DoseUnitNames(PoolSettings.ProductSummaries(12).Position, 1)
        PoolSettings.ProductSummaries(12).Stock = 3
        PoolSettings.ProductSummaries(12).Sku = Utilities.GetLocalizedString("T0087") & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0088")
        PoolSettings.ProductSummaries(12).Quantity = 1
        PoolSettings.ProductSummaries(12).InStock = True
        PoolSettings.ProductSummaries(12).IsActive = True
        PoolSettings.ProductSummaries(12).IsFeatured = True
        PoolSettings.ProductSummaries(12).Rating = 56
        PoolSettings.ProductSummaries(13).Code = Utilities.GetLocalizedString("T0089")
        PoolSettings.ProductSummaries(13).Position = 3
        PoolSettings.ProductSummaries(13).Formula = PoolSettings.DoseUnitNames(PoolSettings.ProductSummaries(13).Position, 0)
        PoolSettings.ProductSummaries(13).Supplier = PoolSettings.DoseUnitNames(PoolSettings.ProductSummaries(13).Position, 1)
        PoolSettings.ProductSummaries(13).Stock = 3
        PoolSettings.ProductSummaries(13).Sku = Utilities.GetLocalizedString("T0090")
        PoolSettings.ProductSummaries(13).Quantity = 1
        PoolSettings.ProductSummaries(13).InStock = True
        PoolSettings.ProductSummaries(13).IsActive = True
        PoolSettings.ProductSummaries(13).IsFeatured = True
        PoolSettings.ProductSummaries(13).Rating = -1
        PoolSettings.ProductSummaries(14).Code = Utilities.GetLocalizedString("T0091")
        PoolSettings.ProductSummaries(14).Position = 3
        PoolSettings.ProductSummaries(14).Formula = PoolSettings.DoseUnitNames(PoolSettings.ProductSummaries(14).Position, 0)
        PoolSettings.ProductSummaries(14).Supplier = PoolSettings.DoseUnitNames(PoolSettings.ProductSummaries(14).Position, 1)
        PoolSettings.ProductSummaries(14).Stock = 3
        PoolSettings.ProductSummaries(14).Sku = Utilities.GetLocalizedString("T0092")
        PoolSettings.ProductSummaries(14).Quantity = 1
        PoolSettings.ProductSummaries(14).InStock = True
        PoolSettings.ProductSummaries(14).IsActive = True
        PoolSettings.ProductSummaries(14).IsFeatured = True
        PoolSettings.ProductSummaries(14).Rating = 62
        PoolSettings.ProductSummaries(15).Code = Utilities.GetLocalizedString("T0093")
        PoolSettings.ProductSummaries(15).Position = 3
        PoolSettings.ProductSummaries(15).Formula = PoolSettings.DoseUnitNames(PoolSettings.ProductSummaries(15).Position, 0)
        PoolSettings.ProductSummaries(15).Supplier = PoolSettings.DoseUnitNames(PoolSettings.ProductSummaries(15).Position, 1)
        PoolSettings.ProductSummaries(15).Stock = 3
        PoolSettings.ProductSummaries(15).Sku = Utilities.GetLocalizedString("T0094") & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0095")
        PoolSettings.ProductSummaries(15).Quantity = 1
        PoolSettings.ProductSummaries(15).InStock = True
        PoolSettings.ProductSummaries(15).IsActive = True
        PoolSettings.ProductSummaries(15).IsFeatured = True
        PoolSettings.ProductSummaries(15).Rating = -1

        ' HardnessDoseTable has slots 0 to 150 and known points at 1, 10, 25, 50, 100, 120 and
        ' 150. The scan starts at 1, so the run 2 to 9 gets count 9 - 2 + 2 = 9, and the run 101
        ' to 119 gets count 20.
        PoolSettings.AlkalinityDoseIndex = 150
        ReDim PoolSettings.HardnessDoseTable(PoolSettings.AlkalinityDoseIndex)
        PoolSettings.HardnessDoseTable(1) = 1.000
        PoolSettings.HardnessDoseTable(10) = 1.014
        PoolSettings.HardnessDoseTable(25) = 1.035
        PoolSettings.HardnessDoseTable(50) = 1.07
        PoolSettings.HardnessDoseTable(100) = 1.14
        PoolSettings.HardnessDoseTable(120) = 1.168
        PoolSettings.HardnessDoseTable(150) = 1.21
        firstIndex = 0
        gapCount = 0
        ReDim gapStarts(0)
        ReDim gapEnds(0)
        firstIndex += 1
        For i = firstIndex To PoolSettings.AlkalinityDoseIndex
            If PoolSettings.HardnessDoseTable(i) = 0 Then
                gapCount += 1
                ReDim Preserve gapStarts(gapCount)
                ReDim Preserve gapEnds(gapCount)
                gapStarts(gapCount) = i
                For j = i To PoolSettings.AlkalinityDoseIndex
                    If PoolSettings.HardnessDoseTable(j) <> 0 Then
                        gapEnds(gapCount) = j - 1
                        i = j
                        Exit For
                    End If
                Next
            End If
        Next
        For i = 1 To gapCount
            Dim position As Integer
            position = 0
            For j = gapStarts(i) To gapEnds(i)
                position += 1
                PoolSettings.HardnessDoseTable(j) = Utilities.InterpolateLinear(position, PoolSettings.HardnessDoseTable(gapStarts(i) - 1), PoolSettings.HardnessDoseTable(gapEnds(i) + 1), gapEnds(i) - gapStarts(i) + 2)
            Next j
        Next i

        ' The DosageSet tables are scanned from index 0, so each one sets index 0 to a nonzero
        ' value. The 0.00000001 here keeps slot 0 from counting as a gap, which would need a
        ' neighbour at index -1.
        ReDim PoolSettings.DosageSet.TemperatureFactor(53)
        PoolSettings.DosageSet.TemperatureFactor(0) = 0.00000001
        PoolSettings.DosageSet.TemperatureFactor(3) = 0.1
        PoolSettings.DosageSet.TemperatureFactor(8) = 0.2
        PoolSettings.DosageSet.TemperatureFactor(12) = 0.3
        PoolSettings.DosageSet.TemperatureFactor(16) = 0.4
        PoolSettings.DosageSet.TemperatureFactor(19) = 0.5
        PoolSettings.DosageSet.TemperatureFactor(24) = 0.6
        PoolSettings.DosageSet.TemperatureFactor(29) = 0.7
        PoolSettings.DosageSet.TemperatureFactor(34) = 0.8
        PoolSettings.DosageSet.TemperatureFactor(41) = 0.9
        PoolSettings.DosageSet.TemperatureFactor(53) = 1

        ' CalciumFactor has slots 0 to 1000 and 13 known points. For example, the run 1 to 19
        ' between 0 and 20 gets count 20, and the run 801 to 999 gets count 200.
        ReDim PoolSettings.DosageSet.CalciumFactor(1000)
        PoolSettings.DosageSet.CalciumFactor(0) = 0.3
        PoolSettings.DosageSet.CalciumFactor(20) = 1
        PoolSettings.DosageSet.CalciumFactor(50) = 1.3
        PoolSettings.DosageSet.CalciumFactor(75) = 1.5
        PoolSettings.DosageSet.CalciumFactor(100) = 1.6
        PoolSettings.DosageSet.CalciumFactor(150) = 1.8
        PoolSettings.DosageSet.CalciumFactor(200) = 1.9
        PoolSettings.DosageSet.CalciumFactor(250) = 2
        PoolSettings.DosageSet.CalciumFactor(300) = 2.1
        PoolSettings.DosageSet.CalciumFactor(400) = 2.2
        PoolSettings.DosageSet.CalciumFactor(600) = 2.35
        PoolSettings.DosageSet.CalciumFactor(800) = 2.5
        PoolSettings.DosageSet.CalciumFactor(1000) = 2.6

        ' Slots 0 and 5 both hold 0.7, so the run 1 to 4 is filled from equal neighbours, with
        ' count 5. The run 401 to 799 gets count 400.
        ReDim PoolSettings.DosageSet.AlkalinityFactor(800)
        PoolSettings.DosageSet.AlkalinityFactor(0) = 0.7
        PoolSettings.DosageSet.AlkalinityFactor(5) = 0.7
        PoolSettings.DosageSet.AlkalinityFactor(25) = 1.4
        PoolSettings.DosageSet.AlkalinityFactor(50) = 1.7
        PoolSettings.DosageSet.AlkalinityFactor(75) = 1.9
        PoolSettings.DosageSet.AlkalinityFactor(100) = 2
        PoolSettings.DosageSet.AlkalinityFactor(125) = 2.1
        PoolSettings.DosageSet.AlkalinityFactor(150) = 2.2
        PoolSettings.DosageSet.AlkalinityFactor(200) = 2.3
        PoolSettings.DosageSet.AlkalinityFactor(300) = 2.5
        PoolSettings.DosageSet.AlkalinityFactor(400) = 2.6
        PoolSettings.DosageSet.AlkalinityFactor(800) = 2.9

        ' TdsFactor has known points every 100. Each run between them is 99 entries long with
        ' count 100.
        ReDim PoolSettings.DosageSet.TdsFactor(1200)
        PoolSettings.DosageSet.TdsFactor(0) = 12
        PoolSettings.DosageSet.TdsFactor(100) = 12.1
        PoolSettings.DosageSet.TdsFactor(200) = 12.2
        PoolSettings.DosageSet.TdsFactor(300) = 12.25
        PoolSettings.DosageSet.TdsFactor(400) = 12.3
        PoolSettings.DosageSet.TdsFactor(500) = 12.35
        PoolSettings.DosageSet.TdsFactor(600) = 12.4
        PoolSettings.DosageSet.TdsFactor(700) = 12.42
        PoolSettings.DosageSet.TdsFactor(800) = 12.44
        PoolSettings.DosageSet.TdsFactor(900) = 12.45
        PoolSettings.DosageSet.TdsFactor(1000) = 12.46
        PoolSettings.DosageSet.TdsFactor(1100) = 12.47
        PoolSettings.DosageSet.TdsFactor(1200) = 12.48

        ' Slots 0, 50 and 60 hold tiny nonzero values rather than zero, because a stored zero
        ' would be taken as a gap and overwritten. The run 1 to 49 gets count 50, and the run 61
        ' to 64 gets count 5.
        ReDim PoolSettings.DosageSet.CyanuricCorrectionFactor(90)
        PoolSettings.DosageSet.CyanuricCorrectionFactor(0) = 0.00000001
        PoolSettings.DosageSet.CyanuricCorrectionFactor(50) = 0.00000001
        PoolSettings.DosageSet.CyanuricCorrectionFactor(60) = 0.0000001
        PoolSettings.DosageSet.CyanuricCorrectionFactor(65) = 0.11
        PoolSettings.DosageSet.CyanuricCorrectionFactor(70) = 0.22
        PoolSettings.DosageSet.CyanuricCorrectionFactor(72) = 0.26
        PoolSettings.DosageSet.CyanuricCorrectionFactor(74) = 0.3
        PoolSettings.DosageSet.CyanuricCorrectionFactor(76) = 0.33
        PoolSettings.DosageSet.CyanuricCorrectionFactor(78) = 0.35
        PoolSettings.DosageSet.CyanuricCorrectionFactor(80) = 0.36
        PoolSettings.DosageSet.CyanuricCorrectionFactor(85) = 0.38
        PoolSettings.DosageSet.CyanuricCorrectionFactor(90) = 0.39


        ' Cyanuric has slots 0 to 300. The run 1 to 4 between 0 and 5 gets count 5, and the run
        ' 201 to 299 gets count 100.
        ReDim PoolSettings.DosageSet.Cyanuric(300)
        PoolSettings.DosageSet.Cyanuric(0) = 0.00000001
        PoolSettings.DosageSet.Cyanuric(5) = 0.1
        PoolSettings.DosageSet.Cyanuric(10) = 0.25
        PoolSettings.DosageSet.Cyanuric(20) = 0.35
        PoolSettings.DosageSet.Cyanuric(30) = 0.57
        PoolSettings.DosageSet.Cyanuric(50) = 0.74
        PoolSettings.DosageSet.Cyanuric(70) = 0.81
        PoolSettings.DosageSet.Cyanuric(90) = 0.86
        PoolSettings.DosageSet.Cyanuric(100) = 0.88
        PoolSettings.DosageSet.Cyanuric(130) = 0.9
        PoolSettings.DosageSet.Cyanuric(150) = 0.91
        PoolSettings.DosageSet.Cyanuric(200) = 0.92
        PoolSettings.DosageSet.Cyanuric(300) = 0.93

        ' This uses the same scan and fill as the earlier tables, but firstIndex stays 0, so the
        ' scan starts at index 0. The fixed bound 53 matches the ReDim above. Known 0 and 3 give
        ' the run 1 to 2 with count 3, and 3 and 8 give the run 4 to 7 with count 5.
        firstIndex = 0
        gapCount = 0
        ReDim gapStarts(0)
        ReDim gapEnds(0)
        For i = firstIndex To 53
            If PoolSettings.DosageSet.TemperatureFactor(i) = 0 Then
                gapCount += 1
                ReDim Preserve gapStarts(gapCount)
                ReDim Preserve gapEnds(gapCount)
                gapStarts(gapCount) = i
                For j = i To 53
                    If PoolSettings.DosageSet.TemperatureFactor(j) <> 0 Then
                        gapEnds(gapCount) = j - 1
                        i = j
                        Exit For
                    End If
                Next
            End If
        Next
        ' The fill passes positions 1 and 2 for the run 1 to 2, with TemperatureFactor(0) and
        ' TemperatureFactor(3) as its neighbours.
        For i = 1 To gapCount
            Dim position As Integer
            position = 0
            For j = gapStarts(i) To gapEnds(i)
                position += 1
                PoolSettings.DosageSet.TemperatureFactor(j) = Utilities.InterpolateLinear(position, PoolSettings.DosageSet.TemperatureFactor(gapStarts(i) - 1), PoolSettings.DosageSet.TemperatureFactor(gapEnds(i) + 1), gapEnds(i) - gapStarts(i) + 2)
            Next j
        Next i

        ' The fixed bound 1000 must match the ReDim of CalciumFactor. A larger bound would index
        ' past its end.
        firstIndex = 0
        gapCount = 0
        ReDim gapStarts(0)
        ReDim gapEnds(0)
        For i = firstIndex To 1000
            If PoolSettings.DosageSet.CalciumFactor(i) = 0 Then
                gapCount += 1
                ReDim Preserve gapStarts(gapCount)
                ReDim Preserve gapEnds(gapCount)
                gapStarts(gapCount) = i
                For j = i To 1000
                    If PoolSettings.DosageSet.CalciumFactor(j) <> 0 Then
                        gapEnds(gapCount) = j - 1
                        i = j
                        Exit For
                    End If
                Next
            End If
        Next
        For i = 1 To gapCount
            Dim position As Integer
            position = 0
            For j = gapStarts(i) To gapEnds(i)
                position += 1
                PoolSettings.DosageSet.CalciumFactor(j) = Utilities.InterpolateLinear(position, PoolSettings.DosageSet.CalciumFactor(gapStarts(i) - 1), PoolSettings.DosageSet.CalciumFactor(gapEnds(i) + 1), gapEnds(i) - gapStarts(i) + 2)
            Next j
        Next i

        ' AlkalinityFactor is scanned from 0 to 800, the bound of its ReDim.
        firstIndex = 0
        gapCount = 0
        ReDim gapStarts(0)
        ReDim gapEnds(0)
        For i = firstIndex To 800
            If PoolSettings.DosageSet.AlkalinityFactor(i) = 0 Then
                gapCount += 1
                ReDim Preserve gapStarts(gapCount)
                ReDim Preserve gapEnds(gapCount)
                gapStarts(gapCount) = i
                For j = i To 800
                    If PoolSettings.DosageSet.AlkalinityFactor(j) <> 0 Then
                        gapEnds(gapCount) = j - 1
                        i = j
                        Exit For
                    End If
                Next
            End If
        Next
        For i = 1 To gapCount
            Dim position As Integer
            position = 0
            For j = gapStarts(i) To gapEnds(i)
                position += 1
                PoolSettings.DosageSet.AlkalinityFactor(j) = Utilities.InterpolateLinear(position, PoolSettings.DosageSet.AlkalinityFactor(gapStarts(i) - 1), PoolSettings.DosageSet.AlkalinityFactor(gapEnds(i) + 1), gapEnds(i) - gapStarts(i) + 2)
            Next j
        Next i

        ' TdsFactor is scanned to 1200, its upper bound. The runs found are 1 to 99, 101 to 199,
        ' and so on.
        firstIndex = 0
        gapCount = 0
        ReDim gapStarts(0)
        ReDim gapEnds(0)
        For i = firstIndex To 1200
            If PoolSettings.DosageSet.TdsFactor(i) = 0 Then
                gapCount += 1
                ReDim Preserve gapStarts(gapCount)
                ReDim Preserve gapEnds(gapCount)
                gapStarts(gapCount) = i
                For j = i To 1200
                    If PoolSettings.DosageSet.TdsFactor(j) <> 0 Then
                        gapEnds(gapCount) = j - 1
                        i = j
                        Exit For
                    End If
                Next
            End If
        Next
        For i = 1 To gapCount
            Dim position As Integer
            position = 0
            For j = gapStarts(i) To gapEnds(i)
                position += 1
                PoolSettings.DosageSet.TdsFactor(j) = Utilities.InterpolateLinear(position, PoolSettings.DosageSet.TdsFactor(gapStarts(i) - 1), PoolSettings.DosageSet.TdsFactor(gapEnds(i) + 1), gapEnds(i) - gapStarts(i) + 2)
            Next j
        Next i

        ' CyanuricCorrectionFactor is scanned to 90. Slot 0 already holds a tiny value, so the
        ' scan finds no run at 0.
        firstIndex = 0
        gapCount = 0
        ReDim gapStarts(0)
        ReDim gapEnds(0)
        For i = firstIndex To 90
            If PoolSettings.DosageSet.CyanuricCorrectionFactor(i) = 0 Then
                gapCount += 1
                ReDim Preserve gapStarts(gapCount)
                ReDim Preserve gapEnds(gapCount)
                gapStarts(gapCount) = i
                For j = i To 90
                    If PoolSettings.DosageSet.CyanuricCorrectionFactor(j) <> 0 Then
                        gapEnds(gapCount) = j - 1
                        i = j
                        Exit For
                    End If
                Next
            End If
        Next
        For i = 1 To gapCount
            Dim position As Integer
            position = 0
            For j = gapStarts(i) To gapEnds(i)
                position += 1
                PoolSettings.DosageSet.CyanuricCorrectionFactor(j) = Utilities.InterpolateLinear(position, PoolSettings.DosageSet.CyanuricCorrectionFactor(gapStarts(i) - 1), PoolSettings.DosageSet.CyanuricCorrectionFactor(gapEnds(i) + 1), gapEnds(i) - gapStarts(i) + 2)
            Next j
        Next i

        ' Cyanuric is scanned to 300. The known point at 300 closes the last run, so no run is
        ' left with an end of 0.
        firstIndex = 0
        gapCount = 0
        ReDim gapStarts(0)
        ReDim gapEnds(0)
        For i = firstIndex To 300
            If PoolSettings.DosageSet.Cyanuric(i) = 0 Then
                gapCount += 1
                ReDim Preserve gapStarts(gapCount)
                ReDim Preserve gapEnds(gapCount)
                gapStarts(gapCount) = i
                For j = i To 300
                    If PoolSettings.DosageSet.Cyanuric(j) <> 0 Then
                        gapEnds(gapCount) = j - 1
                        i = j
                        Exit For
                    End If
                Next
            End If
        Next
        For i = 1 To gapCount
            Dim position As Integer
            position = 0
            For j = gapStarts(i) To gapEnds(i)
                position += 1
                PoolSettings.DosageSet.Cyanuric(j) = Utilities.InterpolateLinear(position, PoolSettings.DosageSet.Cyanuric(gapStarts(i) - 1), PoolSettings.DosageSet.Cyanuric(gapEnds(i) + 1), gapEnds(i) - gapStarts(i) + 2)
            Next j
        Next i

        ' Record 1 of file 1, 160 bytes long, holds the per-group counts. They size CatalogStore
        ' here and give LoadAndConvertEntries its record offsets in file 5. If the open or read
        ' throws, the counters now in memory are written as record 1.
        Try
            Dim counterPath As String = Application.StartupPath & "\" & PoolSettings.ResourceName01
            FileOpen(1, counterPath, OpenMode.Random, , , 160)
            FileGet(1, PoolSettings.CurrentCounters, 1)
        Catch ex As Exception
            FilePut(1, PoolSettings.CurrentCounters, 1)
        End Try

        ' Files 2 and 3 are opened with 44- and 210-byte records and left open. This method
        ' doesn't read them.
        Dim path05 As String = Application.StartupPath & "\" & PoolSettings.ResourceName05
        FileOpen(2, path05, OpenMode.Random, , , 44)

        Dim path04 As String = Application.StartupPath & "\" & PoolSettings.ResourceName04
        FileOpen(3, path04, OpenMode.Random, , , 210)
        ' Each group array is sized to its count, so entries 1 to count can be filled and index 0
        ' stays default. The same layout is used by the catalog in LoadAndConvertEntries.
        ReDim PoolSettings.CatalogStore.PhReducers(PoolSettings.CurrentCounters.PhReducerCount)
        ReDim PoolSettings.CatalogStore.PhIncreasers(PoolSettings.CurrentCounters.PhIncreaserCount)
        ReDim PoolSettings.CatalogStore.AlkalinityReducers(PoolSettings.CurrentCounters.AlkalinityReducerCount)
        ReDim PoolSettings.CatalogStore.AlkalinityIncreasers(PoolSettings.CurrentCounters.AlkalinityIncreaserCount)
        ReDim PoolSettings.CatalogStore.CalciumIncreasers(PoolSettings.CurrentCounters.CalciumIncreaserCount)
        ReDim PoolSettings.CatalogStore.CyanuricIncreasers(PoolSettings.CurrentCounters.CyanuricIncreaserCount)

        ' The catalog is file 5, with 400-byte records. FileGet with record number -1 reads the
        ' next record, so the six loops read the file in one pass in block order: PhReducers,
        ' PhIncreasers, AlkalinityReducers, AlkalinityIncreasers, CalciumIncreasers,
        ' CyanuricIncreasers. A throw stops the remaining reads, and unread entries keep default
        ' values. File 5 stays open for LoadAndConvertEntries.
        Dim catalogPath As String = Application.StartupPath & "\" & PoolSettings.ResourceName09
        Try
            FileOpen(5, catalogPath, OpenMode.Random, , , 400)
            For intpHm As Integer = 1 To PoolSettings.CurrentCounters.PhReducerCount
                FileGet(5, PoolSettings.CatalogStore.PhReducers(intpHm), -1)
            Next intpHm
            For intpHp As Integer = 1 To PoolSettings.CurrentCounters.PhIncreaserCount
                FileGet(5, PoolSettings.CatalogStore.PhIncreasers(intpHp), -1)
            Next intpHp
            For intTAm As Integer = 1 To PoolSettings.CurrentCounters.AlkalinityReducerCount
                FileGet(5, PoolSettings.CatalogStore.AlkalinityReducers(intTAm), -1)
            Next intTAm
            For intTAp As Integer = 1 To PoolSettings.CurrentCounters.AlkalinityIncreaserCount
                FileGet(5, PoolSettings.CatalogStore.AlkalinityIncreasers(intTAp), -1)
            Next intTAp
            For intCHp As Integer = 1 To PoolSettings.CurrentCounters.CalciumIncreaserCount
                FileGet(5, PoolSettings.CatalogStore.CalciumIncreasers(intCHp), -1)
            Next intCHp
            For intICA As Integer = 1 To PoolSettings.CurrentCounters.CyanuricIncreaserCount
                FileGet(5, PoolSettings.CatalogStore.CyanuricIncreasers(intICA), -1)
            Next intICA
        Catch
        End Try

        ' The options file uses 1700-byte records, with the whole CurrentOptions structure in
        ' record 1.
        Dim optionsPath As String = Application.StartupPath & "\" & PoolSettings.ResourceName15

        ' ColumnWidths is sized before the branch, so the defaults loop has its 16 slots 0 to 15.
        ReDim PoolSettings.CurrentOptions.ColumnWidths(15)

        ' If the file is absent, every option gets a default and is written as record 1 of a new
        ' file. Otherwise record 1 is read, and if that fails, CurrentOptions keeps only the
        ' values it already had.
        If System.IO.File.Exists(optionsPath) = False Then

            ' Every column width starts at &HFFFFFF, which is 16777215.
            For i = 0 To 15
                PoolSettings.CurrentOptions.ColumnWidths(i) = &HFFFFFF
            Next i
            PoolSettings.CurrentOptions.ShowColumns = False
            PoolSettings.CurrentOptions.WeightUnits = PoolSettings.WeightUnit.gram_1
            PoolSettings.CurrentOptions.ShowHeading = True
            ' HeadingIndent receives the ARGB integer of Color.DarkBlue.
            PoolSettings.CurrentOptions.HeadingIndent = Color.DarkBlue.ToArgb

            ' The font settings come in pairs of a family name and a size, here "Arial" and 10.
            ' The same pair is repeated for Footer, Subtitle, Suffix, Reference, Version, Category
            ' and Note.
            PoolSettings.CurrentOptions.Heading = "Arial"
            PoolSettings.CurrentOptions.HeadingSize = 10

            ' Company is the only ColorFlags entry set True.
            PoolSettings.CurrentOptions.ColorFlags.Company = True
            PoolSettings.CurrentOptions.ColorFlags.Slogan = False
            PoolSettings.CurrentOptions.ColorFlags.Street = False
            PoolSettings.CurrentOptions.ColorFlags.City = False
            PoolSettings.CurrentOptions.ColorFlags.State = False
            PoolSettings.CurrentOptions.ColorFlags.Country = False
            PoolSettings.CurrentOptions.ColorFlags.Phone = False
            PoolSettings.CurrentOptions.ColorFlags.CellPhone = False
            PoolSettings.CurrentOptions.ColorFlags.Fax = False
            PoolSettings.CurrentOptions.ColorFlags.eMail = False
            PoolSettings.CurrentOptions.ColorFlags.WebSite = False
            PoolSettings.CurrentOptions.ColorFlags.MessageText = False

            ' The three enum settings take the members ending in _1.
            PoolSettings.CurrentOptions.CustomerType = PoolSettings.CustomerType.All_1

            PoolSettings.CurrentOptions.NameFormat = PoolSettings.NameFormat.FamName_GivName_Comp_1

            PoolSettings.CurrentOptions.ShowDates = False

            PoolSettings.CurrentOptions.ShowTotals = False

            PoolSettings.CurrentOptions.ShowNotes = False

            PoolSettings.CurrentOptions.ShowLogo = False

            PoolSettings.CurrentOptions.ShowPageNumbers = False

            PoolSettings.CurrentOptions.PageMargin = 1

            PoolSettings.CurrentOptions.Footer = "Arial"
            PoolSettings.CurrentOptions.FooterSize = 10

            PoolSettings.CurrentOptions.ShowFooter = False

            PoolSettings.CurrentOptions.ShowSummary = False

            PoolSettings.CurrentOptions.ShowCharts = False

            PoolSettings.CurrentOptions.ShowGrid = False

            PoolSettings.CurrentOptions.Caption = ""

            PoolSettings.CurrentOptions.CaptionIndent = 40

            PoolSettings.CurrentOptions.RowHeight = 80

            PoolSettings.CurrentOptions.RowSpacing = 80

            PoolSettings.CurrentOptions.ColumnSpacing = 40

            PoolSettings.CurrentOptions.ShowBorders = False

            PoolSettings.CurrentOptions.ShowHeaderRow = False

            PoolSettings.CurrentOptions.Subtitle = "Arial"
            PoolSettings.CurrentOptions.SubtitleSize = 10

            PoolSettings.CurrentOptions.ShowSubtitle = False

            PoolSettings.CurrentOptions.ShowRegister = False

            PoolSettings.CurrentOptions.ShowSignature = False

            PoolSettings.CurrentOptions.ShowStamp = False

            PoolSettings.CurrentOptions.Prefix = ""

            PoolSettings.CurrentOptions.PrefixWidth = 40

            PoolSettings.CurrentOptions.MaxRows = 80

            PoolSettings.CurrentOptions.MinRows = 80

            PoolSettings.CurrentOptions.RowLimit = 40

            PoolSettings.CurrentOptions.Suffix = "Arial"
            PoolSettings.CurrentOptions.SuffixSize = 10

            PoolSettings.CurrentOptions.ShowSuffix = False

            PoolSettings.CurrentOptions.ShowRowNumbers = False

            PoolSettings.CurrentOptions.ShowUnits = False

            PoolSettings.CurrentOptions.ShowRemarks = False

            PoolSettings.CurrentOptions.Remarks = ""

            PoolSettings.CurrentOptions.RemarksWidth = 40

            PoolSettings.CurrentOptions.RemarksRows = 80

            PoolSettings.CurrentOptions.RemarksIndent = 80

            PoolSettings.CurrentOptions.RemarksSpacing = 40

            PoolSettings.CurrentOptions.Reference = "Arial"
            PoolSettings.CurrentOptions.ReferenceSize = 10

            PoolSettings.CurrentOptions.ShowReference = False

            PoolSettings.CurrentOptions.ShowVersion = False

            PoolSettings.CurrentOptions.ShowAuthor = False

            PoolSettings.CurrentOptions.ShowDate = False

            PoolSettings.CurrentOptions.Author = ""

            PoolSettings.CurrentOptions.AuthorWidth = 40

            PoolSettings.CurrentOptions.AuthorRows = 80

            PoolSettings.CurrentOptions.AuthorIndent = 80

            PoolSettings.CurrentOptions.AuthorSpacing = 40

            PoolSettings.CurrentOptions.Version = "Arial"
            PoolSettings.CurrentOptions.VersionSize = 10

            PoolSettings.CurrentOptions.ShowTitle = False

            PoolSettings.CurrentOptions.Title = ""

            PoolSettings.CurrentOptions.TitleWidth = 40

            PoolSettings.CurrentOptions.TitleRows = 80

            PoolSettings.CurrentOptions.TitleIndent = 80

            PoolSettings.CurrentOptions.TitleSpacing = 40

            PoolSettings.CurrentOptions.ShowHistory = False

            PoolSettings.CurrentOptions.DisplayMode = PoolSettings.CustomerDisplayMode.IDnumCompanyAndName_1

            PoolSettings.CurrentOptions.ShowExtras = False

            PoolSettings.CurrentOptions.ShowAlerts = False

            PoolSettings.CurrentOptions.ShowWarnings = False

            PoolSettings.CurrentOptions.ShowErrors = False

            PoolSettings.CurrentOptions.ShowInfo = False

            PoolSettings.CurrentOptions.ShowDetails = False

            PoolSettings.CurrentOptions.ShowOptions = False

            PoolSettings.CurrentOptions.ShowFlags = False

            PoolSettings.CurrentOptions.ShowAdvanced = False

            PoolSettings.CurrentOptions.DetailLevel = PoolSettings.PoolDetailLevel.PoolNone_1

            PoolSettings.CurrentOptions.Category = "Arial"
            PoolSettings.CurrentOptions.CategorySize = 10

            PoolSettings.CurrentOptions.ShowCategory = False

            ' ShowIndex, ShowRanking and ShowComparison default to True. Together with
            ' ShowHeading, they are the only Show flags set True in this block.
            PoolSettings.CurrentOptions.ShowIndex = True

            PoolSettings.CurrentOptions.ShowRanking = True

            PoolSettings.CurrentOptions.ShowComparison = True
            PoolSettings.CurrentOptions.Comparison = ""

            PoolSettings.CurrentOptions.ComparisonWidth = 50
            PoolSettings.CurrentOptions.ComparisonRows = 50
            PoolSettings.CurrentOptions.ComparisonIndent = 50
            PoolSettings.CurrentOptions.ComparisonSpacing = 100

            PoolSettings.CurrentOptions.Note = "Arial"
            PoolSettings.CurrentOptions.NoteSize = 10

            PoolSettings.CurrentOptions.ShowNote = False

            PoolSettings.CurrentOptions.Legend = ""

            PoolSettings.CurrentOptions.LegendWidth = 50
            PoolSettings.CurrentOptions.LegendRows = 50
            PoolSettings.CurrentOptions.LegendIndent = 50
            PoolSettings.CurrentOptions.LegendSpacing = 100

            PoolSettings.CurrentOptions.ShowLegend = False
            PoolSettings.CurrentOptions.ShowHeaders = False
            PoolSettings.CurrentOptions.ShowFooters = False
            PoolSettings.CurrentOptions.ShowMarks = False

            PoolSettings.CurrentOptions.ShowLabels = False
            PoolSettings.CurrentOptions.ShowBars = False
            PoolSettings.CurrentOptions.ShowLines = False
            PoolSettings.CurrentOptions.ShowPoints = False

            PoolSettings.CurrentOptions.ShowBoxes = False
            PoolSettings.CurrentOptions.ShowShading = False
            PoolSettings.CurrentOptions.ShowHighlights = False
            PoolSettings.CurrentOptions.ShowMargins = False
            PoolSettings.CurrentOptions.ShowWatermark = False

            ' The new file is opened as number 6 and record 1 is written, so the next start takes
            ' the Else branch and reads these values back.
            FileOpen(6, optionsPath, OpenMode.Random, , , 1700)

            FilePut(6, PoolSettings.CurrentOptions, 1)
        Else
            ' If the file exists but the open or read throws, the Catch swallows it, and
            ' CurrentOptions keeps only the sized ColumnWidths and whatever it held before.
            Try
                FileOpen(6, optionsPath, OpenMode.Random, , , 1700)
                FileGet(6, PoolSettings.CurrentOptions, 1)
            Catch
            End Try
        End If
        ' This second open-and-read of record 1 also has any failure caught. In that case
        ' CurrentOptions keeps the values set or read above.
        Try
            FileOpen(6, optionsPath, OpenMode.Random, , , 1700)
            FileGet(6, PoolSettings.CurrentOptions, 1)
        Catch
        End Try

        ' The label record is file 9, record 1, 400 bytes long. If the read throws, the current
        ' LabelSet is written there instead. The open sits outside the Try, so a failed open isn't
        ' caught here.
        Dim labelPath As String = Application.StartupPath & "\" & PoolSettings.ResourceName16
        FileOpen(9, labelPath, OpenMode.Random, , , 400)
        Try
            FileGet(9, PoolSettings.LabelSet, 1)
        Catch ex As Exception
            FilePut(9, PoolSettings.LabelSet, 1)
        End Try

        ' The customer lists get slots 0 to 5, and Payments and Receipts get 0 to 3. The loops
        ' below put "" in every slot, so none of them holds Nothing.
        ReDim PoolSettings.ActiveCustomer.Tags(5)
        ReDim PoolSettings.ActiveCustomer.Emails(5)
        ReDim PoolSettings.ActiveCustomer.Addresses(5)
        ReDim PoolSettings.ActiveCustomer.Phones(5)
        ReDim PoolSettings.ActiveCustomer.Pools(5)
        ReDim PoolSettings.ActiveCustomer.Services(5)
        ReDim PoolSettings.ActiveCustomer.Contacts(5)
        ReDim PoolSettings.ActiveCustomer.Invoices(5)
        ReDim PoolSettings.ActiveCustomer.Payments(3)
        ReDim PoolSettings.ActiveCustomer.Receipts(3)
        For i = 0 To 5
            PoolSettings.ActiveCustomer.Tags(i) = ""
            PoolSettings.ActiveCustomer.Emails(i) = ""
            PoolSettings.ActiveCustomer.Addresses(i) = ""
            PoolSettings.ActiveCustomer.Phones(i) = ""
            PoolSettings.ActiveCustomer.Pools(i) = ""
            PoolSettings.ActiveCustomer.Services(i) = ""
            PoolSettings.ActiveCustomer.Contacts(i) = ""
            PoolSettings.ActiveCustomer.Invoices(i) = ""
        Next i
        For i = 0 To 3
            PoolSettings.ActiveCustomer.Payments(i) = ""
            PoolSettings.ActiveCustomer.Receipts(i) = ""
        Next i

        ' Files 7, 10, 12 and 13 are opened with 2350-, 450-, 150- and 200-byte records and left
        ' open. Nothing in this method reads them.
        Dim customerPath As String = Application.StartupPath & "\" & PoolSettings.ResourceName02
        FileOpen(7, customerPath, OpenMode.Random, , , 2350)

        Dim path17 As String = Application.StartupPath & "\" & PoolSettings.ResourceName17
        FileOpen(10, path17, OpenMode.Random, , , 450)

        Dim path18 As String = Application.StartupPath & "\" & PoolSettings.ResourceName18
        FileOpen(12, path18, OpenMode.Random, , , 150)

        Dim path19 As String = Application.StartupPath & "\" & PoolSettings.ResourceName19
        FileOpen(13, path19, OpenMode.Random, , , 200)

        ' Each lookup array is filled from index 1 and slot 0 stays Nothing. Keys aren't in slot
        ' order: PoolTypeCodes slot 6 takes T0125 while slots 7 to 9 continue from T0105, and
        ' FilterNames skips key numbers.
        ReDim PoolSettings.PoolTypeNames(4)
        PoolSettings.PoolTypeNames(1) = Utilities.GetLocalizedString("T0096")
        PoolSettings.PoolTypeNames(2) = Utilities.GetLocalizedString("T0097")
        PoolSettings.PoolTypeNames(3) = Utilities.GetLocalizedString("T0098")
        PoolSettings.PoolTypeNames(4) = Utilities.GetLocalizedString("T0099")

        ReDim PoolSettings.PoolTypeCodes(9)
        PoolSettings.PoolTypeCodes(1) = Utilities.GetLocalizedString("T0100")
        PoolSettings.PoolTypeCodes(2) = Utilities.GetLocalizedString("T0101")
        PoolSettings.PoolTypeCodes(3) = Utilities.GetLocalizedString("T0102")
        PoolSettings.PoolTypeCodes(4) = Utilities.GetLocalizedString("T0103")
        PoolSettings.PoolTypeCodes(5) = Utilities.GetLocalizedString("T0104")
        PoolSettings.PoolTypeCodes(6) = Utilities.GetLocalizedString("T0125")
        PoolSettings.PoolTypeCodes(7) = Utilities.GetLocalizedString("T0105")
        PoolSettings.PoolTypeCodes(8) = Utilities.GetLocalizedString("T0106")
        PoolSettings.PoolTypeCodes(9) = Utilities.GetLocalizedString("T0107")

        ReDim PoolSettings.ReadingNames(3)
        PoolSettings.ReadingNames(1) = Utilities.GetLocalizedString("T0108")
        PoolSettings.ReadingNames(2) = Utilities.GetLocalizedString("T0109")
        PoolSettings.ReadingNames(3) = Utilities.GetLocalizedString("T0110")

        ReDim PoolSettings.UnitNames(5)
        PoolSettings.UnitNames(1) = Utilities.GetLocalizedString("T0111")
        PoolSettings.UnitNames(2) = Utilities.GetLocalizedString("T0112")
        PoolSettings.UnitNames(3) = Utilities.GetLocalizedString("T0113")
        PoolSettings.UnitNames(4) = Utilities.GetLocalizedString("T0114")
        PoolSettings.UnitNames(5) = Utilities.GetLocalizedString("T0115")

        ReDim PoolSettings.StatusNames(4)
        PoolSettings.StatusNames(1) = Utilities.GetLocalizedString("T0116")
        PoolSettings.StatusNames(2) = Utilities.GetLocalizedString("T0117")
        PoolSettings.StatusNames(3) = Utilities.GetLocalizedString("T0118")
        PoolSettings.StatusNames(4) = Utilities.GetLocalizedString("T0119")

        ReDim PoolSettings.ExposureNames(4)
        PoolSettings.ExposureNames(1) = Utilities.GetLocalizedString("T0120")
        PoolSettings.ExposureNames(2) = Utilities.GetLocalizedString("T0121")
        PoolSettings.ExposureNames(3) = Utilities.GetLocalizedString("T0122")
        PoolSettings.ExposureNames(4) = Utilities.GetLocalizedString("T0123")

        ReDim PoolSettings.FilterNames(5)
        PoolSettings.FilterNames(1) = Utilities.GetLocalizedString("T0124")
        PoolSettings.FilterNames(2) = Utilities.GetLocalizedString("T0127")
        PoolSettings.FilterNames(3) = Utilities.GetLocalizedString("T0128")
        PoolSettings.FilterNames(4) = Utilities.GetLocalizedString("T0130")
        PoolSettings.FilterNames(5) = Utilities.GetLocalizedString("T0133")

        ReDim PoolSettings.ActionNames(3)
        PoolSettings.ActionNames(1) = Utilities.GetLocalizedString("T0136")
        PoolSettings.ActionNames(2) = Utilities.GetLocalizedString("T0137")
        PoolSettings.ActionNames(3) = Utilities.GetLocalizedString("T0138")

        ReDim PoolSettings.ReminderNames(5)
        PoolSettings.ReminderNames(1) = Utilities.GetLocalizedString("T0140")
        PoolSettings.ReminderNames(2) = Utilities.GetLocalizedString("T0141")
        PoolSettings.ReminderNames(3) = Utilities.GetLocalizedString("T0142")
        PoolSettings.ReminderNames(4) = Utilities.GetLocalizedString("T0143")
        PoolSettings.ReminderNames(5) = Utilities.GetLocalizedString("T0144")

        ' File 8 is opened with 175-byte records and left open.
        Dim path03 As String = Application.StartupPath & "\" & PoolSettings.ResourceName03
        FileOpen(8, path03, OpenMode.Random, , , 175)

        ' _infoCaption is built by passing stored text through Utilities.ShiftCharCodes.
        _infoCaption = Utilities.ShiftCharCodes("£ðïïìäéòåãô£")
        ' This folder path joins StartupPath and ResourceName31 with no "\" between them, unlike
        ' the file paths above. ResourceName31 must therefore start with a separator for the
        ' folder to sit inside the startup folder. The folder is created only when absent.
        If Not System.IO.Directory.Exists(Application.StartupPath & PoolSettings.ResourceName31) Then
            System.IO.Directory.CreateDirectory(Application.StartupPath & PoolSettings.ResourceName31)
        End If

        ' The brand file holds a count on its first line, then one brand per line for indexes 0
        ' through that count. The file is read only when it exists.
        Dim brandPath As String = Application.StartupPath & "\" & PoolSettings.ResourceName20
        If System.IO.File.Exists(brandPath) Then
            Dim readStream As New System.IO.FileStream(Application.StartupPath & "\" & PoolSettings.ResourceName20, System.IO.FileMode.Open,
                                System.IO.FileAccess.Read)
            Dim reader As System.IO.StreamReader
            reader = New System.IO.StreamReader(readStream)
            reader.BaseStream.Seek(0, System.IO.SeekOrigin.Begin)
            PoolSettings.LastBrandIndex = CInt(reader.ReadLine())

            ' The loop variable is the shared field SelectedRowIndex, so after each loop it holds
            ' LastBrandIndex + 1. ReDim Preserve grows ChemicalBrands one slot per line and keeps
            ' the earlier entries.
            For PoolSettings.SelectedRowIndex = 0 To PoolSettings.LastBrandIndex
                ReDim Preserve PoolSettings.ChemicalBrands(PoolSettings.SelectedRowIndex)
                PoolSettings.ChemicalBrands(PoolSettings.SelectedRowIndex) = reader.ReadLine()
            Next
            ' The reader is closed before the same file is opened for writing. The read stream
            ' would otherwise still hold the file.
            reader.Close()
            ' FileMode.Create empties the file, which is then written back with the same count.
            ' Each start therefore replaces brands 0 to 3 with the current localized names, with
            ' slot 0 in parentheses, and keeps the rest. LastBrandIndex must be at least 3, or the
            ' assignments to slots 1 to 3 throw.
            Dim writeStream As New System.IO.FileStream(Application.StartupPath & "\" & PoolSettings.ResourceName20, System.IO.FileMode.Create,
                                System.IO.FileAccess.Write)
            Dim writer As System.IO.StreamWriter
            writer = New System.IO.StreamWriter(writeStream)
            ' The count is written first, so the file keeps the layout the reader above expects.
            writer.WriteLine(PoolSettings.LastBrandIndex)
            PoolSettings.ChemicalBrands(0) = "(" & Utilities.GetLocalizedString("X013") & ")"
            PoolSettings.ChemicalBrands(1) = Utilities.GetLocalizedString("X021")
            PoolSettings.ChemicalBrands(2) = Utilities.GetLocalizedString("X022")
            PoolSettings.ChemicalBrands(3) = Utilities.GetLocalizedString("X023")
            For PoolSettings.SelectedRowIndex = 0 To PoolSettings.LastBrandIndex
                writer.WriteLine(PoolSettings.ChemicalBrands(PoolSettings.SelectedRowIndex))
            Next
            writer.Close()
        End If
    End Sub

End Class
