' Hiding accessor for the project's own strings: each member returns its own key, unless the code that
' must match it needs a value of a certain form.
Public Class TBStrings

    Public Shared Function SiteIdField() As String
        Return "SITEID"
    End Function

    Public Shared Function IdField() As String
        Return "ID"
    End Function

    Public Shared Function DeletedLocation() As String
        Return "DeletedLocation"
    End Function

    Public Shared Function LayoutLocationFormat() As String
        Return "LayoutLocationFormat {0} {1} {2} {3}"
    End Function

    Public Shared Function OperationLineLocationFormat() As String
        Return "OperationLineLocationFormat {0} {1} {2} {3}"
    End Function

    Public Shared Function OperationLocationFormat() As String
        Return "OperationLocationFormat {0} {1} {2}"
    End Function

    Public Shared Function ItemLocationFormat() As String
        Return "ItemLocationFormat {0} {1}"
    End Function

    Public Shared Function ScriptLineLocationFormat() As String
        Return "ScriptLineLocationFormat {0} {1}"
    End Function

End Class
