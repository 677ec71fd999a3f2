''' <summary>
''' Holds the identity and outcome of one script run. Site, run number, schema and connection string
''' are fixed at construction, while script, status, error level and start and stop times are set
''' afterwards. The Serializable attribute lets instances go through BinaryFormatter, the serializer
''' TBRunData uses for its payload.
''' </summary>
<Serializable>
Public Class TBRunInfo

    Private m_SiteID As Integer
    ''' <summary>
    ''' RunID and ScriptID are Decimal, the same type as the RunID and ScriptID filters of the
    ''' run-list queries.
    ''' </summary>
    Private m_RunID As Decimal
    Private m_Schema As String
    Private m_ConnStr As String
    Private m_ScriptID As Decimal
    Private m_Status As Integer
    Private m_ErrorLevel As Integer
    Private m_StartTime As Date
    Private m_StopTime As Date

    ''' <summary>
    ''' ScriptID, Status and ErrorLevel start at 0, and both times start at Date's default value
    ''' (Nothing), so an unset time reads the same as Date.MinValue.
    ''' </summary>
    Public Sub New(ByVal SiteID As Integer, ByVal RunID As Decimal, ByVal Schema As String, ByVal ConnectionString As String)
        m_SiteID = SiteID
        m_RunID = RunID
        m_Schema = Schema
        m_ConnStr = ConnectionString
        m_ScriptID = 0
        m_Status = 0
        m_ErrorLevel = 0
        m_StartTime = Nothing
        m_StopTime = Nothing
    End Sub

    Public ReadOnly Property SiteID() As Integer
        Get
            Return m_SiteID
        End Get
    End Property

    Public ReadOnly Property RunID() As Decimal
        Get
            Return m_RunID
        End Get
    End Property

    Public ReadOnly Property Schema() As String
        Get
            Return m_Schema
        End Get
    End Property

    Public ReadOnly Property ConnectionString() As String
        Get
            Return m_ConnStr
        End Get
    End Property

    ''' <summary>
    ''' Unlike the identity properties above, this can change after construction; the setter does no
    ''' validation, so any value is kept, negatives included.
    ''' </summary>
    Public Property ScriptID() As Decimal
        Get
            Return m_ScriptID
        End Get
        Set(ByVal Value As Decimal)
            m_ScriptID = Value
        End Set
    End Property


    Public Property Status() As Integer
        Get
            Return m_Status
        End Get
        Set(ByVal Value As Integer)
            m_Status = Value
        End Set
    End Property

    Public Property ErrorLevel() As Integer
        Get
            Return m_ErrorLevel
        End Get
        Set(ByVal Value As Integer)
            m_ErrorLevel = Value
        End Set
    End Property


    Public Property StartTime() As Date
        Get
            Return m_StartTime
        End Get
        Set(ByVal Value As Date)
            m_StartTime = Value
        End Set
    End Property

    Public Property StopTime() As Date
        Get
            Return m_StopTime
        End Get
        Set(ByVal Value As Date)
            m_StopTime = Value
        End Set
    End Property

End Class
