using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace FileSureCSharp.Report_dialogs
{
    partial class CustomizeReportDlg
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if ( disposing && ( components != null ) )
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(CustomizeReportDlg));
            this.lblReportName = new Infragistics.Win.Misc.UltraLabel();
            this.uteReportName = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.uceFileRead = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.ultraGroupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.ucbFileNetworkDrives = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.uceFileCreated = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.ucbFileCDDVDDrives = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.ucbFileRemovableDrives = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.uceFileMoved = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.uceFileDeleted = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.ucbFileFixedDrives = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.uceFileRenames = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.uceFileWrite = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.ultraGroupBox2 = new Infragistics.Win.Misc.UltraGroupBox();
            this.ucbFolderNetworkDrives = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.ucbFolderRemovableDrives = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.ucbFolderFixedDrives = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.uceFolderCreated = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.uceFolderMoved = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.uceFolderDeleted = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.uceFolderRenamed = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.bnCancel = new Infragistics.Win.Misc.UltraButton();
            this.bnOK = new Infragistics.Win.Misc.UltraButton();
            this.ubnDisplaySQL = new Infragistics.Win.Misc.UltraButton();
            ((System.ComponentModel.ISupportInitialize)(this.uteReportName)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.uceFileRead)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraGroupBox1)).BeginInit();
            this.ultraGroupBox1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ucbFileNetworkDrives)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.uceFileCreated)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ucbFileCDDVDDrives)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ucbFileRemovableDrives)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.uceFileMoved)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.uceFileDeleted)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ucbFileFixedDrives)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.uceFileRenames)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.uceFileWrite)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraGroupBox2)).BeginInit();
            this.ultraGroupBox2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ucbFolderNetworkDrives)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ucbFolderRemovableDrives)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ucbFolderFixedDrives)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.uceFolderCreated)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.uceFolderMoved)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.uceFolderDeleted)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.uceFolderRenamed)).BeginInit();
            this.SuspendLayout();
            // 
            // lblReportName
            // 
            this.lblReportName.AutoSize = true;
            this.lblReportName.Location = new System.Drawing.Point(13, 12);
            this.lblReportName.Name = "lblReportName";
            this.lblReportName.Size = new System.Drawing.Size(66, 14);
            this.lblReportName.TabIndex = 0;
            this.lblReportName.Text = "Report Title:";
            // 
            // uteReportName
            // 
            this.uteReportName.Location = new System.Drawing.Point(85, 9);
            this.uteReportName.Name = "uteReportName";
            this.uteReportName.Size = new System.Drawing.Size(490, 21);
            this.uteReportName.TabIndex = 1;
            this.uteReportName.Text = "Custom Detail Report";
            // 
            // uceFileRead
            // 
            this.uceFileRead.Checked = true;
            this.uceFileRead.CheckState = System.Windows.Forms.CheckState.Checked;
            this.uceFileRead.Location = new System.Drawing.Point(19, 22);
            this.uceFileRead.Name = "uceFileRead";
            this.uceFileRead.Size = new System.Drawing.Size(242, 20);
            this.uceFileRead.TabIndex = 2;
            this.uceFileRead.Text = "a file is read.";
            this.uceFileRead.CheckedChanged += new System.EventHandler(this.uceFileRead_CheckedChanged);
            // 
            // ultraGroupBox1
            // 
            this.ultraGroupBox1.Controls.Add(this.ucbFileNetworkDrives);
            this.ultraGroupBox1.Controls.Add(this.uceFileCreated);
            this.ultraGroupBox1.Controls.Add(this.ucbFileCDDVDDrives);
            this.ultraGroupBox1.Controls.Add(this.ucbFileRemovableDrives);
            this.ultraGroupBox1.Controls.Add(this.uceFileMoved);
            this.ultraGroupBox1.Controls.Add(this.uceFileDeleted);
            this.ultraGroupBox1.Controls.Add(this.ucbFileFixedDrives);
            this.ultraGroupBox1.Controls.Add(this.uceFileRenames);
            this.ultraGroupBox1.Controls.Add(this.uceFileWrite);
            this.ultraGroupBox1.Controls.Add(this.uceFileRead);
            this.ultraGroupBox1.Location = new System.Drawing.Point(13, 37);
            this.ultraGroupBox1.Name = "ultraGroupBox1";
            this.ultraGroupBox1.Size = new System.Drawing.Size(272, 253);
            this.ultraGroupBox1.TabIndex = 3;
            this.ultraGroupBox1.Text = "File operations: Report when:";
            // 
            // ucbFileNetworkDrives
            // 
            this.ucbFileNetworkDrives.BackColor = System.Drawing.Color.Transparent;
            this.ucbFileNetworkDrives.BackColorInternal = System.Drawing.Color.Transparent;
            this.ucbFileNetworkDrives.Checked = true;
            this.ucbFileNetworkDrives.CheckState = System.Windows.Forms.CheckState.Checked;
            this.ucbFileNetworkDrives.Location = new System.Drawing.Point(19, 220);
            this.ucbFileNetworkDrives.Name = "ucbFileNetworkDrives";
            this.ucbFileNetworkDrives.Size = new System.Drawing.Size(242, 20);
            this.ucbFileNetworkDrives.TabIndex = 3;
            this.ucbFileNetworkDrives.Text = "was on a network drive";
            this.ucbFileNetworkDrives.CheckedChanged += new System.EventHandler(this.ucbNetworkDrives_CheckedChanged);
            // 
            // uceFileCreated
            // 
            this.uceFileCreated.Location = new System.Drawing.Point(19, 132);
            this.uceFileCreated.Name = "uceFileCreated";
            this.uceFileCreated.Size = new System.Drawing.Size(242, 20);
            this.uceFileCreated.TabIndex = 7;
            this.uceFileCreated.Text = "a file is created.";
            this.uceFileCreated.CheckedChanged += new System.EventHandler(this.uceFileCreated_CheckedChanged);
            // 
            // ucbFileCDDVDDrives
            // 
            this.ucbFileCDDVDDrives.BackColor = System.Drawing.Color.Transparent;
            this.ucbFileCDDVDDrives.BackColorInternal = System.Drawing.Color.Transparent;
            this.ucbFileCDDVDDrives.Checked = true;
            this.ucbFileCDDVDDrives.CheckState = System.Windows.Forms.CheckState.Checked;
            this.ucbFileCDDVDDrives.Location = new System.Drawing.Point(19, 198);
            this.ucbFileCDDVDDrives.Name = "ucbFileCDDVDDrives";
            this.ucbFileCDDVDDrives.Size = new System.Drawing.Size(242, 20);
            this.ucbFileCDDVDDrives.TabIndex = 2;
            this.ucbFileCDDVDDrives.Text = "was on CD/DVD Drive";
            this.ucbFileCDDVDDrives.CheckedChanged += new System.EventHandler(this.ucbCDDVDDrives_CheckedChanged);
            // 
            // ucbFileRemovableDrives
            // 
            this.ucbFileRemovableDrives.BackColor = System.Drawing.Color.Transparent;
            this.ucbFileRemovableDrives.BackColorInternal = System.Drawing.Color.Transparent;
            this.ucbFileRemovableDrives.Checked = true;
            this.ucbFileRemovableDrives.CheckState = System.Windows.Forms.CheckState.Checked;
            this.ucbFileRemovableDrives.Location = new System.Drawing.Point(19, 176);
            this.ucbFileRemovableDrives.Name = "ucbFileRemovableDrives";
            this.ucbFileRemovableDrives.Size = new System.Drawing.Size(242, 20);
            this.ucbFileRemovableDrives.TabIndex = 1;
            this.ucbFileRemovableDrives.Text = "was on a removable drive (e.g. USB drives)";
            this.ucbFileRemovableDrives.CheckedChanged += new System.EventHandler(this.ucbRemovableDrives_CheckedChanged);
            // 
            // uceFileMoved
            // 
            this.uceFileMoved.Location = new System.Drawing.Point(19, 110);
            this.uceFileMoved.Name = "uceFileMoved";
            this.uceFileMoved.Size = new System.Drawing.Size(242, 20);
            this.uceFileMoved.TabIndex = 6;
            this.uceFileMoved.Text = "a file is moved.";
            this.uceFileMoved.CheckedChanged += new System.EventHandler(this.uceFileMoved_CheckedChanged);
            // 
            // uceFileDeleted
            // 
            this.uceFileDeleted.Location = new System.Drawing.Point(19, 88);
            this.uceFileDeleted.Name = "uceFileDeleted";
            this.uceFileDeleted.Size = new System.Drawing.Size(242, 20);
            this.uceFileDeleted.TabIndex = 5;
            this.uceFileDeleted.Text = "a file is deleted.";
            this.uceFileDeleted.CheckedChanged += new System.EventHandler(this.uceFileDeleted_CheckedChanged);
            // 
            // ucbFileFixedDrives
            // 
            this.ucbFileFixedDrives.BackColor = System.Drawing.Color.Transparent;
            this.ucbFileFixedDrives.BackColorInternal = System.Drawing.Color.Transparent;
            this.ucbFileFixedDrives.Checked = true;
            this.ucbFileFixedDrives.CheckState = System.Windows.Forms.CheckState.Checked;
            this.ucbFileFixedDrives.Location = new System.Drawing.Point(19, 154);
            this.ucbFileFixedDrives.Name = "ucbFileFixedDrives";
            this.ucbFileFixedDrives.Size = new System.Drawing.Size(242, 20);
            this.ucbFileFixedDrives.TabIndex = 0;
            this.ucbFileFixedDrives.Text = "was on a hard drive.";
            this.ucbFileFixedDrives.CheckedChanged += new System.EventHandler(this.ucbFixedDrives_CheckedChanged);
            // 
            // uceFileRenames
            // 
            this.uceFileRenames.Location = new System.Drawing.Point(19, 66);
            this.uceFileRenames.Name = "uceFileRenames";
            this.uceFileRenames.Size = new System.Drawing.Size(242, 20);
            this.uceFileRenames.TabIndex = 4;
            this.uceFileRenames.Text = "a file is renamed.";
            this.uceFileRenames.CheckedChanged += new System.EventHandler(this.uceFileRenames_CheckedChanged);
            // 
            // uceFileWrite
            // 
            this.uceFileWrite.Location = new System.Drawing.Point(19, 44);
            this.uceFileWrite.Name = "uceFileWrite";
            this.uceFileWrite.Size = new System.Drawing.Size(242, 20);
            this.uceFileWrite.TabIndex = 3;
            this.uceFileWrite.Text = "a file is written to.";
            this.uceFileWrite.CheckedChanged += new System.EventHandler(this.uceFileWrite_CheckedChanged);
            // 
            // ultraGroupBox2
            // 
            this.ultraGroupBox2.Controls.Add(this.ucbFolderNetworkDrives);
            this.ultraGroupBox2.Controls.Add(this.ucbFolderRemovableDrives);
            this.ultraGroupBox2.Controls.Add(this.ucbFolderFixedDrives);
            this.ultraGroupBox2.Controls.Add(this.uceFolderCreated);
            this.ultraGroupBox2.Controls.Add(this.uceFolderMoved);
            this.ultraGroupBox2.Controls.Add(this.uceFolderDeleted);
            this.ultraGroupBox2.Controls.Add(this.uceFolderRenamed);
            this.ultraGroupBox2.Location = new System.Drawing.Point(291, 37);
            this.ultraGroupBox2.Name = "ultraGroupBox2";
            this.ultraGroupBox2.Size = new System.Drawing.Size(283, 253);
            this.ultraGroupBox2.TabIndex = 4;
            this.ultraGroupBox2.Text = "Folder operations: Report when:";
            // 
            // ucbFolderNetworkDrives
            // 
            this.ucbFolderNetworkDrives.BackColor = System.Drawing.Color.Transparent;
            this.ucbFolderNetworkDrives.BackColorInternal = System.Drawing.Color.Transparent;
            this.ucbFolderNetworkDrives.Checked = true;
            this.ucbFolderNetworkDrives.CheckState = System.Windows.Forms.CheckState.Checked;
            this.ucbFolderNetworkDrives.Location = new System.Drawing.Point(20, 166);
            this.ucbFolderNetworkDrives.Name = "ucbFolderNetworkDrives";
            this.ucbFolderNetworkDrives.Size = new System.Drawing.Size(242, 16);
            this.ucbFolderNetworkDrives.TabIndex = 11;
            this.ucbFolderNetworkDrives.Text = "was on a network drive";
            this.ucbFolderNetworkDrives.CheckedChanged += new System.EventHandler(this.ucbFolderNetworkDrives_CheckedChanged);
            // 
            // ucbFolderRemovableDrives
            // 
            this.ucbFolderRemovableDrives.BackColor = System.Drawing.Color.Transparent;
            this.ucbFolderRemovableDrives.BackColorInternal = System.Drawing.Color.Transparent;
            this.ucbFolderRemovableDrives.Checked = true;
            this.ucbFolderRemovableDrives.CheckState = System.Windows.Forms.CheckState.Checked;
            this.ucbFolderRemovableDrives.Location = new System.Drawing.Point(20, 142);
            this.ucbFolderRemovableDrives.Name = "ucbFolderRemovableDrives";
            this.ucbFolderRemovableDrives.Size = new System.Drawing.Size(242, 16);
            this.ucbFolderRemovableDrives.TabIndex = 9;
            this.ucbFolderRemovableDrives.Text = "was on a removable drive (e.g. USB drives)";
            this.ucbFolderRemovableDrives.CheckedChanged += new System.EventHandler(this.ucbFolderRemovableDrives_CheckedChanged);
            // 
            // ucbFolderFixedDrives
            // 
            this.ucbFolderFixedDrives.BackColor = System.Drawing.Color.Transparent;
            this.ucbFolderFixedDrives.BackColorInternal = System.Drawing.Color.Transparent;
            this.ucbFolderFixedDrives.Checked = true;
            this.ucbFolderFixedDrives.CheckState = System.Windows.Forms.CheckState.Checked;
            this.ucbFolderFixedDrives.Location = new System.Drawing.Point(20, 118);
            this.ucbFolderFixedDrives.Name = "ucbFolderFixedDrives";
            this.ucbFolderFixedDrives.Size = new System.Drawing.Size(242, 16);
            this.ucbFolderFixedDrives.TabIndex = 8;
            this.ucbFolderFixedDrives.Text = "was on a hard drive.";
            this.ucbFolderFixedDrives.CheckedChanged += new System.EventHandler(this.ucbFolderFixedDrives_CheckedChanged);
            // 
            // uceFolderCreated
            // 
            this.uceFolderCreated.Location = new System.Drawing.Point(20, 94);
            this.uceFolderCreated.Name = "uceFolderCreated";
            this.uceFolderCreated.Size = new System.Drawing.Size(158, 16);
            this.uceFolderCreated.TabIndex = 7;
            this.uceFolderCreated.Text = "a folder is created.";
            this.uceFolderCreated.CheckedChanged += new System.EventHandler(this.uceFolderCreated_CheckedChanged);
            // 
            // uceFolderMoved
            // 
            this.uceFolderMoved.Location = new System.Drawing.Point(20, 70);
            this.uceFolderMoved.Name = "uceFolderMoved";
            this.uceFolderMoved.Size = new System.Drawing.Size(158, 16);
            this.uceFolderMoved.TabIndex = 6;
            this.uceFolderMoved.Text = "a folder is moved.";
            this.uceFolderMoved.CheckedChanged += new System.EventHandler(this.uceFolderMoved_CheckedChanged);
            // 
            // uceFolderDeleted
            // 
            this.uceFolderDeleted.Location = new System.Drawing.Point(20, 46);
            this.uceFolderDeleted.Name = "uceFolderDeleted";
            this.uceFolderDeleted.Size = new System.Drawing.Size(158, 16);
            this.uceFolderDeleted.TabIndex = 5;
            this.uceFolderDeleted.Text = "a folder is deleted.";
            this.uceFolderDeleted.CheckedChanged += new System.EventHandler(this.uceFolderDeleted_CheckedChanged);
            // 
            // uceFolderRenamed
            // 
            this.uceFolderRenamed.Location = new System.Drawing.Point(20, 22);
            this.uceFolderRenamed.Name = "uceFolderRenamed";
            this.uceFolderRenamed.Size = new System.Drawing.Size(158, 16);
            this.uceFolderRenamed.TabIndex = 4;
            this.uceFolderRenamed.Text = "a folder is renamed.";
            this.uceFolderRenamed.CheckedChanged += new System.EventHandler(this.uceFolderRenamed_CheckedChanged);
            // 
            // bnCancel
            // 
            this.bnCancel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            appearance1.Image = global::FileSureCSharp.Properties.Resources.Close16x16;
            this.bnCancel.Appearance = appearance1;
            this.bnCancel.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaToolbarButton;
            this.bnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.bnCancel.Location = new System.Drawing.Point(497, 296);
            this.bnCancel.Name = "bnCancel";
            this.bnCancel.Size = new System.Drawing.Size(78, 27);
            this.bnCancel.TabIndex = 23;
            this.bnCancel.Text = "Cancel";
            this.bnCancel.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            // 
            // bnOK
            // 
            this.bnOK.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            appearance2.Image = global::FileSureCSharp.Properties.Resources.OK16x16;
            this.bnOK.Appearance = appearance2;
            this.bnOK.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaToolbarButton;
            this.bnOK.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.bnOK.Location = new System.Drawing.Point(413, 296);
            this.bnOK.Name = "bnOK";
            this.bnOK.Size = new System.Drawing.Size(78, 27);
            this.bnOK.TabIndex = 24;
            this.bnOK.Text = "OK";
            this.bnOK.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.bnOK.Click += new System.EventHandler(this.bnOK_Click);
            // 
            // ubnDisplaySQL
            // 
            appearance3.AlphaLevel = ((short)(120));
            appearance3.Image = ((object)(resources.GetObject("appearance3.Image")));
            this.ubnDisplaySQL.Appearance = appearance3;
            this.ubnDisplaySQL.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaToolbarButton;
            this.ubnDisplaySQL.Location = new System.Drawing.Point(13, 296);
            this.ubnDisplaySQL.Name = "ubnDisplaySQL";
            this.ubnDisplaySQL.Size = new System.Drawing.Size(99, 27);
            this.ubnDisplaySQL.TabIndex = 26;
            this.ubnDisplaySQL.Text = "Display SQL";
            this.ubnDisplaySQL.Click += new System.EventHandler(this.ubnDisplaySQL_Click);
            // 
            // CustomizeReportDlg
            // 
            this.AcceptButton = this.bnOK;
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.bnCancel;
            this.ClientSize = new System.Drawing.Size(582, 335);
            this.Controls.Add(this.ubnDisplaySQL);
            this.Controls.Add(this.bnCancel);
            this.Controls.Add(this.bnOK);
            this.Controls.Add(this.ultraGroupBox2);
            this.Controls.Add(this.ultraGroupBox1);
            this.Controls.Add(this.uteReportName);
            this.Controls.Add(this.lblReportName);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "CustomizeReportDlg";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "Customize Report";
            this.Load += new System.EventHandler(this.CustomizeReportDlg_Load);
            ((System.ComponentModel.ISupportInitialize)(this.uteReportName)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.uceFileRead)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraGroupBox1)).EndInit();
            this.ultraGroupBox1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ucbFileNetworkDrives)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.uceFileCreated)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ucbFileCDDVDDrives)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ucbFileRemovableDrives)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.uceFileMoved)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.uceFileDeleted)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ucbFileFixedDrives)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.uceFileRenames)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.uceFileWrite)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraGroupBox2)).EndInit();
            this.ultraGroupBox2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ucbFolderNetworkDrives)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ucbFolderRemovableDrives)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ucbFolderFixedDrives)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.uceFolderCreated)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.uceFolderMoved)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.uceFolderDeleted)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.uceFolderRenamed)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }
        #endregion

        private Infragistics.Win.Misc.UltraLabel lblReportName;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor uteReportName;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor uceFileRead;
        private Infragistics.Win.Misc.UltraGroupBox ultraGroupBox1;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor uceFileCreated;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor uceFileMoved;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor uceFileDeleted;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor uceFileRenames;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor uceFileWrite;
        private Infragistics.Win.Misc.UltraGroupBox ultraGroupBox2;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor uceFolderCreated;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor uceFolderMoved;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor uceFolderDeleted;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor uceFolderRenamed;
        internal Infragistics.Win.Misc.UltraButton bnCancel;
        internal Infragistics.Win.Misc.UltraButton bnOK;
        internal Infragistics.Win.UltraWinEditors.UltraCheckEditor ucbFileNetworkDrives;
        internal Infragistics.Win.UltraWinEditors.UltraCheckEditor ucbFileRemovableDrives;
        internal Infragistics.Win.UltraWinEditors.UltraCheckEditor ucbFileCDDVDDrives;
        internal Infragistics.Win.UltraWinEditors.UltraCheckEditor ucbFileFixedDrives;
        internal Infragistics.Win.UltraWinEditors.UltraCheckEditor ucbFolderNetworkDrives;
        internal Infragistics.Win.UltraWinEditors.UltraCheckEditor ucbFolderRemovableDrives;
        internal Infragistics.Win.UltraWinEditors.UltraCheckEditor ucbFolderFixedDrives;
        private Infragistics.Win.Misc.UltraButton ubnDisplaySQL;
    }
}
