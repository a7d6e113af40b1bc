using System;
using System.Collections.Generic;
using System.IO;
using System.Xml.Serialization;

namespace FileSureCommon
{
    /// <summary>
    /// A summary (alert query) that the service runs on its schedule: a file in the Summaries folder
    /// of the data folder.
    /// </summary>
    [Serializable]
    public class SummaryConfig
    {
        public enum QueryType
        {
            Incident = 1,
            SecuritySummary = 2,
        }

        public string m_summaryName = "";
        public string m_SQLQuery = "";
        public int m_AgeInMins;
        public bool m_bEnabled = true;

        /// <summary>The alert id of the rule whose records the summary finds.</summary>
        public uint m_ruleID;

        /// <summary>1 none, 2 desktop alert.</summary>
        public int m_queryType = (int)QueryType.Incident;

        [XmlIgnore]
        public string m_path = "";

        public static string SummariesPath()
        {
            string path = Path.Combine(FileSureConfiguration.GetDataPath(), "Summaries");
            Directory.CreateDirectory(path);
            return path;
        }

        /// <summary>Writes the summary to its file (a new one in the Summaries folder the first time).</summary>
        public void Save()
        {
            if (string.IsNullOrEmpty(m_path))
                m_path = Path.Combine(SummariesPath(), Guid.NewGuid().ToString("N") + ".summary");
            using (var stream = File.Create(m_path))
                new XmlSerializer(typeof(SummaryConfig)).Serialize(stream, this);
        }

        public static SummaryConfig Load(string path)
        {
            using (var stream = File.OpenRead(path))
            {
                var config = (SummaryConfig)new XmlSerializer(typeof(SummaryConfig)).Deserialize(stream);
                config.m_path = path;
                return config;
            }
        }

        /// <summary>The summaries of the Summaries folder; a file that can't be read is logged and left out.</summary>
        public static List<SummaryConfig> LoadSummaryList()
        {
            var summaries = new List<SummaryConfig>();
            foreach (string file in Directory.GetFiles(SummariesPath(), "*.summary"))
            {
                try
                {
                    summaries.Add(Load(file));
                }
                catch (Exception e)
                {
                    Utility.RALRAREXLog.Log.Error(e);
                }
            }
            return summaries;
        }

        public override string ToString()
        {
            return m_summaryName;
        }
    }
}
