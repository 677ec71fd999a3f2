// Stand-in for the contracts of the product's TB service, access service and membership service,
// restated from RunScript's clients (005_TBRTWin/src TBWCF, TBAccessWCF, MembershipService):
// same names, namespaces and actions, only the operations RunScript calls.
using System;
using System.Runtime.Serialization;
using System.ServiceModel;

namespace TBWCF
{
    [ServiceContract(Name = "ITBService", Namespace = "http://tempuri.org/")]
    public interface ITBService
    {
        [OperationContract(Action = "http://tempuri.org/ITBService/TBSvcMethod", ReplyAction = "http://tempuri.org/ITBService/TBSvcMethodResponse")]
        byte[] TBSvcMethod(int MethodID, byte[] Parameter);
    }
}

namespace TBAccessWCF
{
    [DataContract(Name = "ProcessInformation", Namespace = "http://schemas.datacontract.org/2004/07/TBSiteHost")]
    public class ProcessInformation
    {
        [DataMember] public int ErrorLevel { get; set; }
        [DataMember] public decimal RunID { get; set; }
        [DataMember] public int SizingID { get; set; }
        [DataMember] public DateTime StartTime { get; set; }
        [DataMember] public int Status { get; set; }
        [DataMember] public DateTime? StopTime { get; set; }
    }

    [ServiceContract(Name = "ITBAccess", Namespace = "http://tempuri.org/")]
    public interface ITBAccess
    {
        [OperationContract(Action = "http://tempuri.org/ITBAccess/LoadSiteForRuntime", ReplyAction = "http://tempuri.org/ITBAccess/LoadSiteForRuntimeResponse")]
        TBDAL.TBDataSite2 LoadSiteForRuntime(int SiteID);

        [OperationContract(Action = "http://tempuri.org/ITBAccess/UnloadSite", ReplyAction = "http://tempuri.org/ITBAccess/UnloadSiteResponse")]
        void UnloadSite(int SiteID);

        [OperationContract(Action = "http://tempuri.org/ITBAccess/SaveTableInfo", ReplyAction = "http://tempuri.org/ITBAccess/SaveTableInfoResponse")]
        void SaveTableInfo(int SiteID, TBDAL.TBDataSite2 Data);

        [OperationContract(Action = "http://tempuri.org/ITBAccess/NewProcess", ReplyAction = "http://tempuri.org/ITBAccess/NewProcessResponse")]
        Tuple<ProcessInformation, TBDAL.TBRunData> NewProcess(int SiteID, decimal ScriptID, PELVORIO.TBGlobals.SizingMethods SizingMethod);

        [OperationContract(Action = "http://tempuri.org/ITBAccess/PutProcessRunInfo", ReplyAction = "http://tempuri.org/ITBAccess/PutProcessRunInfoResponse")]
        void PutProcessRunInfo(int SiteID, decimal RunID, TBDAL.TBRunData RunData);

        [OperationContract(Action = "http://tempuri.org/ITBAccess/CloseProcess", ReplyAction = "http://tempuri.org/ITBAccess/CloseProcessResponse")]
        void CloseProcess(int SiteID, decimal RunID);
    }
}

namespace MembershipService
{
    [ServiceContract(Name = "IMembershipInfoService", Namespace = "http://tempuri.org/")]
    public interface IMembershipInfoService
    {
        [OperationContract(Action = "http://tempuri.org/IMembershipInfoService/GetSiteInfo", ReplyAction = "http://tempuri.org/IMembershipInfoService/GetSiteInfoResponse")]
        Tuple<Guid, string, string, PELVORIO.TBGlobals.SizingMethods> GetSiteInfo(int SiteID);
    }
}
