/*
 * Turns the text of a FileSure syslog message into typed fields by splitting it on a separator and
 * reading the parts by position. A missing position reads as an empty string through Field, so a
 * short message still constructs, with the later fields empty and the flags false. ToDict offers a
 * subset of the fields by name to FilterCondition, which treats any key not offered as an empty
 * string.
 */
using System;
using System.Collections.Generic;
using System.Globalization;

namespace Utility
{
    /// <summary>A FileSure message parsed into its fields.</summary>
    [Serializable]
    public abstract class RALRAREXMessage
    {
        public DateTime EventTime;
        public string User;
        public string Machine;

        public abstract Dictionary<string, string> ToDict();

        protected static string Field(string[] fields, int index)
        {
            // With text "a|b" there are two parts, so index 5 reads as empty.
            return index < fields.Length ? fields[index] : "";
        }
    }

    /// <summary>
    /// A file-audit message. Its text holds the fields separated by '|':
    /// EventTime|File|Operation|User|Machine|Executable|DriveType|FileSureType|Details|RuleName|FileSureDenied|WindowsDenied
    /// with the time as yyyy-MM-dd HH:mm:ss and the two flags as 1/0 (or true/false).
    /// </summary>
    [Serializable]
    public class RALRAREXFileMessage : RALRAREXMessage
    {
        public string File;
        public string Operation;
        public string Executable;
        public string DriveType;
        public string FileSureType;
        public string Details;
        public string RuleName;
        public bool FileSureDenied;
        public bool WindowsDenied;

        public RALRAREXFileMessage(BSSysLogMessage msg)
        {
            string[] fields = msg.m_text.Split('|');
            // EventTime comes from the text, read with the invariant culture; when it can't be
            // parsed, TryParse leaves DateTime.MinValue.
            DateTime.TryParse(Field(fields, 0), CultureInfo.InvariantCulture, DateTimeStyles.None, out EventTime);
            File = Field(fields, 1);
            Operation = Field(fields, 2);
            User = Field(fields, 3);
            Machine = Field(fields, 4);
            Executable = Field(fields, 5);
            DriveType = Field(fields, 6);
            FileSureType = Field(fields, 7);
            Details = Field(fields, 8);
            RuleName = Field(fields, 9);
            FileSureDenied = IsSet(Field(fields, 10));
            WindowsDenied = IsSet(Field(fields, 11));
        }

        private static bool IsSet(string flag)
        {
            flag = flag.Trim();
            // Any other value, an empty field included, counts as not set.
            return flag == "1" || flag.Equals("true", StringComparison.OrdinalIgnoreCase);
        }

        /// <summary>
        /// EventTime and the two denial flags are not offered, so filters can't test them.
        /// </summary>
        public override Dictionary<string, string> ToDict()
        {
            return new Dictionary<string, string>
            {
                { "User", User },
                { "Machine", Machine },
                // Rule views match the trimmed rule name, as the rule counts do.
                { "RuleName", RuleName.Trim() },
                { "File", File },
                { "Operation", Operation },
                { "Executable", Executable },
                { "DriveType", DriveType },
                { "FileSureType", FileSureType },
                { "Details", Details },
            };
        }
    }

    /// <summary>
    /// A user-activity message. Its text holds the fields separated by BEL characters:
    /// User, Machine, Process, Handle (window handle), ExecTime (seconds), Title, URL.
    /// </summary>
    [Serializable]
    public class RALRAREXUserActivityMessage : RALRAREXMessage
    {
        public string m_process;
        public long m_handle;
        public TimeSpan m_execTime;
        public string m_title;
        public string m_url;

        public RALRAREXUserActivityMessage(BSSysLogMessage msg)
        {
            string[] fields = msg.m_text.Split((char)7);
            // Here EventTime is the time the syslog message was received, not a time taken from
            // the text.
            EventTime = msg.EventTime;
            User = Field(fields, 0);
            Machine = Field(fields, 1);
            m_process = Field(fields, 2);
            // A handle that isn't a whole number reads as 0.
            long.TryParse(Field(fields, 3), out m_handle);
            double seconds;
            // Seconds may be fractional and use a dot: "2.5" gives 2.5 seconds, and text that
            // can't be parsed gives zero.
            double.TryParse(Field(fields, 4), NumberStyles.Float, CultureInfo.InvariantCulture, out seconds);
            m_execTime = TimeSpan.FromSeconds(seconds);
            m_title = Field(fields, 5);
            m_url = Field(fields, 6);
        }

        /// <summary>
        /// Handle and ExecTime are not offered to filters.
        /// </summary>
        public override Dictionary<string, string> ToDict()
        {
            return new Dictionary<string, string>
            {
                { "User", User },
                { "Machine", Machine },
                { "Process", m_process },
                { "Title", m_title },
                { "URL", m_url },
            };
        }
    }
}
