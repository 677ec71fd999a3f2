// Stand-in for the product's run-time service (TBRTService.ITBRTService) that the transfer program calls.
// Payloads are coded as the transfer program codes them (its own ProcessScript: DataContract,
// Deflate, AES keyed by the user id); runs come from Store.
using System;
using System.Data;
using System.Linq;
using System.ServiceModel;
using System.Threading.Tasks;
using PELVORIO;
using TBDAL;
using TBXFer;

namespace StandIn
{
    [ServiceBehavior(InstanceContextMode = InstanceContextMode.Single, ConcurrencyMode = ConcurrencyMode.Multiple)]
    public class RuntimeService : TBXFer.TBRTService.ITBRTService
    {
        static readonly Type[] KnownTypes = { typeof(string[]), typeof(TBRunData), typeof(TBDataSite2) };

        static ProcessScript Codec(Guid userId)
        {
            return new ProcessScript(new OpInfo { userId = userId, runId = "0" }, null);
        }

        // The entry is coded with the key of one of the stored runs' users and names a site and a run of
        // that user; without namesRun (GetConfigInfo) its second value is no run, and any run of the user on the site serves.
        static object[] Decode(byte[] entry, out Store.Run run, bool namesRun = true)
        {
            foreach (Guid userId in Store.UserIds())
            {
                object[] data;
                try { data = (object[])Codec(userId).Deserialize(entry, typeof(object[]), KnownTypes); }
                catch (Exception) { continue; }
                int siteId = Convert.ToInt32(data[0]);
                lock (Store.Lock) run = namesRun ? Store.FindRun(siteId, Convert.ToDecimal(data[1])) : Store.Runs.FirstOrDefault(r => r.SiteId == siteId && r.UserId == userId);
                if (run == null || run.UserId != userId) throw new UnauthorizedAccessException();
                run.LastSeen = DateTime.Now;
                return data;
            }
            throw new UnauthorizedAccessException();
        }

        static byte[] Encode(Store.Run run, object result)
        {
            return Codec(run.UserId).Serialize(new object[] { result });
        }

        // A copy of the run's info holding its RUNINFO row and the RUNDATA rows that keep passes.
        static RTInfo RunCopy(Store.Run run, Func<RTInfo.RUNDATARow, bool> keep)
        {
            lock (Store.Lock)
            {
                RTInfo copy = (RTInfo)run.Info.Copy();
                foreach (RTInfo.RUNDATARow row in copy.RUNDATA.Where(r => r.RUNID != run.RunId || !keep(r)).ToArray())
                    copy.RUNDATA.RemoveRUNDATARow(row);
                foreach (RTInfo.RUNINFORow row in copy.RUNINFO.Where(r => r.ID != run.RunId).ToArray())
                    copy.RUNINFO.RemoveRUNINFORow(row);
                copy.AcceptChanges();
                return copy;
            }
        }

        public byte[] GetRunLogs(byte[] Entry)
        {
            object[] data = Decode(Entry, out Store.Run run);
            return Encode(run, new TBRunData(RunCopy(run, r => r.DATATYPE != (int)TBGlobals.RunDataTypes.DataStore)));
        }

        public byte[] GetRunData(byte[] Entry)
        {
            object[] data = Decode(Entry, out Store.Run run);
            string[] keys = data[2] as string[] ?? new[] { (string)data[2] };
            return Encode(run, new TBRunData(RunCopy(run, r => r.DATATYPE == (int)TBGlobals.RunDataTypes.DataStore && !r.IsDATAKEYNull() && keys.Contains(r.DATAKEY))));
        }

        public byte[] GetConfigInfo(byte[] Entry)
        {
            object[] data = Decode(Entry, out Store.Run run, false);
            PELVORIO.SiteInfo site;
            lock (Store.Lock) site = Store.Sites[run.SiteId];
            return Encode(run, new TBDataSite2(site, false));
        }

        // Stores the run info the client sends: its run row's values and its run data by type and key.
        public void PutRunInfo(byte[] Entry)
        {
            object[] data = Decode(Entry, out Store.Run run);
            RTInfo sent = (RTInfo)((TBRunData)data[2]).RTInfo();
            lock (Store.Lock)
            {
                RTInfo.RUNINFORow target = run.Info.RUNINFO.FindByID(run.RunId);
                RTInfo.RUNINFORow source = sent.RUNINFO.FindByID(run.RunId);
                foreach (DataColumn col in sent.RUNINFO.Columns)
                    if (col.ColumnName != "ID" && col.ColumnName != "SITEID") target[col.ColumnName] = source[col];
                foreach (RTInfo.RUNDATARow row in sent.RUNDATA.Where(r => r.RowState != DataRowState.Deleted && r.RUNID == run.RunId))
                {
                    RTInfo.RUNDATARow stored = run.Info.RUNDATA.FirstOrDefault(r => r.RUNID == run.RunId && r.DATATYPE == row.DATATYPE
                        && (r.IsDATAKEYNull() ? row.IsDATAKEYNull() : !row.IsDATAKEYNull() && r.DATAKEY == row.DATAKEY));
                    if (stored == null)
                    {
                        stored = run.Info.RUNDATA.NewRUNDATARow();
                        stored.ItemArray = row.ItemArray;
                        stored.ID = run.Info.RUNDATA.Count == 0 ? 1 : run.Info.RUNDATA.Max(r => r.ID) + 1;
                        run.Info.RUNDATA.AddRUNDATARow(stored);
                    }
                    else
                    {
                        stored["DATAVALUE"] = row["DATAVALUE"];
                    }
                }
                run.Info.AcceptChanges();
            }
        }

        public void StepPercent(byte[] Entry)
        {
            object[] data = Decode(Entry, out Store.Run run);
            run.Percent = Convert.ToInt32(data[2]);
        }

        public void KeepAlive(byte[] Entry)
        {
            Decode(Entry, out Store.Run run);
        }

        // True for the public-service key and for the key of an operation of a stored run.
        public bool TestConnect(string Key)
        {
            lock (Store.Lock) return Key == TBGlobals.TBOPublicService_KEY || Store.Runs.Any(r => r.OpKeys.Contains(Key));
        }

        public Task<byte[]> GetRunLogsAsync(byte[] Entry) { return Task.FromResult(GetRunLogs(Entry)); }
        public Task<byte[]> GetRunDataAsync(byte[] Entry) { return Task.FromResult(GetRunData(Entry)); }
        public Task PutRunInfoAsync(byte[] Entry) { PutRunInfo(Entry); return Task.FromResult(0); }
        public Task StepPercentAsync(byte[] Entry) { StepPercent(Entry); return Task.FromResult(0); }
        public Task KeepAliveAsync(byte[] Entry) { KeepAlive(Entry); return Task.FromResult(0); }
        public Task<bool> TestConnectAsync(string Key) { return Task.FromResult(TestConnect(Key)); }
        public Task<byte[]> GetConfigInfoAsync(byte[] Entry) { return Task.FromResult(GetConfigInfo(Entry)); }
    }
}
