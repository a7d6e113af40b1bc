using System;
using System.Data;
using System.IO;
using System.Net;
using System.Text;

namespace Utility
{
    /// <summary>Writes a DataTable to a file as CSV, XML, HTML, an Excel workbook or an Access database.</summary>
    public static class DataTableExport
    {
        public static void ExportToCSV(DataTable t, string file)
        {
            var text = new StringBuilder();
            var cells = new string[t.Columns.Count];
            for (int c = 0; c < t.Columns.Count; c++)
                cells[c] = CsvField(t.Columns[c].ColumnName);
            text.AppendLine(string.Join(",", cells));
            foreach (DataRow row in t.Rows)
            {
                for (int c = 0; c < t.Columns.Count; c++)
                    cells[c] = CsvField(Convert.ToString(row[c]));
                text.AppendLine(string.Join(",", cells));
            }
            File.WriteAllText(file, text.ToString());
        }

        private static string CsvField(string s)
        {
            return s.IndexOfAny(new[] { ',', '"', '\n', '\r' }) >= 0 ? "\"" + s.Replace("\"", "\"\"") + "\"" : s;
        }

        public static void ExportToXML(DataTable t, string file)
        {
            DataTable copy = t.Copy();
            if (string.IsNullOrEmpty(copy.TableName))
                copy.TableName = "Table";
            copy.WriteXml(file, XmlWriteMode.WriteSchema);
        }

        public static void ExportToHTML(DataTable t, string file)
        {
            var html = new StringBuilder("<html><body><table border=\"1\">\n<tr>");
            foreach (DataColumn column in t.Columns)
                html.Append("<th>").Append(WebUtility.HtmlEncode(column.ColumnName)).Append("</th>");
            html.Append("</tr>\n");
            foreach (DataRow row in t.Rows)
            {
                html.Append("<tr>");
                foreach (object value in row.ItemArray)
                    html.Append("<td>").Append(WebUtility.HtmlEncode(Convert.ToString(value))).Append("</td>");
                html.Append("</tr>\n");
            }
            File.WriteAllText(file, html.Append("</table></body></html>\n").ToString());
        }

        /// <summary>An Excel workbook in the XML Spreadsheet format, one worksheet named title.</summary>
        public static void ExportToExcel(DataTable t, string file, string title)
        {
            var xml = new StringBuilder("<?xml version=\"1.0\"?>\n<?mso-application progid=\"Excel.Sheet\"?>\n"
                + "<Workbook xmlns=\"urn:schemas-microsoft-com:office:spreadsheet\" xmlns:ss=\"urn:schemas-microsoft-com:office:spreadsheet\">\n");
            xml.Append("<Worksheet ss:Name=\"").Append(WebUtility.HtmlEncode(title ?? "Sheet1")).Append("\"><Table>\n<Row>");
            foreach (DataColumn column in t.Columns)
                xml.Append("<Cell><Data ss:Type=\"String\">").Append(WebUtility.HtmlEncode(column.ColumnName)).Append("</Data></Cell>");
            xml.Append("</Row>\n");
            foreach (DataRow row in t.Rows)
            {
                xml.Append("<Row>");
                foreach (object value in row.ItemArray)
                {
                    bool number = value is int || value is long || value is double || value is decimal || value is float || value is short;
                    xml.Append("<Cell><Data ss:Type=\"").Append(number ? "Number" : "String").Append("\">")
                        .Append(WebUtility.HtmlEncode(Convert.ToString(value, System.Globalization.CultureInfo.InvariantCulture))).Append("</Data></Cell>");
                }
                xml.Append("</Row>\n");
            }
            File.WriteAllText(file, xml.Append("</Table></Worksheet></Workbook>\n").ToString());
        }

        /// <summary>
        /// Copies the template database and adds the rows to it through the Jet OLE DB provider,
        /// which only Windows has; elsewhere it throws.
        /// </summary>
        public static void ExportToAccess(DataTable t, string file, string templateMdb)
        {
            if (!UsefulFunctions.IsWindows)
                throw new PlatformNotSupportedException("Access databases need the Jet OLE DB provider, which only Windows has.");
            File.Copy(templateMdb, file, true);
            using (var conn = new System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + file))
            {
                conn.Open();
                var columns = new StringBuilder();
                var names = new StringBuilder();
                var marks = new StringBuilder();
                foreach (DataColumn column in t.Columns)
                {
                    string sep = columns.Length > 0 ? ", " : "";
                    columns.Append(sep).Append('[').Append(column.ColumnName).Append("] MEMO");
                    names.Append(sep).Append('[').Append(column.ColumnName).Append(']');
                    marks.Append(sep).Append('?');
                }
                using (var create = new System.Data.OleDb.OleDbCommand("CREATE TABLE [Export] (" + columns + ")", conn))
                    create.ExecuteNonQuery();
                foreach (DataRow row in t.Rows)
                {
                    using (var insert = new System.Data.OleDb.OleDbCommand("INSERT INTO [Export] (" + names + ") VALUES (" + marks + ")", conn))
                    {
                        foreach (object value in row.ItemArray)
                            insert.Parameters.AddWithValue("?", Convert.ToString(value));
                        insert.ExecuteNonQuery();
                    }
                }
            }
        }
    }
}
