// Stand-in for the product's server side: one WCF ServiceHost per contract on 127.0.0.1
// (BasicHttpBinding, security None, large quotas). Runs until it is stopped.
using System;
using System.ServiceModel;
using System.Threading;
using System.Xml;

namespace StandIn
{
    public static class Program
    {
        public const string BaseAddress = "http://127.0.0.1:8731/";

        static void Main(string[] args)
        {
            Open(typeof(RuntimeService), typeof(TBXFer.TBRTService.ITBRTService), "TBRTService");
            RunScriptSite.Start(args.Length > 0 ? args[0] : typeof(Program).Assembly.Location + ".config");
            XferRuns.Start(args.Length > 1 ? args[1] : Environment.CurrentDirectory);
            Console.WriteLine("Stand-in listening on " + BaseAddress);
            Thread.Sleep(Timeout.Infinite);
        }

        // The binding of every stand-in host: security None, large quotas.
        public static BasicHttpBinding Binding()
        {
            return new BasicHttpBinding(BasicHttpSecurityMode.None)
            {
                MaxReceivedMessageSize = int.MaxValue,
                MaxBufferSize = int.MaxValue,
                ReaderQuotas = XmlDictionaryReaderQuotas.Max
            };
        }

        public static ServiceHost Open(Type service, Type contract, string path)
        {
            ServiceHost host = new ServiceHost(service, new Uri(BaseAddress + path));
            host.AddServiceEndpoint(contract, Binding(), "");
            host.Open();
            Console.WriteLine(path + " on " + BaseAddress + path);
            return host;
        }
    }
}
