/*
 * Holds a received syslog message and derives facility and level names from its priority. ToDict
 * gives the fields that FilterCondition tests, and BSSysLogMessage adds the sending machine to
 * them.
 */
using System;
using System.Collections.Generic;

namespace Utility
{
    /// <summary>
    /// One syslog message as received: the time it came in, its facility and level (from the
    /// priority) and its text.
    /// </summary>
    [Serializable]
    public class SysLogMessageWithTime
    {
        /// <summary>
        /// Indexed by facility number, 0 to 23.
        /// </summary>
        private static readonly string[] s_facilities = { "kern", "user", "mail", "daemon", "auth", "syslog",
            "lpr", "news", "uucp", "cron", "authpriv", "ftp", "ntp", "security", "console", "clock",
            "local0", "local1", "local2", "local3", "local4", "local5", "local6", "local7" };
        private static readonly string[] s_levels = { "Emergency", "Alert", "Critical", "Error", "Warning",
            "Notice", "Informational", "Debug" };

        public DateTime EventTime;
        public int m_facility;
        public int m_level;
        public string m_text;

        public SysLogMessageWithTime(DateTime eventTime, int priority, string text)
        {
            EventTime = eventTime;
            // Priority is facility × 8 + level: 165 gives facility 20 (local4) and level 5
            // (Notice).
            m_facility = priority / 8;
            m_level = priority % 8;
            m_text = text;
        }

        public string FacilityAsString()
        {
            // A facility past local7 shows as its number.
            return m_facility < s_facilities.Length ? s_facilities[m_facility] : m_facility.ToString();
        }

        public string LevelAsString()
        {
            // Indexes the eight names directly; priority % 8 lies in 0 to 7 when the priority is
            // not negative.
            return s_levels[m_level];
        }

        public virtual Dictionary<string, string> ToDict()
        {
            return new Dictionary<string, string>
            {
                { "Facility", FacilityAsString() },
                { "Level", LevelAsString() },
                { "Text", m_text },
            };
        }
    }

    /// <summary>A syslog message that a FileSure machine sent, with the name of that machine.</summary>
    [Serializable]
    public class BSSysLogMessage : SysLogMessageWithTime
    {
        public string m_machineName;

        public BSSysLogMessage(DateTime eventTime, int priority, string machineName, string text)
            : base(eventTime, priority, text)
        {
            m_machineName = machineName;
        }

        public override Dictionary<string, string> ToDict()
        {
            Dictionary<string, string> dict = base.ToDict();
            // The indexer adds the key, or replaces the value if the base dictionary already holds
            // one.
            dict["Machine"] = m_machineName;
            return dict;
        }
    }
}
