/*
 * Runs a five-page wizard that collects file types, a location and optional e-mail notifications,
 * then creates and commits one audit rule through IFileSureService. On load, the types grid is
 * filled from the registered file types and the drive list from fixed drives. Every control change
 * goes to HandleGreyItems, which recomputes which Next and Finish buttons are enabled. The three
 * location buttons set m_locationChoice and jump to a page; that field later drives both
 * OkToFinish and BuildLocationList. On Finish, AllDone crosses the selected extensions with the
 * locations into wildcard filters, commits the rule, and can register an alert and a report job
 * keyed by the rule's alert ID.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Windows.Forms;
using FileSureCommon;
using FileSureInterface;
using Utility;
using Log = Utility.RALRAREXLog.Log;

namespace FileSureCSharp.Wizards
{
    public partial class AuditAccessFilesWizardDlg : Form
    {
        /// <summary>
        /// Service used to create and commit the rule; it is kept from the constructor until
        /// AllDone runs.
        /// </summary>
        IFileSureService m_iService;
        string m_ruleName;
        /// <summary>
        /// Set only by the three location buttons on the LocationChoice page; it decides which
        /// validation OkToFinish applies and which paths BuildLocationList returns.
        /// </summary>
        LocationChoiceEnum m_locationChoice;
        /// <summary>
        /// Public; AllDone sets it to the new rule's NearlyUniqueId. It stays 0 if Finish produced
        /// no filters and so no rule.
        /// </summary>
        public UInt64 m_ruleID;

        public AuditAccessFilesWizardDlg(IFileSureService iService, string ruleName)
        {
            // ReSharper disable RedundantStringFormatCall
            using (Log.InfoCall())
            {
                InitializeComponent();
                m_iService = iService;
                m_ruleName = ruleName;
            }
        }

        /// <summary>
        /// If nothing is selected but a row is active, that row is selected first, so a single
        /// highlighted row still counts. Each selected row's Extensions cell is split on ';' and
        /// trimmed, so ".txt; .log" yields ".txt" and ".log". Rows whose cell is blank contribute
        /// nothing.
        /// </summary>
        List<String> BuildTypesList(Infragistics.Win.UltraWinGrid.UltraGrid ug)
        {
            // ReSharper disable RedundantStringFormatCall
            using (Log.InfoCall())
            {
                // make type list from ugTypes. handle items selected with activerow.
                if (ug.Selected.Rows.Count == 0 && ug.ActiveRow != null)
                {
                    // Selecting the active row here changes the grid's real selection, not just
                    // the local result.
                    ug.ActiveRow.Selected = true;
                }
                var types = new List<string>();
                foreach (Infragistics.Win.UltraWinGrid.UltraGridRow row in ug.Selected.Rows)
                {
                    var exts = ((string) row.Cells["Extensions"].Value);
                    if (exts.Trim().Length != 0)
                    {
                        var words = exts.Split(new[] {';'});
                        foreach (var word in words)
                        {
                            types.Add(word.Trim());
                        }
                    }
                }
                return types;
            }
        }

        /// <summary>
        /// Returns paths that each end in a backslash, so BuildFileFilters can append "*" plus an
        /// extension directly.
        /// </summary>
        List<String> BuildLocationList()
        {
            // ReSharper disable RedundantStringFormatCall
            using (Log.InfoCall())
            {
                var locations = new List<string>();
                switch (m_locationChoice)
                {
                    case LocationChoiceEnum.AllDrives:
                        {
                            // All-drives choice is a single "*\" location rather than one entry
                            // per drive.
                            locations.Add(@"*\");
                            break;
                        }
                    case LocationChoiceEnum.CertainDrives:
                        {
                            foreach (var item in clbItems.CheckedItems)
                            {
                                var item1 = (string) item;
                                // Drive names such as "C:\" already end in a backslash and are
                                // kept as they are; any other name gets one appended.
                                locations.Add(item1.EndsWith(@"\") ? item1 : item1 + @"\");
                            }
                            break;
                        }
                    case LocationChoiceEnum.CertainFolder:
                        {
                            // OkToFinish has already rejected a blank folder before AllDone calls
                            // this, so loc has at least one character when its last character is
                            // read. For example, "D:\Data" becomes "D:\Data\".
                            string loc = uteFolder.Text.Trim();
                            if (loc[loc.Length - 1] != '\\')
                            {
                                loc = loc + @"\";
                            }
                            locations.Add(loc);
                            break;
                        }
                }
                return locations;
            }
        }

        /// <summary>
        /// Builds every location/extension pair, with extensions in the outer loop. Types [".doc",
        /// ".txt"] and locations ["C:\", "D:\"] give "C:\*.doc", "D:\*.doc", "C:\*.txt" and
        /// "D:\*.txt". If either list is empty, the result is empty.
        /// </summary>
        List<String> BuildFileFilters(List<string> files, List<string> locations)
        {
            // ReSharper disable RedundantStringFormatCall
            using (Log.InfoCall())
            {
                var result = new List<string>();
                foreach (var file in files)
                {
                    foreach (var loc in locations)
                    {
                        result.Add(loc + @"*" + file);
                    }
                }
                return result;
            }
        }

        /// <summary>
        /// Called only from the Finish handler after OkToFinish passes. The order matters: types
        /// and locations are built, then filters, then the rule. When there are no filters, no
        /// rule, alert or job is created, yet the dialog still closes with OK.
        /// </summary>
        private void AllDone()
        {
            // ReSharper disable RedundantStringFormatCall
            using (Log.InfoCall())
            {
                var types = BuildTypesList(ugTypes);
                var locations = BuildLocationList();

                var fileFilters = BuildFileFilters(types, locations);

                if (fileFilters.Count > 0)
                {
                    var rule = m_iService.CreateRule();
                    rule.RuleName = m_ruleName;
                    rule.ResponseType = (uint)RuleResponseType.RULE_LOG_EVENT;
                    rule.Operations = 1023;
                    rule.DriveType = 3;
                    rule.IsFilteringAuditStorms = false;
                    rule.IsApplyingToFiles = true;
                    rule.IsApplyingToFolders = false;
                    rule.Active = true;
                    // Every user name is matched through the "*" user filter, so the rule narrows
                    // only by file name.
                    rule.AddUserFilter("*", true);

                    foreach (string fileWildCardTerm1 in fileFilters)
                    {
                        rule.AddFileNameFilter(fileWildCardTerm1, true);
                    }
                    rule.RuleLocation = 1;

                    // NearlyUniqueId and AlertID are both read from the rule object before
                    // CommitRule is called with that same ID.
                    m_ruleID = rule.NearlyUniqueId;

                    var alertID = rule.AlertID;

                    m_iService.CommitRule(rule.NearlyUniqueId);

                    // The alert and report created below are tied to the rule through this ID,
                    // which is also inserted into their SQL WHERE clauses.
                    uint uAlertID = Convert.ToUInt32(alertID);

                    // Both notification steps run only after the rule is committed, and each is
                    // independent: either, both or neither may run. HandleGreyItems has already
                    // ensured a checked option has a non-blank address.
                    if (cbAlert.Checked)
                    {
                        NotificationHelper.CreateAlert(uAlertID, tbSendAlertTo.Text.Trim(),
                                                       "Files touched",
                                                       "<%EventTime%> :\tUser: <%userName%> Operation: \n\t\t\t <%operationName%> \n\t\t\t File: <%filename%>",
                                                       "SELECT 1 count"
                                                       + ", machineName, operationName, filename, datetime(eventtime, 'unixepoch', 'localtime') EventTime, renameTo, username FROM [AuditRecords] where alertID = " +
                                                       uAlertID + " and eventTime > OldestRecordAge");
                    }
                    if (cbEmailReport.Checked)
                    {
                        // Report template is looked up by file name under the configured reports
                        // folder.
                        var templateName = System.IO.Path.Combine(FileSureConfiguration.GetReportsPath(), @"TouchedFilesByUser.rdlc");
                        NotificationHelper.CreateJob(uAlertID, templateName, tbEmailReportTo.Text.Trim(),
                                                     "SELECT * FROM [AuditRecords] where isDirectory = 0 and alertID = " + uAlertID);
                    }

                }
                // Return ok, so that calling wizard will update the grid, etc.
                DialogResult = DialogResult.OK;
                // Closing from inside the Finish handler ends the dialog with the OK result set
                // just above.
                Close();
            }
        }

        /// <summary>
        /// Runs once when the form loads, filling both selection lists and then setting the initial
        /// button states.
        /// </summary>
        private void AuditAccessFilesWizardDlg_Load(object sender, EventArgs e)
        {
            // ReSharper disable RedundantStringFormatCall
            using (Log.InfoCall())
            {
                // Fill ugTypes from RegisteredPrograms
                var dictTypes = new Dictionary<String, String>(); // Assoc type/extension
                var alTypesAndProg = UsefulFunctions.EnumRegisteredFileTypes();

                // Turn into a dictionary to make it unique
                foreach (ThreeStrings strings in alTypesAndProg)
                {
                    // Keys by description, so duplicate descriptions merge their extensions. Two
                    // entries "Text Document" with ".txt" and ".log" become one row holding ".txt;
                    // .log", which BuildTypesList later splits back on ';'.
                    if (dictTypes.ContainsKey(strings.m_str2))
                    {
                        dictTypes[strings.m_str2] = dictTypes[strings.m_str2] + "; " + strings.m_str1;
                    }
                    else
                    {
                        dictTypes[strings.m_str2] = strings.m_str1;
                    }
                }

                // Create a dataSource from this
                var tbl = new DataTable("Types");
                DataColumn col = new DataColumn("Description", typeof (string));
                col.MaxLength = 100;
                tbl.Columns.Add(col);
                col = new DataColumn("Extensions", typeof (string));
                tbl.Columns.Add(col);
                foreach (KeyValuePair<string, string> kvp in dictTypes)
                {
                    DataRow row1 = tbl.NewRow();
                    row1["Description"] = kvp.Key;
                    row1["Extensions"] = kvp.Value;
                    tbl.Rows.Add(row1);
                }

                // Grid columns come from this table; BuildTypesList reads the "Extensions" column
                // by name, so that name must stay in step.
                ugTypes.DataSource = tbl;
                var drives = System.IO.DriveInfo.GetDrives();
                clbItems.Items.Clear();
                foreach (System.IO.DriveInfo drive in drives)
                {
                    // Only fixed drives are offered, so removable, network and optical drives
                    // never appear in the drive list.
                    if (drive.DriveType == System.IO.DriveType.Fixed)
                        clbItems.Items.Add(drive.Name);
                }
                // Nothing is selected yet at this point, so the types page starts with Next
                // disabled.
                HandleGreyItems();
            }
        }

        /// <summary>
        /// Records the location-choice page in the wizard's page history before jumping to the
        /// folder page.
        /// </summary>
        private void bnCertainFolder_Click(object sender, EventArgs e)
        {
            // ReSharper disable RedundantStringFormatCall
            using (Log.InfoCall())
            {
                m_locationChoice = LocationChoiceEnum.CertainFolder;
                wizard1.PagesHistory.Push(wizard1.SelectedPage);
                wizard1.SelectedPage = SelectFolder;
            }
        }

        /// <summary>
        /// Goes straight to the notification page; unlike the other two buttons, it does not push
        /// the current page onto PagesHistory.
        /// </summary>
        private void bnAllDrives_Click(object sender, EventArgs e)
        {
            // ReSharper disable RedundantStringFormatCall
            using (Log.InfoCall())
            {
                m_locationChoice = LocationChoiceEnum.AllDrives;
                wizard1.SelectedPage = wpNotification;
            }
        }

        /// <summary>
        /// Records the location-choice page in history, then opens the drive list.
        /// </summary>
        private void bnSomeDrives_Click(object sender, EventArgs e)
        {
            // ReSharper disable RedundantStringFormatCall
            using (Log.InfoCall())
            {
                m_locationChoice = LocationChoiceEnum.CertainDrives;
                wizard1.PagesHistory.Push(wizard1.SelectedPage);
                wizard1.SelectedPage = SelectDrives;
            }
        }

        /// <summary>
        /// Cancelling the event keeps the wizard open on the current page, and AllDone is then
        /// skipped.
        /// </summary>
        private void wizard1_FinishButtonClick(object sender, System.ComponentModel.CancelEventArgs e)
        {
            // ReSharper disable RedundantStringFormatCall
            using (Log.InfoCall())
            {
                if (!OkToFinish())
                {
                    e.Cancel = true;
                }
                else
                {
                    AllDone();
                }
            }
        }

        /// <summary>
        /// Only the drive and folder choices need checks: at least one checked drive, or a
        /// non-blank folder. It shows a message box and returns false on failure. The all-drives
        /// choice always passes.
        /// </summary>
        private bool OkToFinish()
        {
            // ReSharper disable RedundantStringFormatCall
            using (Log.InfoCall())
            {
                // ReSharper disable SwitchStatementMissingSomeCases
                switch (m_locationChoice)
                {
                    case LocationChoiceEnum.AllDrives:
                        {
                            break;
                        }
                    case LocationChoiceEnum.CertainDrives:
                        {

                            if (clbItems.CheckedItems.Count == 0)
                            {
                                System.Windows.Forms.MessageBox.Show("Please select the drives of interest.", FileSureConfiguration.ProductName);
                                return false;
                            }

                            break;
                        }
                    case LocationChoiceEnum.CertainFolder:
                        {
                            if (uteFolder.Text.Trim().Length == 0)
                            {
                                System.Windows.Forms.MessageBox.Show("Please enter a non-blank folder.", FileSureConfiguration.ProductName);
                                return false;
                            }
                            break;
                        }
                }
                return true;
            }
        }

        /// <summary>
        /// Shared by every change handler. It recomputes button and field states from the current
        /// controls instead of tracking individual events, so the order of the calls does not
        /// matter.
        /// </summary>
        private void HandleGreyItems()
        {
            using (Log.InfoCall())
            {

                // Typestab: Finish if the one of the types are selected.
                if (ugTypes.Selected != null && ugTypes.Selected.Rows != null && ugTypes.Selected.Rows.Count > 0)
                {
                    SelectFileTypes.NextButtonEnabled = DevComponents.DotNetBar.eWizardButtonState.True;
                }
                else
                {
                    SelectFileTypes.NextButtonEnabled = DevComponents.DotNetBar.eWizardButtonState.False;
                }

                // Folder page Next requires both that the folder choice was made and that the text
                // is non-blank after trimming.
                if (m_locationChoice == LocationChoiceEnum.CertainFolder && uteFolder.Text.Trim().Length > 0)
                {
                    SelectFolder.NextButtonEnabled = DevComponents.DotNetBar.eWizardButtonState.True;
                }
                else
                {
                    SelectFolder.NextButtonEnabled = DevComponents.DotNetBar.eWizardButtonState.False;
                }

                lblEmailReport.Enabled = cbEmailReport.Checked;
                tbEmailReportTo.Enabled = cbEmailReport.Checked;
                lblSendAlert.Enabled = cbAlert.Checked;
                tbSendAlertTo.Enabled = cbAlert.Checked;

                // Finish stays enabled unless a checked notification has a blank address; with
                // neither box checked, Finish is enabled.
                bool bFinish = true;
                if (cbAlert.Checked)
                {
                    if (tbSendAlertTo.Text.Trim().Length == 0)
                    {
                        bFinish = false;
                    }
                }
                if (cbEmailReport.Checked)
                {
                    if (tbEmailReportTo.Text.Trim().Length == 0)
                    {
                        bFinish = false;
                    }
                }
                if (bFinish)
                {
                    wpNotification.FinishButtonEnabled = DevComponents.DotNetBar.eWizardButtonState.True;
                }
                else
                {
                    wpNotification.FinishButtonEnabled = DevComponents.DotNetBar.eWizardButtonState.False;
                }
                // The notification page is last, so its Next button is hidden each time the states
                // are recomputed.
                wpNotification.NextButtonVisible = DevComponents.DotNetBar.eWizardButtonState.False;
            }
        }

        private void ugTypes_AfterSelectChange(object sender, Infragistics.Win.UltraWinGrid.AfterSelectChangeEventArgs e)
        {
            HandleGreyItems();
        }

        private void wizard1_WizardPageChanged(object sender, DevComponents.DotNetBar.WizardPageChangeEventArgs e)
        {
            // Focus moves to the folder text box whenever the folder page is shown, so typing can
            // start at once.
            if (wizard1.SelectedPage == SelectFolder)
            {
                uteFolder.Focus();
            }
            HandleGreyItems();
        }

        private void uteFolder_ValueChanged(object sender, EventArgs e)
        {
            HandleGreyItems();
        }

        private void clbItems_MouseClick(object sender, MouseEventArgs e)
        {
            // Runs on mouse clicks only; checking a drive with the keyboard does not trigger this
            // refresh.
            HandleGreyItems();    
        }

        private void bnBrowseForFolder_Click(object sender, EventArgs e)
        {
            // ReSharper disable RedundantStringFormatCall
            using (Log.InfoCall())
            {
                this.Cursor = System.Windows.Forms.Cursors.WaitCursor;
                var dlg = new System.Windows.Forms.FolderBrowserDialog();
                dlg.Description = "Select the folder containing the files you wish to protect.";
                // The browser opens at whatever folder is already typed.
                dlg.SelectedPath = uteFolder.Text;
                this.Cursor = System.Windows.Forms.Cursors.Default;
                if (dlg.ShowDialog() == System.Windows.Forms.DialogResult.OK)
                {
                    // Only an OK result overwrites the text. Setting Text fires
                    // uteFolder_TextChanged, which refreshes the folder page's Next button.
                    uteFolder.Text = dlg.SelectedPath;
                }
            }
        }

        private void uteFolder_TextChanged(object sender, EventArgs e)
        {
            HandleGreyItems(); 
        }

        private void cbAlert_CheckedChanged(object sender, EventArgs e)
        {
            HandleGreyItems(); 
        }

        private void tbSendAlertTo_TextChanged(object sender, EventArgs e)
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

        private void wizard1_NextButtonClick(object sender, System.ComponentModel.CancelEventArgs e)
        {
            // From the drive list, Next goes straight to the notification page, so the folder
            // page, which follows it in page order, is skipped.
            if (wizard1.SelectedPage == SelectDrives)
            {
                wizard1.SelectedPage = wpNotification;
            }
        }
    }
}
