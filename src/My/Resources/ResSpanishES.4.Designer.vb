Namespace My.Resources

    Partial Friend Class ResSpanishES

        Friend Shared ReadOnly Property T0140() As String
            Get
                Return ResourceManager.GetString("T0140", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0141() As String
            Get
                Return ResourceManager.GetString("T0141", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0142() As String
            Get
                Return ResourceManager.GetString("T0142", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0143() As String
            Get
                Return ResourceManager.GetString("T0143", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0144() As String
            Get
                Return ResourceManager.GetString("T0144", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0145() As String
            Get
                Return ResourceManager.GetString("T0145", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0146() As String
            Get
                Return ResourceManager.GetString("T0146", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0147() As String
            Get
                Return ResourceManager.GetString("T0147", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0148() As String
            Get
                Return ResourceManager.GetString("T0148", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0149() As String
            Get
                Return ResourceManager.GetString("T0149", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0150() As String
            Get
                Return ResourceManager.GetString("T0150", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0151() As String
            Get
                Return ResourceManager.GetString("T0151", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0152() As String
            Get
                Return ResourceManager.GetString("T0152", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0153() As String
            Get
                Return ResourceManager.GetString("T0153", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0154() As String
            Get
                Return ResourceManager.GetString("T0154", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0155() As String
            Get
                Return ResourceManager.GetString("T0155", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0156() As String
            Get
                Return ResourceManager.GetString("T0156", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0157() As String
            Get
                Return ResourceManager.GetString("T0157", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0158() As String
            Get
                Return ResourceManager.GetString("T0158", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0159() As String
            Get
                Return ResourceManager.GetString("T0159", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0160() As String
            Get
                Return ResourceManager.GetString("T0160", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0161() As String
            Get
                Return ResourceManager.GetString("T0161", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0162() As String
            Get
                Return ResourceManager.GetString("T0162", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0163() As String
            Get
                Return ResourceManager.GetString("T0163", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0164() As String
            Get
                Return ResourceManager.GetString("T0164", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0165() As String
            Get
                Return ResourceManager.GetString("T0165", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0166() As String
            Get
                Return ResourceManager.GetString("T0166", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0167() As String
            Get
                Return ResourceManager.GetString("T0167", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0168() As String
            Get
                Return ResourceManager.GetString("T0168", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0169() As String
            Get
                Return ResourceManager.GetString("T0169", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0170() As String
            Get
                Return ResourceManager.GetString("T0170", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0171() As String
            Get
                Return ResourceManager.GetString("T0171", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0172() As String
            Get
                Return ResourceManager.GetString("T0172", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0173() As String
            Get
                Return ResourceManager.GetString("T0173", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0174() As String
            Get
                Return ResourceManager.GetString("T0174", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0175() As String
            Get
                Return ResourceManager.GetString("T0175", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0176() As String
            Get
                Return ResourceManager.GetString("T0176", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0177() As String
            Get
                Return ResourceManager.GetString("T0177", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0178() As String
            Get
                Return ResourceManager.GetString("T0178", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0179() As String
            Get
                Return ResourceManager.GetString("T0179", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0180() As String
            Get
                Return ResourceManager.GetString("T0180", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0181() As String
            Get
                Return ResourceManager.GetString("T0181", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0182() As String
            Get
                Return ResourceManager.GetString("T0182", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0183() As String
            Get
                Return ResourceManager.GetString("T0183", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0184() As String
            Get
                Return ResourceManager.GetString("T0184", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0185() As String
            Get
                Return ResourceManager.GetString("T0185", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0186() As String
            Get
                Return ResourceManager.GetString("T0186", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0187() As String
            Get
                Return ResourceManager.GetString("T0187", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0188() As String
            Get
                Return ResourceManager.GetString("T0188", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0189() As String
            Get
                Return ResourceManager.GetString("T0189", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0190() As String
            Get
                Return ResourceManager.GetString("T0190", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0191() As String
            Get
                Return ResourceManager.GetString("T0191", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0192() As String
            Get
                Return ResourceManager.GetString("T0192", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0193() As String
            Get
                Return ResourceManager.GetString("T0193", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0194() As String
            Get
                Return ResourceManager.GetString("T0194", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0195() As String
            Get
                Return ResourceManager.GetString("T0195", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0196() As String
            Get
                Return ResourceManager.GetString("T0196", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0197() As String
            Get
                Return ResourceManager.GetString("T0197", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0198() As String
            Get
                Return ResourceManager.GetString("T0198", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0199() As String
            Get
                Return ResourceManager.GetString("T0199", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0200() As String
            Get
                Return ResourceManager.GetString("T0200", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0201() As String
            Get
                Return ResourceManager.GetString("T0201", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0202() As String
            Get
                Return ResourceManager.GetString("T0202", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0203() As String
            Get
                Return ResourceManager.GetString("T0203", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0204() As String
            Get
                Return ResourceManager.GetString("T0204", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0205() As String
            Get
                Return ResourceManager.GetString("T0205", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0206() As String
            Get
                Return ResourceManager.GetString("T0206", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0207() As String
            Get
                Return ResourceManager.GetString("T0207", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0208() As String
            Get
                Return ResourceManager.GetString("T0208", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0209() As String
            Get
                Return ResourceManager.GetString("T0209", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0210() As String
            Get
                Return ResourceManager.GetString("T0210", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0211() As String
            Get
                Return ResourceManager.GetString("T0211", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0212() As String
            Get
                Return ResourceManager.GetString("T0212", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0213() As String
            Get
                Return ResourceManager.GetString("T0213", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0214() As String
            Get
                Return ResourceManager.GetString("T0214", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0215() As String
            Get
                Return ResourceManager.GetString("T0215", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0216() As String
            Get
                Return ResourceManager.GetString("T0216", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0217() As String
            Get
                Return ResourceManager.GetString("T0217", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0218() As String
            Get
                Return ResourceManager.GetString("T0218", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0219() As String
            Get
                Return ResourceManager.GetString("T0219", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0220() As String
            Get
                Return ResourceManager.GetString("T0220", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0221() As String
            Get
                Return ResourceManager.GetString("T0221", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0222() As String
            Get
                Return ResourceManager.GetString("T0222", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0223() As String
            Get
                Return ResourceManager.GetString("T0223", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0224() As String
            Get
                Return ResourceManager.GetString("T0224", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0225() As String
            Get
                Return ResourceManager.GetString("T0225", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0226() As String
            Get
                Return ResourceManager.GetString("T0226", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0227() As String
            Get
                Return ResourceManager.GetString("T0227", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0228() As String
            Get
                Return ResourceManager.GetString("T0228", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0229() As String
            Get
                Return ResourceManager.GetString("T0229", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0230() As String
            Get
                Return ResourceManager.GetString("T0230", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0231() As String
            Get
                Return ResourceManager.GetString("T0231", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0232() As String
            Get
                Return ResourceManager.GetString("T0232", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0233() As String
            Get
                Return ResourceManager.GetString("T0233", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0234() As String
            Get
                Return ResourceManager.GetString("T0234", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0235() As String
            Get
                Return ResourceManager.GetString("T0235", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0236() As String
            Get
                Return ResourceManager.GetString("T0236", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0237() As String
            Get
                Return ResourceManager.GetString("T0237", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0238() As String
            Get
                Return ResourceManager.GetString("T0238", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0239() As String
            Get
                Return ResourceManager.GetString("T0239", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0240() As String
            Get
                Return ResourceManager.GetString("T0240", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0241() As String
            Get
                Return ResourceManager.GetString("T0241", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0242() As String
            Get
                Return ResourceManager.GetString("T0242", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0243() As String
            Get
                Return ResourceManager.GetString("T0243", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0244() As String
            Get
                Return ResourceManager.GetString("T0244", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0245() As String
            Get
                Return ResourceManager.GetString("T0245", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0246() As String
            Get
                Return ResourceManager.GetString("T0246", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0247() As String
            Get
                Return ResourceManager.GetString("T0247", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0248() As String
            Get
                Return ResourceManager.GetString("T0248", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0249() As String
            Get
                Return ResourceManager.GetString("T0249", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0250() As String
            Get
                Return ResourceManager.GetString("T0250", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0251() As String
            Get
                Return ResourceManager.GetString("T0251", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0252() As String
            Get
                Return ResourceManager.GetString("T0252", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0253() As String
            Get
                Return ResourceManager.GetString("T0253", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0254() As String
            Get
                Return ResourceManager.GetString("T0254", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0255() As String
            Get
                Return ResourceManager.GetString("T0255", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0256() As String
            Get
                Return ResourceManager.GetString("T0256", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0257() As String
            Get
                Return ResourceManager.GetString("T0257", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0258() As String
            Get
                Return ResourceManager.GetString("T0258", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0259() As String
            Get
                Return ResourceManager.GetString("T0259", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0260() As String
            Get
                Return ResourceManager.GetString("T0260", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0261() As String
            Get
                Return ResourceManager.GetString("T0261", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0262() As String
            Get
                Return ResourceManager.GetString("T0262", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0263() As String
            Get
                Return ResourceManager.GetString("T0263", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0264() As String
            Get
                Return ResourceManager.GetString("T0264", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0265() As String
            Get
                Return ResourceManager.GetString("T0265", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0266() As String
            Get
                Return ResourceManager.GetString("T0266", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0267() As String
            Get
                Return ResourceManager.GetString("T0267", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0268() As String
            Get
                Return ResourceManager.GetString("T0268", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0269() As String
            Get
                Return ResourceManager.GetString("T0269", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0270() As String
            Get
                Return ResourceManager.GetString("T0270", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0271() As String
            Get
                Return ResourceManager.GetString("T0271", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0272() As String
            Get
                Return ResourceManager.GetString("T0272", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0273() As String
            Get
                Return ResourceManager.GetString("T0273", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0274() As String
            Get
                Return ResourceManager.GetString("T0274", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0275() As String
            Get
                Return ResourceManager.GetString("T0275", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0276() As String
            Get
                Return ResourceManager.GetString("T0276", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0277() As String
            Get
                Return ResourceManager.GetString("T0277", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0278() As String
            Get
                Return ResourceManager.GetString("T0278", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0279() As String
            Get
                Return ResourceManager.GetString("T0279", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0280() As String
            Get
                Return ResourceManager.GetString("T0280", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0281() As String
            Get
                Return ResourceManager.GetString("T0281", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0282() As String
            Get
                Return ResourceManager.GetString("T0282", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0283() As String
            Get
                Return ResourceManager.GetString("T0283", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0284() As String
            Get
                Return ResourceManager.GetString("T0284", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0285() As String
            Get
                Return ResourceManager.GetString("T0285", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0286() As String
            Get
                Return ResourceManager.GetString("T0286", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0287() As String
            Get
                Return ResourceManager.GetString("T0287", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0288() As String
            Get
                Return ResourceManager.GetString("T0288", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0289() As String
            Get
                Return ResourceManager.GetString("T0289", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0290() As String
            Get
                Return ResourceManager.GetString("T0290", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0291() As String
            Get
                Return ResourceManager.GetString("T0291", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0292() As String
            Get
                Return ResourceManager.GetString("T0292", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0293() As String
            Get
                Return ResourceManager.GetString("T0293", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0294() As String
            Get
                Return ResourceManager.GetString("T0294", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0295() As String
            Get
                Return ResourceManager.GetString("T0295", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0296() As String
            Get
                Return ResourceManager.GetString("T0296", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0297() As String
            Get
                Return ResourceManager.GetString("T0297", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0298() As String
            Get
                Return ResourceManager.GetString("T0298", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0299() As String
            Get
                Return ResourceManager.GetString("T0299", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0300() As String
            Get
                Return ResourceManager.GetString("T0300", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0301() As String
            Get
                Return ResourceManager.GetString("T0301", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0302() As String
            Get
                Return ResourceManager.GetString("T0302", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0303() As String
            Get
                Return ResourceManager.GetString("T0303", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0304() As String
            Get
                Return ResourceManager.GetString("T0304", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0305() As String
            Get
                Return ResourceManager.GetString("T0305", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0306() As String
            Get
                Return ResourceManager.GetString("T0306", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0307() As String
            Get
                Return ResourceManager.GetString("T0307", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0308() As String
            Get
                Return ResourceManager.GetString("T0308", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0309() As String
            Get
                Return ResourceManager.GetString("T0309", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0310() As String
            Get
                Return ResourceManager.GetString("T0310", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0311() As String
            Get
                Return ResourceManager.GetString("T0311", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0312() As String
            Get
                Return ResourceManager.GetString("T0312", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0313() As String
            Get
                Return ResourceManager.GetString("T0313", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0314() As String
            Get
                Return ResourceManager.GetString("T0314", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0315() As String
            Get
                Return ResourceManager.GetString("T0315", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0316() As String
            Get
                Return ResourceManager.GetString("T0316", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0317() As String
            Get
                Return ResourceManager.GetString("T0317", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0318() As String
            Get
                Return ResourceManager.GetString("T0318", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0319() As String
            Get
                Return ResourceManager.GetString("T0319", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0320() As String
            Get
                Return ResourceManager.GetString("T0320", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0321() As String
            Get
                Return ResourceManager.GetString("T0321", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0322() As String
            Get
                Return ResourceManager.GetString("T0322", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0323() As String
            Get
                Return ResourceManager.GetString("T0323", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0324() As String
            Get
                Return ResourceManager.GetString("T0324", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0325() As String
            Get
                Return ResourceManager.GetString("T0325", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0326() As String
            Get
                Return ResourceManager.GetString("T0326", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0327() As String
            Get
                Return ResourceManager.GetString("T0327", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0328() As String
            Get
                Return ResourceManager.GetString("T0328", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0329() As String
            Get
                Return ResourceManager.GetString("T0329", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0330() As String
            Get
                Return ResourceManager.GetString("T0330", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0331() As String
            Get
                Return ResourceManager.GetString("T0331", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0332() As String
            Get
                Return ResourceManager.GetString("T0332", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0333() As String
            Get
                Return ResourceManager.GetString("T0333", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0334() As String
            Get
                Return ResourceManager.GetString("T0334", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0335() As String
            Get
                Return ResourceManager.GetString("T0335", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0336() As String
            Get
                Return ResourceManager.GetString("T0336", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0337() As String
            Get
                Return ResourceManager.GetString("T0337", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0338() As String
            Get
                Return ResourceManager.GetString("T0338", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0339() As String
            Get
                Return ResourceManager.GetString("T0339", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0340() As String
            Get
                Return ResourceManager.GetString("T0340", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0341() As String
            Get
                Return ResourceManager.GetString("T0341", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0342() As String
            Get
                Return ResourceManager.GetString("T0342", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0343() As String
            Get
                Return ResourceManager.GetString("T0343", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0344() As String
            Get
                Return ResourceManager.GetString("T0344", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0345() As String
            Get
                Return ResourceManager.GetString("T0345", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0346() As String
            Get
                Return ResourceManager.GetString("T0346", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0347() As String
            Get
                Return ResourceManager.GetString("T0347", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0348() As String
            Get
                Return ResourceManager.GetString("T0348", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0349() As String
            Get
                Return ResourceManager.GetString("T0349", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0350() As String
            Get
                Return ResourceManager.GetString("T0350", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0351() As String
            Get
                Return ResourceManager.GetString("T0351", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0352() As String
            Get
                Return ResourceManager.GetString("T0352", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0353() As String
            Get
                Return ResourceManager.GetString("T0353", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0354() As String
            Get
                Return ResourceManager.GetString("T0354", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0355() As String
            Get
                Return ResourceManager.GetString("T0355", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0356() As String
            Get
                Return ResourceManager.GetString("T0356", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0357() As String
            Get
                Return ResourceManager.GetString("T0357", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0358() As String
            Get
                Return ResourceManager.GetString("T0358", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0359() As String
            Get
                Return ResourceManager.GetString("T0359", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0360() As String
            Get
                Return ResourceManager.GetString("T0360", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0361() As String
            Get
                Return ResourceManager.GetString("T0361", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0362() As String
            Get
                Return ResourceManager.GetString("T0362", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0363() As String
            Get
                Return ResourceManager.GetString("T0363", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0364() As String
            Get
                Return ResourceManager.GetString("T0364", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0365() As String
            Get
                Return ResourceManager.GetString("T0365", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0366() As String
            Get
                Return ResourceManager.GetString("T0366", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0367() As String
            Get
                Return ResourceManager.GetString("T0367", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0368() As String
            Get
                Return ResourceManager.GetString("T0368", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0369() As String
            Get
                Return ResourceManager.GetString("T0369", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0370() As String
            Get
                Return ResourceManager.GetString("T0370", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0371() As String
            Get
                Return ResourceManager.GetString("T0371", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0372() As String
            Get
                Return ResourceManager.GetString("T0372", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0373() As String
            Get
                Return ResourceManager.GetString("T0373", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0374() As String
            Get
                Return ResourceManager.GetString("T0374", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0375() As String
            Get
                Return ResourceManager.GetString("T0375", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0376() As String
            Get
                Return ResourceManager.GetString("T0376", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0377() As String
            Get
                Return ResourceManager.GetString("T0377", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0378() As String
            Get
                Return ResourceManager.GetString("T0378", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0379() As String
            Get
                Return ResourceManager.GetString("T0379", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0380() As String
            Get
                Return ResourceManager.GetString("T0380", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0381() As String
            Get
                Return ResourceManager.GetString("T0381", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0382() As String
            Get
                Return ResourceManager.GetString("T0382", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0383() As String
            Get
                Return ResourceManager.GetString("T0383", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0384() As String
            Get
                Return ResourceManager.GetString("T0384", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0385() As String
            Get
                Return ResourceManager.GetString("T0385", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0386() As String
            Get
                Return ResourceManager.GetString("T0386", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0387() As String
            Get
                Return ResourceManager.GetString("T0387", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0388() As String
            Get
                Return ResourceManager.GetString("T0388", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0389() As String
            Get
                Return ResourceManager.GetString("T0389", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0390() As String
            Get
                Return ResourceManager.GetString("T0390", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0391() As String
            Get
                Return ResourceManager.GetString("T0391", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0392() As String
            Get
                Return ResourceManager.GetString("T0392", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0393() As String
            Get
                Return ResourceManager.GetString("T0393", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0394() As String
            Get
                Return ResourceManager.GetString("T0394", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0395() As String
            Get
                Return ResourceManager.GetString("T0395", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0396() As String
            Get
                Return ResourceManager.GetString("T0396", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0397() As String
            Get
                Return ResourceManager.GetString("T0397", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0398() As String
            Get
                Return ResourceManager.GetString("T0398", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0399() As String
            Get
                Return ResourceManager.GetString("T0399", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0400() As String
            Get
                Return ResourceManager.GetString("T0400", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0401() As String
            Get
                Return ResourceManager.GetString("T0401", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0402() As String
            Get
                Return ResourceManager.GetString("T0402", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0403() As String
            Get
                Return ResourceManager.GetString("T0403", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0404() As String
            Get
                Return ResourceManager.GetString("T0404", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0405() As String
            Get
                Return ResourceManager.GetString("T0405", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0406() As String
            Get
                Return ResourceManager.GetString("T0406", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0407() As String
            Get
                Return ResourceManager.GetString("T0407", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0408() As String
            Get
                Return ResourceManager.GetString("T0408", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0409() As String
            Get
                Return ResourceManager.GetString("T0409", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0410() As String
            Get
                Return ResourceManager.GetString("T0410", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0411() As String
            Get
                Return ResourceManager.GetString("T0411", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0412() As String
            Get
                Return ResourceManager.GetString("T0412", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0413() As String
            Get
                Return ResourceManager.GetString("T0413", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
