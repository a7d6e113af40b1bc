// Part of the FileSure service stand-in's remoting object: the report database that the console's
// data view (006 MachineViewExport) reads holds, beside AuditRecords, the machines' system activity
// (table SystemEvents) and event log entries (table EventLog) of the period.
using System;
using System.Data;
using System.Data.SQLite;
using System.Linq;

namespace FileSureService
{
    public partial class ServiceObject
    {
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
