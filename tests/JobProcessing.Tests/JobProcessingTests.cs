/*
 * Runs JobProcessing.exe end to end against files each test sets up: a temporary data root with
 * Jobs folders, an audit-record file handed to ServiceStandIn, a Mono registry store found through
 * MONO_REGISTRY_PATH, and, where mail is checked, a real SMTP server from SmtpSink. Each test
 * writes the settings and .job files first, then runs the program. It then checks the console
 * output, the report files in each job's output folder, the mails the sink stored, or the lines
 * the run appended to the program's log.
 */
using System;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Threading;
using Xunit;

namespace Tests
{
    /// <summary>Debian's aiosmtpd on a free loopback port, keeping the mails it gets in a maildir.</summary>
    public sealed class SmtpSink : IDisposable
    {
        private readonly Process m_process;
        /// <summary>
        /// Field initializers run before the constructor body, so the port and the maildir exist
        /// before the server is started on them.
        /// </summary>
        public readonly int Port = FreePort();
        public readonly string Maildir = TestSupport.NewTempFolder();

        public SmtpSink()
        {
            // Uses the system interpreter when present, otherwise leaves python3 to the PATH
            // lookup.
            string python = File.Exists("/usr/bin/python3") ? "/usr/bin/python3" : "python3";
            // aiosmtpd's Mailbox handler stores each received mail as one file in a maildir under
            // Maildir/box, and -l binds the server to the loopback address and chosen port.
            m_process = Process.Start(new ProcessStartInfo(python,
                "-m aiosmtpd -n -l 127.0.0.1:" + Port + " -c aiosmtpd.handlers.Mailbox " + Path.Combine(Maildir, "box")) { UseShellExecute = false });
            // Tries up to 100 times, and the loop's iterator sleeps 100 ms after each refused try,
            // so the server gets about 10 seconds to start.
            for (int i = 0; i < 100; i++, Thread.Sleep(100))
            {
                try
                {
                    // A successful connect proves the server listens; the probe client is closed
                    // at once and the constructor returns.
                    using (new TcpClient("127.0.0.1", Port))
                        return;
                }
                catch (SocketException)
                {
                }
            }
            // Reached only after every one of the 100 connects was refused.
            throw new InvalidOperationException("The SMTP server did not start");
        }

        public static int FreePort()
        {
            // Port 0 makes the OS pick an unused loopback port, and stopping the listener frees it
            // for the caller. Tests also use such a port as SMTPPort with nothing listening, so
            // any send fails.
            var listener = new TcpListener(IPAddress.Loopback, 0);
            listener.Start();
            int port = ((IPEndPoint)listener.LocalEndpoint).Port;
            listener.Stop();
            return port;
        }

        public string[] Mails
        {
            get
            {
                // A maildir moves delivered messages into its new subfolder, which may not exist
                // before the first mail arrives; then an empty array is returned.
                string folder = Path.Combine(Maildir, "box", "new");
                return Directory.Exists(folder) ? Directory.GetFiles(folder).Select(File.ReadAllText).ToArray() : new string[0];
            }
        }

        public void Dispose()
        {
            // Kills the server only if it still runs, then waits so the process has ended before
            // the test finishes.
            if (!m_process.HasExited)
                m_process.Kill();
            m_process.WaitForExit();
        }
    }

    public class JobProcessingTests
    {
        private readonly string m_root = TestSupport.NewTempFolder();
        private readonly string m_jobs;
        private readonly string m_serviceData;
        private readonly string m_registry;
        /// <summary>
        /// Weekday names such as Monday; NotToday is tomorrow's name, so a schedule listing only it
        /// is not due on this run.
        /// </summary>
        private static readonly string Today = DateTime.Now.DayOfWeek.ToString();
        private static readonly string NotToday = DateTime.Now.AddDays(1).DayOfWeek.ToString();

        public JobProcessingTests()
        {
            // Settings points DataPath at m_root/data, so .job files written here are the ones the
            // tests expect the program to find.
            m_jobs = Directory.CreateDirectory(Path.Combine(m_root, "data", "Jobs")).FullName;
            m_serviceData = Directory.CreateDirectory(Path.Combine(m_root, "service")).FullName;
            m_registry = Path.Combine(m_root, "registry");
            // Set before Settings writes the store and before any run, so the registry is read
            // from this test's folder.
            Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", m_registry);

            // Three records of this machine, 3600 s, 7200 s and three days old. Only the middle
            // one is a directory rename (isDirectory 1), the single row the moved-folders report
            // is expected to list.
            long now = DateTimeOffset.Now.ToUnixTimeSeconds();
            string machine = Environment.MachineName;
            File.WriteAllLines(Path.Combine(m_serviceData, "AuditRecords.txt"), new[]
            {
                "eventTime\tmachineName\tuserName\tfileName\trenameTo\toperationName\tmajorFunction\tisDirectory",
                (now - 3600) + "\t" + machine + "\talice\t/srv/budget.xls\t\tOpen\t0\t0",
                (now - 7200) + "\t" + machine + "\tbob\t/srv/old\t/srv/new\tRename\t6\t1",
                (now - 3 * 86400) + "\t" + machine + "\tcarol\t/srv/plan.doc\t\tOpen\t0\t0",
            });
        }

        /// <summary>The product's settings in Mono's registry store that the program reads (MONO_REGISTRY_PATH).</summary>
        private void Settings(int smtpPort, string cloudPath = "")
        {
            // Mono keeps each registry key as a folder holding a values.xml file; this folder
            // stands for LocalMachine\software\filesure.
            string key = Directory.CreateDirectory(Path.Combine(m_registry, "LocalMachine", "software", "filesure")).FullName;
            File.WriteAllText(Path.Combine(key, "values.xml"), "<values>"
                + "<value name=\"DataPath\" type=\"string\">" + Path.Combine(m_root, "data") + "</value>"
                + "<value name=\"CloudPath\" type=\"string\">" + cloudPath + "</value>"
                + "<value name=\"SMTPServer\" type=\"string\">127.0.0.1</value>"
                + "<value name=\"SMTPPort\" type=\"int\">" + smtpPort + "</value>"
                + "<value name=\"SMTPFrom\" type=\"string\">filesure@example.com</value>"
                + "<value name=\"DefaultEmail\" type=\"string\">admin@example.com</value>"
                + "</values>");
        }

        /// <summary>
        /// Writes a .job file of key=value lines and returns the full path of the created output
        /// folder. RangeType is Previous when range starts with Previous, else Quick. The default
        /// QuickDateRange=PreviousDay gives Quick, while PreviousAmount=2\nPreviousRangeType=Days
        /// gives Previous and, through its embedded newline, two lines.
        /// </summary>
        private string Job(string folder, string file, string name, string report, string type, string schedule, string email, string output, string range = "QuickDateRange=PreviousDay")
        {
            Directory.CreateDirectory(folder);
            File.WriteAllLines(Path.Combine(folder, file), new[]
            {
                "JobName=" + name, "Report=" + report, "ReportType=" + type, "Schedule=" + schedule,
                "RangeType=" + (range.StartsWith("Previous") ? "Previous" : "Quick"), range,
                "Email=" + email, "OutputFolder=" + output,
            });
            return Directory.CreateDirectory(output).FullName;
        }

        /// <summary>
        /// Returns only the text the run added to the log in the temp folder: the log's length is
        /// taken first (0 when absent) and reading starts there. FileShare.ReadWrite lets the file
        /// open while another writer still holds it.
        /// </summary>
        private static string NewLogLines(Action run)
        {
            string log = Path.Combine(Path.GetTempPath(), "JobProcessing.tx1.log");
            long start = File.Exists(log) ? new FileInfo(log).Length : 0;
            run();
            using (var stream = new FileStream(log, FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
            {
                stream.Seek(start, SeekOrigin.Begin);
                return new StreamReader(stream).ReadToEnd();
            }
        }

        [Fact]
        public void RunsTheJobsDueTodayAndMailsTheirReports()
        {
            using (new ServiceStandIn(m_serviceData))
            using (var smtp = new SmtpSink())
            {
                string cloud = Path.Combine(m_root, "cloud");
                // A cloud path is set so the job kept in cloud/Jobs is found besides the ones in
                // the data folder.
                Settings(smtp.Port, cloud);
                // Due today through the first of its two days, and the placeholder address is
                // expected to resolve to DefaultEmail from Settings.
                string daily = Job(m_jobs, "Daily.job", "Daily files", "TouchedFilesByUser.rdlc", "PDF", Today + ", " + NotToday,
                    "<%DefaultEmail%>", Path.Combine(m_root, "out-daily"));
                string moves = Job(Path.Combine(cloud, "Jobs"), "Moves.job", "Weekly moves", "MovedFoldersByUser.rdlc", "CSV", Today,
                    "boss@example.com", Path.Combine(m_root, "out-moves"), "PreviousAmount=2\nPreviousRangeType=Days");
                // Due only tomorrow, so its name must not appear in the output and its output
                // folder must stay empty.
                string later = Job(m_jobs, "Later.job", "Tomorrow only", "TouchedFilesByUser.rdlc", "HTML", NotToday,
                    "boss@example.com", Path.Combine(m_root, "out-later"));

                string output = TestSupport.Run("JobProcessing.exe");

                Assert.Contains("Connected.", output);
                Assert.Contains("Running Report: Daily files", output);
                Assert.Contains("Running Report: Weekly moves", output);
                Assert.DoesNotContain("Tomorrow only", output);
                Assert.Contains("Success", output);
                Assert.StartsWith("Daily files ", Path.GetFileName(Directory.GetFiles(daily, "*.pdf").Single()));
                // The only file in the folder must begin with the PDF header.
                Assert.StartsWith("%PDF", File.ReadAllText(Directory.GetFiles(daily).Single()));
                string csv = File.ReadAllText(Directory.GetFiles(moves, "*.csv").Single());
                Assert.Contains("\"/srv/old\",\"/srv/new\",\"bob\"", csv);
                Assert.DoesNotContain("alice", csv);
                Assert.Empty(Directory.GetFiles(later));

                string[] mails = smtp.Mails;
                // Exactly two mails: one per job that ran, none for the job due tomorrow.
                Assert.Equal(2, mails.Length);
                string dailyMail = mails.Single(m => m.Contains("Subject: Daily files"));
                Assert.Contains("To: admin@example.com", dailyMail);
                // The attachment is named after the report's title, not after the job.
                Assert.Contains("filename=\"Files touched by user.pdf\"", dailyMail);
                Assert.Contains("filename=\"Folders moved by user.csv\"", mails.Single(m => m.Contains("Subject: Weekly moves")));
            }
        }

        [Fact]
        public void RunsTheNamedReportWhateverItsDay()
        {
            using (new ServiceStandIn(m_serviceData))
            using (var smtp = new SmtpSink())
            {
                Settings(smtp.Port);
                // Scheduled only for tomorrow, with a seven-day range that covers the
                // three-day-old record.
                string forced = Job(m_jobs, "Forced.job", "Forced report", "TouchedFilesByUser.rdlc", "HTML", NotToday,
                    "boss@example.com", Path.Combine(m_root, "out-forced"), "QuickDateRange=Previous7Days");
                Job(m_jobs, "Daily.job", "Daily files", "TouchedFilesByUser.rdlc", "PDF", Today, "boss@example.com", Path.Combine(m_root, "out-daily"));

                // The argument differs in case from the file name Forced.job; the test expects it
                // to select that job and to skip the Daily job even though it is due.
                string output = TestSupport.Run("JobProcessing.exe", "FORCED.job");

                Assert.Contains("Running Report: Forced report", output);
                Assert.Contains("Skipping Report: Daily files", output);
                string html = File.ReadAllText(Directory.GetFiles(forced, "Forced report *.html").Single());
                Assert.Contains("<td>carol</td>", html);
                Assert.Contains("Subject: Forced report", smtp.Mails.Single());
            }
        }

        [Fact]
        public void RunsAReportDefinedInAnotherFolder()
        {
            using (new ServiceStandIn(m_serviceData))
            {
                // A free port with no server behind it; the job has no address, so no mail is
                // expected.
                Settings(SmtpSink.FreePort());
                // As the console saves it: the full path of a definition in its own Reports folder.
                string report = Path.Combine(TestSupport.NewTempFolder(), "Touched.rdlc");
                // The report is given as the full path of a definition copied from the bundled
                // Reports folder.
                File.Copy(Path.Combine(TestSupport.BinFolder, "Reports", "TouchedFilesByUser.rdlc"), report);
                string output = Job(m_jobs, "Elsewhere.job", "Elsewhere", report, "CSV", Today, "", Path.Combine(m_root, "out-elsewhere"));

                TestSupport.Run("JobProcessing.exe");

                Assert.Contains("\"alice\"", File.ReadAllText(Directory.GetFiles(output, "Elsewhere *.csv").Single()));
            }
        }

        [Fact]
        public void SavesTheReportsWhenTheyCanNotBeMailed()
        {
            // A login file in the service data; the log check below expects the impersonation it
            // leads to to fail.
            File.WriteAllText(Path.Combine(m_serviceData, "Login.txt"), "Domain=CORP\nUser=alice\nPassword=secret\n");
            using (new ServiceStandIn(m_serviceData))
            {
                Settings(SmtpSink.FreePort());
                // An empty Email is expected to yield NoEmailRecipients in the log while the
                // report file is still saved.
                string noMail = Job(m_jobs, "NoMail.job", "Nobody to mail", "TouchedFilesByUser.rdlc", "Excel", Today, "", Path.Combine(m_root, "out-nomail"));
                Job(m_jobs, "Share.job", "To a share", "TouchedFilesByUser.rdlc", "XML", Today, "boss@example.com", Path.Combine(m_root, "out-unused"));
                // Appends a second OutputFolder line, a UNC share path, after the one Job wrote.
                File.AppendAllText(Path.Combine(m_jobs, "Share.job"), "OutputFolder=\\\\fileserver\\reports\n");

                string output = "";
                // The lambda stores the console output, so both it and the new log lines can be
                // checked.
                string log = NewLogLines(() => output = TestSupport.Run("JobProcessing.exe"));

                // Both jobs report success even though neither report could be mailed.
                Assert.Equal(2, output.Split('\n').Count(l => l.Contains("Report successfully ran.")));
                Assert.Contains("<ss:Data ss:Type=\"String\">alice</ss:Data>", File.ReadAllText(Directory.GetFiles(noMail, "Nobody to mail *.xls").Single()));
                Assert.Contains("returning RunReportStatusCodes.NoEmailRecipients", log);
                Assert.Contains("Unable to impersonate CORP\\alice", log);
                Assert.Contains("Unable to send mail \"To a share\" through 127.0.0.1", log);
            }
        }

        [Fact]
        public void SaysWhyItCouldNotConnect()
        {
            // No ServiceStandIn runs here, so the connection to the service is expected to fail.
            string output = TestSupport.Run("JobProcessing.exe");
            Assert.Contains("Connection failed. Details:Unable to connect to the FileSure service on 127.0.0.1", output);
        }
    }
}
