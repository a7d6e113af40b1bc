/*
 * Builds a deny rule for a single file from a small form. Finish stays disabled until both the
 * rule name and the file path hold non-blank text, and the browse button fills the path from a
 * file picker. Finish asks the service for a new rule, sets its response, operations, scope and
 * filters, and commits it. It then closes with OK and leaves the new rule's id in m_ruleID.
 */
using System;
using System.Windows.Forms;
using FileSureInterface;
using Log = Utility.RALRAREXLog.Log;

namespace FileSureCSharp.Wizards
{
    /// <summary>Creates a rule that locks a file down: nobody may change, rename, delete it or its permissions.</summary>
    public partial class LockDownAFileWizardDlg : Form
    {
        private IFileSureService m_iService;
        public ulong m_ruleID;

        public LockDownAFileWizardDlg(IFileSureService iService, string ruleName)
        {
            using (Log.InfoCall())
            {
                m_iService = iService;
                InitializeComponent();
                tbRuleName.Text = ruleName;
                // Setting the name fires TextChanged only when it changes the text, so this call
                // sets the starting state even for an empty name.
                HandleGreyItems();
            }
        }

        private void HandleGreyItems()
        {
            // The lengths are taken after trimming, so a name or path of only spaces still counts
            // as empty.
            bnFinish.Enabled = tbRuleName.Text.Trim().Length > 0 && tbFile.Text.Trim().Length > 0;
        }

        private void Field_TextChanged(object sender, EventArgs e)
        {
            HandleGreyItems();
        }

        private void bnBrowse_Click(object sender, EventArgs e)
        {
            OpenFileDialog dlg = new OpenFileDialog();
            // The picker opens at the path already typed; on Cancel the box keeps its text.
            dlg.FileName = tbFile.Text;
            if (dlg.ShowDialog() == DialogResult.OK)
                tbFile.Text = dlg.FileName;
        }

        private void bnFinish_Click(object sender, EventArgs e)
        {
            using (Log.InfoCall())
            {
                IFileSureRule rule = m_iService.CreateRule();
                rule.RuleName = tbRuleName.Text.Trim();
                rule.ResponseType = 2;          // deny
                rule.Operations = 438;          // open for writing or deleting, write, security change, rename, delete
                rule.DriveType = 0x1F;
                rule.IsFilteringAuditStorms = true;
                rule.IsApplyingToFiles = true;
                rule.IsApplyingToFolders = false;
                rule.Active = true;
                rule.RuleLocation = (uint)tagFSRULE_LOCATION.FS_LOCATION_SERVER_AND_AGENT;
                // The trimmed path is the one including file filter, and "*" is the one including
                // user filter, so the deny covers every user on that one file.
                rule.AddFileNameFilter(tbFile.Text.Trim(), true);
                rule.AddUserFilter("*", true);
                m_ruleID = rule.NearlyUniqueId;
                m_iService.CommitRule(rule.NearlyUniqueId);

                DialogResult = DialogResult.OK;
                Close();
            }
        }
    }
}
