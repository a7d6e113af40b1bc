using System;
using System.Windows.Forms;
using System.ComponentModel;
using DevComponents.DotNetBar;
using Infragistics.Win.Misc;
using FileSureInterface;
using Utility;
namespace FileSureCSharp.Wizards
{
    partial class AuditFolderWizardDlg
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
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
           System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(AuditFolderWizardDlg));
           Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
           Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
           this.wizard1 = new DevComponents.DotNetBar.Wizard();
           this.wpSelectType = new DevComponents.DotNetBar.WizardPage();
           this.bnSomeDrives = new Infragistics.Win.Misc.UltraButton();
           this.bnAllDrives = new Infragistics.Win.Misc.UltraButton();
           this.ultraLabel1 = new Infragistics.Win.Misc.UltraLabel();
           this.SelectDrives = new DevComponents.DotNetBar.WizardPage();
           this.clbItems = new System.Windows.Forms.CheckedListBox();
           this.ultraLabel2 = new Infragistics.Win.Misc.UltraLabel();
           this.wpNotification = new DevComponents.DotNetBar.WizardPage();
           this.tbEmailReportTo = new System.Windows.Forms.TextBox();
           this.lblEmailReport = new Infragistics.Win.Misc.UltraLabel();
           this.cbEmailReport = new System.Windows.Forms.CheckBox();
           this.tbSendAlertTo = new System.Windows.Forms.TextBox();
           this.lblSendAlert = new Infragistics.Win.Misc.UltraLabel();
           this.cbAlert = new System.Windows.Forms.CheckBox();
           this.wizard1.SuspendLayout();
           this.wpSelectType.SuspendLayout();
           this.SelectDrives.SuspendLayout();
           this.wpNotification.SuspendLayout();
           this.SuspendLayout();
           // 
           // wizard1
           // 
           this.wizard1.Cursor = System.Windows.Forms.Cursors.Default;
           this.wizard1.Dock = System.Windows.Forms.DockStyle.Fill;
           this.wizard1.FinishButtonTabIndex = 3;
           // 
           // 
           // 
           this.wizard1.FooterStyle.BackColor = System.Drawing.SystemColors.Control;
           this.wizard1.FooterStyle.BackColorGradientAngle = 90;
           this.wizard1.FooterStyle.BorderBottomWidth = 1;
           this.wizard1.FooterStyle.BorderColor = System.Drawing.SystemColors.Control;
           this.wizard1.FooterStyle.BorderLeftWidth = 1;
           this.wizard1.FooterStyle.BorderRightWidth = 1;
           this.wizard1.FooterStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Double;
           this.wizard1.FooterStyle.BorderTopColor = System.Drawing.SystemColors.Control;
           this.wizard1.FooterStyle.BorderTopWidth = 1;
           this.wizard1.FooterStyle.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center;
           this.wizard1.FooterStyle.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText;
           this.wizard1.HeaderImage = ((System.Drawing.Image)(resources.GetObject("wizard1.HeaderImage")));
           this.wizard1.HeaderImageSize = new System.Drawing.Size(48, 48);
           // 
           // 
           // 
           this.wizard1.HeaderStyle.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
           this.wizard1.HeaderStyle.BackColorGradientAngle = 90;
           this.wizard1.HeaderStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Double;
           this.wizard1.HeaderStyle.BorderBottomWidth = 1;
           this.wizard1.HeaderStyle.BorderColor = System.Drawing.SystemColors.Control;
           this.wizard1.HeaderStyle.BorderLeftWidth = 1;
           this.wizard1.HeaderStyle.BorderRightWidth = 1;
           this.wizard1.HeaderStyle.BorderTopWidth = 1;
           this.wizard1.HeaderStyle.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center;
           this.wizard1.HeaderStyle.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText;
           this.wizard1.HelpButtonVisible = false;
           this.wizard1.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F";
           this.wizard1.Location = new System.Drawing.Point(0, 0);
           this.wizard1.Name = "wizard1";
           this.wizard1.Size = new System.Drawing.Size(545, 295);
           this.wizard1.TabIndex = 0;
           this.wizard1.WizardPages.AddRange(new DevComponents.DotNetBar.WizardPage[] {
            this.wpSelectType,
            this.SelectDrives,
            this.wpNotification});
           this.wizard1.FinishButtonClick += new System.ComponentModel.CancelEventHandler(this.wizard1_FinishButtonClick);
           this.wizard1.WizardPageChanged += new DevComponents.DotNetBar.WizardPageChangeEventHandler(this.wizard1_WizardPageChanged);
           // 
           // wpSelectType
           // 
           this.wpSelectType.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
                       | System.Windows.Forms.AnchorStyles.Left)
                       | System.Windows.Forms.AnchorStyles.Right)));
           // 
           // 
           // 
           this.wpSelectType.AntiAlias = false;
           this.wpSelectType.Controls.Add(this.bnSomeDrives);
           this.wpSelectType.Controls.Add(this.bnAllDrives);
           this.wpSelectType.Controls.Add(this.ultraLabel1);
           this.wpSelectType.Location = new System.Drawing.Point(7, 72);
           this.wpSelectType.Name = "wpSelectType";
           this.wpSelectType.PageDescription = "\"Accidental draggers\"  can cause massive grief to both users and IT staff.  One " +
               "misplaced folder can result in hours of restoring from backups.";
           this.wpSelectType.PageTitle = "Audit Folder Moves";
           this.wpSelectType.Size = new System.Drawing.Size(531, 165);
           this.wpSelectType.TabIndex = 7;
           // 
           // bnSomeDrives
           // 
           this.bnSomeDrives.ButtonStyle = Infragistics.Win.UIElementButtonStyle.ToggleButton;
           this.bnSomeDrives.Location = new System.Drawing.Point(63, 94);
           this.bnSomeDrives.Name = "bnSomeDrives";
           this.bnSomeDrives.Size = new System.Drawing.Size(413, 39);
           this.bnSomeDrives.TabIndex = 2;
           this.bnSomeDrives.Text = "Just some of the drives";
           this.bnSomeDrives.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
           this.bnSomeDrives.Click += new System.EventHandler(this.bnSomeDrives_Click);
           // 
           // bnAllDrives
           // 
           this.bnAllDrives.ButtonStyle = Infragistics.Win.UIElementButtonStyle.ToggleButton;
           this.bnAllDrives.Location = new System.Drawing.Point(63, 37);
           this.bnAllDrives.Name = "bnAllDrives";
           this.bnAllDrives.Size = new System.Drawing.Size(413, 39);
           this.bnAllDrives.TabIndex = 1;
           this.bnAllDrives.Text = "All drives on the computer";
           this.bnAllDrives.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
           this.bnAllDrives.Click += new System.EventHandler(this.bnAllDrives_Click);
           // 
           // ultraLabel1
           // 
           this.ultraLabel1.AutoSize = true;
           this.ultraLabel1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
           this.ultraLabel1.Location = new System.Drawing.Point(63, 17);
           this.ultraLabel1.Name = "ultraLabel1";
           this.ultraLabel1.Size = new System.Drawing.Size(270, 14);
           this.ultraLabel1.TabIndex = 0;
           this.ultraLabel1.Text = "On which drives do you want to record folder moves?";
           // 
           // SelectDrives
           // 
           this.SelectDrives.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
                       | System.Windows.Forms.AnchorStyles.Left)
                       | System.Windows.Forms.AnchorStyles.Right)));
           // 
           // 
           // 
           this.SelectDrives.AntiAlias = false;
           this.SelectDrives.Controls.Add(this.clbItems);
           this.SelectDrives.Controls.Add(this.ultraLabel2);
           this.SelectDrives.Location = new System.Drawing.Point(7, 72);
           this.SelectDrives.Name = "SelectDrives";
           this.SelectDrives.PageDescription = "On which drives do you want to audit folder moves?";
           this.SelectDrives.PageTitle = "Audit Folder Moves";
           this.SelectDrives.Size = new System.Drawing.Size(531, 165);
           this.SelectDrives.TabIndex = 8;
           // 
           // clbItems
           // 
           this.clbItems.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
                       | System.Windows.Forms.AnchorStyles.Left)
                       | System.Windows.Forms.AnchorStyles.Right)));
           this.clbItems.CheckOnClick = true;
           this.clbItems.FormattingEnabled = true;
           this.clbItems.Location = new System.Drawing.Point(59, 23);
           this.clbItems.MultiColumn = true;
           this.clbItems.Name = "clbItems";
           this.clbItems.Size = new System.Drawing.Size(412, 139);
           this.clbItems.TabIndex = 1;
           this.clbItems.MouseClick += new System.Windows.Forms.MouseEventHandler(this.clbItems_MouseClick);
           this.clbItems.MouseUp += new System.Windows.Forms.MouseEventHandler(this.clbItems_MouseUp);
           this.clbItems.ItemCheck += new System.Windows.Forms.ItemCheckEventHandler(this.clbItems_ItemCheck);
           // 
           // ultraLabel2
           // 
           this.ultraLabel2.AutoSize = true;
           this.ultraLabel2.Location = new System.Drawing.Point(29, 3);
           this.ultraLabel2.Name = "ultraLabel2";
           this.ultraLabel2.Size = new System.Drawing.Size(301, 14);
           this.ultraLabel2.TabIndex = 0;
           this.ultraLabel2.Text = "Select the drives where you want monitor folder operations:";
           // 
           // wpNotification
           // 
           this.wpNotification.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
                       | System.Windows.Forms.AnchorStyles.Left)
                       | System.Windows.Forms.AnchorStyles.Right)));
           // 
           // 
           // 
           this.wpNotification.AntiAlias = false;
           this.wpNotification.Controls.Add(this.tbEmailReportTo);
           this.wpNotification.Controls.Add(this.lblEmailReport);
           this.wpNotification.Controls.Add(this.cbEmailReport);
           this.wpNotification.Controls.Add(this.tbSendAlertTo);
           this.wpNotification.Controls.Add(this.lblSendAlert);
           this.wpNotification.Controls.Add(this.cbAlert);
           this.wpNotification.Location = new System.Drawing.Point(7, 72);
           this.wpNotification.Name = "wpNotification";
           this.wpNotification.PageDescription = "Would you like to be notified when someone moves a folder?";
           this.wpNotification.PageTitle = "Do you want a notification?";
           this.wpNotification.Size = new System.Drawing.Size(531, 165);
           this.wpNotification.TabIndex = 9;
           // 
           // tbEmailReportTo
           // 
           this.tbEmailReportTo.Location = new System.Drawing.Point(141, 84);
           this.tbEmailReportTo.Name = "tbEmailReportTo";
           this.tbEmailReportTo.Size = new System.Drawing.Size(315, 20);
           this.tbEmailReportTo.TabIndex = 16;
           this.tbEmailReportTo.TextChanged += new System.EventHandler(this.tbEmailReportTo_TextChanged);
           // 
           // lblEmailReport
           // 
           appearance1.BackColor = System.Drawing.Color.Transparent;
           this.lblEmailReport.Appearance = appearance1;
           this.lblEmailReport.AutoSize = true;
           this.lblEmailReport.Location = new System.Drawing.Point(58, 87);
           this.lblEmailReport.Name = "lblEmailReport";
           this.lblEmailReport.Size = new System.Drawing.Size(79, 14);
           this.lblEmailReport.TabIndex = 15;
           this.lblEmailReport.Text = "Send report to:";
           // 
           // cbEmailReport
           // 
           this.cbEmailReport.AutoSize = true;
           this.cbEmailReport.Location = new System.Drawing.Point(35, 64);
           this.cbEmailReport.Name = "cbEmailReport";
           this.cbEmailReport.Size = new System.Drawing.Size(107, 17);
           this.cbEmailReport.TabIndex = 14;
           this.cbEmailReport.Text = "Email me a report";
           this.cbEmailReport.UseVisualStyleBackColor = true;
           this.cbEmailReport.CheckedChanged += new System.EventHandler(this.cbEmailReport_CheckedChanged);
           // 
           // tbSendAlertTo
           // 
           this.tbSendAlertTo.Location = new System.Drawing.Point(141, 26);
           this.tbSendAlertTo.Name = "tbSendAlertTo";
           this.tbSendAlertTo.Size = new System.Drawing.Size(315, 20);
           this.tbSendAlertTo.TabIndex = 13;
           this.tbSendAlertTo.TextChanged += new System.EventHandler(this.tbSendTo_TextChanged);
           // 
           // lblSendAlert
           // 
           appearance2.BackColor = System.Drawing.Color.Transparent;
           this.lblSendAlert.Appearance = appearance2;
           this.lblSendAlert.AutoSize = true;
           this.lblSendAlert.Location = new System.Drawing.Point(58, 29);
           this.lblSendAlert.Name = "lblSendAlert";
           this.lblSendAlert.Size = new System.Drawing.Size(71, 14);
           this.lblSendAlert.TabIndex = 12;
           this.lblSendAlert.Text = "Send alert to:";
           // 
           // cbAlert
           // 
           this.cbAlert.AutoSize = true;
           this.cbAlert.Location = new System.Drawing.Point(35, 6);
           this.cbAlert.Name = "cbAlert";
           this.cbAlert.Size = new System.Drawing.Size(136, 17);
           this.cbAlert.TabIndex = 0;
           this.cbAlert.Text = "Send me an e-mail alert";
           this.cbAlert.UseVisualStyleBackColor = true;
           this.cbAlert.CheckedChanged += new System.EventHandler(this.cbAlert_CheckedChanged);
           // 
           // AuditFolderWizardDlg
           // 
           this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
           this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
           this.ClientSize = new System.Drawing.Size(545, 295);
           this.Controls.Add(this.wizard1);
           this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
           this.Name = "AuditFolderWizardDlg";
           this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
           this.Text = "Audit Folder Moves";
           this.Load += new System.EventHandler(this.AuditFolderWizardDlg_Load);
           this.wizard1.ResumeLayout(false);
           this.wpSelectType.ResumeLayout(false);
           this.wpSelectType.PerformLayout();
           this.SelectDrives.ResumeLayout(false);
           this.SelectDrives.PerformLayout();
           this.wpNotification.ResumeLayout(false);
           this.wpNotification.PerformLayout();
           this.ResumeLayout(false);

        }





        #endregion

      private Wizard wizard1;
      private WizardPage wpSelectType;
      private UltraButton bnAllDrives;
      private UltraLabel ultraLabel1;
      private WizardPage SelectDrives;
      private UltraButton bnSomeDrives;
      private UltraLabel ultraLabel2;
      private CheckedListBox clbItems;
      private WizardPage wpNotification;
      private CheckBox cbAlert;
      internal TextBox tbSendAlertTo;
      internal UltraLabel lblSendAlert;
      internal TextBox tbEmailReportTo;
      internal UltraLabel lblEmailReport;
      private CheckBox cbEmailReport;
   }
}
