Option Strict On
Option Explicit On

Namespace My.Resources

    Partial Friend Class ResGermanDE

        Private Shared ᡝᙈ As Global.System.Globalization.CultureInfo

        Friend Shared ReadOnly Property T0414() As String
            Get
                Return ResourceManager.GetString("T0414", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0415() As String
            Get
                Return ResourceManager.GetString("T0415", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0416() As String
            Get
                Return ResourceManager.GetString("T0416", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0417() As String
            Get
                Return ResourceManager.GetString("T0417", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0418() As String
            Get
                Return ResourceManager.GetString("T0418", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0419() As String
            Get
                Return ResourceManager.GetString("T0419", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0420() As String
            Get
                Return ResourceManager.GetString("T0420", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0421() As String
            Get
                Return ResourceManager.GetString("T0421", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0422() As String
            Get
                Return ResourceManager.GetString("T0422", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0423() As String
            Get
                Return ResourceManager.GetString("T0423", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0424() As String
            Get
                Return ResourceManager.GetString("T0424", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0425() As String
            Get
                Return ResourceManager.GetString("T0425", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0426() As String
            Get
                Return ResourceManager.GetString("T0426", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0427() As String
            Get
                Return ResourceManager.GetString("T0427", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0428() As String
            Get
                Return ResourceManager.GetString("T0428", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0429() As String
            Get
                Return ResourceManager.GetString("T0429", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0430() As String
            Get
                Return ResourceManager.GetString("T0430", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0431() As String
            Get
                Return ResourceManager.GetString("T0431", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0432() As String
            Get
                Return ResourceManager.GetString("T0432", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0433() As String
            Get
                Return ResourceManager.GetString("T0433", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0434() As String
            Get
                Return ResourceManager.GetString("T0434", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0435() As String
            Get
                Return ResourceManager.GetString("T0435", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0436() As String
            Get
                Return ResourceManager.GetString("T0436", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0437() As String
            Get
                Return ResourceManager.GetString("T0437", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0438() As String
            Get
                Return ResourceManager.GetString("T0438", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0439() As String
            Get
                Return ResourceManager.GetString("T0439", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0440() As String
            Get
                Return ResourceManager.GetString("T0440", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0441() As String
            Get
                Return ResourceManager.GetString("T0441", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0442() As String
            Get
                Return ResourceManager.GetString("T0442", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0443() As String
            Get
                Return ResourceManager.GetString("T0443", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0444() As String
            Get
                Return ResourceManager.GetString("T0444", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0445() As String
            Get
                Return ResourceManager.GetString("T0445", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0446() As String
            Get
                Return ResourceManager.GetString("T0446", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0447() As String
            Get
                Return ResourceManager.GetString("T0447", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0448() As String
            Get
                Return ResourceManager.GetString("T0448", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0449() As String
            Get
                Return ResourceManager.GetString("T0449", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0450() As String
            Get
                Return ResourceManager.GetString("T0450", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0451() As String
            Get
                Return ResourceManager.GetString("T0451", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0452() As String
            Get
                Return ResourceManager.GetString("T0452", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0453() As String
            Get
                Return ResourceManager.GetString("T0453", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0454() As String
            Get
                Return ResourceManager.GetString("T0454", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0455() As String
            Get
                Return ResourceManager.GetString("T0455", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0456() As String
            Get
                Return ResourceManager.GetString("T0456", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0457() As String
            Get
                Return ResourceManager.GetString("T0457", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0458() As String
            Get
                Return ResourceManager.GetString("T0458", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0459() As String
            Get
                Return ResourceManager.GetString("T0459", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0460() As String
            Get
                Return ResourceManager.GetString("T0460", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0461() As String
            Get
                Return ResourceManager.GetString("T0461", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0462() As String
            Get
                Return ResourceManager.GetString("T0462", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0463() As String
            Get
                Return ResourceManager.GetString("T0463", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0464() As String
            Get
                Return ResourceManager.GetString("T0464", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0465() As String
            Get
                Return ResourceManager.GetString("T0465", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0466() As String
            Get
                Return ResourceManager.GetString("T0466", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0467() As String
            Get
                Return ResourceManager.GetString("T0467", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0468() As String
            Get
                Return ResourceManager.GetString("T0468", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0469() As String
            Get
                Return ResourceManager.GetString("T0469", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0470() As String
            Get
                Return ResourceManager.GetString("T0470", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0471() As String
            Get
                Return ResourceManager.GetString("T0471", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0472() As String
            Get
                Return ResourceManager.GetString("T0472", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0473() As String
            Get
                Return ResourceManager.GetString("T0473", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0474() As String
            Get
                Return ResourceManager.GetString("T0474", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0475() As String
            Get
                Return ResourceManager.GetString("T0475", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0476() As String
            Get
                Return ResourceManager.GetString("T0476", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0477() As String
            Get
                Return ResourceManager.GetString("T0477", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0478() As String
            Get
                Return ResourceManager.GetString("T0478", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0479() As String
            Get
                Return ResourceManager.GetString("T0479", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0480() As String
            Get
                Return ResourceManager.GetString("T0480", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0481() As String
            Get
                Return ResourceManager.GetString("T0481", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0482() As String
            Get
                Return ResourceManager.GetString("T0482", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0483() As String
            Get
                Return ResourceManager.GetString("T0483", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0484() As String
            Get
                Return ResourceManager.GetString("T0484", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0485() As String
            Get
                Return ResourceManager.GetString("T0485", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0486() As String
            Get
                Return ResourceManager.GetString("T0486", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0487() As String
            Get
                Return ResourceManager.GetString("T0487", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0488() As String
            Get
                Return ResourceManager.GetString("T0488", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0489() As String
            Get
                Return ResourceManager.GetString("T0489", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0490() As String
            Get
                Return ResourceManager.GetString("T0490", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0491() As String
            Get
                Return ResourceManager.GetString("T0491", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0492() As String
            Get
                Return ResourceManager.GetString("T0492", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0493() As String
            Get
                Return ResourceManager.GetString("T0493", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0494() As String
            Get
                Return ResourceManager.GetString("T0494", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0495() As String
            Get
                Return ResourceManager.GetString("T0495", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0496() As String
            Get
                Return ResourceManager.GetString("T0496", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0497() As String
            Get
                Return ResourceManager.GetString("T0497", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0498() As String
            Get
                Return ResourceManager.GetString("T0498", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0499() As String
            Get
                Return ResourceManager.GetString("T0499", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0500() As String
            Get
                Return ResourceManager.GetString("T0500", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0501() As String
            Get
                Return ResourceManager.GetString("T0501", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0502() As String
            Get
                Return ResourceManager.GetString("T0502", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0503() As String
            Get
                Return ResourceManager.GetString("T0503", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0504() As String
            Get
                Return ResourceManager.GetString("T0504", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0505() As String
            Get
                Return ResourceManager.GetString("T0505", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0506() As String
            Get
                Return ResourceManager.GetString("T0506", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0507() As String
            Get
                Return ResourceManager.GetString("T0507", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0508() As String
            Get
                Return ResourceManager.GetString("T0508", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0509() As String
            Get
                Return ResourceManager.GetString("T0509", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0510() As String
            Get
                Return ResourceManager.GetString("T0510", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0511() As String
            Get
                Return ResourceManager.GetString("T0511", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0512() As String
            Get
                Return ResourceManager.GetString("T0512", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0513() As String
            Get
                Return ResourceManager.GetString("T0513", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0514() As String
            Get
                Return ResourceManager.GetString("T0514", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0515() As String
            Get
                Return ResourceManager.GetString("T0515", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0516() As String
            Get
                Return ResourceManager.GetString("T0516", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0517() As String
            Get
                Return ResourceManager.GetString("T0517", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0518() As String
            Get
                Return ResourceManager.GetString("T0518", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0519() As String
            Get
                Return ResourceManager.GetString("T0519", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0520() As String
            Get
                Return ResourceManager.GetString("T0520", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0521() As String
            Get
                Return ResourceManager.GetString("T0521", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0522() As String
            Get
                Return ResourceManager.GetString("T0522", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0523() As String
            Get
                Return ResourceManager.GetString("T0523", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0524() As String
            Get
                Return ResourceManager.GetString("T0524", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0525() As String
            Get
                Return ResourceManager.GetString("T0525", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0526() As String
            Get
                Return ResourceManager.GetString("T0526", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0527() As String
            Get
                Return ResourceManager.GetString("T0527", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0528() As String
            Get
                Return ResourceManager.GetString("T0528", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0529() As String
            Get
                Return ResourceManager.GetString("T0529", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0530() As String
            Get
                Return ResourceManager.GetString("T0530", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0531() As String
            Get
                Return ResourceManager.GetString("T0531", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0532() As String
            Get
                Return ResourceManager.GetString("T0532", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0533() As String
            Get
                Return ResourceManager.GetString("T0533", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0534() As String
            Get
                Return ResourceManager.GetString("T0534", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0535() As String
            Get
                Return ResourceManager.GetString("T0535", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0536() As String
            Get
                Return ResourceManager.GetString("T0536", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0537() As String
            Get
                Return ResourceManager.GetString("T0537", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0538() As String
            Get
                Return ResourceManager.GetString("T0538", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0539() As String
            Get
                Return ResourceManager.GetString("T0539", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0540() As String
            Get
                Return ResourceManager.GetString("T0540", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0541() As String
            Get
                Return ResourceManager.GetString("T0541", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0542() As String
            Get
                Return ResourceManager.GetString("T0542", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0543() As String
            Get
                Return ResourceManager.GetString("T0543", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0544() As String
            Get
                Return ResourceManager.GetString("T0544", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0545() As String
            Get
                Return ResourceManager.GetString("T0545", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0546() As String
            Get
                Return ResourceManager.GetString("T0546", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0547() As String
            Get
                Return ResourceManager.GetString("T0547", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0548() As String
            Get
                Return ResourceManager.GetString("T0548", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0549() As String
            Get
                Return ResourceManager.GetString("T0549", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0550() As String
            Get
                Return ResourceManager.GetString("T0550", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0551() As String
            Get
                Return ResourceManager.GetString("T0551", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0552() As String
            Get
                Return ResourceManager.GetString("T0552", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0553() As String
            Get
                Return ResourceManager.GetString("T0553", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0554() As String
            Get
                Return ResourceManager.GetString("T0554", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0555() As String
            Get
                Return ResourceManager.GetString("T0555", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0556() As String
            Get
                Return ResourceManager.GetString("T0556", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0557() As String
            Get
                Return ResourceManager.GetString("T0557", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0558() As String
            Get
                Return ResourceManager.GetString("T0558", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0559() As String
            Get
                Return ResourceManager.GetString("T0559", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0560() As String
            Get
                Return ResourceManager.GetString("T0560", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0561() As String
            Get
                Return ResourceManager.GetString("T0561", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0562() As String
            Get
                Return ResourceManager.GetString("T0562", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0563() As String
            Get
                Return ResourceManager.GetString("T0563", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0564() As String
            Get
                Return ResourceManager.GetString("T0564", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0565() As String
            Get
                Return ResourceManager.GetString("T0565", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0566() As String
            Get
                Return ResourceManager.GetString("T0566", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0567() As String
            Get
                Return ResourceManager.GetString("T0567", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0568() As String
            Get
                Return ResourceManager.GetString("T0568", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0569() As String
            Get
                Return ResourceManager.GetString("T0569", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0570() As String
            Get
                Return ResourceManager.GetString("T0570", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0571() As String
            Get
                Return ResourceManager.GetString("T0571", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0572() As String
            Get
                Return ResourceManager.GetString("T0572", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0573() As String
            Get
                Return ResourceManager.GetString("T0573", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0574() As String
            Get
                Return ResourceManager.GetString("T0574", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0575() As String
            Get
                Return ResourceManager.GetString("T0575", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0576() As String
            Get
                Return ResourceManager.GetString("T0576", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0577() As String
            Get
                Return ResourceManager.GetString("T0577", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0578() As String
            Get
                Return ResourceManager.GetString("T0578", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0579() As String
            Get
                Return ResourceManager.GetString("T0579", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0580() As String
            Get
                Return ResourceManager.GetString("T0580", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0581() As String
            Get
                Return ResourceManager.GetString("T0581", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0582() As String
            Get
                Return ResourceManager.GetString("T0582", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0583() As String
            Get
                Return ResourceManager.GetString("T0583", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0584() As String
            Get
                Return ResourceManager.GetString("T0584", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0585() As String
            Get
                Return ResourceManager.GetString("T0585", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0586() As String
            Get
                Return ResourceManager.GetString("T0586", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0587() As String
            Get
                Return ResourceManager.GetString("T0587", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0588() As String
            Get
                Return ResourceManager.GetString("T0588", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0589() As String
            Get
                Return ResourceManager.GetString("T0589", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0590() As String
            Get
                Return ResourceManager.GetString("T0590", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0591() As String
            Get
                Return ResourceManager.GetString("T0591", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0592() As String
            Get
                Return ResourceManager.GetString("T0592", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0593() As String
            Get
                Return ResourceManager.GetString("T0593", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0594() As String
            Get
                Return ResourceManager.GetString("T0594", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0595() As String
            Get
                Return ResourceManager.GetString("T0595", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0596() As String
            Get
                Return ResourceManager.GetString("T0596", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0597() As String
            Get
                Return ResourceManager.GetString("T0597", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0598() As String
            Get
                Return ResourceManager.GetString("T0598", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0599() As String
            Get
                Return ResourceManager.GetString("T0599", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0600() As String
            Get
                Return ResourceManager.GetString("T0600", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0601() As String
            Get
                Return ResourceManager.GetString("T0601", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0602() As String
            Get
                Return ResourceManager.GetString("T0602", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0603() As String
            Get
                Return ResourceManager.GetString("T0603", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0604() As String
            Get
                Return ResourceManager.GetString("T0604", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0605() As String
            Get
                Return ResourceManager.GetString("T0605", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0606() As String
            Get
                Return ResourceManager.GetString("T0606", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0607() As String
            Get
                Return ResourceManager.GetString("T0607", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0608() As String
            Get
                Return ResourceManager.GetString("T0608", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0609() As String
            Get
                Return ResourceManager.GetString("T0609", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0610() As String
            Get
                Return ResourceManager.GetString("T0610", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0611() As String
            Get
                Return ResourceManager.GetString("T0611", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0612() As String
            Get
                Return ResourceManager.GetString("T0612", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0613() As String
            Get
                Return ResourceManager.GetString("T0613", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0614() As String
            Get
                Return ResourceManager.GetString("T0614", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0615() As String
            Get
                Return ResourceManager.GetString("T0615", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0616() As String
            Get
                Return ResourceManager.GetString("T0616", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0617() As String
            Get
                Return ResourceManager.GetString("T0617", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0618() As String
            Get
                Return ResourceManager.GetString("T0618", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0619() As String
            Get
                Return ResourceManager.GetString("T0619", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0620() As String
            Get
                Return ResourceManager.GetString("T0620", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0621() As String
            Get
                Return ResourceManager.GetString("T0621", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0622() As String
            Get
                Return ResourceManager.GetString("T0622", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0623() As String
            Get
                Return ResourceManager.GetString("T0623", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0624() As String
            Get
                Return ResourceManager.GetString("T0624", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0625() As String
            Get
                Return ResourceManager.GetString("T0625", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0626() As String
            Get
                Return ResourceManager.GetString("T0626", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0627() As String
            Get
                Return ResourceManager.GetString("T0627", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0628() As String
            Get
                Return ResourceManager.GetString("T0628", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0629() As String
            Get
                Return ResourceManager.GetString("T0629", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0630() As String
            Get
                Return ResourceManager.GetString("T0630", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0631() As String
            Get
                Return ResourceManager.GetString("T0631", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0632() As String
            Get
                Return ResourceManager.GetString("T0632", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0633() As String
            Get
                Return ResourceManager.GetString("T0633", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0634() As String
            Get
                Return ResourceManager.GetString("T0634", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0635() As String
            Get
                Return ResourceManager.GetString("T0635", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0636() As String
            Get
                Return ResourceManager.GetString("T0636", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0637() As String
            Get
                Return ResourceManager.GetString("T0637", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0638() As String
            Get
                Return ResourceManager.GetString("T0638", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0639() As String
            Get
                Return ResourceManager.GetString("T0639", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0640() As String
            Get
                Return ResourceManager.GetString("T0640", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0641() As String
            Get
                Return ResourceManager.GetString("T0641", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0642() As String
            Get
                Return ResourceManager.GetString("T0642", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0643() As String
            Get
                Return ResourceManager.GetString("T0643", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0644() As String
            Get
                Return ResourceManager.GetString("T0644", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0645() As String
            Get
                Return ResourceManager.GetString("T0645", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0646() As String
            Get
                Return ResourceManager.GetString("T0646", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0647() As String
            Get
                Return ResourceManager.GetString("T0647", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0648() As String
            Get
                Return ResourceManager.GetString("T0648", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0649() As String
            Get
                Return ResourceManager.GetString("T0649", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0650() As String
            Get
                Return ResourceManager.GetString("T0650", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0651() As String
            Get
                Return ResourceManager.GetString("T0651", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0652() As String
            Get
                Return ResourceManager.GetString("T0652", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0653() As String
            Get
                Return ResourceManager.GetString("T0653", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0654() As String
            Get
                Return ResourceManager.GetString("T0654", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0655() As String
            Get
                Return ResourceManager.GetString("T0655", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0656() As String
            Get
                Return ResourceManager.GetString("T0656", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0657() As String
            Get
                Return ResourceManager.GetString("T0657", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0658() As String
            Get
                Return ResourceManager.GetString("T0658", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0659() As String
            Get
                Return ResourceManager.GetString("T0659", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0660() As String
            Get
                Return ResourceManager.GetString("T0660", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0661() As String
            Get
                Return ResourceManager.GetString("T0661", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0662() As String
            Get
                Return ResourceManager.GetString("T0662", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0663() As String
            Get
                Return ResourceManager.GetString("T0663", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0664() As String
            Get
                Return ResourceManager.GetString("T0664", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0665() As String
            Get
                Return ResourceManager.GetString("T0665", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0666() As String
            Get
                Return ResourceManager.GetString("T0666", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0667() As String
            Get
                Return ResourceManager.GetString("T0667", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0668() As String
            Get
                Return ResourceManager.GetString("T0668", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0669() As String
            Get
                Return ResourceManager.GetString("T0669", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0670() As String
            Get
                Return ResourceManager.GetString("T0670", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0671() As String
            Get
                Return ResourceManager.GetString("T0671", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0672() As String
            Get
                Return ResourceManager.GetString("T0672", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0673() As String
            Get
                Return ResourceManager.GetString("T0673", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0674() As String
            Get
                Return ResourceManager.GetString("T0674", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0675() As String
            Get
                Return ResourceManager.GetString("T0675", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0676() As String
            Get
                Return ResourceManager.GetString("T0676", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0677() As String
            Get
                Return ResourceManager.GetString("T0677", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0678() As String
            Get
                Return ResourceManager.GetString("T0678", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0679() As String
            Get
                Return ResourceManager.GetString("T0679", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0680() As String
            Get
                Return ResourceManager.GetString("T0680", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0681() As String
            Get
                Return ResourceManager.GetString("T0681", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0682() As String
            Get
                Return ResourceManager.GetString("T0682", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0683() As String
            Get
                Return ResourceManager.GetString("T0683", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0684() As String
            Get
                Return ResourceManager.GetString("T0684", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0685() As String
            Get
                Return ResourceManager.GetString("T0685", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0686() As String
            Get
                Return ResourceManager.GetString("T0686", ᡝᙈ)
            End Get
        End Property

        Friend Shared ReadOnly Property T0687() As String
            Get
                Return ResourceManager.GetString("T0687", ᡝᙈ)
            End Get
        End Property
    End Class
End Namespace
