/*
 * Connects to the local service, exits with the failure details if no connection is made, then
 * runs today's report jobs through RunReports and prints the resulting status; an optional single
 * argument limits the run to one named report.
 */
using System;
using FileSureInterface;

namespace JobProcessing
{
    class Program
    {
        static void Main(string[] args)
        {
            Utility.RALRAREXLog.Log.Info("Main");
            string details = "";
            string serverIP = "127.0.0.1";
            Console.WriteLine("Connecting to service. " + serverIP);
            Utility.RALRAREXLog.Log.Info("Connecting to service. " + serverIP);
            
            IFileSureService service;

            // ConnectToService returns null on failure and fills details by ref, so Main logs
            // those details and stops before any report work starts.
            service = Helper.ConnectToService(serverIP, ref details);
            if (service == null)
            {
                Console.WriteLine("Connection failed. Details:" + details);
                Utility.RALRAREXLog.Log.Error("Connection failed. Details:" + details);
                return;
            }

            Console.WriteLine("Connected.");
            Utility.RALRAREXLog.Log.Info("Connected.");

            string forceReport = "";
            // Exactly one argument is honoured; with none or several, forceReport stays empty and
            // RunDay runs every job set for today instead of one named report.
            if (args.Length == 1)
            {
                forceReport = args[0].Trim();
            }

            FileSureCommon.FileSureCloudSupport.ForcePull();

            JobProcessing.RunReports runReports = new JobProcessing.RunReports(service);
            RunReportStatusCodes runReportStatus = runReports.RunDay(DateTime.Now, forceReport);

            Console.WriteLine(runReportStatus.ToString());
            Utility.RALRAREXLog.Log.Info(runReportStatus.ToString());

            // On any non-success status the console waits for a key, so the printed status stays
            // visible.
            if (runReportStatus != RunReportStatusCodes.Success)
            {
                Console.ReadKey();
            }

            Console.WriteLine("All done.");
            Utility.RALRAREXLog.Log.Info("All done.");
        }
    }
}
