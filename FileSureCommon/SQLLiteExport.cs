/*
 * Loads the rows of an open SQLite reader into one DataTable and passes it to the DataTableExport
 * writer of the chosen format, so every export shares the same loading step.
 */
using System.Data;
using System.Data.SQLite;
using Utility;

namespace FileSureCommon
{
    /// <summary>Exports the rows of an SQLite query (the data view's large exports) as DataTableExport writes a table.</summary>
    public static class SQLLiteExport
    {
        private static DataTable Load(SQLiteDataReader reader)
        {
            // The name becomes the HTML page title and the Access table name in DataTableExport.
            var table = new DataTable("AuditRecords");
            // Load reads the reader to its end and keeps every row in memory.
            table.Load(reader);
            return table;
        }

        public static void ExportToCSV(SQLiteDataReader reader, string file)
        {
            DataTableExport.ExportToCSV(Load(reader), file);
        }

        public static void ExportToXML(SQLiteDataReader reader, string file)
        {
            DataTableExport.ExportToXML(Load(reader), file);
        }

        public static void ExportToHTML(SQLiteDataReader reader, string file)
        {
            DataTableExport.ExportToHTML(Load(reader), file);
        }

        public static void ExportToAccess(SQLiteDataReader reader, string file, string blankDatabase)
        {
            DataTableExport.ExportToAccess(Load(reader), file, blankDatabase);
        }
    }
}
