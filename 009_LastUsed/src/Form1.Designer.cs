using System.Windows.Forms;
using System ;

namespace LastUsed
{
    partial class Form1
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
			  this.components = new System.ComponentModel.Container();
			  System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Form1));
			  this.bnStart = new System.Windows.Forms.Button();
			  this.bnClose = new System.Windows.Forms.Button();
			  this.lblCurrentStatus = new System.Windows.Forms.Label();
			  this.tm_updateCurrentFile = new System.Windows.Forms.Timer(this.components);
			  this.lblFileSureStatus = new System.Windows.Forms.Label();
			  this.label1 = new System.Windows.Forms.Label();
			  this.clbIncludeFilters = new System.Windows.Forms.CheckedListBox();
			  this.uttmTooltips = new Infragistics.Win.UltraWinToolTip.UltraToolTipManager(this.components);
			  this.label2 = new System.Windows.Forms.Label();
			  this.tbIncludeFilters = new System.Windows.Forms.TextBox();
			  this.tbExcludeFilters = new System.Windows.Forms.TextBox();
			  this.label3 = new System.Windows.Forms.Label();
			  this.label4 = new System.Windows.Forms.Label();
			  this.clbIgnoreFolders = new System.Windows.Forms.CheckedListBox();
			  this.dtLastUsed = new System.Windows.Forms.DateTimePicker();
			  this.label5 = new System.Windows.Forms.Label();
			  this.tm_buildingReport = new System.Windows.Forms.Timer(this.components);
			  this.SuspendLayout();
			  // 
			  // bnStart
			  // 
			  this.bnStart.Location = new System.Drawing.Point(213, 434);
			  this.bnStart.Name = "bnStart";
			  this.bnStart.Size = new System.Drawing.Size(118, 23);
			  this.bnStart.TabIndex = 5;
			  this.bnStart.Text = "Generate report";
			  this.bnStart.UseVisualStyleBackColor = true;
			  this.bnStart.Click += new System.EventHandler(this.bnStart_Click);
			  // 
			  // bnClose
			  // 
			  this.bnClose.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			  this.bnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			  this.bnClose.Location = new System.Drawing.Point(450, 434);
			  this.bnClose.Name = "bnClose";
			  this.bnClose.Size = new System.Drawing.Size(75, 23);
			  this.bnClose.TabIndex = 6;
			  this.bnClose.Text = "Close";
			  this.bnClose.UseVisualStyleBackColor = false;
			  this.bnClose.Click += new System.EventHandler(this.bnClose_Click);
			  // 
			  // lblCurrentStatus
			  // 
			  this.lblCurrentStatus.Dock = System.Windows.Forms.DockStyle.Bottom;
			  this.lblCurrentStatus.Location = new System.Drawing.Point(0, 485);
			  this.lblCurrentStatus.Name = "lblCurrentStatus";
			  this.lblCurrentStatus.Size = new System.Drawing.Size(531, 13);
			  this.lblCurrentStatus.TabIndex = 2;
			  this.lblCurrentStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
			  this.lblCurrentStatus.Visible = false;
			  // 
			  // tm_updateCurrentFile
			  // 
			  this.tm_updateCurrentFile.Tick += new System.EventHandler(this.tm_updateCurrentFile_Tick);
			  // 
			  // lblFileSureStatus
			  // 
			  this.lblFileSureStatus.Dock = System.Windows.Forms.DockStyle.Bottom;
			  this.lblFileSureStatus.Location = new System.Drawing.Point(0, 472);
			  this.lblFileSureStatus.Name = "lblFileSureStatus";
			  this.lblFileSureStatus.Size = new System.Drawing.Size(531, 13);
			  this.lblFileSureStatus.TabIndex = 4;
			  this.lblFileSureStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
			  this.lblFileSureStatus.Visible = false;
			  // 
			  // label1
			  // 
			  this.label1.AutoSize = true;
			  this.label1.Location = new System.Drawing.Point(7, 7);
			  this.label1.Name = "label1";
			  this.label1.Size = new System.Drawing.Size(98, 13);
			  this.label1.TabIndex = 5;
			  this.label1.Text = "Rules from FileSure";
			  // 
			  // clbIncludeFilters
			  // 
			  this.clbIncludeFilters.FormattingEnabled = true;
			  this.clbIncludeFilters.Location = new System.Drawing.Point(7, 24);
			  this.clbIncludeFilters.Name = "clbIncludeFilters";
			  this.clbIncludeFilters.Size = new System.Drawing.Size(518, 139);
			  this.clbIncludeFilters.TabIndex = 0;
			  this.clbIncludeFilters.MouseHover += new System.EventHandler(this.clbIncludeFilters_MouseHover);
			  this.clbIncludeFilters.MouseMove += new System.Windows.Forms.MouseEventHandler(this.clbIncludeFilters_MouseMove);
			  // 
			  // uttmTooltips
			  // 
			  this.uttmTooltips.ContainingControl = this;
			  // 
			  // label2
			  // 
			  this.label2.AutoSize = true;
			  this.label2.Location = new System.Drawing.Point(7, 170);
			  this.label2.Name = "label2";
			  this.label2.Size = new System.Drawing.Size(229, 13);
			  this.label2.TabIndex = 7;
			  this.label2.Text = "More include filters (seperate with a semicolon):";
			  // 
			  // tbIncludeFilters
			  // 
			  this.tbIncludeFilters.Location = new System.Drawing.Point(7, 187);
			  this.tbIncludeFilters.Multiline = true;
			  this.tbIncludeFilters.Name = "tbIncludeFilters";
			  this.tbIncludeFilters.Size = new System.Drawing.Size(256, 112);
			  this.tbIncludeFilters.TabIndex = 1;
			  // 
			  // tbExcludeFilters
			  // 
			  this.tbExcludeFilters.Location = new System.Drawing.Point(269, 187);
			  this.tbExcludeFilters.Multiline = true;
			  this.tbExcludeFilters.Name = "tbExcludeFilters";
			  this.tbExcludeFilters.Size = new System.Drawing.Size(256, 112);
			  this.tbExcludeFilters.TabIndex = 2;
			  // 
			  // label3
			  // 
			  this.label3.AutoSize = true;
			  this.label3.Location = new System.Drawing.Point(269, 170);
			  this.label3.Name = "label3";
			  this.label3.Size = new System.Drawing.Size(206, 13);
			  this.label3.TabIndex = 9;
			  this.label3.Text = "Exclude filters (seperate with a semicolon):";
			  // 
			  // label4
			  // 
			  this.label4.AutoSize = true;
			  this.label4.Location = new System.Drawing.Point(4, 305);
			  this.label4.Name = "label4";
			  this.label4.Size = new System.Drawing.Size(154, 13);
			  this.label4.TabIndex = 10;
			  this.label4.Text = "Folders to exclude from search:";
			  // 
			  // clbIgnoreFolders
			  // 
			  this.clbIgnoreFolders.FormattingEnabled = true;
			  this.clbIgnoreFolders.Location = new System.Drawing.Point(7, 322);
			  this.clbIgnoreFolders.Name = "clbIgnoreFolders";
			  this.clbIgnoreFolders.Size = new System.Drawing.Size(518, 109);
			  this.clbIgnoreFolders.TabIndex = 3;
			  // 
			  // dtLastUsed
			  // 
			  this.dtLastUsed.Format = System.Windows.Forms.DateTimePickerFormat.Short;
			  this.dtLastUsed.Location = new System.Drawing.Point(91, 435);
			  this.dtLastUsed.Name = "dtLastUsed";
			  this.dtLastUsed.Size = new System.Drawing.Size(104, 20);
			  this.dtLastUsed.TabIndex = 4;
			  // 
			  // label5
			  // 
			  this.label5.AutoSize = true;
			  this.label5.Location = new System.Drawing.Point(4, 439);
			  this.label5.Name = "label5";
			  this.label5.Size = new System.Drawing.Size(81, 13);
			  this.label5.TabIndex = 12;
			  this.label5.Text = "Not used since:";
			  // 
			  // tm_buildingReport
			  // 
			  this.tm_buildingReport.Tick += new System.EventHandler(this.tm_buildingReport_Tick);
			  // 
			  // Form1
			  // 
			  this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			  this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			  this.CancelButton = this.bnClose;
			  this.ClientSize = new System.Drawing.Size(531, 498);
			  this.Controls.Add(this.label5);
			  this.Controls.Add(this.dtLastUsed);
			  this.Controls.Add(this.clbIgnoreFolders);
			  this.Controls.Add(this.label4);
			  this.Controls.Add(this.tbExcludeFilters);
			  this.Controls.Add(this.label3);
			  this.Controls.Add(this.tbIncludeFilters);
			  this.Controls.Add(this.label2);
			  this.Controls.Add(this.clbIncludeFilters);
			  this.Controls.Add(this.label1);
			  this.Controls.Add(this.lblFileSureStatus);
			  this.Controls.Add(this.lblCurrentStatus);
			  this.Controls.Add(this.bnClose);
			  this.Controls.Add(this.bnStart);
			  this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
			  this.MaximizeBox = false;
			  this.MaximumSize = new System.Drawing.Size(547, 536);
			  this.MinimumSize = new System.Drawing.Size(547, 536);
			  this.Name = "Form1";
			  this.Text = "Last Used";
			  this.Load += new System.EventHandler(this.Form1_Load);
			  this.ResumeLayout(false);
			  this.PerformLayout();

        }

        #endregion

        private System.Windows.Forms.Button bnStart;
        private System.Windows.Forms.Button bnClose;
        private System.Windows.Forms.Label lblCurrentStatus;
        private System.Windows.Forms.Timer tm_updateCurrentFile;
        private Label lblFileSureStatus;
        private Label label1;
        private CheckedListBox clbIncludeFilters;
        private Infragistics.Win.UltraWinToolTip.UltraToolTipManager uttmTooltips;
        private TextBox tbExcludeFilters;
        private Label label3;
        private TextBox tbIncludeFilters;
        private Label label2;
        private CheckedListBox clbIgnoreFolders;
        private Label label4;
        private Label label5;
        private DateTimePicker dtLastUsed;
        private Timer tm_buildingReport;
    }
}
