' Hiding accessors of the Layout DataSet's own strings. Each member returns its own key, unless the code
' that must match it needs a value of a certain form (a relation name, a filter or format with the
' placeholders its callers fill, an empty text).
Namespace TextResources

    Public Class StringTable

        Public Shared Function DataLayoutNameFilter() As String
            Return "NAME = '{0}'"
        End Function

        Public Shared Function DefaultText() As String
            Return ""
        End Function

        Public Shared Function FK_CATLIST_IDICATSET() As String
            Return "FK_CATLIST_IDICATSET"
        End Function

        Public Shared Function FK_CATLIST_IDIFIELDSET() As String
            Return "FK_CATLIST_IDIFIELDSET"
        End Function

        Public Shared Function FK_CATLIST_IDIPROP() As String
            Return "FK_CATLIST_IDIPROP"
        End Function

        Public Shared Function FK_DL_IDIINCATSET() As String
            Return "FK_DL_IDIINCATSET"
        End Function

        Public Shared Function FK_DL_IDIOUTCATSET() As String
            Return "FK_DL_IDIOUTCATSET"
        End Function

        Public Shared Function FK_DL_IDIRECORDSET() As String
            Return "FK_DL_IDIRECORDSET"
        End Function

        Public Shared Function FK_FIELD_IDIFIELDSETC() As String
            Return "FK_FIELD_IDIFIELDSETC"
        End Function

        Public Shared Function FK_FIELD_IDIFIELDSETR() As String
            Return "FK_FIELD_IDIFIELDSETR"
        End Function

        Public Shared Function FK_FIELD_IDIFORMAT() As String
            Return "FK_FIELD_IDIFORMAT"
        End Function

        Public Shared Function FK_FIELD_IDIFORMATSET() As String
            Return "FK_FIELD_IDIFORMATSET"
        End Function

        Public Shared Function FK_FIELD_IDIPROP() As String
            Return "FK_FIELD_IDIPROP"
        End Function

        Public Shared Function FK_FIELD_IDIRECORD() As String
            Return "FK_FIELD_IDIRECORD"
        End Function

        Public Shared Function FK_FLDLIST_IDIFIELD() As String
            Return "FK_FLDLIST_IDIFIELD"
        End Function

        Public Shared Function FK_FLDLIST_IDIFIELDSET() As String
            Return "FK_FLDLIST_IDIFIELDSET"
        End Function

        Public Shared Function FK_FORMAT_IDIFORMATSET1() As String
            Return "FK_FORMAT_IDIFORMATSET1"
        End Function

        Public Shared Function FK_PROPERTIES_DATALAYOUT() As String
            Return "FK_PROPERTIES_DATALAYOUT"
        End Function

        Public Shared Function FK_PROP_IDIVALUESET() As String
            Return "FK_PROP_IDIVALUESET"
        End Function

        Public Shared Function FK_REC_IDIPROP() As String
            Return "FK_REC_IDIPROP"
        End Function

        Public Shared Function FK_RL_IDIRECORD() As String
            Return "FK_RL_IDIRECORD"
        End Function

        Public Shared Function FK_RL_IDIRECORDSET() As String
            Return "FK_RL_IDIRECORDSET"
        End Function

        Public Shared Function FK_RL_IDISUBSET() As String
            Return "FK_RL_IDISUBSET"
        End Function

        Public Shared Function FK_RS_IDIPARENTSET() As String
            Return "FK_RS_IDIPARENTSET"
        End Function

        Public Shared Function FK_VALUE_IDIVALUESET() As String
            Return "FK_VALUE_IDIVALUESET"
        End Function

        Public Shared Function LayoutDataSetName() As String
            Return "LayoutDataSetName"
        End Function

        Public Shared Function LayoutNamespace() As String
            Return "LayoutNamespace"
        End Function

    End Class

End Namespace

Public Class StringResources

    Public Shared Function BlankString() As String
        Return ""
    End Function

    Public Shared Function FormatSort_FIELD() As String
        Return "RECORDID = {0}"
    End Function

    Public Shared Function FormatSort_FIELD_byID() As String
        Return "RECORDID = {0} AND ID = {1}"
    End Function

    Public Shared Function Format_wcptOBJTYPEOBJID_1() As String
        Return "OBJID = {0}"
    End Function

    Public Shared Function LeftBracket() As String
        Return "LeftBracket"
    End Function

    Public Shared Function LeftBracketEscape() As String
        Return "LeftBracketEscape"
    End Function

    Public Shared Function ScriptNameFormat() As String
        Return "ScriptNameFormat{0}{1}"
    End Function

End Class

Public Class DataSetResources

    Public Shared Function Lookup_FIELD_by_NAME() As String
        Return "RECORDID = {0} AND NAME = '{1}'"
    End Function

End Class
