''' <summary>
''' Carries one site record as a serializable bag of values: identity, customer keys, name, type,
''' and status with the date of that status, plus user, server and database names. Nothing is
''' computed or checked. Each property reads or writes its backing field directly, so any value a
''' caller supplies, including Nothing for the strings, is kept as given.
''' </summary>
<Serializable()> Public Class SiteInfo


#Region " Declarations "

Private m_SiteID As Integer = 0
''' <summary>
''' A fresh instance is typed Dead, not Live, even though Live is the enum's zero value.
''' </summary>
Private m_SiteType As SiteTypes = SiteTypes.Dead
Private m_CustomerID As Integer = 0
Private m_PRIRORIOCustomerID As String = ""
Private m_SiteName As String = ""
Private m_SiteStatus As SiteStatus = SiteStatus.NewSite
''' <summary>
''' Assigning Nothing to a DateTime gives DateTime.MinValue, so an unset status date reads as that
''' value rather than as a null.
''' </summary>
Private m_StatusDate As DateTime = Nothing
Private m_UserName As String = ""
Private m_ServerName As String = ""
Private m_DatabaseName As String = ""
#End Region

#Region " Enums "
''' <summary>
''' Each member carries an explicit integer value, so a stored or serialized integer maps back to
''' the same member only while these numbers stay fixed.
''' </summary>
Public Enum SiteTypes
Live = 0
Dead = 1
Test = 2
Jumpstart = 3
        Startup = 4
        Regression = 5
        MigrationTalent = 6
Inactive = 7
End Enum

    Public Enum SiteStatus
        NewSite = 0
        CheckedOut = 1
        CheckedIn = 2
        Clone = 3
        Cloning = 4
    End Enum
#End Region

#Region " Properties "

Public Property ID() As Integer
Get
Return m_SiteID
End Get
Set(ByVal value As Integer)
m_SiteID = value
End Set
End Property

Public Property Type() As SiteTypes
Get
Return m_SiteType
End Get
Set(ByVal value As SiteTypes)
m_SiteType = value
End Set
End Property

Public Property CustomerID() As Integer
Get
Return m_CustomerID
End Get
Set(ByVal value As Integer)
m_CustomerID = value
End Set
End Property

Public Property PRIRORIOCustomerID() As String
Get
Return m_PRIRORIOCustomerID
End Get
Set(ByVal value As String)
m_PRIRORIOCustomerID = value
End Set
End Property

Public Property Name() As String
Get
Return m_SiteName
End Get
Set(ByVal value As String)
m_SiteName = value
End Set
End Property

Public Property Status() As SiteStatus
Get
Return m_SiteStatus
End Get
Set(ByVal value As SiteStatus)
m_SiteStatus = value
End Set
End Property

Public Property StatusDate() As DateTime
Get
Return m_StatusDate
End Get
Set(ByVal value As DateTime)
m_StatusDate = value
End Set
End Property

Public Property UserName() As String
Get
Return m_UserName
End Get
Set(ByVal value As String)
m_UserName = value
End Set
End Property

Public Property ServerName() As String
Get
Return m_ServerName
End Get
Set(ByVal value As String)
m_ServerName = value
End Set
End Property

Public Property DatabaseName() As String
Get
Return m_DatabaseName
End Get
Set(ByVal value As String)
m_DatabaseName = value
End Set
End Property

#End Region

End Class
