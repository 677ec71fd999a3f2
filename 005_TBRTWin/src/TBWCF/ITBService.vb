' Declares the client-side contract for a remote service, where each method is one request-reply
' operation whose message action is fixed by its attribute. The calls chain by type.
' DBInstanceList and TBInstanceList return instance names, SiteList turns an instance name into
' TBInfo entries, and those TBInfo values feed the Load, Save and Run queries. The run queries
' return TBRunInfo values, which in turn feed LoadRunLogs, RunDataKeyList, LoadRunData,
' RunStatistics, SaveRunInfo and RemoveRunInfos. Nothing here holds state, so any state lives on
' the service behind the channel.
Namespace TBWCF

    ''' <summary>
    ''' ConfigurationName is the contract name that an endpoint entry in the application
    ''' configuration must match. Changing it breaks that lookup even though the interface members
    ''' stay the same.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"), _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="TBWCF.ITBService")> _
    Public Interface ITBService

        ''' <summary>
        ''' The Action and ReplyAction strings are what the messages carry on the wire, so they must
        ''' match the service side exactly. Renaming a method leaves them untouched, but editing
        ''' them breaks the call.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ITBService/TBSvcMethod", ReplyAction:="http://tempuri.org/ITBService/TBSvcMethodResponse")> _
        Function TBSvcMethod(ByVal MethodID As Integer, ByVal Parameter() As Byte) As Byte()

        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ITBService/CreateDBInstance", ReplyAction:="http://tempuri.org/ITBService/CreateDBInstanceResponse")> _
        Function CreateDBInstance(ByVal DBInstance As String, ByVal Schema As String) As String

        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ITBService/DropDBInstance", ReplyAction:="http://tempuri.org/ITBService/DropDBInstanceResponse")> _
        Sub DropDBInstance(ByVal DBInstance As String)

        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ITBService/DBInstanceExists", ReplyAction:="http://tempuri.org/ITBService/DBInstanceExistsResponse")> _
        Function DBInstanceExists(ByVal DBInstance As String) As Boolean

        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ITBService/IsTBInstance", ReplyAction:="http://tempuri.org/ITBService/IsTBInstanceResponse")> _
        Function IsTBInstance(ByVal DBInstance As String) As Boolean

        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ITBService/TBExists", ReplyAction:="http://tempuri.org/ITBService/TBExistsResponse")> _
        Function TBExists(ByVal DBInstance As String, ByVal SiteID As Integer) As Boolean

        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ITBService/DBInstanceList", ReplyAction:="http://tempuri.org/ITBService/DBInstanceListResponse")> _
        Function DBInstanceList() As String()

        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ITBService/TBInstanceList", ReplyAction:="http://tempuri.org/ITBService/TBInstanceListResponse")> _
        Function TBInstanceList() As String()

        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ITBService/SiteList", ReplyAction:="http://tempuri.org/ITBService/SiteListResponse")> _
        Function SiteList(ByVal DBInstance As String) As TBDAL.TBInfo()

        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ITBService/LoadSite", ReplyAction:="http://tempuri.org/ITBService/LoadSiteResponse")> _
        Function LoadSite(ByVal Info As TBDAL.TBInfo, ByVal ToSchema As String) As TBDAL.TBDataSite

        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ITBService/LoadConfig", ReplyAction:="http://tempuri.org/ITBService/LoadConfigResponse")> _
        Function LoadConfig(ByVal Info As TBDAL.TBInfo) As TBDAL.TBDataSite

        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ITBService/LoadConfigForTransmit", ReplyAction:="http://tempuri.org/ITBService/LoadConfigForTransmitResponse")> _
        Function LoadConfigForTransmit(ByVal Info As TBDAL.TBInfo) As TBDAL.TBDataSite

        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ITBService/LoadTableInfo", ReplyAction:="http://tempuri.org/ITBService/LoadTableInfoResponse")> _
        Function LoadTableInfo(ByVal Info As TBDAL.TBInfo) As TBDAL.TBDataSite

        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ITBService/RunInfo", ReplyAction:="http://tempuri.org/ITBService/RunInfoResponse")> _
        Function RunInfo(ByVal Info As TBDAL.TBInfo, ByVal RunID As Decimal) As TBDAL.TBRunInfo

        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ITBService/RunListByScript", ReplyAction:="http://tempuri.org/ITBService/RunListByScriptResponse")> _
        Function RunListByScript(ByVal Info As TBDAL.TBInfo, ByVal ScriptID As Decimal, ByVal MinErrorLevel As Integer) As TBDAL.TBRunInfo()

        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ITBService/RunListAll", ReplyAction:="http://tempuri.org/ITBService/RunListAllResponse")> _
        Function RunListAll(ByVal Info As TBDAL.TBInfo) As TBDAL.TBRunInfo()

        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ITBService/LoadRunLogs", ReplyAction:="http://tempuri.org/ITBService/LoadRunLogsResponse")> _
        Function LoadRunLogs(ByVal RunInfo As TBDAL.TBRunInfo) As TBDAL.TBRunData

        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ITBService/RunDataKeyList", ReplyAction:="http://tempuri.org/ITBService/RunDataKeyListResponse")> _
        Function RunDataKeyList(ByVal RunInfo As TBDAL.TBRunInfo) As String()

        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ITBService/LoadRunData", ReplyAction:="http://tempuri.org/ITBService/LoadRunDataResponse")> _
        Function LoadRunData(ByVal RunInfo As TBDAL.TBRunInfo, ByVal DataKey As String) As TBDAL.TBRunData

        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ITBService/RunStatistics", ReplyAction:="http://tempuri.org/ITBService/RunStatisticsResponse")> _
        Function RunStatistics(ByVal RunInfo As TBDAL.TBRunInfo) As TBDAL.TBRunData

        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ITBService/SaveSite", ReplyAction:="http://tempuri.org/ITBService/SaveSiteResponse")> _
        Function SaveSite(ByVal Info As TBDAL.TBInfo, ByVal Data As TBDAL.TBDataSite) As Integer

        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ITBService/SaveDiff", ReplyAction:="http://tempuri.org/ITBService/SaveDiffResponse")> _
        Function SaveDiff(ByVal Info As TBDAL.TBInfo, ByVal Data As TBDAL.TBDataSite) As Integer

        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ITBService/SaveFull", ReplyAction:="http://tempuri.org/ITBService/SaveFullResponse")> _
        Function SaveFull(ByVal Info As TBDAL.TBInfo, ByVal Data As TBDAL.TBDataSite, ByVal FirstTime As Boolean) As Integer

        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ITBService/SaveUpdate", ReplyAction:="http://tempuri.org/ITBService/SaveUpdateResponse")> _
        Function SaveUpdate(ByVal Info As TBDAL.TBInfo, ByVal Data As TBDAL.TBDataSite) As Integer

        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ITBService/SaveTableInfo", ReplyAction:="http://tempuri.org/ITBService/SaveTableInfoResponse")> _
        Function SaveTableInfo(ByVal Info As TBDAL.TBInfo, ByVal Data As TBDAL.TBDataSite) As Integer

        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ITBService/RemoveRunInfos", ReplyAction:="http://tempuri.org/ITBService/RemoveRunInfosResponse")> _
        Function RemoveRunInfos(ByVal RunInfos() As TBDAL.TBRunInfo) As Integer

        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ITBService/SaveRunInfo", ReplyAction:="http://tempuri.org/ITBService/SaveRunInfoResponse")> _
        Function SaveRunInfo(ByVal RunInfo As TBDAL.TBRunInfo, ByVal Data As TBDAL.TBRunData) As Integer

        ''' <summary>
        ''' This and the next three operations take no arguments and return a single string about
        ''' the service's own setup. Each one is a separate round trip, so callers that need several
        ''' of them pay one call per value.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ITBService/GetInstallVersion", ReplyAction:="http://tempuri.org/ITBService/GetInstallVersionResponse")> _
        Function GetInstallVersion() As String

        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ITBService/GetProductCode", ReplyAction:="http://tempuri.org/ITBService/GetProductCodeResponse")> _
        Function GetProductCode() As String

        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ITBService/GetDAL", ReplyAction:="http://tempuri.org/ITBService/GetDALResponse")> _
        Function GetDAL() As String

        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ITBService/GetConnectionString", ReplyAction:="http://tempuri.org/ITBService/GetConnectionStringResponse")> _
        Function GetConnectionString() As String
    End Interface
End Namespace
