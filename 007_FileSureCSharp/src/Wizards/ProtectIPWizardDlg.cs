/*
 * Builds a deny rule over one folder's files that spares a list of trusted users. Finish is
 * enabled only while the rule name and folder are non-blank. Finish creates the rule from the
 * service, fills it in and commits it, then closes with OK and leaves the rule's id in m_ruleID.
 */
using System;
using System.Windows.Forms;
using FileSureInterface;
using Log = Utility.RALRAREXLog.Log;

namespace FileSureCSharp.Wizards
{
    /// <summary>
    /// Creates a rule that stops file theft: nobody but the trusted users may open, read or move the
    /// files of the folder that holds the intellectual property.
    /// </summary>
    public partial class ProtectIPWizardDlg : Form
    {
        private IFileSureService m_iService;
        public ulong m_ruleID;

        public ProtectIPWizardDlg(IFileSureService iService, string ruleName)
        {
            using (Log.InfoCall())
            {
                m_iService = iService;
                InitializeComponent();
                tbRuleName.Text = ruleName;
                HandleGreyItems();
            }
        }

        private void HandleGreyItems()
        {
            bnFinish.Enabled = tbRuleName.Text.Trim().Length > 0 && tbFolder.Text.Trim().Length > 0;
        }

        private void Field_TextChanged(object sender, EventArgs e)
        {
            HandleGreyItems();
        }

        private void bnBrowse_Click(object sender, EventArgs e)
        {
            FolderBrowserDialog dlg = new FolderBrowserDialog();
            // The folder picker starts at the typed path; on Cancel the box is unchanged.
            dlg.SelectedPath = tbFolder.Text;
            if (dlg.ShowDialog() == DialogResult.OK)
                tbFolder.Text = dlg.SelectedPath;
        }

        private void bnFinish_Click(object sender, EventArgs e)
        {
            using (Log.InfoCall())
            {
                string folder = tbFolder.Text.Trim();
                // Adds a trailing backslash so that the filter matches the folder's contents:
                // "C:\IP" becomes "C:\IP\" and the filter becomes "C:\IP\*", while a path already
                // ending in "\" is left alone.
                if (!folder.EndsWith("\\"))
                    folder += "\\";

                IFileSureRule rule = m_iService.CreateRule();
                rule.RuleName = tbRuleName.Text.Trim();
                rule.ResponseType = 2;          // deny
                rule.Operations = 137;          // open for reading, read, rename (move away)
                rule.DriveType = 0x1F;
                rule.IsFilteringAuditStorms = true;
                rule.IsApplyingToFiles = true;
                rule.IsApplyingToFolders = false;
                rule.Active = true;
                rule.RuleLocation = (uint)tagFSRULE_LOCATION.FS_LOCATION_SERVER_AND_AGENT;
                rule.AddFileNameFilter(folder + "*", true);
                // Every user is included first and each trusted user is then excluded. For
                // example, "dom\a; ;dom\b" splits into three parts, the blank part is skipped, and
                // two exclusions are added. With an empty box the rule denies every user.
                rule.AddUserFilter("*", true);
                foreach (string user in tbTrustedUsers.Text.Split(';'))
                    if (user.Trim().Length > 0)
                        rule.AddUserFilter(user.Trim(), false);
                m_ruleID = rule.NearlyUniqueId;
                m_iService.CommitRule(rule.NearlyUniqueId);

                DialogResult = DialogResult.OK;
                Close();
            }
        }
    }
}
