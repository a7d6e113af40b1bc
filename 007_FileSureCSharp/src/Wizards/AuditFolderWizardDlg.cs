/*
 * A three-page wizard that builds an audit rule for folder moves and renames. The first page picks
 * all drives or some; picking some fills the second page with the machine's fixed drives as
 * checkboxes, while picking all jumps straight to the notification page. Finish runs AllDone,
 * which turns the drive choice into a path filter, creates and commits a rule through the service,
 * then optionally sets up an e-mail alert and a report job keyed on the rule's alert ID.
 * HandleGreyItems recomputes which buttons and fields are enabled after each user change, starting
 * at form load.
 */
using System;
using System.Windows.Forms;
using System.ComponentModel;
using DevComponents.DotNetBar;
using System.IO;
using Infragistics.Win.Misc;
using FileSureInterface;
using FileSureCommon;
using Utility;
using Log = Utility.RALRAREXLog.Log;

namespace FileSureCSharp.Wizards
{

   public partial class AuditFolderWizardDlg : Form
   {
      /// <summary>
      /// Set together by the two first-page buttons so at most one is true; both stay false until
      /// one is clicked, which keeps Next disabled on the first page.
      /// </summary>
      private bool m_bAllDrives;
      private bool m_bSomeDrives;
      private IFileSureService m_iService;
      private string m_ruleName;
      /// <summary>
      /// Set only when AllDone creates a rule; otherwise it keeps its default of 0, so the caller
      /// can read it after the dialog closes.
      /// </summary>
      public ulong m_ruleID;

      public AuditFolderWizardDlg(IFileSureService iService, string ruleName)
      {
         using (Log.InfoCall())
         {
            InitializeComponent();
            m_bAllDrives = false;
            m_bSomeDrives = false;
            m_iService = iService;
            m_ruleName = ruleName;
         }
      }

      private void bnAllDrives_Click(object sender, EventArgs e)
      {
         using (Log.InfoCall())
         {
            m_bAllDrives = true;
            m_bSomeDrives = false;

            // The current page is pushed onto the wizard's page history by hand before jumping
            // past the drive page, since the jump is set directly rather than through
            // NavigateNext.
            wizard1.PagesHistory.Push(wizard1.SelectedPage);
            wizard1.SelectedPage = wpNotification;
         }
      }

      private void bnSomeDrives_Click(object sender, EventArgs e)
      {
         using (Log.InfoCall())
         {
            m_bAllDrives = false;
            m_bSomeDrives = true;

            // The list is cleared and refilled on each click, so earlier checks are lost and
            // drives are not listed twice; only Fixed drives are offered.
            DriveInfo[] driveInfos = DriveInfo.GetDrives();
            clbItems.Items.Clear();

            foreach (var driveInfo in driveInfos)
               if (driveInfo.DriveType == System.IO.DriveType.Fixed)
                  clbItems.Items.Add(driveInfo.Name);

            // Moves to SelectDrives, the page after wpSelectType in the WizardPages order.
            wizard1.NavigateNext();
         }
      }

      private void wizard1_FinishButtonClick(object sender, System.ComponentModel.CancelEventArgs e)
      {
         using (Log.InfoCall())
         {
            AllDone();
         }
      }

      private void AllDone()
      {
         using (Log.InfoCall())
         {
            // Each checked drive name gets a trailing "*" and entries are joined with ";", e.g.
            // "C:\" and "D:\" give "C:\*;D:\*". All drives gives just "*". If some drives were
            // chosen but none is checked, path stays empty and no rule is created.
            string path = "";
            if (m_bSomeDrives)
            {
               foreach (string stringCheckeditem in clbItems.CheckedItems)
               {
                  if (path.Length == 0)
                  {
                     path = stringCheckeditem + "*";
                  }
                  else
                  {
                     path = path + ";" + stringCheckeditem + "*";
                  }
               }
            }
            if (m_bAllDrives)
            {
               path = "*";
            }

            if (path.Length != 0)
            {
               // Properties are set on the new rule before CommitRule is called with its
               // NearlyUniqueId; the id and AlertID are read from the rule before the commit.
               IFileSureRule rule = m_iService.CreateRule();

               rule.RuleName = m_ruleName;
               rule.ResponseType = (uint)RuleResponseType.RULE_LOG_EVENT;
               rule.Operations = (uint)(tagFSOPERATION.FS_DIR_MOVE |
                                          tagFSOPERATION.FS_DIR_RENAME);
               rule.DriveType = 0x03;
               rule.IsFilteringAuditStorms = false;
               rule.IsApplyingToFiles = false;
               rule.IsApplyingToFolders = true;
               rule.Active = true;

               rule.RuleLocation = (uint)tagFSRULE_LOCATION.FS_LOCATION_SERVER_AND_AGENT;

               rule.AddFileNameFilter(path, true); // path
               rule.AddUserFilter("*", true); // username
               
               m_ruleID = rule.NearlyUniqueId;
               ulong alertID = rule.AlertID;

               m_iService.CommitRule(rule.NearlyUniqueId);

               // Convert.ToUInt32 throws OverflowException if the alert ID is above uint.MaxValue;
               // the narrowed value keys both the alert and the report job.
               uint smallAlertId = Convert.ToUInt32(alertID);

               if (cbAlert.Checked)
               {
                  // The alert query is limited to records for this rule's alert ID and to events
                  // newer than OldestRecordAge; the message placeholders name columns that the
                  // query selects.
                  NotificationHelper.CreateAlert(smallAlertId,
                     tbSendAlertTo.Text.Trim(),
                     "Folder moved",
                     "<%EventTime%> : <%userName%> moved folder <%filename%> to <%renameTo%>",
                     "SELECT 1 count, machineName, filename, datetime(eventtime, 'unixepoch', 'localtime') EventTime, renameTo, username FROM [AuditRecords] where majorFunction = 6 and isDirectory = 1 and operationContext & 1 = 1 and alertID = " + smallAlertId + " and eventTime > OldestRecordAge");
               }
               if (cbEmailReport.Checked)
               {
                  string rdlPath = Path.Combine(FileSureConfiguration.GetReportsPath(), "MovedFoldersByUser.rdlc");

                  NotificationHelper.CreateJob(smallAlertId,
                     rdlPath,
                     tbEmailReportTo.Text.Trim(),
                     "SELECT machineName, Upper(filename) upperName, filename, eventtime, renameTo, username FROM [AuditRecords] where majorFunction = 6 and isDirectory = 1 and operationContext & 1 = 1 and alertID = " + smallAlertId);
               }
            }
            // Reached whether or not a rule was created, so the caller sees OK even when path was
            // empty.
            DialogResult = DialogResult.OK;
            Close();
         }
      }

      /// <summary>
      /// Recomputes every enabled state from current control values, so it can be called after any
      /// change in any order.
      /// </summary>
      private void HandleGreyItems()
      {
         using (Log.InfoCall())
         {
            if (m_bAllDrives || m_bSomeDrives)
               wpSelectType.NextButtonEnabled = eWizardButtonState.Default;
            else
               wpSelectType.NextButtonEnabled = eWizardButtonState.False;


            if (clbItems.CheckedItems.Count > 0)
               SelectDrives.NextButtonEnabled = eWizardButtonState.Default;
            else
               SelectDrives.NextButtonEnabled = eWizardButtonState.False;

            lblEmailReport.Enabled = cbEmailReport.Checked;
            tbEmailReportTo.Enabled = cbEmailReport.Checked;
            lblSendAlert.Enabled = cbAlert.Checked;
            tbSendAlertTo.Enabled = cbAlert.Checked;

            bool canFinish = true;

            // An enabled notification with a blank or whitespace-only address blocks Finish.
            if (cbAlert.Checked && tbSendAlertTo.Text.Trim().Length == 0)
            {
               canFinish = false;
            }

            if (cbEmailReport.Checked && tbEmailReportTo.Text.Trim().Length == 0)
            {
               canFinish = false;
            }

            if (canFinish)
               wpNotification.FinishButtonEnabled = eWizardButtonState.Default;
            else
               wpNotification.FinishButtonEnabled = eWizardButtonState.False;

            wpNotification.NextButtonVisible = eWizardButtonState.True;
         }
      }

      private void clbItems_MouseClick(object sender, MouseEventArgs e)
      {
         HandleGreyItems();
      }

      private void AuditFolderWizardDlg_Load(object sender, EventArgs e)
      {
         HandleGreyItems();
      }

      private void clbItems_MouseUp(object sender, MouseEventArgs e)
      {
         HandleGreyItems();
      }

      /// <summary>
      /// A check made with the keyboard raises no mouse event. CheckedItems changes only after
      /// this event, so the item's new state is counted here.
      /// </summary>
      private void clbItems_ItemCheck(object sender, ItemCheckEventArgs e)
      {
         // Example: one item checked and the user unchecks it gives 1 - 1 + 0 = 0, so Next is
         // disabled.
         int iChecked = clbItems.CheckedItems.Count - (e.CurrentValue == CheckState.Checked ? 1 : 0) + (e.NewValue == CheckState.Checked ? 1 : 0);
         SelectDrives.NextButtonEnabled = iChecked > 0 ? eWizardButtonState.Default : eWizardButtonState.False;
      }

      private void cbAlert_CheckedChanged(object sender, EventArgs e)
      {
         HandleGreyItems();
      }

      private void tbSendTo_TextChanged(object sender, EventArgs e)
      {
         HandleGreyItems();
      }

      private void cbEmailReport_CheckedChanged(object sender, EventArgs e)
      {
         HandleGreyItems();
      }

      private void tbEmailReportTo_TextChanged(object sender, EventArgs e)
      {
         HandleGreyItems();
      }

      private void wizard1_WizardPageChanged(object sender, WizardPageChangeEventArgs e)
      {

      }
   }
}
