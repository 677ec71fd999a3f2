''' <summary>
''' Holds one revision of a site's library: site ID, revision number, name, description, who last
''' updated it and when, and the list of library items.
''' </summary>
<Serializable()> Public Class SiteLibraryHistory

#Region " Declarations "

Private m_SiteID As Integer = 0
Private m_Revision As Integer = 0
Private m_Name As String = ""
''' <summary>
''' Assigning Nothing here yields DateTime.MinValue, which is what an unset update date reads as.
''' </summary>
Private m_LastUpdatedDate As DateTime = Nothing
Private m_LastUpdatedBy As String = ""
Private m_Description As String = ""
''' <summary>
''' The list is created up front so LibraryItems is not Nothing on a fresh instance. The getter
''' hands out this same list, so callers add to it in place.
''' </summary>
Private m_LibraryItems As List(Of LibraryItem) = New List(Of LibraryItem)

#End Region

#Region " Properties "
Public Property SiteID() As Integer
Get
Return m_SiteID
End Get
Set(ByVal value As Integer)
m_SiteID = value
End Set
End Property
Public Property LibraryItems() As List(Of LibraryItem)
Get
Return m_LibraryItems
End Get
Set(ByVal value As List(Of LibraryItem))
m_LibraryItems = value
End Set
End Property
Public Property Revision() As Integer
Get
Return m_Revision
End Get
Set(ByVal value As Integer)
m_Revision = value
End Set
End Property
Public Property Name() As String
Get
Return m_Name
End Get
Set(ByVal value As String)
m_Name = value
End Set
End Property

Public Property LastUpdatedDate() As DateTime
Get
Return m_LastUpdatedDate
End Get
Set(ByVal value As DateTime)
m_LastUpdatedDate = value
End Set
End Property

Public Property LastUpdatedBy() As String
Get
Return m_LastUpdatedBy
End Get
Set(ByVal value As String)
m_LastUpdatedBy = value
End Set
End Property

Public Property Description() As String
Get
Return m_Description
End Get
Set(ByVal value As String)
m_Description = value
End Set
End Property
#End Region

End Class
