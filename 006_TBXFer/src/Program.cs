using System;
using System.Configuration;
using System.Windows.Forms;
using Microsoft.Owin.Hosting;
using PELVORIO;

namespace TBXFer
{
    static class Program
    {
        public static frmMessage frmMain;
        public static string versionNum;

        [STAThread]
        static void Main()
        {
            IDisposable webApp = null;

            Application.EnableVisualStyles();
            versionNum = typeof(Program).Assembly.GetName().Version.ToString();
            try
            {
                frmMain = new frmMessage(TBGlobals.MSG_READY, frmMessage.AppStates.OK);
                webApp = WebApp.Start<Startup>(ConfigurationManager.AppSettings.Get("BaseAddress"));
            }
            catch (Exception ex)
            {
                frmMain = new frmMessage(ex);
            }

            Application.Run(frmMain);

            if (webApp != null) webApp.Dispose();
        }
    }
}
