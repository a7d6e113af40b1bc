Partial Class SoxConsole
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SoxConsole))
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraTab5 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab6 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim Appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance40 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance43 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance44 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance45 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance46 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance41 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance47 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance48 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance49 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraToolTipInfo1 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("hello", Infragistics.Win.ToolTipImage.[Default], Nothing, Infragistics.Win.DefaultableBoolean.[Default])
        Dim Appearance50 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraToolTipInfo2 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("Click to Visit the DorleMex Forum.", Infragistics.Win.ToolTipImage.[Default], "Visit Us:", Infragistics.Win.DefaultableBoolean.[Default])
        Dim Appearance51 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab3 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab4 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab7 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Me.UltraTabPageControl4 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.clbRulesList = New DevExpress.XtraEditors.CheckedListBoxControl
        Me.cmsImportExportRule = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmsImportRule = New System.Windows.Forms.ToolStripMenuItem
        Me.cmsExportRule = New System.Windows.Forms.ToolStripMenuItem
        Me.CopyRuleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DescribeRuleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.TroubleshootingMonitorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UltraTabPageControl5 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.MasterRulesList = New System.Windows.Forms.CheckedListBox
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.UltraLabel14 = New Infragistics.Win.Misc.UltraLabel
        Me.bnManageWorkstations = New Infragistics.Win.Misc.UltraButton
        Me.llManageWorkstations = New System.Windows.Forms.LinkLabel
        Me.bnSearchAuditLogs = New Infragistics.Win.Misc.UltraButton
        Me.bnWatchAUser = New Infragistics.Win.Misc.UltraButton
        Me.bnAuditFileAccess = New Infragistics.Win.Misc.UltraButton
        Me.UltraLabel9 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel8 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel7 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel6 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel5 = New Infragistics.Win.Misc.UltraLabel
        Me.llLockDesc = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel
        Me.llWatchAUser = New System.Windows.Forms.LinkLabel
        Me.bnLockFile = New Infragistics.Win.Misc.UltraButton
        Me.llLockFile = New System.Windows.Forms.LinkLabel
        Me.bnSetupAnEmailAlert = New Infragistics.Win.Misc.UltraButton
        Me.llSetupAnEmailAlert = New System.Windows.Forms.LinkLabel
        Me.llSearchAuditLogs = New System.Windows.Forms.LinkLabel
        Me.bnRunReport = New Infragistics.Win.Misc.UltraButton
        Me.llRunAReport = New System.Windows.Forms.LinkLabel
        Me.bnProtectIP = New Infragistics.Win.Misc.UltraButton
        Me.llProtectIP = New System.Windows.Forms.LinkLabel
        Me.llAuditFileAccess = New System.Windows.Forms.LinkLabel
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel
        Me.bnAuditFolderMoves = New Infragistics.Win.Misc.UltraButton
        Me.llAuditFolderMoves = New System.Windows.Forms.LinkLabel
        Me.UltraTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.bnMonitorEventLog = New Infragistics.Win.Misc.UltraButton
        Me.ubnQuickAdd = New Infragistics.Win.Misc.UltraButton
        Me.RuleSourceTab = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.UltraTabSharedControlsPage2 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.bnAddDefendRule = New Infragistics.Win.Misc.UltraButton
        Me.bnDeleteRule = New Infragistics.Win.Misc.UltraButton
        Me.bnEditRule = New Infragistics.Win.Misc.UltraButton
        Me.bnAddAuditRule = New Infragistics.Win.Misc.UltraButton
        Me.UltraTabPageControl3 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox
        Me.ulbScheduledReportsRecipients = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel15 = New Infragistics.Win.Misc.UltraLabel
        Me.ulbActiveScheduledReports = New Infragistics.Win.Misc.UltraLabel
        Me.bnManageJobs = New Infragistics.Win.Misc.UltraButton
        Me.ulbTotalScheduledReports = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel16 = New Infragistics.Win.Misc.UltraLabel
        Me.bnReports = New Infragistics.Win.Misc.UltraButton
        Me.UltraLabel17 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraGroupBox3 = New Infragistics.Win.Misc.UltraGroupBox
        Me.ulbManagedMachines = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel12 = New Infragistics.Win.Misc.UltraLabel
        Me.ulbActiveAlerts = New Infragistics.Win.Misc.UltraLabel
        Me.bnManageAlerts = New Infragistics.Win.Misc.UltraButton
        Me.ulbTotalAlerts = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel21 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel11 = New Infragistics.Win.Misc.UltraLabel
        Me.ulbMonitoredMachines = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel10 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraGroupBox2 = New Infragistics.Win.Misc.UltraGroupBox
        Me.bnResearch = New Infragistics.Win.Misc.UltraButton
        Me.UltraLabel13 = New Infragistics.Win.Misc.UltraLabel
        Me.ulbDeniedEventsToday = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel18 = New Infragistics.Win.Misc.UltraLabel
        Me.bnViewExport = New Infragistics.Win.Misc.UltraButton
        Me.UltraLabel19 = New Infragistics.Win.Misc.UltraLabel
        Me.ulbSpoofedEventsToday = New Infragistics.Win.Misc.UltraLabel
        Me.ulbEventsToday = New Infragistics.Win.Misc.UltraLabel
        Me.UltraTabPageControl6 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx
        Me.lvPipeResults = New GlobalFuncs.DorleMexListView
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.PanelEx2 = New DevComponents.DotNetBar.PanelEx
        Me.Label1 = New System.Windows.Forms.Label
        Me.upbServerInfo = New Infragistics.Win.UltraWinEditors.UltraPictureBox
        Me.comboMachinePipe = New DevComponents.DotNetBar.Controls.ComboBoxEx
        Me.Label2 = New System.Windows.Forms.Label
        Me.UltraTabPageControl7 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.GaugeControl1 = New DevExpress.XtraGauges.Win.GaugeControl
        Me.ttcMachineStatus = New DevExpress.Utils.ToolTipController(Me.components)
        Me.tmStatusUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.tmCheckPipe = New System.Windows.Forms.Timer(Me.components)
        Me.uttmTips = New Infragistics.Win.UltraWinToolTip.UltraToolTipManager(Me.components)
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel
        Me.bnClose = New Infragistics.Win.Misc.UltraButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.utbTasks = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.utcMonitor = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.UltraTabSharedControlsPage3 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ConfigureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ConfigurationReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WorkstationsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ManageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BuildDisconnectedConfigurationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BuildManualDeploymentConfigurationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewRemoteMachineRulesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewQuickStartGuideToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewUserGuideToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.RegisterFileSureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.AboutFileSureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.msMainMenu = New System.Windows.Forms.MenuStrip
        Me.ilVideosAndHowTos = New System.Windows.Forms.ImageList(Me.components)
        Me.SetUpInstallHelperToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.UltraTabPageControl4.SuspendLayout()
        CType(Me.clbRulesList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsImportExportRule.SuspendLayout()
        Me.UltraTabPageControl5.SuspendLayout()
        Me.UltraTabPageControl1.SuspendLayout()
        Me.UltraTabPageControl2.SuspendLayout()
        CType(Me.RuleSourceTab, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RuleSourceTab.SuspendLayout()
        Me.UltraTabPageControl3.SuspendLayout()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        CType(Me.UltraGroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox3.SuspendLayout()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox2.SuspendLayout()
        Me.UltraTabPageControl6.SuspendLayout()
        Me.PanelEx1.SuspendLayout()
        Me.PanelEx2.SuspendLayout()
        Me.UltraTabPageControl7.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.utbTasks, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.utbTasks.SuspendLayout()
        CType(Me.utcMonitor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.utcMonitor.SuspendLayout()
        Me.msMainMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'UltraTabPageControl4
        '
        Me.UltraTabPageControl4.Controls.Add(Me.clbRulesList)
        Me.UltraTabPageControl4.Location = New System.Drawing.Point(2, 24)
        Me.UltraTabPageControl4.Name = "UltraTabPageControl4"
        Me.UltraTabPageControl4.Size = New System.Drawing.Size(599, 159)
        '
        'clbRulesList
        '
        Me.clbRulesList.ContextMenuStrip = Me.cmsImportExportRule
        Me.clbRulesList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.clbRulesList.Location = New System.Drawing.Point(0, 0)
        Me.clbRulesList.Name = "clbRulesList"
        Me.clbRulesList.Size = New System.Drawing.Size(599, 159)
        Me.clbRulesList.SortOrder = System.Windows.Forms.SortOrder.Ascending
        Me.clbRulesList.TabIndex = 1
        '
        'cmsImportExportRule
        '
        Me.cmsImportExportRule.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsImportRule, Me.cmsExportRule, Me.CopyRuleToolStripMenuItem, Me.DescribeRuleToolStripMenuItem, Me.ToolStripSeparator1, Me.TroubleshootingMonitorToolStripMenuItem})
        Me.cmsImportExportRule.Name = "cmsImportExportRule"
        Me.cmsImportExportRule.Size = New System.Drawing.Size(191, 120)
        '
        'cmsImportRule
        '
        Me.cmsImportRule.Name = "cmsImportRule"
        Me.cmsImportRule.Size = New System.Drawing.Size(190, 22)
        Me.cmsImportRule.Text = "&Import rule"
        '
        'cmsExportRule
        '
        Me.cmsExportRule.Name = "cmsExportRule"
        Me.cmsExportRule.Size = New System.Drawing.Size(190, 22)
        Me.cmsExportRule.Text = "&Export rule"
        '
        'CopyRuleToolStripMenuItem
        '
        Me.CopyRuleToolStripMenuItem.Name = "CopyRuleToolStripMenuItem"
        Me.CopyRuleToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.CopyRuleToolStripMenuItem.Text = "&Copy rule"
        '
        'DescribeRuleToolStripMenuItem
        '
        Me.DescribeRuleToolStripMenuItem.Name = "DescribeRuleToolStripMenuItem"
        Me.DescribeRuleToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.DescribeRuleToolStripMenuItem.Text = "&Describe rule"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(187, 6)
        '
        'TroubleshootingMonitorToolStripMenuItem
        '
        Me.TroubleshootingMonitorToolStripMenuItem.Name = "TroubleshootingMonitorToolStripMenuItem"
        Me.TroubleshootingMonitorToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.TroubleshootingMonitorToolStripMenuItem.Text = "&Troubleshooting monitor"
        '
        'UltraTabPageControl5
        '
        Me.UltraTabPageControl5.Controls.Add(Me.MasterRulesList)
        Me.UltraTabPageControl5.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl5.Name = "UltraTabPageControl5"
        Me.UltraTabPageControl5.Size = New System.Drawing.Size(599, 159)
        '
        'MasterRulesList
        '
        Me.MasterRulesList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MasterRulesList.HorizontalScrollbar = True
        Me.MasterRulesList.IntegralHeight = False
        Me.MasterRulesList.Location = New System.Drawing.Point(0, 0)
        Me.MasterRulesList.Name = "MasterRulesList"
        Me.MasterRulesList.Size = New System.Drawing.Size(599, 159)
        Me.MasterRulesList.Sorted = True
        Me.MasterRulesList.TabIndex = 22
        '
        'UltraTabPageControl1
        '
        Me.UltraTabPageControl1.Controls.Add(Me.UltraLabel14)
        Me.UltraTabPageControl1.Controls.Add(Me.bnManageWorkstations)
        Me.UltraTabPageControl1.Controls.Add(Me.llManageWorkstations)
        Me.UltraTabPageControl1.Controls.Add(Me.bnSearchAuditLogs)
        Me.UltraTabPageControl1.Controls.Add(Me.bnWatchAUser)
        Me.UltraTabPageControl1.Controls.Add(Me.bnAuditFileAccess)
        Me.UltraTabPageControl1.Controls.Add(Me.UltraLabel9)
        Me.UltraTabPageControl1.Controls.Add(Me.UltraLabel8)
        Me.UltraTabPageControl1.Controls.Add(Me.UltraLabel7)
        Me.UltraTabPageControl1.Controls.Add(Me.UltraLabel6)
        Me.UltraTabPageControl1.Controls.Add(Me.UltraLabel5)
        Me.UltraTabPageControl1.Controls.Add(Me.llLockDesc)
        Me.UltraTabPageControl1.Controls.Add(Me.UltraLabel3)
        Me.UltraTabPageControl1.Controls.Add(Me.llWatchAUser)
        Me.UltraTabPageControl1.Controls.Add(Me.bnLockFile)
        Me.UltraTabPageControl1.Controls.Add(Me.llLockFile)
        Me.UltraTabPageControl1.Controls.Add(Me.bnSetupAnEmailAlert)
        Me.UltraTabPageControl1.Controls.Add(Me.llSetupAnEmailAlert)
        Me.UltraTabPageControl1.Controls.Add(Me.llSearchAuditLogs)
        Me.UltraTabPageControl1.Controls.Add(Me.bnRunReport)
        Me.UltraTabPageControl1.Controls.Add(Me.llRunAReport)
        Me.UltraTabPageControl1.Controls.Add(Me.bnProtectIP)
        Me.UltraTabPageControl1.Controls.Add(Me.llProtectIP)
        Me.UltraTabPageControl1.Controls.Add(Me.llAuditFileAccess)
        Me.UltraTabPageControl1.Controls.Add(Me.UltraLabel1)
        Me.UltraTabPageControl1.Controls.Add(Me.bnAuditFolderMoves)
        Me.UltraTabPageControl1.Controls.Add(Me.llAuditFolderMoves)
        Me.UltraTabPageControl1.Location = New System.Drawing.Point(1, 22)
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        Me.UltraTabPageControl1.Size = New System.Drawing.Size(790, 191)
        '
        'UltraLabel14
        '
        Appearance4.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel14.Appearance = Appearance4
        Me.UltraLabel14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel14.Location = New System.Drawing.Point(550, 155)
        Me.UltraLabel14.Name = "UltraLabel14"
        Me.UltraLabel14.Size = New System.Drawing.Size(191, 34)
        Me.UltraLabel14.TabIndex = 38
        Me.UltraLabel14.Text = "Manage workstations throughout your enterprise."
        '
        'bnManageWorkstations
        '
        Appearance1.Image = CType(resources.GetObject("Appearance1.Image"), Object)
        Me.bnManageWorkstations.Appearance = Appearance1
        Me.bnManageWorkstations.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton
        Me.bnManageWorkstations.Cursor = System.Windows.Forms.Cursors.Hand
        Me.bnManageWorkstations.ImageSize = New System.Drawing.Size(28, 28)
        Me.bnManageWorkstations.Location = New System.Drawing.Point(506, 134)
        Me.bnManageWorkstations.Margin = New System.Windows.Forms.Padding(0)
        Me.bnManageWorkstations.Name = "bnManageWorkstations"
        Me.bnManageWorkstations.Size = New System.Drawing.Size(37, 37)
        Me.bnManageWorkstations.TabIndex = 16
        Me.bnManageWorkstations.UseAppStyling = False
        Me.bnManageWorkstations.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.bnManageWorkstations.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.bnManageWorkstations.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'llManageWorkstations
        '
        Me.llManageWorkstations.AutoSize = True
        Me.llManageWorkstations.BackColor = System.Drawing.Color.Transparent
        Me.llManageWorkstations.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llManageWorkstations.ForeColor = System.Drawing.Color.Red
        Me.llManageWorkstations.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.llManageWorkstations.LinkColor = System.Drawing.Color.Red
        Me.llManageWorkstations.Location = New System.Drawing.Point(550, 134)
        Me.llManageWorkstations.Name = "llManageWorkstations"
        Me.llManageWorkstations.Size = New System.Drawing.Size(179, 20)
        Me.llManageWorkstations.TabIndex = 17
        Me.llManageWorkstations.TabStop = True
        Me.llManageWorkstations.Text = "Manage workstations"
        '
        'bnSearchAuditLogs
        '
        Appearance9.Image = My.Resources.Resources.Search
        Me.bnSearchAuditLogs.Appearance = Appearance9
        Me.bnSearchAuditLogs.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton
        Me.bnSearchAuditLogs.Cursor = System.Windows.Forms.Cursors.Hand
        Me.bnSearchAuditLogs.ImageSize = New System.Drawing.Size(28, 28)
        Me.bnSearchAuditLogs.Location = New System.Drawing.Point(257, 73)
        Me.bnSearchAuditLogs.Margin = New System.Windows.Forms.Padding(0)
        Me.bnSearchAuditLogs.Name = "bnSearchAuditLogs"
        Me.bnSearchAuditLogs.Size = New System.Drawing.Size(37, 37)
        Me.bnSearchAuditLogs.TabIndex = 8
        Me.bnSearchAuditLogs.UseAppStyling = False
        Me.bnSearchAuditLogs.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.bnSearchAuditLogs.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.bnSearchAuditLogs.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bnWatchAUser
        '
        Appearance24.Image = CType(resources.GetObject("Appearance24.Image"), Object)
        Me.bnWatchAUser.Appearance = Appearance24
        Me.bnWatchAUser.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton
        Me.bnWatchAUser.Cursor = System.Windows.Forms.Cursors.Hand
        Me.bnWatchAUser.ImageSize = New System.Drawing.Size(28, 28)
        Me.bnWatchAUser.Location = New System.Drawing.Point(257, 134)
        Me.bnWatchAUser.Margin = New System.Windows.Forms.Padding(0)
        Me.bnWatchAUser.Name = "bnWatchAUser"
        Me.bnWatchAUser.Size = New System.Drawing.Size(37, 37)
        Me.bnWatchAUser.TabIndex = 14
        Me.bnWatchAUser.UseAppStyling = False
        Me.bnWatchAUser.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.bnWatchAUser.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.bnWatchAUser.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bnAuditFileAccess
        '
        Appearance26.Image = CType(resources.GetObject("Appearance26.Image"), Object)
        Me.bnAuditFileAccess.Appearance = Appearance26
        Me.bnAuditFileAccess.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton
        Me.bnAuditFileAccess.Cursor = System.Windows.Forms.Cursors.Hand
        Me.bnAuditFileAccess.ImageSize = New System.Drawing.Size(28, 28)
        Me.bnAuditFileAccess.Location = New System.Drawing.Point(257, 13)
        Me.bnAuditFileAccess.Margin = New System.Windows.Forms.Padding(0)
        Me.bnAuditFileAccess.Name = "bnAuditFileAccess"
        Me.bnAuditFileAccess.Size = New System.Drawing.Size(37, 37)
        Me.bnAuditFileAccess.TabIndex = 2
        Me.bnAuditFileAccess.UseAppStyling = False
        Me.bnAuditFileAccess.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.bnAuditFileAccess.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.bnAuditFileAccess.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'UltraLabel9
        '
        Appearance10.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel9.Appearance = Appearance10
        Me.UltraLabel9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel9.Location = New System.Drawing.Point(550, 94)
        Me.UltraLabel9.Name = "UltraLabel9"
        Me.UltraLabel9.Size = New System.Drawing.Size(191, 34)
        Me.UltraLabel9.TabIndex = 32
        Me.UltraLabel9.Text = "Get an e-mail when something important happens."
        '
        'UltraLabel8
        '
        Appearance12.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel8.Appearance = Appearance12
        Me.UltraLabel8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel8.Location = New System.Drawing.Point(550, 35)
        Me.UltraLabel8.Name = "UltraLabel8"
        Me.UltraLabel8.Size = New System.Drawing.Size(191, 34)
        Me.UltraLabel8.TabIndex = 31
        Me.UltraLabel8.Text = "Protect what is important while still allowing people to use it."
        '
        'UltraLabel7
        '
        Appearance13.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel7.Appearance = Appearance13
        Me.UltraLabel7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel7.Location = New System.Drawing.Point(302, 154)
        Me.UltraLabel7.Name = "UltraLabel7"
        Me.UltraLabel7.Size = New System.Drawing.Size(191, 34)
        Me.UltraLabel7.TabIndex = 30
        Me.UltraLabel7.Text = "Got Disgruntled Employees?"
        '
        'UltraLabel6
        '
        Appearance14.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel6.Appearance = Appearance14
        Me.UltraLabel6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel6.Location = New System.Drawing.Point(302, 94)
        Me.UltraLabel6.Name = "UltraLabel6"
        Me.UltraLabel6.Size = New System.Drawing.Size(167, 34)
        Me.UltraLabel6.TabIndex = 29
        Me.UltraLabel6.Text = "Find exactly what activity you’re looking for."
        '
        'UltraLabel5
        '
        Appearance15.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel5.Appearance = Appearance15
        Me.UltraLabel5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel5.Location = New System.Drawing.Point(302, 35)
        Me.UltraLabel5.Name = "UltraLabel5"
        Me.UltraLabel5.Size = New System.Drawing.Size(191, 34)
        Me.UltraLabel5.TabIndex = 28
        Me.UltraLabel5.Text = "Who is reading patient data or customer lists?"
        '
        'llLockDesc
        '
        Appearance16.BackColor = System.Drawing.Color.Transparent
        Me.llLockDesc.Appearance = Appearance16
        Me.llLockDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llLockDesc.Location = New System.Drawing.Point(50, 154)
        Me.llLockDesc.Name = "llLockDesc"
        Me.llLockDesc.Size = New System.Drawing.Size(191, 34)
        Me.llLockDesc.TabIndex = 27
        Me.llLockDesc.Text = "Protect files from being misused."
        '
        'UltraLabel3
        '
        Appearance17.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel3.Appearance = Appearance17
        Me.UltraLabel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel3.Location = New System.Drawing.Point(50, 94)
        Me.UltraLabel3.Name = "UltraLabel3"
        Me.UltraLabel3.Size = New System.Drawing.Size(191, 34)
        Me.UltraLabel3.TabIndex = 26
        Me.UltraLabel3.Text = "Get File Activity Reports delivered directly to your inbox."
        '
        'llWatchAUser
        '
        Me.llWatchAUser.AutoSize = True
        Me.llWatchAUser.BackColor = System.Drawing.Color.Transparent
        Me.llWatchAUser.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llWatchAUser.ForeColor = System.Drawing.Color.Red
        Me.llWatchAUser.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.llWatchAUser.LinkColor = System.Drawing.Color.Red
        Me.llWatchAUser.Location = New System.Drawing.Point(302, 134)
        Me.llWatchAUser.Name = "llWatchAUser"
        Me.llWatchAUser.Size = New System.Drawing.Size(167, 20)
        Me.llWatchAUser.TabIndex = 15
        Me.llWatchAUser.TabStop = True
        Me.llWatchAUser.Text = "Record user activity"
        '
        'bnLockFile
        '
        Appearance31.Image = CType(resources.GetObject("Appearance31.Image"), Object)
        Me.bnLockFile.Appearance = Appearance31
        Me.bnLockFile.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton
        Me.bnLockFile.Cursor = System.Windows.Forms.Cursors.Hand
        Me.bnLockFile.ImageSize = New System.Drawing.Size(28, 28)
        Me.bnLockFile.Location = New System.Drawing.Point(10, 134)
        Me.bnLockFile.Margin = New System.Windows.Forms.Padding(0)
        Me.bnLockFile.Name = "bnLockFile"
        Me.bnLockFile.Size = New System.Drawing.Size(37, 37)
        Me.bnLockFile.TabIndex = 12
        Me.bnLockFile.UseAppStyling = False
        Me.bnLockFile.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.bnLockFile.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.bnLockFile.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'llLockFile
        '
        Me.llLockFile.AutoSize = True
        Me.llLockFile.BackColor = System.Drawing.Color.Transparent
        Me.llLockFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llLockFile.ForeColor = System.Drawing.Color.Red
        Me.llLockFile.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.llLockFile.LinkColor = System.Drawing.Color.Red
        Me.llLockFile.Location = New System.Drawing.Point(50, 134)
        Me.llLockFile.Name = "llLockFile"
        Me.llLockFile.Size = New System.Drawing.Size(153, 20)
        Me.llLockFile.TabIndex = 13
        Me.llLockFile.TabStop = True
        Me.llLockFile.Text = "Define Data Vault"
        '
        'bnSetupAnEmailAlert
        '
        Appearance11.Image = CType(resources.GetObject("Appearance11.Image"), Object)
        Me.bnSetupAnEmailAlert.Appearance = Appearance11
        Me.bnSetupAnEmailAlert.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton
        Me.bnSetupAnEmailAlert.Cursor = System.Windows.Forms.Cursors.Hand
        Me.bnSetupAnEmailAlert.ImageSize = New System.Drawing.Size(28, 28)
        Me.bnSetupAnEmailAlert.Location = New System.Drawing.Point(506, 73)
        Me.bnSetupAnEmailAlert.Margin = New System.Windows.Forms.Padding(0)
        Me.bnSetupAnEmailAlert.Name = "bnSetupAnEmailAlert"
        Me.bnSetupAnEmailAlert.Size = New System.Drawing.Size(37, 37)
        Me.bnSetupAnEmailAlert.TabIndex = 10
        Me.bnSetupAnEmailAlert.UseAppStyling = False
        Me.bnSetupAnEmailAlert.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.bnSetupAnEmailAlert.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.bnSetupAnEmailAlert.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'llSetupAnEmailAlert
        '
        Me.llSetupAnEmailAlert.AutoSize = True
        Me.llSetupAnEmailAlert.BackColor = System.Drawing.Color.Transparent
        Me.llSetupAnEmailAlert.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llSetupAnEmailAlert.ForeColor = System.Drawing.Color.Red
        Me.llSetupAnEmailAlert.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.llSetupAnEmailAlert.LinkColor = System.Drawing.Color.Red
        Me.llSetupAnEmailAlert.Location = New System.Drawing.Point(550, 73)
        Me.llSetupAnEmailAlert.Name = "llSetupAnEmailAlert"
        Me.llSetupAnEmailAlert.Size = New System.Drawing.Size(181, 20)
        Me.llSetupAnEmailAlert.TabIndex = 11
        Me.llSetupAnEmailAlert.TabStop = True
        Me.llSetupAnEmailAlert.Text = "Set up an e-mail alert"
        '
        'llSearchAuditLogs
        '
        Me.llSearchAuditLogs.AutoSize = True
        Me.llSearchAuditLogs.BackColor = System.Drawing.Color.Transparent
        Me.llSearchAuditLogs.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llSearchAuditLogs.ForeColor = System.Drawing.Color.Red
        Me.llSearchAuditLogs.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.llSearchAuditLogs.LinkColor = System.Drawing.Color.Red
        Me.llSearchAuditLogs.Location = New System.Drawing.Point(302, 73)
        Me.llSearchAuditLogs.Name = "llSearchAuditLogs"
        Me.llSearchAuditLogs.Size = New System.Drawing.Size(164, 20)
        Me.llSearchAuditLogs.TabIndex = 9
        Me.llSearchAuditLogs.TabStop = True
        Me.llSearchAuditLogs.Text = "View recorded data"
        '
        'bnRunReport
        '
        Appearance18.Image = My.Resources.Resources.Report24x24
        Me.bnRunReport.Appearance = Appearance18
        Me.bnRunReport.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton
        Me.bnRunReport.Cursor = System.Windows.Forms.Cursors.Hand
        Me.bnRunReport.ImageSize = New System.Drawing.Size(28, 28)
        Me.bnRunReport.Location = New System.Drawing.Point(10, 73)
        Me.bnRunReport.Margin = New System.Windows.Forms.Padding(0)
        Me.bnRunReport.Name = "bnRunReport"
        Me.bnRunReport.Size = New System.Drawing.Size(37, 37)
        Me.bnRunReport.TabIndex = 6
        Me.bnRunReport.UseAppStyling = False
        Me.bnRunReport.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.bnRunReport.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.bnRunReport.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'llRunAReport
        '
        Me.llRunAReport.AutoSize = True
        Me.llRunAReport.BackColor = System.Drawing.Color.Transparent
        Me.llRunAReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llRunAReport.ForeColor = System.Drawing.Color.Red
        Me.llRunAReport.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.llRunAReport.LinkColor = System.Drawing.Color.Red
        Me.llRunAReport.Location = New System.Drawing.Point(50, 73)
        Me.llRunAReport.Name = "llRunAReport"
        Me.llRunAReport.Size = New System.Drawing.Size(110, 20)
        Me.llRunAReport.TabIndex = 7
        Me.llRunAReport.TabStop = True
        Me.llRunAReport.Text = "Run a report"
        '
        'bnProtectIP
        '
        Appearance19.Image = My.Resources.Resources.Shield
        Me.bnProtectIP.Appearance = Appearance19
        Me.bnProtectIP.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton
        Me.bnProtectIP.Cursor = System.Windows.Forms.Cursors.Hand
        Me.bnProtectIP.ImageSize = New System.Drawing.Size(28, 28)
        Me.bnProtectIP.Location = New System.Drawing.Point(506, 13)
        Me.bnProtectIP.Margin = New System.Windows.Forms.Padding(0)
        Me.bnProtectIP.Name = "bnProtectIP"
        Me.bnProtectIP.Size = New System.Drawing.Size(37, 37)
        Me.bnProtectIP.TabIndex = 4
        Me.bnProtectIP.UseAppStyling = False
        Me.bnProtectIP.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.bnProtectIP.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.bnProtectIP.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'llProtectIP
        '
        Me.llProtectIP.AutoSize = True
        Me.llProtectIP.BackColor = System.Drawing.Color.Transparent
        Me.llProtectIP.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llProtectIP.ForeColor = System.Drawing.Color.Red
        Me.llProtectIP.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.llProtectIP.LinkColor = System.Drawing.Color.Red
        Me.llProtectIP.Location = New System.Drawing.Point(550, 13)
        Me.llProtectIP.Name = "llProtectIP"
        Me.llProtectIP.Size = New System.Drawing.Size(119, 20)
        Me.llProtectIP.TabIndex = 5
        Me.llProtectIP.TabStop = True
        Me.llProtectIP.Text = "Stop file theft"
        '
        'llAuditFileAccess
        '
        Me.llAuditFileAccess.AutoSize = True
        Me.llAuditFileAccess.BackColor = System.Drawing.Color.Transparent
        Me.llAuditFileAccess.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llAuditFileAccess.ForeColor = System.Drawing.Color.Red
        Me.llAuditFileAccess.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.llAuditFileAccess.LinkColor = System.Drawing.Color.Red
        Me.llAuditFileAccess.Location = New System.Drawing.Point(302, 13)
        Me.llAuditFileAccess.Name = "llAuditFileAccess"
        Me.llAuditFileAccess.Size = New System.Drawing.Size(171, 20)
        Me.llAuditFileAccess.TabIndex = 3
        Me.llAuditFileAccess.TabStop = True
        Me.llAuditFileAccess.Text = "Audit access to files"
        '
        'UltraLabel1
        '
        Appearance20.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel1.Appearance = Appearance20
        Me.UltraLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel1.Location = New System.Drawing.Point(50, 35)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(191, 34)
        Me.UltraLabel1.TabIndex = 11
        Me.UltraLabel1.Text = "Catch those Accidental Folder Draggers."
        '
        'bnAuditFolderMoves
        '
        Appearance28.Image = CType(resources.GetObject("Appearance28.Image"), Object)
        Me.bnAuditFolderMoves.Appearance = Appearance28
        Me.bnAuditFolderMoves.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton
        Me.bnAuditFolderMoves.Cursor = System.Windows.Forms.Cursors.Hand
        Me.bnAuditFolderMoves.ImageSize = New System.Drawing.Size(28, 28)
        Me.bnAuditFolderMoves.Location = New System.Drawing.Point(10, 13)
        Me.bnAuditFolderMoves.Margin = New System.Windows.Forms.Padding(0)
        Me.bnAuditFolderMoves.Name = "bnAuditFolderMoves"
        Me.bnAuditFolderMoves.Size = New System.Drawing.Size(37, 37)
        Me.bnAuditFolderMoves.TabIndex = 0
        Me.bnAuditFolderMoves.UseAppStyling = False
        Me.bnAuditFolderMoves.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.bnAuditFolderMoves.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.bnAuditFolderMoves.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'llAuditFolderMoves
        '
        Me.llAuditFolderMoves.AutoSize = True
        Me.llAuditFolderMoves.BackColor = System.Drawing.Color.Transparent
        Me.llAuditFolderMoves.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llAuditFolderMoves.ForeColor = System.Drawing.Color.Red
        Me.llAuditFolderMoves.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.llAuditFolderMoves.LinkColor = System.Drawing.Color.Red
        Me.llAuditFolderMoves.Location = New System.Drawing.Point(50, 13)
        Me.llAuditFolderMoves.Name = "llAuditFolderMoves"
        Me.llAuditFolderMoves.Size = New System.Drawing.Size(158, 20)
        Me.llAuditFolderMoves.TabIndex = 1
        Me.llAuditFolderMoves.TabStop = True
        Me.llAuditFolderMoves.Text = "Audit folder moves"
        '
        'UltraTabPageControl2
        '
        Me.UltraTabPageControl2.Controls.Add(Me.bnMonitorEventLog)
        Me.UltraTabPageControl2.Controls.Add(Me.ubnQuickAdd)
        Me.UltraTabPageControl2.Controls.Add(Me.RuleSourceTab)
        Me.UltraTabPageControl2.Controls.Add(Me.bnAddDefendRule)
        Me.UltraTabPageControl2.Controls.Add(Me.bnDeleteRule)
        Me.UltraTabPageControl2.Controls.Add(Me.bnEditRule)
        Me.UltraTabPageControl2.Controls.Add(Me.bnAddAuditRule)
        Me.UltraTabPageControl2.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl2.Name = "UltraTabPageControl2"
        Me.UltraTabPageControl2.Size = New System.Drawing.Size(782, 191)
        '
        'bnMonitorEventLog
        '
        Me.bnMonitorEventLog.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance21.Image = My.Resources.Resources.Table16x16
        Me.bnMonitorEventLog.Appearance = Appearance21
        Me.bnMonitorEventLog.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton
        Me.bnMonitorEventLog.Location = New System.Drawing.Point(612, 102)
        Me.bnMonitorEventLog.Name = "bnMonitorEventLog"
        Me.bnMonitorEventLog.Size = New System.Drawing.Size(161, 26)
        Me.bnMonitorEventLog.TabIndex = 7
        Me.bnMonitorEventLog.Text = "Event log monitoring"
        Me.bnMonitorEventLog.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'ubnQuickAdd
        '
        Me.ubnQuickAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance2.Image = CType(resources.GetObject("Appearance2.Image"), Object)
        Me.ubnQuickAdd.Appearance = Appearance2
        Me.ubnQuickAdd.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton
        Me.ubnQuickAdd.Location = New System.Drawing.Point(612, 17)
        Me.ubnQuickAdd.Name = "ubnQuickAdd"
        Me.ubnQuickAdd.Size = New System.Drawing.Size(161, 26)
        Me.ubnQuickAdd.TabIndex = 1
        Me.ubnQuickAdd.Text = "Quick audit"
        Me.ubnQuickAdd.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'RuleSourceTab
        '
        Me.RuleSourceTab.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RuleSourceTab.Controls.Add(Me.UltraTabSharedControlsPage2)
        Me.RuleSourceTab.Controls.Add(Me.UltraTabPageControl4)
        Me.RuleSourceTab.Controls.Add(Me.UltraTabPageControl5)
        Me.RuleSourceTab.Location = New System.Drawing.Point(3, 3)
        Me.RuleSourceTab.Name = "RuleSourceTab"
        Me.RuleSourceTab.SharedControlsPage = Me.UltraTabSharedControlsPage2
        Me.RuleSourceTab.Size = New System.Drawing.Size(603, 185)
        Me.RuleSourceTab.TabIndex = 0
        UltraTab5.TabPage = Me.UltraTabPageControl4
        UltraTab5.Text = "Local rules"
        UltraTab6.TabPage = Me.UltraTabPageControl5
        UltraTab6.Text = "Master rules (read-only)"
        Me.RuleSourceTab.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab5, UltraTab6})
        '
        'UltraTabSharedControlsPage2
        '
        Me.UltraTabSharedControlsPage2.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage2.Name = "UltraTabSharedControlsPage2"
        Me.UltraTabSharedControlsPage2.Size = New System.Drawing.Size(599, 159)
        '
        'bnAddDefendRule
        '
        Me.bnAddDefendRule.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance42.Image = CType(resources.GetObject("Appearance42.Image"), Object)
        Me.bnAddDefendRule.Appearance = Appearance42
        Me.bnAddDefendRule.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton
        Me.bnAddDefendRule.Location = New System.Drawing.Point(612, 74)
        Me.bnAddDefendRule.Name = "bnAddDefendRule"
        Me.bnAddDefendRule.Size = New System.Drawing.Size(161, 26)
        Me.bnAddDefendRule.TabIndex = 3
        Me.bnAddDefendRule.Text = "Block access"
        Me.bnAddDefendRule.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bnDeleteRule
        '
        Me.bnDeleteRule.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance7.Image = CType(resources.GetObject("Appearance7.Image"), Object)
        Me.bnDeleteRule.Appearance = Appearance7
        Me.bnDeleteRule.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton
        Me.bnDeleteRule.Location = New System.Drawing.Point(612, 161)
        Me.bnDeleteRule.Margin = New System.Windows.Forms.Padding(0)
        Me.bnDeleteRule.Name = "bnDeleteRule"
        Me.bnDeleteRule.Size = New System.Drawing.Size(161, 26)
        Me.bnDeleteRule.TabIndex = 6
        Me.bnDeleteRule.Text = "Delete rule"
        Me.bnDeleteRule.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bnEditRule
        '
        Me.bnEditRule.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance8.Image = CType(resources.GetObject("Appearance8.Image"), Object)
        Me.bnEditRule.Appearance = Appearance8
        Me.bnEditRule.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton
        Me.bnEditRule.Location = New System.Drawing.Point(612, 132)
        Me.bnEditRule.Name = "bnEditRule"
        Me.bnEditRule.Size = New System.Drawing.Size(161, 26)
        Me.bnEditRule.TabIndex = 5
        Me.bnEditRule.Text = "Edit rule"
        Me.bnEditRule.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bnAddAuditRule
        '
        Me.bnAddAuditRule.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance40.Image = CType(resources.GetObject("Appearance40.Image"), Object)
        Me.bnAddAuditRule.Appearance = Appearance40
        Me.bnAddAuditRule.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton
        Me.bnAddAuditRule.Location = New System.Drawing.Point(612, 45)
        Me.bnAddAuditRule.Name = "bnAddAuditRule"
        Me.bnAddAuditRule.Size = New System.Drawing.Size(161, 26)
        Me.bnAddAuditRule.TabIndex = 2
        Me.bnAddAuditRule.Text = "Audit access"
        Me.bnAddAuditRule.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'UltraTabPageControl3
        '
        Me.UltraTabPageControl3.Controls.Add(Me.UltraGroupBox1)
        Me.UltraTabPageControl3.Controls.Add(Me.UltraGroupBox3)
        Me.UltraTabPageControl3.Controls.Add(Me.UltraGroupBox2)
        Me.UltraTabPageControl3.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl3.Name = "UltraTabPageControl3"
        Me.UltraTabPageControl3.Size = New System.Drawing.Size(782, 191)
        '
        'UltraGroupBox1
        '
        Me.UltraGroupBox1.Controls.Add(Me.ulbScheduledReportsRecipients)
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel15)
        Me.UltraGroupBox1.Controls.Add(Me.ulbActiveScheduledReports)
        Me.UltraGroupBox1.Controls.Add(Me.bnManageJobs)
        Me.UltraGroupBox1.Controls.Add(Me.ulbTotalScheduledReports)
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel16)
        Me.UltraGroupBox1.Controls.Add(Me.bnReports)
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel17)
        Me.UltraGroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraGroupBox1.Location = New System.Drawing.Point(258, 0)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(260, 191)
        Me.UltraGroupBox1.TabIndex = 36
        Me.UltraGroupBox1.Text = "Reports"
        Me.UltraGroupBox1.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'ulbScheduledReportsRecipients
        '
        Me.ulbScheduledReportsRecipients.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance22.BackColor = System.Drawing.Color.Transparent
        Appearance22.TextHAlignAsString = "Right"
        Me.ulbScheduledReportsRecipients.Appearance = Appearance22
        Me.ulbScheduledReportsRecipients.Location = New System.Drawing.Point(197, 75)
        Me.ulbScheduledReportsRecipients.Name = "ulbScheduledReportsRecipients"
        Me.ulbScheduledReportsRecipients.Size = New System.Drawing.Size(45, 14)
        Me.ulbScheduledReportsRecipients.TabIndex = 39
        Me.ulbScheduledReportsRecipients.Text = "999,999"
        '
        'UltraLabel15
        '
        Me.UltraLabel15.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance25.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel15.Appearance = Appearance25
        Me.UltraLabel15.AutoSize = True
        Me.UltraLabel15.Location = New System.Drawing.Point(54, 32)
        Me.UltraLabel15.Name = "UltraLabel15"
        Me.UltraLabel15.Size = New System.Drawing.Size(126, 14)
        Me.UltraLabel15.TabIndex = 34
        Me.UltraLabel15.Text = "Total scheduled reports:"
        '
        'ulbActiveScheduledReports
        '
        Me.ulbActiveScheduledReports.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance27.BackColor = System.Drawing.Color.Transparent
        Appearance27.TextHAlignAsString = "Right"
        Me.ulbActiveScheduledReports.Appearance = Appearance27
        Me.ulbActiveScheduledReports.Location = New System.Drawing.Point(197, 54)
        Me.ulbActiveScheduledReports.Name = "ulbActiveScheduledReports"
        Me.ulbActiveScheduledReports.Size = New System.Drawing.Size(45, 14)
        Me.ulbActiveScheduledReports.TabIndex = 38
        Me.ulbActiveScheduledReports.Text = "999,999"
        '
        'bnManageJobs
        '
        Me.bnManageJobs.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance5.Image = CType(resources.GetObject("Appearance5.Image"), Object)
        Me.bnManageJobs.Appearance = Appearance5
        Me.bnManageJobs.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton
        Me.bnManageJobs.Location = New System.Drawing.Point(101, 153)
        Me.bnManageJobs.Name = "bnManageJobs"
        Me.bnManageJobs.Size = New System.Drawing.Size(141, 27)
        Me.bnManageJobs.TabIndex = 0
        Me.bnManageJobs.Text = "Scheduled reports"
        Me.bnManageJobs.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'ulbTotalScheduledReports
        '
        Me.ulbTotalScheduledReports.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance29.BackColor = System.Drawing.Color.Transparent
        Appearance29.TextHAlignAsString = "Right"
        Me.ulbTotalScheduledReports.Appearance = Appearance29
        Me.ulbTotalScheduledReports.Location = New System.Drawing.Point(197, 32)
        Me.ulbTotalScheduledReports.Name = "ulbTotalScheduledReports"
        Me.ulbTotalScheduledReports.Size = New System.Drawing.Size(45, 14)
        Me.ulbTotalScheduledReports.TabIndex = 37
        Me.ulbTotalScheduledReports.Text = "999,999"
        '
        'UltraLabel16
        '
        Me.UltraLabel16.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance30.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel16.Appearance = Appearance30
        Me.UltraLabel16.AutoSize = True
        Me.UltraLabel16.Location = New System.Drawing.Point(48, 54)
        Me.UltraLabel16.Name = "UltraLabel16"
        Me.UltraLabel16.Size = New System.Drawing.Size(131, 14)
        Me.UltraLabel16.TabIndex = 35
        Me.UltraLabel16.Text = "Active scheduled reports:"
        '
        'bnReports
        '
        Me.bnReports.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance6.Image = CType(resources.GetObject("Appearance6.Image"), Object)
        Me.bnReports.Appearance = Appearance6
        Me.bnReports.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton
        Me.bnReports.Location = New System.Drawing.Point(101, 120)
        Me.bnReports.Name = "bnReports"
        Me.bnReports.Size = New System.Drawing.Size(141, 27)
        Me.bnReports.TabIndex = 1
        Me.bnReports.Text = "Reports"
        Me.bnReports.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'UltraLabel17
        '
        Me.UltraLabel17.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance32.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel17.Appearance = Appearance32
        Me.UltraLabel17.AutoSize = True
        Me.UltraLabel17.Location = New System.Drawing.Point(89, 75)
        Me.UltraLabel17.Name = "UltraLabel17"
        Me.UltraLabel17.Size = New System.Drawing.Size(93, 14)
        Me.UltraLabel17.TabIndex = 36
        Me.UltraLabel17.Text = "Report recipients:"
        '
        'UltraGroupBox3
        '
        Me.UltraGroupBox3.Controls.Add(Me.ulbManagedMachines)
        Me.UltraGroupBox3.Controls.Add(Me.UltraLabel12)
        Me.UltraGroupBox3.Controls.Add(Me.ulbActiveAlerts)
        Me.UltraGroupBox3.Controls.Add(Me.bnManageAlerts)
        Me.UltraGroupBox3.Controls.Add(Me.ulbTotalAlerts)
        Me.UltraGroupBox3.Controls.Add(Me.UltraLabel21)
        Me.UltraGroupBox3.Controls.Add(Me.UltraLabel11)
        Me.UltraGroupBox3.Controls.Add(Me.ulbMonitoredMachines)
        Me.UltraGroupBox3.Controls.Add(Me.UltraLabel10)
        Me.UltraGroupBox3.Dock = System.Windows.Forms.DockStyle.Right
        Me.UltraGroupBox3.Location = New System.Drawing.Point(518, 0)
        Me.UltraGroupBox3.Name = "UltraGroupBox3"
        Me.UltraGroupBox3.Size = New System.Drawing.Size(264, 191)
        Me.UltraGroupBox3.TabIndex = 38
        Me.UltraGroupBox3.Text = "Alerts"
        Me.UltraGroupBox3.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'ulbManagedMachines
        '
        Appearance33.BackColor = System.Drawing.Color.Transparent
        Appearance33.TextHAlignAsString = "Right"
        Me.ulbManagedMachines.Appearance = Appearance33
        Me.ulbManagedMachines.Location = New System.Drawing.Point(200, 96)
        Me.ulbManagedMachines.Name = "ulbManagedMachines"
        Me.ulbManagedMachines.Size = New System.Drawing.Size(45, 14)
        Me.ulbManagedMachines.TabIndex = 40
        Me.ulbManagedMachines.Text = "999,999"
        '
        'UltraLabel12
        '
        Appearance34.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel12.Appearance = Appearance34
        Me.UltraLabel12.AutoSize = True
        Me.UltraLabel12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.UltraLabel12.Location = New System.Drawing.Point(81, 75)
        Me.UltraLabel12.Name = "UltraLabel12"
        Me.UltraLabel12.Size = New System.Drawing.Size(109, 14)
        Me.UltraLabel12.TabIndex = 35
        Me.UltraLabel12.Text = "Machines monitored:"
        '
        'ulbActiveAlerts
        '
        Appearance35.BackColor = System.Drawing.Color.Transparent
        Appearance35.TextHAlignAsString = "Right"
        Me.ulbActiveAlerts.Appearance = Appearance35
        Me.ulbActiveAlerts.Location = New System.Drawing.Point(200, 54)
        Me.ulbActiveAlerts.Name = "ulbActiveAlerts"
        Me.ulbActiveAlerts.Size = New System.Drawing.Size(45, 14)
        Me.ulbActiveAlerts.TabIndex = 37
        Me.ulbActiveAlerts.Text = "999,999"
        '
        'bnManageAlerts
        '
        Me.bnManageAlerts.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance23.Image = CType(resources.GetObject("Appearance23.Image"), Object)
        Me.bnManageAlerts.Appearance = Appearance23
        Me.bnManageAlerts.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton
        Me.bnManageAlerts.Location = New System.Drawing.Point(121, 152)
        Me.bnManageAlerts.Name = "bnManageAlerts"
        Me.bnManageAlerts.Size = New System.Drawing.Size(124, 27)
        Me.bnManageAlerts.TabIndex = 0
        Me.bnManageAlerts.Text = "Manage alerts"
        Me.bnManageAlerts.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'ulbTotalAlerts
        '
        Appearance36.BackColor = System.Drawing.Color.Transparent
        Appearance36.TextHAlignAsString = "Right"
        Me.ulbTotalAlerts.Appearance = Appearance36
        Me.ulbTotalAlerts.Location = New System.Drawing.Point(200, 32)
        Me.ulbTotalAlerts.Name = "ulbTotalAlerts"
        Me.ulbTotalAlerts.Size = New System.Drawing.Size(45, 14)
        Me.ulbTotalAlerts.TabIndex = 36
        Me.ulbTotalAlerts.Text = "999,999"
        '
        'UltraLabel21
        '
        Appearance37.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel21.Appearance = Appearance37
        Me.UltraLabel21.AutoSize = True
        Me.UltraLabel21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.UltraLabel21.Location = New System.Drawing.Point(84, 96)
        Me.UltraLabel21.Name = "UltraLabel21"
        Me.UltraLabel21.Size = New System.Drawing.Size(106, 14)
        Me.UltraLabel21.TabIndex = 39
        Me.UltraLabel21.Text = "Machines managed:"
        '
        'UltraLabel11
        '
        Appearance38.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel11.Appearance = Appearance38
        Me.UltraLabel11.AutoSize = True
        Me.UltraLabel11.Location = New System.Drawing.Point(120, 54)
        Me.UltraLabel11.Name = "UltraLabel11"
        Me.UltraLabel11.Size = New System.Drawing.Size(69, 14)
        Me.UltraLabel11.TabIndex = 34
        Me.UltraLabel11.Text = "Active alerts:"
        '
        'ulbMonitoredMachines
        '
        Appearance39.BackColor = System.Drawing.Color.Transparent
        Appearance39.TextHAlignAsString = "Right"
        Me.ulbMonitoredMachines.Appearance = Appearance39
        Me.ulbMonitoredMachines.Location = New System.Drawing.Point(200, 75)
        Me.ulbMonitoredMachines.Name = "ulbMonitoredMachines"
        Me.ulbMonitoredMachines.Size = New System.Drawing.Size(45, 14)
        Me.ulbMonitoredMachines.TabIndex = 38
        Me.ulbMonitoredMachines.Text = "999,999"
        '
        'UltraLabel10
        '
        Appearance43.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel10.Appearance = Appearance43
        Me.UltraLabel10.AutoSize = True
        Me.UltraLabel10.Location = New System.Drawing.Point(125, 32)
        Me.UltraLabel10.Name = "UltraLabel10"
        Me.UltraLabel10.Size = New System.Drawing.Size(63, 14)
        Me.UltraLabel10.TabIndex = 33
        Me.UltraLabel10.Text = "Total alerts:"
        '
        'UltraGroupBox2
        '
        Me.UltraGroupBox2.Controls.Add(Me.bnResearch)
        Me.UltraGroupBox2.Controls.Add(Me.UltraLabel13)
        Me.UltraGroupBox2.Controls.Add(Me.ulbDeniedEventsToday)
        Me.UltraGroupBox2.Controls.Add(Me.UltraLabel18)
        Me.UltraGroupBox2.Controls.Add(Me.bnViewExport)
        Me.UltraGroupBox2.Controls.Add(Me.UltraLabel19)
        Me.UltraGroupBox2.Controls.Add(Me.ulbSpoofedEventsToday)
        Me.UltraGroupBox2.Controls.Add(Me.ulbEventsToday)
        Me.UltraGroupBox2.Dock = System.Windows.Forms.DockStyle.Left
        Me.UltraGroupBox2.Location = New System.Drawing.Point(0, 0)
        Me.UltraGroupBox2.Name = "UltraGroupBox2"
        Me.UltraGroupBox2.Size = New System.Drawing.Size(258, 191)
        Me.UltraGroupBox2.TabIndex = 37
        Me.UltraGroupBox2.Text = "Analysis"
        Me.UltraGroupBox2.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'bnResearch
        '
        Me.bnResearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance3.Image = CType(resources.GetObject("Appearance3.Image"), Object)
        Me.bnResearch.Appearance = Appearance3
        Me.bnResearch.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton
        Me.bnResearch.Location = New System.Drawing.Point(119, 152)
        Me.bnResearch.Name = "bnResearch"
        Me.bnResearch.Size = New System.Drawing.Size(124, 27)
        Me.bnResearch.TabIndex = 41
        Me.bnResearch.Text = "Search for Trends"
        Me.bnResearch.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'UltraLabel13
        '
        Appearance44.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel13.Appearance = Appearance44
        Me.UltraLabel13.AutoSize = True
        Me.UltraLabel13.Location = New System.Drawing.Point(58, 32)
        Me.UltraLabel13.Name = "UltraLabel13"
        Me.UltraLabel13.Size = New System.Drawing.Size(120, 14)
        Me.UltraLabel13.TabIndex = 35
        Me.UltraLabel13.Text = "Events recorded today:"
        '
        'ulbDeniedEventsToday
        '
        Appearance45.BackColor = System.Drawing.Color.Transparent
        Appearance45.TextHAlignAsString = "Right"
        Me.ulbDeniedEventsToday.Appearance = Appearance45
        Me.ulbDeniedEventsToday.Location = New System.Drawing.Point(198, 54)
        Me.ulbDeniedEventsToday.Name = "ulbDeniedEventsToday"
        Me.ulbDeniedEventsToday.Size = New System.Drawing.Size(45, 14)
        Me.ulbDeniedEventsToday.TabIndex = 40
        Me.ulbDeniedEventsToday.Text = "999,999"
        '
        'UltraLabel18
        '
        Appearance46.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel18.Appearance = Appearance46
        Me.UltraLabel18.AutoSize = True
        Me.UltraLabel18.Location = New System.Drawing.Point(44, 75)
        Me.UltraLabel18.Name = "UltraLabel18"
        Me.UltraLabel18.Size = New System.Drawing.Size(137, 14)
        Me.UltraLabel18.TabIndex = 36
        Me.UltraLabel18.Text = "Operations spoofed today:"
        Me.UltraLabel18.Visible = False
        '
        'bnViewExport
        '
        Me.bnViewExport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance41.Image = CType(resources.GetObject("Appearance41.Image"), Object)
        Me.bnViewExport.Appearance = Appearance41
        Me.bnViewExport.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton
        Me.bnViewExport.Location = New System.Drawing.Point(119, 120)
        Me.bnViewExport.Name = "bnViewExport"
        Me.bnViewExport.Size = New System.Drawing.Size(124, 27)
        Me.bnViewExport.TabIndex = 0
        Me.bnViewExport.Text = "View Data"
        Me.bnViewExport.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'UltraLabel19
        '
        Appearance47.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel19.Appearance = Appearance47
        Me.UltraLabel19.AutoSize = True
        Me.UltraLabel19.Location = New System.Drawing.Point(51, 54)
        Me.UltraLabel19.Name = "UltraLabel19"
        Me.UltraLabel19.Size = New System.Drawing.Size(131, 14)
        Me.UltraLabel19.TabIndex = 37
        Me.UltraLabel19.Text = "Operations denied today:"
        '
        'ulbSpoofedEventsToday
        '
        Appearance48.BackColor = System.Drawing.Color.Transparent
        Appearance48.TextHAlignAsString = "Right"
        Me.ulbSpoofedEventsToday.Appearance = Appearance48
        Me.ulbSpoofedEventsToday.Location = New System.Drawing.Point(198, 75)
        Me.ulbSpoofedEventsToday.Name = "ulbSpoofedEventsToday"
        Me.ulbSpoofedEventsToday.Size = New System.Drawing.Size(45, 14)
        Me.ulbSpoofedEventsToday.TabIndex = 39
        Me.ulbSpoofedEventsToday.Text = "999,999"
        Me.ulbSpoofedEventsToday.Visible = False
        '
        'ulbEventsToday
        '
        Appearance49.BackColor = System.Drawing.Color.Transparent
        Appearance49.TextHAlignAsString = "Right"
        Me.ulbEventsToday.Appearance = Appearance49
        Me.ulbEventsToday.Location = New System.Drawing.Point(182, 32)
        Me.ulbEventsToday.Name = "ulbEventsToday"
        Me.ulbEventsToday.Size = New System.Drawing.Size(61, 16)
        Me.ulbEventsToday.TabIndex = 38
        Me.ulbEventsToday.Text = "99,999,999"
        '
        'UltraTabPageControl6
        '
        Me.UltraTabPageControl6.Controls.Add(Me.PanelEx1)
        Me.UltraTabPageControl6.Location = New System.Drawing.Point(1, 22)
        Me.UltraTabPageControl6.Name = "UltraTabPageControl6"
        Me.UltraTabPageControl6.Size = New System.Drawing.Size(790, 279)
        '
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.Controls.Add(Me.lvPipeResults)
        Me.PanelEx1.Controls.Add(Me.PanelEx2)
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelEx1.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(790, 279)
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 36
        Me.PanelEx1.Text = "PanelEx1"
        '
        'lvPipeResults
        '
        Me.lvPipeResults.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader4, Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.lvPipeResults.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvPipeResults.FullRowSelect = True
        Me.lvPipeResults.GridLines = True
        Me.lvPipeResults.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvPipeResults.Location = New System.Drawing.Point(0, 33)
        Me.lvPipeResults.Name = "lvPipeResults"
        Me.lvPipeResults.ShowItemToolTips = True
        Me.lvPipeResults.Size = New System.Drawing.Size(790, 246)
        Me.lvPipeResults.TabIndex = 11
        Me.lvPipeResults.UseCompatibleStateImageBehavior = False
        Me.lvPipeResults.View = System.Windows.Forms.View.Details
        Me.lvPipeResults.VirtualMode = True
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Time"
        Me.ColumnHeader4.Width = 89
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Username"
        Me.ColumnHeader1.Width = 108
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Operation"
        Me.ColumnHeader2.Width = 94
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "File"
        Me.ColumnHeader3.Width = 486
        '
        'PanelEx2
        '
        Me.PanelEx2.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx2.Controls.Add(Me.Label1)
        Me.PanelEx2.Controls.Add(Me.upbServerInfo)
        Me.PanelEx2.Controls.Add(Me.comboMachinePipe)
        Me.PanelEx2.Controls.Add(Me.Label2)
        Me.PanelEx2.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx2.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx2.Name = "PanelEx2"
        Me.PanelEx2.Size = New System.Drawing.Size(790, 33)
        Me.PanelEx2.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx2.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx2.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx2.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx2.Style.GradientAngle = 90
        Me.PanelEx2.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(141, 13)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "Current file activity for :"
        '
        'upbServerInfo
        '
        Me.upbServerInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.upbServerInfo.BorderShadowColor = System.Drawing.Color.Empty
        Me.upbServerInfo.Image = CType(resources.GetObject("upbServerInfo.Image"), Object)
        Me.upbServerInfo.Location = New System.Drawing.Point(764, 4)
        Me.upbServerInfo.Name = "upbServerInfo"
        Me.upbServerInfo.Size = New System.Drawing.Size(16, 21)
        Me.upbServerInfo.TabIndex = 27
        UltraToolTipInfo1.ToolTipText = "hello"
        Me.uttmTips.SetUltraToolTip(Me.upbServerInfo, UltraToolTipInfo1)
        '
        'comboMachinePipe
        '
        Me.comboMachinePipe.DisplayMember = "Text"
        Me.comboMachinePipe.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.comboMachinePipe.FormattingEnabled = True
        Me.comboMachinePipe.Location = New System.Drawing.Point(151, 5)
        Me.comboMachinePipe.Name = "comboMachinePipe"
        Me.comboMachinePipe.Size = New System.Drawing.Size(234, 21)
        Me.comboMachinePipe.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(391, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(328, 13)
        Me.Label2.TabIndex = 30
        Me.Label2.Text = "Note: Selecting a different machine will clear the file activity window."
        '
        'UltraTabPageControl7
        '
        Me.UltraTabPageControl7.Controls.Add(Me.GaugeControl1)
        Me.UltraTabPageControl7.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl7.Name = "UltraTabPageControl7"
        Me.UltraTabPageControl7.Size = New System.Drawing.Size(782, 270)
        '
        'GaugeControl1
        '
        Me.GaugeControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GaugeControl1.Location = New System.Drawing.Point(0, 0)
        Me.GaugeControl1.Name = "GaugeControl1"
        Me.GaugeControl1.Size = New System.Drawing.Size(782, 270)
        Me.GaugeControl1.TabIndex = 0
        Me.GaugeControl1.ToolTipController = Me.ttcMachineStatus
        '
        'ttcMachineStatus
        '
        Me.ttcMachineStatus.AutoPopDelay = 50000
        Me.ttcMachineStatus.ToolTipType = DevExpress.Utils.ToolTipType.SuperTip
        '
        'tmStatusUpdate
        '
        Me.tmStatusUpdate.Interval = 1000
        '
        'uttmTips
        '
        Me.uttmTips.ContainingControl = Me
        '
        'UltraLabel2
        '
        Appearance50.BackColor = System.Drawing.Color.Transparent
        Appearance50.ForeColor = System.Drawing.Color.White
        Me.UltraLabel2.Appearance = Appearance50
        Me.UltraLabel2.AutoSize = True
        Me.UltraLabel2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UltraLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel2.Location = New System.Drawing.Point(4, 4)
        Me.UltraLabel2.Name = "UltraLabel2"
        Me.UltraLabel2.Size = New System.Drawing.Size(170, 24)
        Me.UltraLabel2.TabIndex = 35
        Me.UltraLabel2.Text = "DorleMex Software"
        UltraToolTipInfo2.ToolTipText = "Click to Visit the DorleMex Forum."
        UltraToolTipInfo2.ToolTipTitle = "Visit Us:"
        Me.uttmTips.SetUltraToolTip(Me.UltraLabel2, UltraToolTipInfo2)
        '
        'bnClose
        '
        Me.bnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance51.Image = My.Resources.Resources.Close16x16
        Me.bnClose.Appearance = Appearance51
        Me.bnClose.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton
        Me.bnClose.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.bnClose.Location = New System.Drawing.Point(703, 3)
        Me.bnClose.Name = "bnClose"
        Me.bnClose.Size = New System.Drawing.Size(85, 27)
        Me.bnClose.TabIndex = 8
        Me.bnClose.Text = "Close"
        Me.bnClose.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Black
        Me.Panel1.Controls.Add(Me.UltraLabel2)
        Me.Panel1.Controls.Add(Me.bnClose)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 540)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(792, 33)
        Me.Panel1.TabIndex = 34
        '
        'utbTasks
        '
        Me.utbTasks.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.utbTasks.Controls.Add(Me.UltraTabPageControl1)
        Me.utbTasks.Controls.Add(Me.UltraTabPageControl2)
        Me.utbTasks.Controls.Add(Me.UltraTabPageControl3)
        Me.utbTasks.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.utbTasks.Location = New System.Drawing.Point(0, 326)
        Me.utbTasks.Name = "utbTasks"
        Me.utbTasks.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.utbTasks.Size = New System.Drawing.Size(792, 214)
        Me.utbTasks.TabIndex = 0
        UltraTab1.TabPage = Me.UltraTabPageControl1
        UltraTab1.Text = "Common tasks"
        UltraTab2.TabPage = Me.UltraTabPageControl2
        UltraTab2.Text = "Rule management"
        UltraTab3.TabPage = Me.UltraTabPageControl3
        UltraTab3.Text = "Analysis, Reports and Alerts"
        Me.utbTasks.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1, UltraTab2, UltraTab3})
        Me.utbTasks.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        Me.utbTasks.ViewStyle = Infragistics.Win.UltraWinTabControl.ViewStyle.Office2007
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(790, 191)
        '
        'utcMonitor
        '
        Me.utcMonitor.Controls.Add(Me.UltraTabSharedControlsPage3)
        Me.utcMonitor.Controls.Add(Me.UltraTabPageControl6)
        Me.utcMonitor.Controls.Add(Me.UltraTabPageControl7)
        Me.utcMonitor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.utcMonitor.Location = New System.Drawing.Point(0, 24)
        Me.utcMonitor.Name = "utcMonitor"
        Me.utcMonitor.SharedControlsPage = Me.UltraTabSharedControlsPage3
        Me.utcMonitor.Size = New System.Drawing.Size(792, 302)
        Me.utcMonitor.TabIndex = 37
        UltraTab4.TabPage = Me.UltraTabPageControl6
        UltraTab4.Text = "Real-time monitor"
        UltraTab7.TabPage = Me.UltraTabPageControl7
        UltraTab7.Text = "Managed machine status"
        Me.utcMonitor.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab4, UltraTab7})
        Me.utcMonitor.ViewStyle = Infragistics.Win.UltraWinTabControl.ViewStyle.Office2007
        '
        'UltraTabSharedControlsPage3
        '
        Me.UltraTabSharedControlsPage3.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage3.Name = "UltraTabSharedControlsPage3"
        Me.UltraTabSharedControlsPage3.Size = New System.Drawing.Size(790, 279)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(35, 20)
        Me.ToolStripMenuItem1.Text = "&File"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(92, 22)
        Me.ToolStripMenuItem2.Text = "E&xit"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConfigureToolStripMenuItem, Me.ConfigurationReportToolStripMenuItem})
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(56, 20)
        Me.OptionsToolStripMenuItem.Text = "&Options"
        '
        'ConfigureToolStripMenuItem
        '
        Me.ConfigureToolStripMenuItem.Name = "ConfigureToolStripMenuItem"
        Me.ConfigureToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.ConfigureToolStripMenuItem.Text = "&Configure"
        '
        'ConfigurationReportToolStripMenuItem
        '
        Me.ConfigurationReportToolStripMenuItem.Name = "ConfigurationReportToolStripMenuItem"
        Me.ConfigurationReportToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.ConfigurationReportToolStripMenuItem.Text = "Configuration &Report"
        '
        'WorkstationsToolStripMenuItem
        '
        Me.WorkstationsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ManageToolStripMenuItem, Me.BuildDisconnectedConfigurationToolStripMenuItem, Me.BuildManualDeploymentConfigurationToolStripMenuItem, Me.SetUpInstallHelperToolStripMenuItem, Me.ToolStripSeparator4, Me.ViewRemoteMachineRulesToolStripMenuItem})
        Me.WorkstationsToolStripMenuItem.Name = "WorkstationsToolStripMenuItem"
        Me.WorkstationsToolStripMenuItem.Size = New System.Drawing.Size(82, 20)
        Me.WorkstationsToolStripMenuItem.Text = "&Workstations"
        '
        'ManageToolStripMenuItem
        '
        Me.ManageToolStripMenuItem.Name = "ManageToolStripMenuItem"
        Me.ManageToolStripMenuItem.Size = New System.Drawing.Size(261, 22)
        Me.ManageToolStripMenuItem.Text = "&Manage"
        '
        'BuildDisconnectedConfigurationToolStripMenuItem
        '
        Me.BuildDisconnectedConfigurationToolStripMenuItem.Name = "BuildDisconnectedConfigurationToolStripMenuItem"
        Me.BuildDisconnectedConfigurationToolStripMenuItem.Size = New System.Drawing.Size(261, 22)
        Me.BuildDisconnectedConfigurationToolStripMenuItem.Text = "&Build Disconnected Configuration"
        '
        'BuildManualDeploymentConfigurationToolStripMenuItem
        '
        Me.BuildManualDeploymentConfigurationToolStripMenuItem.Name = "BuildManualDeploymentConfigurationToolStripMenuItem"
        Me.BuildManualDeploymentConfigurationToolStripMenuItem.Size = New System.Drawing.Size(261, 22)
        Me.BuildManualDeploymentConfigurationToolStripMenuItem.Text = "Build Manual Deployment &Configuration"
        '
        'ViewRemoteMachineRulesToolStripMenuItem
        '
        Me.ViewRemoteMachineRulesToolStripMenuItem.Name = "ViewRemoteMachineRulesToolStripMenuItem"
        Me.ViewRemoteMachineRulesToolStripMenuItem.Size = New System.Drawing.Size(261, 22)
        Me.ViewRemoteMachineRulesToolStripMenuItem.Text = "&View remote machine rules"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViewQuickStartGuideToolStripMenuItem, Me.ViewUserGuideToolStripMenuItem, Me.ToolStripSeparator2, Me.RegisterFileSureToolStripMenuItem, Me.ToolStripSeparator3, Me.AboutFileSureToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'ViewQuickStartGuideToolStripMenuItem
        '
        Me.ViewQuickStartGuideToolStripMenuItem.Name = "ViewQuickStartGuideToolStripMenuItem"
        Me.ViewQuickStartGuideToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.ViewQuickStartGuideToolStripMenuItem.Text = "View &Quick Start Guide"
        '
        'ViewUserGuideToolStripMenuItem
        '
        Me.ViewUserGuideToolStripMenuItem.Name = "ViewUserGuideToolStripMenuItem"
        Me.ViewUserGuideToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.ViewUserGuideToolStripMenuItem.Text = "View &User Guide"
        Me.ViewUserGuideToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(179, 6)
        '
        'RegisterFileSureToolStripMenuItem
        '
        Me.RegisterFileSureToolStripMenuItem.Name = "RegisterFileSureToolStripMenuItem"
        Me.RegisterFileSureToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.RegisterFileSureToolStripMenuItem.Text = "&Register FileSure"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(179, 6)
        '
        'AboutFileSureToolStripMenuItem
        '
        Me.AboutFileSureToolStripMenuItem.Name = "AboutFileSureToolStripMenuItem"
        Me.AboutFileSureToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.AboutFileSureToolStripMenuItem.Text = "&About FileSure"
        '
        'msMainMenu
        '
        Me.msMainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.OptionsToolStripMenuItem, Me.WorkstationsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.msMainMenu.Location = New System.Drawing.Point(0, 0)
        Me.msMainMenu.Name = "msMainMenu"
        Me.msMainMenu.Size = New System.Drawing.Size(792, 24)
        Me.msMainMenu.TabIndex = 12
        Me.msMainMenu.Text = "MenuStrip1"
        '
        'ilVideosAndHowTos
        '
        Me.ilVideosAndHowTos.ImageStream = CType(resources.GetObject("ilVideosAndHowTos.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilVideosAndHowTos.TransparentColor = System.Drawing.Color.Transparent
        Me.ilVideosAndHowTos.Images.SetKeyName(0, "pdficon_small.png")
        Me.ilVideosAndHowTos.Images.SetKeyName(1, "YouTube 16x16.png")
        Me.ilVideosAndHowTos.Images.SetKeyName(2, "UserEdit.ico")
        Me.ilVideosAndHowTos.Images.SetKeyName(3, "500850-credit-card-locked.png")
        Me.ilVideosAndHowTos.Images.SetKeyName(4, "756270-stethoscope-locked.png")
        Me.ilVideosAndHowTos.Images.SetKeyName(5, "010850-flash-drive-locked.png")
        Me.ilVideosAndHowTos.Images.SetKeyName(6, "015150-new-document-edit.png")
        '
        'SetUpInstallHelperToolStripMenuItem
        '
        Me.SetUpInstallHelperToolStripMenuItem.Name = "SetUpInstallHelperToolStripMenuItem"
        Me.SetUpInstallHelperToolStripMenuItem.Size = New System.Drawing.Size(261, 22)
        Me.SetUpInstallHelperToolStripMenuItem.Text = "Set up Install Helper"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(258, 6)
        '
        'SoxConsole
        '
        Me.AcceptButton = Me.bnViewExport
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.bnClose
        Me.ClientSize = New System.Drawing.Size(792, 573)
        Me.Controls.Add(Me.utcMonitor)
        Me.Controls.Add(Me.utbTasks)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.msMainMenu)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.msMainMenu
        Me.MaximizeBox = False
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "SoxConsole"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FileSure Defend"
        Me.UltraTabPageControl4.ResumeLayout(False)
        CType(Me.clbRulesList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsImportExportRule.ResumeLayout(False)
        Me.UltraTabPageControl5.ResumeLayout(False)
        Me.UltraTabPageControl1.ResumeLayout(False)
        Me.UltraTabPageControl1.PerformLayout()
        Me.UltraTabPageControl2.ResumeLayout(False)
        CType(Me.RuleSourceTab, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RuleSourceTab.ResumeLayout(False)
        Me.UltraTabPageControl3.ResumeLayout(False)
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.UltraGroupBox1.PerformLayout()
        CType(Me.UltraGroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox3.ResumeLayout(False)
        Me.UltraGroupBox3.PerformLayout()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox2.ResumeLayout(False)
        Me.UltraGroupBox2.PerformLayout()
        Me.UltraTabPageControl6.ResumeLayout(False)
        Me.PanelEx1.ResumeLayout(False)
        Me.PanelEx2.ResumeLayout(False)
        Me.PanelEx2.PerformLayout()
        Me.UltraTabPageControl7.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.utbTasks, System.ComponentModel.ISupportInitialize).EndInit()
        Me.utbTasks.ResumeLayout(False)
        CType(Me.utcMonitor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.utcMonitor.ResumeLayout(False)
        Me.msMainMenu.ResumeLayout(False)
        Me.msMainMenu.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
