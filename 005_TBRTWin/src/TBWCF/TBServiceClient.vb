Option Strict On
Option Explicit On

'http://stackoverflow.com/questions/1792820/wcf-4-vb-net-client-generating-config-with-client-baseiasync,-baseitask-in
#Region " Web Service: System.ServiceModel [client] "

Namespace TBWCF
  <System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")> _
  Public Class TBServiceClient
    Inherits System.ServiceModel.ClientBase(Of TBRTWin.TBWCF.ITBService)
    Implements TBRTWin.TBWCF.ITBService

    ''' <summary>
    ''' Uses the single ITBService endpoint in the application configuration.
    ''' </summary>
    Public Sub New()
      MyBase.New()
    End Sub

    Public Sub New(ByVal endpointConfigurationName As String)
      MyBase.New(endpointConfigurationName)
    End Sub

    ''' <summary>
    ''' The string remoteAddress is turned into an EndpointAddress, so a malformed URI fails here,
    ''' at construction, not at the first call.
    ''' </summary>
    Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
      MyBase.New(endpointConfigurationName, remoteAddress)
    End Sub

    Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
      MyBase.New(endpointConfigurationName, remoteAddress)
    End Sub

    Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
      MyBase.New(binding, remoteAddress)
    End Sub

    ''' <summary>
    ''' Sends an Integer and a byte array and returns a byte array; this client passes the bytes
    ''' through untouched, so their encoding is settled between caller and service alone.
    ''' </summary>
    Public Function TBSvcMethod(ByVal MethodID As Integer, ByVal Parameter() As Byte) As Byte() Implements TBRTWin.TBWCF.ITBService.TBSvcMethod
      Return MyBase.Channel.TBSvcMethod(MethodID, Parameter)
    End Function

    Public Function CreateDBInstance(ByVal DBInstance As String, ByVal Schema As String) As String Implements TBRTWin.TBWCF.ITBService.CreateDBInstance
      Return MyBase.Channel.CreateDBInstance(DBInstance, Schema)
    End Function

    ''' <summary>
    ''' Returns nothing, so a caller learns of failure only through an exception; DBInstanceExists
    ''' can be used to check the outcome.
    ''' </summary>
    Public Sub DropDBInstance(ByVal DBInstance As String) Implements TBRTWin.TBWCF.ITBService.DropDBInstance
      MyBase.Channel.DropDBInstance(DBInstance)
    End Sub

    Public Function DBInstanceExists(ByVal DBInstance As String) As Boolean Implements TBRTWin.TBWCF.ITBService.DBInstanceExists
      Return MyBase.Channel.DBInstanceExists(DBInstance)
    End Function

    Public Function IsTBInstance(ByVal DBInstance As String) As Boolean Implements TBRTWin.TBWCF.ITBService.IsTBInstance
      Return MyBase.Channel.IsTBInstance(DBInstance)
    End Function

    Public Function TBExists(ByVal DBInstance As String, ByVal SiteID As Integer) As Boolean Implements TBRTWin.TBWCF.ITBService.TBExists
      Return MyBase.Channel.TBExists(DBInstance, SiteID)
    End Function

    Public Function DBInstanceList() As String() Implements TBRTWin.TBWCF.ITBService.DBInstanceList
      Return MyBase.Channel.DBInstanceList()
    End Function

    Public Function TBInstanceList() As String() Implements TBRTWin.TBWCF.ITBService.TBInstanceList
      Return MyBase.Channel.TBInstanceList()
    End Function

    ''' <summary>
    ''' Returns TBInfo values, the type every load and save call below takes as Info.
    ''' </summary>
    Public Function SiteList(ByVal DBInstance As String) As TBDAL.TBInfo() Implements TBRTWin.TBWCF.ITBService.SiteList
      Return MyBase.Channel.SiteList(DBInstance)
    End Function

    ''' <summary>
    ''' Only LoadSite takes a target schema; LoadConfig, LoadConfigForTransmit and LoadTableInfo
    ''' send the TBInfo alone.
    ''' </summary>
    Public Function LoadSite(ByVal Info As TBDAL.TBInfo, ByVal ToSchema As String) As TBDAL.TBDataSite Implements TBRTWin.TBWCF.ITBService.LoadSite
      Return MyBase.Channel.LoadSite(Info, ToSchema)
    End Function

    Public Function LoadConfig(ByVal Info As TBDAL.TBInfo) As TBDAL.TBDataSite Implements TBRTWin.TBWCF.ITBService.LoadConfig
      Return MyBase.Channel.LoadConfig(Info)
    End Function

    Public Function LoadConfigForTransmit(ByVal Info As TBDAL.TBInfo) As TBDAL.TBDataSite Implements TBRTWin.TBWCF.ITBService.LoadConfigForTransmit
      Return MyBase.Channel.LoadConfigForTransmit(Info)
    End Function

    Public Function LoadTableInfo(ByVal Info As TBDAL.TBInfo) As TBDAL.TBDataSite Implements TBRTWin.TBWCF.ITBService.LoadTableInfo
      Return MyBase.Channel.LoadTableInfo(Info)
    End Function

    Public Function RunInfo(ByVal Info As TBDAL.TBInfo, ByVal RunID As Decimal) As TBDAL.TBRunInfo Implements TBRTWin.TBWCF.ITBService.RunInfo
      Return MyBase.Channel.RunInfo(Info, RunID)
    End Function

    ''' <summary>
    ''' MinErrorLevel is passed through unchanged; any filtering by it happens on the service.
    ''' </summary>
    Public Function RunListByScript(ByVal Info As TBDAL.TBInfo, ByVal ScriptID As Decimal, ByVal MinErrorLevel As Integer) As TBDAL.TBRunInfo() Implements TBRTWin.TBWCF.ITBService.RunListByScript
      Return MyBase.Channel.RunListByScript(Info, ScriptID, MinErrorLevel)
    End Function

    Public Function RunListAll(ByVal Info As TBDAL.TBInfo) As TBDAL.TBRunInfo() Implements TBRTWin.TBWCF.ITBService.RunListAll
      Return MyBase.Channel.RunListAll(Info)
    End Function

    ''' <summary>
    ''' These run calls take a TBRunInfo, the type that RunInfo, RunListByScript and RunListAll
    ''' return, so a run found by those can be passed straight in.
    ''' </summary>
    Public Function LoadRunLogs(ByVal RunInfo As TBDAL.TBRunInfo) As TBDAL.TBRunData Implements TBRTWin.TBWCF.ITBService.LoadRunLogs
      Return MyBase.Channel.LoadRunLogs(RunInfo)
    End Function

    Public Function RunDataKeyList(ByVal RunInfo As TBDAL.TBRunInfo) As String() Implements TBRTWin.TBWCF.ITBService.RunDataKeyList
      Return MyBase.Channel.RunDataKeyList(RunInfo)
    End Function

    Public Function LoadRunData(ByVal RunInfo As TBDAL.TBRunInfo, ByVal DataKey As String) As TBDAL.TBRunData Implements TBRTWin.TBWCF.ITBService.LoadRunData
      Return MyBase.Channel.LoadRunData(RunInfo, DataKey)
    End Function

    Public Function RunStatistics(ByVal RunInfo As TBDAL.TBRunInfo) As TBDAL.TBRunData Implements TBRTWin.TBWCF.ITBService.RunStatistics
      Return MyBase.Channel.RunStatistics(RunInfo)
    End Function

    ''' <summary>
    ''' The Integer results of the save calls come from the service and are not checked by this
    ''' client.
    ''' </summary>
    Public Function SaveSite(ByVal Info As TBDAL.TBInfo, ByVal Data As TBDAL.TBDataSite) As Integer Implements TBRTWin.TBWCF.ITBService.SaveSite
      Return MyBase.Channel.SaveSite(Info, Data)
    End Function

    Public Function SaveDiff(ByVal Info As TBDAL.TBInfo, ByVal Data As TBDAL.TBDataSite) As Integer Implements TBRTWin.TBWCF.ITBService.SaveDiff
      Return MyBase.Channel.SaveDiff(Info, Data)
    End Function

    ''' <summary>
    ''' FirstTime is the one extra argument that sets SaveFull's signature apart from SaveSite,
    ''' SaveDiff and SaveUpdate.
    ''' </summary>
    Public Function SaveFull(ByVal Info As TBDAL.TBInfo, ByVal Data As TBDAL.TBDataSite, ByVal FirstTime As Boolean) As Integer Implements TBRTWin.TBWCF.ITBService.SaveFull
      Return MyBase.Channel.SaveFull(Info, Data, FirstTime)
    End Function

    Public Function SaveUpdate(ByVal Info As TBDAL.TBInfo, ByVal Data As TBDAL.TBDataSite) As Integer Implements TBRTWin.TBWCF.ITBService.SaveUpdate
      Return MyBase.Channel.SaveUpdate(Info, Data)
    End Function

    Public Function SaveTableInfo(ByVal Info As TBDAL.TBInfo, ByVal Data As TBDAL.TBDataSite) As Integer Implements TBRTWin.TBWCF.ITBService.SaveTableInfo
      Return MyBase.Channel.SaveTableInfo(Info, Data)
    End Function

    ''' <summary>
    ''' The whole array is sent in one request and answered by one Integer.
    ''' </summary>
    Public Function RemoveRunInfos(ByVal RunInfos() As TBDAL.TBRunInfo) As Integer Implements TBRTWin.TBWCF.ITBService.RemoveRunInfos
      Return MyBase.Channel.RemoveRunInfos(RunInfos)
    End Function

    Public Function SaveRunInfo(ByVal RunInfo As TBDAL.TBRunInfo, ByVal Data As TBDAL.TBRunData) As Integer Implements TBRTWin.TBWCF.ITBService.SaveRunInfo
      Return MyBase.Channel.SaveRunInfo(RunInfo, Data)
    End Function

    Public Function GetInstallVersion() As String Implements TBRTWin.TBWCF.ITBService.GetInstallVersion
      Return MyBase.Channel.GetInstallVersion()
    End Function

    Public Function GetProductCode() As String Implements TBRTWin.TBWCF.ITBService.GetProductCode
      Return MyBase.Channel.GetProductCode()
    End Function

    Public Function GetDAL() As String Implements TBRTWin.TBWCF.ITBService.GetDAL
      Return MyBase.Channel.GetDAL()
    End Function

    Public Function GetConnectionString() As String Implements TBRTWin.TBWCF.ITBService.GetConnectionString
      Return MyBase.Channel.GetConnectionString()
    End Function

  End Class
End Namespace

#End Region
