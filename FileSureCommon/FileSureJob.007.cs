using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SQLite;
using System.IO;
using System.Xml.Serialization;
using Microsoft.Reporting.WinForms;
using Utility;

namespace FileSureCommon
{
    /// <summary>A report run now or on a schedule: which report, over which period, machines and recipients.</summary>
    [Serializable]
    public class FileSureJob
    {
        public bool m_bEnabled = true;
        public bool m_bIgnoreNoData;
        public string m_jobName = "";
        public string m_reportPath = "";
        public string m_userFilter = "";
        public string m_outputFolder = "";
        public string m_reportNameOverRide = "";
        public string m_sqlOverRide = "";
        public ReportDateRange m_quickDateRange = ReportDateRange.PreviousDay;
        public PreviousType m_previousRangeType = PreviousType.Hours;
        public int m_previousAmount = 24;
        public DateTime m_customRangeStartDate = DateTime.Now.Date;
        public DateTime m_customRangeEndDate = DateTime.Now;
        public ReportDateRangeType m_rangeType = ReportDateRangeType.Quick;
        public List<string> m_machines = new List<string>();
        public List<string> m_emailList = new List<string>();
        public ReportDataType m_reportType = ReportDataType.Pdf;
        public Days m_schedule = Days.None;
        public DataFilters m_fileFilters = new DataFilters();
        public DataFilters m_folderFilters = new DataFilters();

        /// <summary>The period the last FigureOutDateRange gave.</summary>
        [XmlIgnore]
        public DateTime m_startTime;
        [XmlIgnore]
        public DateTime m_endTime;

        /// <summary>The file the job was loaded from or last saved to; "" for a new job.</summary>
        [XmlIgnore]
        public string m_jobPath = "";

        /// <summary>
        /// Sets m_startTime and m_endTime from the range: a preset quick range (stored as Quick, or as
        /// Custom by the run-report dialog) counts back from now; Previous is the previous amount of
        /// hours to years; Since, and the quick range Custom, are the custom dates.
        /// </summary>
        public void FigureOutDateRange()
        {
            DateTime now = DateTime.Now;
            m_endTime = now;
            if (m_rangeType == ReportDateRangeType.Previous)
            {
                int amount = -Math.Max(1, m_previousAmount);
                switch (m_previousRangeType)
                {
                    case PreviousType.Hours: m_startTime = now.AddHours(amount); break;
                    case PreviousType.Days: m_startTime = now.AddDays(amount); break;
                    case PreviousType.Weeks: m_startTime = now.AddDays(7 * amount); break;
                    case PreviousType.Months: m_startTime = now.AddMonths(amount); break;
                    default: m_startTime = now.AddYears(amount); break;
                }
                return;
            }
            if (m_rangeType == ReportDateRangeType.Since || m_quickDateRange == ReportDateRange.Custom)
            {
                m_startTime = m_customRangeStartDate;
                m_endTime = m_customRangeEndDate;
                return;
            }
            switch (m_quickDateRange)
            {
                case ReportDateRange.PreviousHour: m_startTime = now.AddHours(-1); break;
                case ReportDateRange.PreviousDay: m_startTime = now.AddDays(-1); break;
                case ReportDateRange.Previous7Days: m_startTime = now.AddDays(-7); break;
                case ReportDateRange.Previous30Days: m_startTime = now.AddDays(-30); break;
                case ReportDateRange.BeginningOfDay: m_startTime = now.Date; break;
                case ReportDateRange.BeginningOfWeek: m_startTime = now.Date.AddDays(-(int)now.DayOfWeek); break;
                case ReportDateRange.BeginningOfMonth: m_startTime = new DateTime(now.Year, now.Month, 1); break;
                case ReportDateRange.BeginningOfQuarter: m_startTime = new DateTime(now.Year, (now.Month - 1) / 3 * 3 + 1, 1); break;
                default: m_startTime = new DateTime(now.Year, 1, 1); break;
            }
        }

        /// <summary>The job's report definition, or null when its file is not in the reports folder.</summary>
        public ReportConfig FindReport()
        {
            foreach (ReportConfig config in ReportsSupport.RefreshReports(Path.GetDirectoryName(m_reportPath)))
                if (string.Equals(config.m_path, m_reportPath, StringComparison.OrdinalIgnoreCase))
                    return config;
            return null;
        }

        /// <summary>
        /// Runs the report's SQL (or the job's override) over the audit database, with &lt;%where%&gt;
        /// limiting it to the job's period and, when set, its user filter (DOS wildcards).
        /// </summary>
        public DataTable RunReportDataPass(SQLiteConnection conn)
        {
            ReportConfig config = FindReport();
            string sql = m_sqlOverRide.Length > 0 ? m_sqlOverRide : (config == null ? "SELECT * FROM AuditRecords <%where%>" : config.m_selectString);
            string where = "where eventTime >= @start and eventTime <= @end";
            if (!string.IsNullOrEmpty(m_userFilter))
                where += " and userName like @user";
            var merge = new MergeList();
            merge.AddVariable("<%where%>", where);
            var table = new DataTable("AuditRecords");
            using (var command = new SQLiteCommand(merge.Merge(sql), conn))
            {
                command.Parameters.AddWithValue("@start", new DateTimeOffset(m_startTime).ToUnixTimeSeconds());
                command.Parameters.AddWithValue("@end", new DateTimeOffset(m_endTime).ToUnixTimeSeconds());
                command.Parameters.AddWithValue("@user", m_userFilter.Replace('*', '%').Replace('?', '_'));
                using (var adapter = new SQLiteDataAdapter(command))
                    adapter.Fill(table);
            }
            return table;
        }

        /// <summary>Shows the report in the viewer, filled with the rows.</summary>
        public void RunReportRender(DataTable dt, ReportViewer viewer)
        {
            viewer.LocalReport.ReportPath = m_reportPath;
            viewer.LocalReport.DisplayName = m_reportNameOverRide.Length > 0 ? m_reportNameOverRide : Path.GetFileNameWithoutExtension(m_reportPath);
            viewer.LocalReport.DataSources.Clear();
            viewer.LocalReport.DataSources.Add(new ReportDataSource("AuditRecords", dt));
            viewer.RefreshReport();
        }

        public void Save(string path)
        {
            m_jobPath = path;
            Save();
        }

        /// <summary>Writes the job to its file.</summary>
        public void Save()
        {
            using (var stream = File.Create(m_jobPath))
                new XmlSerializer(typeof(FileSureJob)).Serialize(stream, this);
        }

        public static FileSureJob Load(string path)
        {
            using (var stream = File.OpenRead(path))
            {
                var job = (FileSureJob)new XmlSerializer(typeof(FileSureJob)).Deserialize(stream);
                job.m_jobPath = path;
                return job;
            }
        }
    }
}
