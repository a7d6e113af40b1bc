using System;
using System.IO;
using System.Windows.Forms;
using FileSureCommon;
using FileSureInterface;
using Utility;

namespace FileSureCSharp.Alert_dialogs
{
    /// <summary>The e-mail alerts: lists them, adds and edits them (EmailAlertDlg), enables and deletes them.</summary>
    public partial class ManageAlertsDlg : Form
    {
        private IFileSureService m_iFileSureService;
        private bool m_bLoading;

        public ManageAlertsDlg(IFileSureService iFileSureService)
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                m_iFileSureService = iFileSureService;
                InitializeComponent();
            }
        }

        private void ManageAlertsDlg_Load(object sender, EventArgs e)
        {
            LoadAlerts();
        }

        private void LoadAlerts()
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                m_bLoading = true;
                lvAlerts.Items.Clear();
                foreach (EmailAlert alert in FileSureConfiguration.LoadAlerts())
                {
                    ListViewItem item = new ListViewItem(alert.m_summaryName);
                    item.SubItems.Add(alert.m_emailAddresses);
                    item.SubItems.Add(alert.m_machines.Length == 0 ? "All" : alert.m_machines);
                    item.Checked = alert.m_bEnabled;
                    item.Tag = alert;
                    lvAlerts.Items.Add(item);
                }
                m_bLoading = false;
                HandleGreyItems();
            }
        }

        private EmailAlert SelectedAlert
        {
            get { return lvAlerts.SelectedItems.Count == 0 ? null : (EmailAlert)lvAlerts.SelectedItems[0].Tag; }
        }

        private void HandleGreyItems()
        {
            bnEdit.Enabled = SelectedAlert != null;
            bnDelete.Enabled = SelectedAlert != null;
        }

        private void bnNew_Click(object sender, EventArgs e)
        {
            EmailAlertDlg dlg = new EmailAlertDlg(m_iFileSureService);
            if (dlg.ShowDialog() == DialogResult.OK)
                LoadAlerts();
        }

        private void bnEdit_Click(object sender, EventArgs e)
        {
            if (SelectedAlert == null)
                return;
            EmailAlertDlg dlg = new EmailAlertDlg(m_iFileSureService, SelectedAlert);
            if (dlg.ShowDialog() == DialogResult.OK)
                LoadAlerts();
        }

        private void bnDelete_Click(object sender, EventArgs e)
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                EmailAlert alert = SelectedAlert;
                if (alert == null)
                    return;
                if (MessageBox.Show("Delete the e-mail alert \"" + alert.m_summaryName + "\"?", FileSureConfiguration.ProductName, MessageBoxButtons.YesNo) != DialogResult.Yes)
                    return;
                File.Delete(alert.m_path);
                m_iFileSureService.WriteEventInfo(string.Format("{0} deleted the e-mail alert: {1}", UsefulFunctions.FullUserName(), alert.m_summaryName));
                LoadAlerts();
            }
        }

        private void lvAlerts_ItemChecked(object sender, ItemCheckedEventArgs e)
        {
            if (m_bLoading)
                return;
            EmailAlert alert = (EmailAlert)e.Item.Tag;
            alert.m_bEnabled = e.Item.Checked;
            alert.Save();
        }

        private void lvAlerts_SelectedIndexChanged(object sender, EventArgs e)
        {
            HandleGreyItems();
        }
    }
}
