using System;
using System.Data;
using System.IO;
using System.Windows.Forms;
using Utility;

namespace FileSureCSharp
{
    /// <summary>
    /// Whether the service monitors the event log, and which entries it reports: a filter a row (log,
    /// source, event ID; blank matches all), kept as the XML of the data set EventLogFilters.
    /// </summary>
    public partial class EditEventFiltersDlg : Form
    {
        private DataSet m_filters;

        public EditEventFiltersDlg()
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                InitializeComponent();
                m_filters = NewFilterSet();
                dgvFilters.DataSource = m_filters.Tables[0];
            }
        }

        private static DataSet NewFilterSet()
        {
            DataSet filters = new DataSet("EventLogFilters");
            DataTable table = filters.Tables.Add("Filter");
            table.Columns.Add("Log", typeof(string));
            table.Columns.Add("Source", typeof(string));
            table.Columns.Add("EventID", typeof(string));
            return filters;
        }

        public bool FilteringEnabled
        {
            get { return cbEnabled.Checked; }
            set { cbEnabled.Checked = value; }
        }

        /// <summary>The filters as XML; XML that can't be read is logged and gives no filters.</summary>
        public string FilterXML
        {
            get
            {
                dgvFilters.EndEdit();
                using (StringWriter writer = new StringWriter())
                {
                    m_filters.WriteXml(writer);
                    return writer.ToString();
                }
            }
            set
            {
                m_filters = NewFilterSet();
                if (!string.IsNullOrEmpty(value))
                {
                    try
                    {
                        m_filters.ReadXml(new StringReader(value), XmlReadMode.IgnoreSchema);
                    }
                    catch (Exception e)
                    {
                        RALRAREXLog.Log.Error(e);
                        m_filters = NewFilterSet();
                    }
                }
                dgvFilters.DataSource = m_filters.Tables[0];
            }
        }
    }
}
