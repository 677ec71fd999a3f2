' Defines two serializable records: a site with its ID, name and list of runs, and a run with site
' ID, revision, date, description and user. TBClientDataSite.AddRunInfo builds each run and stamps
' it with the site's current SiteID before appending it. Both classes override ToString to give a
' one-line text label. Both also need all their values at construction, since neither has a
' parameterless constructor.
Imports PELVORIO

<Serializable()> Public Class TBClientDataSite
    Private m_SiteID As Integer
    Private m_SiteName As String
    Private m_RunInfo As List(Of TBClientDataRun)

    Public Property SiteID() As Integer
        Get
            Return m_SiteID
        End Get
        Set(ByVal value As Integer)
            m_SiteID = value
        End Set
    End Property

    Public Property SiteName() As String
        Get
            Return m_SiteName
        End Get
        Set(ByVal value As String)
            m_SiteName = value
        End Set
    End Property

    Public Property RunInfos() As List(Of TBClientDataRun)
        Get
            Return m_RunInfo
        End Get
        Set(ByVal value As List(Of TBClientDataRun))
            m_RunInfo = value
        End Set
    End Property


    Public Overrides Function ToString() As String
        ' For SiteID 12 and SiteName Alpha this returns "#12 - Alpha".
        Return String.Format("#{0} - {1}", SiteID, SiteName)
    End Function

    Public Sub New(ByVal SiteID As Integer, ByVal SiteName As String)
        m_SiteID = SiteID
        m_SiteName = SiteName
        ' The run list is created here so AddRunInfo works straight after construction; AddRunInfo
        ' would fail if RunInfos were later set to Nothing.
        m_RunInfo = New List(Of TBClientDataRun)
    End Sub

    Public Sub AddRunInfo(ByVal Revision As Integer, ByVal RevisionDate As Date, ByVal Description As String, ByVal UserName As String)
        ' SiteID is read when the call runs and copied as an Integer, so changing this site's
        ' SiteID afterwards leaves runs already added with the old value.
        m_RunInfo.Add(New TBClientDataRun(SiteID, Revision, RevisionDate, Description, UserName))
    End Sub
End Class

<Serializable()> Public Class TBClientDataRun
    Private m_SiteID As Integer
    Private m_Revision As Integer
    Private m_RevisionDate As Date
    Private m_Description As String
    Private m_UserName As String

    Public Property SiteID() As Integer
        Get
            Return m_SiteID
        End Get
        Set(ByVal value As Integer)
            m_SiteID = value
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

    Public Property RevisionDate() As Date
        Get
            Return m_RevisionDate
        End Get
        Set(ByVal value As Date)
            m_RevisionDate = value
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

    Public Property UserName() As String
        Get
            Return m_UserName
        End Get
        Set(ByVal value As String)
            m_UserName = value
        End Set
    End Property


    Public Overrides Function ToString() As String
        ' The date is formatted with the current culture's default text form, and two spaces sit
        ' on each side of the dash.
        Return String.Format("{0} ({1})  -  {2}", RevisionDate, UserName, Description)
    End Function

    Public Sub New(ByVal SiteID As Integer, ByVal Revision As Integer, ByVal RevisionDate As Date, ByVal Description As String, ByVal UserName As String)
        m_SiteID = SiteID
        m_Revision = Revision
        m_RevisionDate = RevisionDate
        m_Description = Description
        m_UserName = UserName
    End Sub
End Class
