/*
 * Runs a two-page wizard that collects a source folder, a destination folder and a set of users,
 * then builds and commits one redirect rule through the service. The constructor stores the
 * service and rule name, and the wizard's Load event fills the user list from a group-membership
 * dump, asking for network credentials and retrying while no users are found. Every folder edit
 * and list click calls HandleGreyItems, which enables Next and Finish only when the inputs are
 * usable. Finish runs AllDone, which fills a new rule, records its id in m_ruleID, commits it and
 * closes the form with OK.
 */
using FileSureInterface ;
using System ;
using System.Collections.Generic ;
using System.ComponentModel ;
using System.Drawing ;
using System.IO ;
using System.Windows.Forms ;

namespace FileSureCSharp.Wizards
{
    public class MisdirectAccessWizardDlg : Form
    {
        private IContainer components ;
        private DevComponents.DotNetBar.Wizard wizard1 ;
        private DevComponents.DotNetBar.WizardPage wizardPage1 ;
        internal Infragistics.Win.Misc.UltraButton bnBrowseForFolderTo ;
        internal Infragistics.Win.UltraWinEditors.UltraTextEditor uteFolderTo ;
        internal Infragistics.Win.Misc.UltraButton bnBrowseForFolderFrom ;
        internal Infragistics.Win.UltraWinEditors.UltraTextEditor uteFolderFrom ;
    private Infragistics.Win.Misc.UltraLabel ultraLabel2;
    private Infragistics.Win.Misc.UltraLabel ultraLabel1;
    private DevComponents.DotNetBar.WizardPage wizardPage2;
    private System.Windows.Forms.ListBox lbUsers;
    private Infragistics.Win.Misc.UltraLabel ultraLabel3;
        private IFileSureService m_iService ;
        private string m_ruleName ;
        /// <summary>
        /// Rebuilt on every LoadGroupMembershipIntoListbox call; wizard1_Load uses its Count to
        /// decide whether to ask for credentials and retry.
        /// </summary>
        private List<string> m_userNames ;
        /// <summary>
        /// Set in AllDone to the new rule's NearlyUniqueId; if the wizard is cancelled it keeps its
        /// default of 0.
        /// </summary>
        public ulong m_ruleID ;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose() ;
            }
            base.Dispose(disposing) ;
        }

        #region Windows Form Designer generated code

        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(MisdirectAccessWizardDlg));
            this.wizard1 = new DevComponents.DotNetBar.Wizard();
            this.wizardPage1 = new DevComponents.DotNetBar.WizardPage();
            this.ultraLabel2 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel1 = new Infragistics.Win.Misc.UltraLabel();
            this.bnBrowseForFolderTo = new Infragistics.Win.Misc.UltraButton();
            this.uteFolderTo = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.bnBrowseForFolderFrom = new Infragistics.Win.Misc.UltraButton();
            this.uteFolderFrom = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.wizardPage2 = new DevComponents.DotNetBar.WizardPage();
            this.lbUsers = new System.Windows.Forms.ListBox();
            this.ultraLabel3 = new Infragistics.Win.Misc.UltraLabel();
            this.wizard1.SuspendLayout();
            this.wizardPage1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.uteFolderTo)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.uteFolderFrom)).BeginInit();
            this.wizardPage2.SuspendLayout();
            this.SuspendLayout();
            // 
            // wizard1
            // 
            this.wizard1.Cursor = System.Windows.Forms.Cursors.Default;
            this.wizard1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.wizard1.FinishButtonTabIndex = 3;
            this.wizard1.FooterStyle.BackColor = System.Drawing.SystemColors.Control;
            this.wizard1.FooterStyle.BackColorGradientAngle = 90;
            this.wizard1.FooterStyle.BorderBottomWidth = 1;
            this.wizard1.FooterStyle.BorderColor = System.Drawing.SystemColors.Control;
            this.wizard1.FooterStyle.BorderLeftWidth = 1;
            this.wizard1.FooterStyle.BorderRightWidth = 1;
            this.wizard1.FooterStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Etched;
            this.wizard1.FooterStyle.BorderTopColor = System.Drawing.SystemColors.Control;
            this.wizard1.FooterStyle.BorderTopWidth = 1;
            this.wizard1.FooterStyle.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center;
            this.wizard1.FooterStyle.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
            this.wizard1.HeaderImage = ((System.Drawing.Image)(resources.GetObject("wizard1.HeaderImage")));
            this.wizard1.HeaderImageSize = new System.Drawing.Size(48, 48);
            this.wizard1.HeaderStyle.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
            this.wizard1.HeaderStyle.BackColorGradientAngle = 90;
            this.wizard1.HeaderStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Etched;
            this.wizard1.HeaderStyle.BorderBottomWidth = 1;
            this.wizard1.HeaderStyle.BorderColor = System.Drawing.SystemColors.Control;
            this.wizard1.HeaderStyle.BorderLeftWidth = 1;
            this.wizard1.HeaderStyle.BorderRightWidth = 1;
            this.wizard1.HeaderStyle.BorderTopWidth = 1;
            this.wizard1.HeaderStyle.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center;
            this.wizard1.HeaderStyle.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
            this.wizard1.HelpButtonVisible = false;
            this.wizard1.LicenseKey = "00000000-0000-0000-0000-000000000000";
            this.wizard1.Location = new System.Drawing.Point(0, 0);
            this.wizard1.Name = "wizard1";
            this.wizard1.Size = new System.Drawing.Size(545, 295);
            this.wizard1.TabIndex = 0;
            this.wizard1.WizardPages.AddRange(new DevComponents.DotNetBar.WizardPage[] {
            this.wizardPage1,
            this.wizardPage2});
            this.wizard1.FinishButtonClick += new System.ComponentModel.CancelEventHandler(this.wizard1_FinishButtonClick);
            this.wizard1.Load += new System.EventHandler(this.wizard1_Load);
            // 
            // wizardPage1
            // 
            this.wizardPage1.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.wizardPage1.AntiAlias = false;
            this.wizardPage1.Controls.Add(this.ultraLabel2);
            this.wizardPage1.Controls.Add(this.ultraLabel1);
            this.wizardPage1.Controls.Add(this.bnBrowseForFolderTo);
            this.wizardPage1.Controls.Add(this.uteFolderTo);
            this.wizardPage1.Controls.Add(this.bnBrowseForFolderFrom);
            this.wizardPage1.Controls.Add(this.uteFolderFrom);
            this.wizardPage1.Location = new System.Drawing.Point(7, 72);
            this.wizardPage1.Name = "wizardPage1";
            this.wizardPage1.PageDescription = "Misdirecting file accesses is useful by facilitating “Misinformation” to a would-" +
                "be data thief while recording that it is happening, thus keeping your sensitive " +
                "data safe.";
            this.wizardPage1.PageTitle = "Misdirecting Files";
            this.wizardPage1.Size = new System.Drawing.Size(531, 165);
            this.wizardPage1.TabIndex = 7;
            // 
            // ultraLabel2
            // 
            this.ultraLabel2.AutoSize = true;
            this.ultraLabel2.Location = new System.Drawing.Point(5, 65);
            this.ultraLabel2.Name = "ultraLabel2";
            this.ultraLabel2.Size = new System.Drawing.Size(144, 14);
            this.ultraLabel2.TabIndex = 13;
            this.ultraLabel2.Text = "Redirect files to what folder:";
            // 
            // ultraLabel1
            // 
            this.ultraLabel1.AutoSize = true;
            this.ultraLabel1.Location = new System.Drawing.Point(5, 15);
            this.ultraLabel1.Name = "ultraLabel1";
            this.ultraLabel1.Size = new System.Drawing.Size(157, 14);
            this.ultraLabel1.TabIndex = 12;
            this.ultraLabel1.Text = "Redirect files from what folder:";
            // 
            // bnBrowseForFolderTo
            // 
            this.bnBrowseForFolderTo.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista;
            this.bnBrowseForFolderTo.Location = new System.Drawing.Point(435, 80);
            this.bnBrowseForFolderTo.Name = "bnBrowseForFolderTo";
            this.bnBrowseForFolderTo.Size = new System.Drawing.Size(93, 23);
            this.bnBrowseForFolderTo.TabIndex = 11;
            this.bnBrowseForFolderTo.Text = "Browse";
            this.bnBrowseForFolderTo.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.bnBrowseForFolderTo.Click += new System.EventHandler(this.bnBrowseForFolderTo_Click);
            // 
            // uteFolderTo
            // 
            this.uteFolderTo.Location = new System.Drawing.Point(5, 81);
            this.uteFolderTo.Name = "uteFolderTo";
            this.uteFolderTo.Size = new System.Drawing.Size(424, 21);
            this.uteFolderTo.TabIndex = 10;
            this.uteFolderTo.ValueChanged += new System.EventHandler(this.uteFolderTo_ValueChanged);
            // 
            // bnBrowseForFolderFrom
            // 
            this.bnBrowseForFolderFrom.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista;
            this.bnBrowseForFolderFrom.Location = new System.Drawing.Point(435, 31);
            this.bnBrowseForFolderFrom.Name = "bnBrowseForFolderFrom";
            this.bnBrowseForFolderFrom.Size = new System.Drawing.Size(93, 23);
            this.bnBrowseForFolderFrom.TabIndex = 9;
            this.bnBrowseForFolderFrom.Text = "Browse";
            this.bnBrowseForFolderFrom.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.bnBrowseForFolderFrom.Click += new System.EventHandler(this.bnBrowseForFolderFrom_Click);
            // 
            // uteFolderFrom
            // 
            this.uteFolderFrom.Location = new System.Drawing.Point(5, 32);
            this.uteFolderFrom.Name = "uteFolderFrom";
            this.uteFolderFrom.Size = new System.Drawing.Size(424, 21);
            this.uteFolderFrom.TabIndex = 8;
            this.uteFolderFrom.ValueChanged += new System.EventHandler(this.uteFolderFrom_ValueChanged);
            // 
            // wizardPage2
            // 
            this.wizardPage2.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.wizardPage2.AntiAlias = false;
            this.wizardPage2.Controls.Add(this.lbUsers);
            this.wizardPage2.Controls.Add(this.ultraLabel3);
            this.wizardPage2.Location = new System.Drawing.Point(7, 72);
            this.wizardPage2.Name = "wizardPage2";
            this.wizardPage2.PageDescription = "Select the users that you want to misdirect.  For more complex user selection, u" +
                "se the edit rule dialog.";
            this.wizardPage2.PageTitle = "Select Users";
            this.wizardPage2.Size = new System.Drawing.Size(531, 165);
            this.wizardPage2.TabIndex = 8;
            // 
            // lbUsers
            // 
            this.lbUsers.ColumnWidth = 250;
            this.lbUsers.FormattingEnabled = true;
            this.lbUsers.Location = new System.Drawing.Point(15, 27);
            this.lbUsers.MultiColumn = true;
            this.lbUsers.Name = "lbUsers";
            this.lbUsers.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended;
            this.lbUsers.Size = new System.Drawing.Size(500, 134);
            this.lbUsers.Sorted = true;
            this.lbUsers.TabIndex = 3;
            this.lbUsers.Click += new System.EventHandler(this.lbUsers_Click);
            // 
            // ultraLabel3
            // 
            this.ultraLabel3.AutoSize = true;
            this.ultraLabel3.Location = new System.Drawing.Point(15, 3);
            this.ultraLabel3.Name = "ultraLabel3";
            this.ultraLabel3.Size = new System.Drawing.Size(132, 14);
            this.ultraLabel3.TabIndex = 2;
            this.ultraLabel3.Text = "Select Users to Misdirect:";
            // 
            // MisdirectAccessWizardDlg
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(545, 295);
            this.Controls.Add(this.wizard1);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "MisdirectAccessWizardDlg";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "Misdirect Accesses";
            this.wizard1.ResumeLayout(false);
            this.wizardPage1.ResumeLayout(false);
            this.wizardPage1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.uteFolderTo)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.uteFolderFrom)).EndInit();
            this.wizardPage2.ResumeLayout(false);
            this.wizardPage2.PerformLayout();
            this.ResumeLayout(false);

        }

        #endregion

        /// <summary>
        /// Only stores its arguments; the service is first used when the wizard loads, and ruleName
        /// becomes the committed rule's RuleName.
        /// </summary>
        public MisdirectAccessWizardDlg(IFileSureService iService, string ruleName)
        {
            using (Utility.RALRAREXLog.Log.InfoCall())
            {
                InitializeComponent() ;
                m_iService = iService ;
                m_ruleName = ruleName ;
            }
        }

        private void AllDone()
        {
            using (Utility.RALRAREXLog.Log.InfoCall())
            {
                // Builds a wildcard for every file in the source folder: "C:\Data" and "C:\Data\"
                // both become "C:\Data\*". Reading the last character needs non-empty text, which
                // holds because Next is enabled only when the trimmed path exists as a directory.
                string StringToGuard = uteFolderFrom.Text.Trim();

                if(StringToGuard[StringToGuard.Length-1] != '\\')
                {
                    StringToGuard += "\\";
                }
                StringToGuard += "*";

                if(StringToGuard.Length != 0)
                {
                    // Create rule.
                    FileSureInterface.IFileSureRule NewRule = m_iService.CreateRule() ;

                    NewRule.RedirectTo = uteFolderTo.Text.Trim();
                    NewRule.RuleName = m_ruleName ;
                    NewRule.ResponseType = 16;
                    NewRule.Operations = 259;
                    NewRule.DriveType = 2;
                    NewRule.IsFilteringAuditStorms = false;
                    NewRule.IsApplyingToFiles = true;
                    NewRule.IsApplyingToFolders = false;
                    NewRule.Active = true;
                    NewRule.RuleLocation = 1;

                    // The rule gets exactly one file-name filter, the folder wildcard built above.
                    NewRule.AddFileNameFilter(StringToGuard, true);

                    foreach(string sItem in lbUsers.SelectedItems)
                    {
                        NewRule.AddUserFilter("*\\" + sItem, true);
                    }

                    // The id is read before CommitRule so the caller can look it up after the
                    // dialog returns OK.
                    m_ruleID = NewRule.NearlyUniqueId;

                    m_iService.CommitRule(NewRule.NearlyUniqueId) ;
                }

                DialogResult = DialogResult.OK ;
                Close() ;
            }
        }

        private void HandleGreyItems()
        {
            using (Utility.RALRAREXLog.Log.InfoCall())
            {
                // Both trimmed paths must exist as directories; because this runs on every text
                // change, a half-typed path disables Next until it names a real folder.
                bool bFoldersOK = true;

                if (Directory.Exists(uteFolderFrom.Text.Trim()) == false) bFoldersOK = false;
                if (Directory.Exists(uteFolderTo.Text.Trim()) == false) bFoldersOK = false;

                if (bFoldersOK == true)
                    wizardPage1.NextButtonEnabled = DevComponents.DotNetBar.eWizardButtonState.True;
                else
                    wizardPage1.NextButtonEnabled = DevComponents.DotNetBar.eWizardButtonState.False;

                // Finish is enabled only with at least one user selected; the list raises Click on
                // selection changes, which re-runs this check.
                if (lbUsers.SelectedItem != null && lbUsers.SelectedItems.Count > 0)
                    wizardPage2.FinishButtonEnabled = DevComponents.DotNetBar.eWizardButtonState.True;
                else
                    wizardPage2.FinishButtonEnabled = DevComponents.DotNetBar.eWizardButtonState.False;
            }
        }

        private void bnBrowseForFolderFrom_Click(System.Object sender, System.EventArgs e)
        {
            using (Utility.RALRAREXLog.Log.InfoCall())
            {
                // The wait cursor covers only creating the browser and is reset before ShowDialog;
                // the browser starts at the current text, and cancelling leaves the text as it
                // was.
                this.Cursor = Cursors.WaitCursor ;
                FolderBrowserDialog BrowseFolderDialog = new FolderBrowserDialog() ;

                BrowseFolderDialog.Description = "Select the folder containing the files you wish to protect." ;
                BrowseFolderDialog.SelectedPath = uteFolderFrom.Text ;
                this.Cursor = Cursors.Default ;

                if (BrowseFolderDialog.ShowDialog() == DialogResult.OK)
                {
                    uteFolderFrom.Text = BrowseFolderDialog.SelectedPath ;
                }
            }
        }

        private void bnBrowseForFolderTo_Click(System.Object sender, System.EventArgs e)
        {
            using (Utility.RALRAREXLog.Log.InfoCall())
            {
                // Same flow as the source browser, writing the chosen path into the destination
                // box.
                this.Cursor = Cursors.WaitCursor ;
                FolderBrowserDialog BrowseFolderDialog = new FolderBrowserDialog() ;

                BrowseFolderDialog.Description = "Select the folder containing the files you wish to protect." ;
                BrowseFolderDialog.SelectedPath = uteFolderTo.Text ;
                this.Cursor = Cursors.Default ;

                if (BrowseFolderDialog.ShowDialog() == DialogResult.OK)
                {
                    uteFolderTo.Text = BrowseFolderDialog.SelectedPath ;
                }
            }
        }

        /// <summary>
        /// Leaves e.Cancel unset; AllDone closes the form itself after committing.
        /// </summary>
        private void wizard1_FinishButtonClick(object sender, CancelEventArgs e)
        {
            using (Utility.RALRAREXLog.Log.InfoCall())
            {
                AllDone() ;
            }
        }
        private void LoadGroupMembershipIntoListbox()
        {
            using (Utility.RALRAREXLog.Log.InfoCall())
            {
                m_userNames = new List<string>() ;
                // The service writes the membership dump to a fresh temp file, which is then read
                // line by line.
                string sTempFile = Path.GetTempFileName() ;

                m_iService.DumpGroupMembership(sTempFile) ;

                StreamReader sr = new StreamReader(sTempFile) ;

                while (sr.Peek() >= 0)
                {
                    string StringFromFile = sr.ReadLine() ;

                    // Substring(9) drops the nine characters of "UserName:", so a line
                    // "UserName:user1" yields "user1"; names whose last character is '$' are
                    // skipped and the rest are trimmed.
                    if(StringFromFile.Contains("UserName:"))
                    {
                        string USGroupUsername = StringFromFile.Substring(9) ;

                        if(USGroupUsername[USGroupUsername.Length-1] != '$')
                        {
                            m_userNames.Add(USGroupUsername.Trim()) ;
                        }
                    }
                }

                // The reader is closed before the delete so the file is no longer held open.
                sr.Close() ;
                File.Delete(sTempFile) ;

                // Clearing first keeps retries from piling up duplicates; the list is Sorted, so
                // names appear alphabetically whatever the file order.
                lbUsers.Items.Clear();

                foreach(string sItem in m_userNames)
                {
                    lbUsers.Items.Add(sItem);
                }
            }
        }
        private void wizard1_Load(object sender, EventArgs e)
        {
            using (Utility.RALRAREXLog.Log.InfoCall())
            {
                // Repeats the load until users are found; each OK from the credentials dialog
                // triggers another dump, while any other result closes this form with Cancel and
                // leaves the loop.
                do
                {
                    LoadGroupMembershipIntoListbox();

                    if (m_userNames.Count == 0)
                    {
                        MessageBox.Show("No users have been found. Please verify the domain information.", "Domain Credentials");
                        this.Cursor = Cursors.WaitCursor;
                        FileSureCSharp.Generic_Dialogs.NetworkCrediDlg NCDlg =
                            new FileSureCSharp.Generic_Dialogs.NetworkCrediDlg(m_iService);
                        this.Cursor = Cursors.Default;

                        if (NCDlg.ShowDialog() != DialogResult.OK)
                        {
                            DialogResult = DialogResult.Cancel;
                            Close();
                            break;
                        }
                    }
                    else
                    {
                        break;
                    }

                } while (true);

                // Sets the starting button states: the folder boxes start empty, so Next is
                // disabled until both folders exist.
                HandleGreyItems();
            }
        }

        /// <summary>
        /// Re-checks the Next button state whenever the source path text changes.
        /// </summary>
        private void uteFolderFrom_ValueChanged(object sender, EventArgs e)
        {
            HandleGreyItems();
        }

        /// <summary>
        /// Re-checks the Next button state whenever the destination path text changes.
        /// </summary>
        private void uteFolderTo_ValueChanged(object sender, EventArgs e)
        {
            HandleGreyItems();
        }

        /// <summary>
        /// Re-checks the Finish button state after the user clicks in the list.
        /// </summary>
        private void lbUsers_Click(object sender, EventArgs e)
        {
            HandleGreyItems();
        }
    }
}
