Partial Public Class RTScripts
    Inherits Global.System.Data.DataSet

    ' Child relation RUNTIMESCRIPTGROUP -> RUNTIMESCRIPT, as created in InitClass.
    Friend Const TB_DATASETTYPE_RUNTIMESCRIPT As String = "FK_RTSGR_IDIRTSCRIPT"
    Friend Const TB_DATASETTYPE_RTPROPERTIES As String = "RTPROPERTIES_"
    Friend Const TB_DATASETYPE_RTVALUESET As String = "RTVALUESET_"
    Friend Const TB_RUNTIMESCRITPS_NAME As String = "Script"
    Friend Const TB_EMPTY_STRING As String = ""
    Friend Const TB_QUOTE As String = """"
    Friend Const TB_PLACEHOLDER_QUOTE As String = "'"
    Friend Const TB_COPY_OF As String = "Copy of "

    ''' <summary>
    ''' Object-info types of a script's source and assembly, one per user interface.
    ''' </summary>
    Public Enum OBJTYPEIDS
        RTSSRC = TBGlobals.ObjectTypes.RuntimeSourceASP
        RTSSRCWIN = TBGlobals.ObjectTypes.RuntimeSourceWin
        RTSASM = TBGlobals.ObjectTypes.RuntimeASMASP
        RTSASMWIN = TBGlobals.ObjectTypes.RuntimeASMWin
    End Enum

    Public Enum OBJSTATUS
        Inserted = 1
    End Enum

    Public Enum ValueSetTypes
        ScriptItemProperty = TBGlobals.DatasetTypes.DSRTScripts
    End Enum

End Class
