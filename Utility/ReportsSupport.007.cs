using System;
using System.Collections.Generic;
using System.IO;
using System.Net;
using System.Threading;
using System.Xml;

namespace Utility
{
    [Flags]
    public enum ReportDataType
    {
        None = 0,
        NoOutput = None,
        Pdf = 1,
        PDF = Pdf,
        Excel = 2,
        XML = 4,
        CSV = 8,
        HTML = 16,
    }

    public enum ReportDateRange
    {
        PreviousHour,
        PreviousDay,
        Previous7Days,
        Previous30Days,
        BeginningOfDay,
        BeginningOfWeek,
        BeginningOfMonth,
        BeginningOfQuarter,
        BeginningOfYear,
        Custom,
        SinceBOD = BeginningOfDay,
        SinceBOW = BeginningOfWeek,
        SinceBOM = BeginningOfMonth,
        SinceBOQ = BeginningOfQuarter,
        SinceBOY = BeginningOfYear,
    }

    public enum PreviousType
    {
        Hours,
        Days,
        Weeks,
        Months,
        Years,
        PreviousHours = Hours,
        PreviousDays = Days,
        PreviousWeeks = Weeks,
        PreviousMonths = Months,
        PreviousYears = Years,
    }

    public enum ReportDateRangeType
    {
        Quick,
        Previous,
        Custom,
        Since,
    }

    [Flags]
    public enum Days
    {
        None = 0,
        Monday = 1,
        Tuesday = 2,
        Wednesday = 4,
        Thursday = 8,
        Friday = 16,
        Saturday = 32,
        Sunday = 64,
    }

    /// <summary>One report definition: an RDLC file of the reports folder.</summary>
    public class ReportConfig
    {
        public string m_path;
        public string m_name;
        public string m_description;
        public string m_selectString;
        public bool m_bAllowCustomization;

        public override string ToString()
        {
            return m_name;
        }
    }

    /// <summary>
    /// The report definitions: the .rdlc files of the reports folder. A report's name is its file
    /// name, its description the report's Description element, its SQL the CommandText of its data
    /// set (which may hold &lt;%where%&gt;), and it allows customization when the report has the
    /// custom property AllowCustomization set to true.
    /// </summary>
    public static class ReportsSupport
    {
        public static bool m_bReportsLoaded;
        public static Thread m_loadThread;

        public static List<ReportConfig> RefreshReports(string reportsPath)
        {
            var configs = new List<ReportConfig>();
            if (string.IsNullOrEmpty(reportsPath) || !Directory.Exists(reportsPath))
                return configs;
            string[] files = Directory.GetFiles(reportsPath, "*.rdlc");
            Array.Sort(files, StringComparer.OrdinalIgnoreCase);
            foreach (string file in files)
            {
                try
                {
                    var doc = new XmlDocument();
                    doc.Load(file);
                    var config = new ReportConfig
                    {
                        m_path = file,
                        m_name = Path.GetFileNameWithoutExtension(file),
                        m_description = ElementText(doc, "Description"),
                        m_selectString = ElementText(doc, "CommandText"),
                    };
                    foreach (XmlNode property in doc.GetElementsByTagName("CustomProperty"))
                    {
                        if (ChildText(property, "Name") == "AllowCustomization")
                            config.m_bAllowCustomization = ChildText(property, "Value").Equals("true", StringComparison.OrdinalIgnoreCase);
                    }
                    configs.Add(config);
                }
                catch (XmlException e)
                {
                    RALRAREXLog.Error(e);
                }
            }
            m_bReportsLoaded = true;
            return configs;
        }

        private static string ElementText(XmlDocument doc, string name)
        {
            XmlNodeList nodes = doc.GetElementsByTagName(name);
            return nodes.Count > 0 ? nodes[0].InnerText : "";
        }

        private static string ChildText(XmlNode node, string name)
        {
            foreach (XmlNode child in node.ChildNodes)
                if (child.LocalName == name)
                    return child.InnerText.Trim();
            return "";
        }

        /// <summary>
        /// Downloads the reports listed at url (one .rdlc file name a line, the files beside the
        /// list) into reportsPath: a file not there yet is new, one whose content differs is updated.
        /// total is the number of reports installed afterwards.
        /// </summary>
        public static void DownloadNewReports(string reportsPath, string url, ref int newReports, ref int updatedReports, ref int totalReports, IWebProxy proxy)
        {
            using (var client = new WebClient())
            {
                if (proxy != null)
                    client.Proxy = proxy;
                Uri listUri = new Uri(url);
                foreach (string line in client.DownloadString(listUri).Split('\n'))
                {
                    string name = Path.GetFileName(line.Trim());
                    if (!name.EndsWith(".rdlc", StringComparison.OrdinalIgnoreCase))
                        continue;
                    byte[] content = client.DownloadData(new Uri(listUri, name));
                    string target = Path.Combine(reportsPath, name);
                    if (!File.Exists(target))
                        newReports++;
                    else if (Convert.ToBase64String(File.ReadAllBytes(target)) != Convert.ToBase64String(content))
                        updatedReports++;
                    else
                        continue;
                    File.WriteAllBytes(target, content);
                }
            }
            totalReports = Directory.GetFiles(reportsPath, "*.rdlc").Length;
        }
    }
}
