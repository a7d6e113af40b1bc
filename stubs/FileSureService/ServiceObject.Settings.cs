// Part of the FileSure service stand-in: what the dialog library (007) asks the service for. Rules
// are created and committed into Rules.txt; the service's settings (rates, folders, filters, access
// groups, heartbeat) are the Name=Value lines of Settings.txt, the network credentials those of
// Login.txt and Login2.txt; credentials log on when Accounts.txt (lines "domain\user=password") lists
// them; events are added to EventLog.txt; the group membership is the users of the audit records.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using FileSureInterface;

namespace FileSureService
{
    public partial class ServiceObject
    {
        private readonly Dictionary<ulong, ServiceRule> m_createdRules = new Dictionary<ulong, ServiceRule>();
        private readonly object m_rulesLock = new object();

        private string DataFile(string name)
        {
            return Path.Combine(m_dataFolder, name);
        }

        /// <summary>The Name=Value lines of a data file ('#' lines are comments); empty when it does not exist.</summary>
        private Dictionary<string, string> ReadValues(string name)
        {
            var values = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);
            if (File.Exists(DataFile(name)))
            {
                foreach (string line in File.ReadAllLines(DataFile(name)))
                {
                    int equals = line.IndexOf('=');
                    if (equals > 0 && !line.TrimStart().StartsWith("#"))
                        values[line.Substring(0, equals).Trim()] = line.Substring(equals + 1).Trim();
                }
            }
            return values;
        }

        private void WriteValues(string name, Dictionary<string, string> values)
        {
            File.WriteAllLines(DataFile(name), values.Select(v => v.Key + "=" + v.Value));
        }

        /// <summary>Settings.txt: one Name=Value line per setting a client gave; "" for a setting it has no line for.</summary>
        private string Setting(string name)
        {
            string file = DataFile("Settings.txt");
            string line = File.Exists(file) ? File.ReadAllLines(file).LastOrDefault(l => l.StartsWith(name + "=")) : null;
            return line == null ? "" : line.Substring(name.Length + 1);
        }

        private int IntSetting(string name)
        {
            return int.TryParse(Setting(name), NumberStyles.Integer, CultureInfo.InvariantCulture, out int value) ? value : 0;
        }

        private bool BoolSetting(string name)
        {
            return bool.TryParse(Setting(name), out bool value) && value;
        }

        private void SetSetting(string name, object value)
        {
            lock (m_rulesLock)
            {
                Dictionary<string, string> values = ReadValues("Settings.txt");
                values[name] = Convert.ToString(value, CultureInfo.InvariantCulture);
                WriteValues("Settings.txt", values);
            }
        }

        /// <summary>Adds an information entry (eventType 4) of this machine, source FileSure, to EventLog.txt.</summary>
        public void WriteEventInfo(string text)
        {
            Console.WriteLine("WriteEventInfo({0})", text);
            lock (m_rulesLock)
            {
                string file = DataFile("EventLog.txt");
                if (!File.Exists(file))
                    File.WriteAllText(file, string.Join("\t", ActivityStore.EventLogColumns.Select(c => c[0])) + Environment.NewLine);
                var entry = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase)
                {
                    ["Machine"] = Environment.MachineName,
                    ["eventType"] = Utility.UsefulFunctions.EVENTLOG_INFORMATION_TYPE,
                    ["eventTime"] = DateTimeOffset.UtcNow.ToUnixTimeSeconds(),
                    ["source"] = "FileSure",
                    ["eventID"] = 0,
                    ["eventText"] = text.Replace("\t", " ").Replace("\r", " ").Replace("\n", " "),
                };
                // The fields go in the order the file's header names its columns.
                string[] header = File.ReadLines(file).First().Split('\t');
                File.AppendAllText(file, string.Join("\t", header.Select(c => entry.TryGetValue(c.Trim(), out object v) ? v : "")) + Environment.NewLine);
            }
        }

        /// <summary>A new rule with a fresh id and alert id (both unused by any rule); it is kept only once committed.</summary>
        public IFileSureRule CreateRule()
        {
            lock (m_rulesLock)
            {
                ulong id = m_rules.Concat(m_createdRules.Values.Select(r => r.Properties))
                    .Select(r => r.TryGetValue("NearlyUniqueId", out string v) && ulong.TryParse(v, out ulong n) ? n : 0)
                    .DefaultIfEmpty(0UL).Max() + 1;
                var rule = new ServiceRule(new Dictionary<string, string> { ["NearlyUniqueId"] = id.ToString(CultureInfo.InvariantCulture) });
                rule.AlertID = id;
                m_createdRules[id] = rule;
                Console.WriteLine("CreateRule() -> {0}", id);
                return rule;
            }
        }

        /// <summary>A created rule becomes one of the rules; the rules are saved to Rules.txt.</summary>
        public void CommitRule(ulong nearlyUniqueId)
        {
            lock (m_rulesLock)
            {
                if (m_createdRules.TryGetValue(nearlyUniqueId, out ServiceRule created))
                {
                    m_rules.Add(created.Properties);
                    m_createdRules.Remove(nearlyUniqueId);
                }
                SaveRules();
                Console.WriteLine("CommitRule({0}): {1} rules", nearlyUniqueId, m_rules.Count);
            }
        }

        public int GetLocalRuleCount()
        {
            return LocalRules.Count;
        }

        public IFileSureRule GetLocalRule(int index)
        {
            return LocalRules[index];
        }

        /// <summary>True when Accounts.txt lists domain\user with this password.</summary>
        public bool TestLoginInformation(string domain, string user, string password)
        {
            return ReadValues("Accounts.txt").TryGetValue(domain + "\\" + user, out string stored) && stored == password;
        }

        /// <summary>Keeps the credentials in Login.txt (the security domain stays as it was).</summary>
        public void SetLoginInformation(string domain, string user, string password, int refreshRate, bool dontLoadGroups)
        {
            Dictionary<string, string> values = ReadValues("Login.txt");
            values["Domain"] = domain;
            values["User"] = user;
            values["Password"] = password;
            values["RefreshRate"] = refreshRate.ToString(CultureInfo.InvariantCulture);
            values["DontLoadGroups"] = dontLoadGroups.ToString();
            WriteValues("Login.txt", values);
        }

        public void GetLoginInformation2(ref string domain, ref string user, ref string password, ref int refreshRate, ref string securityDomain)
        {
            Dictionary<string, string> values = ReadValues("Login2.txt");
            Func<string, string> value = name => values.TryGetValue(name, out string v) ? v : "";
            domain = value("Domain");
            user = value("User");
            password = value("Password");
            refreshRate = int.TryParse(value("RefreshRate"), out int rate) ? rate : 0;
            securityDomain = value("SecurityDomain");
        }

        public void SetLoginInformation2(string domain, string user, string password, int refreshRate)
        {
            Dictionary<string, string> values = ReadValues("Login2.txt");
            values["Domain"] = domain;
            values["User"] = user;
            values["Password"] = password;
            values["RefreshRate"] = refreshRate.ToString(CultureInfo.InvariantCulture);
            WriteValues("Login2.txt", values);
        }

        /// <summary>Writes a title line, then "UserName:&lt;name&gt;" for each user of the audit records.</summary>
        public void DumpGroupMembership(string file)
        {
            IEnumerable<string> users = m_audit.Load().Select(r => AuditStore.Field(r, "userName")).Where(u => u.Length > 0)
                .Distinct(StringComparer.OrdinalIgnoreCase).OrderBy(u => u, StringComparer.OrdinalIgnoreCase);
            File.WriteAllLines(LocalPath(file), new[] { "Group membership" }.Concat(users.Select(u => "UserName:" + u)));
        }

        /// <summary>Records in the event log and in Settings.txt (LicenseCode) that a licence was applied.</summary>
        public void LicenseApplied(string licenseCode, string unused1, string unused2)
        {
            SetSetting("LicenseCode", licenseCode);
            WriteEventInfo("A license was applied.");
        }

        public void GetAccessGroups(ref string fullAccessGroup, ref string viewExportGroup, ref bool restrictionEnabled)
        {
            fullAccessGroup = Setting("FullAccessGroup");
            viewExportGroup = Setting("ViewExportGroup");
            restrictionEnabled = BoolSetting("AccessRestrictionEnabled");
        }

        public void GetServerSettings(ref bool heartbeatEnabled, ref int heartbeatSeconds, ref int consolidationRate)
        {
            heartbeatEnabled = BoolSetting("HeartbeatEnabled");
            heartbeatSeconds = IntSetting("HeartbeatSeconds");
            consolidationRate = IntSetting("ConsolidationRate");
        }

        public int PullRate { get { return IntSetting("PullRate"); } set { SetSetting("PullRate", value); } }
        public int PushRate { get { return IntSetting("PushRate"); } set { SetSetting("PushRate", value); } }
        public int ExportRate { get { return IntSetting("ExportRate"); } set { SetSetting("ExportRate", value); } }
        public int ExportRecordAge { get { return IntSetting("ExportRecordAge"); } set { SetSetting("ExportRecordAge", value); } }
        public int CollaspeTime { get { return IntSetting("CollaspeTime"); } set { SetSetting("CollaspeTime", value); } }
        public int SummaryPreLoadDays { get { return IntSetting("SummaryPreLoadDays"); } set { SetSetting("SummaryPreLoadDays", value); } }
        public int DatabaseCompessionLevel { get { return IntSetting("DatabaseCompessionLevel"); } set { SetSetting("DatabaseCompessionLevel", value); } }
        public int DatabaseCompressionDelay { get { return IntSetting("DatabaseCompressionDelay"); } set { SetSetting("DatabaseCompressionDelay", value); } }
        public string MasterMachineName { get { return Setting("MasterMachineName"); } set { SetSetting("MasterMachineName", value); } }
        public string PushFolder { get { return Setting("PushFolder"); } set { SetSetting("PushFolder", value); } }
        public string ExportPath { get { return Setting("ExportPath"); } set { SetSetting("ExportPath", value); } }
        public string FileFilters { get { return Setting("FileFilters"); } set { SetSetting("FileFilters", value); } }
        public string ProcessFilters { get { return Setting("ProcessFilters"); } set { SetSetting("ProcessFilters", value); } }
        public string SyslogAddress { get { return Setting("SyslogAddress"); } set { SetSetting("SyslogAddress", value); } }
        public bool PullFromMaster { get { return BoolSetting("PullFromMaster"); } set { SetSetting("PullFromMaster", value); } }
        public bool PushToFolder { get { return BoolSetting("PushToFolder"); } set { SetSetting("PushToFolder", value); } }
        public bool AutoExportEnabled { get { return BoolSetting("AutoExportEnabled"); } set { SetSetting("AutoExportEnabled", value); } }
        public bool AutoExportForAllMachines { get { return BoolSetting("AutoExportForAllMachines"); } set { SetSetting("AutoExportForAllMachines", value); } }
        public bool IncludeOrExclude { get { return BoolSetting("IncludeOrExclude"); } set { SetSetting("IncludeOrExclude", value); } }
        public bool IgnoreSystem { get { return BoolSetting("IgnoreSystem"); } set { SetSetting("IgnoreSystem", value); } }
        public bool IgnoreDirectories { get { return BoolSetting("IgnoreDirectories"); } set { SetSetting("IgnoreDirectories", value); } }
        public bool AuditBackupIntent { get { return BoolSetting("AuditBackupIntent"); } set { SetSetting("AuditBackupIntent", value); } }
        public bool AllowWebEventsToBeSent { get { return BoolSetting("AllowWebEventsToBeSent"); } set { SetSetting("AllowWebEventsToBeSent", value); } }
        public bool WriteEventsToSecurityLog { get { return BoolSetting("WriteEventsToSecurityLog"); } set { SetSetting("WriteEventsToSecurityLog", value); } }
        public bool DisablePrintAuditing { get { return BoolSetting("DisablePrintAuditing"); } set { SetSetting("DisablePrintAuditing", value); } }
        public bool SummaryPreLoadEnabled { get { return BoolSetting("SummaryPreLoadEnabled"); } set { SetSetting("SummaryPreLoadEnabled", value); } }
        public bool PersistSummaryDatabase { get { return BoolSetting("PersistSummaryDatabase"); } set { SetSetting("PersistSummaryDatabase", value); } }
        public bool RuntimeDatabaseIntegritryCheck { get { return BoolSetting("RuntimeDatabaseIntegritryCheck"); } set { SetSetting("RuntimeDatabaseIntegritryCheck", value); } }
    }
}
