namespace QuataLix
{
	partial class Form1
	{
		private System.ComponentModel.IContainer components = null;

		protected override void Dispose(bool disposing)
		{
			if (disposing && (components != null))
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		#region Windows Form Designer generated code

		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Form1));
			Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
			Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand1 = new Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1);
			Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn1 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("eventTime", -1, null, 0, Infragistics.Win.UltraWinGrid.SortIndicator.Descending, false);
			Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn2 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("processName");
			Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn3 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("fileName");
			Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn4 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("bnTrustedProgram", 0);
			Infragistics.Win.Appearance appearance22 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance11 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance12 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance13 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance14 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance15 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance16 = new Infragistics.Win.Appearance();
			Infragistics.Win.UltraWinScrollBar.ScrollBarLook scrollBarLook1 = new Infragistics.Win.UltraWinScrollBar.ScrollBarLook();
			Infragistics.Win.Appearance appearance17 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance18 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance19 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance20 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance21 = new Infragistics.Win.Appearance();
			Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn1 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("eventTime");
			Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn2 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("processName");
			Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn3 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("fileName");
			this.niTrayIcon = new System.Windows.Forms.NotifyIcon(this.components);
			this.cmTrayIcon = new System.Windows.Forms.ContextMenuStrip(this.components);
			this.tsmVisitWebsite = new System.Windows.Forms.ToolStripMenuItem();
			this.toolStripSeparator2 = new System.Windows.Forms.ToolStripSeparator();
			this.tsmReportProblem = new System.Windows.Forms.ToolStripMenuItem();
			this.toolStripSeparator1 = new System.Windows.Forms.ToolStripSeparator();
			this.tsmResume = new System.Windows.Forms.ToolStripMenuItem();
			this.tsmPauseICE = new System.Windows.Forms.ToolStripMenuItem();
			this.pauseFor5MinutesToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
			this.for15MinutesToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
			this.for30MinutesToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
			this.for2HoursToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
			this.for4HoursToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
			this.tss1 = new System.Windows.Forms.ToolStripSeparator();
			this.tsmAddPayment = new System.Windows.Forms.ToolStripMenuItem();
			this.tsmSubscribe = new System.Windows.Forms.ToolStripMenuItem();
			this.tss2 = new System.Windows.Forms.ToolStripSeparator();
			this.viewRecentBlockedActivityToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
			this.optionsToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
			this.aboutICEToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
			this.tmCheckForAlert = new System.Windows.Forms.Timer(this.components);
			this.panel1 = new System.Windows.Forms.Panel();
			this.bnClearEntries = new Infragistics.Win.Misc.UltraButton();
			this.lblCounts = new System.Windows.Forms.Label();
			this.cbShowFullPath = new System.Windows.Forms.CheckBox();
			this.bnClose = new Infragistics.Win.Misc.UltraButton();
			this.ugActivity = new Infragistics.Win.UltraWinGrid.UltraGrid();
			this.cmsGrid = new System.Windows.Forms.ContextMenuStrip(this.components);
			this.viewProgramDetailsToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
			this.udsActivity = new Infragistics.Win.UltraWinDataSource.UltraDataSource(this.components);
			this.tmUpdateMenu = new System.Windows.Forms.Timer(this.components);
			this.tmLicensePulse = new System.Windows.Forms.Timer(this.components);
			this.msMain = new System.Windows.Forms.MenuStrip();
			this.protectionToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
			this.pauseProtectionToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
			this.pause5MinutesToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
			this.for15MinutesToolStripMenuItem1 = new System.Windows.Forms.ToolStripMenuItem();
			this.for30MinutesToolStripMenuItem1 = new System.Windows.Forms.ToolStripMenuItem();
			this.for2HoursToolStripMenuItem1 = new System.Windows.Forms.ToolStripMenuItem();
			this.for4HoursToolStripMenuItem1 = new System.Windows.Forms.ToolStripMenuItem();
			this.resumeProtectionToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
			this.optionsToolStripMenuItem1 = new System.Windows.Forms.ToolStripMenuItem();
			this.accountToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
			this.signUpToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
			this.addPaymentToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
			this.helpToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
			this.visitICEWebsiteToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
			this.reportTechnicalProblemToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
			this.aboutICEToolStripMenuItem1 = new System.Windows.Forms.ToolStripMenuItem();
			this.cmTrayIcon.SuspendLayout();
			this.panel1.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.ugActivity)).BeginInit();
			this.cmsGrid.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.udsActivity)).BeginInit();
			this.msMain.SuspendLayout();
			this.SuspendLayout();
			// 
			// niTrayIcon
			// 
			this.niTrayIcon.BalloonTipIcon = System.Windows.Forms.ToolTipIcon.Info;
			this.niTrayIcon.BalloonTipText = "ICE";
			this.niTrayIcon.ContextMenuStrip = this.cmTrayIcon;
			this.niTrayIcon.Icon = ((System.Drawing.Icon)(resources.GetObject("niTrayIcon.Icon")));
			this.niTrayIcon.Text = "No activity blocked. ";
			this.niTrayIcon.BalloonTipClicked += new System.EventHandler(this.niTrayIcon_BalloonTipClicked);
			this.niTrayIcon.MouseDoubleClick += new System.Windows.Forms.MouseEventHandler(this.niTrayIcon_MouseDoubleClick);
			// 
			// cmTrayIcon
			// 
			this.cmTrayIcon.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
			this.tsmVisitWebsite,
			this.toolStripSeparator2,
			this.tsmReportProblem,
			this.toolStripSeparator1,
			this.tsmResume,
			this.tsmPauseICE,
			this.tss1,
			this.tsmAddPayment,
			this.tsmSubscribe,
			this.tss2,
			this.viewRecentBlockedActivityToolStripMenuItem,
			this.optionsToolStripMenuItem,
			this.aboutICEToolStripMenuItem});
			this.cmTrayIcon.Name = "cmTrayIcon";
			this.cmTrayIcon.Size = new System.Drawing.Size(236, 226);
			// 
			// tsmVisitWebsite
			// 
			this.tsmVisitWebsite.Name = "tsmVisitWebsite";
			this.tsmVisitWebsite.Size = new System.Drawing.Size(235, 22);
			this.tsmVisitWebsite.Text = "&Visit the ICE website";
			this.tsmVisitWebsite.Click += new System.EventHandler(this.tsmVisitWebsite_Click);
			// 
			// toolStripSeparator2
			// 
			this.toolStripSeparator2.Name = "toolStripSeparator2";
			this.toolStripSeparator2.Size = new System.Drawing.Size(232, 6);
			// 
			// tsmReportProblem
			// 
			this.tsmReportProblem.Name = "tsmReportProblem";
			this.tsmReportProblem.Size = new System.Drawing.Size(235, 22);
			this.tsmReportProblem.Text = "Report &Technical Problem";
			this.tsmReportProblem.Click += new System.EventHandler(this.tsmReportProblem_Click);
			// 
			// toolStripSeparator1
			// 
			this.toolStripSeparator1.Name = "toolStripSeparator1";
			this.toolStripSeparator1.Size = new System.Drawing.Size(232, 6);
			// 
			// tsmResume
			// 
			this.tsmResume.Name = "tsmResume";
			this.tsmResume.Size = new System.Drawing.Size(235, 22);
			this.tsmResume.Text = "&Resume Protection";
			this.tsmResume.Click += new System.EventHandler(this.tsmResume_Click);
			// 
			// tsmPauseICE
			// 
			this.tsmPauseICE.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
			this.pauseFor5MinutesToolStripMenuItem,
			this.for15MinutesToolStripMenuItem,
			this.for30MinutesToolStripMenuItem,
			this.for2HoursToolStripMenuItem,
			this.for4HoursToolStripMenuItem});
			this.tsmPauseICE.Name = "tsmPauseICE";
			this.tsmPauseICE.Size = new System.Drawing.Size(235, 22);
			this.tsmPauseICE.Text = "&Pause Protection";
			// 
			// pauseFor5MinutesToolStripMenuItem
			// 
			this.pauseFor5MinutesToolStripMenuItem.Name = "pauseFor5MinutesToolStripMenuItem";
			this.pauseFor5MinutesToolStripMenuItem.Size = new System.Drawing.Size(150, 22);
			this.pauseFor5MinutesToolStripMenuItem.Text = "for 5 minutes";
			this.pauseFor5MinutesToolStripMenuItem.Visible = false;
			this.pauseFor5MinutesToolStripMenuItem.Click += new System.EventHandler(this.pauseFor5MinutesToolStripMenuItem_Click);
			// 
			// for15MinutesToolStripMenuItem
			// 
			this.for15MinutesToolStripMenuItem.Name = "for15MinutesToolStripMenuItem";
			this.for15MinutesToolStripMenuItem.Size = new System.Drawing.Size(150, 22);
			this.for15MinutesToolStripMenuItem.Text = "for 15 minutes";
			this.for15MinutesToolStripMenuItem.Visible = false;
			this.for15MinutesToolStripMenuItem.Click += new System.EventHandler(this.for15MinutesToolStripMenuItem_Click);
			// 
			// for30MinutesToolStripMenuItem
			// 
			this.for30MinutesToolStripMenuItem.Name = "for30MinutesToolStripMenuItem";
			this.for30MinutesToolStripMenuItem.Size = new System.Drawing.Size(150, 22);
			this.for30MinutesToolStripMenuItem.Text = "for 30 minutes";
			this.for30MinutesToolStripMenuItem.Click += new System.EventHandler(this.for30MinutesToolStripMenuItem_Click);
			// 
			// for2HoursToolStripMenuItem
			// 
			this.for2HoursToolStripMenuItem.Name = "for2HoursToolStripMenuItem";
			this.for2HoursToolStripMenuItem.Size = new System.Drawing.Size(150, 22);
			this.for2HoursToolStripMenuItem.Text = "for 2 hours";
			this.for2HoursToolStripMenuItem.Click += new System.EventHandler(this.for2HoursToolStripMenuItem_Click);
			// 
			// for4HoursToolStripMenuItem
			// 
			this.for4HoursToolStripMenuItem.Name = "for4HoursToolStripMenuItem";
			this.for4HoursToolStripMenuItem.Size = new System.Drawing.Size(150, 22);
			this.for4HoursToolStripMenuItem.Text = "for 4 hours";
			this.for4HoursToolStripMenuItem.Click += new System.EventHandler(this.for4HoursToolStripMenuItem_Click);
			// 
			// tss1
			// 
			this.tss1.Name = "tss1";
			this.tss1.Size = new System.Drawing.Size(232, 6);
			// 
			// tsmAddPayment
			// 
			this.tsmAddPayment.Name = "tsmAddPayment";
			this.tsmAddPayment.Size = new System.Drawing.Size(235, 22);
			this.tsmAddPayment.Text = "&Add Payment";
			this.tsmAddPayment.Visible = false;
			this.tsmAddPayment.Click += new System.EventHandler(this.tsmAddPayment_Click);
			// 
			// tsmSubscribe
			// 
			this.tsmSubscribe.Name = "tsmSubscribe";
			this.tsmSubscribe.Size = new System.Drawing.Size(235, 22);
			this.tsmSubscribe.Text = "&Sign up";
			this.tsmSubscribe.Click += new System.EventHandler(this.tsmSubscribe_Click);
			// 
			// tss2
			// 
			this.tss2.Name = "tss2";
			this.tss2.Size = new System.Drawing.Size(232, 6);
			// 
			// viewRecentBlockedActivityToolStripMenuItem
			// 
			this.viewRecentBlockedActivityToolStripMenuItem.Name = "viewRecentBlockedActivityToolStripMenuItem";
			this.viewRecentBlockedActivityToolStripMenuItem.Size = new System.Drawing.Size(235, 22);
			this.viewRecentBlockedActivityToolStripMenuItem.Text = "View Recently &Blocked Activity";
			this.viewRecentBlockedActivityToolStripMenuItem.Click += new System.EventHandler(this.viewRecentBlockedActivityToolStripMenuItem_Click);
			// 
			// optionsToolStripMenuItem
			// 
			this.optionsToolStripMenuItem.Name = "optionsToolStripMenuItem";
			this.optionsToolStripMenuItem.Size = new System.Drawing.Size(235, 22);
			this.optionsToolStripMenuItem.Text = "&Options";
			this.optionsToolStripMenuItem.Click += new System.EventHandler(this.optionsToolStripMenuItem_Click);
			// 
			// aboutICEToolStripMenuItem
			// 
			this.aboutICEToolStripMenuItem.Name = "aboutICEToolStripMenuItem";
			this.aboutICEToolStripMenuItem.Size = new System.Drawing.Size(235, 22);
			this.aboutICEToolStripMenuItem.Text = "About &ICE";
			this.aboutICEToolStripMenuItem.Click += new System.EventHandler(this.aboutICEToolStripMenuItem_Click);
			// 
			// tmCheckForAlert
			// 
			this.tmCheckForAlert.Enabled = true;
			this.tmCheckForAlert.Interval = 1000;
			this.tmCheckForAlert.Tick += new System.EventHandler(this.tmCheckForAlert_Tick);
			// 
			// panel1
			// 
			this.panel1.BackColor = System.Drawing.Color.LightGray;
			this.panel1.Controls.Add(this.bnClearEntries);
			this.panel1.Controls.Add(this.lblCounts);
			this.panel1.Controls.Add(this.cbShowFullPath);
			this.panel1.Controls.Add(this.bnClose);
			this.panel1.Dock = System.Windows.Forms.DockStyle.Bottom;
			this.panel1.Location = new System.Drawing.Point(0, 353);
			this.panel1.Name = "panel1";
			this.panel1.Size = new System.Drawing.Size(731, 38);
			this.panel1.TabIndex = 1;
			// 
			// bnClearEntries
			// 
			this.bnClearEntries.Anchor = System.Windows.Forms.AnchorStyles.Right;
			this.bnClearEntries.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			this.bnClearEntries.Location = new System.Drawing.Point(584, 8);
			this.bnClearEntries.Name = "bnClearEntries";
			this.bnClearEntries.Size = new System.Drawing.Size(81, 23);
			this.bnClearEntries.TabIndex = 1;
			this.bnClearEntries.Text = "Clear entries";
			this.bnClearEntries.Click += new System.EventHandler(this.bnClearEntries_Click);
			// 
			// lblCounts
			// 
			this.lblCounts.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
			| System.Windows.Forms.AnchorStyles.Right)));
			this.lblCounts.Location = new System.Drawing.Point(159, 8);
			this.lblCounts.Name = "lblCounts";
			this.lblCounts.Size = new System.Drawing.Size(412, 23);
			this.lblCounts.TabIndex = 6;
			this.lblCounts.Text = "20,000,000,000 operations inspected.  20,000,000 operations blocked.";
			this.lblCounts.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
			this.lblCounts.DoubleClick += new System.EventHandler(this.lblCounts_DoubleClick);
			// 
			// cbShowFullPath
			// 
			this.cbShowFullPath.AutoSize = true;
			this.cbShowFullPath.Checked = true;
			this.cbShowFullPath.CheckState = System.Windows.Forms.CheckState.Checked;
			this.cbShowFullPath.Location = new System.Drawing.Point(9, 11);
			this.cbShowFullPath.Name = "cbShowFullPath";
			this.cbShowFullPath.Size = new System.Drawing.Size(109, 17);
			this.cbShowFullPath.TabIndex = 0;
			this.cbShowFullPath.Text = "Show full file path";
			this.cbShowFullPath.UseVisualStyleBackColor = true;
			this.cbShowFullPath.CheckedChanged += new System.EventHandler(this.cbShowFullPath_CheckedChanged);
			// 
			// bnClose
			// 
			this.bnClose.Anchor = System.Windows.Forms.AnchorStyles.Right;
			this.bnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			this.bnClose.Location = new System.Drawing.Point(671, 8);
			this.bnClose.Name = "bnClose";
			this.bnClose.Size = new System.Drawing.Size(58, 23);
			this.bnClose.TabIndex = 4;
			this.bnClose.Text = "Close";
			this.bnClose.Click += new System.EventHandler(this.bnClose_Click);
			// 
			// ugActivity
			// 
			this.ugActivity.ContextMenuStrip = this.cmsGrid;
			this.ugActivity.DataSource = this.udsActivity;
			appearance1.BackColor = System.Drawing.Color.White;
			appearance1.BackColor2 = System.Drawing.Color.FromArgb(((int)(((byte)(221)))), ((int)(((byte)(221)))), ((int)(((byte)(221)))));
			appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
			appearance1.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(21)))), ((int)(((byte)(27)))), ((int)(((byte)(85)))));
			this.ugActivity.DisplayLayout.AddNewBox.Appearance = appearance1;
			this.ugActivity.DisplayLayout.AddNewBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.None;
			appearance2.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(21)))), ((int)(((byte)(27)))), ((int)(((byte)(85)))));
			appearance2.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance2.ImageBackground")));
			appearance2.ImageBackgroundAlpha = Infragistics.Win.Alpha.UseAlphaLevel;
			appearance2.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3);
			appearance2.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
			this.ugActivity.DisplayLayout.AddNewBox.ButtonAppearance = appearance2;
			this.ugActivity.DisplayLayout.AddNewBox.ButtonConnectorColor = System.Drawing.Color.FromArgb(((int)(((byte)(21)))), ((int)(((byte)(27)))), ((int)(((byte)(85)))));
			this.ugActivity.DisplayLayout.AddNewBox.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless;
			appearance3.BackColor = System.Drawing.Color.White;
			this.ugActivity.DisplayLayout.Appearance = appearance3;
			this.ugActivity.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ExtendLastColumn;
			ultraGridColumn1.Format = "g";
			ultraGridColumn1.Header.Caption = "Time";
			ultraGridColumn1.Header.VisiblePosition = 1;
			ultraGridColumn1.Width = 133;
			ultraGridColumn2.Header.Caption = "Program";
			ultraGridColumn2.Header.VisiblePosition = 2;
			ultraGridColumn2.Width = 135;
			ultraGridColumn3.Header.Caption = "File";
			ultraGridColumn3.Header.VisiblePosition = 3;
			ultraGridColumn4.ButtonDisplayStyle = Infragistics.Win.UltraWinGrid.ButtonDisplayStyle.Always;
			appearance22.Image = resources.GetObject("appearance22.Image");
			ultraGridColumn4.CellButtonAppearance = appearance22;
			ultraGridColumn4.FilterOperatorLocation = Infragistics.Win.UltraWinGrid.FilterOperatorLocation.Hidden;
			ultraGridColumn4.Header.Caption = "";
			ultraGridColumn4.Header.VisiblePosition = 0;
			ultraGridColumn4.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.Button;
			ultraGridColumn4.Width = 20;
			ultraGridBand1.Columns.AddRange(new object[] {
			ultraGridColumn1,
			ultraGridColumn2,
			ultraGridColumn3,
			ultraGridColumn4});
			this.ugActivity.DisplayLayout.BandsSerializer.Add(ultraGridBand1);
			appearance4.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(21)))), ((int)(((byte)(27)))), ((int)(((byte)(85)))));
			appearance4.FontData.Name = "Trebuchet MS";
			appearance4.FontData.SizeInPoints = 9F;
			appearance4.ForeColor = System.Drawing.Color.White;
			appearance4.TextHAlignAsString = "Right";
			this.ugActivity.DisplayLayout.CaptionAppearance = appearance4;
			this.ugActivity.DisplayLayout.FixedHeaderOffImage = ((System.Drawing.Image)(resources.GetObject("ugActivity.DisplayLayout.FixedHeaderOffImage")));
			this.ugActivity.DisplayLayout.FixedHeaderOnImage = ((System.Drawing.Image)(resources.GetObject("ugActivity.DisplayLayout.FixedHeaderOnImage")));
			this.ugActivity.DisplayLayout.FixedRowOffImage = ((System.Drawing.Image)(resources.GetObject("ugActivity.DisplayLayout.FixedRowOffImage")));
			this.ugActivity.DisplayLayout.FixedRowOnImage = ((System.Drawing.Image)(resources.GetObject("ugActivity.DisplayLayout.FixedRowOnImage")));
			appearance5.FontData.BoldAsString = "True";
			appearance5.FontData.Name = "Trebuchet MS";
			appearance5.FontData.SizeInPoints = 10F;
			appearance5.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(60)))), ((int)(((byte)(127)))), ((int)(((byte)(177)))));
			appearance5.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance5.ImageBackground")));
			appearance5.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 3);
			appearance5.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
			this.ugActivity.DisplayLayout.GroupByBox.Appearance = appearance5;
			this.ugActivity.DisplayLayout.GroupByBox.ButtonBorderStyle = Infragistics.Win.UIElementBorderStyle.None;
			this.ugActivity.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No;
			this.ugActivity.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False;
			this.ugActivity.DisplayLayout.Override.AllowGroupBy = Infragistics.Win.DefaultableBoolean.True;
			this.ugActivity.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.False;
			this.ugActivity.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.None;
			this.ugActivity.DisplayLayout.Override.BorderStyleHeader = Infragistics.Win.UIElementBorderStyle.None;
			this.ugActivity.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None;
			this.ugActivity.DisplayLayout.Override.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless;
			appearance6.BackColor = System.Drawing.Color.Transparent;
			this.ugActivity.DisplayLayout.Override.CardAreaAppearance = appearance6;
			appearance7.BorderColor = System.Drawing.Color.Transparent;
			appearance7.FontData.Name = "Verdana";
			this.ugActivity.DisplayLayout.Override.CellAppearance = appearance7;
			appearance8.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(21)))), ((int)(((byte)(27)))), ((int)(((byte)(85)))));
			appearance8.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance8.ImageBackground")));
			appearance8.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3);
			appearance8.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
			this.ugActivity.DisplayLayout.Override.CellButtonAppearance = appearance8;
			this.ugActivity.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect;
			appearance9.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(240)))), ((int)(((byte)(248)))), ((int)(((byte)(251)))));
			this.ugActivity.DisplayLayout.Override.FilterCellAppearance = appearance9;
			appearance10.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(21)))), ((int)(((byte)(27)))), ((int)(((byte)(85)))));
			appearance10.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance10.ImageBackground")));
			appearance10.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3);
			this.ugActivity.DisplayLayout.Override.FilterClearButtonAppearance = appearance10;
			this.ugActivity.DisplayLayout.Override.FilterOperatorDefaultValue = Infragistics.Win.UltraWinGrid.FilterOperatorDefaultValue.Contains;
			appearance11.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(251)))), ((int)(((byte)(251)))), ((int)(((byte)(251)))));
			appearance11.BackColorAlpha = Infragistics.Win.Alpha.Opaque;
			this.ugActivity.DisplayLayout.Override.FilterRowPromptAppearance = appearance11;
			this.ugActivity.DisplayLayout.Override.FilterUIType = Infragistics.Win.UltraWinGrid.FilterUIType.FilterRow;
			appearance12.BackGradientStyle = Infragistics.Win.GradientStyle.None;
			appearance12.FontData.BoldAsString = "True";
			appearance12.FontData.Name = "Trebuchet MS";
			appearance12.FontData.SizeInPoints = 10F;
			appearance12.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
			appearance12.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance12.ImageBackground")));
			appearance12.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Tiled;
			appearance12.TextHAlignAsString = "Left";
			appearance12.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent;
			this.ugActivity.DisplayLayout.Override.HeaderAppearance = appearance12;
			this.ugActivity.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti;
			this.ugActivity.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand;
			appearance13.BorderColor = System.Drawing.Color.Transparent;
			this.ugActivity.DisplayLayout.Override.RowAppearance = appearance13;
			appearance14.BackColor = System.Drawing.Color.White;
			this.ugActivity.DisplayLayout.Override.RowSelectorAppearance = appearance14;
			this.ugActivity.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
			appearance15.BorderColor = System.Drawing.Color.Transparent;
			appearance15.ForeColor = System.Drawing.Color.Black;
			this.ugActivity.DisplayLayout.Override.SelectedCellAppearance = appearance15;
			appearance16.BorderColor = System.Drawing.Color.Transparent;
			appearance16.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(21)))), ((int)(((byte)(27)))), ((int)(((byte)(85)))));
			appearance16.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance16.ImageBackground")));
			appearance16.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(1, 1, 1, 4);
			appearance16.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
			this.ugActivity.DisplayLayout.Override.SelectedRowAppearance = appearance16;
			this.ugActivity.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None;
			this.ugActivity.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None;
			this.ugActivity.DisplayLayout.Override.SelectTypeGroupByRow = Infragistics.Win.UltraWinGrid.SelectType.None;
			this.ugActivity.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Extended;
			appearance17.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(2, 4, 2, 4);
			appearance17.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
			scrollBarLook1.Appearance = appearance17;
			appearance18.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance18.ImageBackground")));
			appearance18.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(3, 2, 3, 2);
			scrollBarLook1.AppearanceHorizontal = appearance18;
			appearance19.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance19.ImageBackground")));
			appearance19.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(2, 3, 2, 3);
			appearance19.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
			scrollBarLook1.AppearanceVertical = appearance19;
			appearance20.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance20.ImageBackground")));
			appearance20.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 1);
			scrollBarLook1.TrackAppearanceHorizontal = appearance20;
			appearance21.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance21.ImageBackground")));
			appearance21.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(2, 0, 1, 0);
			appearance21.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
			scrollBarLook1.TrackAppearanceVertical = appearance21;
			this.ugActivity.DisplayLayout.ScrollBarLook = scrollBarLook1;
			this.ugActivity.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
			this.ugActivity.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl;
			this.ugActivity.Dock = System.Windows.Forms.DockStyle.Fill;
			this.ugActivity.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
			this.ugActivity.Location = new System.Drawing.Point(0, 0);
			this.ugActivity.Name = "ugActivity";
			this.ugActivity.Size = new System.Drawing.Size(731, 353);
			this.ugActivity.TabIndex = 0;
			this.ugActivity.Text = "Recently Blocked Activity";
			this.ugActivity.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
			this.ugActivity.ClickCellButton += new Infragistics.Win.UltraWinGrid.CellEventHandler(this.ugActivity_ClickCellButton);
			this.ugActivity.DoubleClickRow += new Infragistics.Win.UltraWinGrid.DoubleClickRowEventHandler(this.ugActivity_DoubleClickRow);
			this.ugActivity.MouseDown += new System.Windows.Forms.MouseEventHandler(this.ugActivity_MouseDown);
			// 
			// cmsGrid
			// 
			this.cmsGrid.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
			this.viewProgramDetailsToolStripMenuItem});
			this.cmsGrid.Name = "cmsGrid";
			this.cmsGrid.Size = new System.Drawing.Size(186, 26);
			this.cmsGrid.Opening += new System.ComponentModel.CancelEventHandler(this.cmsGrid_Opening);
			// 
			// viewProgramDetailsToolStripMenuItem
			// 
			this.viewProgramDetailsToolStripMenuItem.Name = "viewProgramDetailsToolStripMenuItem";
			this.viewProgramDetailsToolStripMenuItem.Size = new System.Drawing.Size(185, 22);
			this.viewProgramDetailsToolStripMenuItem.Text = "View program details";
			this.viewProgramDetailsToolStripMenuItem.Click += new System.EventHandler(this.viewProgramDetailsToolStripMenuItem_Click);
			// 
			// udsActivity
			// 
			this.udsActivity.AllowAdd = false;
			this.udsActivity.AllowDelete = false;
			ultraDataColumn1.DataType = typeof(System.DateTime);
			this.udsActivity.Band.Columns.AddRange(new object[] {
			ultraDataColumn1,
			ultraDataColumn2,
			ultraDataColumn3});
			this.udsActivity.CellDataRequested += new Infragistics.Win.UltraWinDataSource.CellDataRequestedEventHandler(this.udsActivity_CellDataRequested);
			// 
			// tmUpdateMenu
			// 
			this.tmUpdateMenu.Enabled = true;
			this.tmUpdateMenu.Interval = 60000;
			this.tmUpdateMenu.Tick += new System.EventHandler(this.tmUpdateMenu_Tick);
			// 
			// tmLicensePulse
			// 
			this.tmLicensePulse.Enabled = true;
			this.tmLicensePulse.Interval = 1800000;
			this.tmLicensePulse.Tick += new System.EventHandler(this.tmLicensePulse_Tick);
			// 
			// msMain
			// 
			this.msMain.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
			this.protectionToolStripMenuItem,
			this.optionsToolStripMenuItem1,
			this.accountToolStripMenuItem,
			this.helpToolStripMenuItem});
			this.msMain.Location = new System.Drawing.Point(0, 0);
			this.msMain.Name = "msMain";
			this.msMain.Size = new System.Drawing.Size(731, 24);
			this.msMain.TabIndex = 2;
			this.msMain.Text = "menuStrip1";
			// 
			// protectionToolStripMenuItem
			// 
			this.protectionToolStripMenuItem.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
			this.pauseProtectionToolStripMenuItem,
			this.resumeProtectionToolStripMenuItem});
			this.protectionToolStripMenuItem.Name = "protectionToolStripMenuItem";
			this.protectionToolStripMenuItem.Size = new System.Drawing.Size(74, 20);
			this.protectionToolStripMenuItem.Text = "Protection";
			// 
			// pauseProtectionToolStripMenuItem
			// 
			this.pauseProtectionToolStripMenuItem.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
			this.pause5MinutesToolStripMenuItem,
			this.for15MinutesToolStripMenuItem1,
			this.for30MinutesToolStripMenuItem1,
			this.for2HoursToolStripMenuItem1,
			this.for4HoursToolStripMenuItem1});
			this.pauseProtectionToolStripMenuItem.Name = "pauseProtectionToolStripMenuItem";
			this.pauseProtectionToolStripMenuItem.Size = new System.Drawing.Size(174, 22);
			this.pauseProtectionToolStripMenuItem.Text = "Pause Protection";
			// 
			// pause5MinutesToolStripMenuItem
			// 
			this.pause5MinutesToolStripMenuItem.Name = "pause5MinutesToolStripMenuItem";
			this.pause5MinutesToolStripMenuItem.Size = new System.Drawing.Size(150, 22);
			this.pause5MinutesToolStripMenuItem.Text = "for 5 minutes";
			this.pause5MinutesToolStripMenuItem.Click += new System.EventHandler(this.pause5MinutesToolStripMenuItem_Click);
			// 
			// for15MinutesToolStripMenuItem1
			// 
			this.for15MinutesToolStripMenuItem1.Name = "for15MinutesToolStripMenuItem1";
			this.for15MinutesToolStripMenuItem1.Size = new System.Drawing.Size(150, 22);
			this.for15MinutesToolStripMenuItem1.Text = "for 15 minutes";
			this.for15MinutesToolStripMenuItem1.Click += new System.EventHandler(this.for15MinutesToolStripMenuItem1_Click);
			// 
			// for30MinutesToolStripMenuItem1
			// 
			this.for30MinutesToolStripMenuItem1.Name = "for30MinutesToolStripMenuItem1";
			this.for30MinutesToolStripMenuItem1.Size = new System.Drawing.Size(150, 22);
			this.for30MinutesToolStripMenuItem1.Text = "for 30 minutes";
			this.for30MinutesToolStripMenuItem1.Click += new System.EventHandler(this.for30MinutesToolStripMenuItem1_Click);
			// 
			// for2HoursToolStripMenuItem1
			// 
			this.for2HoursToolStripMenuItem1.Name = "for2HoursToolStripMenuItem1";
			this.for2HoursToolStripMenuItem1.Size = new System.Drawing.Size(150, 22);
			this.for2HoursToolStripMenuItem1.Text = "for 2 hours";
			this.for2HoursToolStripMenuItem1.Click += new System.EventHandler(this.for2HoursToolStripMenuItem1_Click);
			// 
			// for4HoursToolStripMenuItem1
			// 
			this.for4HoursToolStripMenuItem1.Name = "for4HoursToolStripMenuItem1";
			this.for4HoursToolStripMenuItem1.Size = new System.Drawing.Size(150, 22);
			this.for4HoursToolStripMenuItem1.Text = "for 4 hours";
			this.for4HoursToolStripMenuItem1.Click += new System.EventHandler(this.for4HoursToolStripMenuItem1_Click);
			// 
			// resumeProtectionToolStripMenuItem
			// 
			this.resumeProtectionToolStripMenuItem.Name = "resumeProtectionToolStripMenuItem";
			this.resumeProtectionToolStripMenuItem.Size = new System.Drawing.Size(174, 22);
			this.resumeProtectionToolStripMenuItem.Text = "Resume Protection";
			this.resumeProtectionToolStripMenuItem.Click += new System.EventHandler(this.resumeProtectionToolStripMenuItem_Click);
			// 
			// optionsToolStripMenuItem1
			// 
			this.optionsToolStripMenuItem1.Name = "optionsToolStripMenuItem1";
			this.optionsToolStripMenuItem1.Size = new System.Drawing.Size(61, 20);
			this.optionsToolStripMenuItem1.Text = "Options";
			this.optionsToolStripMenuItem1.Click += new System.EventHandler(this.optionsToolStripMenuItem1_Click);
			// 
			// accountToolStripMenuItem
			// 
			this.accountToolStripMenuItem.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
			this.signUpToolStripMenuItem,
			this.addPaymentToolStripMenuItem});
			this.accountToolStripMenuItem.Name = "accountToolStripMenuItem";
			this.accountToolStripMenuItem.Size = new System.Drawing.Size(64, 20);
			this.accountToolStripMenuItem.Text = "Account";
			// 
			// signUpToolStripMenuItem
			// 
			this.signUpToolStripMenuItem.Name = "signUpToolStripMenuItem";
			this.signUpToolStripMenuItem.Size = new System.Drawing.Size(146, 22);
			this.signUpToolStripMenuItem.Text = "Sign up";
			this.signUpToolStripMenuItem.Click += new System.EventHandler(this.signUpToolStripMenuItem_Click);
			// 
			// addPaymentToolStripMenuItem
			// 
			this.addPaymentToolStripMenuItem.Name = "addPaymentToolStripMenuItem";
			this.addPaymentToolStripMenuItem.Size = new System.Drawing.Size(146, 22);
			this.addPaymentToolStripMenuItem.Text = "Add Payment";
			this.addPaymentToolStripMenuItem.Visible = false;
			this.addPaymentToolStripMenuItem.Click += new System.EventHandler(this.addPaymentToolStripMenuItem_Click);
			// 
			// helpToolStripMenuItem
			// 
			this.helpToolStripMenuItem.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
			this.visitICEWebsiteToolStripMenuItem,
			this.reportTechnicalProblemToolStripMenuItem,
			this.aboutICEToolStripMenuItem1});
			this.helpToolStripMenuItem.Name = "helpToolStripMenuItem";
			this.helpToolStripMenuItem.Size = new System.Drawing.Size(44, 20);
			this.helpToolStripMenuItem.Text = "Help";
			// 
			// visitICEWebsiteToolStripMenuItem
			// 
			this.visitICEWebsiteToolStripMenuItem.Name = "visitICEWebsiteToolStripMenuItem";
			this.visitICEWebsiteToolStripMenuItem.Size = new System.Drawing.Size(211, 22);
			this.visitICEWebsiteToolStripMenuItem.Text = "Visit ICE Website";
			this.visitICEWebsiteToolStripMenuItem.Click += new System.EventHandler(this.visitICEWebsiteToolStripMenuItem_Click);
			// 
			// reportTechnicalProblemToolStripMenuItem
			// 
			this.reportTechnicalProblemToolStripMenuItem.Name = "reportTechnicalProblemToolStripMenuItem";
			this.reportTechnicalProblemToolStripMenuItem.Size = new System.Drawing.Size(211, 22);
			this.reportTechnicalProblemToolStripMenuItem.Text = "Report Technical Problem";
			this.reportTechnicalProblemToolStripMenuItem.Click += new System.EventHandler(this.reportTechnicalProblemToolStripMenuItem_Click);
			// 
			// aboutICEToolStripMenuItem1
			// 
			this.aboutICEToolStripMenuItem1.Name = "aboutICEToolStripMenuItem1";
			this.aboutICEToolStripMenuItem1.Size = new System.Drawing.Size(211, 22);
			this.aboutICEToolStripMenuItem1.Text = "About ICE";
			this.aboutICEToolStripMenuItem1.Click += new System.EventHandler(this.aboutICEToolStripMenuItem1_Click);
			// 
			// Form1
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.CancelButton = this.bnClose;
			this.ClientSize = new System.Drawing.Size(731, 391);
			this.ControlBox = false;
			this.Controls.Add(this.msMain);
			this.Controls.Add(this.ugActivity);
			this.Controls.Add(this.panel1);
			this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
			this.MainMenuStrip = this.msMain;
			this.MinimumSize = new System.Drawing.Size(747, 407);
			this.Name = "Form1";
			this.ShowInTaskbar = false;
			this.Text = "ICE from DorleMex Software";
			this.WindowState = System.Windows.Forms.FormWindowState.Minimized;
			this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.Form1_FormClosing);
			this.Load += new System.EventHandler(this.Form1_Load);
			this.cmTrayIcon.ResumeLayout(false);
			this.panel1.ResumeLayout(false);
			this.panel1.PerformLayout();
			((System.ComponentModel.ISupportInitialize)(this.ugActivity)).EndInit();
			this.cmsGrid.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.udsActivity)).EndInit();
			this.msMain.ResumeLayout(false);
			this.msMain.PerformLayout();
			this.ResumeLayout(false);
			this.PerformLayout();
		}

		#endregion

		private System.Windows.Forms.NotifyIcon niTrayIcon;
		private System.Windows.Forms.ContextMenuStrip cmTrayIcon;
		private System.Windows.Forms.ToolStripMenuItem tsmPauseICE;
		private System.Windows.Forms.Timer tmCheckForAlert;
		private System.Windows.Forms.ToolStripMenuItem aboutICEToolStripMenuItem;
		private System.Windows.Forms.ToolStripSeparator tss1;
		private System.Windows.Forms.Panel panel1;
		private Infragistics.Win.UltraWinGrid.UltraGrid ugActivity;
		private System.Windows.Forms.Timer tmUpdateMenu;
		private Infragistics.Win.Misc.UltraButton bnClose;
		private System.Windows.Forms.ToolStripMenuItem tsmSubscribe;
		private System.Windows.Forms.ToolStripMenuItem pauseFor5MinutesToolStripMenuItem;
		private System.Windows.Forms.ToolStripMenuItem for15MinutesToolStripMenuItem;
		private System.Windows.Forms.ToolStripMenuItem for30MinutesToolStripMenuItem;
		private System.Windows.Forms.ToolStripMenuItem for2HoursToolStripMenuItem;
		private System.Windows.Forms.ToolStripMenuItem for4HoursToolStripMenuItem;
		private System.Windows.Forms.ToolStripMenuItem tsmResume;
		private Infragistics.Win.UltraWinDataSource.UltraDataSource udsActivity;
		private System.Windows.Forms.ToolStripMenuItem tsmAddPayment;
		private System.Windows.Forms.ToolStripSeparator tss2;
		private System.Windows.Forms.Timer tmLicensePulse;
		private System.Windows.Forms.ToolStripMenuItem viewRecentBlockedActivityToolStripMenuItem;
		private System.Windows.Forms.ToolStripMenuItem tsmReportProblem;
		private System.Windows.Forms.ToolStripSeparator toolStripSeparator1;
		private System.Windows.Forms.ToolStripMenuItem tsmVisitWebsite;
		private System.Windows.Forms.ToolStripSeparator toolStripSeparator2;
		private System.Windows.Forms.CheckBox cbShowFullPath;
		private System.Windows.Forms.Label lblCounts;
		private System.Windows.Forms.ToolStripMenuItem optionsToolStripMenuItem;
		private System.Windows.Forms.ContextMenuStrip cmsGrid;
		private Infragistics.Win.Misc.UltraButton bnClearEntries;
		private System.Windows.Forms.MenuStrip msMain;
		private System.Windows.Forms.ToolStripMenuItem protectionToolStripMenuItem;
		private System.Windows.Forms.ToolStripMenuItem pauseProtectionToolStripMenuItem;
		private System.Windows.Forms.ToolStripMenuItem resumeProtectionToolStripMenuItem;
		private System.Windows.Forms.ToolStripMenuItem optionsToolStripMenuItem1;
		private System.Windows.Forms.ToolStripMenuItem accountToolStripMenuItem;
		private System.Windows.Forms.ToolStripMenuItem signUpToolStripMenuItem;
		private System.Windows.Forms.ToolStripMenuItem addPaymentToolStripMenuItem;
		private System.Windows.Forms.ToolStripMenuItem helpToolStripMenuItem;
		private System.Windows.Forms.ToolStripMenuItem visitICEWebsiteToolStripMenuItem;
		private System.Windows.Forms.ToolStripMenuItem reportTechnicalProblemToolStripMenuItem;
		private System.Windows.Forms.ToolStripMenuItem aboutICEToolStripMenuItem1;
		private System.Windows.Forms.ToolStripMenuItem pause5MinutesToolStripMenuItem;
		private System.Windows.Forms.ToolStripMenuItem for15MinutesToolStripMenuItem1;
		private System.Windows.Forms.ToolStripMenuItem for30MinutesToolStripMenuItem1;
		private System.Windows.Forms.ToolStripMenuItem for2HoursToolStripMenuItem1;
		private System.Windows.Forms.ToolStripMenuItem for4HoursToolStripMenuItem1;
		private System.Windows.Forms.ToolStripMenuItem viewProgramDetailsToolStripMenuItem;
	}
}
