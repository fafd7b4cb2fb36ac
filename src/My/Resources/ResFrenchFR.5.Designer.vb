Option Strict On
Option Explicit On


Namespace My.Resources

    Partial Friend Class ResFrenchFR

        Friend Shared ReadOnly Property T0413() As String
            Get
                Return ResourceManager.GetString("T0413", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0414() As String
            Get
                Return ResourceManager.GetString("T0414", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0415() As String
            Get
                Return ResourceManager.GetString("T0415", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0416() As String
            Get
                Return ResourceManager.GetString("T0416", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0417() As String
            Get
                Return ResourceManager.GetString("T0417", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0418() As String
            Get
                Return ResourceManager.GetString("T0418", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0419() As String
            Get
                Return ResourceManager.GetString("T0419", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0420() As String
            Get
                Return ResourceManager.GetString("T0420", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0421() As String
            Get
                Return ResourceManager.GetString("T0421", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0422() As String
            Get
                Return ResourceManager.GetString("T0422", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0423() As String
            Get
                Return ResourceManager.GetString("T0423", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0424() As String
            Get
                Return ResourceManager.GetString("T0424", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0425() As String
            Get
                Return ResourceManager.GetString("T0425", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0426() As String
            Get
                Return ResourceManager.GetString("T0426", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0427() As String
            Get
                Return ResourceManager.GetString("T0427", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0428() As String
            Get
                Return ResourceManager.GetString("T0428", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0429() As String
            Get
                Return ResourceManager.GetString("T0429", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0430() As String
            Get
                Return ResourceManager.GetString("T0430", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0431() As String
            Get
                Return ResourceManager.GetString("T0431", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0432() As String
            Get
                Return ResourceManager.GetString("T0432", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0433() As String
            Get
                Return ResourceManager.GetString("T0433", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0434() As String
            Get
                Return ResourceManager.GetString("T0434", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0435() As String
            Get
                Return ResourceManager.GetString("T0435", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0436() As String
            Get
                Return ResourceManager.GetString("T0436", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0437() As String
            Get
                Return ResourceManager.GetString("T0437", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0438() As String
            Get
                Return ResourceManager.GetString("T0438", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0439() As String
            Get
                Return ResourceManager.GetString("T0439", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0440() As String
            Get
                Return ResourceManager.GetString("T0440", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0441() As String
            Get
                Return ResourceManager.GetString("T0441", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0442() As String
            Get
                Return ResourceManager.GetString("T0442", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0443() As String
            Get
                Return ResourceManager.GetString("T0443", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0444() As String
            Get
                Return ResourceManager.GetString("T0444", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0445() As String
            Get
                Return ResourceManager.GetString("T0445", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0446() As String
            Get
                Return ResourceManager.GetString("T0446", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0447() As String
            Get
                Return ResourceManager.GetString("T0447", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0448() As String
            Get
                Return ResourceManager.GetString("T0448", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0449() As String
            Get
                Return ResourceManager.GetString("T0449", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0450() As String
            Get
                Return ResourceManager.GetString("T0450", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0451() As String
            Get
                Return ResourceManager.GetString("T0451", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0452() As String
            Get
                Return ResourceManager.GetString("T0452", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0453() As String
            Get
                Return ResourceManager.GetString("T0453", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0454() As String
            Get
                Return ResourceManager.GetString("T0454", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0455() As String
            Get
                Return ResourceManager.GetString("T0455", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0456() As String
            Get
                Return ResourceManager.GetString("T0456", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0457() As String
            Get
                Return ResourceManager.GetString("T0457", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0458() As String
            Get
                Return ResourceManager.GetString("T0458", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0459() As String
            Get
                Return ResourceManager.GetString("T0459", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0460() As String
            Get
                Return ResourceManager.GetString("T0460", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0461() As String
            Get
                Return ResourceManager.GetString("T0461", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0462() As String
            Get
                Return ResourceManager.GetString("T0462", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0463() As String
            Get
                Return ResourceManager.GetString("T0463", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0464() As String
            Get
                Return ResourceManager.GetString("T0464", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0465() As String
            Get
                Return ResourceManager.GetString("T0465", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0466() As String
            Get
                Return ResourceManager.GetString("T0466", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0467() As String
            Get
                Return ResourceManager.GetString("T0467", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0468() As String
            Get
                Return ResourceManager.GetString("T0468", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0469() As String
            Get
                Return ResourceManager.GetString("T0469", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0470() As String
            Get
                Return ResourceManager.GetString("T0470", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0471() As String
            Get
                Return ResourceManager.GetString("T0471", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0472() As String
            Get
                Return ResourceManager.GetString("T0472", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0473() As String
            Get
                Return ResourceManager.GetString("T0473", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0474() As String
            Get
                Return ResourceManager.GetString("T0474", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0475() As String
            Get
                Return ResourceManager.GetString("T0475", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0476() As String
            Get
                Return ResourceManager.GetString("T0476", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0477() As String
            Get
                Return ResourceManager.GetString("T0477", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0478() As String
            Get
                Return ResourceManager.GetString("T0478", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0479() As String
            Get
                Return ResourceManager.GetString("T0479", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0480() As String
            Get
                Return ResourceManager.GetString("T0480", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0481() As String
            Get
                Return ResourceManager.GetString("T0481", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0482() As String
            Get
                Return ResourceManager.GetString("T0482", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0483() As String
            Get
                Return ResourceManager.GetString("T0483", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0484() As String
            Get
                Return ResourceManager.GetString("T0484", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0485() As String
            Get
                Return ResourceManager.GetString("T0485", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0486() As String
            Get
                Return ResourceManager.GetString("T0486", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0487() As String
            Get
                Return ResourceManager.GetString("T0487", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0488() As String
            Get
                Return ResourceManager.GetString("T0488", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0489() As String
            Get
                Return ResourceManager.GetString("T0489", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0490() As String
            Get
                Return ResourceManager.GetString("T0490", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0491() As String
            Get
                Return ResourceManager.GetString("T0491", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0492() As String
            Get
                Return ResourceManager.GetString("T0492", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0493() As String
            Get
                Return ResourceManager.GetString("T0493", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0494() As String
            Get
                Return ResourceManager.GetString("T0494", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0495() As String
            Get
                Return ResourceManager.GetString("T0495", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0496() As String
            Get
                Return ResourceManager.GetString("T0496", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0497() As String
            Get
                Return ResourceManager.GetString("T0497", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0498() As String
            Get
                Return ResourceManager.GetString("T0498", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0499() As String
            Get
                Return ResourceManager.GetString("T0499", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0500() As String
            Get
                Return ResourceManager.GetString("T0500", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0501() As String
            Get
                Return ResourceManager.GetString("T0501", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0502() As String
            Get
                Return ResourceManager.GetString("T0502", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0503() As String
            Get
                Return ResourceManager.GetString("T0503", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0504() As String
            Get
                Return ResourceManager.GetString("T0504", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0505() As String
            Get
                Return ResourceManager.GetString("T0505", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0506() As String
            Get
                Return ResourceManager.GetString("T0506", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0507() As String
            Get
                Return ResourceManager.GetString("T0507", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0508() As String
            Get
                Return ResourceManager.GetString("T0508", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0509() As String
            Get
                Return ResourceManager.GetString("T0509", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0510() As String
            Get
                Return ResourceManager.GetString("T0510", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0511() As String
            Get
                Return ResourceManager.GetString("T0511", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0512() As String
            Get
                Return ResourceManager.GetString("T0512", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0513() As String
            Get
                Return ResourceManager.GetString("T0513", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0514() As String
            Get
                Return ResourceManager.GetString("T0514", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0515() As String
            Get
                Return ResourceManager.GetString("T0515", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0516() As String
            Get
                Return ResourceManager.GetString("T0516", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0517() As String
            Get
                Return ResourceManager.GetString("T0517", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0518() As String
            Get
                Return ResourceManager.GetString("T0518", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0519() As String
            Get
                Return ResourceManager.GetString("T0519", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0520() As String
            Get
                Return ResourceManager.GetString("T0520", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0521() As String
            Get
                Return ResourceManager.GetString("T0521", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0522() As String
            Get
                Return ResourceManager.GetString("T0522", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0523() As String
            Get
                Return ResourceManager.GetString("T0523", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0524() As String
            Get
                Return ResourceManager.GetString("T0524", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0525() As String
            Get
                Return ResourceManager.GetString("T0525", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0526() As String
            Get
                Return ResourceManager.GetString("T0526", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0527() As String
            Get
                Return ResourceManager.GetString("T0527", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0528() As String
            Get
                Return ResourceManager.GetString("T0528", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0529() As String
            Get
                Return ResourceManager.GetString("T0529", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0530() As String
            Get
                Return ResourceManager.GetString("T0530", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0531() As String
            Get
                Return ResourceManager.GetString("T0531", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0532() As String
            Get
                Return ResourceManager.GetString("T0532", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0533() As String
            Get
                Return ResourceManager.GetString("T0533", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0534() As String
            Get
                Return ResourceManager.GetString("T0534", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0535() As String
            Get
                Return ResourceManager.GetString("T0535", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0536() As String
            Get
                Return ResourceManager.GetString("T0536", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0537() As String
            Get
                Return ResourceManager.GetString("T0537", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0538() As String
            Get
                Return ResourceManager.GetString("T0538", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0539() As String
            Get
                Return ResourceManager.GetString("T0539", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0540() As String
            Get
                Return ResourceManager.GetString("T0540", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0541() As String
            Get
                Return ResourceManager.GetString("T0541", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0542() As String
            Get
                Return ResourceManager.GetString("T0542", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0543() As String
            Get
                Return ResourceManager.GetString("T0543", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0544() As String
            Get
                Return ResourceManager.GetString("T0544", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0545() As String
            Get
                Return ResourceManager.GetString("T0545", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0546() As String
            Get
                Return ResourceManager.GetString("T0546", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0547() As String
            Get
                Return ResourceManager.GetString("T0547", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0548() As String
            Get
                Return ResourceManager.GetString("T0548", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0549() As String
            Get
                Return ResourceManager.GetString("T0549", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0550() As String
            Get
                Return ResourceManager.GetString("T0550", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0551() As String
            Get
                Return ResourceManager.GetString("T0551", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0552() As String
            Get
                Return ResourceManager.GetString("T0552", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0553() As String
            Get
                Return ResourceManager.GetString("T0553", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0554() As String
            Get
                Return ResourceManager.GetString("T0554", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0555() As String
            Get
                Return ResourceManager.GetString("T0555", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0556() As String
            Get
                Return ResourceManager.GetString("T0556", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0557() As String
            Get
                Return ResourceManager.GetString("T0557", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0558() As String
            Get
                Return ResourceManager.GetString("T0558", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0559() As String
            Get
                Return ResourceManager.GetString("T0559", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0560() As String
            Get
                Return ResourceManager.GetString("T0560", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0561() As String
            Get
                Return ResourceManager.GetString("T0561", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0562() As String
            Get
                Return ResourceManager.GetString("T0562", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0563() As String
            Get
                Return ResourceManager.GetString("T0563", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0564() As String
            Get
                Return ResourceManager.GetString("T0564", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0565() As String
            Get
                Return ResourceManager.GetString("T0565", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0566() As String
            Get
                Return ResourceManager.GetString("T0566", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0567() As String
            Get
                Return ResourceManager.GetString("T0567", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0568() As String
            Get
                Return ResourceManager.GetString("T0568", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0569() As String
            Get
                Return ResourceManager.GetString("T0569", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0570() As String
            Get
                Return ResourceManager.GetString("T0570", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0571() As String
            Get
                Return ResourceManager.GetString("T0571", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0572() As String
            Get
                Return ResourceManager.GetString("T0572", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0573() As String
            Get
                Return ResourceManager.GetString("T0573", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0574() As String
            Get
                Return ResourceManager.GetString("T0574", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0575() As String
            Get
                Return ResourceManager.GetString("T0575", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0576() As String
            Get
                Return ResourceManager.GetString("T0576", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0577() As String
            Get
                Return ResourceManager.GetString("T0577", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0578() As String
            Get
                Return ResourceManager.GetString("T0578", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0579() As String
            Get
                Return ResourceManager.GetString("T0579", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0580() As String
            Get
                Return ResourceManager.GetString("T0580", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0581() As String
            Get
                Return ResourceManager.GetString("T0581", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0582() As String
            Get
                Return ResourceManager.GetString("T0582", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0583() As String
            Get
                Return ResourceManager.GetString("T0583", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0584() As String
            Get
                Return ResourceManager.GetString("T0584", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0585() As String
            Get
                Return ResourceManager.GetString("T0585", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0586() As String
            Get
                Return ResourceManager.GetString("T0586", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0587() As String
            Get
                Return ResourceManager.GetString("T0587", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0588() As String
            Get
                Return ResourceManager.GetString("T0588", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0589() As String
            Get
                Return ResourceManager.GetString("T0589", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0590() As String
            Get
                Return ResourceManager.GetString("T0590", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0591() As String
            Get
                Return ResourceManager.GetString("T0591", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0592() As String
            Get
                Return ResourceManager.GetString("T0592", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0593() As String
            Get
                Return ResourceManager.GetString("T0593", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0594() As String
            Get
                Return ResourceManager.GetString("T0594", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0595() As String
            Get
                Return ResourceManager.GetString("T0595", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0596() As String
            Get
                Return ResourceManager.GetString("T0596", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0597() As String
            Get
                Return ResourceManager.GetString("T0597", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0598() As String
            Get
                Return ResourceManager.GetString("T0598", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0599() As String
            Get
                Return ResourceManager.GetString("T0599", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0600() As String
            Get
                Return ResourceManager.GetString("T0600", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0601() As String
            Get
                Return ResourceManager.GetString("T0601", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0602() As String
            Get
                Return ResourceManager.GetString("T0602", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0603() As String
            Get
                Return ResourceManager.GetString("T0603", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0604() As String
            Get
                Return ResourceManager.GetString("T0604", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0605() As String
            Get
                Return ResourceManager.GetString("T0605", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0606() As String
            Get
                Return ResourceManager.GetString("T0606", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0607() As String
            Get
                Return ResourceManager.GetString("T0607", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0608() As String
            Get
                Return ResourceManager.GetString("T0608", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0609() As String
            Get
                Return ResourceManager.GetString("T0609", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0610() As String
            Get
                Return ResourceManager.GetString("T0610", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0611() As String
            Get
                Return ResourceManager.GetString("T0611", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0612() As String
            Get
                Return ResourceManager.GetString("T0612", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0613() As String
            Get
                Return ResourceManager.GetString("T0613", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0614() As String
            Get
                Return ResourceManager.GetString("T0614", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0615() As String
            Get
                Return ResourceManager.GetString("T0615", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0616() As String
            Get
                Return ResourceManager.GetString("T0616", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0617() As String
            Get
                Return ResourceManager.GetString("T0617", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0618() As String
            Get
                Return ResourceManager.GetString("T0618", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0619() As String
            Get
                Return ResourceManager.GetString("T0619", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0620() As String
            Get
                Return ResourceManager.GetString("T0620", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0621() As String
            Get
                Return ResourceManager.GetString("T0621", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0622() As String
            Get
                Return ResourceManager.GetString("T0622", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0623() As String
            Get
                Return ResourceManager.GetString("T0623", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0624() As String
            Get
                Return ResourceManager.GetString("T0624", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0625() As String
            Get
                Return ResourceManager.GetString("T0625", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0626() As String
            Get
                Return ResourceManager.GetString("T0626", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0627() As String
            Get
                Return ResourceManager.GetString("T0627", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0628() As String
            Get
                Return ResourceManager.GetString("T0628", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0629() As String
            Get
                Return ResourceManager.GetString("T0629", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0630() As String
            Get
                Return ResourceManager.GetString("T0630", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0631() As String
            Get
                Return ResourceManager.GetString("T0631", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0632() As String
            Get
                Return ResourceManager.GetString("T0632", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0633() As String
            Get
                Return ResourceManager.GetString("T0633", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0634() As String
            Get
                Return ResourceManager.GetString("T0634", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0635() As String
            Get
                Return ResourceManager.GetString("T0635", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0636() As String
            Get
                Return ResourceManager.GetString("T0636", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0637() As String
            Get
                Return ResourceManager.GetString("T0637", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0638() As String
            Get
                Return ResourceManager.GetString("T0638", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0639() As String
            Get
                Return ResourceManager.GetString("T0639", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0640() As String
            Get
                Return ResourceManager.GetString("T0640", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0641() As String
            Get
                Return ResourceManager.GetString("T0641", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0642() As String
            Get
                Return ResourceManager.GetString("T0642", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0643() As String
            Get
                Return ResourceManager.GetString("T0643", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0644() As String
            Get
                Return ResourceManager.GetString("T0644", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0645() As String
            Get
                Return ResourceManager.GetString("T0645", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0646() As String
            Get
                Return ResourceManager.GetString("T0646", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0647() As String
            Get
                Return ResourceManager.GetString("T0647", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0648() As String
            Get
                Return ResourceManager.GetString("T0648", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0649() As String
            Get
                Return ResourceManager.GetString("T0649", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0650() As String
            Get
                Return ResourceManager.GetString("T0650", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0651() As String
            Get
                Return ResourceManager.GetString("T0651", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0652() As String
            Get
                Return ResourceManager.GetString("T0652", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0653() As String
            Get
                Return ResourceManager.GetString("T0653", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0654() As String
            Get
                Return ResourceManager.GetString("T0654", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0655() As String
            Get
                Return ResourceManager.GetString("T0655", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0656() As String
            Get
                Return ResourceManager.GetString("T0656", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0657() As String
            Get
                Return ResourceManager.GetString("T0657", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0658() As String
            Get
                Return ResourceManager.GetString("T0658", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0659() As String
            Get
                Return ResourceManager.GetString("T0659", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0660() As String
            Get
                Return ResourceManager.GetString("T0660", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0661() As String
            Get
                Return ResourceManager.GetString("T0661", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0662() As String
            Get
                Return ResourceManager.GetString("T0662", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0663() As String
            Get
                Return ResourceManager.GetString("T0663", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0664() As String
            Get
                Return ResourceManager.GetString("T0664", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0665() As String
            Get
                Return ResourceManager.GetString("T0665", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0666() As String
            Get
                Return ResourceManager.GetString("T0666", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0667() As String
            Get
                Return ResourceManager.GetString("T0667", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0668() As String
            Get
                Return ResourceManager.GetString("T0668", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0669() As String
            Get
                Return ResourceManager.GetString("T0669", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0670() As String
            Get
                Return ResourceManager.GetString("T0670", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0671() As String
            Get
                Return ResourceManager.GetString("T0671", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0672() As String
            Get
                Return ResourceManager.GetString("T0672", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0673() As String
            Get
                Return ResourceManager.GetString("T0673", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0674() As String
            Get
                Return ResourceManager.GetString("T0674", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0675() As String
            Get
                Return ResourceManager.GetString("T0675", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0676() As String
            Get
                Return ResourceManager.GetString("T0676", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0677() As String
            Get
                Return ResourceManager.GetString("T0677", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0678() As String
            Get
                Return ResourceManager.GetString("T0678", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0679() As String
            Get
                Return ResourceManager.GetString("T0679", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0680() As String
            Get
                Return ResourceManager.GetString("T0680", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0681() As String
            Get
                Return ResourceManager.GetString("T0681", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0682() As String
            Get
                Return ResourceManager.GetString("T0682", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0683() As String
            Get
                Return ResourceManager.GetString("T0683", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0684() As String
            Get
                Return ResourceManager.GetString("T0684", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0685() As String
            Get
                Return ResourceManager.GetString("T0685", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0686() As String
            Get
                Return ResourceManager.GetString("T0686", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
