/*
 * Lets the user pick a report, a date range and a set of machines, runs the report in two stages
 * and shows the result in the embedded report viewer. Form state goes through FromFormToJob into a
 * FileSureJob. That one job object is what the cache check, the service query, the data pass and
 * the renderer all receive. FromJobToForm does the reverse when a saved job is loaded.
 * HandleGreyItems runs after nearly every control change and decides whether Run and Save as
 * Scheduled Job are enabled. Settings are read from the registry on Load and written back on
 * close, after the temp database has been closed and deleted.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

using Infragistics.Excel;
using Infragistics.Win;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinGrid;
using Infragistics.Win.UltraWinGrid.ExcelExport;
using Infragistics.Win.UltraWinDataSource;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win.UltraWinTabControl;
using System.Threading;
using System.IO;
using System.Data.SQLite;
using System.Data;
using System.Security.AccessControl;
using System.Security.Principal;
using System.ServiceProcess;
using System.Security.Policy;

using FileSureInterface;
using FileSureCommon;

using TracerX;

using Microsoft.Reporting.WinForms;
using Utility;

namespace FileSureCSharp.Report_dialogs
{
    /// <summary>
    /// Report dialog. A run has two stages. First the service fills a temporary SQLite file for the
    /// date range and machines. Then the selected report's query runs against that file and the
    /// result is rendered into rvTabular. The file stays open between runs and is reused unless the
    /// new range extends outside the cached one or the machines differ.
    /// </summary>
    public class RunReportDlg : Form
    {
        /// <summary>
        /// Folder the report configurations are read from; an empty value stops the constructor
        /// from filling the report list, though Load fills it regardless.
        /// </summary>
        private string           m_reportsPath;
        /// <summary>
        /// Every configuration found under m_reportsPath, including the customizable ones that the
        /// combo leaves out. FromJobToForm searches this full list.
        /// </summary>
        private List<ReportConfig>      m_reportConfigs;
        /// <summary>
        /// Service proxy used to fill the temp database, to log job creation and to hand to the
        /// scheduling dialogs.
        /// </summary>
        private IFileSureService m_fileSureService;
        /// <summary>
        /// Path of the temp SQLite file. It stays empty until the first query, is then reused for
        /// the life of the dialog, and is deleted on close.
        /// </summary>
        string                       m_tempFile;
        /// <summary>
        /// Start of the range the temp database was last filled for, compared in
        /// ShouldRequeryService.
        /// </summary>
        DateTime                     m_reportStartTime;
        /// <summary>
        /// End of the range the temp database was last filled for, compared in
        /// ShouldRequeryService.
        /// </summary>
        DateTime                     m_reportEndTime;
        /// <summary>
        /// The machine list the temp database was filled for.
        /// </summary>
        string                       m_reportMachines;
        /// <summary>
        /// Set by RunQueryThread when the service call throws.
        /// </summary>
        volatile bool                m_queryFailed;
        /// <summary>
        /// Open connection to m_tempFile. It is null until the first successful service query and
        /// is set back to null when a query fails, which forces the next run to query again.
        /// </summary>
        SQLiteConnection             m_conn;

        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Standard designer dispose: releases the component container when disposing is true, then
        /// lets the base form free its controls.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code
        /// <summary>
        /// Builds a tab strip of Quick Report, Date Range and Machines, with E-Mail Delivery and
        /// Automate present but hidden. panel2, which holds Run and Close, is shared by every tab.
        /// Run is the form's AcceptButton and Close its CancelButton, so Enter runs a report and
        /// Escape closes with DialogResult.OK.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab1 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab2 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab3 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab4 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab5 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinDataSource.UltraDataColumn Name = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("Name");
            Infragistics.Win.UltraWinDataSource.UltraDataColumn Description = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("Description");
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance15 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance17 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance41 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance42 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance48 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance46 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance38 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance39 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance40 = new Infragistics.Win.Appearance();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(RunReportDlg));
            this.ultraTabPageControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.ultraButton4 = new Infragistics.Win.Misc.UltraButton();
            this.udsReports = new Infragistics.Win.UltraWinDataSource.UltraDataSource(this.components);
            this.ultraTabPageControl3 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.ubnRecurringReport = new Infragistics.Win.Misc.UltraButton();
            this.bnDownloadReports = new Infragistics.Win.Misc.UltraButton();
            this.ulblDescription = new Infragistics.Win.Misc.UltraLabel();
            this.comboReports = new System.Windows.Forms.ComboBox();
            this.label4 = new System.Windows.Forms.Label();
            this.comboQuickRange = new System.Windows.Forms.ComboBox();
            this.label3 = new System.Windows.Forms.Label();
            this.panel2 = new System.Windows.Forms.Panel();
            this.bnRunReport = new Infragistics.Win.Misc.UltraButton();
            this.bnClose = new Infragistics.Win.Misc.UltraButton();
            this.ultraTabPageControl2 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.ultraTabPageControl4 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.UltraLabel2 = new Infragistics.Win.Misc.UltraLabel();
            this.EndTime = new System.Windows.Forms.DateTimePicker();
            this.EndDate = new System.Windows.Forms.DateTimePicker();
            this.UltraLabel1 = new Infragistics.Win.Misc.UltraLabel();
            this.StartTime = new System.Windows.Forms.DateTimePicker();
            this.StartDate = new System.Windows.Forms.DateTimePicker();
            this.CustomRange = new System.Windows.Forms.RadioButton();
            this.PreviousNo = new Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit();
            this.rbPrevious = new System.Windows.Forms.RadioButton();
            this.PreviousCombo = new System.Windows.Forms.ComboBox();
            this.ultraTabPageControl5 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.cllbMachines = new System.Windows.Forms.CheckedListBox();
            this.panel1 = new System.Windows.Forms.Panel();
            this.rbSelectedComputers = new System.Windows.Forms.RadioButton();
            this.rbAllComputers = new System.Windows.Forms.RadioButton();
            this.ultraTabPageControl7 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.ultraTextEditor1 = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.ultraLabel5 = new Infragistics.Win.Misc.UltraLabel();
            this.niceline5 = new Utility.Niceline();
            this.radioButton3 = new System.Windows.Forms.RadioButton();
            this.radioButton4 = new System.Windows.Forms.RadioButton();
            this.niceline6 = new Utility.Niceline();
            this.checkBox8 = new System.Windows.Forms.CheckBox();
            this.checkBox9 = new System.Windows.Forms.CheckBox();
            this.checkBox10 = new System.Windows.Forms.CheckBox();
            this.checkBox11 = new System.Windows.Forms.CheckBox();
            this.checkBox12 = new System.Windows.Forms.CheckBox();
            this.checkBox13 = new System.Windows.Forms.CheckBox();
            this.checkBox14 = new System.Windows.Forms.CheckBox();
            this.ultraButton1 = new Infragistics.Win.Misc.UltraButton();
            this.ultraButton3 = new Infragistics.Win.Misc.UltraButton();
            this.ultraTabPageControl6 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.niceline2 = new Utility.Niceline();
            this.rbExcel = new System.Windows.Forms.RadioButton();
            this.rbPDF = new System.Windows.Forms.RadioButton();
            this.ultraLabel4 = new Infragistics.Win.Misc.UltraLabel();
            this.uteMailTo = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.ultraTabPageControl8 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.ultraLabel3 = new Infragistics.Win.Misc.UltraLabel();
            this.bnSaveJob = new Infragistics.Win.Misc.UltraButton();
            this.bnLoadJob = new Infragistics.Win.Misc.UltraButton();
            this.niceline1 = new Utility.Niceline();
            this.cbSunday = new System.Windows.Forms.CheckBox();
            this.cbSaturday = new System.Windows.Forms.CheckBox();
            this.cbFriday = new System.Windows.Forms.CheckBox();
            this.cbThursday = new System.Windows.Forms.CheckBox();
            this.cbWednesday = new System.Windows.Forms.CheckBox();
            this.cbTuesday = new System.Windows.Forms.CheckBox();
            this.cbMonday = new System.Windows.Forms.CheckBox();
            this.ultraTabSharedControlsPage1 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
            this.ultraTabControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabControl();
            this.rvTabular = new Microsoft.Reporting.WinForms.ReportViewer();
            ((System.ComponentModel.ISupportInitialize)(this.udsReports)).BeginInit();
            this.ultraTabPageControl3.SuspendLayout();
            this.panel2.SuspendLayout();
            this.ultraTabPageControl4.SuspendLayout();
            this.ultraTabPageControl5.SuspendLayout();
            this.panel1.SuspendLayout();
            this.ultraTabPageControl7.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraTextEditor1)).BeginInit();
            this.ultraTabPageControl6.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.uteMailTo)).BeginInit();
            this.ultraTabPageControl8.SuspendLayout();
            this.ultraTabPageControl1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).BeginInit();
            this.ultraTabControl1.SuspendLayout();
            this.SuspendLayout();
            // 
            // ultraTabPageControl1
            // 
            this.ultraTabPageControl1.Controls.Add(this.ultraButton4);
            this.ultraTabPageControl1.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl1.Name = "ultraTabPageControl1";
            this.ultraTabPageControl1.Size = new System.Drawing.Size(825, 74);
            // 
            // ultraButton4
            // 
            appearance10.Image = ((object)(resources.GetObject("appearance10.Image")));
            this.ultraButton4.Appearance = appearance10;
            this.ultraButton4.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.ultraButton4.Location = new System.Drawing.Point(725, 35);
            this.ultraButton4.Name = "ultraButton4";
            this.ultraButton4.Size = new System.Drawing.Size(97, 27);
            this.ultraButton4.TabIndex = 3;
            this.ultraButton4.Text = "Close";
            // 
            // udsReports
            // 
            this.udsReports.Band.Columns.AddRange(new object[] {
            Name,
            Description});
            // 
            // ultraTabPageControl3
            // 
            this.ultraTabPageControl3.Controls.Add(this.ubnRecurringReport);
            this.ultraTabPageControl3.Controls.Add(this.bnDownloadReports);
            this.ultraTabPageControl3.Controls.Add(this.ulblDescription);
            this.ultraTabPageControl3.Controls.Add(this.comboReports);
            this.ultraTabPageControl3.Controls.Add(this.label4);
            this.ultraTabPageControl3.Controls.Add(this.comboQuickRange);
            this.ultraTabPageControl3.Controls.Add(this.label3);
            this.ultraTabPageControl3.Controls.Add(this.panel2);
            this.ultraTabPageControl3.Location = new System.Drawing.Point(1, 22);
            this.ultraTabPageControl3.Name = "ultraTabPageControl3";
            this.ultraTabPageControl3.Size = new System.Drawing.Size(827, 81);
            // 
            // ubnRecurringReport
            // 
            appearance2.Image = ((object)(resources.GetObject("Appearance2.Image")));
            this.ubnRecurringReport.Appearance = appearance2;
            this.ubnRecurringReport.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007CommandButton;
            this.ubnRecurringReport.Location = new System.Drawing.Point(45, 50);
            this.ubnRecurringReport.Name = "ubnRecurringReport";
            this.ubnRecurringReport.Size = new System.Drawing.Size(186, 24);
            this.ubnRecurringReport.TabIndex = 11;
            this.ubnRecurringReport.Text = "Schedule Recurring Reports";
            this.ubnRecurringReport.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.ubnRecurringReport.Click += new System.EventHandler(this.ubnRecurringReport_Click);
            // 
            // bnDownloadReports
            // 
            appearance15.Image = ((object)(resources.GetObject("appearance14.Image")));
            this.bnDownloadReports.Appearance = appearance15;
            this.bnDownloadReports.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007CommandButton;
            this.bnDownloadReports.Location = new System.Drawing.Point(45, 25);
            this.bnDownloadReports.Name = "bnDownloadReports";
            this.bnDownloadReports.Size = new System.Drawing.Size(186, 24);
            this.bnDownloadReports.TabIndex = 10;
            this.bnDownloadReports.Text = "Check website for new reports";
            this.bnDownloadReports.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.bnDownloadReports.Click += new System.EventHandler(this.bnDownloadReports_Click);
            // 
            // ulblDescription
            // 
            this.ulblDescription.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            appearance17.BackColor = Color.Yellow;
            appearance17.TextVAlignAsString = "Top";
            this.ulblDescription.Appearance = appearance17;
            this.ulblDescription.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.None;
            this.ulblDescription.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Solid;
            this.ulblDescription.Location = new System.Drawing.Point(289, 34);
            this.ulblDescription.Name = "ulblDescription";
            this.ulblDescription.Size = new System.Drawing.Size(448, 40);
            this.ulblDescription.TabIndex = 9;
            this.ulblDescription.Text = "ulblDescription";
            // 
            // comboReports
            // 
            this.comboReports.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right)));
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
            this.comboReports.Location = new System.Drawing.Point(289, 9);
            this.comboReports.Name = "comboReports";
            this.comboReports.Size = new System.Drawing.Size(448, 21);
            this.comboReports.Sorted = true;
            this.comboReports.TabIndex = 8;
            this.comboReports.SelectedIndexChanged += new System.EventHandler(this.comboReports_SelectedIndexChanged);
            // 
            // label4
            // 
            this.label4.AutoSize = true;
            this.label4.BackColor = System.Drawing.Color.Transparent;
            this.label4.Location = new System.Drawing.Point(243, 6);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(42, 13);
            this.label4.TabIndex = 7;
            this.label4.Text = "Report:";
            // 
            // comboQuickRange
            // 
            this.comboQuickRange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboQuickRange.FormattingEnabled = true;
            this.comboQuickRange.Location = new System.Drawing.Point(45, 2);
            this.comboQuickRange.Name = "comboQuickRange";
            this.comboQuickRange.Size = new System.Drawing.Size(186, 21);
            this.comboQuickRange.TabIndex = 4;
            this.comboQuickRange.SelectedIndexChanged += new System.EventHandler(this.comboQuickRange_SelectedIndexChanged);
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.BackColor = System.Drawing.Color.Transparent;
            this.label3.Location = new System.Drawing.Point(3, 6);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(42, 13);
            this.label3.TabIndex = 5;
            this.label3.Text = "Range:";
            // 
            // panel2
            // 
            this.panel2.BackColor = System.Drawing.Color.Transparent;
            this.panel2.Controls.Add(this.bnRunReport);
            this.panel2.Controls.Add(this.bnClose);
            this.panel2.Dock = System.Windows.Forms.DockStyle.Right;
            this.panel2.Location = new System.Drawing.Point(744, 0);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(83, 81);
            this.panel2.TabIndex = 8;
            // 
            // bnRunReport
            // 
            this.bnRunReport.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance3.Image = ((object)(resources.GetObject("appearance3.Image")));
            this.bnRunReport.Appearance = appearance3;
            this.bnRunReport.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007CommandButton;
            this.bnRunReport.Location = new System.Drawing.Point(7, 3);
            this.bnRunReport.Name = "bnRunReport";
            this.bnRunReport.Size = new System.Drawing.Size(67, 31);
            this.bnRunReport.TabIndex = 3;
            this.bnRunReport.Text = "Run";
            this.bnRunReport.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.bnRunReport.Click += new System.EventHandler(this.bnRunReport_Click);
            // 
            // bnClose
            // 
            this.bnClose.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance7.Image = global::FileSureCSharp.Properties.Resources.Close16x16;
            this.bnClose.Appearance = appearance7;
            this.bnClose.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007CommandButton;
            this.bnClose.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.bnClose.Location = new System.Drawing.Point(7, 41);
            this.bnClose.Name = "bnClose";
            this.bnClose.Size = new System.Drawing.Size(67, 31);
            this.bnClose.TabIndex = 4;
            this.bnClose.Text = "Close";
            this.bnClose.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            // 
            // ultraTabPageControl2
            // 
            this.ultraTabPageControl2.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl2.Name = "ultraTabPageControl2";
            this.ultraTabPageControl2.Size = new System.Drawing.Size(825, 74);
            // 
            // ultraTabPageControl4
            // 
            this.ultraTabPageControl4.Controls.Add(this.UltraLabel2);
            this.ultraTabPageControl4.Controls.Add(this.EndTime);
            this.ultraTabPageControl4.Controls.Add(this.EndDate);
            this.ultraTabPageControl4.Controls.Add(this.UltraLabel1);
            this.ultraTabPageControl4.Controls.Add(this.StartTime);
            this.ultraTabPageControl4.Controls.Add(this.StartDate);
            this.ultraTabPageControl4.Controls.Add(this.CustomRange);
            this.ultraTabPageControl4.Controls.Add(this.PreviousNo);
            this.ultraTabPageControl4.Controls.Add(this.rbPrevious);
            this.ultraTabPageControl4.Controls.Add(this.PreviousCombo);
            this.ultraTabPageControl4.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl4.Name = "ultraTabPageControl4";
            this.ultraTabPageControl4.Size = new System.Drawing.Size(827, 81);
            // 
            // UltraLabel2
            // 
            appearance41.BackColor = System.Drawing.Color.Transparent;
            appearance41.TextHAlignAsString = "Right";
            this.UltraLabel2.Appearance = appearance41;
            this.UltraLabel2.Location = new System.Drawing.Point(552, 6);
            this.UltraLabel2.Name = "UltraLabel2";
            this.UltraLabel2.Size = new System.Drawing.Size(33, 16);
            this.UltraLabel2.TabIndex = 58;
            this.UltraLabel2.Text = "To:";
            // 
            // EndTime
            // 
            this.EndTime.Format = System.Windows.Forms.DateTimePickerFormat.Time;
            this.EndTime.Location = new System.Drawing.Point(591, 28);
            this.EndTime.Name = "EndTime";
            this.EndTime.ShowUpDown = true;
            this.EndTime.Size = new System.Drawing.Size(96, 20);
            this.EndTime.TabIndex = 57;
            this.EndTime.ValueChanged += new System.EventHandler(this.EndTime_ValueChanged);
            // 
            // EndDate
            // 
            this.EndDate.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.EndDate.Location = new System.Drawing.Point(591, 4);
            this.EndDate.Name = "EndDate";
            this.EndDate.Size = new System.Drawing.Size(96, 20);
            this.EndDate.TabIndex = 56;
            this.EndDate.ValueChanged += new System.EventHandler(this.EndDate_ValueChanged);
            // 
            // UltraLabel1
            // 
            this.UltraLabel1.AutoSize = true;
            appearance42.BackColor = System.Drawing.Color.Transparent;
            appearance42.TextHAlignAsString = "Right";
            this.UltraLabel1.Appearance = appearance42;
            this.UltraLabel1.Location = new System.Drawing.Point(409, 7);
            this.UltraLabel1.Name = "UltraLabel1";
            this.UltraLabel1.Size = new System.Drawing.Size(34, 14);
            this.UltraLabel1.TabIndex = 55;
            this.UltraLabel1.Text = "From:";
            // 
            // StartTime
            // 
            this.StartTime.CausesValidation = false;
            this.StartTime.Checked = false;
            this.StartTime.Format = System.Windows.Forms.DateTimePickerFormat.Time;
            this.StartTime.Location = new System.Drawing.Point(449, 28);
            this.StartTime.Name = "StartTime";
            this.StartTime.ShowUpDown = true;
            this.StartTime.Size = new System.Drawing.Size(96, 20);
            this.StartTime.TabIndex = 54;
            this.StartTime.ValueChanged += new System.EventHandler(this.StartTime_ValueChanged);
            // 
            // StartDate
            // 
            this.StartDate.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.StartDate.Location = new System.Drawing.Point(449, 4);
            this.StartDate.Name = "StartDate";
            this.StartDate.Size = new System.Drawing.Size(96, 20);
            this.StartDate.TabIndex = 53;
            this.StartDate.ValueChanged += new System.EventHandler(this.StartDate_ValueChanged);
            // 
            // CustomRange
            // 
            this.CustomRange.AutoSize = true;
            this.CustomRange.BackColor = System.Drawing.Color.Transparent;
            this.CustomRange.Location = new System.Drawing.Point(341, 5);
            this.CustomRange.Name = "CustomRange";
            this.CustomRange.Size = new System.Drawing.Size(57, 17);
            this.CustomRange.TabIndex = 52;
            this.CustomRange.Text = "Range";
            this.CustomRange.UseVisualStyleBackColor = false;
            this.CustomRange.CheckedChanged += new System.EventHandler(this.CustomRange_CheckedChanged);
            // 
            // PreviousNo
            // 
            this.PreviousNo.EditAs = Infragistics.Win.UltraWinMaskedEdit.EditAsType.UnsignedInt;
            this.PreviousNo.InputMask = "nnn";
            this.PreviousNo.Location = new System.Drawing.Point(96, 4);
            this.PreviousNo.MaxValue = "999";
            this.PreviousNo.MinValue = "1";
            this.PreviousNo.Name = "PreviousNo";
            this.PreviousNo.PromptChar = ' ';
            this.PreviousNo.Size = new System.Drawing.Size(41, 20);
            this.PreviousNo.TabIndex = 51;
            this.PreviousNo.Text = "1";
            this.PreviousNo.ValueChanged += new System.EventHandler(this.PreviousNo_ValueChanged);
            // 
            // rbPrevious
            // 
            this.rbPrevious.BackColor = System.Drawing.Color.Transparent;
            this.rbPrevious.Checked = true;
            this.rbPrevious.Location = new System.Drawing.Point(30, 6);
            this.rbPrevious.Name = "rbPrevious";
            this.rbPrevious.Size = new System.Drawing.Size(72, 16);
            this.rbPrevious.TabIndex = 49;
            this.rbPrevious.TabStop = true;
            this.rbPrevious.Text = "Previous";
            this.rbPrevious.UseVisualStyleBackColor = false;
            this.rbPrevious.CheckedChanged += new System.EventHandler(this.Previous_CheckedChanged);
            // 
            // PreviousCombo
            // 
            this.PreviousCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.PreviousCombo.Items.AddRange(new object[] {
            "hours",
            "days",
            "weeks",
            "months",
            "years"});
            this.PreviousCombo.Location = new System.Drawing.Point(143, 4);
            this.PreviousCombo.Name = "PreviousCombo";
            this.PreviousCombo.Size = new System.Drawing.Size(117, 21);
            this.PreviousCombo.TabIndex = 50;
            this.PreviousCombo.SelectedValueChanged += new System.EventHandler(this.PreviousCombo_SelectedValueChanged);
            // 
            // ultraTabPageControl5
            // 
            this.ultraTabPageControl5.Controls.Add(this.cllbMachines);
            this.ultraTabPageControl5.Controls.Add(this.panel1);
            this.ultraTabPageControl5.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl5.Name = "ultraTabPageControl5";
            this.ultraTabPageControl5.Size = new System.Drawing.Size(827, 81);
            // 
            // cllbMachines
            // 
            this.cllbMachines.CheckOnClick = true;
            this.cllbMachines.Dock = System.Windows.Forms.DockStyle.Fill;
            this.cllbMachines.FormattingEnabled = true;
            this.cllbMachines.IntegralHeight = false;
            this.cllbMachines.Location = new System.Drawing.Point(137, 0);
            this.cllbMachines.Name = "cllbMachines";
            this.cllbMachines.ScrollAlwaysVisible = true;
            this.cllbMachines.Size = new System.Drawing.Size(690, 81);
            this.cllbMachines.TabIndex = 5;
            this.cllbMachines.MouseUp += new System.Windows.Forms.MouseEventHandler(this.cllbMachines_MouseUp);
            // 
            // panel1
            // 
            this.panel1.Controls.Add(this.rbSelectedComputers);
            this.panel1.Controls.Add(this.rbAllComputers);
            this.panel1.Dock = System.Windows.Forms.DockStyle.Left;
            this.panel1.Location = new System.Drawing.Point(0, 0);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(137, 81);
            this.panel1.TabIndex = 6;
            // 
            // rbSelectedComputers
            // 
            this.rbSelectedComputers.AutoSize = true;
            this.rbSelectedComputers.Location = new System.Drawing.Point(9, 36);
            this.rbSelectedComputers.Name = "rbSelectedComputers";
            this.rbSelectedComputers.Size = new System.Drawing.Size(119, 17);
            this.rbSelectedComputers.TabIndex = 1;
            this.rbSelectedComputers.TabStop = true;
            this.rbSelectedComputers.Text = "Selected computers";
            this.rbSelectedComputers.UseVisualStyleBackColor = true;
            this.rbSelectedComputers.CheckedChanged += new System.EventHandler(this.rbSelectedComputers_CheckedChanged);
            // 
            // rbAllComputers
            // 
            this.rbAllComputers.AutoSize = true;
            this.rbAllComputers.Location = new System.Drawing.Point(9, 8);
            this.rbAllComputers.Name = "rbAllComputers";
            this.rbAllComputers.Size = new System.Drawing.Size(88, 17);
            this.rbAllComputers.TabIndex = 0;
            this.rbAllComputers.TabStop = true;
            this.rbAllComputers.Text = "All computers";
            this.rbAllComputers.UseVisualStyleBackColor = true;
            this.rbAllComputers.CheckedChanged += new System.EventHandler(this.rbAllComputers_CheckedChanged);
            // 
            // ultraTabPageControl7
            // 
            this.ultraTabPageControl7.Controls.Add(this.ultraTextEditor1);
            this.ultraTabPageControl7.Controls.Add(this.ultraLabel5);
            this.ultraTabPageControl7.Controls.Add(this.niceline5);
            this.ultraTabPageControl7.Controls.Add(this.radioButton3);
            this.ultraTabPageControl7.Controls.Add(this.radioButton4);
            this.ultraTabPageControl7.Controls.Add(this.niceline6);
            this.ultraTabPageControl7.Controls.Add(this.checkBox8);
            this.ultraTabPageControl7.Controls.Add(this.checkBox9);
            this.ultraTabPageControl7.Controls.Add(this.checkBox10);
            this.ultraTabPageControl7.Controls.Add(this.checkBox11);
            this.ultraTabPageControl7.Controls.Add(this.checkBox12);
            this.ultraTabPageControl7.Controls.Add(this.checkBox13);
            this.ultraTabPageControl7.Controls.Add(this.checkBox14);
            this.ultraTabPageControl7.Controls.Add(this.ultraButton1);
            this.ultraTabPageControl7.Controls.Add(this.ultraButton3);
            this.ultraTabPageControl7.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl7.Name = "ultraTabPageControl7";
            this.ultraTabPageControl7.Size = new System.Drawing.Size(825, 67);
            // 
            // ultraTextEditor1
            // 
            this.ultraTextEditor1.Location = new System.Drawing.Point(58, 44);
            this.ultraTextEditor1.Multiline = true;
            this.ultraTextEditor1.Name = "ultraTextEditor1";
            this.ultraTextEditor1.Size = new System.Drawing.Size(682, 19);
            this.ultraTextEditor1.TabIndex = 57;
            // 
            // ultraLabel5
            // 
            this.ultraLabel5.AutoSize = true;
            appearance46.BackColor = System.Drawing.Color.Transparent;
            this.ultraLabel5.Appearance = appearance46;
            this.ultraLabel5.Location = new System.Drawing.Point(11, 46);
            this.ultraLabel5.Name = "ultraLabel5";
            this.ultraLabel5.Size = new System.Drawing.Size(41, 14);
            this.ultraLabel5.TabIndex = 58;
            this.ultraLabel5.Text = "Mail to:";
            // 
            // niceline5
            // 
            this.niceline5.BackColor = System.Drawing.Color.Transparent;
            this.niceline5.Caption = "Delivery format";
            this.niceline5.CaptionMarginSpace = 0;
            this.niceline5.Location = new System.Drawing.Point(537, 0);
            this.niceline5.Name = "niceline5";
            this.niceline5.Size = new System.Drawing.Size(150, 15);
            this.niceline5.TabIndex = 67;
            // 
            // radioButton3
            // 
            this.radioButton3.AutoSize = true;
            this.radioButton3.BackColor = System.Drawing.Color.Transparent;
            this.radioButton3.Location = new System.Drawing.Point(670, 21);
            this.radioButton3.Name = "radioButton3";
            this.radioButton3.Size = new System.Drawing.Size(70, 17);
            this.radioButton3.TabIndex = 66;
            this.radioButton3.Text = "Excel File";
            this.radioButton3.UseVisualStyleBackColor = false;
            // 
            // radioButton4
            // 
            this.radioButton4.AutoSize = true;
            this.radioButton4.BackColor = System.Drawing.Color.Transparent;
            this.radioButton4.Checked = true;
            this.radioButton4.Location = new System.Drawing.Point(553, 21);
            this.radioButton4.Name = "radioButton4";
            this.radioButton4.Size = new System.Drawing.Size(111, 17);
            this.radioButton4.TabIndex = 65;
            this.radioButton4.TabStop = true;
            this.radioButton4.Text = "Acrobat File (PDF)";
            this.radioButton4.UseVisualStyleBackColor = false;
            // 
            // niceline6
            // 
            this.niceline6.BackColor = System.Drawing.Color.Transparent;
            this.niceline6.Caption = "Schedule";
            this.niceline6.CaptionMarginSpace = 0;
            this.niceline6.Location = new System.Drawing.Point(8, 0);
            this.niceline6.Name = "niceline6";
            this.niceline6.Size = new System.Drawing.Size(227, 15);
            this.niceline6.TabIndex = 64;
            // 
            // checkBox8
            // 
            this.checkBox8.AutoSize = true;
            this.checkBox8.BackColor = System.Drawing.Color.Transparent;
            this.checkBox8.Location = new System.Drawing.Point(464, 21);
            this.checkBox8.Name = "checkBox8";
            this.checkBox8.Size = new System.Drawing.Size(62, 17);
            this.checkBox8.TabIndex = 61;
            this.checkBox8.Text = "Sunday";
            this.checkBox8.UseVisualStyleBackColor = false;
            // 
            // checkBox9
            // 
            this.checkBox9.AutoSize = true;
            this.checkBox9.BackColor = System.Drawing.Color.Transparent;
            this.checkBox9.Location = new System.Drawing.Point(388, 21);
            this.checkBox9.Name = "checkBox9";
            this.checkBox9.Size = new System.Drawing.Size(68, 17);
            this.checkBox9.TabIndex = 60;
            this.checkBox9.Text = "Saturday";
            this.checkBox9.UseVisualStyleBackColor = false;
            // 
            // checkBox10
            // 
            this.checkBox10.AutoSize = true;
            this.checkBox10.BackColor = System.Drawing.Color.Transparent;
            this.checkBox10.Location = new System.Drawing.Point(322, 21);
            this.checkBox10.Name = "checkBox10";
            this.checkBox10.Size = new System.Drawing.Size(54, 17);
            this.checkBox10.TabIndex = 59;
            this.checkBox10.Text = "Friday";
            this.checkBox10.UseVisualStyleBackColor = false;
            // 
            // checkBox11
            // 
            this.checkBox11.AutoSize = true;
            this.checkBox11.BackColor = System.Drawing.Color.Transparent;
            this.checkBox11.Location = new System.Drawing.Point(248, 21);
            this.checkBox11.Name = "checkBox11";
            this.checkBox11.Size = new System.Drawing.Size(70, 17);
            this.checkBox11.TabIndex = 63;
            this.checkBox11.Text = "Thursday";
            this.checkBox11.UseVisualStyleBackColor = false;
            // 
            // checkBox12
            // 
            this.checkBox12.AutoSize = true;
            this.checkBox12.BackColor = System.Drawing.Color.Transparent;
            this.checkBox12.Location = new System.Drawing.Point(164, 21);
            this.checkBox12.Name = "checkBox12";
            this.checkBox12.Size = new System.Drawing.Size(83, 17);
            this.checkBox12.TabIndex = 58;
            this.checkBox12.Text = "Wednesday";
            this.checkBox12.UseVisualStyleBackColor = false;
            // 
            // checkBox13
            // 
            this.checkBox13.AutoSize = true;
            this.checkBox13.BackColor = System.Drawing.Color.Transparent;
            this.checkBox13.Location = new System.Drawing.Point(98, 21);
            this.checkBox13.Name = "checkBox13";
            this.checkBox13.Size = new System.Drawing.Size(67, 17);
            this.checkBox13.TabIndex = 62;
            this.checkBox13.Text = "Tuesday";
            this.checkBox13.UseVisualStyleBackColor = false;
            // 
            // checkBox14
            // 
            this.checkBox14.AutoSize = true;
            this.checkBox14.BackColor = System.Drawing.Color.Transparent;
            this.checkBox14.Location = new System.Drawing.Point(24, 21);
            this.checkBox14.Name = "checkBox14";
            this.checkBox14.Size = new System.Drawing.Size(64, 17);
            this.checkBox14.TabIndex = 57;
            this.checkBox14.Text = "Monday";
            this.checkBox14.UseVisualStyleBackColor = false;
            // 
            // ultraButton1
            // 
            appearance48.Image = ((object)(resources.GetObject("appearance12.Image")));
            this.ultraButton1.Appearance = appearance48;
            this.ultraButton1.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.ultraButton1.Location = new System.Drawing.Point(752, 33);
            this.ultraButton1.Name = "ultraButton1";
            this.ultraButton1.Size = new System.Drawing.Size(67, 27);
            this.ultraButton1.TabIndex = 3;
            this.ultraButton1.Text = "Close";
            // 
            // ultraButton3
            // 
            appearance9.Image = ((object)(resources.GetObject("appearance13.Image")));
            this.ultraButton3.Appearance = appearance9;
            this.ultraButton3.Location = new System.Drawing.Point(752, 2);
            this.ultraButton3.Name = "ultraButton3";
            this.ultraButton3.Size = new System.Drawing.Size(67, 27);
            this.ultraButton3.TabIndex = 2;
            this.ultraButton3.Text = "Run";
            // 
            // ultraTabPageControl6
            // 
            this.ultraTabPageControl6.Controls.Add(this.niceline2);
            this.ultraTabPageControl6.Controls.Add(this.rbExcel);
            this.ultraTabPageControl6.Controls.Add(this.rbPDF);
            this.ultraTabPageControl6.Controls.Add(this.ultraLabel4);
            this.ultraTabPageControl6.Controls.Add(this.uteMailTo);
            this.ultraTabPageControl6.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl6.Name = "ultraTabPageControl6";
            this.ultraTabPageControl6.Size = new System.Drawing.Size(827, 81);
            // 
            // niceline2
            // 
            this.niceline2.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.niceline2.BackColor = System.Drawing.Color.Transparent;
            this.niceline2.Caption = "Delivery format";
            this.niceline2.CaptionMarginSpace = 0;
            this.niceline2.Location = new System.Drawing.Point(617, 0);
            this.niceline2.Name = "niceline2";
            this.niceline2.Size = new System.Drawing.Size(122, 15);
            this.niceline2.TabIndex = 44;
            // 
            // rbExcel
            // 
            this.rbExcel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.rbExcel.AutoSize = true;
            this.rbExcel.BackColor = System.Drawing.Color.Transparent;
            this.rbExcel.Location = new System.Drawing.Point(635, 43);
            this.rbExcel.Name = "rbExcel";
            this.rbExcel.Size = new System.Drawing.Size(70, 17);
            this.rbExcel.TabIndex = 43;
            this.rbExcel.Text = "Excel File";
            this.rbExcel.UseVisualStyleBackColor = false;
            // 
            // rbPDF
            // 
            this.rbPDF.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.rbPDF.AutoSize = true;
            this.rbPDF.BackColor = System.Drawing.Color.Transparent;
            this.rbPDF.Checked = true;
            this.rbPDF.Location = new System.Drawing.Point(635, 19);
            this.rbPDF.Name = "rbPDF";
            this.rbPDF.Size = new System.Drawing.Size(111, 17);
            this.rbPDF.TabIndex = 42;
            this.rbPDF.TabStop = true;
            this.rbPDF.Text = "Acrobat File (PDF)";
            this.rbPDF.UseVisualStyleBackColor = false;
            // 
            // ultraLabel4
            // 
            this.ultraLabel4.AutoSize = true;
            appearance38.BackColor = System.Drawing.Color.Transparent;
            this.ultraLabel4.Appearance = appearance38;
            this.ultraLabel4.Location = new System.Drawing.Point(3, 26);
            this.ultraLabel4.Name = "ultraLabel4";
            this.ultraLabel4.Size = new System.Drawing.Size(41, 14);
            this.ultraLabel4.TabIndex = 34;
            this.ultraLabel4.Text = "Mail to:";
            // 
            // uteMailTo
            // 
            this.uteMailTo.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.uteMailTo.Location = new System.Drawing.Point(46, 3);
            this.uteMailTo.Multiline = true;
            this.uteMailTo.Name = "uteMailTo";
            this.uteMailTo.Size = new System.Drawing.Size(565, 61);
            this.uteMailTo.TabIndex = 33;
            // 
            // ultraTabPageControl8
            // 
            this.ultraTabPageControl8.Controls.Add(this.ultraLabel3);
            this.ultraTabPageControl8.Controls.Add(this.bnSaveJob);
            this.ultraTabPageControl8.Controls.Add(this.bnLoadJob);
            this.ultraTabPageControl8.Controls.Add(this.niceline1);
            this.ultraTabPageControl8.Controls.Add(this.cbSunday);
            this.ultraTabPageControl8.Controls.Add(this.cbSaturday);
            this.ultraTabPageControl8.Controls.Add(this.cbFriday);
            this.ultraTabPageControl8.Controls.Add(this.cbThursday);
            this.ultraTabPageControl8.Controls.Add(this.cbWednesday);
            this.ultraTabPageControl8.Controls.Add(this.cbTuesday);
            this.ultraTabPageControl8.Controls.Add(this.cbMonday);
            this.ultraTabPageControl8.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl8.Name = "ultraTabPageControl8";
            this.ultraTabPageControl8.Size = new System.Drawing.Size(827, 81);
            // 
            // ultraLabel3
            // 
            this.ultraLabel3.AutoSize = true;
            appearance39.BackColor = System.Drawing.Color.Transparent;
            this.ultraLabel3.Appearance = appearance39;
            this.ultraLabel3.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.ultraLabel3.Location = new System.Drawing.Point(4, 5);
            this.ultraLabel3.Name = "ultraLabel3";
            this.ultraLabel3.Size = new System.Drawing.Size(426, 14);
            this.ultraLabel3.TabIndex = 60;
            this.ultraLabel3.Text = "Please define what days you would like this report to be ran and save it as a Job" +
                ".";
            // 
            // bnSaveJob
            // 
            this.bnSaveJob.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            appearance40.Image = ((object)(resources.GetObject("appearance8.Image")));
            this.bnSaveJob.Appearance = appearance40;
            this.bnSaveJob.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007CommandButton;
            this.bnSaveJob.Location = new System.Drawing.Point(590, 4);
            this.bnSaveJob.Name = "bnSaveJob";
            this.bnSaveJob.Size = new System.Drawing.Size(160, 27);
            this.bnSaveJob.TabIndex = 59;
            this.bnSaveJob.Text = "Save as Scheduled Job";
            this.bnSaveJob.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.bnSaveJob.Click += new System.EventHandler(this.bnSaveJob_Click);
            // 
            // bnLoadJob
            // 
            this.bnLoadJob.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            appearance1.Image = ((object)(resources.GetObject("appearance9.Image")));
            this.bnLoadJob.Appearance = appearance1;
            this.bnLoadJob.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007CommandButton;
            this.bnLoadJob.Location = new System.Drawing.Point(590, 38);
            this.bnLoadJob.Name = "bnLoadJob";
            this.bnLoadJob.Size = new System.Drawing.Size(160, 27);
            this.bnLoadJob.TabIndex = 58;
            this.bnLoadJob.Text = "Load from Scheduled Job";
            this.bnLoadJob.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.bnLoadJob.Click += new System.EventHandler(this.bnLoadJob_Click);
            // 
            // niceline1
            // 
            this.niceline1.BackColor = System.Drawing.Color.Transparent;
            this.niceline1.Caption = "Schedule";
            this.niceline1.CaptionMarginSpace = 0;
            this.niceline1.Location = new System.Drawing.Point(0, 27);
            this.niceline1.Name = "niceline1";
            this.niceline1.Size = new System.Drawing.Size(306, 15);
            this.niceline1.TabIndex = 53;
            // 
            // cbSunday
            // 
            this.cbSunday.AutoSize = true;
            this.cbSunday.BackColor = System.Drawing.Color.Transparent;
            this.cbSunday.Location = new System.Drawing.Point(473, 44);
            this.cbSunday.Name = "cbSunday";
            this.cbSunday.Size = new System.Drawing.Size(62, 17);
            this.cbSunday.TabIndex = 50;
            this.cbSunday.Text = "Sunday";
            this.cbSunday.UseVisualStyleBackColor = false;
            this.cbSunday.CheckedChanged += new System.EventHandler(this.cbSunday_CheckedChanged);
            // 
            // cbSaturday
            // 
            this.cbSaturday.AutoSize = true;
            this.cbSaturday.BackColor = System.Drawing.Color.Transparent;
            this.cbSaturday.Location = new System.Drawing.Point(397, 44);
            this.cbSaturday.Name = "cbSaturday";
            this.cbSaturday.Size = new System.Drawing.Size(68, 17);
            this.cbSaturday.TabIndex = 49;
            this.cbSaturday.Text = "Saturday";
            this.cbSaturday.UseVisualStyleBackColor = false;
            this.cbSaturday.CheckedChanged += new System.EventHandler(this.cbSaturday_CheckedChanged);
            // 
            // cbFriday
            // 
            this.cbFriday.AutoSize = true;
            this.cbFriday.BackColor = System.Drawing.Color.Transparent;
            this.cbFriday.Location = new System.Drawing.Point(337, 44);
            this.cbFriday.Name = "cbFriday";
            this.cbFriday.Size = new System.Drawing.Size(54, 17);
            this.cbFriday.TabIndex = 48;
            this.cbFriday.Text = "Friday";
            this.cbFriday.UseVisualStyleBackColor = false;
            this.cbFriday.CheckedChanged += new System.EventHandler(this.cbFriday_CheckedChanged);
            // 
            // cbThursday
            // 
            this.cbThursday.AutoSize = true;
            this.cbThursday.BackColor = System.Drawing.Color.Transparent;
            this.cbThursday.Location = new System.Drawing.Point(259, 44);
            this.cbThursday.Name = "cbThursday";
            this.cbThursday.Size = new System.Drawing.Size(70, 17);
            this.cbThursday.TabIndex = 52;
            this.cbThursday.Text = "Thursday";
            this.cbThursday.UseVisualStyleBackColor = false;
            this.cbThursday.CheckedChanged += new System.EventHandler(this.cbThursday_CheckedChanged);
            // 
            // cbWednesday
            // 
            this.cbWednesday.AutoSize = true;
            this.cbWednesday.BackColor = System.Drawing.Color.Transparent;
            this.cbWednesday.Location = new System.Drawing.Point(168, 44);
            this.cbWednesday.Name = "cbWednesday";
            this.cbWednesday.Size = new System.Drawing.Size(83, 17);
            this.cbWednesday.TabIndex = 47;
            this.cbWednesday.Text = "Wednesday";
            this.cbWednesday.UseVisualStyleBackColor = false;
            this.cbWednesday.CheckedChanged += new System.EventHandler(this.cbWednesday_CheckedChanged);
            // 
            // cbTuesday
            // 
            this.cbTuesday.AutoSize = true;
            this.cbTuesday.BackColor = System.Drawing.Color.Transparent;
            this.cbTuesday.Location = new System.Drawing.Point(93, 44);
            this.cbTuesday.Name = "cbTuesday";
            this.cbTuesday.Size = new System.Drawing.Size(67, 17);
            this.cbTuesday.TabIndex = 51;
            this.cbTuesday.Text = "Tuesday";
            this.cbTuesday.UseVisualStyleBackColor = false;
            this.cbTuesday.CheckedChanged += new System.EventHandler(this.cbTuesday_CheckedChanged);
            // 
            // cbMonday
            // 
            this.cbMonday.AutoSize = true;
            this.cbMonday.BackColor = System.Drawing.Color.Transparent;
            this.cbMonday.Location = new System.Drawing.Point(21, 44);
            this.cbMonday.Name = "cbMonday";
            this.cbMonday.Size = new System.Drawing.Size(64, 17);
            this.cbMonday.TabIndex = 46;
            this.cbMonday.Text = "Monday";
            this.cbMonday.UseVisualStyleBackColor = false;
            this.cbMonday.CheckedChanged += new System.EventHandler(this.cbMonday_CheckedChanged);
            // 
            // ultraTabSharedControlsPage1
            // 
            this.ultraTabSharedControlsPage1.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabSharedControlsPage1.Name = "ultraTabSharedControlsPage1";
            this.ultraTabSharedControlsPage1.Size = new System.Drawing.Size(827, 81);
            // 
            // ultraTabControl1
            // 
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl3);
            this.ultraTabControl1.Controls.Add(this.ultraTabSharedControlsPage1);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl4);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl5);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl6);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl8);
            this.ultraTabControl1.Dock = System.Windows.Forms.DockStyle.Top;
            this.ultraTabControl1.Location = new System.Drawing.Point(0, 0);
            this.ultraTabControl1.Name = "ultraTabControl1";
            this.ultraTabControl1.SharedControls.AddRange(new System.Windows.Forms.Control[] {
            this.panel2});
            this.ultraTabControl1.SharedControlsPage = this.ultraTabSharedControlsPage1;
            this.ultraTabControl1.Size = new System.Drawing.Size(829, 104);
            this.ultraTabControl1.TabIndex = 5;
            ultraTab1.TabPage = this.ultraTabPageControl3;
            ultraTab1.Text = "Quick Report";
            ultraTab2.TabPage = this.ultraTabPageControl4;
            ultraTab2.Text = "Date Range";
            ultraTab3.TabPage = this.ultraTabPageControl5;
            ultraTab3.Text = "Machines";
            ultraTab4.TabPage = this.ultraTabPageControl6;
            ultraTab4.Text = "E-Mail Delivery";
            ultraTab4.Visible = false;
            ultraTab5.TabPage = this.ultraTabPageControl8;
            ultraTab5.Text = "Automate";
            ultraTab5.Visible = false;
            this.ultraTabControl1.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            ultraTab1,
            ultraTab2,
            ultraTab3,
            ultraTab4,
            ultraTab5});
            this.ultraTabControl1.ViewStyle = Infragistics.Win.UltraWinTabControl.ViewStyle.Office2007;
            // 
            // rvTabular
            //
            this.rvTabular.Dock = System.Windows.Forms.DockStyle.Fill;
            this.rvTabular.Location = new System.Drawing.Point(0, 104);
            this.rvTabular.Name = "rvTabular";
            this.rvTabular.Size = new System.Drawing.Size(829, 475);
            this.rvTabular.TabIndex = 6;
            // 
            // RunReportDlg
            // 
            this.AcceptButton = this.bnRunReport;
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.bnClose;
            this.ClientSize = new System.Drawing.Size(829, 579);
            this.Controls.Add(this.rvTabular);
            this.Controls.Add(this.ultraTabControl1);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MinimumSize = new System.Drawing.Size(800, 600);
            this.Name = "RunReportDlg";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "Run Report";
            this.FormClosed += new System.Windows.Forms.FormClosedEventHandler(this.DefineRunReportDlg_FormClosed);
            this.Load += new System.EventHandler(this.DefineRunReportDlg_Load);
            ((System.ComponentModel.ISupportInitialize)(this.udsReports)).EndInit();
            this.ultraTabPageControl3.ResumeLayout(false);
            this.ultraTabPageControl3.PerformLayout();
            this.panel2.ResumeLayout(false);
            this.ultraTabPageControl4.ResumeLayout(false);
            this.ultraTabPageControl4.PerformLayout();
            this.ultraTabPageControl5.ResumeLayout(false);
            this.panel1.ResumeLayout(false);
            this.panel1.PerformLayout();
            this.ultraTabPageControl7.ResumeLayout(false);
            this.ultraTabPageControl7.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraTextEditor1)).EndInit();
            this.ultraTabPageControl6.ResumeLayout(false);
            this.ultraTabPageControl6.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.uteMailTo)).EndInit();
            this.ultraTabPageControl8.ResumeLayout(false);
            this.ultraTabPageControl8.PerformLayout();
            this.ultraTabPageControl1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).EndInit();
            this.ultraTabControl1.ResumeLayout(false);
            this.ResumeLayout(false);

        }
        #endregion
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl1;
        internal Infragistics.Win.Misc.UltraButton ultraButton4;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl2;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl7;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor ultraTextEditor1;
        private Infragistics.Win.Misc.UltraLabel ultraLabel5;
        private Utility.Niceline niceline5;
        private System.Windows.Forms.RadioButton radioButton3;
        private System.Windows.Forms.RadioButton radioButton4;
        private Utility.Niceline niceline6;
        private System.Windows.Forms.CheckBox checkBox8;
        private System.Windows.Forms.CheckBox checkBox9;
        private System.Windows.Forms.CheckBox checkBox10;
        private System.Windows.Forms.CheckBox checkBox11;
        private System.Windows.Forms.CheckBox checkBox12;
        private System.Windows.Forms.CheckBox checkBox13;
        private System.Windows.Forms.CheckBox checkBox14;
        internal Infragistics.Win.Misc.UltraButton ultraButton1;
        internal Infragistics.Win.Misc.UltraButton ultraButton3;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl6;
        private Utility.Niceline niceline2;
        private System.Windows.Forms.RadioButton rbExcel;
        private System.Windows.Forms.RadioButton rbPDF;
        private Infragistics.Win.Misc.UltraLabel ultraLabel4;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor uteMailTo;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl5;
        private System.Windows.Forms.CheckedListBox cllbMachines;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl4;
        internal Infragistics.Win.Misc.UltraLabel UltraLabel2;
        internal System.Windows.Forms.DateTimePicker EndTime;
        internal System.Windows.Forms.DateTimePicker EndDate;
        internal Infragistics.Win.Misc.UltraLabel UltraLabel1;
        internal System.Windows.Forms.DateTimePicker StartTime;
        internal System.Windows.Forms.DateTimePicker StartDate;
        internal System.Windows.Forms.RadioButton CustomRange;
        private Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit PreviousNo;
        internal System.Windows.Forms.RadioButton rbPrevious;
        internal System.Windows.Forms.ComboBox PreviousCombo;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl3;
        internal Infragistics.Win.Misc.UltraLabel ulblDescription;
        internal System.Windows.Forms.ComboBox comboReports;
        internal System.Windows.Forms.Label label4;
        internal System.Windows.Forms.ComboBox comboQuickRange;
        internal System.Windows.Forms.Label label3;
        private Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage ultraTabSharedControlsPage1;
        private Infragistics.Win.UltraWinTabControl.UltraTabControl ultraTabControl1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl8;
        
        private Utility.Niceline niceline1;
        private System.Windows.Forms.CheckBox cbSunday;
        private System.Windows.Forms.CheckBox cbSaturday;
        private System.Windows.Forms.CheckBox cbFriday;
        private System.Windows.Forms.CheckBox cbThursday;
        private System.Windows.Forms.CheckBox cbWednesday;
        private System.Windows.Forms.CheckBox cbTuesday;
        private System.Windows.Forms.CheckBox cbMonday;
        internal Infragistics.Win.Misc.UltraButton bnSaveJob;
        internal Infragistics.Win.Misc.UltraButton bnLoadJob;
        internal Infragistics.Win.UltraWinDataSource.UltraDataSource udsReports;
        internal Microsoft.Reporting.WinForms.ReportViewer rvTabular;
        private Infragistics.Win.Misc.UltraLabel ultraLabel3;

        internal Infragistics.Win.Misc.UltraButton bnDownloadReports;
        internal Infragistics.Win.Misc.UltraButton ubnRecurringReport;
        private System.Windows.Forms.Panel panel1;
        private System.Windows.Forms.RadioButton rbSelectedComputers;
        private System.Windows.Forms.RadioButton rbAllComputers;
        private System.Windows.Forms.Panel panel2;
        internal Infragistics.Win.Misc.UltraButton bnRunReport;
        internal Infragistics.Win.Misc.UltraButton bnClose;

        public RunReportDlg(IFileSureService service)
        {
            // The InfoCall scope logs entry and exit; disposing it at the end of the using block
            // records the exit.
            using (RALRAREXLog.Log.InfoCall())
            {
                InitializeComponent();

                m_fileSureService = service;
                m_tempFile = "";

                // The report list is filled here only when a reports path is configured. Load
                // fills it again unconditionally.
                m_reportsPath = FileSureConfiguration.GetReportsPath();

                if (m_reportsPath.Length != 0)
                {
                    LoadReportsDropdown(true);
                }
            }
        }

        /// <summary>
        /// Rebuilds m_reportConfigs from disk and lists only configurations whose
        /// m_bAllowCustomization is false. The forceLoad argument is not read, so both callers get
        /// the same full refresh.
        /// </summary>
        void LoadReportsDropdown(bool forceLoad)
        {
            // The logging scope is disposed by hand in finally, which gives the same exit logging
            // as a using block.
            Logger.CallEnder ender = RALRAREXLog.Log.InfoCall();            
            try
            {
                m_reportConfigs = new List<ReportConfig>();
                m_reportConfigs = ReportsSupport.RefreshReports(m_reportsPath);
                comboReports.Items.Clear();
                foreach (ReportConfig config in m_reportConfigs)
                {
                    if (!config.m_bAllowCustomization)
                    {
                        comboReports.Items.Add(config);
                    }
                }
            }
            finally
            {
                if (ender != null)
                {
                    ender.Dispose();
                }
            }
        }

        /// <summary>
        /// Restores the last session's choices from the registry under the product key. Each value
        /// is keyed by the control's Name, except the machine list, which uses ReportMachineList.
        /// Load calls this after SetupDateRangeControls, so stored values override the defaults set
        /// there.
        /// </summary>
        void LoadSettings()
        {
            Logger.CallEnder ender = RALRAREXLog.Log.InfoCall();
            try
            {
                var key = FileSureConfiguration.ProductKeyName();
                // Defaults apply on first run: "Hours" for the unit, "24" for the amount, and no
                // quick range or report.
                PreviousCombo.Text = UsefulFunctions.LoadFromReg(key, PreviousCombo.Name, "Hours");
                PreviousNo.Text = UsefulFunctions.LoadFromReg(key, PreviousNo.Name, "24");
                comboQuickRange.Text = UsefulFunctions.LoadFromReg(key, comboQuickRange.Name, "");
                comboReports.Text = UsefulFunctions.LoadFromReg(key, comboReports.Name, "");
                string machines = UsefulFunctions.LoadFromReg(key, "ReportMachineList", "");
                // A blank or whitespace-only stored list falls back to the local machine name, so
                // at least one machine is checked on first run.
                if (machines.Trim().Length == 0)
                {
                    machines = System.Environment.MachineName;
                }
                UsefulFunctions.StringToCheckedListBox(cllbMachines, machines);
            }
            finally
            {
                if (ender != null)
                {
                    ender.Dispose();
                }
            }
        }

        /// <summary>
        /// Mirror of LoadSettings, using the same keys. It runs from FormClosed, so the values
        /// saved are whatever the controls hold at close time.
        /// </summary>
        void SaveSettings()
        {
            Logger.CallEnder ender = RALRAREXLog.Log.InfoCall();
            try
            {
                var key = FileSureConfiguration.ProductKeyName();
                UsefulFunctions.SaveToReg(key, comboQuickRange.Name, comboQuickRange.Text);
                UsefulFunctions.SaveToReg(key, comboReports.Name, comboReports.Text);
                string machines = UsefulFunctions.CheckedListBoxToString(cllbMachines);
                UsefulFunctions.SaveToReg(key, "ReportMachineList", machines);
                UsefulFunctions.SaveToReg(key, PreviousCombo.Name, PreviousCombo.Text);
                UsefulFunctions.SaveToReg(key, PreviousNo.Name, PreviousNo.Text);
            }
            finally
            {
                if (ender != null)
                {
                    ender.Dispose();
                }
            }
        }

        /// <summary>
        /// Fills the quick-range and previous-unit combos with IntString items. Each item carries
        /// an enum value that FromFormToJob reads back through SelectedIntString. It then clamps
        /// both date pickers to a ten-year window.
        /// </summary>
        void SetupDateRangeControls()
        {
            Logger.CallEnder ender = RALRAREXLog.Log.InfoCall();
            try
            {
                comboQuickRange.Items.Clear();
                // Item order here is the display order. Selection elsewhere goes by the enum
                // value, through SelectIntString, and not by index.
                comboQuickRange.Items.Add(new IntString((int)ReportDateRange.PreviousHour, "Previous hour"));
                comboQuickRange.Items.Add(new IntString((int)ReportDateRange.PreviousDay, "Previous day"));
                comboQuickRange.Items.Add(new IntString((int)ReportDateRange.Previous7Days, "Previous 7 days"));
                comboQuickRange.Items.Add(new IntString((int)ReportDateRange.Previous30Days, "Previous 30 days"));
                comboQuickRange.Items.Add(new IntString((int)ReportDateRange.BeginningOfDay, "Since beginning of day"));
                comboQuickRange.Items.Add(new IntString((int)ReportDateRange.BeginningOfWeek, "Since beginning of week"));
                comboQuickRange.Items.Add(new IntString((int)ReportDateRange.BeginningOfMonth, "Since beginning of month"));
                comboQuickRange.Items.Add(new IntString((int)ReportDateRange.BeginningOfQuarter, "Since beginning of quarter"));
                comboQuickRange.Items.Add(new IntString((int)ReportDateRange.BeginningOfYear, "Since beginning of year"));
                comboQuickRange.Items.Add(new IntString((int)ReportDateRange.Custom, "Custom"));

                // Assigning these values can raise the change handlers, which select Custom in
                // comboQuickRange and call HandleGreyItems. That is why the quick-range items are
                // added first.
                rbPrevious.Checked = true;
                PreviousNo.Value = 12;
                PreviousCombo.Items.Clear();
                PreviousCombo.Items.Add(new IntString((int)PreviousType.PreviousHours, "Hour(s)"));
                PreviousCombo.Items.Add(new IntString((int)PreviousType.PreviousDays, "Day(s)"));
                PreviousCombo.Items.Add(new IntString((int)PreviousType.PreviousWeeks, "Week(s)"));
                PreviousCombo.Items.Add(new IntString((int)PreviousType.PreviousMonths, "Month(s)"));
                PreviousCombo.Items.Add(new IntString((int)PreviousType.PreviousYears, "Year(s)"));
                // Index 0 is Hour(s), the first item added above.
                PreviousCombo.SelectedIndex = 0;

                DateTime now = DateTime.Now;
                // max is one second before the value SinceBOD returns for tomorrow, and min is ten
                // years before max. Both pickers share these bounds.
                DateTime max = UsefulFunctions.SinceBOD(now.AddDays(1)).AddSeconds(-1.0);
                DateTime min = max.AddYears(-10);
                DateTime endTimeWanted = DateTime.Now;
                // The initial custom range runs from the value SinceBOM returns for now up to the
                // current time.
                DateTime startTimeWanted = UsefulFunctions.SinceBOM(DateTime.Now);

                // Bounds are set before Value, so the assigned times fall inside the new MinDate
                // to MaxDate window.
                EndDate.MinDate = min;
                EndDate.MaxDate = max;
                EndDate.Value = endTimeWanted;
                EndTime.Value = endTimeWanted;

                StartDate.MinDate = min;
                StartDate.MaxDate = max;
                StartDate.Value = startTimeWanted;
                StartTime.Value = startTimeWanted;
            }
            finally
            {
                if (ender != null)
                {
                    ender.Dispose();
                }
            }
        }

        /// <summary>
        /// Load order matters. The report list and range controls are built first, then the machine
        /// list, and only then LoadSettings, because restoring the checked machines and the combo
        /// text needs those items to exist.
        /// </summary>
        private void DefineRunReportDlg_Load(object sender, EventArgs e)
        {
            Logger.CallEnder ender = RALRAREXLog.Log.InfoCall();
            try
            {
                LoadReportsDropdown(false);
                SetupDateRangeControls();

                // Load up the machines so we can select them...
                cllbMachines.Items.Clear();
                // The local machine is always listed first, followed by every machine
                // EnumSlaveMachines returns.
                cllbMachines.Items.Add(Environment.MachineName);
                List<string> machines = FileSureConfiguration.EnumSlaveMachines();
                foreach (string machine in machines)
                {
                    cllbMachines.Items.Add(machine);
                }

                LoadSettings();
                // Renders the viewer once with nothing loaded, so it shows an empty report until
                // the first run.
                rvTabular.RefreshReport();

                // Brings every Enabled state and the description label in line with the restored
                // settings.
                HandleGreyItems();
            }
            finally
            {
                if (ender != null)
                {
                    ender.Dispose();
                }
            }
        }

        /// <summary>
        /// Cleanup on close follows a fixed order. The connection is closed first, so the SQLite
        /// file is no longer held open when File.Delete runs. Settings are saved last.
        /// </summary>
        private void DefineRunReportDlg_FormClosed(object sender, FormClosedEventArgs e)
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                if (m_conn != null)
                {
                    m_conn.Close();
                }

                // An empty m_tempFile means no query ran in this session, so there is nothing to
                // delete.
                if (m_tempFile.Length > 0)
                {
                    File.Delete(m_tempFile);
                }

                SaveSettings();
            }
        }

        /// <summary>
        /// Recomputes which controls are enabled from the current selections. It shows the report
        /// description, switches the Previous and custom-range inputs between each other, and
        /// enables Run only when a report, a valid range and a machine choice are all present. Save
        /// as Scheduled Job additionally needs at least one weekday.
        /// </summary>
        void HandleGreyItems()
        {
            bool bEverythingSeemsOK = true;

            // With no report selected, the description is cleared and recurring scheduling is
            // disabled.
            if (comboReports.SelectedIndex == -1)
            {
                bEverythingSeemsOK = false;

                ulblDescription.Text = "";
                ubnRecurringReport.Enabled = false;
            }
            else
            {
                ubnRecurringReport.Enabled = true;

                ReportConfig config = comboReports.SelectedItem as ReportConfig;
                // The combo holds ReportConfig objects, so the selected item casts straight back
                // to the configuration.
                ulblDescription.Text = config.m_description;             
            }

            ReportDateRange range = (ReportDateRange) (WinFormFunctions.SelectedIntString(comboQuickRange).m_iValue);

            // A preset quick range unchecks both Previous and Range, which in turn disables their
            // inputs below. With Custom selected, one of the two radio buttons has to be checked
            // for Run to be enabled.
            if (range != ReportDateRange.Custom)
            {
                this.rbPrevious.Checked = false;
                this.CustomRange.Checked = false;
            }
            else
            {
                bEverythingSeemsOK &= (rbPrevious.Checked | CustomRange.Checked);
            }
                
            if (comboQuickRange.SelectedIndex == -1)
            {
                bEverythingSeemsOK = false;
            }

            bool bRangeOK = true;
            // The custom dates are checked only when the Range radio button is in use. The date
            // comes from the date picker and the time of day from the time picker.
            if (bEverythingSeemsOK && (range == ReportDateRange.Custom))
            {
                DateTime endTime;
                DateTime startTime = new DateTime( StartDate.Value.Year, StartDate.Value.Month, StartDate.Value.Day, 
                                         StartTime.Value.Hour, StartTime.Value.Minute, StartTime.Value.Second);

                endTime = new DateTime(EndDate.Value.Year, EndDate.Value.Month, EndDate.Value.Day,
                                       EndTime.Value.Hour, EndTime.Value.Minute, EndTime.Value.Second);

                // Three rules must all hold: the start is before the end, the start is within the
                // last ten years, and the end is earlier than now. For example, a start of 09:00
                // and an end of 08:30 on the same day fails the first rule, and an end time later
                // than now fails the third.
                bRangeOK &= (startTime < endTime);
                bRangeOK &= startTime > DateTime.Now.AddYears(-10);
                bRangeOK &= endTime < DateTime.Now;

                bEverythingSeemsOK &= bRangeOK;
            }

            // Only the inputs for the chosen radio button are editable. When a preset quick range
            // has unchecked both, all six inputs are disabled.
            PreviousNo.Enabled = rbPrevious.Checked;
            PreviousCombo.Enabled = rbPrevious.Checked;
            StartDate.Enabled = CustomRange.Checked;
            StartTime.Enabled = CustomRange.Checked;
            EndDate.Enabled = CustomRange.Checked;
            EndTime.Enabled = CustomRange.Checked;

            // All computers disables the list and needs nothing checked. Selected computers
            // requires at least one checked machine.
            if (rbAllComputers.Checked)
            {
                cllbMachines.Enabled = false;
            }
            else
            {
                cllbMachines.Enabled = true;
                bEverythingSeemsOK &= cllbMachines.CheckedItems.Count > 0;
            }
          
            bnRunReport.Enabled = bEverythingSeemsOK;
            // Any checked weekday is enough for the schedule. Saving a job also needs everything
            // Run needs.
            bool bJobsEverythingOk = false;
            bJobsEverythingOk |= cbMonday.Checked;
            bJobsEverythingOk |= cbTuesday.Checked;
            bJobsEverythingOk |= cbWednesday.Checked;
            bJobsEverythingOk |= cbThursday.Checked;
            bJobsEverythingOk |= cbFriday.Checked;
            bJobsEverythingOk |= cbSaturday.Checked;
            bJobsEverythingOk |= cbSunday.Checked;

            bnSaveJob.Enabled = bJobsEverythingOk && bEverythingSeemsOK;
        }

        private void comboQuickRange_SelectedIndexChanged(object sender, EventArgs e)
        {
            HandleGreyItems();
        }

        private void comboReports_SelectedIndexChanged(object sender, EventArgs e)
        {
            HandleGreyItems();
        }

        /// <summary>
        /// Checking Range switches the quick range to Custom. Unchecking only refreshes the enabled
        /// states.
        /// </summary>
        private void CustomRange_CheckedChanged(object sender, EventArgs e)
        {
            if (CustomRange.Checked)
            {
                WinFormFunctions.SelectIntString(comboQuickRange, (int)ReportDateRange.Custom);
            }
            HandleGreyItems();
        }

        /// <summary>
        /// Checking Previous also selects Custom in the quick range, because a relative range is
        /// stored as a Custom quick range with the Previous type.
        /// </summary>
        private void Previous_CheckedChanged(object sender, EventArgs e)
        {
            if (rbPrevious.Checked)
            {
                WinFormFunctions.SelectIntString(comboQuickRange, (int)ReportDateRange.Custom);
            }

            HandleGreyItems();
        }

        /// <summary>
        /// MouseUp is used because, by the time it fires, the click has already changed
        /// CheckedItems, so the count check in HandleGreyItems sees the new state.
        /// </summary>
        private void cllbMachines_MouseUp(object sender, MouseEventArgs e)
        {
            HandleGreyItems();
        }

        /// <summary>
        /// Editing any Previous or custom-range input moves the quick range to Custom, so the run
        /// uses these explicit values and not a preset.
        /// </summary>
        private void PreviousNo_ValueChanged(object sender, EventArgs e)
        {
            WinFormFunctions.SelectIntString(comboQuickRange, (int)ReportDateRange.Custom);
            HandleGreyItems();
        }

        private void PreviousCombo_SelectedValueChanged(object sender, EventArgs e)
        {
            WinFormFunctions.SelectIntString(comboQuickRange, (int)ReportDateRange.Custom);
            HandleGreyItems();
        }

        private void StartDate_ValueChanged(object sender, EventArgs e)
        {
            WinFormFunctions.SelectIntString(comboQuickRange, (int)ReportDateRange.Custom);
            HandleGreyItems();
        }

        private void StartTime_ValueChanged(object sender, EventArgs e)
        {
            WinFormFunctions.SelectIntString(comboQuickRange, (int)ReportDateRange.Custom);
            HandleGreyItems();
        }

        private void EndDate_ValueChanged(object sender, EventArgs e)
        {
            WinFormFunctions.SelectIntString(comboQuickRange, (int)ReportDateRange.Custom);
            HandleGreyItems();
        }

        private void EndTime_ValueChanged(object sender, EventArgs e)
        {
            WinFormFunctions.SelectIntString(comboQuickRange, (int)ReportDateRange.Custom);
            HandleGreyItems();
        }

        /// <summary>
        /// Copies a saved job back into the controls. The report is matched by m_path against the
        /// full configuration list, and the first report in the combo is used when no path matches.
        /// </summary>
        private void FromJobToForm(FileSureJob job)
        {
            using (RALRAREXLog.Log.InfoCall())
            {   
                Boolean bMatchFound = false;            
                foreach (ReportConfig config in m_reportConfigs)
                {
                    if (config.m_path == job.m_reportPath)
                    {
                        comboReports.SelectedItem = config;
                        bMatchFound = true;
                        break;
                    }
                }

                if (!bMatchFound)
                {
                    comboReports.SelectedIndex = 0;
                }

                // Both Previous values are restored whatever the job's range type, so switching to
                // Previous later shows the job's amount and unit.
                WinFormFunctions.SelectIntString(PreviousCombo, (int)(job.m_previousRangeType));
                PreviousNo.Text = job.m_previousAmount.ToString();

                // m_rangeType is read with the mapping FromFormToJob writes. Custom restores a
                // preset quick range, Previous checks rbPrevious, and Since leaves the range
                // controls unchanged.
                switch (job.m_rangeType)
                {
                    case ReportDateRangeType.Custom:
                        WinFormFunctions.SelectIntString(comboQuickRange, (int)(job.m_quickDateRange)); 
                        break;
                    
                    case ReportDateRangeType.Previous:
                        this.rbPrevious.Checked = true;
                        break;

                    case ReportDateRangeType.Since:
                       break;
                }
               
                // Saved machines that are not in the current list are skipped. Machines already
                // checked stay checked, because nothing is cleared first.
                foreach (string machine in job.m_machines)
                {
                    int i = cllbMachines.Items.IndexOf(machine);
                    if (i > -1)
                    {
                        cllbMachines.SetItemChecked(i, true);
                    }
                }

                // Addresses are joined with "; ", so a list of first and second becomes "first;
                // second", which FromFormToJob splits apart again.
                string str = "";
                foreach (string emailAddr in job.m_emailList)
                {
                    if (str.Trim().Length == 0)
                    {
                        str = emailAddr;
                    }
                    else
                    {
                        str = str + "; " + emailAddr;
                    }                    
                }
                this.uteMailTo.Text = str;

                // m_reportType and m_schedule are bit flags, so each control is checked when its
                // bit is set.
                rbPDF.Checked = (job.m_reportType & ReportDataType.PDF) > 0;
                rbExcel.Checked = (job.m_reportType & ReportDataType.Excel) > 0;

                this.cbMonday.Checked    = (job.m_schedule & Days.Monday) > 0;
                this.cbTuesday.Checked   = (job.m_schedule & Days.Tuesday) > 0;
                this.cbWednesday.Checked = (job.m_schedule & Days.Wednesday) > 0;
                this.cbThursday.Checked  = (job.m_schedule & Days.Thursday) > 0;
                this.cbFriday.Checked    = (job.m_schedule & Days.Friday) > 0;
                this.cbSaturday.Checked  = (job.m_schedule & Days.Saturday) > 0;
                this.cbSunday.Checked    = (job.m_schedule & Days.Sunday) > 0;

                HandleGreyItems();
            }
        }

        /// <summary>
        /// Builds a new, enabled job named "New Job" from the current controls. Both custom dates
        /// are captured even when a preset range is chosen.
        /// </summary>
        private FileSureJob FromFormToJob()
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                FileSureJob job = new FileSureJob();
                job.m_bEnabled = true;
                job.m_jobName = "New Job";
                // Throws when no report is selected. Callers are reached only through buttons
                // whose Enabled state requires a selection.
                job.m_reportPath = ((ReportConfig)(comboReports.SelectedItem)).m_path;
                job.m_quickDateRange = (ReportDateRange)(WinFormFunctions.SelectedIntString(comboQuickRange).m_iValue);

                job.m_previousRangeType = (PreviousType)(WinFormFunctions.SelectedIntString(this.PreviousCombo).m_iValue);
                job.m_previousAmount = System.Convert.ToInt32(PreviousNo.Text);
                // The date part of the date picker is combined with the time of day from the time
                // picker. For example, a date of 00:00 plus a time of 14:30 gives that day at
                // 14:30.
                job.m_customRangeStartDate = this.StartDate.Value.Date + this.StartTime.Value.TimeOfDay;
                job.m_customRangeEndDate = this.EndDate.Value.Date + this.EndTime.Value.TimeOfDay;

                // The mapping is the reverse of FromJobToForm. A Custom quick range becomes
                // Previous or Since depending on rbPrevious, and any preset becomes Custom, with
                // the preset kept in m_quickDateRange.
                if (job.m_quickDateRange == ReportDateRange.Custom)
                {
                    if (rbPrevious.Checked)
                    {
                        job.m_rangeType = ReportDateRangeType.Previous;
                    }
                    else
                    {
                        job.m_rangeType = ReportDateRangeType.Since;
                    }
                }
                else
                {
                    job.m_rangeType = ReportDateRangeType.Custom;
                }      
              
                job.m_machines.Clear();
                // An empty machine list means all computers. bnRunReport_Click expands it when
                // querying the service.
                if (!rbAllComputers.Checked)
                {
                    foreach (string machine in cllbMachines.CheckedItems)
                    {
                        job.m_machines.Add(machine);
                    }
                }               

                job.m_emailList.Clear();
                // Splitting on ';' and trimming each entry drops blanks. For example, " first ;
                // ;second" yields "first" and "second", which pass through a CaseLessList before
                // being copied to the job.
                string[] emailAddresses = this.uteMailTo.Text.Trim().Split(';');

                CaseLessList emailList = new CaseLessList();
                foreach (string emailAddr in emailAddresses)
                {
                    if (emailAddr.Trim().Length > 0)
                    {
                        emailList.AddString(emailAddr.Trim());
                    }
                }
                foreach (string emailAddr in emailList)
                {
                    job.m_emailList.Add(emailAddr);
                }

                // Starting from NoOutput and OR-ing gives at most the formats whose radio button
                // is checked.
                job.m_reportType = ReportDataType.NoOutput;
                if (rbPDF.Checked)
                {
                    job.m_reportType |= ReportDataType.PDF;
                }
                if (rbExcel.Checked)
                {
                    job.m_reportType |= ReportDataType.Excel;
                }

                // The schedule starts at Days.None and gains one flag per checked weekday, so the
                // checkboxes map to bits independently.
                job.m_schedule = Days.None;
                if (this.cbMonday.Checked)
                {
                    job.m_schedule |= Days.Monday;
                }
                if (this.cbTuesday.Checked)
                {
                    job.m_schedule |= Days.Tuesday;
                }
                if (cbWednesday.Checked)
                {
                    job.m_schedule |= Days.Wednesday;
                }
                if (cbThursday.Checked)
                {
                    job.m_schedule |= Days.Thursday;
                }
                if (cbFriday.Checked)
                {
                    job.m_schedule |= Days.Friday;
                }
                if (cbSaturday.Checked)
                {
                    job.m_schedule |= Days.Saturday;
                }
                if (cbSunday.Checked)
                {
                    job.m_schedule |= Days.Sunday;
                }

                return job;
            }
        }

        private void bnLoadJob_Click(object sender, EventArgs e)
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                // The wait cursor covers only constructing the selection dialog, not the time it
                // is shown.
                this.Cursor = Cursors.WaitCursor;
                SelectScheduleReportDlg dlg = new SelectScheduleReportDlg();
                this.Cursor = Cursors.Default;

                if (dlg.ShowDialog() == DialogResult.OK)
                {
                    FileSureJob job = dlg.m_selectedJob;
                    // A null selection after OK leaves the form unchanged.
                    if (job != null)
                    {
                        FromJobToForm(job);
                    }
                }
            }
        }

        private void bnSaveJob_Click(object sender, EventArgs e)
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                // The job is built before the name prompt, so the proposed name is the default
                // from FromFormToJob. Cancelling the prompt saves nothing.
                FileSureJob job = FromFormToJob();
                Generic_Dialogs.GetSingleString dlg = new Generic_Dialogs.GetSingleString("Automate Report", "Please enter a name that identifies this scheduled report.", job.m_jobName);
                if (dlg.ShowDialog() == DialogResult.OK)
                {
                    job.m_jobName = dlg.m_editText;
                    // Each save uses a new generated file name, so saving twice creates two job
                    // files.
                    string path = FileSureConfiguration.GenerateJobFileName();
                    job.Save(path);
                }
            }
        }

        private void cbMonday_CheckedChanged(object sender, EventArgs e)
        {
            HandleGreyItems();
        }

        private void cbTuesday_CheckedChanged(object sender, EventArgs e)
        {
            HandleGreyItems();
        }

        private void cbWednesday_CheckedChanged(object sender, EventArgs e)
        {
            HandleGreyItems();
        }

        private void cbThursday_CheckedChanged(object sender, EventArgs e)
        {
            HandleGreyItems();
        }

        private void cbFriday_CheckedChanged(object sender, EventArgs e)
        {
            HandleGreyItems();
        }

        private void cbSaturday_CheckedChanged(object sender, EventArgs e)
        {
            HandleGreyItems();
        }

        private void cbSunday_CheckedChanged(object sender, EventArgs e)
        {
            HandleGreyItems();
        }

        /// <summary>
        /// Decides whether the temp database can be reused. The date range and the machine list are
        /// compared with those recorded at the last query; the report is not part of the check.
        /// </summary>
        bool ShouldRequeryService(FileSureJob job)
        {
            // No open database means there is nothing to reuse, which covers the first run and any
            // failed query.
            if (m_conn == null)
            {
                return true;
            }

            // The machines are compared as a ';'-joined string of the job's own list, so "All
            // computers" compares as an empty string on both runs. A change in order also counts
            // as a difference.
            if (string.Join(";", job.m_machines.ToArray()) != m_reportMachines)
            {
                return true;
            }

            // Any start earlier than the cached start forces a new query.
            if (job.m_startTime < m_reportStartTime)
            {
                return true;
            }
            
            // Any end later than the cached end forces a new query.
            if (job.m_endTime > m_reportEndTime)
            {
                return true;
            }

            return false;
        }

        /// <summary>
        /// Runs on a worker thread started by bnRunReport_Click. The service writes the rows for
        /// the range and machines into m_tempFile. Any exception is logged and reported through
        /// m_queryFailed, which the UI thread reads after the thread has ended.
        /// </summary>
        private void RunQueryThread(object data)
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                string logPath = FileSureConfiguration.GetLogPath();
                QueryParameters qp = (data as QueryParameters);

                try
                {
                    m_fileSureService.GenerateReportAcrossMachines(qp.m_dtStart, qp.m_dtEnd, m_tempFile, logPath, qp.m_machines);
                }
                catch (Exception e)
                {
                    m_queryFailed = true;
                    RALRAREXLog.Error(e);
                }
            }
        }

        /// <summary>
        /// Turns the form into a job and resolves its concrete start and end. When the cache check
        /// says so, it refills the temp database through the service. It then runs the report's
        /// data pass on a worker thread and renders the resulting table into rvTabular.
        /// </summary>
        private void bnRunReport_Click(object sender, EventArgs e)
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                FileSureJob job = FromFormToJob();
                job.FigureOutDateRange();

                // Connect to the database if necessary
                if (ShouldRequeryService(job))
                {
                    string machines = "";
                    // An empty list stands for all computers. It is expanded here to every slave
                    // machine plus the local one, which is appended last.
                    List<string> machineList = job.m_machines;
                    if (machineList.Count == 0)
                    {
                        machineList = FileSureConfiguration.EnumSlaveMachines();
                        machineList.Add(Environment.MachineName);
                    }

                    // The names are joined with ';', so the list A, B becomes "A;B".
                    foreach (string machine in machineList)
                    {
                        if (machines.Length > 0)
                        {
                            machines = machines + ";" + machine;
                        }
                        else
                        {
                            machines = machine;
                        }
                    }

                    // The old connection is closed before the file is deleted and rewritten.
                    if (m_conn != null)
                    {
                        m_conn.Close();
                    }

                    // The random file name is created once and then reused. ChangeExtension gives
                    // it the db3 extension.
                    if (m_tempFile.Length == 0)
                    {
                        string tempPath = Path.GetTempPath();
                        string tempFilename = Path.GetRandomFileName();
                        m_tempFile = Path.Combine(tempPath, Path.ChangeExtension(tempFilename, "db3"));
                    }

                    string logPath = FileSureConfiguration.GetLogPath();
                    // A stale file is removed so the service writes a fresh database. A failed
                    // delete is logged, and the query still goes ahead.
                    if (File.Exists(m_tempFile))
                    {
                        try
                        {
                            File.Delete(m_tempFile);
                        }
                        catch (Exception exc)
                        {
                            RALRAREXLog.Error(exc);
                        }
                    }

                    StatusWnd statusWnd = new StatusWnd();
                    statusWnd.Show();
                    QueryParameters qp = new QueryParameters(job.m_startTime, job.m_endTime, machines);
                    Thread queryThread = new Thread(new ParameterizedThreadStart(RunQueryThread));
                    // The flag is cleared before the thread starts, so a failure left over from an
                    // earlier run cannot be mistaken for this one.
                    m_queryFailed = false;
                    queryThread.Start(qp);

                    try
                    {
                        // The UI thread polls every 250 ms until the service call ends. Join(0)
                        // returns at once, so it never waits on the worker.
                        while (queryThread.IsAlive)
                        {
                            statusWnd.SetStatusText("Querying service for data.  Please wait.");
                            queryThread.Join(0);
                            System.Threading.Thread.Sleep(250);
                        }

                        statusWnd.Close();
                    }
                    catch (Exception exc)
                    {
                        RALRAREXLog.Error(exc);
                    }

                    // After a failed query m_conn is left null, which makes the next run query the
                    // service again.
                    if (m_queryFailed)
                    {
                        m_conn = null;
                        MessageBox.Show("The service could not generate the report data.", "Run Report", MessageBoxButtons.OK);
                        return;
                    }

                    try
                    {
                        // The cache keys are recorded from the job's own machine list, which is
                        // empty for all computers, and not from the expanded string. This keeps
                        // them comparable with ShouldRequeryService.
                        m_reportMachines = string.Join(";", job.m_machines.ToArray());
                        m_reportStartTime = job.m_startTime;
                        m_reportEndTime = job.m_endTime;
                        m_conn = new SQLiteConnection("Data Source=" + m_tempFile);
                        m_conn.Open();
                    }
                    catch (Exception exc)
                    {
                        RALRAREXLog.Error(exc);
                    }
                }

                // dt is written by the worker and read only after the polling loop sees the thread
                // has ended.
                System.Data.DataTable dt = null;
                Thread t = new Thread(() =>
                {
                    try
                    {
                        // The data pass runs against whatever m_conn now refers to, either the
                        // reused connection or the one just opened.
                        dt = job.RunReportDataPass(m_conn);
                    }
                    catch (Exception exc)
                    {
                        RALRAREXLog.Error(exc);
                    }
                });
                t.Start();
                StatusWnd wnd = new StatusWnd();
                wnd.Show();
                int i = 0;

                while (t.IsAlive)
                {
                    string textToSet = "";
                    // Appends i % 5 dots, so the text cycles through zero to four dots. For
                    // example, i = 3 gives "...", and i = 5 gives no dots again.
                    for (int k = 0; k < (i % 5); k++)
                    {
                        textToSet += ".";
                    }

                    wnd.SetStatusText("Running query. Please wait." + textToSet);
                    t.Join(0);
                    System.Threading.Thread.Sleep(250);
                    i++;
                }

                wnd.Close();

                // A null table, from an exception or an empty result object, ends the run quietly
                // and leaves the previous output in the viewer.
                if (dt == null)
                {
                    return;
                }

                this.Cursor = Cursors.WaitCursor;
                dt.BeginLoadData();
                job.RunReportRender(dt, rvTabular);
                dt.EndLoadData();
                this.Cursor = Cursors.Default;                  
            }
        }

        /// <summary>
        /// Clears the viewer, downloads new or changed report definitions into the reports folder,
        /// shows the three counters the download filled in, and then reloads the report list and
        /// selects its first entry.
        /// </summary>
        private void bnDownloadReports_Click(object sender, EventArgs e)
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                rvTabular.Clear();
                int numNewReports = 0;
                int numUpdatedReports = 0;
                int totalReports = 0;

                this.Cursor = Cursors.WaitCursor;
                ReportsSupport.DownloadNewReports(m_reportsPath, FileSureConfiguration.DownloadReportPath, ref numNewReports, ref numUpdatedReports, ref totalReports, FileSureConfiguration.GetHttpProxy());
                this.Cursor = Cursors.Arrow;

                // For example, counts of 2, 3 and 40 produce "2 new reports downloaded." followed
                // by "3 reports updated." and "40 total reports installed." on separate lines.
                MessageBox.Show(numNewReports.ToString() + " new reports downloaded. \n" + numUpdatedReports.ToString() + " reports updated.\n" + totalReports.ToString() + " total reports installed.", "Download complete.", MessageBoxButtons.OK);

                LoadReportsDropdown(true);
                this.Cursor = Cursors.Arrow;

                comboReports.SelectedIndex = 0;
                HandleGreyItems();
            }
        }

        /// <summary>
        /// With a license where IsOfficeSure is set, this opens the full scheduling dialog and
        /// closes this one afterward. Otherwise it hands the current form, as a job, to EditJobDlg
        /// for editing.
        /// </summary>
        private void ubnRecurringReport_Click(object sender, EventArgs e)
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                FileSureCryptoLicense license = new FileSureCryptoLicense();

                if (license.IsOfficeSure)
                {
                    ScheduleReportsDlg dlg = new ScheduleReportsDlg(m_fileSureService);
                    dlg.ShowDialog();
                    Close();
                    return;
                }

                FileSureJob job = FromFormToJob();
                EditJobDlg dlg2 = new EditJobDlg(ref job, m_fileSureService);
                if (dlg2.ShowDialog() == DialogResult.OK)
                {
                    // A job that has never been saved has an empty m_jobPath and gets a new
                    // generated file. An existing job is saved back to its own path.
                    if (job.m_jobPath.Length == 0)
                    {
                        job.Save(FileSureConfiguration.GenerateJobFileName());
                    }
                    else
                    {
                        job.Save();
                    }
                    // Creating a job is recorded through the service together with the user's full
                    // name and the job name.
                    m_fileSureService.WriteEventInfo(string.Format("{0} created the Job: {1}", UsefulFunctions.FullUserName(), job.m_jobName));
                }
            }
        }

        private void rbAllComputers_CheckedChanged(object sender, EventArgs e)
        {
            HandleGreyItems();
        }

        private void rbSelectedComputers_CheckedChanged(object sender, EventArgs e)
        {
            HandleGreyItems();
        }
    }

}
