using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.Data;
using System.Text;
using System.Windows.Forms;

using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinGrid;
using Infragistics.Win.UltraWinTabControl;
using Infragistics.Win.UltraWinEditors;

using FileSureInterface;
using TracerX;
using static Utility.RALRAREXLog;

namespace FileSureCSharp.Rule_Dialogs {
    public class DefineDataVaultDlg : System.Windows.Forms.Form {

        private System.ComponentModel.IContainer components;

        internal Infragistics.Win.Misc.UltraButton bnCancel;
        internal Infragistics.Win.Misc.UltraButton bnOK;
        internal Infragistics.Win.Misc.UltraLabel UltraLabel6;
        internal System.Windows.Forms.ListBox lbExcludeProgramFilters;
        internal Infragistics.Win.Misc.UltraButton bnRemoveExcludeProgram;
        internal Infragistics.Win.Misc.UltraButton bnEditExcludeProgram;
        internal Infragistics.Win.Misc.UltraButton bnAddExcludeProgram;
        internal Infragistics.Win.Misc.UltraLabel UltraLabel5;
        internal System.Windows.Forms.ListBox lbTempFilters;
        internal Infragistics.Win.Misc.UltraButton bnRemoveExcludeFilter;
        internal Infragistics.Win.Misc.UltraButton bnEditExcludeFilter;
        internal Infragistics.Win.Misc.UltraButton bnAddExcludeFilter;
        internal Infragistics.Win.Misc.UltraLabel UltraLabel4;
        internal System.Windows.Forms.ListBox lbVaultFilters;
        internal Infragistics.Win.Misc.UltraButton bnRemoveVaultLocation;
        internal Infragistics.Win.Misc.UltraButton bnEditVaultLocation;
        internal Infragistics.Win.Misc.UltraButton bnAddVaultLocation;
        internal Infragistics.Win.Misc.UltraLabel UltraLabel3;
        internal Infragistics.Win.Misc.UltraLabel UltraLabel2;
        internal Infragistics.Win.Misc.UltraLabel UltraLabel1;
        internal System.Windows.Forms.TextBox tbRuleName;
        internal System.Windows.Forms.Label Label1;
        private IFileSureService m_iService;
        private IFileSureRule m_iRule;

        protected override void Dispose(bool disposing) {
            if (disposing && (components != null)) {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent() {
            Infragistics.Win.Appearance Appearance26 = new Infragistics.Win.Appearance();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(DefineDataVaultDlg));
            Infragistics.Win.Appearance Appearance7 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance Appearance31 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance Appearance32 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance Appearance33 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance Appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance Appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance Appearance6 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance Appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance Appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance Appearance3 = new Infragistics.Win.Appearance();
            this.bnCancel = new Infragistics.Win.Misc.UltraButton();
            this.bnOK = new Infragistics.Win.Misc.UltraButton();
            this.UltraLabel6 = new Infragistics.Win.Misc.UltraLabel();
            this.lbExcludeProgramFilters = new System.Windows.Forms.ListBox();
            this.bnRemoveExcludeProgram = new Infragistics.Win.Misc.UltraButton();
            this.bnEditExcludeProgram = new Infragistics.Win.Misc.UltraButton();
            this.bnAddExcludeProgram = new Infragistics.Win.Misc.UltraButton();
            this.UltraLabel5 = new Infragistics.Win.Misc.UltraLabel();
            this.lbTempFilters = new System.Windows.Forms.ListBox();
            this.bnRemoveExcludeFilter = new Infragistics.Win.Misc.UltraButton();
            this.bnEditExcludeFilter = new Infragistics.Win.Misc.UltraButton();
            this.bnAddExcludeFilter = new Infragistics.Win.Misc.UltraButton();
            this.UltraLabel4 = new Infragistics.Win.Misc.UltraLabel();
            this.lbVaultFilters = new System.Windows.Forms.ListBox();
            this.bnRemoveVaultLocation = new Infragistics.Win.Misc.UltraButton();
            this.bnEditVaultLocation = new Infragistics.Win.Misc.UltraButton();
            this.bnAddVaultLocation = new Infragistics.Win.Misc.UltraButton();
            this.UltraLabel3 = new Infragistics.Win.Misc.UltraLabel();
            this.UltraLabel2 = new Infragistics.Win.Misc.UltraLabel();
            this.UltraLabel1 = new Infragistics.Win.Misc.UltraLabel();
            this.tbRuleName = new System.Windows.Forms.TextBox();
            this.Label1 = new System.Windows.Forms.Label();
            this.SuspendLayout();
            //
            //bnCancel
            //
            Appearance26.Image = ((object)(resources.GetObject("Appearance26.Image")));
            this.bnCancel.Appearance = Appearance26;
            this.bnCancel.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista;
            this.bnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.bnCancel.Location = new System.Drawing.Point(654, 461);
            this.bnCancel.Name = "bnCancel";
            this.bnCancel.Size = new System.Drawing.Size(78, 27);
            this.bnCancel.TabIndex = 13;
            this.bnCancel.Text = "Cancel";
            this.bnCancel.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            //
            //bnOK
            //
            Appearance7.Image = ((object)(resources.GetObject("Appearance7.Image")));
            this.bnOK.Appearance = Appearance7;
            this.bnOK.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista;
            this.bnOK.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.bnOK.Location = new System.Drawing.Point(572, 461);
            this.bnOK.Name = "bnOK";
            this.bnOK.Size = new System.Drawing.Size(78, 27);
            this.bnOK.TabIndex = 14;
            this.bnOK.Text = "OK";
            this.bnOK.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.bnOK.Click += new System.EventHandler(this.bnOK_Click);
            //
            //UltraLabel6
            //
            this.UltraLabel6.AutoSize = true;
            this.UltraLabel6.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.UltraLabel6.Location = new System.Drawing.Point(399, 319);
            this.UltraLabel6.Name = "UltraLabel6";
            this.UltraLabel6.Size = new System.Drawing.Size(125, 14);
            this.UltraLabel6.TabIndex = 38;
            this.UltraLabel6.Text = "Exclude program filters";
            //
            //lbExcludeProgramFilters
            //
            this.lbExcludeProgramFilters.FormattingEnabled = true;
            this.lbExcludeProgramFilters.Location = new System.Drawing.Point(399, 336);
            this.lbExcludeProgramFilters.Name = "lbExcludeProgramFilters";
            this.lbExcludeProgramFilters.Size = new System.Drawing.Size(254, 108);
            this.lbExcludeProgramFilters.TabIndex = 9;
            this.lbExcludeProgramFilters.SelectedIndexChanged += new System.EventHandler(this.lbExcludeProgramFilters_SelectedIndexChanged);
            //
            //bnRemoveExcludeProgram
            //
            Appearance31.Image = ((object)(resources.GetObject("Appearance31.Image")));
            Appearance31.ImageHAlign = Infragistics.Win.HAlign.Center;
            Appearance31.ImageVAlign = Infragistics.Win.VAlign.Top;
            this.bnRemoveExcludeProgram.Appearance = Appearance31;
            this.bnRemoveExcludeProgram.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista;
            this.bnRemoveExcludeProgram.Location = new System.Drawing.Point(659, 412);
            this.bnRemoveExcludeProgram.Name = "bnRemoveExcludeProgram";
            this.bnRemoveExcludeProgram.Size = new System.Drawing.Size(73, 32);
            this.bnRemoveExcludeProgram.TabIndex = 12;
            this.bnRemoveExcludeProgram.Text = "Remove";
            this.bnRemoveExcludeProgram.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.bnRemoveExcludeProgram.Click += new System.EventHandler(this.bnRemoveExcludeProgram_Click);
            //
            //bnEditExcludeProgram
            //
            Appearance32.Image = ((object)(resources.GetObject("Appearance32.Image")));
            Appearance32.ImageHAlign = Infragistics.Win.HAlign.Center;
            Appearance32.ImageVAlign = Infragistics.Win.VAlign.Top;
            this.bnEditExcludeProgram.Appearance = Appearance32;
            this.bnEditExcludeProgram.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista;
            this.bnEditExcludeProgram.Location = new System.Drawing.Point(659, 374);
            this.bnEditExcludeProgram.Name = "bnEditExcludeProgram";
            this.bnEditExcludeProgram.Size = new System.Drawing.Size(73, 32);
            this.bnEditExcludeProgram.TabIndex = 11;
            this.bnEditExcludeProgram.Text = "Edit";
            this.bnEditExcludeProgram.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.bnEditExcludeProgram.Click += new System.EventHandler(this.bnEditExcludeProgram_Click);
            //
            //bnAddExcludeProgram
            //
            Appearance33.Image = ((object)(resources.GetObject("Appearance33.Image")));
            Appearance33.ImageHAlign = Infragistics.Win.HAlign.Center;
            Appearance33.ImageVAlign = Infragistics.Win.VAlign.Top;
            this.bnAddExcludeProgram.Appearance = Appearance33;
            this.bnAddExcludeProgram.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista;
            this.bnAddExcludeProgram.Location = new System.Drawing.Point(659, 336);
            this.bnAddExcludeProgram.Name = "bnAddExcludeProgram";
            this.bnAddExcludeProgram.Size = new System.Drawing.Size(73, 32);
            this.bnAddExcludeProgram.TabIndex = 10;
            this.bnAddExcludeProgram.Text = "Add";
            this.bnAddExcludeProgram.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.bnAddExcludeProgram.Click += new System.EventHandler(this.bnAddExcludeProgram_Click);
            //
            //UltraLabel5
            //
            this.UltraLabel5.AutoSize = true;
            this.UltraLabel5.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.UltraLabel5.Location = new System.Drawing.Point(399, 176);
            this.UltraLabel5.Name = "UltraLabel5";
            this.UltraLabel5.Size = new System.Drawing.Size(112, 14);
            this.UltraLabel5.TabIndex = 33;
            this.UltraLabel5.Text = "Temporary file filters";
            //
            //lbTempFilters
            //
            this.lbTempFilters.FormattingEnabled = true;
            this.lbTempFilters.Location = new System.Drawing.Point(399, 193);
            this.lbTempFilters.Name = "lbTempFilters";
            this.lbTempFilters.Size = new System.Drawing.Size(254, 108);
            this.lbTempFilters.TabIndex = 5;
            this.lbTempFilters.SelectedIndexChanged += new System.EventHandler(this.lbTempFilters_SelectedIndexChanged);
            //
            //bnRemoveExcludeFilter
            //
            Appearance4.Image = ((object)(resources.GetObject("Appearance4.Image")));
            Appearance4.ImageHAlign = Infragistics.Win.HAlign.Center;
            Appearance4.ImageVAlign = Infragistics.Win.VAlign.Top;
            this.bnRemoveExcludeFilter.Appearance = Appearance4;
            this.bnRemoveExcludeFilter.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista;
            this.bnRemoveExcludeFilter.Location = new System.Drawing.Point(659, 269);
            this.bnRemoveExcludeFilter.Name = "bnRemoveExcludeFilter";
            this.bnRemoveExcludeFilter.Size = new System.Drawing.Size(73, 32);
            this.bnRemoveExcludeFilter.TabIndex = 8;
            this.bnRemoveExcludeFilter.Text = "Remove";
            this.bnRemoveExcludeFilter.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.bnRemoveExcludeFilter.Click += new System.EventHandler(this.bnRemoveExcludeFilter_Click);
            //
            //bnEditExcludeFilter
            //
            Appearance5.Image = ((object)(resources.GetObject("Appearance5.Image")));
            Appearance5.ImageHAlign = Infragistics.Win.HAlign.Center;
            Appearance5.ImageVAlign = Infragistics.Win.VAlign.Top;
            this.bnEditExcludeFilter.Appearance = Appearance5;
            this.bnEditExcludeFilter.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista;
            this.bnEditExcludeFilter.Location = new System.Drawing.Point(659, 231);
            this.bnEditExcludeFilter.Name = "bnEditExcludeFilter";
            this.bnEditExcludeFilter.Size = new System.Drawing.Size(73, 32);
            this.bnEditExcludeFilter.TabIndex = 7;
            this.bnEditExcludeFilter.Text = "Edit";
            this.bnEditExcludeFilter.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.bnEditExcludeFilter.Click += new System.EventHandler(this.bnEditExcludeFilter_Click);
            //
            //bnAddExcludeFilter
            //
            Appearance6.Image = ((object)(resources.GetObject("Appearance6.Image")));
            Appearance6.ImageHAlign = Infragistics.Win.HAlign.Center;
            Appearance6.ImageVAlign = Infragistics.Win.VAlign.Top;
            this.bnAddExcludeFilter.Appearance = Appearance6;
            this.bnAddExcludeFilter.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista;
            this.bnAddExcludeFilter.Location = new System.Drawing.Point(659, 193);
            this.bnAddExcludeFilter.Name = "bnAddExcludeFilter";
            this.bnAddExcludeFilter.Size = new System.Drawing.Size(73, 32);
            this.bnAddExcludeFilter.TabIndex = 6;
            this.bnAddExcludeFilter.Text = "Add";
            this.bnAddExcludeFilter.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.bnAddExcludeFilter.Click += new System.EventHandler(this.bnAddExcludeFilter_Click);
            //
            //UltraLabel4
            //
            this.UltraLabel4.AutoSize = true;
            this.UltraLabel4.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.UltraLabel4.Location = new System.Drawing.Point(399, 35);
            this.UltraLabel4.Name = "UltraLabel4";
            this.UltraLabel4.Size = new System.Drawing.Size(107, 14);
            this.UltraLabel4.TabIndex = 28;
            this.UltraLabel4.Text = "Vault location filters";
            //
            //lbVaultFilters
            //
            this.lbVaultFilters.FormattingEnabled = true;
            this.lbVaultFilters.Location = new System.Drawing.Point(399, 51);
            this.lbVaultFilters.Name = "lbVaultFilters";
            this.lbVaultFilters.Size = new System.Drawing.Size(254, 108);
            this.lbVaultFilters.TabIndex = 1;
            this.lbVaultFilters.SelectedIndexChanged += new System.EventHandler(this.lbVaultFilters_SelectedIndexChanged);
            //
            //bnRemoveVaultLocation
            //
            Appearance1.Image = ((object)(resources.GetObject("Appearance1.Image")));
            Appearance1.ImageHAlign = Infragistics.Win.HAlign.Center;
            Appearance1.ImageVAlign = Infragistics.Win.VAlign.Top;
            this.bnRemoveVaultLocation.Appearance = Appearance1;
            this.bnRemoveVaultLocation.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista;
            this.bnRemoveVaultLocation.Location = new System.Drawing.Point(659, 127);
            this.bnRemoveVaultLocation.Name = "bnRemoveVaultLocation";
            this.bnRemoveVaultLocation.Size = new System.Drawing.Size(73, 32);
            this.bnRemoveVaultLocation.TabIndex = 4;
            this.bnRemoveVaultLocation.Text = "Remove";
            this.bnRemoveVaultLocation.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.bnRemoveVaultLocation.Click += new System.EventHandler(this.bnRemoveVaultLocation_Click);
            //
            //bnEditVaultLocation
            //
            Appearance2.Image = ((object)(resources.GetObject("Appearance2.Image")));
            Appearance2.ImageHAlign = Infragistics.Win.HAlign.Center;
            Appearance2.ImageVAlign = Infragistics.Win.VAlign.Top;
            this.bnEditVaultLocation.Appearance = Appearance2;
            this.bnEditVaultLocation.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista;
            this.bnEditVaultLocation.Location = new System.Drawing.Point(659, 89);
            this.bnEditVaultLocation.Name = "bnEditVaultLocation";
            this.bnEditVaultLocation.Size = new System.Drawing.Size(73, 32);
            this.bnEditVaultLocation.TabIndex = 3;
            this.bnEditVaultLocation.Text = "Edit";
            this.bnEditVaultLocation.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.bnEditVaultLocation.Click += new System.EventHandler(this.bnEditVaultLocation_Click);
            //
            //bnAddVaultLocation
            //
            Appearance3.Image = ((object)(resources.GetObject("Appearance3.Image")));
            Appearance3.ImageHAlign = Infragistics.Win.HAlign.Center;
            Appearance3.ImageVAlign = Infragistics.Win.VAlign.Top;
            this.bnAddVaultLocation.Appearance = Appearance3;
            this.bnAddVaultLocation.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista;
            this.bnAddVaultLocation.Location = new System.Drawing.Point(659, 51);
            this.bnAddVaultLocation.Name = "bnAddVaultLocation";
            this.bnAddVaultLocation.Size = new System.Drawing.Size(73, 32);
            this.bnAddVaultLocation.TabIndex = 2;
            this.bnAddVaultLocation.Text = "Add";
            this.bnAddVaultLocation.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.bnAddVaultLocation.Click += new System.EventHandler(this.bnAddVaultLocation_Click);
            //
            //UltraLabel3
            //
            this.UltraLabel3.Location = new System.Drawing.Point(11, 336);
            this.UltraLabel3.Name = "UltraLabel3";
            this.UltraLabel3.Size = new System.Drawing.Size(381, 108);
            this.UltraLabel3.TabIndex = 23;
            this.UltraLabel3.Text = resources.GetString("UltraLabel3.Text");
            //
            //UltraLabel2
            //
            this.UltraLabel2.Location = new System.Drawing.Point(11, 193);
            this.UltraLabel2.Name = "UltraLabel2";
            this.UltraLabel2.Size = new System.Drawing.Size(381, 65);
            this.UltraLabel2.TabIndex = 22;
            this.UltraLabel2.Text = "Most programs write to temporary files as part of their normal operation.  \r\n\r\nHere you define the location of those temporary files to prevent FileSure \r\nfrom interfering with the program.  ";
            //
            //UltraLabel1
            //
            this.UltraLabel1.AutoSize = true;
            this.UltraLabel1.Location = new System.Drawing.Point(11, 51);
            this.UltraLabel1.Name = "UltraLabel1";
            this.UltraLabel1.Size = new System.Drawing.Size(358, 14);
            this.UltraLabel1.TabIndex = 21;
            this.UltraLabel1.Text = "Vault location filters define what files will be \u2018Vault Locked\u2019 by FileSure.";
            //
            //tbRuleName
            //
            this.tbRuleName.Location = new System.Drawing.Point(88, 6);
            this.tbRuleName.Name = "tbRuleName";
            this.tbRuleName.Size = new System.Drawing.Size(644, 20);
            this.tbRuleName.TabIndex = 0;
            this.tbRuleName.Text = "RuleName";
            this.tbRuleName.TextChanged += new System.EventHandler(this.tbRuleName_TextChanged);
            //
            //Label1
            //
            this.Label1.AutoSize = true;
            this.Label1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.Label1.Location = new System.Drawing.Point(11, 9);
            this.Label1.Name = "Label1";
            this.Label1.Size = new System.Drawing.Size(71, 13);
            this.Label1.TabIndex = 42;
            this.Label1.Text = "Rule name:";
            //
            //DefineDataVaultDlg
            //
            this.AcceptButton = this.bnOK;
            this.AutoScaleDimensions = new System.Drawing.SizeF(6.0f, 13.0f);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.bnCancel;
            this.ClientSize = new System.Drawing.Size(737, 495);
            this.Controls.Add(this.tbRuleName);
            this.Controls.Add(this.Label1);
            this.Controls.Add(this.bnCancel);
            this.Controls.Add(this.bnOK);
            this.Controls.Add(this.UltraLabel6);
            this.Controls.Add(this.lbExcludeProgramFilters);
            this.Controls.Add(this.bnRemoveExcludeProgram);
            this.Controls.Add(this.bnEditExcludeProgram);
            this.Controls.Add(this.bnAddExcludeProgram);
            this.Controls.Add(this.UltraLabel5);
            this.Controls.Add(this.lbTempFilters);
            this.Controls.Add(this.bnRemoveExcludeFilter);
            this.Controls.Add(this.bnEditExcludeFilter);
            this.Controls.Add(this.bnAddExcludeFilter);
            this.Controls.Add(this.UltraLabel4);
            this.Controls.Add(this.lbVaultFilters);
            this.Controls.Add(this.bnRemoveVaultLocation);
            this.Controls.Add(this.bnEditVaultLocation);
            this.Controls.Add(this.bnAddVaultLocation);
            this.Controls.Add(this.UltraLabel3);
            this.Controls.Add(this.UltraLabel2);
            this.Controls.Add(this.UltraLabel1);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "DefineDataVaultDlg";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "Define Data Vault";
            this.Load += new System.EventHandler(this.DefineDataVaultDlg_Load);
            this.ResumeLayout(false);
            this.PerformLayout();

        }
        public DefineDataVaultDlg(IFileSureService iService, IFileSureRule iRule) {
            using (Log.InfoCall()) {
                m_iService = iService;
                m_iRule = iRule;
                InitializeComponent();
            }
        }

        private void DefineDataVaultDlg_Load(System.Object sender, System.EventArgs e) {
            using (Log.InfoCall()) {
                RuleToForm();
                HandleGrayItems();
            }
        }

        private void RuleToForm() {
            using (Log.InfoCall()) {
                tbRuleName.Text = m_iRule.RuleName;
                int nCount = m_iRule.GetFilenameFilterCount(), i;
                for (i = 0; i < nCount; i++) {
                    bool bVaultLocation = false;
                    string sfilter = m_iRule.GetFilenameFilter(i, ref bVaultLocation);
                    if (bVaultLocation) {
                        lbVaultFilters.Items.Add(sfilter);
                    } else {
                        lbTempFilters.Items.Add(sfilter);
                    }
                }

                nCount = m_iRule.GetProgramNameFilterCount();
                for (i = 0; i < nCount; i++) {
                    bool bIncludeProgram = false;
                    string sfilter = m_iRule.GetProgramNameFilter(i, ref bIncludeProgram);
                    Trace.Assert(!bIncludeProgram);
                    lbExcludeProgramFilters.Items.Add(sfilter);
                }
            }
        }

        private void HandleGrayItems() {
            bnEditVaultLocation.Enabled = lbVaultFilters.SelectedIndex != -1;
            bnRemoveVaultLocation.Enabled = lbVaultFilters.SelectedIndex != -1;

            bnEditExcludeFilter.Enabled = lbTempFilters.SelectedIndex != -1;
            bnRemoveExcludeFilter.Enabled = lbTempFilters.SelectedIndex != -1;

            bnEditExcludeProgram.Enabled = lbExcludeProgramFilters.SelectedIndex != -1;
            bnRemoveExcludeProgram.Enabled = lbExcludeProgramFilters.SelectedIndex != -1;

            bool bEnableOK = true;
            if (string.IsNullOrEmpty(tbRuleName.Text.Trim())) {
                bEnableOK = false;
            }
            if (lbVaultFilters.Items.Count == 0) {
                bEnableOK = false;
            }
            bnOK.Enabled = bEnableOK;
        }

        private void lbVaultFilters_SelectedIndexChanged(System.Object sender, System.EventArgs e) {
            HandleGrayItems();
        }

        private void lbTempFilters_SelectedIndexChanged(System.Object sender, System.EventArgs e) {
            HandleGrayItems();
        }

        private void lbExcludeProgramFilters_SelectedIndexChanged(System.Object sender, System.EventArgs e) {
            HandleGrayItems();
        }

        private void bnAddVaultLocation_Click(System.Object sender, System.EventArgs e) {
            using (Log.InfoCall()) {
                FileSureCSharp.Generic_Dialogs.GetSingleString stringDlg = new Generic_Dialogs.GetSingleString("Add Vault Location", 
                    "Enter wildcard filter for the Vault location", "");
                if (stringDlg.ShowDialog() == DialogResult.OK) {
                    if (stringDlg.m_editText.Trim().Length > 0) {
                        lbVaultFilters.Items.Add(stringDlg.m_editText);
                    }
                }
                HandleGrayItems();
            }
        }

        private void bnEditVaultLocation_Click(System.Object sender, System.EventArgs e) {
            using (Log.InfoCall()) {
                string curSel = lbVaultFilters.SelectedItem as string;
                FileSureCSharp.Generic_Dialogs.GetSingleString stringDlg = new Generic_Dialogs.GetSingleString("Edit Vault Location", 
                    "Enter wildcard filter for the Vault location", curSel);
                if (stringDlg.ShowDialog() == DialogResult.OK) {
                    if (stringDlg.m_editText.Trim().Length > 0) {
                        lbVaultFilters.Items[lbVaultFilters.SelectedIndex] = stringDlg.m_editText;
                    }
                }
                HandleGrayItems();
            }
        }

        private void bnRemoveVaultLocation_Click(System.Object sender, System.EventArgs e) {
            using (Log.InfoCall()) {
                lbVaultFilters.Items.Remove(lbVaultFilters.SelectedItem);
                HandleGrayItems();
            }
        }

        private void bnAddExcludeFilter_Click(System.Object sender, System.EventArgs e) {
            using (Log.InfoCall()) {
                FileSureCSharp.Generic_Dialogs.GetSingleString stringDlg = new Generic_Dialogs.GetSingleString("Add Temporary File Location", 
                    "Enter wildcard filter for the temporary files", "");
                if (stringDlg.ShowDialog() == DialogResult.OK) {
                    if (stringDlg.m_editText.Trim().Length > 0) {
                        lbTempFilters.Items.Add(stringDlg.m_editText);
                    }
                }
                HandleGrayItems();
            }
        }

        private void bnEditExcludeFilter_Click(System.Object sender, System.EventArgs e) {
            using (Log.InfoCall()) {
                string curSel = lbTempFilters.SelectedItem as string;
                FileSureCSharp.Generic_Dialogs.GetSingleString stringDlg = new Generic_Dialogs.GetSingleString("Edit Temporary File Location", 
                    "Enter wildcard filter for the temporary files", curSel);
                if (stringDlg.ShowDialog() == DialogResult.OK) {
                    if (stringDlg.m_editText.Trim().Length > 0) {
                        lbTempFilters.Items[lbTempFilters.SelectedIndex] = stringDlg.m_editText;
                    }
                }
                HandleGrayItems();
            }
        }

        private void bnRemoveExcludeFilter_Click(System.Object sender, System.EventArgs e) {
            using (Log.InfoCall()) {
                lbTempFilters.Items.Remove(lbTempFilters.SelectedItem);
                HandleGrayItems();
            }
        }

        private void bnAddExcludeProgram_Click(System.Object sender, System.EventArgs e) {
            using (Log.InfoCall()) {
                FileSureCSharp.Generic_Dialogs.GetSingleString stringDlg = new Generic_Dialogs.GetSingleString("Add Exclude Program filter", 
                    "Enter wildcard filter for the programs to exclude.", "");
                if (stringDlg.ShowDialog() == DialogResult.OK) {
                    if (stringDlg.m_editText.Trim().Length > 0) {
                        lbExcludeProgramFilters.Items.Add(stringDlg.m_editText);
                    }
                }
                HandleGrayItems();
            }
        }

        private void bnEditExcludeProgram_Click(System.Object sender, System.EventArgs e) {
            using (Log.InfoCall()) {
                string curSel = lbExcludeProgramFilters.SelectedItem as string;
                FileSureCSharp.Generic_Dialogs.GetSingleString stringDlg = new Generic_Dialogs.GetSingleString("Edit Exclude Program filter", 
                    "Enter wildcard filter for the programs to exclude.", curSel);
                if (stringDlg.ShowDialog() == DialogResult.OK) {
                    if (stringDlg.m_editText.Trim().Length > 0) {
                        lbExcludeProgramFilters.Items[lbExcludeProgramFilters.SelectedIndex] = stringDlg.m_editText;
                    }
                }
                HandleGrayItems();
            }
        }

        private void bnRemoveExcludeProgram_Click(System.Object sender, System.EventArgs e) {
            using (Log.InfoCall()) {
                lbExcludeProgramFilters.Items.Remove(lbExcludeProgramFilters.SelectedItem);
                HandleGrayItems();
            }
        }

        private void bnOK_Click(System.Object sender, System.EventArgs e) {
            using (Log.InfoCall()) {
                m_iRule.LockRule();
                m_iRule.RuleName = tbRuleName.Text.Trim();
                m_iRule.EmptyFilenameFilters();
                foreach (string f in lbVaultFilters.Items) {
                    m_iRule.AddFileNameFilter(f, true);                  
                }
                foreach (string f in lbTempFilters.Items) {
                    m_iRule.AddFileNameFilter(f, false);
                }

                m_iRule.EmptyProgramNameFilters();
                foreach (string f in lbExcludeProgramFilters.Items) {
                    m_iRule.AddProgramNameFilter(f, false);
                }
                m_iRule.UnlockRule();
            }
        }

        private void tbRuleName_TextChanged(object sender, EventArgs e) {
            HandleGrayItems();
        }
    }
}
