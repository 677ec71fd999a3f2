Imports PELVORIO

''' <summary>
''' Each implementation works against one server and instance, set through the properties below.
''' </summary>
Public Interface IDAL
    'Read Write Properties is datbase information
    Property Server() As String
    Property Integrated() As Boolean 'Uses Integrateed security user/pass ignorwed
    Property User() As String 'if Inetgrated ignored
    Property Password() As String 'if Inetgrated ignored
    Property Instance() As String 'if database server holds more
    'than one TB Store database
    '(One Store Database, Several TBData Databases)
    Property Connection() As IDbConnection
    ''' <summary>
    ''' Transaction is kept beside Connection, so a caller can hold both for a sequence of calls.
    ''' </summary>
    Property Transaction() As IDbTransaction


    Function Schema() As String 'Returns the actual database schema 
    'being used by this instance of TBData
    Function IsMultiTenant() As Boolean
    ''' <summary>
    ''' Returns the name of the new instance, which can then be assigned to Instance.
    ''' </summary>
    Function CreateDBInstance() As String 'Creates the database structure for TBData
    'returns the name of the new instance
    Sub DropDBInstance() 'Removes the database structure (requires TBData.mdf to exist)
    Sub RemoveSite(ByVal SiteID As Integer)
    Function DBInstanceExists() As Boolean 'True if associated database exists
    Function IsTBInstance() As Boolean 'True if a valid TBData database instance
    'can be more than False if DB is found but not containing TBData structure
    Function TBExists(SiteID As Integer) As Boolean 'True if associated database contains SiteID
    Function DBInstanceList() As List(Of String) 'Returns a string list with valid TBStoreDB instance strings 
    'requires server propert to be set
    Function TBInstanceList() As List(Of String) 'Returns a string list with valid TBData instance strings
    'requires DB Server and DB Instance properites to be set
    Function SiteList() As List(Of TBInfo) 'A list of all sites in a databse instance
    ''' <summary>
    ''' GetSite, GetSiteConfig and GetTableInfo all take the site identity in TBInfo and return a
    ''' TBDataSite.
    ''' </summary>
    Function GetSite(ByVal Info As TBInfo) As TBDataSite
    Function GetSiteConfig(ByVal Info As TBInfo, ByVal RemoveObjData As Boolean) As TBDataSite
    Function GetTableInfo(ByVal Info As TBInfo) As TBDataSite
    ''' <summary>
    ''' Each optional filter defaults to -1 when omitted; RunID and ScriptID are Decimal to match
    ''' TBRunInfo.
    ''' </summary>
    Function RunList(ByVal Info As TBInfo,
                            Optional RunID As Decimal = -1,
                            Optional ScriptID As Decimal = -1,
                            Optional MinErrorLevel As Integer = -1) As List(Of TBRunInfo)
    ''' <summary>
    ''' RunByUserList takes the same optional filters as RunList plus a list of user IDs.
    ''' </summary>
    Function RunByUserList(ByVal Info As TBInfo, UserIDs As List(Of Decimal),
                            Optional RunID As Decimal = -1,
                            Optional ScriptID As Decimal = -1,
                            Optional MinErrorLeveL As Integer = -1) As List(Of TBRunInfo)
    Function GetRunLogs(ByVal RunInfo As TBRunInfo) As TBRunData
    Function RunDataKeyList(ByVal RunInfo As TBRunInfo) As List(Of String)
    ''' <summary>
    ''' With DataKey omitted, Nothing is passed as the key.
    ''' </summary>
    Function GetRunDataStore(ByVal RunInfo As TBRunInfo, Optional ByVal DataKey As String = Nothing) As TBRunData
    Function GetStatistics(ByVal RunInfo As TBRunInfo) As TBRunData
    Function RunDataSizes(ByVal RunInfo As TBRunInfo) As TBRunData
    Sub UpgradeSchema(ByVal Info As TBInfo)
    Function SaveSite(ByVal Data As TBDataSite) As Integer
    Function SaveDiff(ByVal Data As TBDataSite) As Integer
    Function SaveFull(ByVal Data As TBDataSite, ByVal FirstTime As Boolean) As Integer
    Function SaveUpdate(ByVal Data As TBDataSite) As Integer
    ''' <summary>
    ''' The payload arrives already serialized inside TBRunData.
    ''' </summary>
    Function SaveRunInfo(ByVal Data As TBRunData) As Integer
    Function SaveTableInfo(ByVal Data As TBDataSite) As Integer
End Interface
