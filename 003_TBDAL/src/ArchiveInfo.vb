''' <summary>
''' Returned by the access and membership services' archive calls. No caller reads a member, so
''' the type only has to cross the wire.
''' </summary>
<Serializable()> Public Class ArchiveInfo
End Class
