// Part of the FileSure service stand-in: the summaries the real service publishes in the shared-memory
// section Global\LocalSummaries (read by 011 ScreenSaver), computed every 5 seconds from the audit records.
// Under Mono, whose named sections don't reach another process, the section is the file named after it in
// the temp folder (<temp>/Global_LocalSummaries).
using System;
using System.Collections.Generic;
using System.IO;
using System.IO.MemoryMappedFiles;
using System.Linq;
using System.Text;
using System.Threading;

namespace FileSureService
{
    public partial class ServiceObject
    {
        public const string SummariesSection = "Global\\LocalSummaries";
        private const int SummariesSize = 1024 * 1024;
        /// <summary>The summary type of an alert summary: the users whose activity matched an alert's rule.</summary>
        public const int AlertSummaryType = 2;

        private MemoryMappedFile m_summaries;
        private Timer m_summaryTimer;

        public void StartPublishingSummaries()
        {
            if (Environment.OSVersion.Platform == PlatformID.Win32NT)
                m_summaries = MemoryMappedFile.CreateOrOpen(SummariesSection, SummariesSize);
            else
                m_summaries = MemoryMappedFile.CreateFromFile(Path.Combine(Path.GetTempPath(), SummariesSection.Replace('\\', '_')),
                    FileMode.OpenOrCreate, null, SummariesSize);
            PublishSummaries();
            m_summaryTimer = new Timer(state => PublishSummaries(), null, 5000, 5000);
        }

        private void PublishSummaries()
        {
            try
            {
                byte[] text = Encoding.Default.GetBytes(SummariesText());
                using (MemoryMappedViewAccessor view = m_summaries.CreateViewAccessor(0, SummariesSize))
                {
                    int length = Math.Min(text.Length, SummariesSize - 1);
                    view.WriteArray(0, text, 0, length);
                    view.Write(length, (byte)0);
                }
            }
            catch (Exception e)
            {
                Console.WriteLine("Summaries not published: {0}", e.Message);
            }
        }

        /// <summary>
        /// The summaries as the section holds them, lines separated by \n: the number of summaries, then
        /// that many lines with their names, then each summary: its type, its name, its number of rows,
        /// a header line naming its columns after the count (comma-separated), and its rows, each a
        /// count and then the other columns, every value followed by its column's name
        /// ("3,Count,alice,User").
        /// An alert summary is made for each alert ID of the audit records (alertID not 0): named after
        /// the rule with that AlertID (its RuleName), else "Alert ID", with the five users that matched
        /// it most and how often.
        /// </summary>
        public string SummariesText()
        {
            var alerts = m_audit.Load().Where(IsRuleMatch)
                .GroupBy(r => AuditStore.Field(r, "alertID")).OrderBy(g => g.Key).ToList();
            StringBuilder text = new StringBuilder();
            text.Append(alerts.Count).Append('\n');
            var names = alerts.Select(g => OneLine(m_rules.Where(rule => rule.TryGetValue("AlertID", out string id) && id == g.Key)
                .Select(rule => rule.TryGetValue("RuleName", out string name) ? name : null).FirstOrDefault() ?? "Alert " + g.Key)).ToList();
            foreach (string name in names)
                text.Append(name).Append('\n');
            for (int i = 0; i < alerts.Count; i++)
            {
                var users = alerts[i].GroupBy(r => OneLine(AuditStore.Field(r, "userName")).Replace(',', ' ')).OrderByDescending(g => g.Count()).ThenBy(g => g.Key).Take(5).ToList();
                text.Append(AlertSummaryType).Append('\n').Append(names[i]).Append('\n').Append(users.Count).Append('\n').Append("User\n");
                foreach (var user in users)
                    text.Append(user.Count()).Append(",Count,").Append(user.Key).Append(",User\n");
            }
            return text.ToString();
        }

        private static string OneLine(string value)
        {
            return value.Replace('\n', ' ').Replace('\r', ' ');
        }
    }
}
