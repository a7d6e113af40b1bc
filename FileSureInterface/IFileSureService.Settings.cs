using System;

namespace FileSureInterface
{
    /// <summary>The members of the service that the dialog library (007) calls.</summary>
    public partial interface IFileSureService
    {
        /// <summary>Writes an informational entry to the service's event log.</summary>
        void WriteEventInfo(string text);

        /// <summary>A new rule, not yet live: the caller fills it, then commits it by its id.</summary>
        IFileSureRule CreateRule();

        /// <summary>Makes the created or edited rule with this id live and saves the rules.</summary>
        void CommitRule(ulong nearlyUniqueId);

        int GetLocalRuleCount();

        IFileSureRule GetLocalRule(int index);

        /// <summary>True when the credentials log on to the domain.</summary>
        bool TestLoginInformation(string domain, string user, string password);

        void SetLoginInformation(string domain, string user, string password, int refreshRate, bool dontLoadGroups);

        /// <summary>The second set of credentials (a second domain).</summary>
        void GetLoginInformation2(ref string domain, ref string user, ref string password, ref int refreshRate, ref string securityDomain);

        void SetLoginInformation2(string domain, string user, string password, int refreshRate);

        /// <summary>Writes the cached group membership to the file, one "UserName:&lt;name&gt;" line per user.</summary>
        void DumpGroupMembership(string file);

        /// <summary>Told when a licence has been applied: its code for a renewal-profile licence, else "".</summary>
        void LicenseApplied(string licenseCode, string unused1, string unused2);

        void GetAccessGroups(ref string fullAccessGroup, ref string viewExportGroup, ref bool restrictionEnabled);

        void GetServerSettings(ref bool heartbeatEnabled, ref int heartbeatSeconds, ref int consolidationRate);

        int PullRate { get; set; }
        int PushRate { get; set; }
        int ExportRate { get; set; }
        int ExportRecordAge { get; set; }
        int CollaspeTime { get; set; }
        int SummaryPreLoadDays { get; set; }
        int DatabaseCompessionLevel { get; set; }
        int DatabaseCompressionDelay { get; set; }
        string MasterMachineName { get; set; }
        string PushFolder { get; set; }
        string ExportPath { get; set; }
        string FileFilters { get; set; }
        string ProcessFilters { get; set; }
        string SyslogAddress { get; set; }
        bool PullFromMaster { get; set; }
        bool PushToFolder { get; set; }
        bool AutoExportEnabled { get; set; }
        bool AutoExportForAllMachines { get; set; }
        bool IncludeOrExclude { get; set; }
        bool IgnoreSystem { get; set; }
        bool IgnoreDirectories { get; set; }
        bool AuditBackupIntent { get; set; }
        bool AllowWebEventsToBeSent { get; set; }
        bool WriteEventsToSecurityLog { get; set; }
        bool DisablePrintAuditing { get; set; }
        bool SummaryPreLoadEnabled { get; set; }
        bool PersistSummaryDatabase { get; set; }
        bool RuntimeDatabaseIntegritryCheck { get; set; }
    }
}
