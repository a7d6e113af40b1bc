using System;

namespace FileSureInterface
{
    /// <summary>What the FileSure service offers its clients over .NET Remoting.</summary>
    public partial interface IFileSureService
    {
        /// <summary>Runs a command such as "LOADRULES" (reload the rules from their file); true when it succeeded.</summary>
        bool ProcessCode(string code, string argument);

        /// <summary>Writes this machine's audit records from start to end to a new SQLite database (table AuditRecords).</summary>
        void GenerateReport(DateTime start, DateTime end, string databaseFile);

        /// <summary>
        /// Writes the audit records from start to end of the machines (separated by ';') to a new SQLite
        /// database (table AuditRecords), logging to logPath; returns how many records it wrote.
        /// </summary>
        int GenerateReportAcrossMachines(DateTime start, DateTime end, string databaseFile, string logPath, string machines);
    }
}
