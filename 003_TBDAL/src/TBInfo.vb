''' <summary>
''' Serializable record of one site's identity, connection string, credentials and a list of
''' updates. Updates are added through AddUpdate, and each read of UpdateList sorts them newest
''' first by creation date. UpdateIDToLoad falls back to the newest update's ID when no value has
''' been chosen and at least one update exists.
''' </summary>
<System.Serializable()>
Public Class TBInfo
    Private m_SiteID As Integer
    Private m_Name As String
    Private m_Schema As String
    Private m_ConnStr As String
    Private m_UserID As Decimal
    Private m_Password As String
    Private m_UpdateIDToLoad As Decimal
    Private m_Updates As List(Of UpdateInfo)


    Public Sub New(SiteID As Integer, Name As String, Schema As String, ConnectionString As String)
        m_SiteID = SiteID
        m_Name = Name
        m_Schema = Schema
        m_ConnStr = ConnectionString
        ' Nothing assigned to a Decimal gives 0, so UserID starts at 0, while the password stays
        ' Nothing until set.
        m_UserID = Nothing
        m_Password = Nothing
        ' -1 means no update chosen yet; the UpdateIDToLoad getter replaces it on first read once
        ' updates exist.
        m_UpdateIDToLoad = -1
        m_Updates = New List(Of UpdateInfo)
    End Sub

    ''' <summary>
    ''' Adding does not sort; order is set only when UpdateList is read.
    ''' </summary>
    Public Sub AddUpdate(ID As Decimal, Created As Date, Description As String, User As String)
        m_Updates.Add(New UpdateInfo(ID, Created, Description, User))
    End Sub

    Public ReadOnly Property SiteID As Integer
        Get
            Return m_SiteID
        End Get
    End Property

    Public ReadOnly Property Name As String
        Get
            Return m_Name
        End Get
    End Property


    Public ReadOnly Property Schema As String
        Get
            Return m_Schema
        End Get

    End Property
    Public ReadOnly Property ConnectionString As String
        Get
            Return m_ConnStr
        End Get
    End Property


    Public Property UserID As Decimal
        Get
            Return m_UserID
        End Get
        Set(ByVal value As Decimal)
            m_UserID = value
        End Set
    End Property

    Public Property Password As String
        Get
            ' A password that was never set reads as an empty string.
            If m_Password Is Nothing Then
                Return ""
            End If
            Return m_Password
        End Get
        Set(ByVal value As String)
            m_Password = value
        End Set
    End Property

    Public Property UpdateIDToLoad As Decimal
        Get
            ' With updates 5 (older) and 7 (newer) and no choice made, this stores 7 and keeps it
            ' even if newer updates are added later; with no updates, -1 is returned.
            If m_UpdateIDToLoad = -1 AndAlso m_Updates.Count > 0 Then
                m_UpdateIDToLoad = UpdateList(0).ID
            End If
            Return m_UpdateIDToLoad
        End Get
        Set(ByVal value As Decimal)
            m_UpdateIDToLoad = value
        End Set
    End Property

    Public ReadOnly Property UpdateList As List(Of UpdateInfo)
        Get
            ' Sorts the stored list in place on every read and returns that same list, so changes
            ' made through it affect this object.
            m_Updates.Sort()
            Return m_Updates
        End Get
    End Property

    <System.Serializable()>
    Public Class UpdateInfo
        Implements IComparable
        Private m_ID As Decimal
        Private m_Created As Date
        Private m_Description As String
        Private m_User As String

        Public Sub New(ID As Decimal, Created As Date, Description As String, User As String)
            m_ID = ID
            m_Created = Created
            m_Description = Description
            m_User = User
        End Sub

        Public ReadOnly Property ID As Decimal
            Get
                Return m_ID
            End Get
        End Property

        Public ReadOnly Property Created As Date
            Get
                Return m_Created
            End Get
        End Property

        Public ReadOnly Property Description As String
            Get
                Return m_Description
            End Get
        End Property

        Public ReadOnly Property User As String
            Get
                Return m_User
            End Get
        End Property

        Public Function CompareTo(obj As Object) As Integer Implements IComparable.CompareTo
            ' Compares the other item's date to this one, reversing normal order so newer dates
            ' sort first; obj must be an UpdateInfo.
            Return CType(obj, UpdateInfo).Created.CompareTo(Created)
        End Function
    End Class
End Class
