/*
 * Builds an audit rule that logs one user's activity across all files and folders. The constructor
 * fills the user combo box from the optional list, and Finish stays disabled until the rule name
 * and the combo's text are non-blank. Finish creates, fills and commits the rule, then closes with
 * OK and leaves its id in m_ruleID.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using FileSureInterface;
using Log = Utility.RALRAREXLog.Log;

namespace FileSureCSharp.Wizards
{
    /// <summary>Creates an audit rule that records everything one user does to files, on every drive.</summary>
    public partial class RecordAUsersActivityWizardDlg : Form
    {
        private IFileSureService m_iService;
        public ulong m_ruleID;

        public RecordAUsersActivityWizardDlg(IFileSureService iService, string ruleName, List<string> allUsers)
        {
            using (Log.InfoCall())
            {
                m_iService = iService;
                InitializeComponent();
                tbRuleName.Text = ruleName;
                // A null list leaves the combo empty; the user can still type a name, because the
                // default combo style accepts free text and its TextChanged drives the Finish
                // state.
                if (allUsers != null)
                    foreach (string user in allUsers)
                        cbUser.Items.Add(user);
                HandleGreyItems();
            }
        }

        private void HandleGreyItems()
        {
            // This reads cbUser.Text rather than the selected item, so a typed name counts as well
            // as a picked one.
            bnFinish.Enabled = tbRuleName.Text.Trim().Length > 0 && cbUser.Text.Trim().Length > 0;
        }

        private void Field_TextChanged(object sender, EventArgs e)
        {
            HandleGreyItems();
        }

        private void bnFinish_Click(object sender, EventArgs e)
        {
            using (Log.InfoCall())
            {
                IFileSureRule rule = m_iService.CreateRule();
                rule.RuleName = tbRuleName.Text.Trim();
                rule.ResponseType = (uint)RuleResponseType.RULE_LOG_EVENT;          // audit
                rule.Operations = 935;          // opens, creates, renames, deletes and security changes
                rule.DriveType = 0x1F;          // every kind of drive
                rule.IsFilteringAuditStorms = true;
                rule.IsApplyingToFiles = true;
                rule.IsApplyingToFolders = true;
                rule.Active = true;
                rule.RuleLocation = (uint)tagFSRULE_LOCATION.FS_LOCATION_SERVER_AND_AGENT;          // servers and endpoints
                rule.AddFileNameFilter("*", true);
                // A user of the group membership comes without its domain, which the rule matches as "*\".
                string user = cbUser.Text.Trim();
                // For example, "alice" becomes "*\alice", while "dom\alice" or "*\al*" is kept as
                // typed.
                if (!user.Contains("\\"))
                    user = "*\\" + user;
                rule.AddUserFilter(user, true);
                m_ruleID = rule.NearlyUniqueId;
                m_iService.CommitRule(rule.NearlyUniqueId);

                DialogResult = DialogResult.OK;
                Close();
            }
        }
    }
}
