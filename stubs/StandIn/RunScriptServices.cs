// Stand-in for the product's TB service (TBWCF.ITBService), access service (TBAccessWCF.ITBAccess)
// and membership service (MembershipService.IMembershipInfoService) that RunScript calls, and for
// the site its designer would make: a site with users, a script group with a script whose compiled
// run-time assembly (stubs/RTScript) is stored with it, the setting that script reads and the user
// table it writes its line count to.
// Sites and runs live in Store; packets are built and read with the project's TBGlobals.
using System;
using System.Data;
using System.IO;
using System.Linq;
using System.ServiceModel;
using PELVORIO;
using TBDAL;
using TBG = PELVORIO.TBGlobals;
using SiteInfo = PELVORIO.SiteInfo;

namespace StandIn
{
    public static class RunScriptSite
    {
        public const int SiteId = 2;
        public const string UserName = "runner";
        public const string LinkName = "LineCount";
        // The user the membership service reports for the site in host mode (its IdP user ID).
        public static readonly Guid IdPUserId = new Guid("6f1c2a9e-4d3b-4c8a-9e21-5b7d0f3a8c14");
        public static decimal ScriptId;
        // The address Start opened the TB service on, as the membership service reports it.
        internal static string TBServiceAddress;

        // Builds the site with the given input file, then opens one host per contract.
        public static IDisposable[] Start(string inputFile,
            string tbService = "http://127.0.0.1:8731/TBService",
            string access = "http://127.0.0.1:8732/TBAccess",
            string membership = "http://127.0.0.1:8733/MembershipInfoService")
        {
            SiteInfo site = new SiteInfo();
            site.CreateSite(SiteId, "RunScript site", true);
            site.SetTBTableData(new TableData());
            UserTables.TABLELAYOUTRow counts = site.TBUserTables.TABLELAYOUT.AddTableLayout(SiteId, RTScript.CRuntimeLineCount.CountTableName, (int)TBG.UserTableTypes.Table, null, 0);
            counts.AddField("File", null, null, null, TBG.DataTypes.String, 255, 0, true, 1);
            counts.AddField("Lines", null, null, null, TBG.DataTypes.Integer, 9, 0, false, 2);
            counts.GenerateCode();
            site.TBUsers.TBUSER.AddUser(site.SiteRow(), UserName, UserName, "Run-time user", false, false);
            site.TBUsers.TBUSER.AddUser(site.SiteRow(), IdPUserId.ToString(), null, "Host user", true, false);
            RTScripts.RUNTIMESCRIPTGROUPRow group = site.TBScripts.RUNTIMESCRIPTGROUP.AddScriptGroup(LinkName, "Line count");
            RTScripts.RUNTIMESCRIPTRow script = group.AddScript("CountLines", "Count lines");
            group.ActiveScript = script;
            script.set_ASM(TBG.UserInterfaceTypes.Windows, File.ReadAllBytes(typeof(RTScript.CRuntimeLineCount).Assembly.Location));
            SiteInfo.APPSETTINGSRow setting = site.APPSETTINGS.AddAPPSETTINGSRow(site.SiteRow(), 0, (int)TBG.UserInterfaceTypes.Windows, RTScript.CRuntimeLineCount.InputFileKey, string.Empty);
            setting.Setting = inputFile;
            site.AcceptChanges();
            ScriptId = script.ID;
            TBServiceAddress = tbService;
            Console.WriteLine("Site {0}, user {1}, script /LINK:{2} or /SCRIPTID:{3}, counts the lines of {4}", SiteId, UserName, LinkName, ScriptId, inputFile);
            lock (Store.Lock)
            {
                Store.Sites[SiteId] = site;
                Store.Runs.RemoveAll(r => r.SiteId == SiteId);
            }
            return new IDisposable[] {
                Program.Open(typeof(TBService), typeof(TBWCF.ITBService), tbService),
                Program.Open(typeof(AccessService), typeof(TBAccessWCF.ITBAccess), access),
                Program.Open(typeof(MembershipInfoService), typeof(MembershipService.IMembershipInfoService), membership) };
        }

        // Stores the run info a client sends: over the stored run's, or as a new run.
        public static void SaveRun(int siteId, decimal runId, Guid userId, RTInfo info)
        {
            RTInfo.RUNINFORow row = info.RUNINFO.FindByID(runId);
            if (row != null) Console.WriteLine("Site {0} run {1}: {2}, error level {3}", siteId, runId, row.RunStatus, row.ERRORLEVEL);
            lock (Store.Lock)
            {
                Store.Run run = Store.FindRun(siteId, runId);
                if (run != null) run.Info = info;
                else Store.AddRun(siteId, runId, userId, info);
            }
        }

        // Stores the user-table data a client sends and prints the rows of the table of line counts.
        public static void SaveTables(int siteId, SiteInfo sent)
        {
            SiteInfo site = Site(siteId);
            lock (Store.Lock)
            {
                site.SetTBTableData(sent.TBTableData);
                site.TBTableData.AcceptChanges();
                DataSet data = new DataSet();
                site.TBUserTable(RTScript.CRuntimeLineCount.CountTableName).GetData(data);
                foreach (DataRow row in data.Tables[0].Rows)
                    Console.WriteLine("Site {0} table {1}: {2}", siteId, data.Tables[0].TableName, string.Join(", ", row.ItemArray));
            }
        }

        public static SiteInfo Site(int siteId)
        {
            lock (Store.Lock)
            {
                if (!Store.Sites.TryGetValue(siteId, out SiteInfo site)) throw new ArgumentException("Site " + siteId + " not found");
                return site;
            }
        }
    }

    [ServiceBehavior(InstanceContextMode = InstanceContextMode.Single, ConcurrencyMode = ConcurrencyMode.Multiple, IncludeExceptionDetailInFaults = true)]
    public class TBService : TBWCF.ITBService
    {
        const int PacketKey = 36914;

        public byte[] TBSvcMethod(int MethodID, byte[] Parameter)
        {
            TBG.TBSvcMethodIds id = (TBG.TBSvcMethodIds)MethodID;
            object[] args = (object[])TBG.RetrieveTBSvcPacket(id, Parameter);
            object result;
            switch (id)
            {
                case TBG.TBSvcMethodIds.TBSvcSiteList:
                    lock (Store.Lock)
                        result = Store.Sites.Values.Select(s => new TBInfo(s.SiteRow().SITEID, s.SiteRow().NAME, s.Schema(), string.Empty)).ToArray();
                    break;
                case TBG.TBSvcMethodIds.TBSvcLoadSite:
                case TBG.TBSvcMethodIds.TBSvcLoadConfig:
                    SiteInfo site = RunScriptSite.Site(((TBInfo)args[2]).SiteID);
                    lock (Store.Lock) result = new TBDataSite(site, false);
                    break;
                case TBG.TBSvcMethodIds.TBSvcSaveRunInfo:
                    TBRunInfo runInfo = (TBRunInfo)args[2];
                    RunScriptSite.SaveRun(runInfo.SiteID, runInfo.RunID, Guid.Empty, (RTInfo)((TBRunData)args[3]).RTInfo());
                    result = 1;
                    break;
                case TBG.TBSvcMethodIds.TBSvcRunListAll:
                    int siteId = ((TBInfo)args[2]).SiteID;
                    lock (Store.Lock)
                        result = Store.Runs.Where(r => r.SiteId == siteId).Select(r => ToTBRunInfo(r)).Where(i => i != null).ToArray();
                    break;
                case TBG.TBSvcMethodIds.TBSvcRemoveRunInfos:
                    TBRunInfo[] drop = (TBRunInfo[])args[2];
                    lock (Store.Lock)
                        result = Store.Runs.RemoveAll(r => drop.Any(d => d.SiteID == r.SiteId && d.RunID == r.RunId));
                    break;
                case TBG.TBSvcMethodIds.TBSvcSaveTableInfo:
                    RunScriptSite.SaveTables(((TBInfo)args[2]).SiteID, (SiteInfo)((TBDataSite)args[3]).TBSite(false));
                    result = 1;
                    break;
                default:
                    throw new NotSupportedException(id.ToString());
            }
            return TBG.Encrypt(PacketKey, MethodID, TBG.Serialize(result));
        }

        static TBRunInfo ToTBRunInfo(Store.Run run)
        {
            RTInfo.RUNINFORow row = run.Info.RUNINFO.FindByID(run.RunId);
            if (row == null) return null;
            TBRunInfo info = new TBRunInfo(run.SiteId, run.RunId, string.Empty, string.Empty)
            {
                ScriptID = row.SCRIPTID,
                Status = row.STATUS,
                ErrorLevel = row.ERRORLEVEL
            };
            if (!row.IsSTARTTIMENull()) info.StartTime = row.STARTTIME;
            if (!row.IsSTOPTIMENull()) info.StopTime = row.STOPTIME;
            return info;
        }
    }

    [ServiceBehavior(InstanceContextMode = InstanceContextMode.Single, ConcurrencyMode = ConcurrencyMode.Multiple, IncludeExceptionDetailInFaults = true)]
    public class AccessService : TBAccessWCF.ITBAccess
    {
        public TBDataSite2 LoadSiteForRuntime(int SiteID)
        {
            SiteInfo site = RunScriptSite.Site(SiteID);
            lock (Store.Lock) return new TBDataSite2(site, false);
        }

        public void UnloadSite(int SiteID) { RunScriptSite.Site(SiteID); }

        public void SaveTableInfo(int SiteID, TBDataSite2 Data)
        {
            RunScriptSite.SaveTables(SiteID, (SiteInfo)Data.TBSite(false));
        }

        // Starts a run of the script on the stored site and stores it for the site's host user.
        public Tuple<TBAccessWCF.ProcessInformation, TBRunData> NewProcess(int SiteID, decimal ScriptID, TBG.SizingMethods SizingMethod)
        {
            SiteInfo site = RunScriptSite.Site(SiteID);
            lock (Store.Lock)
            {
                if (site.TBScripts.RUNTIMESCRIPT.FindByID(ScriptID) == null) throw new ArgumentException("Script " + ScriptID + " not found");
                RTInfo.RUNINFORow run = Store.NewRun(SiteID, ScriptID, RunScriptSite.IdPUserId);
                TBAccessWCF.ProcessInformation process = new TBAccessWCF.ProcessInformation
                {
                    RunID = run.ID, StartTime = run.STARTTIME, Status = run.STATUS, ErrorLevel = run.ERRORLEVEL, SizingID = (int)SizingMethod
                };
                return Tuple.Create(process, new TBRunData((RTInfo)run.Table.DataSet));
            }
        }

        public void PutProcessRunInfo(int SiteID, decimal RunID, TBRunData RunData)
        {
            RunScriptSite.SaveRun(SiteID, RunID, RunScriptSite.IdPUserId, (RTInfo)RunData.RTInfo());
        }

        public void CloseProcess(int SiteID, decimal RunID)
        {
            if (Store.FindRun(SiteID, RunID) == null) throw new ArgumentException("Run " + RunID + " not found");
        }
    }

    [ServiceBehavior(InstanceContextMode = InstanceContextMode.Single, ConcurrencyMode = ConcurrencyMode.Multiple, IncludeExceptionDetailInFaults = true)]
    public class MembershipInfoService : MembershipService.IMembershipInfoService
    {
        // The site's host user, the TB service address and the database instance; no sizing.
        public Tuple<Guid, string, string, TBG.SizingMethods> GetSiteInfo(int SiteID)
        {
            RunScriptSite.Site(SiteID);
            return Tuple.Create(RunScriptSite.IdPUserId, RunScriptSite.TBServiceAddress, string.Empty, TBG.SizingMethods.smNone);
        }
    }
}
