using System;
using System.Security.Principal;

namespace TestEndpoint
{
    /// <summary>
    /// Console check that reports whether the named machine answers over remoting or, failing that,
    /// over its named pipe; it stops at the first transport that works.
    /// </summary>
    class Program
    {
        /// <summary>
        /// True only when the current Windows identity holds the built-in Administrators role.
        /// </summary>
        public static bool IsAdministrator()
        {
            WindowsIdentity identity = WindowsIdentity.GetCurrent();
            WindowsPrincipal principal = new WindowsPrincipal(identity);
            return principal.IsInRole(WindowsBuiltInRole.Administrator);
        }

        /// <summary>
        /// Given the remote location (e.g. machine name) attempt to open a connection to that machine
        /// Machine to the FileSure client heartbeat server.     
        /// </summary>
        /// <param name="args">Commandline arg[0] Windows machine name</param>
        static void Main(string[] args)
        {
            //Was a machine name given as an argument
            if (args.Length < 1)
            {
                Console.WriteLine("Useage: ");
                Console.WriteLine("   TestEndpoint MachineName");
                Console.WriteLine("   (e.g.) TestEndpoint WORKSTATION01");
                return;
            }

            // Checked before any connection attempt, so a non-elevated run exits without touching
            // the remote machine.
            if (!IsAdministrator())
            {
                Console.WriteLine("This tool requires Administrator level access.");
                Console.WriteLine("Please run from an Administrator command prompt.");
                return;
            }

            String machineName = args[0];
            Console.WriteLine("Attempting to connect to " + machineName);

            //Attempt to connect via .Net Remoting
            String errorMsg = "";
            // errorMsg is filled by reference and kept, so the remoting failure reason can still
            // be printed after the pipe check fails.
            FileSureInterface.IFileSureService proxy = FileSureInterface.Helper.ConnectToService(machineName, ref errorMsg);
            if (proxy != null)
            {
                Console.WriteLine("Connection successful via .Net Remoting");
                return;
            }

            //Connecting via .Net remoting failed -- may be just this machine is down. 
            Console.WriteLine(errorMsg);
            Console.WriteLine();
            Console.WriteLine("Attempting to connect via named pipes");
            // The pipe path is built from the same machine name, e.g. WORKSTATION01 gives
            // \\WORKSTATION01\pipe\CDashboardSummary.
            String pipeName = String.Format(@"\\{0}\pipe\CDashboardSummary",machineName);
            Utility.ReadNamedPipe readPipe = new Utility.ReadNamedPipe(pipeName);
            if (readPipe.PipeExists())
            {
                Console.WriteLine("Connection successful via named pipes");
                return;
            }
            Console.WriteLine(String.Format("Named pipe: '{0}' doesn't exist ", pipeName));
            Console.WriteLine("Error: '{0}'",errorMsg); 
        }
    }
}
