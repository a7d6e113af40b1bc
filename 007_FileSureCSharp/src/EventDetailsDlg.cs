using System;
using System.Data;
using System.Windows.Forms;
using Utility;

namespace FileSureCSharp
{
    /// <summary>Shows one event log entry of the recorded data: machine, type, time, source, event ID and its text.</summary>
    public partial class EventDetailsDlg : Form
    {
        public EventDetailsDlg(DataRow row)
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                InitializeComponent();
                AddValue("Machine", UsefulFunctions.ColumnToString(row["Machine"]));
                AddValue("Type", EventTypeName(UsefulFunctions.ColumnToInt32(row["eventType"])));
                AddValue("Time", UsefulFunctions.CTimeToDateTime(UsefulFunctions.ColumnToUInt64(row["eventTime"])).ToString());
                AddValue("Source", UsefulFunctions.ColumnToString(row["source"]));
                AddValue("Event ID", UsefulFunctions.ColumnToInt32(row["eventID"]).ToString());
                tbDetails.Text = UsefulFunctions.ColumnToString(row["eventText"]).Replace("\r\n", "\n").Replace("\n", Environment.NewLine);
            }
        }

        private void AddValue(string name, string value)
        {
            lvValues.Items.Add(new ListViewItem(new[] { name, value }));
        }

        /// <summary>The Windows event types: 0 success, 1 error, 2 warning, 4 information, 8 audit success, 16 audit failure.</summary>
        private static string EventTypeName(int eventType)
        {
            switch (eventType)
            {
                case 0: return "Success";
                case 1: return "Error";
                case 2: return "Warning";
                case 4: return "Information";
                case 8: return "Audit Success";
                case 16: return "Audit Failure";
                default: return eventType.ToString();
            }
        }
    }
}
