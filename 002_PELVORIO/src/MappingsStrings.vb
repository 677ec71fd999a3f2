' Hiding accessor for the project's own strings used by the Mappings DataSet: each key returns
' itself, unless the code that must match it needs a value of a certain form.
Public Class TB_RESX

    Public Shared Function GetString(ByVal Key As String) As String
        Select Case Key
            ' filter and sort expressions over the MAPPINGCONDITION and MAPPING columns
            Case "CONDGROUPFormat"
                Return "MAPPINGGROUPID = {0}"
            Case "MAPPINGCONDITIONSeqSort"
                Return "ID"
            Case "MAPPINGSeqSort"
                Return "SEQUENCE"
            ' operator texts as MAPPINGCONDITIONRow.ToString writes them
            Case "Equals1"
                Return "="
            Case "GreaterThan"
                Return ">"
            Case "LessThan"
                Return "<"
            Case "NotEquals"
                Return "<>"
            Case "LessThanOrEqual"
                Return "<="
            Case "GreaterThanOrEqual"
                Return ">="
            Case "IsLike"
                Return "LIKE"
            Case "IsNotLike"
                Return "NOT LIKE"
            Case "IsIn"
                Return "IN"
            Case "IsNotIn"
                Return "NOT IN"
            Case "IsNull"
                Return "IS NULL"
            Case "IsNotNull"
                Return "IS NOT NULL"
            ' a new mapping's from-item modifier: the template that leaves the item's value as it is
            Case "ConformItem"
                Return "{0}"
        End Select
        Return Key
    End Function

End Class
