// Part of the FileSure service stand-in: the troubleshooting monitor. While a rule's MatchLogging is
// on, each audit record it matches (the record's alertID is the rule's AlertID) that is added to
// AuditRecords.txt is published on the rule-monitor channel FileSureRuleMonitor (Utility.MemoryMappedIPC,
// the channel RuleMonitorDlg reads) as the line "<rule id>|<user> <operation>|<file>".
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Threading;
using Utility;

namespace FileSureService
{
    public partial class ServiceObject
    {
        public const string RuleMonitorChannel = "FileSureRuleMonitor";

        public void PublishRuleMatches()
        {
            var channel = new MemoryMappedIPC(RuleMonitorChannel, 1000, true, false);
            int published = RuleMatches().Count;
            new Thread(() =>
            {
                while (true)
                {
                    Thread.Sleep(500);
                    List<Dictionary<string, string>> matches = RuleMatches();
                    List<ServiceRule> logging;
                    lock (m_rulesLock)
                        logging = m_rules.Select(r => new ServiceRule(r)).Where(r => r.MatchLogging).ToList();
                    foreach (Dictionary<string, string> record in matches.Skip(published))
                    {
                        foreach (ServiceRule rule in logging.Where(r => r.AlertID.ToString(CultureInfo.InvariantCulture) == AuditStore.Field(record, "alertID")))
                        {
                            channel.Send(rule.NearlyUniqueId + "|" + AuditStore.Field(record, "userName") + " " + AuditStore.Field(record, "operationName") + "|" + AuditStore.Field(record, "fileName"));
                            // The channel holds one message; its readers look every 50 ms.
                            Thread.Sleep(150);
                        }
                    }
                    published = matches.Count;
                }
            }) { IsBackground = true, Name = "Rule monitor" }.Start();
        }
    }
}
