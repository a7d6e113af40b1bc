using System;
using System.Data;
using System.Data.OleDb;
using System.IO;
using System.Linq;
using System.Net;
using System.Text;
using OfficeOpenXml;

namespace Utility
{
    /// <summary>Writes a DataTable to a file as CSV, XML, HTML, an Excel workbook or an Access database.</summary>
    public static class DataTableExport
    {
        /// <summary>A header line of the column names, then one line per row; a value holding a comma, quote or line break is quoted.</summary>
        public static void ExportToCSV(DataTable table, string file)
        {
            using (var writer = new StreamWriter(file, false, Encoding.UTF8))
            {
                writer.WriteLine(string.Join(",", table.Columns.Cast<DataColumn>().Select(c => CsvField(c.ColumnName))));
                foreach (DataRow row in table.Rows)
                    writer.WriteLine(string.Join(",", row.ItemArray.Select(v => CsvField(Convert.ToString(v)))));
            }
        }

        private static string CsvField(string value)
        {
            if (value.IndexOfAny(new[] { ',', '"', '\r', '\n' }) < 0)
                return value;
            return "\"" + value.Replace("\"", "\"\"") + "\"";
        }

        /// <summary>The table with its schema, as DataTable.ReadXml reads it back.</summary>
        public static void ExportToXML(DataTable table, string file)
        {
            table.WriteXml(file, XmlWriteMode.WriteSchema);
        }

        /// <summary>An HTML page with the table: a header row of the column names, then the rows.</summary>
        public static void ExportToHTML(DataTable table, string file)
        {
            var html = new StringBuilder();
            html.AppendLine("<html><head><meta charset=\"utf-8\"><title>" + WebUtility.HtmlEncode(table.TableName) + "</title></head><body>");
            html.AppendLine("<table border=\"1\">");
            html.Append("<tr>");
            foreach (DataColumn column in table.Columns)
                html.Append("<th>" + WebUtility.HtmlEncode(column.ColumnName) + "</th>");
            html.AppendLine("</tr>");
            foreach (DataRow row in table.Rows)
            {
                html.Append("<tr>");
                foreach (object value in row.ItemArray)
                    html.Append("<td>" + WebUtility.HtmlEncode(Convert.ToString(value)) + "</td>");
                html.AppendLine("</tr>");
            }
            html.AppendLine("</table></body></html>");
            File.WriteAllText(file, html.ToString(), Encoding.UTF8);
        }

        /// <summary>A workbook with one worksheet named after the title: a header row of the column names, then the rows.</summary>
        public static void ExportToExcel(DataTable table, string file, string title)
        {
            using (var package = new ExcelPackage())
            {
                package.Workbook.Properties.Title = title;
                ExcelWorksheet sheet = package.Workbook.Worksheets.Add(title);
                sheet.Cells["A1"].LoadFromDataTable(table, true);
                package.SaveAs(new FileInfo(file));
            }
        }

        /// <summary>
        /// Copies the blank database to the file and writes the table into it through the Jet OLE DB
        /// provider (Windows only: Mono's OleDbConnection throws, and its finalizer then ends the process).
        /// </summary>
        public static void ExportToAccess(DataTable table, string file, string blankDatabase)
        {
            if (!UsefulFunctions.IsWindows)
                throw new PlatformNotSupportedException("Access databases are written through the Microsoft Jet OLE DB provider, which only Windows has.");
            File.Copy(blankDatabase, file, true);
            using (var connection = new OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + file))
            {
                connection.Open();
                var columns = table.Columns.Cast<DataColumn>().ToList();
                using (OleDbCommand create = connection.CreateCommand())
                {
                    create.CommandText = "CREATE TABLE [" + table.TableName + "] ("
                        + string.Join(", ", columns.Select(c => "[" + c.ColumnName + "] " + AccessType(c.DataType))) + ")";
                    create.ExecuteNonQuery();
                }
                using (OleDbCommand insert = connection.CreateCommand())
                {
                    insert.CommandText = "INSERT INTO [" + table.TableName + "] ("
                        + string.Join(", ", columns.Select(c => "[" + c.ColumnName + "]")) + ") VALUES ("
                        + string.Join(", ", columns.Select(c => "?")) + ")";
                    foreach (DataRow row in table.Rows)
                    {
                        insert.Parameters.Clear();
                        foreach (DataColumn column in columns)
                            insert.Parameters.AddWithValue("@" + column.ColumnName, row[column]);
                        insert.ExecuteNonQuery();
                    }
                }
            }
        }

        private static string AccessType(Type type)
        {
            if (type == typeof(bool))
                return "YESNO";
            if (type == typeof(DateTime))
                return "DATETIME";
            if (type == typeof(byte) || type == typeof(short) || type == typeof(int))
                return "LONG";
            if (type == typeof(long) || type == typeof(uint) || type == typeof(ulong) || type == typeof(float) || type == typeof(double) || type == typeof(decimal))
                return "DOUBLE";
            return "MEMO";
        }
    }
}
