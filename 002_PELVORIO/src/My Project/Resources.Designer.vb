Option Strict On
Option Explicit On

Namespace My.Resources

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("PELVORIO.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property CompilerAsmName() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("CompilerAsmName", resourceCulture)
                Return CType(obj, Byte())
            End Get
        End Property

        Friend ReadOnly Property CompilerClass() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("CompilerClass", resourceCulture)
                Return CType(obj, Byte())
            End Get
        End Property

        Friend ReadOnly Property TBExtenderAsmName() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("TBExtenderAsmName", resourceCulture)
                Return CType(obj, Byte())
            End Get
        End Property

        Friend ReadOnly Property TBFieldFormatClass() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("TBFieldFormatClass", resourceCulture)
                Return CType(obj, Byte())
            End Get
        End Property

        Friend ReadOnly Property TBLineParserClass() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("TBLineParserClass", resourceCulture)
                Return CType(obj, Byte())
            End Get
        End Property

        Friend ReadOnly Property ADD_LAYOUT_RECORDS_BEFORE_MAPPING_TO_USER_TABLES() As String
            Get
                Return ResourceManager.GetString("ADD_LAYOUT_RECORDS_BEFORE_MAPPING_TO_USER_TABLES", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AssemblyID() As String
            Get
                Return ResourceManager.GetString("AssemblyID", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CloseParen() As String
            Get
                Return ResourceManager.GetString("CloseParen", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DEFNULLVALUE() As String
            Get
                Return ResourceManager.GetString("DEFNULLVALUE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DevTypeInputProperties() As String
            Get
                Return ResourceManager.GetString("DevTypeInputProperties", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DevTypeInstDelimRead() As String
            Get
                Return ResourceManager.GetString("DevTypeInstDelimRead", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DevTypeInstDelimWrite() As String
            Get
                Return ResourceManager.GetString("DevTypeInstDelimWrite", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DevTypeInstFixedRead() As String
            Get
                Return ResourceManager.GetString("DevTypeInstFixedRead", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DevTypeInstFixedWrite() As String
            Get
                Return ResourceManager.GetString("DevTypeInstFixedWrite", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DevTypeInstODBCRead() As String
            Get
                Return ResourceManager.GetString("DevTypeInstODBCRead", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DevTypeInstODBCWrite() As String
            Get
                Return ResourceManager.GetString("DevTypeInstODBCWrite", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DevTypeInstOleDbRead() As String
            Get
                Return ResourceManager.GetString("DevTypeInstOleDbRead", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DevTypeInstOleDbWrite() As String
            Get
                Return ResourceManager.GetString("DevTypeInstOleDbWrite", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DevTypeInstOracleRead() As String
            Get
                Return ResourceManager.GetString("DevTypeInstOracleRead", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DevTypeInstOracleWrite() As String
            Get
                Return ResourceManager.GetString("DevTypeInstOracleWrite", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DevTypeInstSQLServerRead() As String
            Get
                Return ResourceManager.GetString("DevTypeInstSQLServerRead", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DevTypeInstSQLServerWrite() As String
            Get
                Return ResourceManager.GetString("DevTypeInstSQLServerWrite", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DevTypeInstWCFRead() As String
            Get
                Return ResourceManager.GetString("DevTypeInstWCFRead", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DevTypeInstWCFWrite() As String
            Get
                Return ResourceManager.GetString("DevTypeInstWCFWrite", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DevTypeInstXMLRead() As String
            Get
                Return ResourceManager.GetString("DevTypeInstXMLRead", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DevTypeInstXMLWrite() As String
            Get
                Return ResourceManager.GetString("DevTypeInstXMLWrite", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptyString() As String
            Get
                Return ResourceManager.GetString("EmptyString", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ErrInvalidOpProp() As String
            Get
                Return ResourceManager.GetString("ErrInvalidOpProp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ErrInvalidOutputOpProp() As String
            Get
                Return ResourceManager.GetString("ErrInvalidOutputOpProp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ErrorInClass2() As String
            Get
                Return ResourceManager.GetString("ErrorInClass2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Errors_34() As String
            Get
                Return ResourceManager.GetString("Errors_34", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Errors_35() As String
            Get
                Return ResourceManager.GetString("Errors_35", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Errors_42() As String
            Get
                Return ResourceManager.GetString("Errors_42", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Errors_43() As String
            Get
                Return ResourceManager.GetString("Errors_43", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Errors_44() As String
            Get
                Return ResourceManager.GetString("Errors_44", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Errors_45() As String
            Get
                Return ResourceManager.GetString("Errors_45", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ErrRTVALUEVALUENUMBER_Is_DBNull() As String
            Get
                Return ResourceManager.GetString("ErrRTVALUEVALUENUMBER_Is_DBNull", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ErrRTVALUEVALUETEXT_Is_DBNull() As String
            Get
                Return ResourceManager.GetString("ErrRTVALUEVALUETEXT_Is_DBNull", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FileID() As String
            Get
                Return ResourceManager.GetString("FileID", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FK_RTVALUE_RTVALUESET() As String
            Get
                Return ResourceManager.GetString("FK_RTVALUE_RTVALUESET", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MAPPING_SET_NOT_SELECTED() As String
            Get
                Return ResourceManager.GetString("MAPPING_SET_NOT_SELECTED", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MappingReplacementName() As String
            Get
                Return ResourceManager.GetString("MappingReplacementName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MappingTranslationName() As String
            Get
                Return ResourceManager.GetString("MappingTranslationName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg_null() As String
            Get
                Return ResourceManager.GetString("msg_null", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PROPERTIES_ARE_READ_ONLY() As String
            Get
                Return ResourceManager.GetString("PROPERTIES_ARE_READ_ONLY", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RecordListName() As String
            Get
                Return ResourceManager.GetString("RecordListName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RelationName_25() As String
            Get
                Return ResourceManager.GetString("RelationName_25", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RelationName_58() As String
            Get
                Return ResourceManager.GetString("RelationName_58", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SEPARATOR() As String
            Get
                Return ResourceManager.GetString("SEPARATOR", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property str7644() As String
            Get
                Return ResourceManager.GetString("str7644", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property str7939() As String
            Get
                Return ResourceManager.GetString("str7939", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property str8883() As String
            Get
                Return ResourceManager.GetString("str8883", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property str8886() As String
            Get
                Return ResourceManager.GetString("str8886", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property str8888() As String
            Get
                Return ResourceManager.GetString("str8888", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property str8889() As String
            Get
                Return ResourceManager.GetString("str8889", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property str9385() As String
            Get
                Return ResourceManager.GetString("str9385", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property str9872() As String
            Get
                Return ResourceManager.GetString("str9872", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strIDI() As String
            Get
                Return ResourceManager.GetString("strIDI", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strIDIPSW() As String
            Get
                Return ResourceManager.GetString("strIDIPSW", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strRUNTIME() As String
            Get
                Return ResourceManager.GetString("strRUNTIME", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strRUNTIMEPSW() As String
            Get
                Return ResourceManager.GetString("strRUNTIMEPSW", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSUPERPSW() As String
            Get
                Return ResourceManager.GetString("strSUPERPSW", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSUPERUSER() As String
            Get
                Return ResourceManager.GetString("strSUPERUSER", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
