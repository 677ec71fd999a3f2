''' <summary>
''' An entry of Table.Fields. Serializable because Table is.
''' </summary>
<Serializable()> Public Class Field
End Class
