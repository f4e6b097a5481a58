Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Public Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("BelmeZo.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Public ReadOnly Property str0() As String
            Get
                Return ResourceManager.GetString("str0", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1() As String
            Get
                Return ResourceManager.GetString("str1", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str10() As String
            Get
                Return ResourceManager.GetString("str10", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str100() As String
            Get
                Return ResourceManager.GetString("str100", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1000() As String
            Get
                Return ResourceManager.GetString("str1000", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1001() As String
            Get
                Return ResourceManager.GetString("str1001", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1002() As String
            Get
                Return ResourceManager.GetString("str1002", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1003() As String
            Get
                Return ResourceManager.GetString("str1003", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1004() As String
            Get
                Return ResourceManager.GetString("str1004", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str101() As String
            Get
                Return ResourceManager.GetString("str101", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1010() As String
            Get
                Return ResourceManager.GetString("str1010", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1011() As String
            Get
                Return ResourceManager.GetString("str1011", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1012() As String
            Get
                Return ResourceManager.GetString("str1012", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1013() As String
            Get
                Return ResourceManager.GetString("str1013", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1014() As String
            Get
                Return ResourceManager.GetString("str1014", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1015() As String
            Get
                Return ResourceManager.GetString("str1015", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1016() As String
            Get
                Return ResourceManager.GetString("str1016", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1017() As String
            Get
                Return ResourceManager.GetString("str1017", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1018() As String
            Get
                Return ResourceManager.GetString("str1018", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1019() As String
            Get
                Return ResourceManager.GetString("str1019", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str102() As String
            Get
                Return ResourceManager.GetString("str102", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1020() As String
            Get
                Return ResourceManager.GetString("str1020", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1021() As String
            Get
                Return ResourceManager.GetString("str1021", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1022() As String
            Get
                Return ResourceManager.GetString("str1022", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1023() As String
            Get
                Return ResourceManager.GetString("str1023", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1024() As String
            Get
                Return ResourceManager.GetString("str1024", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1025() As String
            Get
                Return ResourceManager.GetString("str1025", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1026() As String
            Get
                Return ResourceManager.GetString("str1026", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str103() As String
            Get
                Return ResourceManager.GetString("str103", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1030() As String
            Get
                Return ResourceManager.GetString("str1030", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1031() As String
            Get
                Return ResourceManager.GetString("str1031", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1032() As String
            Get
                Return ResourceManager.GetString("str1032", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str104() As String
            Get
                Return ResourceManager.GetString("str104", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1040() As String
            Get
                Return ResourceManager.GetString("str1040", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1041() As String
            Get
                Return ResourceManager.GetString("str1041", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1042() As String
            Get
                Return ResourceManager.GetString("str1042", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1043() As String
            Get
                Return ResourceManager.GetString("str1043", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str105() As String
            Get
                Return ResourceManager.GetString("str105", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1050() As String
            Get
                Return ResourceManager.GetString("str1050", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1051() As String
            Get
                Return ResourceManager.GetString("str1051", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1052() As String
            Get
                Return ResourceManager.GetString("str1052", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1053() As String
            Get
                Return ResourceManager.GetString("str1053", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1054() As String
            Get
                Return ResourceManager.GetString("str1054", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1055() As String
            Get
                Return ResourceManager.GetString("str1055", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1056() As String
            Get
                Return ResourceManager.GetString("str1056", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1057() As String
            Get
                Return ResourceManager.GetString("str1057", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1058() As String
            Get
                Return ResourceManager.GetString("str1058", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1059() As String
            Get
                Return ResourceManager.GetString("str1059", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str106() As String
            Get
                Return ResourceManager.GetString("str106", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1060() As String
            Get
                Return ResourceManager.GetString("str1060", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1061() As String
            Get
                Return ResourceManager.GetString("str1061", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1062() As String
            Get
                Return ResourceManager.GetString("str1062", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str107() As String
            Get
                Return ResourceManager.GetString("str107", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1070() As String
            Get
                Return ResourceManager.GetString("str1070", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1071() As String
            Get
                Return ResourceManager.GetString("str1071", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1072() As String
            Get
                Return ResourceManager.GetString("str1072", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1073() As String
            Get
                Return ResourceManager.GetString("str1073", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1074() As String
            Get
                Return ResourceManager.GetString("str1074", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1075() As String
            Get
                Return ResourceManager.GetString("str1075", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1076() As String
            Get
                Return ResourceManager.GetString("str1076", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1077() As String
            Get
                Return ResourceManager.GetString("str1077", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str108() As String
            Get
                Return ResourceManager.GetString("str108", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1080() As String
            Get
                Return ResourceManager.GetString("str1080", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1081() As String
            Get
                Return ResourceManager.GetString("str1081", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1082() As String
            Get
                Return ResourceManager.GetString("str1082", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1083() As String
            Get
                Return ResourceManager.GetString("str1083", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1084() As String
            Get
                Return ResourceManager.GetString("str1084", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1085() As String
            Get
                Return ResourceManager.GetString("str1085", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1086() As String
            Get
                Return ResourceManager.GetString("str1086", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1087() As String
            Get
                Return ResourceManager.GetString("str1087", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1088() As String
            Get
                Return ResourceManager.GetString("str1088", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1089() As String
            Get
                Return ResourceManager.GetString("str1089", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str109() As String
            Get
                Return ResourceManager.GetString("str109", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1090() As String
            Get
                Return ResourceManager.GetString("str1090", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1091() As String
            Get
                Return ResourceManager.GetString("str1091", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1092() As String
            Get
                Return ResourceManager.GetString("str1092", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str11() As String
            Get
                Return ResourceManager.GetString("str11", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str110() As String
            Get
                Return ResourceManager.GetString("str110", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1100() As String
            Get
                Return ResourceManager.GetString("str1100", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1101() As String
            Get
                Return ResourceManager.GetString("str1101", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1102() As String
            Get
                Return ResourceManager.GetString("str1102", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1103() As String
            Get
                Return ResourceManager.GetString("str1103", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1104() As String
            Get
                Return ResourceManager.GetString("str1104", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1105() As String
            Get
                Return ResourceManager.GetString("str1105", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1106() As String
            Get
                Return ResourceManager.GetString("str1106", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1107() As String
            Get
                Return ResourceManager.GetString("str1107", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1108() As String
            Get
                Return ResourceManager.GetString("str1108", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1109() As String
            Get
                Return ResourceManager.GetString("str1109", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str111() As String
            Get
                Return ResourceManager.GetString("str111", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1110() As String
            Get
                Return ResourceManager.GetString("str1110", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1111() As String
            Get
                Return ResourceManager.GetString("str1111", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1112() As String
            Get
                Return ResourceManager.GetString("str1112", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1113() As String
            Get
                Return ResourceManager.GetString("str1113", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1114() As String
            Get
                Return ResourceManager.GetString("str1114", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1115() As String
            Get
                Return ResourceManager.GetString("str1115", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1116() As String
            Get
                Return ResourceManager.GetString("str1116", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1117() As String
            Get
                Return ResourceManager.GetString("str1117", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1118() As String
            Get
                Return ResourceManager.GetString("str1118", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1119() As String
            Get
                Return ResourceManager.GetString("str1119", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str112() As String
            Get
                Return ResourceManager.GetString("str112", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1120() As String
            Get
                Return ResourceManager.GetString("str1120", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1121() As String
            Get
                Return ResourceManager.GetString("str1121", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1122() As String
            Get
                Return ResourceManager.GetString("str1122", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1123() As String
            Get
                Return ResourceManager.GetString("str1123", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1124() As String
            Get
                Return ResourceManager.GetString("str1124", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1125() As String
            Get
                Return ResourceManager.GetString("str1125", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1126() As String
            Get
                Return ResourceManager.GetString("str1126", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1127() As String
            Get
                Return ResourceManager.GetString("str1127", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1128() As String
            Get
                Return ResourceManager.GetString("str1128", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1129() As String
            Get
                Return ResourceManager.GetString("str1129", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str113() As String
            Get
                Return ResourceManager.GetString("str113", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1130() As String
            Get
                Return ResourceManager.GetString("str1130", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1131() As String
            Get
                Return ResourceManager.GetString("str1131", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1132() As String
            Get
                Return ResourceManager.GetString("str1132", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1133() As String
            Get
                Return ResourceManager.GetString("str1133", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1134() As String
            Get
                Return ResourceManager.GetString("str1134", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1135() As String
            Get
                Return ResourceManager.GetString("str1135", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1136() As String
            Get
                Return ResourceManager.GetString("str1136", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1137() As String
            Get
                Return ResourceManager.GetString("str1137", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1138() As String
            Get
                Return ResourceManager.GetString("str1138", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1139() As String
            Get
                Return ResourceManager.GetString("str1139", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str114() As String
            Get
                Return ResourceManager.GetString("str114", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1140() As String
            Get
                Return ResourceManager.GetString("str1140", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1141() As String
            Get
                Return ResourceManager.GetString("str1141", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1142() As String
            Get
                Return ResourceManager.GetString("str1142", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1143() As String
            Get
                Return ResourceManager.GetString("str1143", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1144() As String
            Get
                Return ResourceManager.GetString("str1144", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1145() As String
            Get
                Return ResourceManager.GetString("str1145", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1146() As String
            Get
                Return ResourceManager.GetString("str1146", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1147() As String
            Get
                Return ResourceManager.GetString("str1147", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1148() As String
            Get
                Return ResourceManager.GetString("str1148", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1149() As String
            Get
                Return ResourceManager.GetString("str1149", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str115() As String
            Get
                Return ResourceManager.GetString("str115", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1150() As String
            Get
                Return ResourceManager.GetString("str1150", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1151() As String
            Get
                Return ResourceManager.GetString("str1151", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1152() As String
            Get
                Return ResourceManager.GetString("str1152", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1153() As String
            Get
                Return ResourceManager.GetString("str1153", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1154() As String
            Get
                Return ResourceManager.GetString("str1154", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1155() As String
            Get
                Return ResourceManager.GetString("str1155", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1156() As String
            Get
                Return ResourceManager.GetString("str1156", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1157() As String
            Get
                Return ResourceManager.GetString("str1157", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str116() As String
            Get
                Return ResourceManager.GetString("str116", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1160() As String
            Get
                Return ResourceManager.GetString("str1160", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1161() As String
            Get
                Return ResourceManager.GetString("str1161", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1162() As String
            Get
                Return ResourceManager.GetString("str1162", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1163() As String
            Get
                Return ResourceManager.GetString("str1163", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1164() As String
            Get
                Return ResourceManager.GetString("str1164", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1165() As String
            Get
                Return ResourceManager.GetString("str1165", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1166() As String
            Get
                Return ResourceManager.GetString("str1166", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1167() As String
            Get
                Return ResourceManager.GetString("str1167", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1168() As String
            Get
                Return ResourceManager.GetString("str1168", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1169() As String
            Get
                Return ResourceManager.GetString("str1169", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str117() As String
            Get
                Return ResourceManager.GetString("str117", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1170() As String
            Get
                Return ResourceManager.GetString("str1170", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str118() As String
            Get
                Return ResourceManager.GetString("str118", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1180() As String
            Get
                Return ResourceManager.GetString("str1180", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1181() As String
            Get
                Return ResourceManager.GetString("str1181", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1182() As String
            Get
                Return ResourceManager.GetString("str1182", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1183() As String
            Get
                Return ResourceManager.GetString("str1183", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1184() As String
            Get
                Return ResourceManager.GetString("str1184", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1185() As String
            Get
                Return ResourceManager.GetString("str1185", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str119() As String
            Get
                Return ResourceManager.GetString("str119", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str12() As String
            Get
                Return ResourceManager.GetString("str12", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str120() As String
            Get
                Return ResourceManager.GetString("str120", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1200() As String
            Get
                Return ResourceManager.GetString("str1200", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1201() As String
            Get
                Return ResourceManager.GetString("str1201", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1202() As String
            Get
                Return ResourceManager.GetString("str1202", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1203() As String
            Get
                Return ResourceManager.GetString("str1203", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1204() As String
            Get
                Return ResourceManager.GetString("str1204", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1205() As String
            Get
                Return ResourceManager.GetString("str1205", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str121() As String
            Get
                Return ResourceManager.GetString("str121", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str122() As String
            Get
                Return ResourceManager.GetString("str122", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str123() As String
            Get
                Return ResourceManager.GetString("str123", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str124() As String
            Get
                Return ResourceManager.GetString("str124", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str125() As String
            Get
                Return ResourceManager.GetString("str125", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str126() As String
            Get
                Return ResourceManager.GetString("str126", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str127() As String
            Get
                Return ResourceManager.GetString("str127", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str128() As String
            Get
                Return ResourceManager.GetString("str128", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str129() As String
            Get
                Return ResourceManager.GetString("str129", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str13() As String
            Get
                Return ResourceManager.GetString("str13", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str130() As String
            Get
                Return ResourceManager.GetString("str130", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str131() As String
            Get
                Return ResourceManager.GetString("str131", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str132() As String
            Get
                Return ResourceManager.GetString("str132", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str133() As String
            Get
                Return ResourceManager.GetString("str133", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str134() As String
            Get
                Return ResourceManager.GetString("str134", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str135() As String
            Get
                Return ResourceManager.GetString("str135", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str136() As String
            Get
                Return ResourceManager.GetString("str136", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str137() As String
            Get
                Return ResourceManager.GetString("str137", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str138() As String
            Get
                Return ResourceManager.GetString("str138", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str139() As String
            Get
                Return ResourceManager.GetString("str139", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str14() As String
            Get
                Return ResourceManager.GetString("str14", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str140() As String
            Get
                Return ResourceManager.GetString("str140", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str141() As String
            Get
                Return ResourceManager.GetString("str141", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str142() As String
            Get
                Return ResourceManager.GetString("str142", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str143() As String
            Get
                Return ResourceManager.GetString("str143", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str144() As String
            Get
                Return ResourceManager.GetString("str144", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str145() As String
            Get
                Return ResourceManager.GetString("str145", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str146() As String
            Get
                Return ResourceManager.GetString("str146", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str147() As String
            Get
                Return ResourceManager.GetString("str147", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str148() As String
            Get
                Return ResourceManager.GetString("str148", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str149() As String
            Get
                Return ResourceManager.GetString("str149", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str15() As String
            Get
                Return ResourceManager.GetString("str15", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str150() As String
            Get
                Return ResourceManager.GetString("str150", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str151() As String
            Get
                Return ResourceManager.GetString("str151", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str152() As String
            Get
                Return ResourceManager.GetString("str152", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str153() As String
            Get
                Return ResourceManager.GetString("str153", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str154() As String
            Get
                Return ResourceManager.GetString("str154", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str155() As String
            Get
                Return ResourceManager.GetString("str155", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str156() As String
            Get
                Return ResourceManager.GetString("str156", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str157() As String
            Get
                Return ResourceManager.GetString("str157", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str16() As String
            Get
                Return ResourceManager.GetString("str16", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str160() As String
            Get
                Return ResourceManager.GetString("str160", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str161() As String
            Get
                Return ResourceManager.GetString("str161", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str162() As String
            Get
                Return ResourceManager.GetString("str162", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str163() As String
            Get
                Return ResourceManager.GetString("str163", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str164() As String
            Get
                Return ResourceManager.GetString("str164", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str165() As String
            Get
                Return ResourceManager.GetString("str165", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str166() As String
            Get
                Return ResourceManager.GetString("str166", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str167() As String
            Get
                Return ResourceManager.GetString("str167", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str168() As String
            Get
                Return ResourceManager.GetString("str168", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str169() As String
            Get
                Return ResourceManager.GetString("str169", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str17() As String
            Get
                Return ResourceManager.GetString("str17", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str170() As String
            Get
                Return ResourceManager.GetString("str170", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str18() As String
            Get
                Return ResourceManager.GetString("str18", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str180() As String
            Get
                Return ResourceManager.GetString("str180", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1800() As String
            Get
                Return ResourceManager.GetString("str1800", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1801() As String
            Get
                Return ResourceManager.GetString("str1801", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1802() As String
            Get
                Return ResourceManager.GetString("str1802", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1803() As String
            Get
                Return ResourceManager.GetString("str1803", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1804() As String
            Get
                Return ResourceManager.GetString("str1804", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1805() As String
            Get
                Return ResourceManager.GetString("str1805", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1806() As String
            Get
                Return ResourceManager.GetString("str1806", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1807() As String
            Get
                Return ResourceManager.GetString("str1807", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1808() As String
            Get
                Return ResourceManager.GetString("str1808", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str181() As String
            Get
                Return ResourceManager.GetString("str181", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1811() As String
            Get
                Return ResourceManager.GetString("str1811", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1812() As String
            Get
                Return ResourceManager.GetString("str1812", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str182() As String
            Get
                Return ResourceManager.GetString("str182", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1821() As String
            Get
                Return ResourceManager.GetString("str1821", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1822() As String
            Get
                Return ResourceManager.GetString("str1822", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str183() As String
            Get
                Return ResourceManager.GetString("str183", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1831() As String
            Get
                Return ResourceManager.GetString("str1831", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1832() As String
            Get
                Return ResourceManager.GetString("str1832", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1833() As String
            Get
                Return ResourceManager.GetString("str1833", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1834() As String
            Get
                Return ResourceManager.GetString("str1834", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1835() As String
            Get
                Return ResourceManager.GetString("str1835", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str184() As String
            Get
                Return ResourceManager.GetString("str184", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1841() As String
            Get
                Return ResourceManager.GetString("str1841", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str185() As String
            Get
                Return ResourceManager.GetString("str185", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str19() As String
            Get
                Return ResourceManager.GetString("str19", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1900() As String
            Get
                Return ResourceManager.GetString("str1900", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1901() As String
            Get
                Return ResourceManager.GetString("str1901", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1902() As String
            Get
                Return ResourceManager.GetString("str1902", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1903() As String
            Get
                Return ResourceManager.GetString("str1903", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1904() As String
            Get
                Return ResourceManager.GetString("str1904", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1905() As String
            Get
                Return ResourceManager.GetString("str1905", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1906() As String
            Get
                Return ResourceManager.GetString("str1906", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1907() As String
            Get
                Return ResourceManager.GetString("str1907", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1908() As String
            Get
                Return ResourceManager.GetString("str1908", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1909() As String
            Get
                Return ResourceManager.GetString("str1909", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1910() As String
            Get
                Return ResourceManager.GetString("str1910", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1911() As String
            Get
                Return ResourceManager.GetString("str1911", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1912() As String
            Get
                Return ResourceManager.GetString("str1912", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1913() As String
            Get
                Return ResourceManager.GetString("str1913", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1914() As String
            Get
                Return ResourceManager.GetString("str1914", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1915() As String
            Get
                Return ResourceManager.GetString("str1915", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1916() As String
            Get
                Return ResourceManager.GetString("str1916", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1917() As String
            Get
                Return ResourceManager.GetString("str1917", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1918() As String
            Get
                Return ResourceManager.GetString("str1918", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1919() As String
            Get
                Return ResourceManager.GetString("str1919", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1920() As String
            Get
                Return ResourceManager.GetString("str1920", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1921() As String
            Get
                Return ResourceManager.GetString("str1921", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1922() As String
            Get
                Return ResourceManager.GetString("str1922", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1923() As String
            Get
                Return ResourceManager.GetString("str1923", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1924() As String
            Get
                Return ResourceManager.GetString("str1924", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1925() As String
            Get
                Return ResourceManager.GetString("str1925", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1926() As String
            Get
                Return ResourceManager.GetString("str1926", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1927() As String
            Get
                Return ResourceManager.GetString("str1927", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1928() As String
            Get
                Return ResourceManager.GetString("str1928", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1929() As String
            Get
                Return ResourceManager.GetString("str1929", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1930() As String
            Get
                Return ResourceManager.GetString("str1930", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1931() As String
            Get
                Return ResourceManager.GetString("str1931", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1932() As String
            Get
                Return ResourceManager.GetString("str1932", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1933() As String
            Get
                Return ResourceManager.GetString("str1933", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1934() As String
            Get
                Return ResourceManager.GetString("str1934", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1935() As String
            Get
                Return ResourceManager.GetString("str1935", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1936() As String
            Get
                Return ResourceManager.GetString("str1936", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1937() As String
            Get
                Return ResourceManager.GetString("str1937", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1938() As String
            Get
                Return ResourceManager.GetString("str1938", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1939() As String
            Get
                Return ResourceManager.GetString("str1939", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1940() As String
            Get
                Return ResourceManager.GetString("str1940", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1941() As String
            Get
                Return ResourceManager.GetString("str1941", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1942() As String
            Get
                Return ResourceManager.GetString("str1942", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1943() As String
            Get
                Return ResourceManager.GetString("str1943", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1944() As String
            Get
                Return ResourceManager.GetString("str1944", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1945() As String
            Get
                Return ResourceManager.GetString("str1945", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1946() As String
            Get
                Return ResourceManager.GetString("str1946", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1947() As String
            Get
                Return ResourceManager.GetString("str1947", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1948() As String
            Get
                Return ResourceManager.GetString("str1948", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1949() As String
            Get
                Return ResourceManager.GetString("str1949", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1950() As String
            Get
                Return ResourceManager.GetString("str1950", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1951() As String
            Get
                Return ResourceManager.GetString("str1951", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1952() As String
            Get
                Return ResourceManager.GetString("str1952", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1953() As String
            Get
                Return ResourceManager.GetString("str1953", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1954() As String
            Get
                Return ResourceManager.GetString("str1954", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1955() As String
            Get
                Return ResourceManager.GetString("str1955", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1956() As String
            Get
                Return ResourceManager.GetString("str1956", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1957() As String
            Get
                Return ResourceManager.GetString("str1957", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str1958() As String
            Get
                Return ResourceManager.GetString("str1958", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str2() As String
            Get
                Return ResourceManager.GetString("str2", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str20() As String
            Get
                Return ResourceManager.GetString("str20", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str200() As String
            Get
                Return ResourceManager.GetString("str200", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str201() As String
            Get
                Return ResourceManager.GetString("str201", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str202() As String
            Get
                Return ResourceManager.GetString("str202", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str203() As String
            Get
                Return ResourceManager.GetString("str203", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str204() As String
            Get
                Return ResourceManager.GetString("str204", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str205() As String
            Get
                Return ResourceManager.GetString("str205", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str21() As String
            Get
                Return ResourceManager.GetString("str21", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str22() As String
            Get
                Return ResourceManager.GetString("str22", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str23() As String
            Get
                Return ResourceManager.GetString("str23", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str24() As String
            Get
                Return ResourceManager.GetString("str24", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str25() As String
            Get
                Return ResourceManager.GetString("str25", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str26() As String
            Get
                Return ResourceManager.GetString("str26", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str3() As String
            Get
                Return ResourceManager.GetString("str3", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str30() As String
            Get
                Return ResourceManager.GetString("str30", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str31() As String
            Get
                Return ResourceManager.GetString("str31", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str32() As String
            Get
                Return ResourceManager.GetString("str32", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str4() As String
            Get
                Return ResourceManager.GetString("str4", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str40() As String
            Get
                Return ResourceManager.GetString("str40", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str41() As String
            Get
                Return ResourceManager.GetString("str41", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str42() As String
            Get
                Return ResourceManager.GetString("str42", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str43() As String
            Get
                Return ResourceManager.GetString("str43", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str50() As String
            Get
                Return ResourceManager.GetString("str50", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str51() As String
            Get
                Return ResourceManager.GetString("str51", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str52() As String
            Get
                Return ResourceManager.GetString("str52", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str53() As String
            Get
                Return ResourceManager.GetString("str53", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str54() As String
            Get
                Return ResourceManager.GetString("str54", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str55() As String
            Get
                Return ResourceManager.GetString("str55", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str56() As String
            Get
                Return ResourceManager.GetString("str56", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str57() As String
            Get
                Return ResourceManager.GetString("str57", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str58() As String
            Get
                Return ResourceManager.GetString("str58", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str59() As String
            Get
                Return ResourceManager.GetString("str59", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str60() As String
            Get
                Return ResourceManager.GetString("str60", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str61() As String
            Get
                Return ResourceManager.GetString("str61", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str62() As String
            Get
                Return ResourceManager.GetString("str62", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str70() As String
            Get
                Return ResourceManager.GetString("str70", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str71() As String
            Get
                Return ResourceManager.GetString("str71", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str72() As String
            Get
                Return ResourceManager.GetString("str72", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str73() As String
            Get
                Return ResourceManager.GetString("str73", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str74() As String
            Get
                Return ResourceManager.GetString("str74", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str75() As String
            Get
                Return ResourceManager.GetString("str75", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str76() As String
            Get
                Return ResourceManager.GetString("str76", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str77() As String
            Get
                Return ResourceManager.GetString("str77", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str80() As String
            Get
                Return ResourceManager.GetString("str80", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str800() As String
            Get
                Return ResourceManager.GetString("str800", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str801() As String
            Get
                Return ResourceManager.GetString("str801", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str802() As String
            Get
                Return ResourceManager.GetString("str802", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str803() As String
            Get
                Return ResourceManager.GetString("str803", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str804() As String
            Get
                Return ResourceManager.GetString("str804", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str805() As String
            Get
                Return ResourceManager.GetString("str805", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str806() As String
            Get
                Return ResourceManager.GetString("str806", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str807() As String
            Get
                Return ResourceManager.GetString("str807", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str808() As String
            Get
                Return ResourceManager.GetString("str808", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str81() As String
            Get
                Return ResourceManager.GetString("str81", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str811() As String
            Get
                Return ResourceManager.GetString("str811", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str812() As String
            Get
                Return ResourceManager.GetString("str812", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str82() As String
            Get
                Return ResourceManager.GetString("str82", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str821() As String
            Get
                Return ResourceManager.GetString("str821", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str822() As String
            Get
                Return ResourceManager.GetString("str822", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str83() As String
            Get
                Return ResourceManager.GetString("str83", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str831() As String
            Get
                Return ResourceManager.GetString("str831", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str832() As String
            Get
                Return ResourceManager.GetString("str832", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str833() As String
            Get
                Return ResourceManager.GetString("str833", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str834() As String
            Get
                Return ResourceManager.GetString("str834", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str835() As String
            Get
                Return ResourceManager.GetString("str835", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str84() As String
            Get
                Return ResourceManager.GetString("str84", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str841() As String
            Get
                Return ResourceManager.GetString("str841", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str85() As String
            Get
                Return ResourceManager.GetString("str85", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str86() As String
            Get
                Return ResourceManager.GetString("str86", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str87() As String
            Get
                Return ResourceManager.GetString("str87", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str88() As String
            Get
                Return ResourceManager.GetString("str88", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str89() As String
            Get
                Return ResourceManager.GetString("str89", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str90() As String
            Get
                Return ResourceManager.GetString("str90", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str900() As String
            Get
                Return ResourceManager.GetString("str900", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str901() As String
            Get
                Return ResourceManager.GetString("str901", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str902() As String
            Get
                Return ResourceManager.GetString("str902", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str903() As String
            Get
                Return ResourceManager.GetString("str903", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str904() As String
            Get
                Return ResourceManager.GetString("str904", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str905() As String
            Get
                Return ResourceManager.GetString("str905", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str906() As String
            Get
                Return ResourceManager.GetString("str906", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str907() As String
            Get
                Return ResourceManager.GetString("str907", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str908() As String
            Get
                Return ResourceManager.GetString("str908", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str909() As String
            Get
                Return ResourceManager.GetString("str909", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str91() As String
            Get
                Return ResourceManager.GetString("str91", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str910() As String
            Get
                Return ResourceManager.GetString("str910", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str911() As String
            Get
                Return ResourceManager.GetString("str911", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str912() As String
            Get
                Return ResourceManager.GetString("str912", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str913() As String
            Get
                Return ResourceManager.GetString("str913", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str914() As String
            Get
                Return ResourceManager.GetString("str914", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str915() As String
            Get
                Return ResourceManager.GetString("str915", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str916() As String
            Get
                Return ResourceManager.GetString("str916", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str917() As String
            Get
                Return ResourceManager.GetString("str917", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str918() As String
            Get
                Return ResourceManager.GetString("str918", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str919() As String
            Get
                Return ResourceManager.GetString("str919", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str92() As String
            Get
                Return ResourceManager.GetString("str92", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str920() As String
            Get
                Return ResourceManager.GetString("str920", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str921() As String
            Get
                Return ResourceManager.GetString("str921", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str922() As String
            Get
                Return ResourceManager.GetString("str922", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str923() As String
            Get
                Return ResourceManager.GetString("str923", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str924() As String
            Get
                Return ResourceManager.GetString("str924", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str925() As String
            Get
                Return ResourceManager.GetString("str925", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str926() As String
            Get
                Return ResourceManager.GetString("str926", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str927() As String
            Get
                Return ResourceManager.GetString("str927", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str928() As String
            Get
                Return ResourceManager.GetString("str928", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str929() As String
            Get
                Return ResourceManager.GetString("str929", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str930() As String
            Get
                Return ResourceManager.GetString("str930", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str931() As String
            Get
                Return ResourceManager.GetString("str931", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str932() As String
            Get
                Return ResourceManager.GetString("str932", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str933() As String
            Get
                Return ResourceManager.GetString("str933", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str934() As String
            Get
                Return ResourceManager.GetString("str934", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str935() As String
            Get
                Return ResourceManager.GetString("str935", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str936() As String
            Get
                Return ResourceManager.GetString("str936", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str937() As String
            Get
                Return ResourceManager.GetString("str937", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str938() As String
            Get
                Return ResourceManager.GetString("str938", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str939() As String
            Get
                Return ResourceManager.GetString("str939", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str940() As String
            Get
                Return ResourceManager.GetString("str940", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str941() As String
            Get
                Return ResourceManager.GetString("str941", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str942() As String
            Get
                Return ResourceManager.GetString("str942", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str943() As String
            Get
                Return ResourceManager.GetString("str943", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str944() As String
            Get
                Return ResourceManager.GetString("str944", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str945() As String
            Get
                Return ResourceManager.GetString("str945", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str946() As String
            Get
                Return ResourceManager.GetString("str946", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str947() As String
            Get
                Return ResourceManager.GetString("str947", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str948() As String
            Get
                Return ResourceManager.GetString("str948", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str949() As String
            Get
                Return ResourceManager.GetString("str949", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str950() As String
            Get
                Return ResourceManager.GetString("str950", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str951() As String
            Get
                Return ResourceManager.GetString("str951", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str952() As String
            Get
                Return ResourceManager.GetString("str952", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str953() As String
            Get
                Return ResourceManager.GetString("str953", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str954() As String
            Get
                Return ResourceManager.GetString("str954", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str955() As String
            Get
                Return ResourceManager.GetString("str955", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str956() As String
            Get
                Return ResourceManager.GetString("str956", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str957() As String
            Get
                Return ResourceManager.GetString("str957", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property str958() As String
            Get
                Return ResourceManager.GetString("str958", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
