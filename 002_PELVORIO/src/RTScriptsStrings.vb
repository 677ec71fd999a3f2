' Hiding accessors used by the RTScripts DataSet and ActivePasswordHash: each member returns its own
' key, unless the code that must match it needs a value of a certain form (a relation or column name
' the DataSet creates, a filter or format with the placeholders its callers fill).

Public Class EncodedStrings

    Public Class Table

        ' Column checked for DBNull before SITEID is read.
        Public Shared Function NullCheckColumn() As String
            Return "SITEID"
        End Function

        Public Shared Function PropertiesNamePrefix() As String
            Return "PropertiesNamePrefix"
        End Function

        Public Shared Function ValueSetNamePrefix() As String
            Return "ValueSetNamePrefix"
        End Function

        Public Shared Function PropIdCastMessage() As String
            Return "PropIdCastMessage"
        End Function

        ' Relation RTPROPERTIES -> RUNTIMESCRIPTITEM, as created in RTScripts.InitClass.
        Public Shared Function PropertiesRelation() As String
            Return "FK_RTSI_IDIPROP"
        End Function

        ' Relation RUNTIMESCRIPT -> RUNTIMESCRIPTITEM, as created in RTScripts.InitClass.
        Public Shared Function ScriptRelation() As String
            Return "FK_RTSI_IDIRTSCRIPT"
        End Function

        ' Relation RUNTIMESCRIPTITEM -> RUNTIMESCRIPTOP, as created in RTScripts.InitClass.
        Public Shared Function OperationsRelation() As String
            Return "FK_RTSO_IDIRTSCRIPTITEM"
        End Function

    End Class

    Public Class Instance

        ' Filled with salt, user ID and time.
        Public Shared Function HashInputFormat() As String
            Return "{0}{1}{2}"
        End Function

        ' Two hex digits per byte.
        Public Shared Function HexByteFormat() As String
            Return "x2"
        End Function

        Public Shared Function InvalidHashLengthMessage() As String
            Return "InvalidHashLengthMessage"
        End Function

    End Class

End Class

Namespace Global.VeltaNo.My

    Public Class InternalToolBoxResources

        ' Relation RTVALUESET -> RTPROPERTIES, as created in RTScripts.InitClass.
        Public Shared ReadOnly Property ProjectInternalToolBoxNameSpace_a11845fd514b4a2daa3d14e606b8d774 As String
            Get
                Return "FK_PROP_IDIVALUESET"
            End Get
        End Property

        ' Relation RTPROPERTIES -> RUNTIMESCRIPTGROUP, as created in RTScripts.InitClass.
        Public Shared ReadOnly Property ProjectInternalToolBoxNameSpace_5635fd427c8c4b72a5ce4f966c4ff079 As String
            Get
                Return "FK_RTSG_IDIPROP"
            End Get
        End Property

        ' Relation RTPROPERTIES -> RUNTIMESCRIPT, as created in RTScripts.InitClass.
        Public Shared ReadOnly Property ProjectInternalToolBoxNameSpace_17a1d9877bf742d3949157cff44e1c25 As String
            Get
                Return "FK_RTS_IDIPROP"
            End Get
        End Property

        ' Relation RTPROPERTIES -> RUNTIMESCRIPTOP, as created in RTScripts.InitClass.
        Public Shared ReadOnly Property ProjectInternalToolBoxNameSpace_c395c2dabd5c4640b4509d33d296fb65 As String
            Get
                Return "FK_RTPROPERTIES_RUNTIMESCRIPTOP"
            End Get
        End Property

        ' Relation RTPROPERTIES -> RUNTIMESCRIPTITEM, as created in RTScripts.InitClass.
        Public Shared ReadOnly Property ProjectInternalToolBoxNameSpace_02f372576ca24b829b9b5ca48cfe9dfb As String
            Get
                Return "FK_RTSI_IDIPROP"
            End Get
        End Property

        ' Relation RTVALUESET -> RTVALUE, as created in RTScripts.InitClass.
        Public Shared ReadOnly Property ProjectInternalToolBoxNameSpace_8b58842b7fb74f4d87b69dba84dbc375 As String
            Get
                Return "FK_VALUE_IDIVALUESET"
            End Get
        End Property

        Public Shared ReadOnly Property ProjectInternalToolBoxNameSpace_bd79c922352449f48935d8f6ff662588 As String
            Get
                Return "ProjectInternalToolBoxNameSpace_bd79c922352449f48935d8f6ff662588"
            End Get
        End Property

        Public Shared ReadOnly Property ProjectInternalToolBoxNameSpace_dfe73256076b4f2a891084fff44deb94 As String
            Get
                Return "ProjectInternalToolBoxNameSpace_dfe73256076b4f2a891084fff44deb94"
            End Get
        End Property

        ' Row filter on RTVALUE, filled with the value set ID.
        Public Shared ReadOnly Property ProjectInternalToolBoxNameSpace_ValueSetFilter As String
            Get
                Return "VALUESETID = {0}"
            End Get
        End Property

        ' Sort expression on RTVALUE.
        Public Shared ReadOnly Property ProjectInternalToolBoxNameSpace_ValueSort As String
            Get
                Return "VALUEINDEX, VALUEORDER"
            End Get
        End Property

        Public Shared ReadOnly Property ProjectInternalToolBoxNameSpace_ValueSetNamePrefix As String
            Get
                Return "ProjectInternalToolBoxNameSpace_ValueSetNamePrefix"
            End Get
        End Property

    End Class

End Namespace
