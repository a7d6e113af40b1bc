using System;
using System.Collections.Generic;
using System.Windows.Forms;

namespace FileSureCSharp.Report_dialogs
{
    public class EditJobDlg : System.Windows.Forms.Form
    {
        public EditJobDlg(ref FileSureCommon.FileSureJob j, FileSureInterface.IFileSureService iFileSureService)
        {
            using (Utility.RALRAREXLog.Log.InfoCall()) {

            m_bFormLoaded = false;
            m_job = j;
            m_iFileSureService = iFileSureService;

            InitializeComponent();
            m_reportsPath = FileSureCommon.FileSureConfiguration.GetReportsPath();
            if (m_reportsPath.Length > 0) LoadReportsDropdown(true);
            else comboReports.Items.Clear();
            m_toolTip = "User name filters limit the report to only apply to certain users.\n\nFilters are formatted as DOS-styled wildcards (? and *).  \n A filter of hou* will return match houjonesr and houbrownk, etc. \n\n Left click for a more detailed explanation.";

            } // using.
        }

        private void LoadReportsDropdown(bool forceLoad)
        {
            using (Utility.RALRAREXLog.Log.InfoCall())
            {
                m_reportConfigs = new List<Utility.ReportConfig>();
                m_reportConfigs = Utility.ReportsSupport.RefreshReports(m_reportsPath);

                comboReports.Items.Clear();
                foreach (Utility.ReportConfig config in m_reportConfigs) {
                    comboReports.Items.Add(config);
                }
            }
        }

        private void EditJobDlg_Load(object sender, EventArgs e)
        {
            using (Utility.RALRAREXLog.Log.InfoCall()) {
                comboQuickRange.Items.Clear();
                comboQuickRange.Items.Add(new Utility.IntString((int)Utility.ReportDateRange.PreviousHour, "Previous hour"));
                comboQuickRange.Items.Add(new Utility.IntString((int)Utility.ReportDateRange.PreviousDay, "Previous day"));
                comboQuickRange.Items.Add(new Utility.IntString((int)Utility.ReportDateRange.Previous7Days, "Previous 7 days"));
                comboQuickRange.Items.Add(new Utility.IntString((int)Utility.ReportDateRange.Previous30Days, "Previous 30 days"));
                comboQuickRange.Items.Add(new Utility.IntString((int)Utility.ReportDateRange.SinceBOD, "Since beginning of day"));
                comboQuickRange.Items.Add(new Utility.IntString((int)Utility.ReportDateRange.SinceBOW, "Since beginning of week"));
                comboQuickRange.Items.Add(new Utility.IntString((int)Utility.ReportDateRange.SinceBOM, "Since beginning of month"));
                comboQuickRange.Items.Add(new Utility.IntString((int)Utility.ReportDateRange.SinceBOQ, "Since beginning of quarter"));
                comboQuickRange.Items.Add(new Utility.IntString((int)Utility.ReportDateRange.SinceBOY, "Since beginning of year"));
                comboQuickRange.SelectedItem = 0;

                PreviousCombo.Items.Clear();
                PreviousCombo.Items.Add(new Utility.IntString((int)Utility.PreviousType.Hours, "Hour(s)"));
                PreviousCombo.Items.Add(new Utility.IntString((int)Utility.PreviousType.Days, "Day(s)"));
                PreviousCombo.Items.Add(new Utility.IntString((int)Utility.PreviousType.Weeks, "Week(s)"));
                PreviousCombo.Items.Add(new Utility.IntString((int)Utility.PreviousType.Months, "Month(s)"));
                PreviousCombo.Items.Add(new Utility.IntString((int)Utility.PreviousType.Years, "Year(s)"));
                PreviousCombo.SelectedItem = 0;

                cllbMachines.Items.Clear();
                cllbMachines.Items.Add(System.Environment.MachineName);
                List<string> machines = FileSureCommon.FileSureConfiguration.EnumSlaveMachines();
                foreach (string machine in machines)
                {
                    cllbMachines.Items.Add(machine);
                }

                FromJobToForm();

                string domainName = "";
                string userName = "";
                string password = "";
                string securityDomain = "";
                int refreshRate = 0;
                bool dontLoadGroups = false;
                m_iFileSureService.GetLoginInformation(ref domainName, ref userName, ref password, ref refreshRate, ref dontLoadGroups, ref securityDomain);
                m_bHaveDomain = !string.IsNullOrEmpty(domainName.Trim());
                HandleGreyItems();

                m_bFormLoaded = true;
            }
        }

        private void FromJobToForm()
        {
            using (Utility.RALRAREXLog.Log.InfoCall()) {
                cbEnabled.Checked = m_job.m_bEnabled;
                cbDontSendIfEmpty.Checked = m_job.m_bIgnoreNoData;

                this.uteJobName.Text = m_job.m_jobName;
                bool found = false;
                foreach (Utility.ReportConfig config in m_reportConfigs)
                {
                    if (config.m_path == m_job.m_reportPath)
                    {
                        comboReports.SelectedItem = config;
                        found = true;
                        break;
                    }
                }
                if (!found && comboReports.Items.Count > 0)
                {
                    comboReports.SelectedIndex = 0;
                }

                Utility.WinFormFunctions.SelectIntString(this.comboQuickRange, (int)m_job.m_quickDateRange);
                Utility.WinFormFunctions.SelectIntString(this.PreviousCombo, (int)m_job.m_previousRangeType);
                PreviousNo.Text = m_job.m_previousAmount.ToString();

                switch (m_job.m_rangeType)
                {
                    case Utility.ReportDateRangeType.Quick:
                        rbQuick.Checked = true;
                        break;
                    case Utility.ReportDateRangeType.Previous:
                        rbPrevious.Checked = true;
                        break;
                    case Utility.ReportDateRangeType.Custom:
                        break;
                    default:
                        break;
                }

                if (m_job.m_machines.Count == 0) cbAllComputers.Checked = true;
                foreach(string machine in m_job.m_machines)
                {
                    int item = cllbMachines.Items.IndexOf(machine);
                    if (item > -1) cllbMachines.SetItemChecked(item, true);
                }

                string email = "";
                foreach (string str in m_job.m_emailList)
                {
                    if (email.Trim().Length == 0)
                        email = str;
                    else
                        email += "; " + str;
                }
                this.uteMailTo.Text = email;

                rbPDF.Checked = (m_job.m_reportType & Utility.ReportDataType.Pdf) > 0;
                rbExcel.Checked = (m_job.m_reportType & Utility.ReportDataType.Excel) > 0;
                rbXML.Checked = (m_job.m_reportType & Utility.ReportDataType.XML) > 0;
                rbCSV.Checked = (m_job.m_reportType & Utility.ReportDataType.CSV) > 0;
                rbHTML.Checked = (m_job.m_reportType & Utility.ReportDataType.HTML) > 0;

                cbMonday.Checked = (m_job.m_schedule & Utility.Days.Monday) > 0;
                cbTuesday.Checked = (m_job.m_schedule & Utility.Days.Tuesday) > 0;
                cbWednesday.Checked = (m_job.m_schedule & Utility.Days.Wednesday) > 0;
                cbThursday.Checked = (m_job.m_schedule & Utility.Days.Thursday) > 0;
                cbFriday.Checked = (m_job.m_schedule & Utility.Days.Friday) > 0;
                cbSaturday.Checked = (m_job.m_schedule & Utility.Days.Saturday) > 0;
                cbSunday.Checked = (m_job.m_schedule & Utility.Days.Sunday) > 0;

                uteUserNames.Text = m_job.m_userFilter;

                tbSaveToFolder.Text = m_job.m_outputFolder;
            }
        }

        private void FromFormToJob()
        {
            using (Utility.RALRAREXLog.Log.InfoCall())
            {
                m_job.m_bEnabled = cbEnabled.Checked;
                m_job.m_bIgnoreNoData = cbDontSendIfEmpty.Checked;
                m_job.m_jobName = this.uteJobName.Text.Trim();
                m_job.m_reportPath = ((Utility.ReportConfig)comboReports.SelectedItem).m_path;

                if (this.rbQuick.Checked)
                {
                    m_job.m_rangeType = Utility.ReportDateRangeType.Quick;
                    m_job.m_quickDateRange = (Utility.ReportDateRange)Utility.WinFormFunctions.SelectedIntString(this.comboQuickRange).m_iValue;
                }
                if (this.rbPrevious.Checked)
                {
                    m_job.m_rangeType = Utility.ReportDateRangeType.Previous;
                    m_job.m_previousRangeType = (Utility.PreviousType)Utility.WinFormFunctions.SelectedIntString(this.PreviousCombo).m_iValue;
                    m_job.m_previousAmount = Convert.ToInt32(PreviousNo.Text);
                }

                m_job.m_machines.Clear();
                if (!cbAllComputers.Checked)
                {
                    foreach (string machine in cllbMachines.CheckedItems)
                    {
                        m_job.m_machines.Add(machine);
                    }
                }

                m_job.m_emailList.Clear();
                string[] recipients = this.uteMailTo.Text.Trim().Split(new char[] { ';', ' ' });
                Utility.CaseLessList cllemail = new Utility.CaseLessList();
                foreach (string str in recipients)
                {
                    if (str.Trim().Length > 0) cllemail.AddString(str.Trim());
                }
                foreach(string str in cllemail)
                {
                    m_job.m_emailList.Add(str);
                }

                m_job.m_reportType = Utility.ReportDataType.None;
                if (rbPDF.Checked)
                    m_job.m_reportType |= Utility.ReportDataType.Pdf;
                if (rbExcel.Checked)
                    m_job.m_reportType |= Utility.ReportDataType.Excel;
                if (rbXML.Checked)
                    m_job.m_reportType |= Utility.ReportDataType.XML;
                if (rbCSV.Checked)
                    m_job.m_reportType |= Utility.ReportDataType.CSV;
                if (rbHTML.Checked)
                    m_job.m_reportType |= Utility.ReportDataType.HTML;

                m_job.m_schedule = Utility.Days.None;
                if (this.cbMonday.Checked)
                    m_job.m_schedule |= Utility.Days.Monday;
                if (this.cbTuesday.Checked)
                    m_job.m_schedule |= Utility.Days.Tuesday;
                if (this.cbWednesday.Checked)
                    m_job.m_schedule |= Utility.Days.Wednesday;
                if (this.cbThursday.Checked)
                    m_job.m_schedule |= Utility.Days.Thursday;
                if (this.cbFriday.Checked)
                    m_job.m_schedule |= Utility.Days.Friday;
                if (this.cbSaturday.Checked)
                    m_job.m_schedule |= Utility.Days.Saturday;
                if (this.cbSunday.Checked)
                    m_job.m_schedule |= Utility.Days.Sunday;

                m_job.m_userFilter = this.uteUserNames.Text.Trim();

                m_job.m_outputFolder = tbSaveToFolder.Text.Trim();

                Utility.ReportConfig config = null;
                foreach (Utility.ReportConfig c in m_reportConfigs)
                {
                    if (c.m_path == m_job.m_reportPath) config = c;
                }
                if (config.m_bAllowCustomization && string.IsNullOrEmpty(m_job.m_reportNameOverRide)) m_job.m_reportNameOverRide = config.m_name;
            }
        }

        private void comboReports_SelectedIndexChanged(object sender, EventArgs e)
        {
            using (Utility.RALRAREXLog.Log.InfoCall())
            {
                Utility.ReportConfig config = (Utility.ReportConfig)comboReports.SelectedItem;
                this.ulblDescription.Text = config.m_description;
                if (m_bFormLoaded) m_job.m_sqlOverRide = "";
                HandleGreyItems();
            }
        }

        private void HandleGreyItems()
        {
            Utility.ReportConfig config = (Utility.ReportConfig)comboReports.SelectedItem;
            if (config != null)
            {
                ubnCustomize.Visible = config.m_bAllowCustomization;
            }
            else {
                ubnCustomize.Visible = false;
            }

            this.ulbUserNameFilters.Enabled = m_job.m_sqlOverRide.Length == 0;
            this.uteUserNames.Enabled = m_job.m_sqlOverRide.Length == 0;
            upbUserNameInfo.Enabled = m_job.m_sqlOverRide.Length == 0;

            comboQuickRange.Enabled = rbQuick.Checked;
            PreviousNo.Enabled = rbPrevious.Checked;
            PreviousCombo.Enabled = rbPrevious.Checked;

            bool ok = true;
            ok = ok && uteJobName.Text.Trim().Length > 0;
            if(rbQuick.Checked) ok = ok && comboQuickRange.SelectedIndex != -1;
            if(rbPrevious.Checked) ok = ok && PreviousCombo.SelectedIndex != -1;
            cllbMachines.Enabled = !cbAllComputers.Checked;
            if (!cbAllComputers.Checked) {
                ok = ok && (cllbMachines.CheckedItems != null && cllbMachines.CheckedItems.Count > 0);
            }

            ok = ok && uteJobName.Text.Trim().Length > 0;
            ok = ok && (uteMailTo.Text.Trim().Length > 0 || tbSaveToFolder.Text.Trim().Length > 0);

            if (Utility.UsefulFunctions.IsLocalPath(tbSaveToFolder.Text.Trim()))
            {
                lbWarning.Visible = false;
            }
            else {
                lbWarning.Visible = !m_bHaveDomain;
            }

            this.bnOK.Enabled = ok;
        }

        private void bnOK_Click(object sender, EventArgs e)
        {
            FromFormToJob();
        }

        private void Previous_CheckedChanged(object sender, EventArgs e)
        {
            HandleGreyItems();
        }

        private void radioQuick_CheckedChanged(object sender, EventArgs e)
        {
            HandleGreyItems();
        }

        private void uteJobName_ValueChanged(object sender, EventArgs e)
        {
            HandleGreyItems();
        }

        private void cllbMachines_MouseUp(object sender, MouseEventArgs e)
        {
            HandleGreyItems();
        }

        private void uteMailTo_ValueChanged(object sender, EventArgs e)
        {
            HandleGreyItems();
        }

        private void upbInfo_Click(object sender, EventArgs e)
        {
            FileSureCSharp.Generic_Dialogs.ViewPictureDlg dlg = new Generic_Dialogs.ViewPictureDlg(global::FileSureCSharp.Properties.Resources.usergroupWildcards);
            dlg.ShowDialog();
            dlg.Dispose();
        }

        private void upbInfo_MouseHover(object sender, EventArgs e)
        {
            Infragistics.Win.UltraWinToolTip.UltraToolTipInfo info = new Infragistics.Win.UltraWinToolTip.UltraToolTipInfo(m_toolTip,Infragistics.Win.ToolTipImage.Info, "Filters Tip:", Infragistics.Win.DefaultableBoolean.True);
            info.Appearance.BackColor = System.Drawing.Color.White;
            info.Appearance.BackColor2 = System.Drawing.Color.Cornsilk;
            info.Appearance.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump;
            info.Appearance.ForeColor = System.Drawing.Color.Black;
            this.uttmTip.AutoPopDelay = 0;

            Control c = (Control)sender;
            this.uttmTip.SetUltraToolTip(c, info);
            this.uttmTip.ShowToolTip(c);
        }

        private void upbChangeSQL_Click(object sender, EventArgs e)
        {
            using (Utility.RALRAREXLog.Log.InfoCall())
            {
                Utility.ReportConfig config = (Utility.ReportConfig)comboReports.SelectedItem;

                string query = m_job.m_sqlOverRide;
                if (query.Length == 0)
                {
                    query = ((Utility.ReportConfig)comboReports.SelectedItem).m_selectString;
                    if (config != null && config.m_bAllowCustomization)
                    {
                        query = query.Replace("<%where%>", "");
                    }
                }
                FileSureCSharp.Generic_Dialogs.GetMultilineString dlg = new Generic_Dialogs.GetMultilineString("Override Report Query", "New Report Query", query);
                dlg.m_bAlllowBlanks = true;
                if (dlg.ShowDialog() == DialogResult.OK)
                {
                    m_job.m_sqlOverRide = dlg.m_editText.Trim();
                }
                HandleGreyItems();
            }
        }

        private void upbChangeSQL_MouseHover(object sender, EventArgs e)
        {
            string msg = "A custom report query will be used in place of the default query.\nUsing a custom query will disable any user filters.";
            Infragistics.Win.UltraWinToolTip.UltraToolTipInfo info = new Infragistics.Win.UltraWinToolTip.UltraToolTipInfo(msg, Infragistics.Win.ToolTipImage.Info, "Advanced Option:", Infragistics.Win.DefaultableBoolean.True);
            info.Appearance.BackColor = System.Drawing.Color.White;
            info.Appearance.BackColor2 = System.Drawing.Color.Cornsilk;
            info.Appearance.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump;
            info.Appearance.ForeColor = System.Drawing.Color.Black;
            this.uttmTip.AutoPopDelay = 0;

            Control c = (Control)sender;
            this.uttmTip.SetUltraToolTip(c, info);
            this.uttmTip.ShowToolTip(c);
        }

        private void bnDownloadReports_Click(object sender, EventArgs e)
        {
            using (Utility.RALRAREXLog.Log.InfoCall()) {
                int newcount = 0;
                int existingcount = 0;
                int total = 0;

                this.Cursor = System.Windows.Forms.Cursors.WaitCursor;
                Utility.ReportsSupport.DownloadNewReports(m_reportsPath, FileSureCommon.FileSureConfiguration.DownloadReportPath,
                                    ref newcount, ref existingcount, ref total, FileSureCommon.FileSureConfiguration.GetHttpProxy());
                this.Cursor = System.Windows.Forms.Cursors.Arrow;
                MessageBox.Show(newcount.ToString() + " new reports downloaded. \n" +
                                existingcount.ToString() + " reports updated." + '\n' +
                                total.ToString() + @" total reports installed.",
                                "Download complete.", MessageBoxButtons.OK);
                LoadReportsDropdown(true);
                this.Cursor = System.Windows.Forms.Cursors.Arrow;

                comboReports.SelectedIndex = 0;

                HandleGreyItems();
            }
        }

        private void comboQuickRange_SelectedIndexChanged(object sender, EventArgs e)
        {
            HandleGreyItems();
        }

        private void bnSelectAll_Click(object sender, EventArgs e)
        {
            for (int i = 0; i < cllbMachines.Items.Count; i++)
            {
                cllbMachines.SetItemChecked(i, true);
            }
        }

        private void ubnCustomize_Click(object sender, EventArgs e)
        {
            using (Utility.RALRAREXLog.Log.InfoCall()) {

                FileSureCSharp.Report_dialogs.CustomizeReportDlg dlg = new CustomizeReportDlg();
                if(m_job.m_reportNameOverRide.Trim().Length == 0)m_job.m_reportNameOverRide = "Custom File Report";
                dlg.ReportName = m_job.m_reportNameOverRide;
                dlg.m_dfFiles = m_job.m_fileFilters;
                dlg.m_dfFolders = m_job.m_folderFilters;
                if (dlg.ShowDialog() == DialogResult.OK)
                {
                    m_job.m_reportNameOverRide = dlg.ReportName;
                    m_job.m_fileFilters = dlg.m_dfFiles;
                    m_job.m_folderFilters = dlg.m_dfFolders;
                    Utility.ReportConfig config = (Utility.ReportConfig)comboReports.SelectedItem;
                    string val = config.m_selectString;
                    Utility.MergeList list = new Utility.MergeList();
                    list.AddVariable("<%where%>", dlg.Where);
                    m_job.m_sqlOverRide = list.Merge(val + " ");
                }

            } // using.
        }

        private void bnBrowseForFolder_Click(object sender, EventArgs e)
        {
            using (Utility.RALRAREXLog.Log.InfoCall()) {
                System.Windows.Forms.FolderBrowserDialog dlg = new FolderBrowserDialog();
                dlg.Description = "Select the folder where you would like to push the auditing data store.";
                dlg.SelectedPath = tbSaveToFolder.Text;
                this.Cursor = System.Windows.Forms.Cursors.Default;
                if (dlg.ShowDialog() == DialogResult.OK)
                {
                    tbSaveToFolder.Text = Utility.UsefulFunctions.GetUNCPath(dlg.SelectedPath);
                }
                HandleGreyItems();
            } // using.
        }

        private void tbSaveToFolder_TextChanged(object sender, EventArgs e)
        {
            HandleGreyItems();
        }

        private void cbAllComputers_CheckedChanged(object sender, EventArgs e)
        {
            HandleGreyItems();
        }

        private void ultraLabel5_MouseHover(object sender, EventArgs e)
        {
            string msg = m_job.m_jobPath;
            Infragistics.Win.UltraWinToolTip.UltraToolTipInfo info = new Infragistics.Win.UltraWinToolTip.UltraToolTipInfo(msg, Infragistics.Win.ToolTipImage.Info, "Job path.", Infragistics.Win.DefaultableBoolean.True);
            info.Appearance.BackColor = System.Drawing.Color.White;
            info.Appearance.BackColor2 = System.Drawing.Color.Cornsilk;
            info.Appearance.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump;
            info.Appearance.ForeColor = System.Drawing.Color.Black;
            this.uttmTip.AutoPopDelay = 0;

            Control c = (Control)sender;
            this.uttmTip.SetUltraToolTip(c, info);
            this.uttmTip.ShowToolTip(c);
        }

        #region Windows Form Designer generated code

        protected override void Dispose( bool disposing )
        {
            if( disposing )
            {
                if (components != null)
                    components.Dispose();
            }
            base.Dispose( disposing );
        }

        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance18 = new Infragistics.Win.Appearance();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FileSureCSharp.Report_dialogs.EditJobDlg));
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance14 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance15 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
            this.panelEx2 = new DevComponents.DotNetBar.PanelEx();
            this.cbAllComputers = new System.Windows.Forms.CheckBox();
            this.niceline4 = new Utility.Niceline();
            this.lbWarning = new Infragistics.Win.Misc.UltraLabel();
            this.tbSaveToFolder = new System.Windows.Forms.TextBox();
            this.bnBrowseForFolder = new Infragistics.Win.Misc.UltraButton();
            this.ultraLabel1 = new Infragistics.Win.Misc.UltraLabel();
            this.ubnCustomize = new Infragistics.Win.Misc.UltraButton();
            this.bnDownloadReports = new Infragistics.Win.Misc.UltraButton();
            this.upbChangeSQL = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.upbUserNameInfo = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.ultraLabel6 = new Infragistics.Win.Misc.UltraLabel();
            this.uteUserNames = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.ulbUserNameFilters = new Infragistics.Win.Misc.UltraLabel();
            this.rbQuick = new System.Windows.Forms.RadioButton();
            this.PreviousNo = new Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit();
            this.rbPrevious = new System.Windows.Forms.RadioButton();
            this.PreviousCombo = new System.Windows.Forms.ComboBox();
            this.cbEnabled = new System.Windows.Forms.CheckBox();
            this.bnCancel = new Infragistics.Win.Misc.UltraButton();
            this.bnOK = new Infragistics.Win.Misc.UltraButton();
            this.groupBox1 = new System.Windows.Forms.GroupBox();
            this.rbHTML = new System.Windows.Forms.RadioButton();
            this.rbCSV = new System.Windows.Forms.RadioButton();
            this.rbXML = new System.Windows.Forms.RadioButton();
            this.rbExcel = new System.Windows.Forms.RadioButton();
            this.rbPDF = new System.Windows.Forms.RadioButton();
            this.cbSunday = new System.Windows.Forms.CheckBox();
            this.cbSaturday = new System.Windows.Forms.CheckBox();
            this.cbFriday = new System.Windows.Forms.CheckBox();
            this.cbThursday = new System.Windows.Forms.CheckBox();
            this.cbWednesday = new System.Windows.Forms.CheckBox();
            this.cbTuesday = new System.Windows.Forms.CheckBox();
            this.cbMonday = new System.Windows.Forms.CheckBox();
            this.uteJobName = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.ultraLabel5 = new Infragistics.Win.Misc.UltraLabel();
            this.niceline3 = new Utility.Niceline();
            this.ultraLabel4 = new Infragistics.Win.Misc.UltraLabel();
            this.uteMailTo = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.niceline2 = new Utility.Niceline();
            this.cllbMachines = new System.Windows.Forms.CheckedListBox();
            this.comboQuickRange = new System.Windows.Forms.ComboBox();
            this.ulblDescription = new Infragistics.Win.Misc.UltraLabel();
            this.comboReports = new System.Windows.Forms.ComboBox();
            this.ultraLabel2 = new Infragistics.Win.Misc.UltraLabel();
            this.niceline1 = new Utility.Niceline();
            this.ulbDateRange = new Infragistics.Win.Misc.UltraLabel();
            this.uttmTip = new Infragistics.Win.UltraWinToolTip.UltraToolTipManager(this.components);
            this.cbDontSendIfEmpty = new System.Windows.Forms.CheckBox();
            this.panelEx2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.uteUserNames)).BeginInit();
            this.groupBox1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.uteJobName)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.uteMailTo)).BeginInit();
            this.SuspendLayout();
            // 
            // panelEx2
            // 
            this.panelEx2.CanvasColor = System.Drawing.SystemColors.Control;
            this.panelEx2.Controls.Add(this.cbDontSendIfEmpty);
            this.panelEx2.Controls.Add(this.cbAllComputers);
            this.panelEx2.Controls.Add(this.niceline4);
            this.panelEx2.Controls.Add(this.lbWarning);
            this.panelEx2.Controls.Add(this.tbSaveToFolder);
            this.panelEx2.Controls.Add(this.bnBrowseForFolder);
            this.panelEx2.Controls.Add(this.ultraLabel1);
            this.panelEx2.Controls.Add(this.ubnCustomize);
            this.panelEx2.Controls.Add(this.bnDownloadReports);
            this.panelEx2.Controls.Add(this.upbChangeSQL);
            this.panelEx2.Controls.Add(this.upbUserNameInfo);
            this.panelEx2.Controls.Add(this.ultraLabel6);
            this.panelEx2.Controls.Add(this.uteUserNames);
            this.panelEx2.Controls.Add(this.ulbUserNameFilters);
            this.panelEx2.Controls.Add(this.rbQuick);
            this.panelEx2.Controls.Add(this.PreviousNo);
            this.panelEx2.Controls.Add(this.rbPrevious);
            this.panelEx2.Controls.Add(this.PreviousCombo);
            this.panelEx2.Controls.Add(this.cbEnabled);
            this.panelEx2.Controls.Add(this.bnCancel);
            this.panelEx2.Controls.Add(this.bnOK);
            this.panelEx2.Controls.Add(this.groupBox1);
            this.panelEx2.Controls.Add(this.cbSunday);
            this.panelEx2.Controls.Add(this.cbSaturday);
            this.panelEx2.Controls.Add(this.cbFriday);
            this.panelEx2.Controls.Add(this.cbThursday);
            this.panelEx2.Controls.Add(this.cbWednesday);
            this.panelEx2.Controls.Add(this.cbTuesday);
            this.panelEx2.Controls.Add(this.cbMonday);
            this.panelEx2.Controls.Add(this.uteJobName);
            this.panelEx2.Controls.Add(this.ultraLabel5);
            this.panelEx2.Controls.Add(this.niceline3);
            this.panelEx2.Controls.Add(this.ultraLabel4);
            this.panelEx2.Controls.Add(this.uteMailTo);
            this.panelEx2.Controls.Add(this.niceline2);
            this.panelEx2.Controls.Add(this.cllbMachines);
            this.panelEx2.Controls.Add(this.comboQuickRange);
            this.panelEx2.Controls.Add(this.ulblDescription);
            this.panelEx2.Controls.Add(this.comboReports);
            this.panelEx2.Controls.Add(this.ultraLabel2);
            this.panelEx2.Controls.Add(this.niceline1);
            this.panelEx2.Controls.Add(this.ulbDateRange);
            this.panelEx2.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelEx2.Location = new System.Drawing.Point(0, 0);
            this.panelEx2.Name = "panelEx2";
            this.panelEx2.Size = new System.Drawing.Size(608, 591);
            this.panelEx2.Style.Alignment = System.Drawing.StringAlignment.Center;
            this.panelEx2.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground;
            this.panelEx2.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2;
            this.panelEx2.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder;
            this.panelEx2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText;
            this.panelEx2.Style.GradientAngle = 90;
            this.panelEx2.TabIndex = 0;
            // 
            // cbAllComputers
            // 
            this.cbAllComputers.AutoSize = true;
            this.cbAllComputers.Location = new System.Drawing.Point(94, 172);
            this.cbAllComputers.Name = "cbAllComputers";
            this.cbAllComputers.Size = new System.Drawing.Size(247, 17);
            this.cbAllComputers.TabIndex = 9;
            this.cbAllComputers.Text = "Run this report against all managed computers.";
            this.cbAllComputers.UseVisualStyleBackColor = true;
            this.cbAllComputers.CheckedChanged += new System.EventHandler(this.cbAllComputers_CheckedChanged);
            // 
            // niceline4
            // 
            this.niceline4.Caption = "Filters";
            this.niceline4.CaptionMarginSpace = 0;
            this.niceline4.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.niceline4.Location = new System.Drawing.Point(6, 154);
            this.niceline4.Name = "niceline4";
            this.niceline4.Size = new System.Drawing.Size(596, 15);
            this.niceline4.TabIndex = 45;
            // 
            // lbWarning
            // 
            appearance6.ForeColor = System.Drawing.Color.Red;
            appearance6.TextHAlignAsString = "Left";
            appearance6.TextVAlignAsString = "Middle";
            this.lbWarning.Appearance = appearance6;
            this.lbWarning.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lbWarning.Location = new System.Drawing.Point(412, 475);
            this.lbWarning.Name = "lbWarning";
            this.lbWarning.Size = new System.Drawing.Size(189, 27);
            this.lbWarning.TabIndex = 43;
            this.lbWarning.Text = "Network credentials are missing.  Use the Configure screen.";
            // 
            // tbSaveToFolder
            // 
            this.tbSaveToFolder.Location = new System.Drawing.Point(92, 478);
            this.tbSaveToFolder.Name = "tbSaveToFolder";
            this.tbSaveToFolder.Size = new System.Drawing.Size(216, 20);
            this.tbSaveToFolder.TabIndex = 16;
            this.tbSaveToFolder.TextChanged += new System.EventHandler(this.tbSaveToFolder_TextChanged);
            // 
            // bnBrowseForFolder
            // 
            appearance7.Image = global::FileSureCSharp.Properties.Resources.Browse16x16;
            this.bnBrowseForFolder.Appearance = appearance7;
            this.bnBrowseForFolder.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton;
            this.bnBrowseForFolder.Location = new System.Drawing.Point(315, 477);
            this.bnBrowseForFolder.Name = "bnBrowseForFolder";
            this.bnBrowseForFolder.Size = new System.Drawing.Size(88, 23);
            this.bnBrowseForFolder.TabIndex = 17;
            this.bnBrowseForFolder.Text = "Browse";
            this.bnBrowseForFolder.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.bnBrowseForFolder.Click += new System.EventHandler(this.bnBrowseForFolder_Click);
            // 
            // ultraLabel1
            // 
            this.ultraLabel1.AutoSize = true;
            this.ultraLabel1.Location = new System.Drawing.Point(10, 481);
            this.ultraLabel1.Name = "ultraLabel1";
            this.ultraLabel1.Size = new System.Drawing.Size(77, 14);
            this.ultraLabel1.TabIndex = 42;
            this.ultraLabel1.Text = "Save to folder:";
            // 
            // ubnCustomize
            // 
            appearance18.Image = ((object)(resources.GetObject("appearance2.Image")));
            this.ubnCustomize.Appearance = appearance18;
            this.ubnCustomize.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton;
            this.ubnCustomize.Location = new System.Drawing.Point(493, 341);
            this.ubnCustomize.Name = "ubnCustomize";
            this.ubnCustomize.Size = new System.Drawing.Size(88, 43);
            this.ubnCustomize.TabIndex = 13;
            this.ubnCustomize.Text = "Customize Report";
            this.ubnCustomize.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.ubnCustomize.Click += new System.EventHandler(this.ubnCustomize_Click);
            // 
            // bnDownloadReports
            // 
            appearance2.Image = ((object)(resources.GetObject("appearance14.Image")));
            this.bnDownloadReports.Appearance = appearance2;
            this.bnDownloadReports.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton;
            this.bnDownloadReports.Location = new System.Drawing.Point(403, 46);
            this.bnDownloadReports.Name = "bnDownloadReports";
            this.bnDownloadReports.Size = new System.Drawing.Size(199, 24);
            this.bnDownloadReports.TabIndex = 3;
            this.bnDownloadReports.Text = "Check DorleMex for new reports";
            this.bnDownloadReports.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.bnDownloadReports.Click += new System.EventHandler(this.bnDownloadReports_Click);
            // 
            // upbChangeSQL
            // 
            this.upbChangeSQL.BorderShadowColor = System.Drawing.Color.Empty;
            this.upbChangeSQL.Image = ((object)(resources.GetObject("upbChangeSQL.Image")));
            this.upbChangeSQL.Location = new System.Drawing.Point(587, 353);
            this.upbChangeSQL.Name = "upbChangeSQL";
            this.upbChangeSQL.Size = new System.Drawing.Size(16, 16);
            this.upbChangeSQL.TabIndex = 14;
            this.upbChangeSQL.Click += new System.EventHandler(this.upbChangeSQL_Click);
            this.upbChangeSQL.MouseHover += new System.EventHandler(this.upbChangeSQL_MouseHover);
            // 
            // upbUserNameInfo
            // 
            this.upbUserNameInfo.BorderShadowColor = System.Drawing.Color.Empty;
            this.upbUserNameInfo.Image = ((object)(resources.GetObject("upbUserNameInfo.Image")));
            this.upbUserNameInfo.Location = new System.Drawing.Point(8, 302);
            this.upbUserNameInfo.Name = "upbUserNameInfo";
            this.upbUserNameInfo.Size = new System.Drawing.Size(16, 16);
            this.upbUserNameInfo.TabIndex = 38;
            this.upbUserNameInfo.Click += new System.EventHandler(this.upbInfo_Click);
            this.upbUserNameInfo.MouseHover += new System.EventHandler(this.upbInfo_MouseHover);
            // 
            // ultraLabel6
            // 
            this.ultraLabel6.AutoSize = true;
            this.ultraLabel6.Location = new System.Drawing.Point(42, 571);
            this.ultraLabel6.Name = "ultraLabel6";
            this.ultraLabel6.Size = new System.Drawing.Size(232, 14);
            this.ultraLabel6.TabIndex = 37;
            this.ultraLabel6.Text = "* Separate values with semicolons or spaces.";
            // 
            // uteUserNames
            // 
            this.uteUserNames.Location = new System.Drawing.Point(92, 285);
            this.uteUserNames.Multiline = true;
            this.uteUserNames.Name = "uteUserNames";
            this.uteUserNames.Size = new System.Drawing.Size(509, 50);
            this.uteUserNames.TabIndex = 11;
            // 
            // ulbUserNameFilters
            // 
            appearance14.ImageHAlign = Infragistics.Win.HAlign.Right;
            appearance14.TextHAlignAsString = "Right";
            this.ulbUserNameFilters.Appearance = appearance14;
            this.ulbUserNameFilters.Location = new System.Drawing.Point(22, 296);
            this.ulbUserNameFilters.Name = "ulbUserNameFilters";
            this.ulbUserNameFilters.Size = new System.Drawing.Size(62, 29);
            this.ulbUserNameFilters.TabIndex = 35;
            this.ulbUserNameFilters.Text = "User Name Filters*:";
            // 
            // rbQuick
            // 
            this.rbQuick.AutoSize = true;
            this.rbQuick.Checked = true;
            this.rbQuick.Location = new System.Drawing.Point(93, 128);
            this.rbQuick.Name = "rbQuick";
            this.rbQuick.Size = new System.Drawing.Size(88, 17);
            this.rbQuick.TabIndex = 4;
            this.rbQuick.TabStop = true;
            this.rbQuick.Text = "Quick Range";
            this.rbQuick.CheckedChanged += new System.EventHandler(this.radioQuick_CheckedChanged);
            // 
            // PreviousNo
            // 
            this.PreviousNo.EditAs = Infragistics.Win.UltraWinMaskedEdit.EditAsType.Integer;
            this.PreviousNo.InputMask = "nnn";
            this.PreviousNo.Location = new System.Drawing.Point(438, 127);
            this.PreviousNo.MaxValue = "999";
            this.PreviousNo.MinValue = "1";
            this.PreviousNo.Name = "PreviousNo";
            this.PreviousNo.PromptChar = ' ';
            this.PreviousNo.Size = new System.Drawing.Size(41, 20);
            this.PreviousNo.TabIndex = 7;
            this.PreviousNo.Text = "1";
            // 
            // rbPrevious
            // 
            this.rbPrevious.Location = new System.Drawing.Point(372, 129);
            this.rbPrevious.Name = "rbPrevious";
            this.rbPrevious.Size = new System.Drawing.Size(72, 16);
            this.rbPrevious.TabIndex = 6;
            this.rbPrevious.Text = "Previous";
            this.rbPrevious.CheckedChanged += new System.EventHandler(this.Previous_CheckedChanged);
            // 
            // PreviousCombo
            // 
            this.PreviousCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.PreviousCombo.Location = new System.Drawing.Point(485, 127);
            this.PreviousCombo.Name = "PreviousCombo";
            this.PreviousCombo.Size = new System.Drawing.Size(117, 21);
            this.PreviousCombo.TabIndex = 8;
            // 
            // cbEnabled
            // 
            this.cbEnabled.AutoSize = true;
            this.cbEnabled.Location = new System.Drawing.Point(537, 12);
            this.cbEnabled.Name = "cbEnabled";
            this.cbEnabled.Size = new System.Drawing.Size(65, 17);
            this.cbEnabled.TabIndex = 1;
            this.cbEnabled.Text = "Enabled";
            this.cbEnabled.UseVisualStyleBackColor = true;
            // 
            // bnCancel
            // 
            this.bnCancel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            appearance8.Image = global::FileSureCSharp.Properties.Resources.Close16x16;
            this.bnCancel.Appearance = appearance8;
            this.bnCancel.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton;
            this.bnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.bnCancel.Location = new System.Drawing.Point(523, 559);
            this.bnCancel.Name = "bnCancel";
            this.bnCancel.Size = new System.Drawing.Size(78, 27);
            this.bnCancel.TabIndex = 25;
            this.bnCancel.Text = "Cancel";
            this.bnCancel.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            // 
            // bnOK
            // 
            this.bnOK.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            appearance9.Image = global::FileSureCSharp.Properties.Resources.OK16x16;
            this.bnOK.Appearance = appearance9;
            this.bnOK.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton;
            this.bnOK.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.bnOK.Location = new System.Drawing.Point(441, 559);
            this.bnOK.Name = "bnOK";
            this.bnOK.Size = new System.Drawing.Size(78, 27);
            this.bnOK.TabIndex = 26;
            this.bnOK.Text = "OK";
            this.bnOK.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.bnOK.Click += new System.EventHandler(this.bnOK_Click);
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.rbHTML);
            this.groupBox1.Controls.Add(this.rbCSV);
            this.groupBox1.Controls.Add(this.rbXML);
            this.groupBox1.Controls.Add(this.rbExcel);
            this.groupBox1.Controls.Add(this.rbPDF);
            this.groupBox1.Location = new System.Drawing.Point(92, 338);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(394, 46);
            this.groupBox1.TabIndex = 12;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "Data Format";
            // 
            // rbHTML
            // 
            this.rbHTML.AutoSize = true;
            this.rbHTML.Location = new System.Drawing.Point(327, 19);
            this.rbHTML.Name = "rbHTML";
            this.rbHTML.Size = new System.Drawing.Size(55, 17);
            this.rbHTML.TabIndex = 4;
            this.rbHTML.Text = "HTML";
            this.rbHTML.UseVisualStyleBackColor = true;
            // 
            // rbCSV
            // 
            this.rbCSV.AutoSize = true;
            this.rbCSV.Location = new System.Drawing.Point(271, 19);
            this.rbCSV.Name = "rbCSV";
            this.rbCSV.Size = new System.Drawing.Size(46, 17);
            this.rbCSV.TabIndex = 3;
            this.rbCSV.Text = "CSV";
            this.rbCSV.UseVisualStyleBackColor = true;
            // 
            // rbXML
            // 
            this.rbXML.AutoSize = true;
            this.rbXML.Location = new System.Drawing.Point(214, 19);
            this.rbXML.Name = "rbXML";
            this.rbXML.Size = new System.Drawing.Size(47, 17);
            this.rbXML.TabIndex = 2;
            this.rbXML.Text = "XML";
            this.rbXML.UseVisualStyleBackColor = true;
            // 
            // rbExcel
            // 
            this.rbExcel.AutoSize = true;
            this.rbExcel.Location = new System.Drawing.Point(134, 19);
            this.rbExcel.Name = "rbExcel";
            this.rbExcel.Size = new System.Drawing.Size(70, 17);
            this.rbExcel.TabIndex = 1;
            this.rbExcel.Text = "Excel File";
            this.rbExcel.UseVisualStyleBackColor = true;
            // 
            // rbPDF
            // 
            this.rbPDF.AutoSize = true;
            this.rbPDF.Checked = true;
            this.rbPDF.Location = new System.Drawing.Point(13, 19);
            this.rbPDF.Name = "rbPDF";
            this.rbPDF.Size = new System.Drawing.Size(111, 17);
            this.rbPDF.TabIndex = 0;
            this.rbPDF.TabStop = true;
            this.rbPDF.Text = "Acrobat File (PDF)";
            this.rbPDF.UseVisualStyleBackColor = true;
            // 
            // cbSunday
            // 
            this.cbSunday.AutoSize = true;
            this.cbSunday.Location = new System.Drawing.Point(173, 546);
            this.cbSunday.Name = "cbSunday";
            this.cbSunday.Size = new System.Drawing.Size(62, 17);
            this.cbSunday.TabIndex = 24;
            this.cbSunday.Text = "Sunday";
            this.cbSunday.UseVisualStyleBackColor = true;
            // 
            // cbSaturday
            // 
            this.cbSaturday.AutoSize = true;
            this.cbSaturday.Location = new System.Drawing.Point(93, 546);
            this.cbSaturday.Name = "cbSaturday";
            this.cbSaturday.Size = new System.Drawing.Size(68, 17);
            this.cbSaturday.TabIndex = 23;
            this.cbSaturday.Text = "Saturday";
            this.cbSaturday.UseVisualStyleBackColor = true;
            // 
            // cbFriday
            // 
            this.cbFriday.AutoSize = true;
            this.cbFriday.Location = new System.Drawing.Point(436, 523);
            this.cbFriday.Name = "cbFriday";
            this.cbFriday.Size = new System.Drawing.Size(54, 17);
            this.cbFriday.TabIndex = 22;
            this.cbFriday.Text = "Friday";
            this.cbFriday.UseVisualStyleBackColor = true;
            // 
            // cbThursday
            // 
            this.cbThursday.AutoSize = true;
            this.cbThursday.Location = new System.Drawing.Point(360, 523);
            this.cbThursday.Name = "cbThursday";
            this.cbThursday.Size = new System.Drawing.Size(70, 17);
            this.cbThursday.TabIndex = 21;
            this.cbThursday.Text = "Thursday";
            this.cbThursday.UseVisualStyleBackColor = true;
            // 
            // cbWednesday
            // 
            this.cbWednesday.AutoSize = true;
            this.cbWednesday.Location = new System.Drawing.Point(258, 523);
            this.cbWednesday.Name = "cbWednesday";
            this.cbWednesday.Size = new System.Drawing.Size(83, 17);
            this.cbWednesday.TabIndex = 20;
            this.cbWednesday.Text = "Wednesday";
            this.cbWednesday.UseVisualStyleBackColor = true;
            // 
            // cbTuesday
            // 
            this.cbTuesday.AutoSize = true;
            this.cbTuesday.Location = new System.Drawing.Point(173, 523);
            this.cbTuesday.Name = "cbTuesday";
            this.cbTuesday.Size = new System.Drawing.Size(67, 17);
            this.cbTuesday.TabIndex = 19;
            this.cbTuesday.Text = "Tuesday";
            this.cbTuesday.UseVisualStyleBackColor = true;
            // 
            // cbMonday
            // 
            this.cbMonday.AutoSize = true;
            this.cbMonday.Location = new System.Drawing.Point(93, 523);
            this.cbMonday.Name = "cbMonday";
            this.cbMonday.Size = new System.Drawing.Size(64, 17);
            this.cbMonday.TabIndex = 18;
            this.cbMonday.Text = "Monday";
            this.cbMonday.UseVisualStyleBackColor = true;
            // 
            // uteJobName
            // 
            this.uteJobName.Location = new System.Drawing.Point(92, 8);
            this.uteJobName.Name = "uteJobName";
            this.uteJobName.Size = new System.Drawing.Size(440, 21);
            this.uteJobName.TabIndex = 0;
            this.uteJobName.ValueChanged += new System.EventHandler(this.uteJobName_ValueChanged);
            // 
            // ultraLabel5
            // 
            this.ultraLabel5.AutoSize = true;
            this.ultraLabel5.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.ultraLabel5.Location = new System.Drawing.Point(28, 11);
            this.ultraLabel5.Name = "ultraLabel5";
            this.ultraLabel5.Size = new System.Drawing.Size(59, 14);
            this.ultraLabel5.TabIndex = 34;
            this.ultraLabel5.Text = "Job Name:";
            this.ultraLabel5.MouseHover += new System.EventHandler(this.ultraLabel5_MouseHover);
            // 
            // niceline3
            // 
            this.niceline3.Caption = "Schedule ";
            this.niceline3.CaptionMarginSpace = 0;
            this.niceline3.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.niceline3.Location = new System.Drawing.Point(6, 501);
            this.niceline3.Name = "niceline3";
            this.niceline3.Size = new System.Drawing.Size(596, 15);
            this.niceline3.TabIndex = 33;
            // 
            // ultraLabel4
            // 
            this.ultraLabel4.AutoSize = true;
            this.ultraLabel4.Location = new System.Drawing.Point(42, 424);
            this.ultraLabel4.Name = "ultraLabel4";
            this.ultraLabel4.Size = new System.Drawing.Size(45, 14);
            this.ultraLabel4.TabIndex = 32;
            this.ultraLabel4.Text = "Mail to*:";
            // 
            // uteMailTo
            // 
            this.uteMailTo.Location = new System.Drawing.Point(92, 403);
            this.uteMailTo.Multiline = true;
            this.uteMailTo.Name = "uteMailTo";
            this.uteMailTo.Size = new System.Drawing.Size(311, 68);
            this.uteMailTo.TabIndex = 14;
            this.uteMailTo.ValueChanged += new System.EventHandler(this.uteMailTo_ValueChanged);
            // 
            // niceline2
            // 
            this.niceline2.Caption = "Delivery";
            this.niceline2.CaptionMarginSpace = 0;
            this.niceline2.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.niceline2.Location = new System.Drawing.Point(6, 386);
            this.niceline2.Name = "niceline2";
            this.niceline2.Size = new System.Drawing.Size(596, 15);
            this.niceline2.TabIndex = 30;
            // 
            // cllbMachines
            // 
            this.cllbMachines.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.cllbMachines.CheckOnClick = true;
            this.cllbMachines.FormattingEnabled = true;
            this.cllbMachines.Location = new System.Drawing.Point(92, 195);
            this.cllbMachines.Name = "cllbMachines";
            this.cllbMachines.ScrollAlwaysVisible = true;
            this.cllbMachines.Size = new System.Drawing.Size(507, 79);
            this.cllbMachines.TabIndex = 10;
            this.cllbMachines.MouseUp += new System.Windows.Forms.MouseEventHandler(this.cllbMachines_MouseUp);
            // 
            // comboQuickRange
            // 
            this.comboQuickRange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboQuickRange.FormattingEnabled = true;
            this.comboQuickRange.Items.AddRange(new object[] {
            "Previous hour",
            "Previous day",
            "Previous 7 days",
            "Previous 30 days",
            "Since beginning of day",
            "Since beginning of week",
            "Since beginning of month",
            "Since beginning of quarter",
            "Since beginning of year"});
            this.comboQuickRange.Location = new System.Drawing.Point(193, 127);
            this.comboQuickRange.Name = "comboQuickRange";
            this.comboQuickRange.Size = new System.Drawing.Size(164, 21);
            this.comboQuickRange.TabIndex = 5;
            this.comboQuickRange.SelectedIndexChanged += new System.EventHandler(this.comboQuickRange_SelectedIndexChanged);
            // 
            // ulblDescription
            // 
            this.ulblDescription.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            appearance15.BackColor = System.Drawing.Color.Yellow;
            this.ulblDescription.Appearance = appearance15;
            this.ulblDescription.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.None;
            this.ulblDescription.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Solid;
            this.ulblDescription.Location = new System.Drawing.Point(92, 74);
            this.ulblDescription.Name = "ulblDescription";
            this.ulblDescription.Size = new System.Drawing.Size(511, 47);
            this.ulblDescription.TabIndex = 13;
            // 
            // comboReports
            // 
            this.comboReports.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.comboReports.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboReports.FormattingEnabled = true;
            this.comboReports.Items.AddRange(new object[] {
            "Previous 30 days",
            "Previous 7 days",
            "Previous day",
            "Previous hour",
            "Since beginning of day",
            "Since beginning of month",
            "Since beginning of quarter",
            "Since beginning of week",
            "Since beginning of year"});
            this.comboReports.Location = new System.Drawing.Point(92, 48);
            this.comboReports.Name = "comboReports";
            this.comboReports.Size = new System.Drawing.Size(306, 21);
            this.comboReports.Sorted = true;
            this.comboReports.TabIndex = 2;
            this.comboReports.SelectedIndexChanged += new System.EventHandler(this.comboReports_SelectedIndexChanged);
            // 
            // ultraLabel2
            // 
            this.ultraLabel2.AutoSize = true;
            this.ultraLabel2.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.ultraLabel2.Location = new System.Drawing.Point(14, 51);
            this.ultraLabel2.Name = "ultraLabel2";
            this.ultraLabel2.Size = new System.Drawing.Size(73, 14);
            this.ultraLabel2.TabIndex = 8;
            this.ultraLabel2.Text = "Report name:";
            // 
            // niceline1
            // 
            this.niceline1.Caption = "Report";
            this.niceline1.CaptionMarginSpace = 0;
            this.niceline1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.niceline1.Location = new System.Drawing.Point(6, 32);
            this.niceline1.Name = "niceline1";
            this.niceline1.Size = new System.Drawing.Size(596, 15);
            this.niceline1.TabIndex = 7;
            // 
            // ulbDateRange
            // 
            this.ulbDateRange.AutoSize = true;
            this.ulbDateRange.Location = new System.Drawing.Point(19, 130);
            this.ulbDateRange.Name = "ulbDateRange";
            this.ulbDateRange.Size = new System.Drawing.Size(68, 14);
            this.ulbDateRange.TabIndex = 6;
            this.ulbDateRange.Text = "Date Range:";
            // 
            // uttmTip
            // 
            this.uttmTip.ContainingControl = this;
            // 
            // cbDontSendIfEmpty
            // 
            this.cbDontSendIfEmpty.AutoSize = true;
            this.cbDontSendIfEmpty.Location = new System.Drawing.Point(412, 407);
            this.cbDontSendIfEmpty.Name = "cbDontSendIfEmpty";
            this.cbDontSendIfEmpty.Size = new System.Drawing.Size(136, 17);
            this.cbDontSendIfEmpty.TabIndex = 15;
            this.cbDontSendIfEmpty.Text = "Don\'t send blank report";
            this.cbDontSendIfEmpty.UseVisualStyleBackColor = true;
            // 
            // EditJobDlg
            // 
            this.AcceptButton = this.bnOK;
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.bnCancel;
            this.ClientSize = new System.Drawing.Size(608, 591);
            this.Controls.Add(this.panelEx2);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "EditJobDlg";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "Edit Job";
            this.Load += new System.EventHandler(this.EditJobDlg_Load);
            this.panelEx2.ResumeLayout(false);
            this.panelEx2.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.uteUserNames)).EndInit();
            this.groupBox1.ResumeLayout(false);
            this.groupBox1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.uteJobName)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.uteMailTo)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion

        private System.Collections.Generic.List<Utility.ReportConfig> m_reportConfigs = new System.Collections.Generic.List<Utility.ReportConfig>();
        private string m_reportsPath;
        private FileSureCommon.FileSureJob m_job;
        private string m_toolTip;
        private bool m_bFormLoaded;
        private FileSureInterface.IFileSureService m_iFileSureService;
        private bool m_bHaveDomain;
        private System.ComponentModel.IContainer components;
        private DevComponents.DotNetBar.PanelEx panelEx2;
        internal Infragistics.Win.Misc.UltraButton bnCancel;
        internal Infragistics.Win.Misc.UltraButton bnOK;
        private System.Windows.Forms.GroupBox groupBox1;
        private System.Windows.Forms.CheckBox cbSunday;
        private System.Windows.Forms.CheckBox cbSaturday;
        private System.Windows.Forms.CheckBox cbFriday;
        private System.Windows.Forms.CheckBox cbThursday;
        private System.Windows.Forms.CheckBox cbWednesday;
        private System.Windows.Forms.CheckBox cbTuesday;
        private System.Windows.Forms.CheckBox cbMonday;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor uteJobName;
        private Infragistics.Win.Misc.UltraLabel ultraLabel5;
        private Utility.Niceline niceline3;
        private Infragistics.Win.Misc.UltraLabel ultraLabel4;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor uteMailTo;
        private Utility.Niceline niceline2;
        private System.Windows.Forms.CheckedListBox cllbMachines;
        internal System.Windows.Forms.ComboBox comboQuickRange;
        internal Infragistics.Win.Misc.UltraLabel ulblDescription;
        internal System.Windows.Forms.ComboBox comboReports;
        private Infragistics.Win.Misc.UltraLabel ultraLabel2;
        private Utility.Niceline niceline1;
        private Infragistics.Win.Misc.UltraLabel ulbDateRange;
        private System.Windows.Forms.CheckBox cbEnabled;
        private System.Windows.Forms.RadioButton rbExcel;
        private System.Windows.Forms.RadioButton rbPDF;
        internal System.Windows.Forms.RadioButton rbQuick;
        private Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit PreviousNo;
        internal System.Windows.Forms.RadioButton rbPrevious;
        internal System.Windows.Forms.ComboBox PreviousCombo;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor uteUserNames;
        private Infragistics.Win.Misc.UltraLabel ulbUserNameFilters;
        private Infragistics.Win.Misc.UltraLabel ultraLabel6;
        internal Infragistics.Win.UltraWinToolTip.UltraToolTipManager uttmTip;
        internal Infragistics.Win.UltraWinEditors.UltraPictureBox upbUserNameInfo;
        internal Infragistics.Win.UltraWinEditors.UltraPictureBox upbChangeSQL;
        internal Infragistics.Win.Misc.UltraButton bnDownloadReports;
        internal Infragistics.Win.Misc.UltraButton ubnCustomize;
        private System.Windows.Forms.RadioButton rbHTML;
        private System.Windows.Forms.RadioButton rbCSV;
        private System.Windows.Forms.RadioButton rbXML;
        private Infragistics.Win.Misc.UltraLabel ultraLabel1;
        internal Infragistics.Win.Misc.UltraButton bnBrowseForFolder;
        private System.Windows.Forms.TextBox tbSaveToFolder;
        private Infragistics.Win.Misc.UltraLabel lbWarning;
        private Utility.Niceline niceline4;
        private System.Windows.Forms.CheckBox cbAllComputers;
        private System.Windows.Forms.CheckBox cbDontSendIfEmpty;
    }
}
