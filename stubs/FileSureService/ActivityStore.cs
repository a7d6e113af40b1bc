// Part of the FileSure service stand-in: the recorded activity that the real service keeps besides
// the audit records, read from SystemEvents.txt (system activity) and EventLog.txt (the machines'
// event log entries) in the data folder, and the three-table DataSet that FileSure View asks for.
using System;
using System.Collections.Generic;
using System.Data;
using System.Globalization;
using System.IO;
using System.Linq;

namespace FileSureService
{
    public class ActivityStore
    {
        public static readonly string[][] SystemEventColumns =
        {
            new[] { "Machine", "TEXT" },
            new[] { "category", "INTEGER" },         // 0 success, 1 error, 2 warning, 4 information
            new[] { "eventText", "TEXT" },
            new[] { "eventTime", "INTEGER" },        // unix seconds (UTC)
        };

        public static readonly string[][] EventLogColumns =
        {
            new[] { "Machine", "TEXT" },
            new[] { "eventType", "INTEGER" },        // 1 error, 2 warning, 4 information, 8 audit success, 16 audit failure
            new[] { "eventTime", "INTEGER" },        // unix seconds (UTC)
            new[] { "source", "TEXT" },
            new[] { "eventID", "INTEGER" },
            new[] { "eventText", "TEXT" },
        };

        private readonly string m_dataFolder;
        private readonly AuditStore m_audit;

        public ActivityStore(string dataFolder, AuditStore audit)
        {
            m_dataFolder = dataFolder;
            m_audit = audit;
        }

        /// <summary>Tables 0 AuditRecords, 1 SystemEvents and 2 EventLog, from start to end (local time) of the machines.</summary>
        public DataSet Select(DateTime start, DateTime end, string[] machines)
        {
            var audit = NewTable("AuditRecords", new[] { new[] { "rowId", "INTEGER" } }.Concat(AuditStore.Columns).ToArray());
            int rowId = 0;
            foreach (var record in m_audit.Select(start, end, machines))
            {
                record["rowId"] = (++rowId).ToString(CultureInfo.InvariantCulture);
                AddRow(audit, record);
            }

            var result = new DataSet("Activity");
            result.Tables.Add(audit);
            result.Tables.Add(Load("SystemEvents", SystemEventColumns, start, end, machines));
            result.Tables.Add(Load("EventLog", EventLogColumns, start, end, machines));
            return result;
        }

        private static DataTable NewTable(string name, string[][] columns)
        {
            var table = new DataTable(name);
            foreach (var column in columns)
                table.Columns.Add(column[0], column[1] == "INTEGER" ? typeof(long) : typeof(string));
            return table;
        }

        private static void AddRow(DataTable table, Dictionary<string, string> record)
        {
            DataRow row = table.NewRow();
            foreach (DataColumn column in table.Columns)
            {
                string value = AuditStore.Field(record, column.ColumnName, column.DataType == typeof(long) ? "0" : "");
                row[column] = column.DataType == typeof(long) ? (object)long.Parse(value, CultureInfo.InvariantCulture) : value;
            }
            table.Rows.Add(row);
        }

        /// <summary>
        /// The records of NAME.txt from start to end of the machines: a header line naming columns, then
        /// one record per line, tab-separated, as in AuditRecords.txt. A missing file is no records.
        /// </summary>
        public List<Dictionary<string, string>> Records(string name, DateTime start, DateTime end, IEnumerable<string> machines)
        {
            return AuditStore.Select(Path.Combine(m_dataFolder, name + ".txt"), "Machine", start, end, machines);
        }

        private DataTable Load(string name, string[][] columns, DateTime start, DateTime end, IEnumerable<string> machines)
        {
            DataTable table = NewTable(name, columns);
            foreach (Dictionary<string, string> record in Records(name, start, end, machines))
                AddRow(table, record);
            return table;
        }
    }
}
