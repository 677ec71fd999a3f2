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
            // The run-time service opens once the transfer runs are built, as the first host on port 8731.
            XferRuns.Start(args.Length > 1 ? args[1] : Environment.CurrentDirectory);
            Open(typeof(RuntimeService), typeof(TBXFer.TBRTService.ITBRTService), BaseAddress + "TBRTService");
            RunScriptSite.Start(args.Length > 0 ? args[0] : typeof(Program).Assembly.Location + ".config");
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

        // A host of the service on the address; null where another stand-in (a test's, or a started one) holds the port.
        public static ServiceHost Open(Type service, Type contract, string address)
        {
            ServiceHost host = new ServiceHost(service, new Uri(address));
            host.AddServiceEndpoint(contract, Binding(), "");
            try { host.Open(); }
            catch (Exception ex) when (ex.GetBaseException() is System.Net.Sockets.SocketException)
            {
                Console.WriteLine(contract.FullName + ": " + address + " is in use");
                return null;
            }
            Console.WriteLine(contract.FullName + " on " + address);
            return host;
        }
    }
}
