/*
 * Runs report jobs for a day. RunDay builds job sets and, for each set, asks the service to build
 * a SQLite database over the set's machines and time window, then runs each job's report against
 * that one connection. RunReport copies each generated report to the job's output folder and mails
 * it through the SMTP pool created in the constructor. When copying to a non-local folder, it
 * impersonates the login user returned by the service. Temp paths from GetTempFile and RunReport
 * collect in m_tempFiles, and the finalizer deletes them. The mail pool is stopped after every set
 * is processed.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Data.SQLite;
using System.Net.Mail;
using FileSureInterface;
using FileSureCommon;
using Utility;

namespace JobProcessing
{
    /// <summary>
    /// Main prints these with ToString(), which gives the member name, not the Description text.
    /// </summary>
    public enum RunReportStatusCodes
    {
        [System.ComponentModel.Description("Run Successful")]
        Success = 0,
        [System.ComponentModel.Description("Unable to Generate Report")]
        UnableToGenerateReport,
        [System.ComponentModel.Description("Generate Report Successful but unable to send")]
        UnableToSend,
        [System.ComponentModel.Description("No e-mail recipients")]
        NoEmailRecipients
    }

    public class RunReports
    {
        FileSureInterface.IFileSureService m_fileSureService;
        /// <summary>
        /// Paths of every temp file this instance creates or receives; the finalizer deletes them.
        /// </summary>
        List<string> m_tempFiles;

        /// <summary>
        /// Created per instance from the product key name; SendMail sends through it synchronously,
        /// and RunDay stops it at the end.
        /// </summary>
        SMTPPool m_MailPool = null;

        public RunReports(IFileSureService service)
        {
            RALRAREXLog.Log.Info("RunReports()");
            m_fileSureService = service;
            m_tempFiles = new List<string>();

            m_MailPool = new SMTPPool(FileSureConfiguration.ProductKeyName());
 
            RALRAREXLog.Log.Info("Leaving RunReports()");
        }

        /// <summary>
        /// Runs at garbage collection; each delete has its own try, so one locked or missing file
        /// does not stop the rest from being removed.
        /// </summary>
        ~RunReports()
        {
            RALRAREXLog.Log.Info("~RunReports()");
            foreach (string tempFile in m_tempFiles)
            {
                try
                {
                    if (File.Exists(tempFile))
                    {
                        File.Delete(tempFile);
                    }
                }
                catch (System.Exception)
                {
                    RALRAREXLog.Log.Error("Unable to delete temp files: " + tempFile);
                }
            }

            RALRAREXLog.Log.Info("Leaving ~RunReports()");
        }

        /// <summary>
        /// Only builds and registers a name; nothing is created on disk. A random name such as
        /// "abcdefgh.ijk" with ext "db3" becomes "abcdefgh.db3" in the system temp folder.
        /// </summary>
        string GetTempFile(string ext)
        {
            string filename = Path.Combine(Path.GetTempPath(), Path.ChangeExtension(Path.GetRandomFileName(), ext));
            m_tempFiles.Add(filename);
            return filename;
        }

        /// <summary>
        /// Returns NoEmailRecipients before building anything when the job has no addresses. Each
        /// address is passed through the merge list before parsing. An address that fails to merge
        /// or parse is logged and skipped, so the message may go to fewer recipients than listed.
        /// </summary>
        RunReportStatusCodes SendMail(FileSureJob fsj, string reportPath)
        {
            RALRAREXLog.Log.Info("RunReports::SendMail");
            if (fsj.m_emailList.Count == 0)
            {
                RALRAREXLog.Log.Info("returning RunReportStatusCodes.NoEmailRecipients");
                return RunReportStatusCodes.NoEmailRecipients;
            }

            MergeList mergeList = new MergeList();
            string defaultEmail = FileSureConfiguration.GetStringValue("DefaultEmail", "");
            // The placeholder is registered only when a DefaultEmail setting exists and is
            // non-empty; its value is trimmed first.
            if (!string.IsNullOrEmpty(defaultEmail))
            {
                mergeList.AddVariable("<%DefaultEmail%>", defaultEmail.Trim());
            }
            
            MailMessage message = new MailMessage();

            foreach (string emailDist in fsj.m_emailList)
            {
                try
                {
                    string address = mergeList.Merge(emailDist);
                    MailAddress mailAddress = new MailAddress(address);

                    message.To.Add(mailAddress);
                }
                catch (Exception)
                {
                    RALRAREXLog.Log.Error("Bad e-mail address: " + emailDist);
                }
           }

            message.Subject = fsj.m_jobName;
            message.Body = "The report you requested is attached to this message.";

            // The attachment reads the temp report file. Its display name is replaced so
            // recipients see the job's override name, or else the report's own name, followed by
            // the extension for the report type.
            Attachment attachment = new Attachment(reportPath);

            string ext = ReportsSupport.ReportTypeToExtension(fsj.m_reportType);
            if (string.IsNullOrEmpty(fsj.m_reportNameOverRide))
            {
                attachment.Name = fsj.m_rc.m_name + ext;
            }
            else
            {
                attachment.Name = fsj.m_reportNameOverRide + ext;
            }

            message.Attachments.Add(attachment);
            string resultMessage = "";

            // A non-zero result means the send failed; resultMessage then holds the reason, which
            // goes to both the log and the Windows event log.
            int result = m_MailPool.SendMessageSync(message, true, ref resultMessage);
            if (result != 0)
            {
                RALRAREXLog.Log.Error(resultMessage);

                UsefulFunctions.WriteToEventLog("FileSure Job Processing", resultMessage, System.Diagnostics.EventLogEntryType.Error);
                return RunReportStatusCodes.UnableToSend;
            }

            RALRAREXLog.Log.Info("Leaving RunReports::SendMail");
            return RunReportStatusCodes.Success;
        }

        /// <summary>
        /// Does nothing when the job is null or has no output folder. For a non-local folder, it
        /// fetches login details from the service. When a non-blank username comes back, it copies
        /// the file while impersonating that user; otherwise it uses a plain copy that overwrites
        /// an existing file.
        /// </summary>
        void SaveToOutputFolder(FileSureJob fsj, string tempReportFile)
        {
            RALRAREXLog.Log.Info("RunReports::SaveToOutputFolder");

            if (fsj == null)
            {
                RALRAREXLog.Log.Info("fsj is null");
                return;
            }

            if (string.IsNullOrEmpty(fsj.m_outputFolder))
            {
                RALRAREXLog.Log.Info("fsj.m_outputFolder is null or empty");
                return;
            }

            string username = "";
            string password = "";
            string domain = "";
            string securityDomain = "";
            if (!UsefulFunctions.IsLocalPath(fsj.m_outputFolder))
            {
                int refreshRate = 0;
                bool dontLoadGroups = false;
                // Using the service object, get the username, password and domain for the logged in user.
                m_fileSureService.GetLoginInformation(ref domain, ref username, ref password, ref refreshRate, ref dontLoadGroups, ref securityDomain);
            }

            // Local folders leave username empty, so they take the plain copy path. A remote
            // folder whose returned username is blank also falls back to a plain copy.
            bool useLoginInformation = !string.IsNullOrEmpty(username.Trim());

            // The name is the job name plus a timestamp with two-digit year, month, day, hour,
            // minute and second separated by spaces, so no colons reach the file name. The
            // extension is taken from the temp report file.
            string outName = fsj.m_jobName + " " + String.Format("{0:yy MM dd HH mm ss}", DateTime.Now) + Path.GetExtension(tempReportFile);
            string outPath = Path.Combine(fsj.m_outputFolder.Trim(), outName);
            ImpersonateUser user = null;

            try
            {
                if (useLoginInformation)
                {
                    user = new ImpersonateUser();
                    bool success = user.SetupImpersonate(username, password, domain);
                    if (!success)
                    {
                        user = null;
                        // Returning here with user set to null also skips the Undo block below.
                        return; // Error is logged in the SetupImpersonate function.
                    }
                    UsefulFunctions.CopyFileWithImpersonateForTarget(tempReportFile, outPath, user);
                }
                else
                {
                    File.Copy(tempReportFile, outPath, true);
                }
            }
            catch (System.Exception e)
            {
                RALRAREXLog.Log.Error("Error saving report to output folder");
                RALRAREXLog.Log.Error(e);
            }

            // Undo runs whether the copy succeeded or threw, so the process identity is restored;
            // a failure in Undo is only logged.
            if (user != null)
            {
                try
                {
                    user.Undo();
                }
                catch (System.Exception e)
                {
                    RALRAREXLog.Log.Error("iUser Undo");
                    RALRAREXLog.Log.Error(e);
                }
            }
            RALRAREXLog.Log.Info("Leaving RunReports::SaveToOutputFolder");
        }

        /// <summary>
        /// The job writes its report from the open connection and returns the file path, where an
        /// empty string means generation failed. The file is then registered for deletion, saved to
        /// the output folder when one is set, and mailed.
        /// </summary>
        RunReportStatusCodes RunReport(
                SQLiteConnection conn,
                FileSureJob fsj
            )
        {
            RALRAREXLog.Log.Info("RunReports::RunReport");

            string tempReportFile = fsj.RunReport(conn);

            if (tempReportFile.Length == 0)
            {
                RALRAREXLog.Log.Info("RunReportStatusCodes.UnableToGenerateReport");
                return RunReportStatusCodes.UnableToGenerateReport;
            }

            m_tempFiles.Add(tempReportFile);

            if (fsj.m_outputFolder != null && !string.IsNullOrEmpty(fsj.m_outputFolder))
            {
                SaveToOutputFolder(fsj, tempReportFile);
            }

            SendMail(fsj, tempReportFile);

            RALRAREXLog.Log.Info("Leaving RunReports::RunReport");
            return RunReportStatusCodes.Success;
        }

        /// <summary>
        /// A non-empty reportToRun loads job sets without a date, and only the job whose file name
        /// matches runs. An empty value loads the sets for forDay and runs all their jobs. The
        /// return value is Success after every set is processed.
        /// </summary>
        public RunReportStatusCodes RunDay(DateTime forDay, string reportToRun)
        {
            RALRAREXLog.Log.Info("RunReports::RunDay");

            FileSureJobSet jobSets = new FileSureJobSet();
            List<JobSet> jobs;

            if (reportToRun.Length > 0)
            {
                jobs = jobSets.GenerateJobSets();
            }
            else
            {
                jobs = jobSets.GenerateJobSets(forDay);
            }

            foreach (JobSet js in jobs)
            {
                // Empty sets are skipped before the service is asked to build a database.
                if (js.m_jobs.Count == 0)
                    continue;

                string machines = "";
                List<string> machineList = js.m_machines;

                // With no machines listed, the set covers all slave machines plus this one.
                if (machineList.Count == 0)
                {
                    machineList = FileSureCommon.FileSureConfiguration.EnumSlaveMachines();
                    machineList.Add(System.Environment.MachineName);
                }

                // Joins the names with semicolons, for example A, B, C becoming "A;B;C", the form
                // passed to the service.
                foreach (string name in machineList)
                {
                    if (machines.Length > 0)
                    {
                        machines = machines + ";" + name;
                    }
                    else
                    {
                        machines = name;
                    }
                }

                // The fresh random name is checked anyway so that a leftover file with that name
                // is removed before the service writes to it.
                string dbFileName = GetTempFile("db3");

                if (File.Exists(dbFileName))
                {
                    try
                    {
                        File.Delete(dbFileName);
                    }
                    catch (System.Exception e)
                    {
                        UsefulFunctions.WriteToEventLog("FileSure Job Processing", "Unable to Delete Report File", System.Diagnostics.EventLogEntryType.Error);
                        RALRAREXLog.Log.Error(e);
                    }
                }

                string logPath = FileSureConfiguration.GetLogPath();
                // The service writes the combined data for the set's start and end times into
                // dbFileName, and every job in the set then queries that single database.
                m_fileSureService.GenerateReportAcrossMachines(js.m_datasetStartTime, js.m_datasetEndTime, dbFileName, logPath, machines);

                SQLiteConnection conn = new SQLiteConnection("Data Source=" + dbFileName);
                conn.Open();

                foreach (FileSureJob fsj in js.m_jobs)
                {
                    if (reportToRun.Length > 0)
                    {
                        // Only the file name of the job path is compared, lower-cased on both
                        // sides, so "C:\Jobs\Daily.job" matches "daily.job".
                        if (Path.GetFileName(fsj.m_jobPath).ToLower() == reportToRun.ToLower())
                        {
                            System.Console.WriteLine("Running Report: " + fsj.ToString());
                            RALRAREXLog.Log.Info("Running Report: " + fsj.ToString());
                            RunReport(conn, fsj);
                        }
                        else
                        {
                            System.Console.WriteLine("Skipping Report: " + fsj.ToString());
                            RALRAREXLog.Log.Info("Skipping Report: " + fsj.ToString());
                        }
                    }
                    else
                    {
                        System.Console.WriteLine("Running Report: " + fsj.ToString());
                        RALRAREXLog.Log.Info("Running Report: " + fsj.ToString());
                        RunReportStatusCodes result = RunReport(conn, fsj);
                        // Only these two outcomes print a message; other statuses pass silently.
                        switch (result)
                        {
                            case RunReportStatusCodes.Success:
                                System.Console.WriteLine("Report successfully ran.");
                                RALRAREXLog.Log.Info("Report successfully ran.");
                                break;

                            case RunReportStatusCodes.UnableToGenerateReport:
                                System.Console.WriteLine("Unable to generate report.");
                                RALRAREXLog.Log.Error("Unable to generate report.");
                                break;
                        }
                    }
                }

                conn.Close();

                // Besides the finalizer's list, the database file is queued with
                // DeleteWhenPossible once its connection is closed.
                DeleteWhenPossible.AddFile(dbFileName);
            }

            m_MailPool.StopSending();

            RALRAREXLog.Log.Info("Leaving RunReports::RunDay");
            return RunReportStatusCodes.Success;
        }
    }
}
