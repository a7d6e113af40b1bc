using System;
using System.Net.Sockets;
using System.Runtime.Remoting.Channels;
using System.Runtime.Remoting.Channels.Tcp;

namespace FileSureInterface
{
    /// <summary>Opens the .NET Remoting link to the FileSure service on a machine.</summary>
    public static partial class Helper
    {
        /// <summary>The TCP port the service listens on: 9180, or the FILESURE_SERVICE_PORT environment variable.</summary>
        public static readonly int ServicePort =
            int.TryParse(Environment.GetEnvironmentVariable("FILESURE_SERVICE_PORT"), out int port) ? port : 9180;

        /// <summary>The name the service publishes its IFileSureService object under.</summary>
        public const string ServiceObjectName = "FileSureService";

        private static readonly object s_channelLock = new object();
        private static bool s_channelRegistered;

        public static IFileSureService ConnectToService(string machine, ref string error)
        {
            return ConnectToService(machine, ref error, 5);
        }

        /// <summary>
        /// The service on the machine, or null with the reason in error when it does not answer
        /// within timeoutSeconds.
        /// </summary>
        public static IFileSureService ConnectToService(string machine, ref string error, int timeoutSeconds)
        {
            // A negative time (the console's TimeOut setting when it is not set) is the default one.
            if (timeoutSeconds < 0)
                timeoutSeconds = 5;
            try
            {
                using (var probe = new TcpClient())
                {
                    var pending = probe.BeginConnect(machine, ServicePort, null, null);
                    if (!pending.AsyncWaitHandle.WaitOne(TimeSpan.FromSeconds(timeoutSeconds)))
                    {
                        error = string.Format("The FileSure service on {0} did not answer within {1} seconds.", machine, timeoutSeconds);
                        return null;
                    }
                    probe.EndConnect(pending);
                }
                lock (s_channelLock)
                {
                    if (!s_channelRegistered)
                    {
                        ChannelServices.RegisterChannel(new TcpClientChannel(), false);
                        s_channelRegistered = true;
                    }
                }
                string url = string.Format("tcp://{0}:{1}/{2}", machine, ServicePort, ServiceObjectName);
                return (IFileSureService)Activator.GetObject(typeof(IFileSureService), url);
            }
            catch (Exception e)
            {
                error = string.Format("Unable to connect to the FileSure service on {0}: {1}", machine, e.Message);
                return null;
            }
        }
    }
}
