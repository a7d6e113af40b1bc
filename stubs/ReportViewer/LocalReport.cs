// Stand-in for Microsoft.Reporting.WinForms.LocalReport (Microsoft ReportViewer, not served): reads the
// RDLC file's data set (its name and its fields, each bound to a column by DataField), takes the rows
// of the data source handed in under that name, and renders them as a table with the report's display
// name as title, in the asked format: "PDF" (through PDFsharp), "Excel" (SpreadsheetML), "CSV", "XML"
// or "HTML".
using System;
using System.Collections.Generic;
using System.Data;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Net;
using System.Text;
using System.Xml;
using System.Xml.Linq;

namespace Microsoft.Reporting.WinForms
{
    public class LocalReport
    {
        private readonly ReportDataSourceCollection m_dataSources = new ReportDataSourceCollection();

        public string ReportPath { get; set; }

        public string DisplayName { get; set; }

        public ReportDataSourceCollection DataSources
        {
            get { return m_dataSources; }
        }

        /// <summary>The report rendered in the format ("PDF", "Excel", "CSV", "XML", "HTML").</summary>
        public byte[] Render(string format)
        {
            // ReportViewer lays out the RDLC report body with its expressions; this stub reads
            // only the first DataSet element and renders its fields as a plain table of strings,
            // one column per field.
            XDocument definition = XDocument.Load(ReportPath);
            XElement dataSet = definition.Descendants().FirstOrDefault(e => e.Name.LocalName == "DataSet");
            if (dataSet == null)
                throw new InvalidOperationException("The report definition '" + ReportPath + "' has no data set.");
            string dataSetName = (string)dataSet.Attribute("Name");
            ReportDataSource source = m_dataSources.FirstOrDefault(s => s.Name == dataSetName);
            if (source == null)
                throw new InvalidOperationException("A data source instance has not been supplied for the data source '" + dataSetName + "'.");
            // Only a DataTable is taken here, anything else throwing InvalidCastException, whereas
            // ReportViewer also accepts sources such as an IEnumerable of objects or a
            // BindingSource.
            DataTable table = (DataTable)source.Value;

            var fields = dataSet.Descendants().Where(e => e.Name.LocalName == "Field")
                .Select(f => new
                {
                    Name = (string)f.Attribute("Name"),
                    Column = f.Elements().Where(e => e.Name.LocalName == "DataField").Select(e => e.Value.Trim()).FirstOrDefault(),
                }).ToList();
            string[] headers = fields.Select(f => f.Name).ToArray();
            var rows = new List<string[]>();
            foreach (DataRow row in table.Rows)
            {
                rows.Add(fields.Select(f => f.Column != null && table.Columns.Contains(f.Column)
                    ? Convert.ToString(row[f.Column], CultureInfo.InvariantCulture) : "").ToArray());
            }
            string title = string.IsNullOrEmpty(DisplayName) ? Path.GetFileNameWithoutExtension(ReportPath) : DisplayName;

            switch ((format ?? "").ToUpperInvariant())
            {
                case "PDF":
                    return PdfRenderer.Render(title, headers, rows);
                case "EXCEL":
                    return RenderExcel(title, headers, rows);
                case "CSV":
                    return RenderCsv(headers, rows);
                case "XML":
                    return RenderXml(title, dataSetName, headers, rows);
                case "HTML":
                    return RenderHtml(title, headers, rows);
                default:
                    throw new ArgumentException("Specified argument was out of the range of valid values: format '" + format + "' is not supported.");
            }
        }

        private static byte[] RenderCsv(string[] headers, List<string[]> rows)
        {
            var text = new StringBuilder();
            foreach (string[] line in new[] { headers }.Concat(rows))
                text.Append(string.Join(",", line.Select(v => "\"" + v.Replace("\"", "\"\"") + "\""))).Append("\r\n");
            return Encoding.UTF8.GetBytes(text.ToString());
        }

        private static byte[] RenderXml(string title, string dataSetName, string[] headers, List<string[]> rows)
        {
            var report = new XElement("Report", new XAttribute("Name", title),
                rows.Select(r => new XElement(XmlConvert.EncodeLocalName(dataSetName),
                    headers.Select((h, i) => new XAttribute(XmlConvert.EncodeLocalName(h), r[i])))));
            return Encoding.UTF8.GetBytes(new XDocument(new XDeclaration("1.0", "utf-8", null), report).ToString());
        }

        private static byte[] RenderHtml(string title, string[] headers, List<string[]> rows)
        {
            var html = new StringBuilder();
            html.Append("<html><head><meta charset=\"utf-8\"><title>").Append(WebUtility.HtmlEncode(title)).Append("</title></head><body>");
            html.Append("<h1>").Append(WebUtility.HtmlEncode(title)).Append("</h1><table border=\"1\"><tr>");
            foreach (string header in headers)
                html.Append("<th>").Append(WebUtility.HtmlEncode(header)).Append("</th>");
            html.Append("</tr>");
            foreach (string[] row in rows)
                html.Append("<tr>").Append(string.Concat(row.Select(v => "<td>" + WebUtility.HtmlEncode(v) + "</td>"))).Append("</tr>");
            html.Append("</table></body></html>");
            return Encoding.UTF8.GetBytes(html.ToString());
        }

        /// <summary>An Excel workbook in the XML Spreadsheet 2003 format, one worksheet with the table.</summary>
        private static byte[] RenderExcel(string title, string[] headers, List<string[]> rows)
        {
            // ReportViewer's Excel format gives a binary Excel 97-2003 workbook; this stub writes
            // XML Spreadsheet 2003 text instead, with every cell typed String.
            XNamespace ss = "urn:schemas-microsoft-com:office:spreadsheet";
            Func<string[], XElement> makeRow = values => new XElement(ss + "Row",
                values.Select(v => new XElement(ss + "Cell", new XElement(ss + "Data", new XAttribute(ss + "Type", "String"), v))));
            string sheetName = new string(title.Where(c => "[]:*?/\\".IndexOf(c) < 0).Take(31).ToArray());
            var workbook = new XElement(ss + "Workbook", new XAttribute(XNamespace.Xmlns + "ss", ss),
                new XElement(ss + "Worksheet", new XAttribute(ss + "Name", sheetName.Length > 0 ? sheetName : "Report"),
                    new XElement(ss + "Table", makeRow(headers), rows.Select(makeRow))));
            var document = new XDocument(new XDeclaration("1.0", "utf-8", null),
                new XProcessingInstruction("mso-application", "progid=\"Excel.Sheet\""), workbook);
            return Encoding.UTF8.GetBytes(document.Declaration + Environment.NewLine + document.ToString());
        }
    }
}
