// Part of the FileSure service stand-in: the audit records that the real service's filter driver
// would have recorded, read from AuditRecords.txt in the data folder, and the SQLite report
// databases (table AuditRecords) that clients ask it to write from them.
using System;
using System.Collections.Generic;
using System.Data.SQLite;
using System.Globalization;
using System.IO;
using System.Linq;

namespace FileSureService
{
    public class AuditStore
    {
        /// <summary>The columns of AuditRecords.txt and of the AuditRecords table, with their SQLite types.</summary>
        public static readonly string[][] Columns =
        {
            new[] { "eventTime", "INTEGER" },        // unix seconds (UTC)
            new[] { "machineName", "TEXT" },
            new[] { "userName", "TEXT" },
            new[] { "fileName", "TEXT" },
            new[] { "renameTo", "TEXT" },
            new[] { "operationName", "TEXT" },
            new[] { "majorFunction", "INTEGER" },    // 0 permissions (open), 6 rename, 21 move, ...
            new[] { "isDirectory", "INTEGER" },
            new[] { "operationContext", "INTEGER" },
            new[] { "readAccess", "INTEGER" },
            new[] { "writeAccess", "INTEGER" },
            new[] { "deleteAccess", "INTEGER" },
            new[] { "exePath", "TEXT" },
            new[] { "exeName", "TEXT" },
            new[] { "driveType", "INTEGER" },
            new[] { "accessingMachine", "TEXT" },
            new[] { "alertID", "INTEGER" },
        };

        private readonly string m_file;

        public AuditStore(string dataFolder)
        {
            m_file = Path.Combine(dataFolder, "AuditRecords.txt");
        }

        /// <summary>
        /// The records of AuditRecords.txt: a header line naming columns of Columns, then one record
        /// per line, tab-separated. A column the header leaves out is empty (0 for numbers).
        /// </summary>
        public List<Dictionary<string, string>> Load()
        {
            return ReadRecords(m_file);
        }

        /// <summary>The records of a tab-separated data file whose first line names its columns; none when it is missing.</summary>
        public static List<Dictionary<string, string>> ReadRecords(string file)
        {
            var records = new List<Dictionary<string, string>>();
            if (!File.Exists(file))
                return records;
            string[] lines = File.ReadAllLines(file);
            if (lines.Length == 0)
                return records;
            string[] header = lines[0].Split('\t');
            foreach (string line in lines.Skip(1).Where(l => l.Trim().Length > 0))
            {
                string[] fields = line.Split('\t');
                var record = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);
                for (int i = 0; i < header.Length && i < fields.Length; i++)
                    record[header[i].Trim()] = fields[i];
                records.Add(record);
            }
            return records;
        }

        public static DateTime EventTime(Dictionary<string, string> record)
        {
            return DateTimeOffset.FromUnixTimeSeconds(long.Parse(Field(record, "eventTime", "0"))).LocalDateTime;
        }

        public static string Field(Dictionary<string, string> record, string column, string empty = "")
        {
            return record.TryGetValue(column, out string value) && value.Length > 0 ? value : empty;
        }

        /// <summary>The records from start to end (local time) of the given machines (all, when machines is empty).</summary>
        public List<Dictionary<string, string>> Select(DateTime start, DateTime end, IEnumerable<string> machines)
        {
            return Select(m_file, "machineName", start, end, machines);
        }

        /// <summary>The records of a data file (see ReadRecords) from start to end (local time) whose column machineColumn names one of the machines (all, when machines is empty).</summary>
        public static List<Dictionary<string, string>> Select(string file, string machineColumn, DateTime start, DateTime end, IEnumerable<string> machines)
        {
            var wanted = new HashSet<string>(machines.Select(m => m.Trim()).Where(m => m.Length > 0), StringComparer.OrdinalIgnoreCase);
            return ReadRecords(file).Where(r =>
            {
                DateTime time = EventTime(r);
                return time >= start && time <= end && (wanted.Count == 0 || wanted.Contains(Field(r, machineColumn)));
            }).ToList();
        }

        /// <summary>Writes the records to a new SQLite database with the table AuditRecords; returns how many.</summary>
        public static int WriteDatabase(string dbFile, List<Dictionary<string, string>> records)
        {
            if (File.Exists(dbFile))
                File.Delete(dbFile);
            using (var conn = new SQLiteConnection("Data Source=" + dbFile))
            {
                conn.Open();
                // rowId is SQLite's own row number: a table made from a selection of these rows numbers them from 1 again.
                WriteTable(conn, "AuditRecords", Columns, records);
            }
            return records.Count;
        }

        /// <summary>Creates the table with the columns (name and SQLite type) in the database and inserts the records.</summary>
        public static void WriteTable(SQLiteConnection conn, string name, string[][] columns, IEnumerable<Dictionary<string, string>> records)
        {
            using (var create = conn.CreateCommand())
            {
                create.CommandText = "CREATE TABLE " + name + " ("
                    + string.Join(", ", columns.Select(c => c[0] + " " + c[1])) + ")";
                create.ExecuteNonQuery();
            }
            using (var transaction = conn.BeginTransaction())
            using (var insert = conn.CreateCommand())
            {
                insert.CommandText = "INSERT INTO " + name + " (" + string.Join(", ", columns.Select(c => c[0]))
                    + ") VALUES (" + string.Join(", ", columns.Select(c => "@" + c[0])) + ")";
                foreach (var record in records)
                {
                    insert.Parameters.Clear();
                    foreach (var column in columns)
                    {
                        object value = column[1] == "INTEGER"
                            ? (object)long.Parse(Field(record, column[0], "0"), CultureInfo.InvariantCulture)
                            : Field(record, column[0]);
                        insert.Parameters.AddWithValue("@" + column[0], value);
                    }
                    insert.ExecuteNonQuery();
                }
                transaction.Commit();
            }
        }
    }
}
