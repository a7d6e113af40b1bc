using System;
using System.Data;

namespace FileSureInterface
{
    /// <summary>What the service knows of a managed workstation: when it last reported and the summaries it published.</summary>
    [Serializable]
    public class ManagedMachineStatus
    {
        public string MachineName = "";
        public DateTime LastContact = DateTime.MinValue;
        public bool InAlert;
        public DataSet StatusSummary = new DataSet();

        /// <summary>The machine's name (the consoles order their gauges by it).</summary>
        public override string ToString()
        {
            return MachineName;
        }

        /// <summary>How long ago the machine last reported, e.g. "3 minutes"; "Never" when it has not.</summary>
        public string LastContactSpanAsString
        {
            get
            {
                if (LastContact == DateTime.MinValue)
                    return "Never";
                TimeSpan span = DateTime.Now - LastContact;
                if (span.TotalMinutes < 1)
                    return "Less than a minute";
                if (span.TotalHours < 1)
                    return (int)span.TotalMinutes + " minutes";
                if (span.TotalDays < 1)
                    return (int)span.TotalHours + " hours";
                return (int)span.TotalDays + " days";
            }
        }
    }
}
