/*
 * Reads and writes a scheduled report job as Name=Value lines, works out the period it covers,
 * queries the audit database for that period and renders the rows into a report file. Load fills
 * the fields and Save writes them back in the same form. RunReport drives a run: it sets
 * m_startTime and m_endTime through FigureOutDateRange, then RunReportDataPass builds and runs the
 * query, then the rows are rendered through a LocalReport into a temp file. The query's WHERE text
 * and its parameter values are built together on one SQLiteCommand, so they always match.
 * ResolveReport caches the report definition in m_rc.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SQLite;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Text;
using Microsoft.Reporting.WinForms;
using Utility;

namespace FileSureCommon
{
    /// <summary>
    /// A scheduled report: which report, over which period, machines and users, in which format, on
    /// which days, and where it goes (mail recipients, output folder). Stored as a text file of
    /// Name=Value lines (see Load).
    /// </summary>
    public partial class FileSureJob
    {
        /// <summary>The name the report definitions' data set must have: the job hands its rows in under it.</summary>
        public const string DataSetName = "AuditRecords";

        /// <summary>
        /// Text of the JobName setting; ToString returns it.
        /// </summary>
        public string m_jobName = "";
        /// <summary>
        /// The file that Save() with no argument writes to. Load and Save(path) set it.
        /// </summary>
        public string m_jobPath = "";
        public bool m_bEnabled = true;
        /// <summary>
        /// After Load this is the reports folder combined with the Report value. Path.Combine
        /// returns a rooted value unchanged, so the full path that Save writes reads back as the
        /// same path.
        /// </summary>
        public string m_reportPath = "";
        /// <summary>
        /// Holds the definition ResolveReport found. It is reused only while its m_path still
        /// equals m_reportPath.
        /// </summary>
        public ReportConfig m_rc;
        public string m_reportNameOverRide = "";
        public ReportDataType m_reportType = ReportDataType.PDF;
        /// <summary>
        /// Flags of the weekdays the job runs on. Save writes a combination as "Monday, Friday",
        /// and Enum.Parse in Load accepts that form.
        /// </summary>
        public Days m_schedule = Days.None;
        public ReportDateRangeType m_rangeType = ReportDateRangeType.Quick;
        public ReportDateRange m_quickDateRange = ReportDateRange.PreviousDay;
        /// <summary>
        /// How many units m_previousAmount counts when m_rangeType is Previous.
        /// </summary>
        public PreviousType m_previousRangeType = PreviousType.Days;
        public int m_previousAmount = 1;
        /// <summary>
        /// Default to midnight of the day the job object is created. They are only read for Since
        /// or Custom ranges.
        /// </summary>
        public DateTime m_customRangeStartDate = DateTime.Today;
        public DateTime m_customRangeEndDate = DateTime.Today;
        /// <summary>
        /// Set only by FigureOutDateRange, and read as the query's inclusive bounds.
        /// </summary>
        public DateTime m_startTime;
        public DateTime m_endTime;
        public List<string> m_machines = new List<string>();
        public List<string> m_emailList = new List<string>();
        public string m_outputFolder = "";
        /// <summary>
        /// Wildcard user names that BuildWhereClause turns into LIKE conditions.
        /// </summary>
        public string m_userFilter = "";
        /// <summary>
        /// When this is not blank it is run as given, instead of the report's query with the job's
        /// conditions.
        /// </summary>
        public string m_sqlOverRide = "";

        /// <summary>
        /// Save writes with this format and Load parses with it, in the invariant culture. Both
        /// dates are kept to the second, so milliseconds are lost in a save and reload.
        /// </summary>
        private const string DateFormat = "yyyy-MM-dd HH:mm:ss";

        public override string ToString()
        {
            return m_jobName;
        }

        /// <summary>
        /// Reads a job file: one Name=Value line per setting (JobName, Enabled, IgnoreNoData, Report, ReportNameOverRide,
        /// ReportType, Schedule, RangeType, QuickDateRange, PreviousRangeType, PreviousAmount,
        /// CustomRangeStart, CustomRangeEnd, Machines, Email, OutputFolder, UserFilter, SqlOverRide,
        /// FileFilters, FolderFilters);
        /// blank lines and lines starting with # are skipped. Enum values are member names or numbers
        /// (flags joined with ','), lists are separated by ';', dates are yyyy-MM-dd HH:mm:ss.
        /// </summary>
        public static FileSureJob Load(string path)
        {
            // Any setting missing from the file keeps the field's default.
            FileSureJob job = new FileSureJob();
            job.m_jobPath = path;
            foreach (string raw in File.ReadAllLines(path))
            {
                string line = raw.Trim();
                // Trimming first means that indented comments and lines holding only whitespace
                // are skipped as well.
                if (line.Length == 0 || line.StartsWith("#"))
                {
                    continue;
                }
                int equals = line.IndexOf('=');
                // A line with no '=' gives -1 and one starting with '=' gives 0. Both have no
                // name, so the whole load fails.
                if (equals <= 0)
                {
                    throw new InvalidDataException("Not a job setting: " + line);
                }
                // Only the first '=' splits the line, so a value such as an SQL override may
                // contain '='. Spaces at the value's ends are lost.
                string value = line.Substring(equals + 1).Trim();
                switch (line.Substring(0, equals).Trim())
                {
                    case "JobName": job.m_jobName = value; break;
                    case "Enabled": job.m_bEnabled = bool.Parse(value); break;
                    case "IgnoreNoData": job.m_bIgnoreNoData = bool.Parse(value); break;
                    case "Report": job.m_reportPath = Path.Combine(FileSureConfiguration.GetReportsPath(), value); break;
                    case "ReportNameOverRide": job.m_reportNameOverRide = value; break;
                    // Case is ignored, and numbers are accepted as well as names. For example,
                    // "pdf" and "PDF" both give ReportDataType.PDF.
                    case "ReportType": job.m_reportType = (ReportDataType)Enum.Parse(typeof(ReportDataType), value, true); break;
                    case "Schedule": job.m_schedule = (Days)Enum.Parse(typeof(Days), value, true); break;
                    case "RangeType": job.m_rangeType = (ReportDateRangeType)Enum.Parse(typeof(ReportDateRangeType), value, true); break;
                    case "QuickDateRange": job.m_quickDateRange = (ReportDateRange)Enum.Parse(typeof(ReportDateRange), value, true); break;
                    case "PreviousRangeType": job.m_previousRangeType = (PreviousType)Enum.Parse(typeof(PreviousType), value, true); break;
                    // bool.Parse and int.Parse throw on text they can't read, so one bad value
                    // rejects the whole file.
                    case "PreviousAmount": job.m_previousAmount = int.Parse(value, CultureInfo.InvariantCulture); break;
                    case "CustomRangeStart": job.m_customRangeStartDate = DateTime.ParseExact(value, DateFormat, CultureInfo.InvariantCulture); break;
                    case "CustomRangeEnd": job.m_customRangeEndDate = DateTime.ParseExact(value, DateFormat, CultureInfo.InvariantCulture); break;
                    case "Machines": job.m_machines = SplitList(value); break;
                    case "Email": job.m_emailList = SplitList(value); break;
                    case "OutputFolder": job.m_outputFolder = value; break;
                    case "UserFilter": job.m_userFilter = value; break;
                    case "SqlOverRide": job.m_sqlOverRide = value; break;
                    case "FileFilters": job.m_fileFilters = FiltersFromString(value); break;
                    case "FolderFilters": job.m_folderFilters = FiltersFromString(value); break;
                    // An unrecognized name is an error rather than being skipped, so a misspelled
                    // setting can't vanish unnoticed.
                    default: throw new InvalidDataException("Unknown job setting: " + line);
                }
            }
            return job;
        }

        private static List<string> SplitList(string value)
        {
            // Entries are trimmed and empty ones are dropped, so "a; ;b;" gives the two entries a
            // and b.
            return value.Split(';').Select(s => s.Trim()).Where(s => s.Length > 0).ToList();
        }

        /// <summary>The records a customized report's filter shows: the names of its m_bShow flags that are set (Reads;Writes;FixedDrive...).</summary>
        private static string FiltersToString(DataFilters filters)
        {
            // A flag's name without its m_bShow prefix is its entry. For example, a set
            // m_bShowReads is written as Reads.
            return string.Join(";", ShowFlags().Where(f => (bool)f.GetValue(filters)).Select(f => f.Name.Substring("m_bShow".Length)));
        }

        private static DataFilters FiltersFromString(string value)
        {
            DataFilters filters = new DataFilters();
            // Entries are matched by List.Contains, which is case-sensitive, so "reads" does not
            // set m_bShowReads.
            List<string> set = SplitList(value);
            foreach (FieldInfo flag in ShowFlags())
            {
                // Every flag is assigned, so any flag missing from the list becomes false. An
                // empty value clears them all.
                flag.SetValue(filters, set.Contains(flag.Name.Substring("m_bShow".Length)));
            }
            return filters;
        }

        private static IEnumerable<FieldInfo> ShowFlags()
        {
            // Finds the public bool instance fields whose names start with m_bShow. Adding such a
            // field to DataFilters makes it saved and loaded with no change here.
            return typeof(DataFilters).GetFields(BindingFlags.Public | BindingFlags.Instance).Where(f => f.FieldType == typeof(bool) && f.Name.StartsWith("m_bShow"));
        }

        public void Save()
        {
            Save(m_jobPath);
        }

        /// <summary>Writes the job in the format Load reads, and makes the path the job's own.</summary>
        public void Save(string path)
        {
            StringBuilder text = new StringBuilder();
            // Every value goes through the invariant culture, so numbers and bools read back the
            // same on any locale. CR and LF become spaces so that a value can't split into a
            // second line, which Load would reject.
            Action<string, object> add = (name, value) => text.Append(name).Append('=')
                .Append(Convert.ToString(value, CultureInfo.InvariantCulture).Replace("\r", " ").Replace("\n", " ")).Append("\r\n");
            add("JobName", m_jobName);
            add("Enabled", m_bEnabled);
            add("IgnoreNoData", m_bIgnoreNoData);
            add("Report", m_reportPath);
            add("ReportNameOverRide", m_reportNameOverRide);
            add("ReportType", m_reportType);
            add("Schedule", m_schedule);
            add("RangeType", m_rangeType);
            add("QuickDateRange", m_quickDateRange);
            add("PreviousRangeType", m_previousRangeType);
            add("PreviousAmount", m_previousAmount);
            add("CustomRangeStart", m_customRangeStartDate.ToString(DateFormat, CultureInfo.InvariantCulture));
            add("CustomRangeEnd", m_customRangeEndDate.ToString(DateFormat, CultureInfo.InvariantCulture));
            add("Machines", string.Join(";", m_machines));
            add("Email", string.Join(";", m_emailList));
            add("OutputFolder", m_outputFolder);
            add("UserFilter", m_userFilter);
            add("SqlOverRide", m_sqlOverRide);
            add("FileFilters", FiltersToString(m_fileFilters));
            add("FolderFilters", FiltersToString(m_folderFilters));
            File.WriteAllText(path, text.ToString());
            // Taking the new path means a later Save() writes to the same file.
            m_jobPath = path;
        }

        /// <summary>
        /// Sets m_startTime and m_endTime from the job's range, as of now: Previous counts back
        /// m_previousAmount units, Since takes the custom dates, and Quick or Custom take the quick
        /// range (its Custom entry being the custom dates).
        /// </summary>
        public void FigureOutDateRange()
        {
            // now is read once, so the start and end are measured from the same instant.
            DateTime now = DateTime.Now;
            m_endTime = now;
            if (m_rangeType == ReportDateRangeType.Previous)
            {
                switch (m_previousRangeType)
                {
                    case PreviousType.Hours: m_startTime = now.AddHours(-m_previousAmount); break;
                    case PreviousType.Days: m_startTime = now.AddDays(-m_previousAmount); break;
                    // A week counts as 7 days. For example, 2 weeks sets the start 14 days before
                    // now, at the same time of day.
                    case PreviousType.Weeks: m_startTime = now.AddDays(-7 * m_previousAmount); break;
                    case PreviousType.Months: m_startTime = now.AddMonths(-m_previousAmount); break;
                    // Years, and any other PreviousType value, count back in years.
                    default: m_startTime = now.AddYears(-m_previousAmount); break;
                }
                return;
            }
            // These ranges end at the stored custom end date, not at now.
            if (m_rangeType == ReportDateRangeType.Since || m_quickDateRange == ReportDateRange.Custom)
            {
                m_startTime = m_customRangeStartDate;
                m_endTime = m_customRangeEndDate;
                return;
            }
            // The Beginning... entries start at midnight, and all of these quick ranges end at
            // now.
            DateTime today = now.Date;
            switch (m_quickDateRange)
            {
                case ReportDateRange.PreviousHour: m_startTime = now.AddHours(-1); break;
                case ReportDateRange.PreviousDay: m_startTime = now.AddDays(-1); break;
                case ReportDateRange.Previous7Days: m_startTime = now.AddDays(-7); break;
                case ReportDateRange.Previous30Days: m_startTime = now.AddDays(-30); break;
                case ReportDateRange.BeginningOfDay: m_startTime = today; break;
                case ReportDateRange.BeginningOfWeek:
                    // Counts the days back to the culture's first day of the week, with +7 keeping
                    // the result non-negative. For example, Wednesday (3) with Monday (1) first
                    // gives (3-1+7)%7 = 2 days back. Sunday (0) with Monday first gives 6.
                    m_startTime = today.AddDays(-(((int)today.DayOfWeek - (int)CultureInfo.CurrentCulture.DateTimeFormat.FirstDayOfWeek + 7) % 7));
                    break;
                case ReportDateRange.BeginningOfMonth: m_startTime = new DateTime(today.Year, today.Month, 1); break;
                // Finds the first month of the quarter. For example, month 8 gives (8-1)/3*3+1 =
                // 7, so the start is July 1.
                case ReportDateRange.BeginningOfQuarter: m_startTime = new DateTime(today.Year, (today.Month - 1) / 3 * 3 + 1, 1); break;
                // BeginningOfYear, and any other value, starts on January 1.
                default: m_startTime = new DateTime(today.Year, 1, 1); break;
            }
        }

        /// <summary>The report definition the job names (a name alone is in the reports folder), read from the folder it is in; null if it is not there.</summary>
        private ReportConfig ResolveReport()
        {
            // Searches again only when nothing is cached or the report path has changed. A failed
            // search leaves m_rc null, so the next call searches again.
            if (m_rc == null || m_rc.m_path != m_reportPath)
            {
                // A rooted m_reportPath makes Path.Combine ignore the reports folder. The full
                // path is compared case-insensitively with each found definition's path.
                string wanted = Path.GetFullPath(Path.Combine(FileSureConfiguration.GetReportsPath(), m_reportPath));
                m_rc = ReportsSupport.RefreshReports(Path.GetDirectoryName(wanted))
                    .FirstOrDefault(c => string.Equals(Path.GetFullPath(c.m_path), wanted, StringComparison.OrdinalIgnoreCase));
            }
            return m_rc;
        }

        /// <summary>
        /// The report's rows from the database: the SQL override as it stands, else the report's query
        /// with "&lt;%where%&gt;" replaced by the job's conditions (its period, machines and user filters).
        /// Call FigureOutDateRange first.
        /// </summary>
        public DataTable RunReportDataPass(SQLiteConnection conn)
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                using (SQLiteCommand command = conn.CreateCommand())
                {
                    // An override is run as given, with no parameters bound. The job's period,
                    // machines and user filters do not apply to it.
                    string sql = m_sqlOverRide;
                    if (sql.Trim().Length == 0)
                    {
                        ReportConfig config = ResolveReport();
                        if (config == null)
                        {
                            throw new FileNotFoundException("Report definition not found: " + m_reportPath);
                        }
                        MergeList mergeList = new MergeList();
                        // The WHERE text must be built on the same command that runs the query,
                        // because that is where the parameter values are added.
                        mergeList.AddVariable("<%where%>", BuildWhereClause(command));
                        sql = mergeList.Merge(config.m_selectString);
                    }
                    command.CommandText = sql;

                    // The table takes the data set name that the report definitions expect.
                    DataTable dt = new DataTable(DataSetName);
                    using (SQLiteDataReader reader = command.ExecuteReader())
                    {
                        dt.Load(reader);
                    }
                    return dt;
                }
            }
        }

        private string BuildWhereClause(SQLiteCommand command)
        {
            // Both bounds are inclusive. eventTime is compared in Unix seconds.
            string where = "WHERE eventTime >= @start AND eventTime <= @end";
            // new DateTimeOffset treats a Local or Unspecified time as local, so the bounds become
            // UTC seconds. Dates parsed by Load are Unspecified.
            command.Parameters.AddWithValue("@start", new DateTimeOffset(m_startTime).ToUnixTimeSeconds());
            command.Parameters.AddWithValue("@end", new DateTimeOffset(m_endTime).ToUnixTimeSeconds());

            if (m_machines.Count > 0)
            {
                List<string> names = new List<string>();
                // Each machine gets its own parameter, @machine0, @machine1 and so on, so machine
                // names never become SQL text.
                for (int i = 0; i < m_machines.Count; i++)
                {
                    names.Add("@machine" + i);
                    command.Parameters.AddWithValue("@machine" + i, m_machines[i]);
                }
                where += " AND machineName IN (" + string.Join(", ", names) + ")";
            }

            // User filters are DOS wildcards (hou* matches houjonesr), separated by ';', ',' or blanks.
            string[] filters = m_userFilter.Split(new char[] { ';', ',', ' ' }, StringSplitOptions.RemoveEmptyEntries);
            // When there are no filters, no user condition is added and every user is included.
            if (filters.Length > 0)
            {
                List<string> likes = new List<string>();
                for (int i = 0; i < filters.Length; i++)
                {
                    likes.Add("userName LIKE @user" + i);
                    // * becomes % and ? becomes _. A literal % or _ in a filter also acts as a
                    // wildcard. SQLite's LIKE ignores ASCII case by default.
                    command.Parameters.AddWithValue("@user" + i, filters[i].Replace('*', '%').Replace('?', '_'));
                }
                where += " AND (" + string.Join(" OR ", likes) + ")";
            }
            // The trailing space keeps the merged text from running into whatever follows
            // "<%where%>" in the query.
            return where + " ";
        }

        private static string ReportTypeToFormat(ReportDataType reportType)
        {
            // Turns the extension back into a LocalReport render format. Any other extension gives
            // "", which RunReport treats as a missing format.
            switch (ReportsSupport.ReportTypeToExtension(reportType))
            {
                case ".pdf": return "PDF";
                case ".xls": return "Excel";
                case ".xml": return "XML";
                case ".csv": return "CSV";
                case ".html": return "HTML";
                default: return "";
            }
        }

        /// <summary>
        /// Renders the job's report from the database into a temp file in the job's format and returns
        /// its path; "" when the report can't be made (the reason is logged).
        /// </summary>
        public string RunReport(SQLiteConnection conn)
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                try
                {
                    string format = ReportTypeToFormat(m_reportType);
                    // The format is checked before the query runs, so a job with no usable format
                    // never touches the database.
                    if (format.Length == 0)
                    {
                        RALRAREXLog.Log.Error("Job " + m_jobName + " has no output format");
                        return "";
                    }

                    // Every run measures its period from the present moment.
                    FigureOutDateRange();
                    DataTable dt = RunReportDataPass(conn);

                    // RunReportDataPass has usually filled m_rc by now, and this call reuses it.
                    // With an SQL override, this is the first search for the definition.
                    ReportConfig config = ResolveReport();
                    if (config == null)
                    {
                        RALRAREXLog.Log.Error("Report definition not found: " + m_reportPath);
                        return "";
                    }
                    LocalReport report = new LocalReport();
                    report.ReportPath = config.m_path;
                    report.DisplayName = string.IsNullOrEmpty(m_reportNameOverRide) ? config.m_name : m_reportNameOverRide;
                    report.DataSources.Add(new ReportDataSource(DataSetName, dt));
                    // A table with no rows still renders here. This method does not check
                    // m_bIgnoreNoData.
                    byte[] content = report.Render(format);

                    // The file gets a random name with the format's extension in the temp folder.
                    // The caller gets its path and deals with the file.
                    string path = Path.Combine(Path.GetTempPath(), Path.ChangeExtension(Path.GetRandomFileName(), ReportsSupport.ReportTypeToExtension(m_reportType)));
                    File.WriteAllBytes(path, content);
                    return path;
                }
                catch (Exception e)
                {
                    // Every failure, whether from the query, the rendering or the file write, is
                    // logged and gives "", so callers test for an empty path instead of catching.
                    RALRAREXLog.Log.Error("Unable to run the report of job " + m_jobName);
                    RALRAREXLog.Log.Error(e);
                    return "";
                }
            }
        }
    }
}
