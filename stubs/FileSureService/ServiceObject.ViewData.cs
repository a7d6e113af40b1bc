// Part of the FileSure service stand-in's remoting object: the report database that the console's
// data view (006 MachineViewExport) reads holds, beside AuditRecords, the machines' system activity
// (table SystemEvents) and event log entries (table EventLog) of the period. A file named by a Windows
// drive path (the debug view's c:\groups.txt) is written under the data folder, which stands for the
// service machine's drive.
using System;
using System.Data.SQLite;
using System.IO;
using System.Text.RegularExpressions;

namespace FileSureService
{
    public partial class ServiceObject
    {
        private string LocalPath(string file)
        {
            if (Path.DirectorySeparatorChar == '\\' || !Regex.IsMatch(file, @"^[A-Za-z]:\\"))
                return file;
            return Path.Combine(m_dataFolder, file.Substring(3).Replace('\\', Path.DirectorySeparatorChar));
        }

        private void WriteActivityTables(string databaseFile, DateTime start, DateTime end, string[] machines)
        {
            var activity = new ActivityStore(m_dataFolder, m_audit);
            using (var conn = new SQLiteConnection("Data Source=" + databaseFile))
            {
                conn.Open();
                AuditStore.WriteTable(conn, "SystemEvents", ActivityStore.SystemEventColumns, activity.Records("SystemEvents", start, end, machines));
                AuditStore.WriteTable(conn, "EventLog", ActivityStore.EventLogColumns, activity.Records("EventLog", start, end, machines));
            }
        }
    }
}
