using System;
using System.Collections;
using System.Data;
using System.Windows.Forms;
using FileSureInterface;
using Utility;

namespace FileSureCSharp.Endpoint_management
{
    /// <summary>A managed workstation's status: its last contact, whether it is in alert, and the summaries it published (a tab each).</summary>
    public partial class MachineStatusDetailsDlg : Form
    {
        private IFileSureService m_iFileSureService;
        private ManagedMachineStatus m_status;

        public MachineStatusDetailsDlg(IFileSureService iFileSureService, ManagedMachineStatus status)
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                m_iFileSureService = iFileSureService;
                m_status = status;
                InitializeComponent();
                ShowStatus();
            }
        }

        private void ShowStatus()
        {
            Text = "Status of " + m_status.MachineName;
            lbLastContact.Text = "Last contact: " + m_status.LastContactSpanAsString;
            lbAlert.Text = m_status.InAlert ? "In alert" : "No alerts";
            tcSummaries.TabPages.Clear();
            foreach (DataTable table in m_status.StatusSummary.Tables)
            {
                TabPage page = new TabPage(table.TableName);
                page.Controls.Add(new DataGridView { Dock = DockStyle.Fill, DataSource = table, ReadOnly = true, AllowUserToAddRows = false, AllowUserToDeleteRows = false });
                tcSummaries.TabPages.Add(page);
            }
        }

        /// <summary>Asks the service for the machine's status again.</summary>
        private void bnRefresh_Click(object sender, EventArgs e)
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                ArrayList statuses = m_iFileSureService.GetRemoteMachineStatuses();
                foreach (ManagedMachineStatus status in statuses)
                {
                    if (string.Equals(status.MachineName, m_status.MachineName, StringComparison.OrdinalIgnoreCase))
                    {
                        m_status = status;
                        ShowStatus();
                        return;
                    }
                }
            }
        }
    }
}
