using System;
using System.Data;
using System.Diagnostics;
using System.IO;
using System.Net.Http;
using System.ServiceModel;
using System.Text;
using System.Threading;
using PELVORIO;
using StandIn;
using TBXFer;
using Xunit;

// The transfer program's tests and these share the stand-in's and the program's ports.
[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace Tests.CSharp
{
    // The transfer program (started as a user starts it) against the stand-in's run-time service hosted here,
    // so that the test sees the stand-in's store.
    public class XferReadWriteTests
    {
        static readonly HttpClient Http = new HttpClient { Timeout = TimeSpan.FromSeconds(60) };

        // Sends the request and waits until the program has brought the run back done.
        static RTInfo.RUNINFORow Request(OpTypes op, decimal runId)
        {
            Http.GetAsync("http://localhost:9700/api/process?processInfo=" + XferRuns.ProcessInfo(op, runId)).Result.EnsureSuccessStatusCode();
            for (int i = 0; i < 240; i++)
            {
                lock (Store.Lock)
                {
                    RTInfo.RUNINFORow run = XferRuns.Run(runId);
                    if (run.RunStatus == TBGlobals.RuntimeStatus.Done)
                    {
                        run.RunStatus = TBGlobals.RuntimeStatus.Initializing;
                        return run;
                    }
                }
                Thread.Sleep(250);
            }
            throw new TimeoutException();
        }

        static string Text(RTInfo.RUNDATARow log)
        {
            return Encoding.UTF8.GetString(log.DATAVALUE);
        }

        [Fact]
        public void ReadStoresTheFileAndWriteWritesTheStoredData()
        {
            string dir = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))).FullName;
            File.WriteAllLines(Path.Combine(dir, "in.csv"), new[] { "H,B1", "L,12,Apple,1.50", "L,,\"Ban,anas\",0.25" });
            decimal runId = XferRuns.NewRun(Path.Combine(dir, "in.csv"), Path.Combine(dir, "out.csv"));
            decimal missingId = XferRuns.NewRun(Path.Combine(dir, "none.csv"), Path.Combine(dir, "none-out.csv"));
            ServiceHost host = StandIn.Program.Open(typeof(RuntimeService), typeof(TBXFer.TBRTService.ITBRTService), StandIn.Program.BaseAddress + "TBRTService");
            Process xfer = TBXFerTests.StartMono("TBXFer.exe", 9700);
            try
            {
                // The Read's device arguments name the site's user table: its class and data are loaded first.
                RTInfo.RUNINFORow run = Request(OpTypes.Read, runId);
                Assert.Equal(0, run.ERRORLEVEL);
                DataSet data = new DataSet();
                run.DataStore(XferRuns.DataKey).GetDataStore(data);
                Assert.Equal("B1", data.Tables["Head"].Rows[0]["Batch"]);
                Assert.Equal(2, data.Tables["Line"].Rows.Count);
                Assert.Contains("records read", Text(run.Log()));

                run = Request(OpTypes.Write, runId);
                Assert.Equal(0, run.ERRORLEVEL);
                Assert.Equal(new[] { "H,B1", "L,12,Apple,1.50", "L,,\"Ban,a\",0.25" }, File.ReadAllLines(Path.Combine(dir, "out.csv")));

                run = Request(OpTypes.Read, missingId);
                Assert.Equal(99, run.ERRORLEVEL);
                Assert.Contains(typeof(FileNotFoundException).FullName, Text(run.ErrorLog));
            }
            finally
            {
                TBXFerTests.Stop(xfer);
                host.Close();
                Directory.Delete(dir, true);
            }
        }
    }
}
