// Stand-in for the FileSure Windows service: serves IFileSureService over .NET Remoting on this
// machine, on the port and under the object name that FileSureInterface.Helper connects to.
// Usage: FileSureService.exe [data folder]   (default: the folder of this program)
using System;
using System.Collections;
using System.IO;
using System.Runtime.Remoting;
using System.Runtime.Remoting.Channels;
using System.Runtime.Remoting.Channels.Tcp;
using System.Runtime.Serialization.Formatters;
using System.Threading;
using FileSureInterface;

namespace FileSureService
{
    class Program
    {
        static void Main(string[] args)
        {
            string dataFolder = args.Length > 0 ? Path.GetFullPath(args[0]) : AppDomain.CurrentDomain.BaseDirectory;
            var service = new ServiceObject(dataFolder);
            service.LoadRules();
            service.ServeRealTimePipe();
            service.StartPublishingSummaries();
            service.PublishRuleMatches();

            var serverProvider = new BinaryServerFormatterSinkProvider { TypeFilterLevel = TypeFilterLevel.Full };
            var properties = new Hashtable { ["port"] = Helper.ServicePort, ["name"] = "FileSureService" };
            ChannelServices.RegisterChannel(new TcpChannel(properties, new BinaryClientFormatterSinkProvider(), serverProvider), false);
            RemotingServices.Marshal(service, Helper.ServiceObjectName, typeof(IFileSureService));

            Console.WriteLine("FileSure service stand-in listening on port {0}, data in {1}", Helper.ServicePort, dataFolder);
            Thread.Sleep(Timeout.Infinite);
        }
    }
}
