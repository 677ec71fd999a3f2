' Names of the Mappings DataSet's tables and relations, as the DataSet creates them.
Public Class TBSchema

    Public Class MAPPING
        Public Const RELN_MAPPINGGROUPID As String = "FK_MAPPINGGROUP_MAPPING"
    End Class

    Public Class MAPPINGCONDITION
        Public Const RELN_MAPPINGGROUPID As String = "FK_IDIMAPPINGCONDITION_IDIMAPPINGGROUP"
    End Class

End Class

Public Class TableName
    Public Const MAPFROMSET As String = "MAPFROMSET"
End Class
