using System;
using System.IO;
using System.Xml.Serialization;

namespace FileSureCommon
{
    /// <summary>
    /// An e-mail the service sends when a summary (found by its name) finds records: to the
    /// addresses, with the subject, and the body with &lt;%field%&gt; tokens replaced by a record's
    /// fields. A file in the Alerts folder of the data folder.
    /// </summary>
    [Serializable]
    public class EmailAlert
    {
        public string m_summaryName = "";
        public string m_machines = "";
        public int m_threshold = 1;
        public int m_stormLimit = 5;
        public string m_emailAddresses = "";
        public string m_subject = "";
        public string m_body = "";
        public bool m_bEnabled = true;
        public ulong m_ruleID;

        [XmlIgnore]
        public string m_path = "";

        public void Save(string path)
        {
            m_path = path;
            Save();
        }

        /// <summary>Writes the alert to its file.</summary>
        public void Save()
        {
            using (var stream = File.Create(m_path))
                new XmlSerializer(typeof(EmailAlert)).Serialize(stream, this);
        }
    }

    public static partial class FileSureConfiguration
    {
        /// <summary>A new, unused alert file name in the Alerts folder of the data folder.</summary>
        public static string GenerateAlertFileName()
        {
            string path = Path.Combine(GetDataPath(), "Alerts");
            Directory.CreateDirectory(path);
            return Path.Combine(path, Guid.NewGuid().ToString("N") + ".alert");
        }
    }
}
