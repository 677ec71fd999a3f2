Option Strict On
Option Explicit On

Imports System
Imports System.CodeDom.Compiler
Imports System.Collections.Generic
Imports System.ServiceModel

Namespace MembershipService
    
    ''' <summary>
    ''' ConfigurationName is the contract name a client endpoint in the application config must use.
    ''' If it does not match exactly, the channel cannot find its endpoint.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="MembershipService.IMembershipInfoService")>  _
    Public Interface IMembershipInfoService
        
        ''' <summary>
        ''' WCF routes each message by its Action header. Each Action and ReplyAction must match the
        ''' service's strings exactly, including the tempuri.org namespace, or calls fail.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IMembershipInfoService/GetSiteInstances", ReplyAction:="http://tempuri.org/IMembershipInfoService/GetSiteInstancesResponse")>  _
        Function GetSiteInstances() As String()
        
        ''' <summary>
        ''' AuthorizedSiteAccess and GetSiteInfo identify a site by an Integer SiteID, while
        ''' GetUsers takes a Guid under the same parameter name, so callers must keep track of which
        ''' identifier form each operation expects.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IMembershipInfoService/AuthorizedSiteAccess", ReplyAction:="http://tempuri.org/IMembershipInfoService/AuthorizedSiteAccessResponse")>  _
        Function AuthorizedSiteAccess(ByVal SiteID As Integer) As Boolean
        
        ''' <summary>
        ''' GetSiteInfo is the only operation in this contract that returns a Guid, as its first
        ''' tuple item, so a caller holding only the Integer site number gets a Guid for GetUsers
        ''' from there.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IMembershipInfoService/GetUsers", ReplyAction:="http://tempuri.org/IMembershipInfoService/GetUsersResponse")>  _
        Function GetUsers(ByVal SiteID As System.Guid) As String()
        
        ''' <summary>
        ''' GetUser takes one Guid and returns a single String, while GetUsers returns a String
        ''' array, so per-user detail comes back as plain text rather than a structured type.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IMembershipInfoService/GetUser", ReplyAction:="http://tempuri.org/IMembershipInfoService/GetUserResponse")>  _
        Function GetUser(ByVal UserID As System.Guid) As String
        
        ''' <summary>
        ''' The tuple items are positional, so the order of the four type arguments must match the
        ''' service exactly. SizingMethods comes from the shared PELVORIO.TBGlobals code, so client
        ''' and service need compatible definitions of that type.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IMembershipInfoService/GetSiteInfo", ReplyAction:="http://tempuri.org/IMembershipInfoService/GetSiteInfoResponse")>  _
        Function GetSiteInfo(ByVal SiteID As Integer) As System.Tuple(Of System.Guid, String, String, PELVORIO.TBGlobals.SizingMethods)
        
        ''' <summary>
        ''' UpdateSiteName reports its outcome through the Boolean it returns, so a caller has to
        ''' check that value as well as handle any fault raised by the call.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IMembershipInfoService/UpdateSiteName", ReplyAction:="http://tempuri.org/IMembershipInfoService/UpdateSiteNameResponse")>  _
        Function UpdateSiteName(ByVal SiteID As Integer, ByVal SiteName As String) As Boolean
        
        ''' <summary>
        ''' The parameters here are lowercase type and value, unlike the capitalised names
        ''' elsewhere, and their spelling is what appears in the message body.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IMembershipInfoService/HasClaim", ReplyAction:="http://tempuri.org/IMembershipInfoService/HasClaimResponse")>  _
        Function HasClaim(ByVal type As String, ByVal value As String) As Boolean
    End Interface
End Namespace

Namespace TBAccessWCF
    
    ''' <summary>
    ''' Parameter names become element names in the message body. Renaming a parameter here without
    ''' the same change on the service means the messages no longer match.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="TBAccessWCF.ITBAccess")>  _
    Public Interface ITBAccess
        
        ''' <summary>
        ''' LoadSite, LoadSiteForRuntime and GetSite share the same Integer-to-TBDataSite2
        ''' signature, so on the wire only their Action strings tell them apart.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ITBAccess/LoadSite", ReplyAction:="http://tempuri.org/ITBAccess/LoadSiteResponse")>  _
        Function LoadSite(ByVal SiteID As Integer) As TBDAL.TBDataSite2
        
        ''' <summary>
        ''' LoadSiteForRuntime returns the same TBDataSite2 type as LoadSite; any difference in what
        ''' the service fills in is not visible from this contract.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ITBAccess/LoadSiteForRuntime", ReplyAction:="http://tempuri.org/ITBAccess/LoadSiteForRuntimeResponse")>  _
        Function LoadSiteForRuntime(ByVal SiteID As Integer) As TBDAL.TBDataSite2
        
        ''' <summary>
        ''' Each Sub still has a ReplyAction and is not one-way. The caller blocks until the service
        ''' replies, and service faults are raised here as exceptions.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ITBAccess/UnloadSite", ReplyAction:="http://tempuri.org/ITBAccess/UnloadSiteResponse")>  _
        Sub UnloadSite(ByVal SiteID As Integer)
        
        ''' <summary>
        ''' UpdateSite carries only the Integer SiteID and returns nothing, so no site data travels
        ''' with this request.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ITBAccess/UpdateSite", ReplyAction:="http://tempuri.org/ITBAccess/UpdateSiteResponse")>  _
        Sub UpdateSite(ByVal SiteID As Integer)
        
        ''' <summary>
        ''' GetSite returns the whole TBDataSite2 for the site, like the two load operations above.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ITBAccess/GetSite", ReplyAction:="http://tempuri.org/ITBAccess/GetSiteResponse")>  _
        Function GetSite(ByVal SiteID As Integer) As TBDAL.TBDataSite2
        
        ''' <summary>
        ''' SaveSite sends a complete TBDataSite2 alongside the SiteID, so the message size grows
        ''' with the site data.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ITBAccess/SaveSite", ReplyAction:="http://tempuri.org/ITBAccess/SaveSiteResponse")>  _
        Sub SaveSite(ByVal SiteID As Integer, ByVal Data As TBDAL.TBDataSite2)
        
        ''' <summary>
        ''' SaveTableInfo has the same parameter list as SaveSite, so calling the wrong one compiles
        ''' cleanly but hits a different service operation.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ITBAccess/SaveTableInfo", ReplyAction:="http://tempuri.org/ITBAccess/SaveTableInfoResponse")>  _
        Sub SaveTableInfo(ByVal SiteID As Integer, ByVal Data As TBDAL.TBDataSite2)
        
        ''' <summary>
        ''' GetCurrentArchive and ArchiveSite both return TBDAL.ArchiveInfo, so their results can be
        ''' handled the same way.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ITBAccess/GetCurrentArchive", ReplyAction:="http://tempuri.org/ITBAccess/GetCurrentArchiveResponse")>  _
        Function GetCurrentArchive(ByVal SiteID As Integer) As TBDAL.ArchiveInfo
        
        ''' <summary>
        ''' ArchiveSite adds a free-text Comment string to the SiteID and returns the resulting
        ''' ArchiveInfo.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ITBAccess/ArchiveSite", ReplyAction:="http://tempuri.org/ITBAccess/ArchiveSiteResponse")>  _
        Function ArchiveSite(ByVal SiteID As Integer, ByVal Comment As String) As TBDAL.ArchiveInfo
        
        ''' <summary>
        ''' Run and script identifiers are Decimal here while SiteID stays Integer. On the wire a
        ''' List(Of T) serializes like an array, so the List types are a client-side choice.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ITBAccess/GetRunList", ReplyAction:="http://tempuri.org/ITBAccess/GetRunListResponse")>  _
        Function GetRunList(ByVal SiteID As Integer, ByVal ScriptID As Decimal, ByVal UserIDs As System.Collections.Generic.List(Of Decimal)) As System.Collections.Generic.List(Of RunInformation)
        
        ''' <summary>
        ''' GetRunDataKeys returns a list of strings for one SiteID and RunID pair, the same
        ''' parameter pair and key type that GetRunData takes as DataKey.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ITBAccess/GetRunDataKeys", ReplyAction:="http://tempuri.org/ITBAccess/GetRunDataKeysResponse")>  _
        Function GetRunDataKeys(ByVal SiteID As Integer, ByVal RunID As Decimal) As System.Collections.Generic.List(Of String)
        
        ''' <summary>
        ''' GetRunLogs, GetRunStatistics and GetRunData all return TBRunData for the same SiteID and
        ''' RunID pair, so the Action alone selects what the service returns.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ITBAccess/GetRunLogs", ReplyAction:="http://tempuri.org/ITBAccess/GetRunLogsResponse")>  _
        Function GetRunLogs(ByVal SiteID As Integer, ByVal RunID As Decimal) As TBDAL.TBRunData
        
        ''' <summary>
        ''' GetRunStatistics has the same signature as GetRunLogs, so swapping the two calls goes
        ''' unnoticed by the compiler.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ITBAccess/GetRunStatistics", ReplyAction:="http://tempuri.org/ITBAccess/GetRunStatisticsResponse")>  _
        Function GetRunStatistics(ByVal SiteID As Integer, ByVal RunID As Decimal) As TBDAL.TBRunData
        
        ''' <summary>
        ''' GetRunData is the only run read that needs a third argument, the DataKey string.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ITBAccess/GetRunData", ReplyAction:="http://tempuri.org/ITBAccess/GetRunDataResponse")>  _
        Function GetRunData(ByVal SiteID As Integer, ByVal RunID As Decimal, ByVal DataKey As String) As TBDAL.TBRunData
        
        ''' <summary>
        ''' RemoveRuns takes a list of Decimal RunIDs in one request rather than one call per run.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ITBAccess/RemoveRuns", ReplyAction:="http://tempuri.org/ITBAccess/RemoveRunsResponse")>  _
        Sub RemoveRuns(ByVal SiteID As Integer, ByVal RunIDs As System.Collections.Generic.List(Of Decimal))
        
        ''' <summary>
        ''' NewProcess returns a two-item tuple pairing a ProcessInformation with a TBRunData, and
        ''' the item order must match the service.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ITBAccess/NewProcess", ReplyAction:="http://tempuri.org/ITBAccess/NewProcessResponse")>  _
        Function NewProcess(ByVal SiteID As Integer, ByVal ScriptID As Decimal, ByVal SizingMethod As PELVORIO.TBGlobals.SizingMethods) As System.Tuple(Of ProcessInformation, TBDAL.TBRunData)
        
        ''' <summary>
        ''' PutProcessRunInfo and PutProcessData have identical signatures, each sending a TBRunData
        ''' for a SiteID and RunID pair, so only the Action separates them.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ITBAccess/PutProcessRunInfo", ReplyAction:="http://tempuri.org/ITBAccess/PutProcessRunInfoResponse")>  _
        Sub PutProcessRunInfo(ByVal SiteID As Integer, ByVal RunID As Decimal, ByVal RunData As TBDAL.TBRunData)
        
        ''' <summary>
        ''' PutProcessData sends its TBRunData the same way as PutProcessRunInfo, and the service
        ''' decides how each is used.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ITBAccess/PutProcessData", ReplyAction:="http://tempuri.org/ITBAccess/PutProcessDataResponse")>  _
        Sub PutProcessData(ByVal SiteID As Integer, ByVal RunID As Decimal, ByVal RunData As TBDAL.TBRunData)
        
        ''' <summary>
        ''' CloseProcess carries only the SiteID and RunID pair, with no run data attached.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ITBAccess/CloseProcess", ReplyAction:="http://tempuri.org/ITBAccess/CloseProcessResponse")>  _
        Sub CloseProcess(ByVal SiteID As Integer, ByVal RunID As Decimal)
        
        ''' <summary>
        ''' TransactionsProcessed takes seven arguments, mixing Decimal RunID and OpID with Integer
        ''' Count and KeyCount, and returns an Integer.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ITBAccess/TransactionsProcessed", ReplyAction:="http://tempuri.org/ITBAccess/TransactionsProcessedResponse")>  _
        Function TransactionsProcessed(ByVal SiteID As Integer, ByVal RunID As Decimal, ByVal Operation As PELVORIO.TBGlobals.RTScriptItemOps, ByVal OpID As Decimal, ByVal ConnInfo As String, ByVal Count As Integer, ByVal KeyCount As Integer) As Integer
        
        ''' <summary>
        ''' TransactionKeys identifies its transaction with an Integer TranID rather than a Decimal,
        ''' and sends its Keys as a list of strings.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ITBAccess/TransactionKeys", ReplyAction:="http://tempuri.org/ITBAccess/TransactionKeysResponse")>  _
        Sub TransactionKeys(ByVal SiteID As Integer, ByVal TranID As Integer, ByVal Keys As System.Collections.Generic.List(Of String))
    End Interface
End Namespace
