using System;
using System.Collections;

namespace FileSureInterface
{
    /// <summary>The members of the service that the console (006) calls.</summary>
    public partial interface IFileSureService
    {
        int GetMasterRuleCount();
        IFileSureRule GetMasterRule(uint index);
        IFileSureRule GetLocalRuleById(long nearlyUniqueId);
        IFileSureRule GetMasterRuleById(long nearlyUniqueId);
        void DeleteRule(ulong nearlyUniqueId);

        /// <summary>
        /// The service's counters: raw requests, rules, rule matches, machines, users, files, file
        /// audits and audits; the time of the last audit pass and whether the filter driver is loaded.
        /// </summary>
        void GetStats(ref int rawCount, ref int ruleCount, ref int ruleMatches, ref int machines, ref int users, ref int files,
            ref int fileAudits, ref int audits, ref DateTime lastAuditPass, ref bool filterLoaded);

        void GetGroupMembershipStats(ref bool enabled, ref DateTime lastUpdated, ref bool loadComplete);
        void GetGroupMembershipStats2(ref bool enabled, ref DateTime lastUpdated, ref bool loadComplete);
        void DumpGroupMembership2(string file);

        /// <summary>Whether the caller may change the configuration, and view and export the audit data.</summary>
        void GetCallerAccess(ref bool fullAccess, ref bool viewExport);
        void SetAccessGroups(string fullAccessGroup, string viewExportGroup, bool restrictionEnabled);

        /// <summary>The names of this machine's local groups, separated by ','.</summary>
        string GetLocalGroups();

        void SetServerSettings(bool heartbeatEnabled, int heartbeatSeconds, int consolidationRate);

        /// <summary>Today's operations: all, denied and misdirected (spoofed).</summary>
        void GetOperationStats(ref int today, ref int denied, ref int spoofed);

        /// <summary>The names of the rules that the machine runs (String items).</summary>
        ArrayList GetConfigurationForRemoteMachine(string machineName);

        void GetTroubleShootingLog(ref string log);

        /// <summary>The real-time lines from the given one on (String items).</summary>
        ArrayList GetRealTimeActivity(int from);

        void StartProcessing();
        void StopProcessing();
        void StartFiltering();
        void StopFiltering();
        void SaveRequests();
        void LoadRequests();
        void Groom();
        void ProcessSummaries();
        void DebugForceShutdown();
        void CrashServer();

        /// <summary>The edition the service runs as (ProdType).</summary>
        int ProductType { get; set; }

        /// <summary>How many workstations the licence lets the service manage.</summary>
        int EndpointLimit { get; }

        bool MonitorEventLog { get; set; }
        string EventLogMonitorFiltersXML { get; set; }

        /// <summary>How paths are stored: 0 as given, 1 in lower case, 2 in upper case.</summary>
        int PathTransformation { get; set; }
    }
}
