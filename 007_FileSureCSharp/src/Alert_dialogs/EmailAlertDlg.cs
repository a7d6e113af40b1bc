using System;
using System.Windows.Forms;
using FileSureCommon;
using FileSureInterface;
using Utility;

namespace FileSureCSharp.Alert_dialogs
{
    /// <summary>
    /// Adds (or edits) an e-mail alert: the summary it watches, the machines, the threshold, the storm
    /// limit, the recipients and the message. OK saves the alert file.
    /// </summary>
    public partial class EmailAlertDlg : Form
    {
        private IFileSureService m_iFileSureService;
        public EmailAlert m_alert;

        public EmailAlertDlg(IFileSureService iFileSureService)
            : this(iFileSureService, null)
        {
        }

        public EmailAlertDlg(IFileSureService iFileSureService, EmailAlert alert)
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                m_iFileSureService = iFileSureService;
                m_alert = alert;
                if (m_alert == null)
                {
                    m_alert = new EmailAlert();
                    m_alert.m_emailAddresses = FileSureConfiguration.GetStringValue("DefaultEmail", "");
                    m_alert.m_subject = FileSureConfiguration.ProductName + " Alert";
                    m_alert.m_body = "<%UserName%> accessed <%fileName%> on <%machineName%> at <%eventTime%>";
                }
                InitializeComponent();
            }
        }

        private void EmailAlertDlg_Load(object sender, EventArgs e)
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                foreach (SummaryConfig summary in SummaryConfig.LoadSummaryList())
                    cbSummary.Items.Add(summary);
                cbSummary.Text = m_alert.m_summaryName;
                tbMachines.Text = m_alert.m_machines;
                nudThreshold.Value = Math.Max(nudThreshold.Minimum, Math.Min(nudThreshold.Maximum, m_alert.m_threshold));
                nudStormLimit.Value = Math.Max(nudStormLimit.Minimum, Math.Min(nudStormLimit.Maximum, m_alert.m_stormLimit));
                tbEmailTo.Text = m_alert.m_emailAddresses;
                tbSubject.Text = m_alert.m_subject;
                tbBody.Text = m_alert.m_body;
                cbEnabled.Checked = m_alert.m_bEnabled;
                HandleGreyItems();
            }
        }

        private void HandleGreyItems()
        {
            bnOK.Enabled = cbSummary.Text.Trim().Length > 0 && tbEmailTo.Text.Trim().Length > 0;
        }

        private void Field_Changed(object sender, EventArgs e)
        {
            HandleGreyItems();
        }

        private void bnOK_Click(object sender, EventArgs e)
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                SummaryConfig summary = cbSummary.SelectedItem as SummaryConfig;
                m_alert.m_summaryName = cbSummary.Text.Trim();
                if (summary != null)
                    m_alert.m_ruleID = summary.m_ruleID;
                m_alert.m_machines = tbMachines.Text.Trim();
                m_alert.m_threshold = (int)nudThreshold.Value;
                m_alert.m_stormLimit = (int)nudStormLimit.Value;
                m_alert.m_emailAddresses = tbEmailTo.Text.Trim();
                m_alert.m_subject = tbSubject.Text;
                m_alert.m_body = tbBody.Text;
                m_alert.m_bEnabled = cbEnabled.Checked;

                bool bNew = string.IsNullOrEmpty(m_alert.m_path);
                if (bNew)
                    m_alert.Save(FileSureConfiguration.GenerateAlertFileName());
                else
                    m_alert.Save();
                m_iFileSureService.WriteEventInfo(string.Format("{0} {1} the e-mail alert: {2}", UsefulFunctions.FullUserName(), bNew ? "created" : "changed", m_alert.m_summaryName));

                DialogResult = DialogResult.OK;
                Close();
            }
        }
    }
}
