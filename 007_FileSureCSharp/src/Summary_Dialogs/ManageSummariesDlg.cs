using System;
using System.IO;
using System.Windows.Forms;
using FileSureCommon;
using FileSureInterface;
using Utility;

namespace FileSureCSharp.Summary_Dialogs
{
    /// <summary>The summaries the service runs: lists them, adds and edits them (DefineEditSummary), deletes them.</summary>
    public partial class ManageSummariesDlg : Form
    {
        private IFileSureService m_fileSureService;

        public ManageSummariesDlg(IFileSureService iFileSureService)
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                m_fileSureService = iFileSureService;
                InitializeComponent();
            }
        }

        private void ManageSummariesDlg_Load(object sender, EventArgs e)
        {
            LoadSummaries();
        }

        private void LoadSummaries()
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                lvSummaries.Items.Clear();
                foreach (SummaryConfig summary in SummaryConfig.LoadSummaryList())
                {
                    ListViewItem item = new ListViewItem(summary.m_summaryName);
                    item.SubItems.Add(summary.m_bEnabled ? "Yes" : "No");
                    item.SubItems.Add(new TimeSpan(0, summary.m_AgeInMins, 0).ToString());
                    item.Tag = summary;
                    lvSummaries.Items.Add(item);
                }
                HandleGreyItems();
            }
        }

        private SummaryConfig SelectedSummary
        {
            get { return lvSummaries.SelectedItems.Count == 0 ? null : (SummaryConfig)lvSummaries.SelectedItems[0].Tag; }
        }

        private void HandleGreyItems()
        {
            bnEdit.Enabled = SelectedSummary != null;
            bnDelete.Enabled = SelectedSummary != null;
        }

        private void bnNew_Click(object sender, EventArgs e)
        {
            SummaryConfig summary = new SummaryConfig();
            DefineEditSummary dlg = new DefineEditSummary(m_fileSureService, ref summary);
            if (dlg.ShowDialog() == DialogResult.OK)
                LoadSummaries();
        }

        private void bnEdit_Click(object sender, EventArgs e)
        {
            SummaryConfig summary = SelectedSummary;
            if (summary == null)
                return;
            DefineEditSummary dlg = new DefineEditSummary(m_fileSureService, ref summary);
            if (dlg.ShowDialog() == DialogResult.OK)
                LoadSummaries();
        }

        private void bnDelete_Click(object sender, EventArgs e)
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                SummaryConfig summary = SelectedSummary;
                if (summary == null)
                    return;
                if (MessageBox.Show("Delete the summary \"" + summary.m_summaryName + "\"?", FileSureConfiguration.ProductName, MessageBoxButtons.YesNo) != DialogResult.Yes)
                    return;
                File.Delete(summary.m_path);
                LoadSummaries();
            }
        }

        private void lvSummaries_SelectedIndexChanged(object sender, EventArgs e)
        {
            HandleGreyItems();
        }
    }
}
