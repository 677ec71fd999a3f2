// Stand-in for the product's server-side store: sites and their runs, kept in memory.
// A run's payloads are coded with the id of the user who started it.
using System;
using System.Collections.Generic;
using System.Linq;
using PELVORIO;

namespace StandIn
{
    public static class Store
    {
        public class Run
        {
            public int SiteId;
            public decimal RunId;
            public Guid UserId;
            public RTInfo Info;
            public int Percent;
            public DateTime LastSeen;
            public string[] OpKeys = new string[0];   // the keys of its operations' device arguments
        }

        public static readonly object Lock = new object();
        public static readonly Dictionary<int, SiteInfo> Sites = new Dictionary<int, SiteInfo>();
        public static readonly List<Run> Runs = new List<Run>();

        public static Run FindRun(int siteId, decimal runId)
        {
            lock (Lock) return Runs.FirstOrDefault(r => r.SiteId == siteId && r.RunId == runId);
        }

        public static Guid[] UserIds()
        {
            lock (Lock) return Runs.Select(r => r.UserId).Distinct().ToArray();
        }

        // Stores a new run for the user and moves its site's run sequence on.
        public static Run AddRun(int siteId, decimal runId, Guid userId, RTInfo info)
        {
            Run run = new Run { SiteId = siteId, RunId = runId, UserId = userId, Info = info, LastSeen = DateTime.Now };
            lock (Lock)
            {
                Runs.Add(run);
                Sites[siteId].SiteRow().RUNSEQ += 1;
            }
            return run;
        }

        // Builds a run of the script on the site, lets fill add its data while the site holds the run info, and stores it.
        public static RTInfo.RUNINFORow NewRun(int siteId, decimal scriptId, Guid userId, Action<RTInfo.RUNINFORow> fill = null)
        {
            lock (Lock)
            {
                RTInfo info = new RTInfo();
                Sites[siteId].SetTBRunInfo(info);
                RTInfo.RUNINFORow run = info.NewRun(scriptId);
                fill?.Invoke(run);
                Sites[siteId].SetTBRunInfo(null);
                AddRun(siteId, run.ID, userId, info);
                return run;
            }
        }
    }
}
