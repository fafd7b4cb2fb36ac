Namespace My.Resources

    Partial Friend Class ResGermanDE

        Friend Shared ReadOnly Property T0962() As String
            Get
                Return ResourceManager.GetString("T0962", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0963() As String
            Get
                Return ResourceManager.GetString("T0963", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0964() As String
            Get
                Return ResourceManager.GetString("T0964", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0965() As String
            Get
                Return ResourceManager.GetString("T0965", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0966() As String
            Get
                Return ResourceManager.GetString("T0966", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0967() As String
            Get
                Return ResourceManager.GetString("T0967", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0968() As String
            Get
                Return ResourceManager.GetString("T0968", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0969() As String
            Get
                Return ResourceManager.GetString("T0969", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0970() As String
            Get
                Return ResourceManager.GetString("T0970", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0971() As String
            Get
                Return ResourceManager.GetString("T0971", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0972() As String
            Get
                Return ResourceManager.GetString("T0972", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0973() As String
            Get
                Return ResourceManager.GetString("T0973", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0974() As String
            Get
                Return ResourceManager.GetString("T0974", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0975() As String
            Get
                Return ResourceManager.GetString("T0975", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0976() As String
            Get
                Return ResourceManager.GetString("T0976", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0977() As String
            Get
                Return ResourceManager.GetString("T0977", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0978() As String
            Get
                Return ResourceManager.GetString("T0978", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0979() As String
            Get
                Return ResourceManager.GetString("T0979", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0980() As String
            Get
                Return ResourceManager.GetString("T0980", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0981() As String
            Get
                Return ResourceManager.GetString("T0981", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0982() As String
            Get
                Return ResourceManager.GetString("T0982", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0983() As String
            Get
                Return ResourceManager.GetString("T0983", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0984() As String
            Get
                Return ResourceManager.GetString("T0984", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0985() As String
            Get
                Return ResourceManager.GetString("T0985", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0986() As String
            Get
                Return ResourceManager.GetString("T0986", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0987() As String
            Get
                Return ResourceManager.GetString("T0987", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0988() As String
            Get
                Return ResourceManager.GetString("T0988", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0989() As String
            Get
                Return ResourceManager.GetString("T0989", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0990() As String
            Get
                Return ResourceManager.GetString("T0990", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0991() As String
            Get
                Return ResourceManager.GetString("T0991", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0992() As String
            Get
                Return ResourceManager.GetString("T0992", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0993() As String
            Get
                Return ResourceManager.GetString("T0993", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0994() As String
            Get
                Return ResourceManager.GetString("T0994", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0995() As String
            Get
                Return ResourceManager.GetString("T0995", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0996() As String
            Get
                Return ResourceManager.GetString("T0996", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0997() As String
            Get
                Return ResourceManager.GetString("T0997", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0998() As String
            Get
                Return ResourceManager.GetString("T0998", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0999() As String
            Get
                Return ResourceManager.GetString("T0999", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1000() As String
            Get
                Return ResourceManager.GetString("T1000", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1001() As String
            Get
                Return ResourceManager.GetString("T1001", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1002() As String
            Get
                Return ResourceManager.GetString("T1002", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1003() As String
            Get
                Return ResourceManager.GetString("T1003", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1004() As String
            Get
                Return ResourceManager.GetString("T1004", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1005() As String
            Get
                Return ResourceManager.GetString("T1005", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1006() As String
            Get
                Return ResourceManager.GetString("T1006", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1007() As String
            Get
                Return ResourceManager.GetString("T1007", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1008() As String
            Get
                Return ResourceManager.GetString("T1008", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1009() As String
            Get
                Return ResourceManager.GetString("T1009", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1010() As String
            Get
                Return ResourceManager.GetString("T1010", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1011() As String
            Get
                Return ResourceManager.GetString("T1011", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1012() As String
            Get
                Return ResourceManager.GetString("T1012", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1013() As String
            Get
                Return ResourceManager.GetString("T1013", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1014() As String
            Get
                Return ResourceManager.GetString("T1014", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1015() As String
            Get
                Return ResourceManager.GetString("T1015", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1016() As String
            Get
                Return ResourceManager.GetString("T1016", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1017() As String
            Get
                Return ResourceManager.GetString("T1017", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1018() As String
            Get
                Return ResourceManager.GetString("T1018", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1019() As String
            Get
                Return ResourceManager.GetString("T1019", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1020() As String
            Get
                Return ResourceManager.GetString("T1020", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1021() As String
            Get
                Return ResourceManager.GetString("T1021", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1022() As String
            Get
                Return ResourceManager.GetString("T1022", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1023() As String
            Get
                Return ResourceManager.GetString("T1023", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1024() As String
            Get
                Return ResourceManager.GetString("T1024", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1025() As String
            Get
                Return ResourceManager.GetString("T1025", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1026() As String
            Get
                Return ResourceManager.GetString("T1026", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1027() As String
            Get
                Return ResourceManager.GetString("T1027", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1028() As String
            Get
                Return ResourceManager.GetString("T1028", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1029() As String
            Get
                Return ResourceManager.GetString("T1029", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1030() As String
            Get
                Return ResourceManager.GetString("T1030", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1031() As String
            Get
                Return ResourceManager.GetString("T1031", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1032() As String
            Get
                Return ResourceManager.GetString("T1032", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1033() As String
            Get
                Return ResourceManager.GetString("T1033", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1034() As String
            Get
                Return ResourceManager.GetString("T1034", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1035() As String
            Get
                Return ResourceManager.GetString("T1035", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1036() As String
            Get
                Return ResourceManager.GetString("T1036", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1037() As String
            Get
                Return ResourceManager.GetString("T1037", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1038() As String
            Get
                Return ResourceManager.GetString("T1038", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1039() As String
            Get
                Return ResourceManager.GetString("T1039", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1040() As String
            Get
                Return ResourceManager.GetString("T1040", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1041() As String
            Get
                Return ResourceManager.GetString("T1041", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1042() As String
            Get
                Return ResourceManager.GetString("T1042", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1043() As String
            Get
                Return ResourceManager.GetString("T1043", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1044() As String
            Get
                Return ResourceManager.GetString("T1044", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1045() As String
            Get
                Return ResourceManager.GetString("T1045", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1046() As String
            Get
                Return ResourceManager.GetString("T1046", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1047() As String
            Get
                Return ResourceManager.GetString("T1047", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1048() As String
            Get
                Return ResourceManager.GetString("T1048", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1049() As String
            Get
                Return ResourceManager.GetString("T1049", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1050() As String
            Get
                Return ResourceManager.GetString("T1050", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1051() As String
            Get
                Return ResourceManager.GetString("T1051", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1052() As String
            Get
                Return ResourceManager.GetString("T1052", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1053() As String
            Get
                Return ResourceManager.GetString("T1053", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1054() As String
            Get
                Return ResourceManager.GetString("T1054", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1055() As String
            Get
                Return ResourceManager.GetString("T1055", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1056() As String
            Get
                Return ResourceManager.GetString("T1056", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1057() As String
            Get
                Return ResourceManager.GetString("T1057", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1058() As String
            Get
                Return ResourceManager.GetString("T1058", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1059() As String
            Get
                Return ResourceManager.GetString("T1059", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1060() As String
            Get
                Return ResourceManager.GetString("T1060", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1061() As String
            Get
                Return ResourceManager.GetString("T1061", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1062() As String
            Get
                Return ResourceManager.GetString("T1062", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1063() As String
            Get
                Return ResourceManager.GetString("T1063", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1064() As String
            Get
                Return ResourceManager.GetString("T1064", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1065() As String
            Get
                Return ResourceManager.GetString("T1065", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1066() As String
            Get
                Return ResourceManager.GetString("T1066", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1067() As String
            Get
                Return ResourceManager.GetString("T1067", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1068() As String
            Get
                Return ResourceManager.GetString("T1068", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1069() As String
            Get
                Return ResourceManager.GetString("T1069", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1070() As String
            Get
                Return ResourceManager.GetString("T1070", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1071() As String
            Get
                Return ResourceManager.GetString("T1071", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1072() As String
            Get
                Return ResourceManager.GetString("T1072", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1073() As String
            Get
                Return ResourceManager.GetString("T1073", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1074() As String
            Get
                Return ResourceManager.GetString("T1074", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1075() As String
            Get
                Return ResourceManager.GetString("T1075", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1076() As String
            Get
                Return ResourceManager.GetString("T1076", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1077() As String
            Get
                Return ResourceManager.GetString("T1077", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1078() As String
            Get
                Return ResourceManager.GetString("T1078", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1079() As String
            Get
                Return ResourceManager.GetString("T1079", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1080() As String
            Get
                Return ResourceManager.GetString("T1080", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1081() As String
            Get
                Return ResourceManager.GetString("T1081", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1082() As String
            Get
                Return ResourceManager.GetString("T1082", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1083() As String
            Get
                Return ResourceManager.GetString("T1083", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1084() As String
            Get
                Return ResourceManager.GetString("T1084", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1085() As String
            Get
                Return ResourceManager.GetString("T1085", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1086() As String
            Get
                Return ResourceManager.GetString("T1086", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1087() As String
            Get
                Return ResourceManager.GetString("T1087", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1088() As String
            Get
                Return ResourceManager.GetString("T1088", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1089() As String
            Get
                Return ResourceManager.GetString("T1089", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1090() As String
            Get
                Return ResourceManager.GetString("T1090", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1091() As String
            Get
                Return ResourceManager.GetString("T1091", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1092() As String
            Get
                Return ResourceManager.GetString("T1092", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1093() As String
            Get
                Return ResourceManager.GetString("T1093", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1094() As String
            Get
                Return ResourceManager.GetString("T1094", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1095() As String
            Get
                Return ResourceManager.GetString("T1095", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1096() As String
            Get
                Return ResourceManager.GetString("T1096", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1097() As String
            Get
                Return ResourceManager.GetString("T1097", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1098() As String
            Get
                Return ResourceManager.GetString("T1098", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1099() As String
            Get
                Return ResourceManager.GetString("T1099", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1100() As String
            Get
                Return ResourceManager.GetString("T1100", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1101() As String
            Get
                Return ResourceManager.GetString("T1101", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1102() As String
            Get
                Return ResourceManager.GetString("T1102", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1103() As String
            Get
                Return ResourceManager.GetString("T1103", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1104() As String
            Get
                Return ResourceManager.GetString("T1104", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1105() As String
            Get
                Return ResourceManager.GetString("T1105", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1106() As String
            Get
                Return ResourceManager.GetString("T1106", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1107() As String
            Get
                Return ResourceManager.GetString("T1107", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1108() As String
            Get
                Return ResourceManager.GetString("T1108", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1109() As String
            Get
                Return ResourceManager.GetString("T1109", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1110() As String
            Get
                Return ResourceManager.GetString("T1110", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1111() As String
            Get
                Return ResourceManager.GetString("T1111", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1112() As String
            Get
                Return ResourceManager.GetString("T1112", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1113() As String
            Get
                Return ResourceManager.GetString("T1113", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1114() As String
            Get
                Return ResourceManager.GetString("T1114", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1115() As String
            Get
                Return ResourceManager.GetString("T1115", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1116() As String
            Get
                Return ResourceManager.GetString("T1116", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1117() As String
            Get
                Return ResourceManager.GetString("T1117", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1118() As String
            Get
                Return ResourceManager.GetString("T1118", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1119() As String
            Get
                Return ResourceManager.GetString("T1119", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1120() As String
            Get
                Return ResourceManager.GetString("T1120", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1121() As String
            Get
                Return ResourceManager.GetString("T1121", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1122() As String
            Get
                Return ResourceManager.GetString("T1122", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1123() As String
            Get
                Return ResourceManager.GetString("T1123", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1124() As String
            Get
                Return ResourceManager.GetString("T1124", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1125() As String
            Get
                Return ResourceManager.GetString("T1125", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1126() As String
            Get
                Return ResourceManager.GetString("T1126", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1127() As String
            Get
                Return ResourceManager.GetString("T1127", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1128() As String
            Get
                Return ResourceManager.GetString("T1128", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1129() As String
            Get
                Return ResourceManager.GetString("T1129", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1130() As String
            Get
                Return ResourceManager.GetString("T1130", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1131() As String
            Get
                Return ResourceManager.GetString("T1131", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1132() As String
            Get
                Return ResourceManager.GetString("T1132", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1133() As String
            Get
                Return ResourceManager.GetString("T1133", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1134() As String
            Get
                Return ResourceManager.GetString("T1134", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1135() As String
            Get
                Return ResourceManager.GetString("T1135", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1136() As String
            Get
                Return ResourceManager.GetString("T1136", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1137() As String
            Get
                Return ResourceManager.GetString("T1137", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1138() As String
            Get
                Return ResourceManager.GetString("T1138", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1139() As String
            Get
                Return ResourceManager.GetString("T1139", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1140() As String
            Get
                Return ResourceManager.GetString("T1140", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1141() As String
            Get
                Return ResourceManager.GetString("T1141", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1142() As String
            Get
                Return ResourceManager.GetString("T1142", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1143() As String
            Get
                Return ResourceManager.GetString("T1143", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1144() As String
            Get
                Return ResourceManager.GetString("T1144", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1145() As String
            Get
                Return ResourceManager.GetString("T1145", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1146() As String
            Get
                Return ResourceManager.GetString("T1146", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1147() As String
            Get
                Return ResourceManager.GetString("T1147", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1148() As String
            Get
                Return ResourceManager.GetString("T1148", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1149() As String
            Get
                Return ResourceManager.GetString("T1149", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1150() As String
            Get
                Return ResourceManager.GetString("T1150", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1151() As String
            Get
                Return ResourceManager.GetString("T1151", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1152() As String
            Get
                Return ResourceManager.GetString("T1152", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1153() As String
            Get
                Return ResourceManager.GetString("T1153", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1154() As String
            Get
                Return ResourceManager.GetString("T1154", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1155() As String
            Get
                Return ResourceManager.GetString("T1155", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1156() As String
            Get
                Return ResourceManager.GetString("T1156", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1157() As String
            Get
                Return ResourceManager.GetString("T1157", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1158() As String
            Get
                Return ResourceManager.GetString("T1158", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1159() As String
            Get
                Return ResourceManager.GetString("T1159", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1160() As String
            Get
                Return ResourceManager.GetString("T1160", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1161() As String
            Get
                Return ResourceManager.GetString("T1161", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1162() As String
            Get
                Return ResourceManager.GetString("T1162", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1163() As String
            Get
                Return ResourceManager.GetString("T1163", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1164() As String
            Get
                Return ResourceManager.GetString("T1164", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1165() As String
            Get
                Return ResourceManager.GetString("T1165", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1166() As String
            Get
                Return ResourceManager.GetString("T1166", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1167() As String
            Get
                Return ResourceManager.GetString("T1167", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1168() As String
            Get
                Return ResourceManager.GetString("T1168", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1169() As String
            Get
                Return ResourceManager.GetString("T1169", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1170() As String
            Get
                Return ResourceManager.GetString("T1170", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1171() As String
            Get
                Return ResourceManager.GetString("T1171", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1172() As String
            Get
                Return ResourceManager.GetString("T1172", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1173() As String
            Get
                Return ResourceManager.GetString("T1173", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1174() As String
            Get
                Return ResourceManager.GetString("T1174", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1175() As String
            Get
                Return ResourceManager.GetString("T1175", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1176() As String
            Get
                Return ResourceManager.GetString("T1176", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1177() As String
            Get
                Return ResourceManager.GetString("T1177", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1178() As String
            Get
                Return ResourceManager.GetString("T1178", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1179() As String
            Get
                Return ResourceManager.GetString("T1179", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1180() As String
            Get
                Return ResourceManager.GetString("T1180", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1181() As String
            Get
                Return ResourceManager.GetString("T1181", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1182() As String
            Get
                Return ResourceManager.GetString("T1182", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1183() As String
            Get
                Return ResourceManager.GetString("T1183", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1184() As String
            Get
                Return ResourceManager.GetString("T1184", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1185() As String
            Get
                Return ResourceManager.GetString("T1185", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1186() As String
            Get
                Return ResourceManager.GetString("T1186", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1187() As String
            Get
                Return ResourceManager.GetString("T1187", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1188() As String
            Get
                Return ResourceManager.GetString("T1188", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1189() As String
            Get
                Return ResourceManager.GetString("T1189", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1190() As String
            Get
                Return ResourceManager.GetString("T1190", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1191() As String
            Get
                Return ResourceManager.GetString("T1191", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1192() As String
            Get
                Return ResourceManager.GetString("T1192", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1193() As String
            Get
                Return ResourceManager.GetString("T1193", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1194() As String
            Get
                Return ResourceManager.GetString("T1194", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1195() As String
            Get
                Return ResourceManager.GetString("T1195", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1196() As String
            Get
                Return ResourceManager.GetString("T1196", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1197() As String
            Get
                Return ResourceManager.GetString("T1197", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1198() As String
            Get
                Return ResourceManager.GetString("T1198", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1199() As String
            Get
                Return ResourceManager.GetString("T1199", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1200() As String
            Get
                Return ResourceManager.GetString("T1200", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1201() As String
            Get
                Return ResourceManager.GetString("T1201", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1202() As String
            Get
                Return ResourceManager.GetString("T1202", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1203() As String
            Get
                Return ResourceManager.GetString("T1203", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1204() As String
            Get
                Return ResourceManager.GetString("T1204", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1205() As String
            Get
                Return ResourceManager.GetString("T1205", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1206() As String
            Get
                Return ResourceManager.GetString("T1206", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1207() As String
            Get
                Return ResourceManager.GetString("T1207", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1208() As String
            Get
                Return ResourceManager.GetString("T1208", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1209() As String
            Get
                Return ResourceManager.GetString("T1209", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1210() As String
            Get
                Return ResourceManager.GetString("T1210", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1211() As String
            Get
                Return ResourceManager.GetString("T1211", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1212() As String
            Get
                Return ResourceManager.GetString("T1212", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1213() As String
            Get
                Return ResourceManager.GetString("T1213", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1214() As String
            Get
                Return ResourceManager.GetString("T1214", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1215() As String
            Get
                Return ResourceManager.GetString("T1215", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1216() As String
            Get
                Return ResourceManager.GetString("T1216", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1217() As String
            Get
                Return ResourceManager.GetString("T1217", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1218() As String
            Get
                Return ResourceManager.GetString("T1218", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1219() As String
            Get
                Return ResourceManager.GetString("T1219", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1220() As String
            Get
                Return ResourceManager.GetString("T1220", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1221() As String
            Get
                Return ResourceManager.GetString("T1221", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1222() As String
            Get
                Return ResourceManager.GetString("T1222", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1223() As String
            Get
                Return ResourceManager.GetString("T1223", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1224() As String
            Get
                Return ResourceManager.GetString("T1224", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1225() As String
            Get
                Return ResourceManager.GetString("T1225", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1226() As String
            Get
                Return ResourceManager.GetString("T1226", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1227() As String
            Get
                Return ResourceManager.GetString("T1227", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1228() As String
            Get
                Return ResourceManager.GetString("T1228", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1229() As String
            Get
                Return ResourceManager.GetString("T1229", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1230() As String
            Get
                Return ResourceManager.GetString("T1230", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1231() As String
            Get
                Return ResourceManager.GetString("T1231", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1232() As String
            Get
                Return ResourceManager.GetString("T1232", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1233() As String
            Get
                Return ResourceManager.GetString("T1233", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1234() As String
            Get
                Return ResourceManager.GetString("T1234", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1235() As String
            Get
                Return ResourceManager.GetString("T1235", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
