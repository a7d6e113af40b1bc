// Part of the FileSure service stand-in: the counts of inspected and rule-matched operations, the
// real-time lines of the rule-matched (blocked) operations on the pipe UFATRealTimeMonitorPipe, and the
// AllowServiceToStopped setting, all that QuataLix (the ICE tray program) asks of the service.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.IO.Pipes;
using System.Linq;
using System.Text;
using System.Threading;

namespace FileSureService
{
    public partial class ServiceObject
    {
        public const string RealTimePipeName = "UFATRealTimeMonitorPipe";

        private readonly object m_realTimeLock = new object();
        private int m_realTimeSent;

        /// <summary>Every audit record is an inspected operation.</summary>
        public long GetRawRequestCount()
        {
            return m_audit.Load().Count;
        }

        public long GetRuleMatchCount()
        {
            return RuleMatches().Count;
        }

        /// <summary>The audit records that a rule matched.</summary>
        private List<Dictionary<string, string>> RuleMatches()
        {
            return m_audit.Load().Where(IsRuleMatch).ToList();
        }

        /// <summary>A rule matched an audit record when its alertID is other than 0.</summary>
        private static bool IsRuleMatch(Dictionary<string, string> record)
        {
            return AuditStore.Field(record, "alertID", "0") != "0";
        }

        /// <summary>Writes the rules, as clients have changed them, back to Rules.txt in the format LoadRules reads.</summary>
        public void SaveRules()
        {
            var lines = new List<string>();
            foreach (var rule in m_rules)
            {
                lines.Add("[Rule]");
                lines.AddRange(rule.Select(p => p.Key + "=" + p.Value));
                lines.Add("");
            }
            File.WriteAllLines(RulesFile, lines);
            Console.WriteLine("{0} rules saved to {1}", m_rules.Count, RulesFile);
        }

        public bool AllowServiceToStopped
        {
            get { return Setting("AllowServiceToStopped") == bool.TrueString; }
            set { SetSetting("AllowServiceToStopped", value); }
        }

        /// <summary>
        /// Serves the real-time pipe: each client that connects gets the rule-matched audit records not
        /// yet sent to any client, then those that are added to AuditRecords.txt later, checked every
        /// second, one line per record (see RealTimeLine).
        /// </summary>
        public void ServeRealTimePipe()
        {
            new Thread(() =>
            {
                while (true)
                {
                    NamedPipeServerStream pipe;
                    try
                    {
                        pipe = new NamedPipeServerStream(RealTimePipeName, PipeDirection.Out, NamedPipeServerStream.MaxAllowedServerInstances);
                        pipe.WaitForConnection();
                    }
                    catch (Exception e)
                    {
                        Console.WriteLine("Real-time pipe {0} not served: {1}", RealTimePipeName, e.Message);
                        return;
                    }
                    new Thread(() => SendRealTimeLines(pipe)) { IsBackground = true }.Start();
                }
            }) { IsBackground = true, Name = "Real-time pipe" }.Start();
        }

        private void SendRealTimeLines(NamedPipeServerStream pipe)
        {
            using (pipe)
            {
                try
                {
                    while (true)
                    {
                        lock (m_realTimeLock)
                        {
                            var matches = RuleMatches();
                            foreach (var record in matches.Skip(m_realTimeSent))
                            {
                                // A message is its length in bytes, then the line in UTF-16, as Utility.ReadNamedPipe reads it.
                                byte[] body = Encoding.Unicode.GetBytes(RealTimeLine(record));
                                pipe.Write(BitConverter.GetBytes(body.Length), 0, 4);
                                pipe.Write(body, 0, body.Length);
                                pipe.Flush();
                                m_realTimeSent++;
                            }
                        }
                        Thread.Sleep(1000);
                    }
                }
                catch (Exception)
                {
                    // The client has gone.
                }
            }
        }

        /// <summary>
        /// time (local, year:month:day:hour:minute:second) | fileName | userName | operationName |
        /// majorFunction | denied (1) | 0 | machineName | exePath | redirected (0)
        /// </summary>
        public static string RealTimeLine(Dictionary<string, string> record)
        {
            return string.Join("|",
                AuditStore.EventTime(record).ToString("yyyy:M:d:H:m:s", CultureInfo.InvariantCulture),
                AuditStore.Field(record, "fileName"),
                AuditStore.Field(record, "userName"),
                AuditStore.Field(record, "operationName"),
                AuditStore.Field(record, "majorFunction", "0"),
                "1",
                "0",
                AuditStore.Field(record, "machineName"),
                AuditStore.Field(record, "exePath"),
                "0");
        }
    }
}
