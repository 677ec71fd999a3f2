using System.ServiceModel;

namespace TBXFer
{
    // WCF client of the run-time service; its endpoint is "BasicHttpBinding_ITBRTService" in app.config.
    public class TBORuntimeService : ClientBase<TBRTService.ITBRTService>
    {
        public TBORuntimeService(OpInfo conInfo) : base("BasicHttpBinding_ITBRTService")
        {
        }

        public byte[] GetRunLogs(byte[] Entry) { return base.Channel.GetRunLogs(Entry); }

        public byte[] GetRunData(byte[] Entry) { return base.Channel.GetRunData(Entry); }

        public void PutRunInfo(byte[] Entry) { base.Channel.PutRunInfo(Entry); }

        public void StepPercent(byte[] Entry) { base.Channel.StepPercent(Entry); }

        public void KeepAlive(byte[] Entry) { base.Channel.KeepAlive(Entry); }

        public bool TestConnect(string Key) { return base.Channel.TestConnect(Key); }

        public byte[] GetConfigInfo(byte[] Entry) { return base.Channel.GetConfigInfo(Entry); }
    }
}
