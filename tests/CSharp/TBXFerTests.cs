using System;
using System.Diagnostics;
using System.IO;
using System.Net;
using System.Net.Http;
using System.Reflection;
using System.Text;
using System.Threading;
using System.Windows.Forms;
using Microsoft.Owin.Hosting;
using PELVORIO;
using TBXFer;
using Xunit;

namespace Tests.CSharp
{
    // Runs against the stand-in server (stubs/StandIn); the tests of this class run one after another.
    public class TBXFerTests
    {
        static readonly string Bin = AppDomain.CurrentDomain.BaseDirectory;
        static readonly HttpClient Http = new HttpClient { Timeout = TimeSpan.FromSeconds(60) };
        static readonly object UiLock = new object();
        static IDisposable webApp;

        // Starts the program and waits until it listens on the port (the stand-in's run-time service, the transfer program's Web API).
        internal static Process StartMono(string exe, int port)
        {
            var info = new ProcessStartInfo("mono", "\"" + Path.Combine(Bin, exe) + "\"") { UseShellExecute = false, WorkingDirectory = Bin };
            info.EnvironmentVariables["LANG"] = "C.UTF-8";
            Process process = Process.Start(info);
            for (int i = 0; ; i++)
            {
                try { using (new System.Net.Sockets.TcpClient("127.0.0.1", port)) return process; }
                catch (System.Net.Sockets.SocketException) when (i < 240 && !process.HasExited) { Thread.Sleep(250); }
            }
        }

        internal static void Stop(Process process)
        {
            if (!process.HasExited) process.Kill();
            process.WaitForExit();
        }

        static string Get(string url, out HttpStatusCode status)
        {
            HttpResponseMessage response = Http.GetAsync(url).Result;
            status = response.StatusCode;
            return response.Content.ReadAsStringAsync().Result;
        }

        static string Info(string json)
        {
            return Uri.EscapeDataString(Convert.ToBase64String(Encoding.UTF8.GetBytes(json)));
        }

        // The program's window on a UI thread of the test process, with its Web API on another port.
        static string InProcess()
        {
            lock (UiLock)
            {
                if (webApp == null)
                {
                    var ready = new ManualResetEvent(false);
                    var ui = new Thread(() =>
                    {
                        Program.frmMain = new frmMessage(TBGlobals.MSG_READY, frmMessage.AppStates.OK);
                        Program.frmMain.Load += (s, e) => ready.Set();
                        Application.Run(Program.frmMain);
                    });
                    ui.SetApartmentState(ApartmentState.STA);
                    ui.IsBackground = true;
                    ui.Start();
                    ready.WaitOne();
                    webApp = WebApp.Start<Startup>("http://localhost:9711/");
                }
            }
            return "http://localhost:9711/api/process";
        }

        static object Field(string name)
        {
            return typeof(frmMessage).GetField(name, BindingFlags.NonPublic | BindingFlags.Instance).GetValue(Program.frmMain);
        }

        static string WindowText()
        {
            var box = (TextBox)Field("txtMessage");
            return (string)Program.frmMain.Invoke(new Func<string>(() => box.Text));
        }

        [Fact]
        public void StartsAndServesTheConnectionTestPage()
        {
            Process standIn = StartMono("StandIn.exe", 8731);
            Process xfer = StartMono("TBXFer.exe", 9700);
            try
            {
                string page = Get("http://localhost:9700/api/process", out HttpStatusCode status);
                Assert.Equal(HttpStatusCode.OK, status);
                Assert.Contains(string.Format(ba.be.aD(), ba.be.e()), page);

                Stop(standIn);
                page = Get("http://localhost:9700/api/process", out status);
                Assert.Equal(HttpStatusCode.OK, status);
                Assert.Contains(ba.be.aE(), page);
                Assert.DoesNotContain(string.Format(ba.be.aD(), ba.be.e()), page);
                Assert.False(xfer.HasExited);
            }
            finally
            {
                Stop(standIn);
                Stop(xfer);
            }
        }

        [Fact]
        public void TestOperationShowsItsResultAndOtherOperationsAreRefused()
        {
            string url = InProcess();
            Process standIn = StartMono("StandIn.exe", 8731);
            try
            {
                HttpStatusCode status;
                Get(url + "?processInfo=" + Info("{\"opType\":\"Test\",\"userId\":\"" + Guid.NewGuid() + "\",\"Key\":\"" + TBGlobals.TBOPublicService_KEY + "\"}"), out status);
                Assert.Equal(HttpStatusCode.OK, status);
                Assert.Contains(ba.be.aI() + bool.TrueString, WindowText());
                Get(url + "?processInfo=" + Info("{\"opType\":\"Test\",\"Key\":\"unknown\"}"), out status);
                Assert.Contains(ba.be.aI() + bool.FalseString, WindowText());

                foreach (string json in new[] { "{\"opType\":\"Load\"}", "{\"opType\":\"Map\"}", "{\"opType\":\"Exec\"}", "null", "{" })
                {
                    Get(url + "?processInfo=" + Info(json), out status);
                    Assert.Equal(HttpStatusCode.BadRequest, status);
                }

                Get(url + "?processInfo=not-base64", out status);
                Assert.Equal(HttpStatusCode.BadRequest, status);
                var error = Assert.Throws<FormatException>(() => Convert.FromBase64String("not-base64"));
                Assert.EndsWith(ba.be.F() + error.Message, WindowText());
            }
            finally
            {
                Stop(standIn);
            }
        }

        [Fact]
        public void FileMenuTestsTheConnection()
        {
            InProcess();
            var item = (ToolStripMenuItem)Field("testMenuItem");
            Process standIn = StartMono("StandIn.exe", 8731);
            try
            {
                Program.frmMain.Invoke(new Action(item.PerformClick));
                Assert.Contains(TBGlobals.MSG_CONNECT_TB_SERVICE_STATUS + TBGlobals.ENVMSG_CONNECT_SUCCESS, WindowText());
            }
            finally
            {
                Stop(standIn);
            }
            Program.frmMain.Invoke(new Action(item.PerformClick));
            Assert.Contains(TBGlobals.MSG_CONNECT_TB_SERVICE_FAILED, WindowText());
        }
    }
}
