// Part of the FileSure service stand-in: what the console (006) asks the service for. Master rules are
// the rules of Rules.txt marked IsMasterRule; the counters are counted from the audit records; the
// processing and filtering states, the product type, the endpoint limit and the event-log monitoring
// settings are Name=Value lines of Settings.txt; the troubleshooting log is the service's own entries
// (source FileSure) of EventLog.txt; Groom drops the audit records older than ExportRecordAge days;
// SaveRequests keeps a copy of the audit records in Requests.txt that LoadRequests puts back.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Threading;
using FileSureInterface;
using Microsoft.Win32;

namespace FileSureService
{
    public partial class ServiceObject
    {
        /// <summary>The service of this process, which the rules commit themselves to.</summary>
        public static ServiceObject Current;

        public int GetMasterRuleCount()
        {
            return MasterRules.Count;
        }

        public IFileSureRule GetMasterRule(uint index)
        {
            return MasterRules[(int)index];
        }

        private IFileSureRule RuleById(long nearlyUniqueId, bool master)
        {
            Dictionary<string, string> rule = m_rules.FirstOrDefault(r => new ServiceRule(r).IsMasterRule == master
                && new ServiceRule(r).NearlyUniqueId == (ulong)nearlyUniqueId);
            return rule == null ? null : new ServiceRule(rule);
        }

        public IFileSureRule GetLocalRuleById(long nearlyUniqueId)
        {
            return RuleById(nearlyUniqueId, false);
        }

        public IFileSureRule GetMasterRuleById(long nearlyUniqueId)
        {
            return RuleById(nearlyUniqueId, true);
        }

        public void DeleteRule(ulong nearlyUniqueId)
        {
            lock (m_rulesLock)
            {
                m_rules.RemoveAll(r => new ServiceRule(r).NearlyUniqueId == nearlyUniqueId);
                Console.WriteLine("DeleteRule({0}): {1} rules", nearlyUniqueId, m_rules.Count);
            }
        }

        /// <summary>Commits the rule itself: a created rule whose id another rule has is given a new one, and a new alert ID.</summary>
        internal void CommitRule(ServiceRule rule)
        {
            lock (m_rulesLock)
            {
                ulong created = m_createdRules.FirstOrDefault(c => c.Value.Properties == rule.Properties).Key;
                if (created != 0)
                {
                    m_createdRules.Remove(created);
                    if (m_rules.Any(r => new ServiceRule(r).NearlyUniqueId == rule.NearlyUniqueId))
                    {
                        rule.Properties["NearlyUniqueId"] = (m_rules.Select(r => new ServiceRule(r).NearlyUniqueId).Max() + 1).ToString(CultureInfo.InvariantCulture);
                        rule.AlertID = m_rules.Select(r => new ServiceRule(r).AlertID).Max() + 1;
                    }
                    m_rules.Add(rule.Properties);
                }
                SaveRules();
            }
        }

        public void GetStats(ref int rawCount, ref int ruleCount, ref int ruleMatches, ref int machines, ref int users, ref int files,
            ref int fileAudits, ref int audits, ref DateTime lastAuditPass, ref bool filterLoaded)
        {
            List<Dictionary<string, string>> records = m_audit.Load();
            rawCount = records.Count;
            ruleCount = m_rules.Count;
            ruleMatches = records.Count(IsRuleMatch);
            machines = records.Select(r => AuditStore.Field(r, "machineName")).Distinct(StringComparer.OrdinalIgnoreCase).Count();
            users = records.Select(r => AuditStore.Field(r, "userName")).Distinct(StringComparer.OrdinalIgnoreCase).Count();
            files = records.Select(r => AuditStore.Field(r, "fileName")).Distinct(StringComparer.OrdinalIgnoreCase).Count();
            fileAudits = records.Count(r => AuditStore.Field(r, "isDirectory", "0") == "0");
            audits = records.Count;
            lastAuditPass = records.Count == 0 ? DateTime.MinValue : records.Max(r => AuditStore.EventTime(r));
            filterLoaded = Setting("Filtering") != bool.FalseString;
        }

        /// <summary>Groups are loaded when credentials with a user are kept and DontLoadGroups is not set; updated when they were saved.</summary>
        private void GroupMembershipStats(string loginFile, ref bool enabled, ref DateTime lastUpdated, ref bool loadComplete)
        {
            Dictionary<string, string> login = ReadValues(loginFile);
            enabled = login.TryGetValue("User", out string user) && user.Length > 0
                && !(login.TryGetValue("DontLoadGroups", out string dont) && dont == bool.TrueString);
            lastUpdated = File.Exists(DataFile(loginFile)) ? File.GetLastWriteTime(DataFile(loginFile)) : DateTime.MinValue;
            loadComplete = enabled;
        }

        public void GetGroupMembershipStats(ref bool enabled, ref DateTime lastUpdated, ref bool loadComplete)
        {
            GroupMembershipStats("Login.txt", ref enabled, ref lastUpdated, ref loadComplete);
        }

        public void GetGroupMembershipStats2(ref bool enabled, ref DateTime lastUpdated, ref bool loadComplete)
        {
            GroupMembershipStats("Login2.txt", ref enabled, ref lastUpdated, ref loadComplete);
        }

        public void DumpGroupMembership2(string file)
        {
            DumpGroupMembership(file);
        }

        private static bool InGroup(string group, string user)
        {
            return group.Split(',', ';').Any(g => string.Equals(g.Trim(), user, StringComparison.OrdinalIgnoreCase));
        }

        /// <summary>Without the access restriction everyone has full access; with it, the user of this machine needs to be named in a group.</summary>
        public void GetCallerAccess(ref bool fullAccess, ref bool viewExport)
        {
            bool restricted = BoolSetting("AccessRestrictionEnabled");
            fullAccess = !restricted || InGroup(Setting("FullAccessGroup"), Environment.UserName);
            viewExport = fullAccess || InGroup(Setting("ViewExportGroup"), Environment.UserName);
        }

        public void SetAccessGroups(string fullAccessGroup, string viewExportGroup, bool restrictionEnabled)
        {
            SetSetting("FullAccessGroup", fullAccessGroup);
            SetSetting("ViewExportGroup", viewExportGroup);
            SetSetting("AccessRestrictionEnabled", restrictionEnabled);
        }

        /// <summary>The groups of /etc/group (none where there is no such file).</summary>
        public string GetLocalGroups()
        {
            return File.Exists("/etc/group") ? string.Join(",", File.ReadAllLines("/etc/group").Select(l => l.Split(':')[0]).Where(g => g.Length > 0)) : "";
        }

        public void SetServerSettings(bool heartbeatEnabled, int heartbeatSeconds, int consolidationRate)
        {
            SetSetting("HeartbeatEnabled", heartbeatEnabled);
            SetSetting("HeartbeatSeconds", heartbeatSeconds);
            SetSetting("ConsolidationRate", consolidationRate);
        }

        /// <summary>Today's audit records; denied and misdirected are those matched by a deny (2) or redirect (16) rule, by alert ID.</summary>
        public void GetOperationStats(ref int today, ref int denied, ref int spoofed)
        {
            List<Dictionary<string, string>> records = m_audit.Load().Where(r => AuditStore.EventTime(r).Date == DateTime.Today).ToList();
            Func<uint, HashSet<string>> alertsOf = type => new HashSet<string>(m_rules.Select(r => new ServiceRule(r))
                .Where(r => r.ResponseType == type).Select(r => r.AlertID.ToString(CultureInfo.InvariantCulture)));
            HashSet<string> deny = alertsOf((uint)ResponseType.kRestrict), redirect = alertsOf((uint)ResponseType.kRedirect);
            today = records.Count;
            denied = records.Count(r => deny.Contains(AuditStore.Field(r, "alertID", "0")));
            spoofed = records.Count(r => redirect.Contains(AuditStore.Field(r, "alertID", "0")));
        }

        /// <summary>A managed workstation (or this machine) runs the active rules; any other machine none.</summary>
        public ArrayList GetConfigurationForRemoteMachine(string machineName)
        {
            var rules = new ArrayList();
            if (string.Equals(machineName, Environment.MachineName, StringComparison.OrdinalIgnoreCase)
                || ReadManagedMachines().Contains(machineName, StringComparer.OrdinalIgnoreCase))
                rules.AddRange(m_rules.Select(r => new ServiceRule(r)).Where(r => r.Active).Select(r => r.RuleName).ToList());
            return rules;
        }

        /// <summary>The service's own event log entries (source FileSure), one a line.</summary>
        public void GetTroubleShootingLog(ref string log)
        {
            log = string.Join(Environment.NewLine, AuditStore.ReadRecords(DataFile("EventLog.txt"))
                .Where(r => AuditStore.Field(r, "source") == "FileSure" && r.ContainsKey("eventText")).Select(r => r["eventText"]));
        }

        /// <summary>The real-time lines (as the pipe sends them) of the rule-matched records from the given one on.</summary>
        public ArrayList GetRealTimeActivity(int from)
        {
            return new ArrayList(RuleMatches().Skip(from).Select(RealTimeLine).ToList());
        }

        public void StartProcessing() { SetSetting("Processing", true); }
        public void StopProcessing() { SetSetting("Processing", false); }
        public void StartFiltering() { SetSetting("Filtering", true); }
        public void StopFiltering() { SetSetting("Filtering", false); }

        public void SaveRequests()
        {
            if (File.Exists(DataFile("AuditRecords.txt")))
                File.Copy(DataFile("AuditRecords.txt"), DataFile("Requests.txt"), true);
        }

        public void LoadRequests()
        {
            if (File.Exists(DataFile("Requests.txt")))
                File.Copy(DataFile("Requests.txt"), DataFile("AuditRecords.txt"), true);
        }

        public void Groom()
        {
            string file = DataFile("AuditRecords.txt");
            int days = IntSetting("ExportRecordAge");
            if (!File.Exists(file) || days <= 0)
                return;
            string[] lines = File.ReadAllLines(file);
            int time = Array.FindIndex(lines[0].Split('\t'), h => h.Trim() == "eventTime");
            long oldest = DateTimeOffset.UtcNow.AddDays(-days).ToUnixTimeSeconds();
            File.WriteAllLines(file, lines.Take(1).Concat(lines.Skip(1).Where(l =>
                time < 0 || !long.TryParse(l.Split('\t').ElementAtOrDefault(time), out long t) || t >= oldest)));
        }

        public void ProcessSummaries()
        {
            if (m_summaries != null)
                PublishSummaries();
        }

        public void DebugForceShutdown()
        {
            Console.WriteLine("DebugForceShutdown()");
            new Thread(() => { Thread.Sleep(500); Environment.Exit(0); }) { IsBackground = true }.Start();
        }

        public void CrashServer()
        {
            Console.WriteLine("CrashServer()");
            new Thread(() => { throw new InvalidOperationException("CrashServer"); }) { IsBackground = true }.Start();
        }

        public int ProductType
        {
            get { return Setting("ProductType") == "" ? (int)ProdType.FileSure : IntSetting("ProductType"); }
            set { SetSetting("ProductType", value); }
        }

        public int EndpointLimit
        {
            get { return IntSetting("EndpointLimit"); }
        }

        public bool MonitorEventLog { get { return BoolSetting("MonitorEventLog"); } set { SetSetting("MonitorEventLog", value); } }
        /// <summary>Kept on its Settings.txt line with its line breaks as XML character references.</summary>
        public string EventLogMonitorFiltersXML
        {
            get { return Setting("EventLogMonitorFiltersXML").Replace("&#xD;", "\r").Replace("&#xA;", "\n"); }
            set { SetSetting("EventLogMonitorFiltersXML", (value ?? "").Replace("\r", "&#xD;").Replace("\n", "&#xA;")); }
        }
        /// <summary>Kept, as by the service on the console's machine, in HKEY_LOCAL_MACHINE\SOFTWARE\FileSure, where the console reads it.</summary>
        public int PathTransformation
        {
            get { using (RegistryKey key = Registry.LocalMachine.CreateSubKey(@"SOFTWARE\FileSure")) return Convert.ToInt32(key.GetValue("PathTransformation", 0)); }
            set { using (RegistryKey key = Registry.LocalMachine.CreateSubKey(@"SOFTWARE\FileSure")) key.SetValue("PathTransformation", value, RegistryValueKind.DWord); }
        }
    }
}
