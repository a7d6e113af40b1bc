// Part of the FileSure service stand-in's remoting object: the report database that the console's
// data view (006 MachineViewExport) reads holds, beside AuditRecords, the machines' system activity
// (table SystemEvents) and event log entries (table EventLog) of the period. A file named by a Windows
// drive path (the debug view's c:\groups.txt) is written under the data folder, which stands for the
// service machine's drive.
using System;
using System.Data;
using System.Data.SQLite;
using System.IO;
using System.Linq;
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
            DataSet activity = new ActivityStore(m_dataFolder, m_audit).Select(start, end, machines);
            using (var conn = new SQLiteConnection("Data Source=" + databaseFile))
            {
                conn.Open();
                using (var transaction = conn.BeginTransaction())
                {
                    foreach (DataTable table in new[] { activity.Tables["SystemEvents"], activity.Tables["EventLog"] })
                    {
                        string[] columns = table.Columns.Cast<DataColumn>().Select(c => c.ColumnName).ToArray();
                        using (var create = conn.CreateCommand())
                        {
                            create.CommandText = "CREATE TABLE " + table.TableName + " ("
                                + string.Join(", ", table.Columns.Cast<DataColumn>().Select(c => c.ColumnName + (c.DataType == typeof(long) ? " INTEGER" : " TEXT"))) + ")";
                            create.ExecuteNonQuery();
                        }
                        using (var insert = conn.CreateCommand())
                        {
                            insert.CommandText = "INSERT INTO " + table.TableName + " (" + string.Join(", ", columns)
                                + ") VALUES (" + string.Join(", ", columns.Select(c => "@" + c)) + ")";
                            foreach (DataRow row in table.Rows)
                            {
                                insert.Parameters.Clear();
                                foreach (string column in columns)
                                    insert.Parameters.AddWithValue("@" + column, row[column]);
                                insert.ExecuteNonQuery();
                            }
                        }
                    }
                    transaction.Commit();
                }
            }
        }
    }
}
