using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Xml.Linq;

namespace Utility
{
    /// <summary>
    /// A report definition: an RDLC file whose data set query (CommandText) is the report's SQL over
    /// the AuditRecords table, with the token "&lt;%where%&gt;" where a job's conditions go. The report's
    /// own custom properties "Name" and "AllowCustomization" give its display name and whether it is a
    /// customizable template.
    /// </summary>
    public class ReportConfig
    {
        public string m_name = "";
        public string m_description = "";
        public string m_path = "";
        public string m_selectString = "";
        public bool m_bAllowCustomization;

        public override string ToString()
        {
            return m_name;
        }
    }

    public static partial class ReportsSupport
    {
        /// <summary>The report definitions (*.rdlc) found in the folder; one that can't be read is logged and left out.</summary>
        public static List<ReportConfig> RefreshReports(string reportsPath)
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                List<ReportConfig> configs = new List<ReportConfig>();
                if (!Directory.Exists(reportsPath))
                {
                    RALRAREXLog.Log.Error("No reports folder: " + reportsPath);
                    return configs;
                }

                foreach (string file in Directory.GetFiles(reportsPath, "*.rdlc").OrderBy(f => f, StringComparer.OrdinalIgnoreCase))
                {
                    try
                    {
                        XElement report = XDocument.Load(file).Root;
                        Func<string, string> property = name => report.Elements().Where(e => e.Name.LocalName == "CustomProperties")
                            .Elements().Where(p => p.Elements().Any(n => n.Name.LocalName == "Name" && n.Value.Trim() == name))
                            .Select(p => p.Elements().First(v => v.Name.LocalName == "Value").Value.Trim()).FirstOrDefault();

                        ReportConfig config = new ReportConfig();
                        config.m_path = file;
                        config.m_name = property("Name") ?? Path.GetFileNameWithoutExtension(file);
                        config.m_description = report.Elements().Where(e => e.Name.LocalName == "Description").Select(e => e.Value.Trim()).FirstOrDefault() ?? "";
                        config.m_selectString = report.Descendants().Where(e => e.Name.LocalName == "CommandText").Select(e => e.Value.Trim()).FirstOrDefault() ?? "";
                        config.m_bAllowCustomization = string.Equals(property("AllowCustomization"), "true", StringComparison.OrdinalIgnoreCase);
                        configs.Add(config);
                    }
                    catch (Exception e)
                    {
                        RALRAREXLog.Log.Error("Unable to read report definition " + file);
                        RALRAREXLog.Log.Error(e);
                    }
                }
                return configs;
            }
        }

        /// <summary>The file extension, with its dot, of the first output format set in the type; "" for none.</summary>
        public static string ReportTypeToExtension(ReportDataType reportType)
        {
            if ((reportType & ReportDataType.PDF) > 0)
                return ".pdf";
            if ((reportType & ReportDataType.Excel) > 0)
                return ".xls";
            if ((reportType & ReportDataType.XML) > 0)
                return ".xml";
            if ((reportType & ReportDataType.CSV) > 0)
                return ".csv";
            if ((reportType & ReportDataType.HTML) > 0)
                return ".html";
            return "";
        }
    }
}
