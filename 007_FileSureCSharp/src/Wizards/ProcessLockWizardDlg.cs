/*
 * Collects a protected folder pattern, a set of allowed programs and a set of exempt users through
 * a three-page wizard, then turns them into three monitoring rules on the service passed to the
 * constructor. When the wizard loads, it fills the user list from a group-membership dump written
 * by the service to a temp file. Text changes, focus leaving and list clicks all funnel into
 * HandleGreyItems to reset the Next and Finish button states. The Finish button runs AllDone,
 * which normalizes the folder pattern, creates and commits the three rules in order, and closes
 * the dialog with an OK result.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Text;
using System.Windows.Forms;
using FileSureInterface;
using Infragistics.Shared;
using Infragistics.Win;
using Infragistics.Win.UltraWinEditors;
using TracerX;
using Utility;
using static Utility.RALRAREXLog;

namespace FileSureCSharp.Wizards
{
    /// <summary>
    /// Modal wizard dialog; the caller reads DialogResult and m_ruleID after it closes.
    /// </summary>
    public class ProcessLockWizardDlg : Form
    {
        private Infragistics.Win.Misc.UltraLabel lblUsersTitle;
        private Infragistics.Win.Misc.UltraLabel ultraLabel4;
        /// <summary>
        /// Exclusion pattern added as a non-matching file filter on the first rule only; seeded on
        /// load with an AppData wildcard.
        /// </summary>
        internal UltraTextEditor uteExcludes;
        internal Infragistics.Win.Misc.UltraButton bnBrowseForFolderFrom;
        internal UltraTextEditor uteFolderFrom;
        /// <summary>
        /// Starts as the constructor argument but is overwritten in AllDone with the normalized
        /// folder pattern, which then prefixes every rule name.
        /// </summary>
        private string m_ruleName;
        /// <summary>
        /// Id of the first of the three committed rules; stays at its default of 0 when the folder
        /// box is empty and no rules are made.
        /// </summary>
        public ulong m_ruleID;
        private IFileSureService m_iService;
        /// <summary>
        /// Filled only by LoadGroupMembershipIntoListbox; its count, not the list selection, drives
        /// the Finish button state.
        /// </summary>
        private List<string> m_userNames;
        private Infragistics.Win.Misc.UltraLabel ultraLabel2;
        private Infragistics.Win.Misc.UltraLabel ultraLabel1;
        private DevComponents.DotNetBar.WizardPage wizardPage1;
        private DevComponents.DotNetBar.Wizard wizard1;
        private DevComponents.DotNetBar.WizardPage wizardPage2;
        private Infragistics.Win.Misc.UltraLabel ultraLabel3;
        private UltraCheckEditor uceVisio;
        private UltraCheckEditor ucePowerpoint;
        private UltraCheckEditor uceWord;
        private UltraCheckEditor uceNotepad;
        private UltraCheckEditor uceExcel;
        private UltraCheckEditor uceAcrobat;
        private UltraTextEditor uteAdditionalFilters;
        private System.ComponentModel.IContainer components;
        private DevComponents.DotNetBar.WizardPage wizardPage3;
        private System.Windows.Forms.ListBox lbUsers;
        private Infragistics.Win.Misc.UltraLabel ultraLabel5;

        /// <summary>
        /// Only stores the service and name; the user list and button states are set up later in
        /// wizard1_Load.
        /// </summary>
        public ProcessLockWizardDlg(IFileSureService iService, string ruleName)
        {
            using (Log.InfoCall())
            {
                InitializeComponent();
                m_iService = iService;
                m_ruleName = ruleName;
                m_userNames = new List<string>();
            }
        }

        /// <summary>
        /// Runs on Finish; every rule gets the same folder filter and the same user filters, so the
        /// selected users are exempt from all three rules.
        /// </summary>
        private void AllDone()
        {
            using (Log.InfoCall())
            {
                string folderFrom = uteFolderFrom.Text.Trim();

                // A pattern that already has a wildcard is used as typed; otherwise one is
                // appended, e.g. \\srv\share becomes \\srv\share\* and \\srv\share\ also becomes
                // \\srv\share\* without a doubled separator.
                if (folderFrom.Length > 0 && ! folderFrom.Contains("*"))
                {
                    if (folderFrom[ folderFrom.Length - 1 ] != '\\')
                    {
                        folderFrom += "\\";
                    }

                    folderFrom += "*";
                }

                // With an empty folder box no rules are created, yet the dialog still closes with
                // OK.
                if (folderFrom.Length > 0)
                {
                    // Add File Rules
                    m_ruleName = folderFrom;

                    // Each rule follows the same cycle: CreateRule, configure it, then CommitRule
                    // by its id before the next CreateRule reuses the local variable.
                    IFileSureRule rule = m_iService.CreateRule();

                    rule.AddFileNameFilter( folderFrom, true );
                    rule.AddFileNameFilter( uteExcludes.Text.Trim(), false );
                    rule.RuleName = m_ruleName + " Pt 1";
                    rule.ResponseType = 34;
                    rule.Operations  = 551;
                    rule.DriveType   = 8;
                    rule.IsFilteringAuditStorms = false;
                    rule.IsApplyingToFiles  = true;
                    rule.IsApplyingToFolders  = false;
                    rule.Active = true;
                    rule.RuleLocation = 2;

                    // Add user filter stuff
                    rule.AddUserFilter( "*", true );
                    foreach (string s in lbUsers.SelectedItems)
                    {
                        rule.AddUserFilter( "*\\" + s, false );
                    }

                    // The id is captured before commit and only for this first rule; the later
                    // rules' ids are not kept.
                    m_ruleID = rule.NearlyUniqueId;
                    m_iService.CommitRule( rule.NearlyUniqueId );

                    // The second rule holds the program filters, so only it differs by the checked
                    // boxes and the extra text.
                    rule = m_iService.CreateRule();

                    rule.AddFileNameFilter( folderFrom, true );
                    rule.RuleName = m_ruleName + " Pt 2";
                    rule.ResponseType = 2;
                    rule.Operations = 679;
                    rule.DriveType   = 8;
                    rule.IsFilteringAuditStorms = false;
                    rule.IsApplyingToFiles  = true;
                    rule.IsApplyingToFolders  = false;
                    rule.Active = true;
                    rule.RuleLocation = 2;

                    // Add user filter stuff
                    rule.AddUserFilter( "*", true );
                    foreach (string s in lbUsers.SelectedItems)
                    {
                        rule.AddUserFilter( "*\\" + s, false );
                    }

                    // Each checked box adds one fixed executable pattern as an exclusion;
                    // unchecked boxes add nothing.
                    if (uceAcrobat.Checked)
                    {
                        rule.AddProgramNameFilter( @"*\acrord32.exe", false);
                    }

                    if (uceExcel.Checked)
                    {
                        rule.AddProgramNameFilter( @"*\excel.exe", false);
                    }

                    if (uceNotepad.Checked)
                    {
                        rule.AddProgramNameFilter( @"*\notepad.exe", false);
                    }

                    if (ucePowerpoint.Checked)
                    {
                        rule.AddProgramNameFilter( @"*\powerpnt.exe", false);
                    }

                    if (uceVisio.Checked)
                    {
                        rule.AddProgramNameFilter( @"*\visio.exe", false);
                    }

                    if (uceWord.Checked)
                    {
                        rule.AddProgramNameFilter( @"*\winword.exe", false);
                    }
                    
                    // The whole trimmed text goes in as one filter string, so semicolon-separated
                    // entries are not split here.
                    if (!string.IsNullOrEmpty(uteAdditionalFilters.Text.Trim()))
                    {
                        rule.AddProgramNameFilter( uteAdditionalFilters.Text.Trim(), false );
                    }

                    m_iService.CommitRule( rule.NearlyUniqueId );

                    rule = m_iService.CreateRule();

                    rule.AddFileNameFilter( folderFrom, true );
                    rule.RuleName = m_ruleName + " Pt 3";
                    // Unlike the first two rules, the response type here comes from the named enum
                    // value rather than a literal.
                    rule.ResponseType = (uint)RuleResponseType.RULE_LOG_EVENT;
                    rule.Operations = 952;
                    rule.DriveType   = 8;
                    rule.IsFilteringAuditStorms = false;
                    rule.IsApplyingToFiles  = true;
                    rule.IsApplyingToFolders  = false;
                    rule.Active = true;
                    rule.RuleLocation = 2;

                    // Add user filter stuff
                    rule.AddUserFilter( "*", true );
                    foreach (string s in lbUsers.SelectedItems)
                    {
                        rule.AddUserFilter( "*\\" + s, false );
                    }

                    m_iService.CommitRule( rule.NearlyUniqueId );
                }

                // Setting DialogResult before Close lets a ShowDialog caller see OK.
                DialogResult = DialogResult.OK;
                Close();
            }
        }

        /// <summary>
        /// Recomputes button states from current input; called from load and from every input event
        /// handler.
        /// </summary>
        private void HandleGreyItems()
        {
            using (Log.InfoCall())
            {
                // An empty folder box forces Next on, while a non-empty one hands the state back
                // to the wizard's own logic.
                if (string.IsNullOrEmpty(uteFolderFrom.Text.Trim()))
                {
                    wizardPage1.NextButtonEnabled = DevComponents.DotNetBar.eWizardButtonState.True;
                }
                else
                {
                    wizardPage1.NextButtonEnabled = DevComponents.DotNetBar.eWizardButtonState.Auto;
                }

                // Reads the loaded name list, not the selection, so Finish is forced on whenever
                // any user was loaded.
                if (m_userNames.Count == 0)
                {
                    wizardPage2.FinishButtonEnabled = DevComponents.DotNetBar.eWizardButtonState.Auto;
                }
                else
                {
                    wizardPage2.FinishButtonEnabled = DevComponents.DotNetBar.eWizardButtonState.True;
                }
            }
        }

        /// <summary>
        /// Opens a folder picker rooted at the network view, starting at the typed path or at this
        /// machine's UNC root when the box is empty.
        /// </summary>
        private void bnBrowseForFolderFrom_Click(object sender, System.EventArgs e)
        {
            using (Log.InfoCall())
            {
                this.Cursor = Cursors.WaitCursor;

                FolderBrowserDialog folderBrowserDialog = new FolderBrowserDialog();

                folderBrowserDialog.ShowNewFolderButton = false;
                folderBrowserDialog.Description = "Select the share/folder containing the files you wish to vault.";
                RootSetter.SetRootFolder( folderBrowserDialog, RootSetter.CsIdl.CSIDL_NETWORK );

                if (string.IsNullOrEmpty(uteFolderFrom.Text))
                {
                    folderBrowserDialog.SelectedPath = @"\\" + Environment.MachineName;
                }
                else
                {
                    folderBrowserDialog.SelectedPath = uteFolderFrom.Text;
                }

                // Cursor is restored before the modal picker opens so the wait cursor is not shown
                // while the user browses.
                this.Cursor = Cursors.Default;

                if (folderBrowserDialog.ShowDialog() == DialogResult.OK)
                {
                    uteFolderFrom.Text = folderBrowserDialog.SelectedPath;
                }
            }
        }

        /// <summary>
        /// Picks a local folder for the exclusion box, starting from its current text.
        /// </summary>
        private void bnBrowseForFolderTo_Click(object sender, System.EventArgs e)
        {
            using (Log.InfoCall())
            {
                this.Cursor = Cursors.WaitCursor;

                FolderBrowserDialog folderBrowserDialog = new FolderBrowserDialog();

                folderBrowserDialog.Description = "Select the folder containing the files you wish to protect.";
                folderBrowserDialog.SelectedPath = uteExcludes.Text;

                this.Cursor = Cursors.Default;

                if (folderBrowserDialog.ShowDialog() == DialogResult.OK)
                {
                    uteExcludes.Text = folderBrowserDialog.SelectedPath;
                }
            }
        }

        private void wizard1_FinishButtonClick(object sender, System.ComponentModel.CancelEventArgs e)
        {
            using (Log.InfoCall())
            {
                AllDone();
            }
        }

        /// <summary>
        /// The service writes membership to a temp file that is read line by line and deleted
        /// afterwards.
        /// </summary>
        private void LoadGroupMembershipIntoListbox()
        {
            using ( Log.InfoCall() )
            {
                string tempFile = System.IO.Path.GetTempFileName();
                m_iService.DumpGroupMembership( tempFile );

                System.IO.StreamReader sr = new System.IO.StreamReader( tempFile );

                while (sr.Peek() >= 0)
                {
                    string s = sr.ReadLine();
                    // Substring(9) drops the nine characters of the prefix, so UserName: alice
                    // yields alice after Trim.
                    if (s.Contains("UserName:"))
                    {
                        string name = s.Substring(9);
                        
                        // Names ending in a dollar sign are skipped.
                        if (name[name.Length-1] != '$')
                        {
                            m_userNames.Add(name.Trim());
                        }
                    }
                }

                sr.Close();

                System.IO.File.Delete( tempFile );

                // Clearing first keeps the list box in step with m_userNames; the Sorted setting
                // orders the display.
                lbUsers.Items.Clear();

                foreach (string s2 in m_userNames)
                {
                    lbUsers.Items.Add( s2 );
                }
            }
        }

        /// <summary>
        /// Order matters: the user list must load before HandleGreyItems, which reads its count.
        /// </summary>
        private void wizard1_Load(object sender, System.EventArgs e)
        {
            using (Log.InfoCall())
            {
                this.uteExcludes.Text = @"*\AppData\*";

                LoadGroupMembershipIntoListbox();
                HandleGreyItems();
            }
        }

        private void uteFolderFrom_ValueChanged(object sender, System.EventArgs e)
        {
            HandleGreyItems();
        }

        /// <summary>
        /// Despite its name, this handler is wired to the exclusion box's ValueChanged event.
        /// </summary>
        private void uteFolderTo_ValueChanged(object sender, System.EventArgs e)
        {
            HandleGreyItems();
        }

        private void lbUsers_Click(object sender, EventArgs e)
        {
            HandleGreyItems();
        }

        private void uteFolderFrom_Leave(object sender, EventArgs e)
        {
            HandleGreyItems();
        }

        private void uteFolderFrom_ValueChanged_1(object sender, EventArgs e)
        {
            HandleGreyItems();
        }

        #region Windows Form Designer generated code
        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // Managed components are released only on explicit disposal, not from a finalizer.
            if (disposing)
            {
                if (components != null)
                {
                    components.Dispose();
                }
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(ProcessLockWizardDlg));
            this.wizard1 = new DevComponents.DotNetBar.Wizard();
            this.wizardPage1 = new DevComponents.DotNetBar.WizardPage();
            this.ultraLabel4 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel2 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel1 = new Infragistics.Win.Misc.UltraLabel();
            this.uteExcludes = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.bnBrowseForFolderFrom = new Infragistics.Win.Misc.UltraButton();
            this.uteFolderFrom = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.wizardPage2 = new DevComponents.DotNetBar.WizardPage();
            this.wizardPage3 = new DevComponents.DotNetBar.WizardPage();
            this.lbUsers = new System.Windows.Forms.ListBox();
            this.lblUsersTitle = new Infragistics.Win.Misc.UltraLabel();
            this.uceAcrobat = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.uceExcel = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.uceNotepad = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.uceWord = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.ucePowerpoint = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.uceVisio = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.ultraLabel3 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel5 = new Infragistics.Win.Misc.UltraLabel();
            this.uteAdditionalFilters = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.wizard1.SuspendLayout();
            this.wizardPage1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.uteExcludes)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.uteFolderFrom)).BeginInit();
            this.wizardPage2.SuspendLayout();
            this.wizardPage3.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.uceAcrobat)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.uceExcel)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.uceNotepad)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.uceWord)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ucePowerpoint)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.uceVisio)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.uteAdditionalFilters)).BeginInit();
            this.SuspendLayout();
            // wizard1
            this.wizard1.Cursor = System.Windows.Forms.Cursors.Default;
            this.wizard1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.wizard1.FinishButtonTabIndex = 3;
            this.wizard1.FooterStyle.BackColor = System.Drawing.SystemColors.Control;
            this.wizard1.FooterStyle.BackColorGradientAngle = 90;
            this.wizard1.FooterStyle.BorderBottomWidth = 1;
            this.wizard1.FooterStyle.BorderColor = System.Drawing.SystemColors.Control;
            this.wizard1.FooterStyle.BorderLeftWidth = 1;
            this.wizard1.FooterStyle.BorderRightWidth = 1;
            this.wizard1.FooterStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.wizard1.FooterStyle.BorderTopColor = System.Drawing.SystemColors.Control;
            this.wizard1.FooterStyle.BorderTopWidth = 1;
            this.wizard1.FooterStyle.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center;
            this.wizard1.FooterStyle.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarText;
            this.wizard1.HeaderImage = ((System.Drawing.Image)(resources.GetObject("wizard1.HeaderImage")));
            this.wizard1.HeaderImageSize = new System.Drawing.Size(48, 48);
            this.wizard1.HeaderStyle.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
            this.wizard1.HeaderStyle.BackColorGradientAngle = 90;
            this.wizard1.HeaderStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.wizard1.HeaderStyle.BorderBottomWidth = 1;
            this.wizard1.HeaderStyle.BorderColor = System.Drawing.SystemColors.Control;
            this.wizard1.HeaderStyle.BorderLeftWidth = 1;
            this.wizard1.HeaderStyle.BorderRightWidth = 1;
            this.wizard1.HeaderStyle.BorderTopWidth = 1;
            this.wizard1.HeaderStyle.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center;
            this.wizard1.HeaderStyle.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarText;
            this.wizard1.HelpButtonVisible = false;
            this.wizard1.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY";
            this.wizard1.Location = new System.Drawing.Point(0, 0);
            this.wizard1.Name = "wizard1";
            this.wizard1.Size = new System.Drawing.Size(545, 295);
            this.wizard1.TabIndex = 0;
            this.wizard1.WizardPages.AddRange(new DevComponents.DotNetBar.WizardPage[] {
            this.wizardPage1,
            this.wizardPage2,
            this.wizardPage3});
            this.wizard1.FinishButtonClick += new System.ComponentModel.CancelEventHandler(this.wizard1_FinishButtonClick);
            this.wizard1.Load += new System.EventHandler(this.wizard1_Load);
            // wizardPage1
            this.wizardPage1.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
            | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right)));
            this.wizardPage1.AntiAlias = false;
            this.wizardPage1.Controls.Add(this.ultraLabel4);
            this.wizardPage1.Controls.Add(this.ultraLabel2);
            this.wizardPage1.Controls.Add(this.ultraLabel1);
            this.wizardPage1.Controls.Add(this.uteExcludes);
            this.wizardPage1.Controls.Add(this.bnBrowseForFolderFrom);
            this.wizardPage1.Controls.Add(this.uteFolderFrom);
            this.wizardPage1.Location = new System.Drawing.Point(7, 72);
            this.wizardPage1.Name = "wizardPage1";
            this.wizardPage1.PageDescription = "FileSure’s Data Vault is the most advanced data loss prevention technology in the" +
                " world.  This wizard will guide you through setting up a Data Vault.";
            this.wizardPage1.PageTitle = "Vault Location";
            this.wizardPage1.Size = new System.Drawing.Size(531, 165);
            this.wizardPage1.TabIndex = 0;
            // ultraLabel4
            this.ultraLabel4.Location = new System.Drawing.Point(10, 108);
            this.ultraLabel4.Name = "ultraLabel4";
            this.ultraLabel4.Size = new System.Drawing.Size(419, 41);
            this.ultraLabel4.TabIndex = 14;
            this.ultraLabel4.Text = resources.GetString("ultraLabel4.Text");
            // ultraLabel2
            this.ultraLabel2.AutoSize = true;
            this.ultraLabel2.Location = new System.Drawing.Point(5, 65);
            this.ultraLabel2.Name = "ultraLabel2";
            this.ultraLabel2.Size = new System.Drawing.Size(95, 14);
            this.ultraLabel2.TabIndex = 13;
            this.ultraLabel2.Text = "Temporary folder*";
            // ultraLabel1
            this.ultraLabel1.AutoSize = true;
            this.ultraLabel1.Location = new System.Drawing.Point(5, 15);
            this.ultraLabel1.Name = "ultraLabel1";
            this.ultraLabel1.Size = new System.Drawing.Size(100, 14);
            this.ultraLabel1.TabIndex = 12;
            this.ultraLabel1.Text = "Data vault location:";
            // uteExcludes
            this.uteExcludes.Location = new System.Drawing.Point(5, 81);
            this.uteExcludes.Name = "uteExcludes";
            this.uteExcludes.Size = new System.Drawing.Size(424, 21);
            this.uteExcludes.TabIndex = 2;
            this.uteExcludes.ValueChanged += new System.EventHandler(this.uteFolderTo_ValueChanged);
            // bnBrowseForFolderFrom
            this.bnBrowseForFolderFrom.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista;
            this.bnBrowseForFolderFrom.Location = new System.Drawing.Point(435, 31);
            this.bnBrowseForFolderFrom.Name = "bnBrowseForFolderFrom";
            this.bnBrowseForFolderFrom.Size = new System.Drawing.Size(93, 23);
            this.bnBrowseForFolderFrom.TabIndex = 1;
            this.bnBrowseForFolderFrom.Text = "Browse";
            this.bnBrowseForFolderFrom.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.bnBrowseForFolderFrom.Click += new System.EventHandler(this.bnBrowseForFolderFrom_Click);
            // uteFolderFrom
            this.uteFolderFrom.Location = new System.Drawing.Point(5, 32);
            this.uteFolderFrom.Name = "uteFolderFrom";
            this.uteFolderFrom.Size = new System.Drawing.Size(424, 21);
            this.uteFolderFrom.TabIndex = 0;
            this.uteFolderFrom.ValueChanged += new System.EventHandler(this.uteFolderFrom_ValueChanged_1);
            this.uteFolderFrom.Leave += new System.EventHandler(this.uteFolderFrom_Leave);
            // wizardPage2
            this.wizardPage2.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
            | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right)));
            this.wizardPage2.AntiAlias = false;
            this.wizardPage2.Controls.Add(this.ultraLabel5);
            this.wizardPage2.Controls.Add(this.uteAdditionalFilters);
            this.wizardPage2.Controls.Add(this.ultraLabel3);
            this.wizardPage2.Controls.Add(this.uceVisio);
            this.wizardPage2.Controls.Add(this.ucePowerpoint);
            this.wizardPage2.Controls.Add(this.uceWord);
            this.wizardPage2.Controls.Add(this.uceNotepad);
            this.wizardPage2.Controls.Add(this.uceExcel);
            this.wizardPage2.Controls.Add(this.uceAcrobat);
            this.wizardPage2.Location = new System.Drawing.Point(7, 72);
            this.wizardPage2.Name = "wizardPage2";
            this.wizardPage2.PageDescription = "What programs will be allowed access to the Vault?  FileSure will block access to" +
                " programs not listed.  You can change the allowed programs by editing the rule.";
            this.wizardPage2.PageTitle = "Programs using the Vault";
            this.wizardPage2.Size = new System.Drawing.Size(531, 165);
            this.wizardPage2.TabIndex = 0;
            // wizardPage3
            this.wizardPage3.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
            | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right)));
            this.wizardPage3.AntiAlias = false;
            this.wizardPage3.Controls.Add(this.lbUsers);
            this.wizardPage3.Controls.Add(this.lblUsersTitle);
            this.wizardPage3.Location = new System.Drawing.Point(7, 72);
            this.wizardPage3.Name = "wizardPage3";
            this.wizardPage3.PageDescription = "Select any users who will be allow unrestricted access to the Vault.";
            this.wizardPage3.PageTitle = "Select users to exclude";
            this.wizardPage3.Size = new System.Drawing.Size(531, 165);
            this.wizardPage3.TabIndex = 8;
            // lbUsers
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
            // lblUsersTitle
            this.lblUsersTitle.AutoSize = true;
            this.lblUsersTitle.Location = new System.Drawing.Point(15, 3);
            this.lblUsersTitle.Name = "lblUsersTitle";
            this.lblUsersTitle.Size = new System.Drawing.Size(336, 14);
            this.lblUsersTitle.TabIndex = 2;
            this.lblUsersTitle.Text = "Select the users that are allowed un-restricted access to the Vault.";
            // uceAcrobat
            this.uceAcrobat.Location = new System.Drawing.Point(65, 16);
            this.uceAcrobat.Name = "uceAcrobat";
            this.uceAcrobat.Size = new System.Drawing.Size(120, 20);
            this.uceAcrobat.TabIndex = 0;
            this.uceAcrobat.Text = "Adobe Acrobat";
            // uceExcel
            this.uceExcel.Location = new System.Drawing.Point(199, 16);
            this.uceExcel.Name = "uceExcel";
            this.uceExcel.Size = new System.Drawing.Size(120, 20);
            this.uceExcel.TabIndex = 1;
            this.uceExcel.Text = "Microsoft Excel";
            // uceNotepad
            this.uceNotepad.Location = new System.Drawing.Point(332, 38);
            this.uceNotepad.Name = "uceNotepad";
            this.uceNotepad.Size = new System.Drawing.Size(120, 20);
            this.uceNotepad.TabIndex = 5;
            this.uceNotepad.Text = "Notepad";
            // uceWord
            this.uceWord.Location = new System.Drawing.Point(199, 38);
            this.uceWord.Name = "uceWord";
            this.uceWord.Size = new System.Drawing.Size(120, 20);
            this.uceWord.TabIndex = 4;
            this.uceWord.Text = "Microsoft Word";
            // ucePowerpoint
            this.ucePowerpoint.Location = new System.Drawing.Point(332, 16);
            this.ucePowerpoint.Name = "ucePowerpoint";
            this.ucePowerpoint.Size = new System.Drawing.Size(133, 20);
            this.ucePowerpoint.TabIndex = 2;
            this.ucePowerpoint.Text = "Microsoft Powerpoint";
            // uceVisio
            this.uceVisio.Location = new System.Drawing.Point(65, 38);
            this.uceVisio.Name = "uceVisio";
            this.uceVisio.Size = new System.Drawing.Size(120, 20);
            this.uceVisio.TabIndex = 3;
            this.uceVisio.Text = "Microsoft Visio";
            // ultraLabel3
            this.ultraLabel3.AutoSize = true;
            this.ultraLabel3.Location = new System.Drawing.Point(36, 67);
            this.ultraLabel3.Name = "ultraLabel3";
            this.ultraLabel3.Size = new System.Drawing.Size(302, 14);
            this.ultraLabel3.TabIndex = 6;
            this.ultraLabel3.Text = "Additional process filters (separate filters with a semicolon):";
            // ultraLabel5
            this.ultraLabel5.AutoSize = true;
            this.ultraLabel5.Location = new System.Drawing.Point(36, 0);
            this.ultraLabel5.Name = "ultraLabel5";
            this.ultraLabel5.Size = new System.Drawing.Size(137, 14);
            this.ultraLabel5.TabIndex = 7;
            this.ultraLabel5.Text = "Commonly used programs";
            // uteAdditionalFilters
            this.uteAdditionalFilters.Location = new System.Drawing.Point(65, 86);
            this.uteAdditionalFilters.Multiline = true;
            this.uteAdditionalFilters.Name = "uteAdditionalFilters";
            this.uteAdditionalFilters.Size = new System.Drawing.Size(400, 77);
            this.uteAdditionalFilters.TabIndex = 6;
            // ProcessLockWizardDlg
            this.AutoScaleDimensions = new System.Drawing.SizeF(6.0F, 13.0F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(545, 295);
            this.Controls.Add(this.wizard1);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "ProcessLockWizardDlg";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "Data Vault";
            this.wizard1.ResumeLayout(false);
            this.wizardPage1.ResumeLayout(false);
            this.wizardPage1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.uteExcludes)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.uteFolderFrom)).EndInit();
            this.wizardPage2.ResumeLayout(false);
            this.wizardPage2.PerformLayout();
            this.wizardPage3.ResumeLayout(false);
            this.wizardPage3.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.uceAcrobat)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.uceExcel)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.uceNotepad)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.uceWord)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ucePowerpoint)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.uceVisio)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.uteAdditionalFilters)).EndInit();
            this.ResumeLayout(false);

        }
        #endregion
    }
}
