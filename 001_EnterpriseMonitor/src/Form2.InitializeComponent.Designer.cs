namespace EnterpriseMonitor
{
    partial class Form2
    {
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup ultraExplorerBarGroup1 = new Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup();
            Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem ultraExplorerBarItem1 = new Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem();
            Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup ultraExplorerBarGroup2 = new Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup();
            Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem ultraExplorerBarItem2 = new Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem();
            Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup ultraExplorerBarGroup3 = new Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup();
            Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem ultraExplorerBarItem3 = new Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem();
            Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup ultraExplorerBarGroup4 = new Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Form2));
            Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn9 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("EventTime");
            Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn10 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("File");
            Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn11 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("Operation");
            Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn12 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("User");
            Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn13 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("Machine");
            Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn14 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("Executable");
            Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn15 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("DriveType");
            Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn16 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("FileSureType");
            Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn17 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("Details");
            Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn18 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("RuleName");
            Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn19 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("FileSureDenied");
            Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn20 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("WindowsDenied");
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand9 = new Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1);
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn9 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("EventTime");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn10 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Facility", -1, null, 0, Infragistics.Win.UltraWinGrid.SortIndicator.Ascending, false);
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn11 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Level");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn12 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Message");
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance11 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance12 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance13 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance15 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance16 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance18 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance19 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance20 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance21 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance24 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance25 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance26 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance27 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinScrollBar.ScrollBarLook scrollBarLook2 = new Infragistics.Win.UltraWinScrollBar.ScrollBarLook();
            Infragistics.Win.Appearance appearance31 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance32 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance33 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance34 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance83 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn1 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("EventTime");
            Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn2 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("Facility");
            Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn3 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("Level");
            Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn4 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("Message");
            Infragistics.Win.Appearance appearance84 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance85 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance86 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand1 = new Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1);
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn1 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("EventTime");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn2 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("File");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn3 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Operation", -1, null, 0, Infragistics.Win.UltraWinGrid.SortIndicator.Ascending, false);
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn4 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("User");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn5 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Machine");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn6 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Executable");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn7 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("DriveType");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn8 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("FileSureType");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn13 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Details");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn14 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("RuleName");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn15 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("FileSureDenied");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn16 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("WindowsDenied");
            Infragistics.Win.Appearance appearance35 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance36 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance37 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance38 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance39 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance40 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance41 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance42 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance43 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance44 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance45 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance46 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance47 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance48 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance49 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance50 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance51 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance52 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinScrollBar.ScrollBarLook scrollBarLook1 = new Infragistics.Win.UltraWinScrollBar.ScrollBarLook();
            Infragistics.Win.Appearance appearance53 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance54 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance55 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance56 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance57 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn5 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("EventTime");
            Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn6 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("User");
            Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn7 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("Machine");
            Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn8 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("Process");
            Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn21 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("Handle");
            Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn22 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("ExecTime");
            Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn23 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("Title");
            Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn24 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("URL");
            Infragistics.Win.Appearance appearance58 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance59 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance60 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand2 = new Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1);
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn17 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("EventTime", -1, null, 0, Infragistics.Win.UltraWinGrid.SortIndicator.Descending, false);
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn18 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("User");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn19 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Machine");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn20 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Process");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn21 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Handle");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn22 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("ExecTime");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn23 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Title");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn24 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("URL");
            Infragistics.Win.Appearance appearance61 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance62 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance63 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance64 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance65 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance66 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance67 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance68 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance69 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance70 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance71 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance72 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance73 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance74 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance75 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance76 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance77 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance78 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance79 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance80 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance81 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance82 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinScrollBar.ScrollBarLook scrollBarLook3 = new Infragistics.Win.UltraWinScrollBar.ScrollBarLook();
            Infragistics.Win.Appearance appearance88 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance87 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance89 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance29 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance116 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance90 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance91 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn25 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("EventTime");
            Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn26 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("Machine");
            Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn27 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("Facility");
            Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn28 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("Level");
            Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn29 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("Message");
            Infragistics.Win.Appearance appearance92 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance93 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance94 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand3 = new Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1);
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn25 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("EventTime", -1, null, 0, Infragistics.Win.UltraWinGrid.SortIndicator.Descending, false);
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn26 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Machine");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn27 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Facility");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn28 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Level");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn29 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Message");
            Infragistics.Win.Appearance appearance95 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance96 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance97 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance98 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance99 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance100 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance101 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance102 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance103 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance104 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance105 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance106 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance107 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance108 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance109 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance110 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinScrollBar.ScrollBarLook scrollBarLook4 = new Infragistics.Win.UltraWinScrollBar.ScrollBarLook();
            Infragistics.Win.Appearance appearance111 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance112 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance113 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance114 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance115 = new Infragistics.Win.Appearance();
            this.uebGroups = new Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar();
            this.ilExplorerBarSmall = new System.Windows.Forms.ImageList(this.components);
            this.cmsExplorerBar = new System.Windows.Forms.ContextMenuStrip(this.components);
            this.configureToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.deleteToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.toolStripSeparator1 = new System.Windows.Forms.ToolStripSeparator();
            this.ultraSplitter1 = new Infragistics.Win.Misc.UltraSplitter();
            this.tmUpdateCounts = new System.Windows.Forms.Timer(this.components);
            this.udsDorleMexActivity = new Infragistics.Win.UltraWinDataSource.UltraDataSource(this.components);
            this.ugSysLog = new Infragistics.Win.UltraWinGrid.UltraGrid();
            this.udsSysLog = new Infragistics.Win.UltraWinDataSource.UltraDataSource(this.components);
            this.ugFSActivity = new Infragistics.Win.UltraWinGrid.UltraGrid();
            this.udsUserActivity = new Infragistics.Win.UltraWinDataSource.UltraDataSource(this.components);
            this.ugUserActivity = new Infragistics.Win.UltraWinGrid.UltraGrid();
            this.panel1 = new System.Windows.Forms.Panel();
            this.bnCustomizeView = new Infragistics.Win.Misc.UltraButton();
            this.bnPrint = new Infragistics.Win.Misc.UltraButton();
            this.bnExportToExcel = new Infragistics.Win.Misc.UltraButton();
            this.toolTips = new System.Windows.Forms.ToolTip(this.components);
            this.pnActivity = new System.Windows.Forms.Panel();
            this.ugFilesureEvents = new Infragistics.Win.UltraWinGrid.UltraGrid();
            this.udsFileSureEvents = new Infragistics.Win.UltraWinDataSource.UltraDataSource(this.components);
            this.ofdImportView = new System.Windows.Forms.OpenFileDialog();
            this.sfdExportView = new System.Windows.Forms.SaveFileDialog();
            ((System.ComponentModel.ISupportInitialize)(this.uebGroups)).BeginInit();
            this.cmsExplorerBar.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.udsDorleMexActivity)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ugSysLog)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.udsSysLog)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ugFSActivity)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.udsUserActivity)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ugUserActivity)).BeginInit();
            this.panel1.SuspendLayout();
            this.pnActivity.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ugFilesureEvents)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.udsFileSureEvents)).BeginInit();
            this.SuspendLayout();
            // 
            // uebGroups
            // 
            this.uebGroups.ColumnSpacing = 0;
            this.uebGroups.Dock = System.Windows.Forms.DockStyle.Left;
            ultraExplorerBarItem1.Text = "New Item";
            ultraExplorerBarGroup1.Items.AddRange(new Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem[] {
            ultraExplorerBarItem1});
            ultraExplorerBarGroup1.Tag = "File";
            ultraExplorerBarGroup1.Text = "File activity";
            ultraExplorerBarItem2.Text = "New Item";
            ultraExplorerBarGroup2.Items.AddRange(new Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem[] {
            ultraExplorerBarItem2});
            ultraExplorerBarGroup2.Tag = "FileSure";
            ultraExplorerBarGroup2.Text = "FileSure activity";
            ultraExplorerBarItem3.Checked = true;
            ultraExplorerBarItem3.Text = "New Item";
            ultraExplorerBarGroup3.Items.AddRange(new Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem[] {
            ultraExplorerBarItem3});
            ultraExplorerBarGroup3.Tag = "SysLog";
            ultraExplorerBarGroup3.Text = "System Activiy";
            ultraExplorerBarGroup4.Key = "WorkSure";
            ultraExplorerBarGroup4.Text = "User Activity";
            this.uebGroups.Groups.AddRange(new Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup[] {
            ultraExplorerBarGroup1,
            ultraExplorerBarGroup2,
            ultraExplorerBarGroup3,
            ultraExplorerBarGroup4});
            this.uebGroups.GroupSpacing = 3;
            this.uebGroups.ImageListSmall = this.ilExplorerBarSmall;
            this.uebGroups.Location = new System.Drawing.Point(0, 0);
            this.uebGroups.Name = "uebGroups";
            this.uebGroups.Size = new System.Drawing.Size(241, 436);
            this.uebGroups.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.VisualStudio2005Toolbox;
            this.uebGroups.TabIndex = 0;
            this.uebGroups.ViewStyle = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarViewStyle.VisualStudio2005;
            this.uebGroups.ActiveItemChanging += new Infragistics.Win.UltraWinExplorerBar.ActiveItemChangingEventHandler(this.uebGroups_ActiveItemChanging);
            this.uebGroups.ActiveItemChanged += new Infragistics.Win.UltraWinExplorerBar.ActiveItemChangedEventHandler(this.uebGroups_ActiveItemChanged);
            this.uebGroups.ContextMenuInitializing += new Infragistics.Win.UltraWinExplorerBar.ContextMenuInitializingEventHandler(this.uebGroups_ContextMenuInitializing);
            this.uebGroups.ItemAdding += new Infragistics.Win.UltraWinExplorerBar.ItemAddingEventHandler(this.uebGroups_ItemAdding);
            this.uebGroups.ItemAdded += new Infragistics.Win.UltraWinExplorerBar.ItemAddedEventHandler(this.uebGroups_ItemAdded);
            this.uebGroups.ItemClick += new Infragistics.Win.UltraWinExplorerBar.ItemClickEventHandler(this.uebGroups_ItemClick);
            this.uebGroups.ItemEnteringEditMode += new Infragistics.Win.UltraWinExplorerBar.ItemEnteringEditModeEventHandler(this.uebGroups_ItemEnteringEditMode);
            this.uebGroups.ItemEnteredEditMode += new Infragistics.Win.UltraWinExplorerBar.ItemEnteredEditModeEventHandler(this.uebGroups_ItemEnteredEditMode);
            this.uebGroups.ItemExitedEditMode += new Infragistics.Win.UltraWinExplorerBar.ItemExitedEditModeEventHandler(this.uebGroups_ItemExitedEditMode);
            this.uebGroups.ItemRemoved += new Infragistics.Win.UltraWinExplorerBar.ItemRemovedEventHandler(this.uebGroups_ItemRemoved);
            // 
            // ilExplorerBarSmall
            // 
            this.ilExplorerBarSmall.ImageStream = ((System.Windows.Forms.ImageListStreamer)(resources.GetObject("ilExplorerBarSmall.ImageStream")));
            this.ilExplorerBarSmall.TransparentColor = System.Drawing.Color.Transparent;
            this.ilExplorerBarSmall.Images.SetKeyName(0, "Accesibility.png");
            this.ilExplorerBarSmall.Images.SetKeyName(1, "Account.png");
            this.ilExplorerBarSmall.Images.SetKeyName(2, "AccountBalance.png");
            this.ilExplorerBarSmall.Images.SetKeyName(3, "AccountNew.png");
            this.ilExplorerBarSmall.Images.SetKeyName(4, "AccountOpen.png");
            this.ilExplorerBarSmall.Images.SetKeyName(5, "AccountSuspendClose.png");
            this.ilExplorerBarSmall.Images.SetKeyName(6, "Add.png");
            this.ilExplorerBarSmall.Images.SetKeyName(7, "AddressBook.png");
            this.ilExplorerBarSmall.Images.SetKeyName(8, "AirPlane.png");
            this.ilExplorerBarSmall.Images.SetKeyName(9, "AirPlane2.png");
            this.ilExplorerBarSmall.Images.SetKeyName(10, "AppointmentDelete.png");
            this.ilExplorerBarSmall.Images.SetKeyName(11, "AppointmentNew.png");
            this.ilExplorerBarSmall.Images.SetKeyName(12, "ArrowDown.png");
            this.ilExplorerBarSmall.Images.SetKeyName(13, "ArrowDownStart.png");
            this.ilExplorerBarSmall.Images.SetKeyName(14, "ArrowLeft.png");
            this.ilExplorerBarSmall.Images.SetKeyName(15, "ArrowLeftStart.png");
            this.ilExplorerBarSmall.Images.SetKeyName(16, "ArrowRight.png");
            this.ilExplorerBarSmall.Images.SetKeyName(17, "ArrowRightStart.png");
            this.ilExplorerBarSmall.Images.SetKeyName(18, "ArrowUp.png");
            this.ilExplorerBarSmall.Images.SetKeyName(19, "ArrowUpStart.png");
            this.ilExplorerBarSmall.Images.SetKeyName(20, "At.png");
            this.ilExplorerBarSmall.Images.SetKeyName(21, "Atom.png");
            this.ilExplorerBarSmall.Images.SetKeyName(22, "Back.png");
            this.ilExplorerBarSmall.Images.SetKeyName(23, "BarCode.png");
            this.ilExplorerBarSmall.Images.SetKeyName(24, "BarGraph.png");
            this.ilExplorerBarSmall.Images.SetKeyName(25, "Battery.png");
            this.ilExplorerBarSmall.Images.SetKeyName(26, "Bell.png");
            this.ilExplorerBarSmall.Images.SetKeyName(27, "BlueFlag.png");
            this.ilExplorerBarSmall.Images.SetKeyName(28, "Boat.png");
            this.ilExplorerBarSmall.Images.SetKeyName(29, "Book.png");
            this.ilExplorerBarSmall.Images.SetKeyName(30, "BookOpen.png");
            this.ilExplorerBarSmall.Images.SetKeyName(31, "Box.png");
            this.ilExplorerBarSmall.Images.SetKeyName(32, "Bus.png");
            this.ilExplorerBarSmall.Images.SetKeyName(33, "ButtonBack.png");
            this.ilExplorerBarSmall.Images.SetKeyName(34, "ButtonForward.png");
            this.ilExplorerBarSmall.Images.SetKeyName(35, "Cabinet.png");
            this.ilExplorerBarSmall.Images.SetKeyName(36, "CabinetOpen.png");
            this.ilExplorerBarSmall.Images.SetKeyName(37, "Calc.png");
            this.ilExplorerBarSmall.Images.SetKeyName(38, "Calendar.png");
            this.ilExplorerBarSmall.Images.SetKeyName(39, "CalendarMonth.png");
            this.ilExplorerBarSmall.Images.SetKeyName(40, "CalendarOneDay.png");
            this.ilExplorerBarSmall.Images.SetKeyName(41, "CalendarWeek.png");
            this.ilExplorerBarSmall.Images.SetKeyName(42, "CalendarWorkWeek.png");
            this.ilExplorerBarSmall.Images.SetKeyName(43, "Car.png");
            this.ilExplorerBarSmall.Images.SetKeyName(44, "CardFolder.png");
            this.ilExplorerBarSmall.Images.SetKeyName(45, "Categories.png");
            this.ilExplorerBarSmall.Images.SetKeyName(46, "CD.png");
            this.ilExplorerBarSmall.Images.SetKeyName(47, "CDAudio.png");
            this.ilExplorerBarSmall.Images.SetKeyName(48, "CheckMark.png");
            this.ilExplorerBarSmall.Images.SetKeyName(49, "Clipboard.png");
            this.ilExplorerBarSmall.Images.SetKeyName(50, "Clock.png");
            this.ilExplorerBarSmall.Images.SetKeyName(51, "CollapseAll.png");
            this.ilExplorerBarSmall.Images.SetKeyName(52, "ColorPicker.png");
            this.ilExplorerBarSmall.Images.SetKeyName(53, "ColorScheme.png");
            this.ilExplorerBarSmall.Images.SetKeyName(54, "ColumnDelete.png");
            this.ilExplorerBarSmall.Images.SetKeyName(55, "ColumnWidth.png");
            this.ilExplorerBarSmall.Images.SetKeyName(56, "Component.png");
            this.ilExplorerBarSmall.Images.SetKeyName(57, "Component2.png");
            this.ilExplorerBarSmall.Images.SetKeyName(58, "ComponentPiece.png");
            this.ilExplorerBarSmall.Images.SetKeyName(59, "Connect.png");
            this.ilExplorerBarSmall.Images.SetKeyName(60, "ConnectWait.png");
            this.ilExplorerBarSmall.Images.SetKeyName(61, "Contact.png");
            this.ilExplorerBarSmall.Images.SetKeyName(62, "ContactEdit.png");
            this.ilExplorerBarSmall.Images.SetKeyName(63, "ContactNew.png");
            this.ilExplorerBarSmall.Images.SetKeyName(64, "ContextMenu.png");
            this.ilExplorerBarSmall.Images.SetKeyName(65, "Copy.png");
            this.ilExplorerBarSmall.Images.SetKeyName(66, "Customize.png");
            this.ilExplorerBarSmall.Images.SetKeyName(67, "Cut.png");
            this.ilExplorerBarSmall.Images.SetKeyName(68, "Database.png");
            this.ilExplorerBarSmall.Images.SetKeyName(69, "DatabaseEdit.png");
            this.ilExplorerBarSmall.Images.SetKeyName(70, "DatabaseNew.png");
            this.ilExplorerBarSmall.Images.SetKeyName(71, "DatabaseSearch.png");
            this.ilExplorerBarSmall.Images.SetKeyName(72, "DatabaseSecure.png");
            this.ilExplorerBarSmall.Images.SetKeyName(73, "DatabaseTable.png");
            this.ilExplorerBarSmall.Images.SetKeyName(74, "DatabaseTableEdit.png");
            this.ilExplorerBarSmall.Images.SetKeyName(75, "DatabaseTableNew.png");
            this.ilExplorerBarSmall.Images.SetKeyName(76, "DatabaseTableSecure.png");
            this.ilExplorerBarSmall.Images.SetKeyName(77, "DateTime.png");
            this.ilExplorerBarSmall.Images.SetKeyName(78, "Delete.png");
            this.ilExplorerBarSmall.Images.SetKeyName(79, "Diagram.png");
            this.ilExplorerBarSmall.Images.SetKeyName(80, "Direction.png");
            this.ilExplorerBarSmall.Images.SetKeyName(81, "Document.png");
            this.ilExplorerBarSmall.Images.SetKeyName(82, "Document2.png");
            this.ilExplorerBarSmall.Images.SetKeyName(83, "Document2New.png");
            this.ilExplorerBarSmall.Images.SetKeyName(84, "Document3.png");
            this.ilExplorerBarSmall.Images.SetKeyName(85, "Document3New.png");
            this.ilExplorerBarSmall.Images.SetKeyName(86, "DocumentAdd.png");
            this.ilExplorerBarSmall.Images.SetKeyName(87, "DocumentAttach.png");
            this.ilExplorerBarSmall.Images.SetKeyName(88, "DocumentEdit.png");
            this.ilExplorerBarSmall.Images.SetKeyName(89, "DocumentExport.png");
            this.ilExplorerBarSmall.Images.SetKeyName(90, "DocumentFromTemplate.png");
            this.ilExplorerBarSmall.Images.SetKeyName(91, "DocumentImport.png");
            this.ilExplorerBarSmall.Images.SetKeyName(92, "DocumentNew.png");
            this.ilExplorerBarSmall.Images.SetKeyName(93, "DocumentPersonal.png");
            this.ilExplorerBarSmall.Images.SetKeyName(94, "DocumentSecurity.png");
            this.ilExplorerBarSmall.Images.SetKeyName(95, "DocumentTools.png");
            this.ilExplorerBarSmall.Images.SetKeyName(96, "Down.png");
            this.ilExplorerBarSmall.Images.SetKeyName(97, "Download.png");
            this.ilExplorerBarSmall.Images.SetKeyName(98, "ExcelExport.png");
            this.ilExplorerBarSmall.Images.SetKeyName(99, "Execute.png");
            this.ilExplorerBarSmall.Images.SetKeyName(100, "Exit.png");
            this.ilExplorerBarSmall.Images.SetKeyName(101, "Exit2.png");
            this.ilExplorerBarSmall.Images.SetKeyName(102, "ExpandAll.png");
            this.ilExplorerBarSmall.Images.SetKeyName(103, "Filter.png");
            this.ilExplorerBarSmall.Images.SetKeyName(104, "FilterApply.png");
            this.ilExplorerBarSmall.Images.SetKeyName(105, "FilterDelete.png");
            this.ilExplorerBarSmall.Images.SetKeyName(106, "FilterEdit.png");
            this.ilExplorerBarSmall.Images.SetKeyName(107, "FilterNew.png");
            this.ilExplorerBarSmall.Images.SetKeyName(108, "FolderCard.png");
            this.ilExplorerBarSmall.Images.SetKeyName(109, "FolderClosed.png");
            this.ilExplorerBarSmall.Images.SetKeyName(110, "FolderMoveTo.png");
            this.ilExplorerBarSmall.Images.SetKeyName(111, "FolderNew.png");
            this.ilExplorerBarSmall.Images.SetKeyName(112, "FolderOpen.png");
            this.ilExplorerBarSmall.Images.SetKeyName(113, "FolderSecurity.png");
            this.ilExplorerBarSmall.Images.SetKeyName(114, "FolderWithDoc.png");
            this.ilExplorerBarSmall.Images.SetKeyName(115, "Funds.png");
            this.ilExplorerBarSmall.Images.SetKeyName(116, "FundsApprove.png");
            this.ilExplorerBarSmall.Images.SetKeyName(117, "Gear.png");
            this.ilExplorerBarSmall.Images.SetKeyName(118, "Globe.png");
            this.ilExplorerBarSmall.Images.SetKeyName(119, "Go.png");
            this.ilExplorerBarSmall.Images.SetKeyName(120, "GreenFlag.png");
            this.ilExplorerBarSmall.Images.SetKeyName(121, "Hand.png");
            this.ilExplorerBarSmall.Images.SetKeyName(122, "Harddrive.png");
            this.ilExplorerBarSmall.Images.SetKeyName(123, "Help.png");
            this.ilExplorerBarSmall.Images.SetKeyName(124, "Home.png");
            this.ilExplorerBarSmall.Images.SetKeyName(125, "Home2.png");
            this.ilExplorerBarSmall.Images.SetKeyName(126, "Hotel.png");
            this.ilExplorerBarSmall.Images.SetKeyName(127, "Hourglass.png");
            this.ilExplorerBarSmall.Images.SetKeyName(128, "HTMLDocument.png");
            this.ilExplorerBarSmall.Images.SetKeyName(129, "Hyperlink.png");
            this.ilExplorerBarSmall.Images.SetKeyName(130, "Info.png");
            this.ilExplorerBarSmall.Images.SetKeyName(131, "Key.png");
            this.ilExplorerBarSmall.Images.SetKeyName(132, "Layout.png");
            this.ilExplorerBarSmall.Images.SetKeyName(133, "LayoutPageWithTitle.png");
            this.ilExplorerBarSmall.Images.SetKeyName(134, "LayoutParagraph.png");
            this.ilExplorerBarSmall.Images.SetKeyName(135, "LayoutTable.png");
            this.ilExplorerBarSmall.Images.SetKeyName(136, "LayoutTableTwoColumn.png");
            this.ilExplorerBarSmall.Images.SetKeyName(137, "LcdScreen.png");
            this.ilExplorerBarSmall.Images.SetKeyName(138, "LightBulb.png");
            this.ilExplorerBarSmall.Images.SetKeyName(139, "LilacFlag.png");
            this.ilExplorerBarSmall.Images.SetKeyName(140, "Linegraph.png");
            this.ilExplorerBarSmall.Images.SetKeyName(141, "Link.png");
            this.ilExplorerBarSmall.Images.SetKeyName(142, "Linkbreak.png");
            this.ilExplorerBarSmall.Images.SetKeyName(143, "MagicWand.png");
            this.ilExplorerBarSmall.Images.SetKeyName(144, "Mail.png");
            this.ilExplorerBarSmall.Images.SetKeyName(145, "Mail2.png");
            this.ilExplorerBarSmall.Images.SetKeyName(146, "Mail2New.png");
            this.ilExplorerBarSmall.Images.SetKeyName(147, "MailNew.png");
            this.ilExplorerBarSmall.Images.SetKeyName(148, "MailTools.png");
            this.ilExplorerBarSmall.Images.SetKeyName(149, "Minus.png");
            this.ilExplorerBarSmall.Images.SetKeyName(150, "Mobile.png");
            this.ilExplorerBarSmall.Images.SetKeyName(151, "MousePointer.png");
            this.ilExplorerBarSmall.Images.SetKeyName(152, "MoveDown.png");
            this.ilExplorerBarSmall.Images.SetKeyName(153, "MoveLeft.png");
            this.ilExplorerBarSmall.Images.SetKeyName(154, "MoveRight.png");
            this.ilExplorerBarSmall.Images.SetKeyName(155, "MoveUp.png");
            this.ilExplorerBarSmall.Images.SetKeyName(156, "Navigateback.png");
            this.ilExplorerBarSmall.Images.SetKeyName(157, "NavigateForward.png");
            this.ilExplorerBarSmall.Images.SetKeyName(158, "NoAccess.png");
            this.ilExplorerBarSmall.Images.SetKeyName(159, "Note.png");
            this.ilExplorerBarSmall.Images.SetKeyName(160, "NoteNew.png");
            this.ilExplorerBarSmall.Images.SetKeyName(161, "Notepage.png");
            this.ilExplorerBarSmall.Images.SetKeyName(162, "NotePageNew.png");
            this.ilExplorerBarSmall.Images.SetKeyName(163, "NotEqual.PNG");
            this.ilExplorerBarSmall.Images.SetKeyName(164, "OK.png");
            this.ilExplorerBarSmall.Images.SetKeyName(165, "OpenFile.png");
            this.ilExplorerBarSmall.Images.SetKeyName(166, "OrangeFlag.png");
            this.ilExplorerBarSmall.Images.SetKeyName(167, "Orgchart.png");
            this.ilExplorerBarSmall.Images.SetKeyName(168, "PageHeight.png");
            this.ilExplorerBarSmall.Images.SetKeyName(169, "PageWidth.png");
            this.ilExplorerBarSmall.Images.SetKeyName(170, "Paste.png");
            this.ilExplorerBarSmall.Images.SetKeyName(171, "Pen.png");
            this.ilExplorerBarSmall.Images.SetKeyName(172, "Pencil.png");
            this.ilExplorerBarSmall.Images.SetKeyName(173, "PersonalDocuments.png");
            this.ilExplorerBarSmall.Images.SetKeyName(174, "Photo.png");
            this.ilExplorerBarSmall.Images.SetKeyName(175, "PhotoNew.png");
            this.ilExplorerBarSmall.Images.SetKeyName(176, "Piechart.png");
            this.ilExplorerBarSmall.Images.SetKeyName(177, "Plus.png");
            this.ilExplorerBarSmall.Images.SetKeyName(178, "Pointgraph.png");
            this.ilExplorerBarSmall.Images.SetKeyName(179, "Preview.png");
            this.ilExplorerBarSmall.Images.SetKeyName(180, "Printer.png");
            this.ilExplorerBarSmall.Images.SetKeyName(181, "ProjectTracking.png");
            this.ilExplorerBarSmall.Images.SetKeyName(182, "Radioactive.png");
            this.ilExplorerBarSmall.Images.SetKeyName(183, "RecordDel.png");
            this.ilExplorerBarSmall.Images.SetKeyName(184, "RecordNew.png");
            this.ilExplorerBarSmall.Images.SetKeyName(185, "RecordNext.png");
            this.ilExplorerBarSmall.Images.SetKeyName(186, "RecordPrevious.png");
            this.ilExplorerBarSmall.Images.SetKeyName(187, "Recycle.png");
            this.ilExplorerBarSmall.Images.SetKeyName(188, "RedFlag.png");
            this.ilExplorerBarSmall.Images.SetKeyName(189, "Redo.png");
            this.ilExplorerBarSmall.Images.SetKeyName(190, "Refresh.png");
            this.ilExplorerBarSmall.Images.SetKeyName(191, "Relationship.png");
            this.ilExplorerBarSmall.Images.SetKeyName(192, "Remember.png");
            this.ilExplorerBarSmall.Images.SetKeyName(193, "Report.png");
            this.ilExplorerBarSmall.Images.SetKeyName(194, "Reportbook.png");
            this.ilExplorerBarSmall.Images.SetKeyName(195, "ReportTools.png");
            this.ilExplorerBarSmall.Images.SetKeyName(196, "Restart.png");
            this.ilExplorerBarSmall.Images.SetKeyName(197, "RowDelete.png");
            this.ilExplorerBarSmall.Images.SetKeyName(198, "RowHeight.png");
            this.ilExplorerBarSmall.Images.SetKeyName(199, "Save.png");
            this.ilExplorerBarSmall.Images.SetKeyName(200, "Search.png");
            this.ilExplorerBarSmall.Images.SetKeyName(201, "SearchDocument.png");
            this.ilExplorerBarSmall.Images.SetKeyName(202, "SearchNReplace.png");
            this.ilExplorerBarSmall.Images.SetKeyName(203, "Server.png");
            this.ilExplorerBarSmall.Images.SetKeyName(204, "ServerExecute.png");
            this.ilExplorerBarSmall.Images.SetKeyName(205, "ServerSchedule.png");
            this.ilExplorerBarSmall.Images.SetKeyName(206, "Speaker.png");
            this.ilExplorerBarSmall.Images.SetKeyName(207, "SpellCheck.png");
            this.ilExplorerBarSmall.Images.SetKeyName(208, "Stamp.png");
            this.ilExplorerBarSmall.Images.SetKeyName(209, "StandBy.png");
            this.ilExplorerBarSmall.Images.SetKeyName(210, "Sync.png");
            this.ilExplorerBarSmall.Images.SetKeyName(211, "Table.png");
            this.ilExplorerBarSmall.Images.SetKeyName(212, "TableExport.png");
            this.ilExplorerBarSmall.Images.SetKeyName(213, "TableImport.png");
            this.ilExplorerBarSmall.Images.SetKeyName(214, "TableNew.png");
            this.ilExplorerBarSmall.Images.SetKeyName(215, "TableSearch.png");
            this.ilExplorerBarSmall.Images.SetKeyName(216, "TableSelectAll.png");
            this.ilExplorerBarSmall.Images.SetKeyName(217, "TableSelectColumn.png");
            this.ilExplorerBarSmall.Images.SetKeyName(218, "TableSelectRow.png");
            this.ilExplorerBarSmall.Images.SetKeyName(219, "TaskBoard.png");
            this.ilExplorerBarSmall.Images.SetKeyName(220, "TaskChecked.png");
            this.ilExplorerBarSmall.Images.SetKeyName(221, "TaskList.png");
            this.ilExplorerBarSmall.Images.SetKeyName(222, "TaskNew.png");
            this.ilExplorerBarSmall.Images.SetKeyName(223, "TextCenter.png");
            this.ilExplorerBarSmall.Images.SetKeyName(224, "TextJustify.png");
            this.ilExplorerBarSmall.Images.SetKeyName(225, "TextLeft.png");
            this.ilExplorerBarSmall.Images.SetKeyName(226, "TextRight.png");
            this.ilExplorerBarSmall.Images.SetKeyName(227, "Tools.png");
            this.ilExplorerBarSmall.Images.SetKeyName(228, "Tunes.png");
            this.ilExplorerBarSmall.Images.SetKeyName(229, "Undo.png");
            this.ilExplorerBarSmall.Images.SetKeyName(230, "Up.png");
            this.ilExplorerBarSmall.Images.SetKeyName(231, "User.png");
            this.ilExplorerBarSmall.Images.SetKeyName(232, "User2.png");
            this.ilExplorerBarSmall.Images.SetKeyName(233, "User2Delete.png");
            this.ilExplorerBarSmall.Images.SetKeyName(234, "User2New.png");
            this.ilExplorerBarSmall.Images.SetKeyName(235, "User3.png");
            this.ilExplorerBarSmall.Images.SetKeyName(236, "User4.png");
            this.ilExplorerBarSmall.Images.SetKeyName(237, "User5.png");
            this.ilExplorerBarSmall.Images.SetKeyName(238, "UserBlue.png");
            this.ilExplorerBarSmall.Images.SetKeyName(239, "UserDelete.png");
            this.ilExplorerBarSmall.Images.SetKeyName(240, "UserDeleteBlue.png");
            this.ilExplorerBarSmall.Images.SetKeyName(241, "UserDeleteGreen.png");
            this.ilExplorerBarSmall.Images.SetKeyName(242, "UserDenyAccess.png");
            this.ilExplorerBarSmall.Images.SetKeyName(243, "UserEdit.png");
            this.ilExplorerBarSmall.Images.SetKeyName(244, "UserEditBlue.png");
            this.ilExplorerBarSmall.Images.SetKeyName(245, "UserEditGreen.png");
            this.ilExplorerBarSmall.Images.SetKeyName(246, "UserGreen.png");
            this.ilExplorerBarSmall.Images.SetKeyName(247, "UserGroup.png");
            this.ilExplorerBarSmall.Images.SetKeyName(248, "UserNew.png");
            this.ilExplorerBarSmall.Images.SetKeyName(249, "UserNewBlue.png");
            this.ilExplorerBarSmall.Images.SetKeyName(250, "UserNewGreen.png");
            this.ilExplorerBarSmall.Images.SetKeyName(251, "WebServer.png");
            this.ilExplorerBarSmall.Images.SetKeyName(252, "Window.png");
            this.ilExplorerBarSmall.Images.SetKeyName(253, "WindowFullscreen.png");
            this.ilExplorerBarSmall.Images.SetKeyName(254, "WindowHorizontalSplit.png");
            this.ilExplorerBarSmall.Images.SetKeyName(255, "WindowList.png");
            this.ilExplorerBarSmall.Images.SetKeyName(256, "WindowVerticalSplit.png");
            this.ilExplorerBarSmall.Images.SetKeyName(257, "WordExport.png");
            this.ilExplorerBarSmall.Images.SetKeyName(258, "YellowFlag.png");
            this.ilExplorerBarSmall.Images.SetKeyName(259, "Zoom11.png");
            this.ilExplorerBarSmall.Images.SetKeyName(260, "ZoomIn.png");
            this.ilExplorerBarSmall.Images.SetKeyName(261, "ZoomOut.png");
            this.ilExplorerBarSmall.Images.SetKeyName(262, "Alerts16x16.png");
            this.ilExplorerBarSmall.Images.SetKeyName(263, "Desktop PC16x16.png");
            this.ilExplorerBarSmall.Images.SetKeyName(264, "Document Security16x16.png");
            this.ilExplorerBarSmall.Images.SetKeyName(265, "UserEdit.ico");
            // 
            // cmsExplorerBar
            // 
            this.cmsExplorerBar.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.configureToolStripMenuItem,
            this.deleteToolStripMenuItem,
            this.toolStripSeparator1});
            this.cmsExplorerBar.Name = "cmsExplorerBar";
            this.cmsExplorerBar.Size = new System.Drawing.Size(128, 54);
            // 
            // configureToolStripMenuItem
            // 
            this.configureToolStripMenuItem.Name = "configureToolStripMenuItem";
            this.configureToolStripMenuItem.Size = new System.Drawing.Size(127, 22);
            this.configureToolStripMenuItem.Text = "Configure";
            // 
            // deleteToolStripMenuItem
            // 
            this.deleteToolStripMenuItem.Name = "deleteToolStripMenuItem";
            this.deleteToolStripMenuItem.Size = new System.Drawing.Size(127, 22);
            this.deleteToolStripMenuItem.Text = "Delete";
            // 
            // toolStripSeparator1
            // 
            this.toolStripSeparator1.Name = "toolStripSeparator1";
            this.toolStripSeparator1.Size = new System.Drawing.Size(124, 6);
            // 
            // ultraSplitter1
            // 
            this.ultraSplitter1.BackColor = System.Drawing.SystemColors.Control;
            this.ultraSplitter1.Location = new System.Drawing.Point(241, 0);
            this.ultraSplitter1.Name = "ultraSplitter1";
            this.ultraSplitter1.RestoreExtent = 0;
            this.ultraSplitter1.Size = new System.Drawing.Size(6, 436);
            this.ultraSplitter1.TabIndex = 2;
            // 
            // tmUpdateCounts
            // 
            this.tmUpdateCounts.Interval = 500;
            this.tmUpdateCounts.Tick += new System.EventHandler(this.tmUpdateCounts_Tick);
            // 
            // udsDorleMexActivity
            // 
            this.udsDorleMexActivity.AllowDelete = false;
            ultraDataColumn9.DataType = typeof(System.DateTime);
            ultraDataColumn19.DataType = typeof(bool);
            ultraDataColumn20.DataType = typeof(bool);
            this.udsDorleMexActivity.Band.Columns.AddRange(new object[] {
            ultraDataColumn9,
            ultraDataColumn10,
            ultraDataColumn11,
            ultraDataColumn12,
            ultraDataColumn13,
            ultraDataColumn14,
            ultraDataColumn15,
            ultraDataColumn16,
            ultraDataColumn17,
            ultraDataColumn18,
            ultraDataColumn19,
            ultraDataColumn20});
            this.udsDorleMexActivity.CellDataRequested += new Infragistics.Win.UltraWinDataSource.CellDataRequestedEventHandler(this.udsDorleMexActivity_CellDataRequested);
            // 
            // ugSysLog
            // 
            this.ugSysLog.DataSource = this.udsSysLog;
            appearance1.BackColor = System.Drawing.Color.White;
            appearance1.BackColor2 = System.Drawing.Color.FromArgb(((int)(((byte)(221)))), ((int)(((byte)(221)))), ((int)(((byte)(221)))));
            appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
            appearance1.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(21)))), ((int)(((byte)(27)))), ((int)(((byte)(85)))));
            this.ugSysLog.DisplayLayout.AddNewBox.Appearance = appearance1;
            this.ugSysLog.DisplayLayout.AddNewBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.None;
            appearance3.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(21)))), ((int)(((byte)(27)))), ((int)(((byte)(85)))));
            appearance3.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance4.ImageBackground")));
            appearance3.ImageBackgroundAlpha = Infragistics.Win.Alpha.Opaque;
            appearance3.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3);
            appearance3.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
            this.ugSysLog.DisplayLayout.AddNewBox.ButtonAppearance = appearance3;
            this.ugSysLog.DisplayLayout.AddNewBox.ButtonConnectorColor = System.Drawing.Color.FromArgb(((int)(((byte)(21)))), ((int)(((byte)(27)))), ((int)(((byte)(85)))));
            this.ugSysLog.DisplayLayout.AddNewBox.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless;
            appearance4.BackColor = System.Drawing.Color.White;
            this.ugSysLog.DisplayLayout.Appearance = appearance4;
            this.ugSysLog.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ExtendLastColumn;
            ultraGridColumn9.FilterClearButtonVisible = Infragistics.Win.DefaultableBoolean.False;
            ultraGridColumn9.FilterOperandStyle = Infragistics.Win.UltraWinGrid.FilterOperandStyle.None;
            ultraGridColumn9.FilterOperatorDefaultValue = Infragistics.Win.UltraWinGrid.FilterOperatorDefaultValue.Equals;
            ultraGridColumn9.FilterOperatorDropDownItems = Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.None;
            ultraGridColumn9.FilterOperatorLocation = Infragistics.Win.UltraWinGrid.FilterOperatorLocation.Hidden;
            ultraGridColumn9.Format = "G";
            ultraGridColumn9.Header.Caption = "Time";
            ultraGridColumn9.Header.VisiblePosition = 0;
            ultraGridColumn9.Width = 146;
            ultraGridColumn10.Header.VisiblePosition = 1;
            ultraGridColumn11.Header.VisiblePosition = 2;
            ultraGridColumn12.Header.Caption = "Text";
            ultraGridColumn12.Header.VisiblePosition = 3;
            ultraGridBand9.Columns.AddRange(new object[] {
            ultraGridColumn9,
            ultraGridColumn10,
            ultraGridColumn11,
            ultraGridColumn12});
            this.ugSysLog.DisplayLayout.BandsSerializer.Add(ultraGridBand9);
            this.ugSysLog.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            appearance5.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(21)))), ((int)(((byte)(27)))), ((int)(((byte)(85)))));
            appearance5.FontData.Name = "Trebuchet MS";
            appearance5.FontData.SizeInPoints = 9F;
            appearance5.ForeColor = System.Drawing.Color.White;
            appearance5.TextHAlignAsString = "Right";
            this.ugSysLog.DisplayLayout.CaptionAppearance = appearance5;
            this.ugSysLog.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            this.ugSysLog.DisplayLayout.FixedHeaderOffImage = ((System.Drawing.Image)(resources.GetObject("ugSysLog.DisplayLayout.FixedHeaderOffImage")));
            this.ugSysLog.DisplayLayout.FixedHeaderOnImage = ((System.Drawing.Image)(resources.GetObject("ugSysLog.DisplayLayout.FixedHeaderOnImage")));
            this.ugSysLog.DisplayLayout.FixedRowOffImage = ((System.Drawing.Image)(resources.GetObject("ugSysLog.DisplayLayout.FixedRowOffImage")));
            this.ugSysLog.DisplayLayout.FixedRowOnImage = ((System.Drawing.Image)(resources.GetObject("ugSysLog.DisplayLayout.FixedRowOnImage")));
            appearance6.FontData.BoldAsString = "True";
            appearance6.FontData.Name = "Trebuchet MS";
            appearance6.FontData.SizeInPoints = 10F;
            appearance6.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(60)))), ((int)(((byte)(127)))), ((int)(((byte)(177)))));
            appearance6.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance7.ImageBackground")));
            appearance6.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 3);
            appearance6.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
            this.ugSysLog.DisplayLayout.GroupByBox.Appearance = appearance6;
            appearance7.ForeColor = System.Drawing.SystemColors.GrayText;
            this.ugSysLog.DisplayLayout.GroupByBox.BandLabelAppearance = appearance7;
            this.ugSysLog.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.ugSysLog.DisplayLayout.GroupByBox.ButtonBorderStyle = Infragistics.Win.UIElementBorderStyle.None;
            appearance8.BackColor = System.Drawing.SystemColors.ControlLightLight;
            appearance8.BackColor2 = System.Drawing.SystemColors.Control;
            appearance8.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance8.ForeColor = System.Drawing.SystemColors.GrayText;
            this.ugSysLog.DisplayLayout.GroupByBox.PromptAppearance = appearance8;
            this.ugSysLog.DisplayLayout.LoadStyle = Infragistics.Win.UltraWinGrid.LoadStyle.PreloadRows;
            this.ugSysLog.DisplayLayout.MaxColScrollRegions = 1;
            this.ugSysLog.DisplayLayout.MaxRowScrollRegions = 1;
            appearance9.BackColor = System.Drawing.SystemColors.Window;
            appearance9.ForeColor = System.Drawing.SystemColors.ControlText;
            this.ugSysLog.DisplayLayout.Override.ActiveCellAppearance = appearance9;
            appearance10.BackColor = System.Drawing.SystemColors.Highlight;
            appearance10.ForeColor = System.Drawing.SystemColors.HighlightText;
            this.ugSysLog.DisplayLayout.Override.ActiveRowAppearance = appearance10;
            this.ugSysLog.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No;
            this.ugSysLog.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False;
            this.ugSysLog.DisplayLayout.Override.AllowGroupBy = Infragistics.Win.DefaultableBoolean.True;
            this.ugSysLog.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.False;
            this.ugSysLog.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.None;
            this.ugSysLog.DisplayLayout.Override.BorderStyleHeader = Infragistics.Win.UIElementBorderStyle.None;
            this.ugSysLog.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None;
            this.ugSysLog.DisplayLayout.Override.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless;
            appearance11.BackColor = System.Drawing.Color.Transparent;
            this.ugSysLog.DisplayLayout.Override.CardAreaAppearance = appearance11;
            appearance12.BorderColor = System.Drawing.Color.Transparent;
            appearance12.FontData.Name = "Verdana";
            this.ugSysLog.DisplayLayout.Override.CellAppearance = appearance12;
            appearance13.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(21)))), ((int)(((byte)(27)))), ((int)(((byte)(85)))));
            appearance13.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance14.ImageBackground")));
            appearance13.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3);
            appearance13.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
            this.ugSysLog.DisplayLayout.Override.CellButtonAppearance = appearance13;
            this.ugSysLog.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText;
            this.ugSysLog.DisplayLayout.Override.CellPadding = 0;
            appearance15.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(240)))), ((int)(((byte)(248)))), ((int)(((byte)(251)))));
            this.ugSysLog.DisplayLayout.Override.FilterCellAppearance = appearance15;
            appearance16.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(21)))), ((int)(((byte)(27)))), ((int)(((byte)(85)))));
            appearance16.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance16.ImageBackground")));
            appearance16.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3);
            this.ugSysLog.DisplayLayout.Override.FilterClearButtonAppearance = appearance16;
            this.ugSysLog.DisplayLayout.Override.FilterOperatorDefaultValue = Infragistics.Win.UltraWinGrid.FilterOperatorDefaultValue.Contains;
            appearance18.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(251)))), ((int)(((byte)(251)))), ((int)(((byte)(251)))));
            appearance18.BackColorAlpha = Infragistics.Win.Alpha.UseAlphaLevel;
            this.ugSysLog.DisplayLayout.Override.FilterRowPromptAppearance = appearance18;
            this.ugSysLog.DisplayLayout.Override.FilterUIType = Infragistics.Win.UltraWinGrid.FilterUIType.FilterRow;
            appearance19.BackColor = System.Drawing.SystemColors.Control;
            appearance19.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance19.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element;
            appearance19.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance19.BorderColor = System.Drawing.SystemColors.Window;
            this.ugSysLog.DisplayLayout.Override.GroupByRowAppearance = appearance19;
            appearance20.BackGradientStyle = Infragistics.Win.GradientStyle.None;
            appearance20.FontData.BoldAsString = "True";
            appearance20.FontData.Name = "Trebuchet MS";
            appearance20.FontData.SizeInPoints = 10F;
            appearance20.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            appearance20.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance19.ImageBackground")));
            appearance20.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Centered;
            appearance20.TextHAlignAsString = "Left";
            appearance20.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent;
            this.ugSysLog.DisplayLayout.Override.HeaderAppearance = appearance20;
            this.ugSysLog.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti;
            this.ugSysLog.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsVista;
            appearance21.BorderColor = System.Drawing.Color.Transparent;
            this.ugSysLog.DisplayLayout.Override.RowAppearance = appearance21;
            appearance24.BackColor = System.Drawing.Color.White;
            this.ugSysLog.DisplayLayout.Override.RowSelectorAppearance = appearance24;
            this.ugSysLog.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
            appearance25.BorderColor = System.Drawing.Color.Transparent;
            appearance25.ForeColor = System.Drawing.Color.Black;
            this.ugSysLog.DisplayLayout.Override.SelectedCellAppearance = appearance25;
            appearance26.BorderColor = System.Drawing.Color.Transparent;
            appearance26.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(21)))), ((int)(((byte)(27)))), ((int)(((byte)(85)))));
            appearance26.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(1, 1, 1, 4);
            appearance26.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
            this.ugSysLog.DisplayLayout.Override.SelectedRowAppearance = appearance26;
            this.ugSysLog.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.ugSysLog.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.ugSysLog.DisplayLayout.Override.SelectTypeGroupByRow = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.ugSysLog.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Extended;
            appearance27.BackColor = System.Drawing.SystemColors.ControlLight;
            this.ugSysLog.DisplayLayout.Override.TemplateAddRowAppearance = appearance27;
            appearance31.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(2, 4, 2, 4);
            appearance31.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
            scrollBarLook2.Appearance = appearance31;
            appearance32.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance26.ImageBackground")));
            appearance32.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(3, 2, 3, 2);
            scrollBarLook2.AppearanceHorizontal = appearance32;
            appearance33.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance27.ImageBackground")));
            appearance33.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(2, 3, 2, 3);
            appearance33.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
            scrollBarLook2.AppearanceVertical = appearance33;
            appearance34.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance82.ImageBackground")));
            appearance34.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 1);
            scrollBarLook2.TrackAppearanceHorizontal = appearance34;
            appearance83.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance83.ImageBackground")));
            appearance83.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(2, 0, 1, 0);
            appearance83.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
            scrollBarLook2.TrackAppearanceVertical = appearance83;
            this.ugSysLog.DisplayLayout.ScrollBarLook = scrollBarLook2;
            this.ugSysLog.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill;
            this.ugSysLog.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            this.ugSysLog.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControlOnLastCell;
            this.ugSysLog.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy;
            this.ugSysLog.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.ugSysLog.Location = new System.Drawing.Point(6, 280);
            this.ugSysLog.Name = "ugSysLog";
            this.ugSysLog.Size = new System.Drawing.Size(289, 113);
            this.ugSysLog.TabIndex = 15;
            this.ugSysLog.Text = "Grid Caption Area";
            this.ugSysLog.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.ugSysLog.Visible = false;
            this.ugSysLog.DoubleClickRow += new Infragistics.Win.UltraWinGrid.DoubleClickRowEventHandler(this.ugSysLog_DoubleClickRow);
            this.ugSysLog.KeyDown += new System.Windows.Forms.KeyEventHandler(this.ugSysLog_KeyDown);
            // 
            // udsSysLog
            // 
            this.udsSysLog.AllowDelete = false;
            ultraDataColumn1.DataType = typeof(System.DateTime);
            this.udsSysLog.Band.Columns.AddRange(new object[] {
            ultraDataColumn1,
            ultraDataColumn2,
            ultraDataColumn3,
            ultraDataColumn4});
            this.udsSysLog.CellDataRequested += new Infragistics.Win.UltraWinDataSource.CellDataRequestedEventHandler(this.udsSysLog_CellDataRequested);
            // 
            // ugFSActivity
            // 
            this.ugFSActivity.DataSource = this.udsDorleMexActivity;
            appearance84.BackColor = System.Drawing.Color.White;
            appearance84.BackColor2 = System.Drawing.Color.FromArgb(((int)(((byte)(221)))), ((int)(((byte)(221)))), ((int)(((byte)(221)))));
            appearance84.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
            appearance84.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(21)))), ((int)(((byte)(27)))), ((int)(((byte)(85)))));
            this.ugFSActivity.DisplayLayout.AddNewBox.Appearance = appearance84;
            this.ugFSActivity.DisplayLayout.AddNewBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.None;
            appearance85.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(21)))), ((int)(((byte)(27)))), ((int)(((byte)(85)))));
            appearance85.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance85.ImageBackground")));
            appearance85.ImageBackgroundAlpha = Infragistics.Win.Alpha.Opaque;
            appearance85.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3);
            appearance85.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
            this.ugFSActivity.DisplayLayout.AddNewBox.ButtonAppearance = appearance85;
            this.ugFSActivity.DisplayLayout.AddNewBox.ButtonConnectorColor = System.Drawing.Color.FromArgb(((int)(((byte)(21)))), ((int)(((byte)(27)))), ((int)(((byte)(85)))));
            this.ugFSActivity.DisplayLayout.AddNewBox.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless;
            appearance86.BackColor = System.Drawing.Color.White;
            this.ugFSActivity.DisplayLayout.Appearance = appearance86;
            this.ugFSActivity.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ExtendLastColumn;
            ultraGridColumn1.FilterClearButtonVisible = Infragistics.Win.DefaultableBoolean.False;
            ultraGridColumn1.FilterOperandStyle = Infragistics.Win.UltraWinGrid.FilterOperandStyle.None;
            ultraGridColumn1.FilterOperatorDefaultValue = Infragistics.Win.UltraWinGrid.FilterOperatorDefaultValue.Equals;
            ultraGridColumn1.FilterOperatorDropDownItems = Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.None;
            ultraGridColumn1.FilterOperatorLocation = Infragistics.Win.UltraWinGrid.FilterOperatorLocation.Hidden;
            ultraGridColumn1.Format = "G";
            ultraGridColumn1.Header.Caption = "Time";
            ultraGridColumn1.Header.VisiblePosition = 0;
            ultraGridColumn1.Width = 154;
            ultraGridColumn2.AllowGroupBy = Infragistics.Win.DefaultableBoolean.False;
            ultraGridColumn2.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None;
            ultraGridColumn2.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            ultraGridColumn2.FilterEvaluationTrigger = Infragistics.Win.UltraWinGrid.FilterEvaluationTrigger.OnEnterKey;
            ultraGridColumn2.FilterOperandStyle = Infragistics.Win.UltraWinGrid.FilterOperandStyle.Edit;
            ultraGridColumn2.FilterOperatorDefaultValue = Infragistics.Win.UltraWinGrid.FilterOperatorDefaultValue.Contains;
            ultraGridColumn2.FilterOperatorDropDownItems = ((Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems)((((((((Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.NotLike | Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.StartsWith) 
            | Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.DoesNotStartWith) 
            | Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.EndsWith) 
            | Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.DoesNotEndWith) 
            | Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.Contains) 
            | Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.DoesNotContain) 
            | Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.Custom)));
            ultraGridColumn2.Header.VisiblePosition = 5;
            ultraGridColumn2.Width = 419;
            ultraGridColumn3.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True;
            ultraGridColumn3.FilterEvaluationTrigger = Infragistics.Win.UltraWinGrid.FilterEvaluationTrigger.OnCellValueChange;
            ultraGridColumn3.Header.VisiblePosition = 1;
            ultraGridColumn3.Width = 156;
            ultraGridColumn4.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True;
            ultraGridColumn4.FilterOperatorDropDownItems = ((Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems)((((((((Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.NotLike | Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.StartsWith) 
            | Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.DoesNotStartWith) 
            | Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.EndsWith) 
            | Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.DoesNotEndWith) 
            | Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.Contains) 
            | Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.DoesNotContain) 
            | Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.Custom)));
            ultraGridColumn4.Header.VisiblePosition = 3;
            ultraGridColumn4.Width = 154;
            ultraGridColumn5.Header.VisiblePosition = 2;
            ultraGridColumn6.Header.VisiblePosition = 6;
            ultraGridColumn6.Hidden = true;
            ultraGridColumn7.Header.Caption = "Drive Type";
            ultraGridColumn7.Header.VisiblePosition = 4;
            ultraGridColumn8.Header.Caption = "Installation";
            ultraGridColumn8.Header.VisiblePosition = 8;
            ultraGridColumn8.Hidden = true;
            ultraGridColumn13.Header.VisiblePosition = 7;
            ultraGridColumn13.Hidden = true;
            ultraGridColumn14.Header.VisiblePosition = 9;
            ultraGridColumn14.Hidden = true;
            ultraGridColumn15.Header.VisiblePosition = 10;
            ultraGridColumn15.Hidden = true;
            ultraGridColumn16.Header.VisiblePosition = 11;
            ultraGridColumn16.Hidden = true;
            ultraGridBand1.Columns.AddRange(new object[] {
            ultraGridColumn1,
            ultraGridColumn2,
            ultraGridColumn3,
            ultraGridColumn4,
            ultraGridColumn5,
            ultraGridColumn6,
            ultraGridColumn7,
            ultraGridColumn8,
            ultraGridColumn13,
            ultraGridColumn14,
            ultraGridColumn15,
            ultraGridColumn16});
            this.ugFSActivity.DisplayLayout.BandsSerializer.Add(ultraGridBand1);
            this.ugFSActivity.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            appearance35.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(21)))), ((int)(((byte)(27)))), ((int)(((byte)(85)))));
            appearance35.FontData.Name = "Trebuchet MS";
            appearance35.FontData.SizeInPoints = 9F;
            appearance35.ForeColor = System.Drawing.Color.White;
            appearance35.TextHAlignAsString = "Right";
            this.ugFSActivity.DisplayLayout.CaptionAppearance = appearance35;
            this.ugFSActivity.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            this.ugFSActivity.DisplayLayout.FixedHeaderOffImage = ((System.Drawing.Image)(resources.GetObject("ugFSActivity.DisplayLayout.FixedHeaderOffImage")));
            this.ugFSActivity.DisplayLayout.FixedHeaderOnImage = ((System.Drawing.Image)(resources.GetObject("ugFSActivity.DisplayLayout.FixedHeaderOnImage")));
            this.ugFSActivity.DisplayLayout.FixedRowOffImage = ((System.Drawing.Image)(resources.GetObject("ugFSActivity.DisplayLayout.FixedRowOffImage")));
            this.ugFSActivity.DisplayLayout.FixedRowOnImage = ((System.Drawing.Image)(resources.GetObject("ugFSActivity.DisplayLayout.FixedRowOnImage")));
            appearance36.FontData.BoldAsString = "True";
            appearance36.FontData.Name = "Trebuchet MS";
            appearance36.FontData.SizeInPoints = 10F;
            appearance36.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(60)))), ((int)(((byte)(127)))), ((int)(((byte)(177)))));
            appearance36.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance88.ImageBackground")));
            appearance36.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 3);
            appearance36.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
            this.ugFSActivity.DisplayLayout.GroupByBox.Appearance = appearance36;
            appearance37.ForeColor = System.Drawing.SystemColors.GrayText;
            this.ugFSActivity.DisplayLayout.GroupByBox.BandLabelAppearance = appearance37;
            this.ugFSActivity.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.ugFSActivity.DisplayLayout.GroupByBox.ButtonBorderStyle = Infragistics.Win.UIElementBorderStyle.None;
            appearance38.BackColor = System.Drawing.SystemColors.ControlLightLight;
            appearance38.BackColor2 = System.Drawing.SystemColors.Control;
            appearance38.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance38.ForeColor = System.Drawing.SystemColors.GrayText;
            this.ugFSActivity.DisplayLayout.GroupByBox.PromptAppearance = appearance38;
            this.ugFSActivity.DisplayLayout.LoadStyle = Infragistics.Win.UltraWinGrid.LoadStyle.PreloadRows;
            this.ugFSActivity.DisplayLayout.MaxColScrollRegions = 1;
            this.ugFSActivity.DisplayLayout.MaxRowScrollRegions = 1;
            appearance39.BackColor = System.Drawing.SystemColors.Window;
            appearance39.ForeColor = System.Drawing.SystemColors.ControlText;
            this.ugFSActivity.DisplayLayout.Override.ActiveCellAppearance = appearance39;
            appearance40.BackColor = System.Drawing.SystemColors.Highlight;
            appearance40.ForeColor = System.Drawing.SystemColors.HighlightText;
            this.ugFSActivity.DisplayLayout.Override.ActiveRowAppearance = appearance40;
            this.ugFSActivity.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No;
            this.ugFSActivity.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False;
            this.ugFSActivity.DisplayLayout.Override.AllowGroupBy = Infragistics.Win.DefaultableBoolean.True;
            this.ugFSActivity.DisplayLayout.Override.AllowMultiCellOperations = Infragistics.Win.UltraWinGrid.AllowMultiCellOperation.CopyWithHeaders;
            this.ugFSActivity.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.False;
            this.ugFSActivity.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.None;
            this.ugFSActivity.DisplayLayout.Override.BorderStyleHeader = Infragistics.Win.UIElementBorderStyle.None;
            this.ugFSActivity.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None;
            this.ugFSActivity.DisplayLayout.Override.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless;
            appearance41.BackColor = System.Drawing.Color.Transparent;
            this.ugFSActivity.DisplayLayout.Override.CardAreaAppearance = appearance41;
            appearance42.BorderColor = System.Drawing.Color.Transparent;
            appearance42.FontData.Name = "Verdana";
            this.ugFSActivity.DisplayLayout.Override.CellAppearance = appearance42;
            appearance43.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(21)))), ((int)(((byte)(27)))), ((int)(((byte)(85)))));
            appearance43.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance95.ImageBackground")));
            appearance43.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3);
            appearance43.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
            this.ugFSActivity.DisplayLayout.Override.CellButtonAppearance = appearance43;
            this.ugFSActivity.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText;
            this.ugFSActivity.DisplayLayout.Override.CellPadding = 0;
            appearance44.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(240)))), ((int)(((byte)(248)))), ((int)(((byte)(251)))));
            this.ugFSActivity.DisplayLayout.Override.FilterCellAppearance = appearance44;
            appearance45.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(21)))), ((int)(((byte)(27)))), ((int)(((byte)(85)))));
            appearance45.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance97.ImageBackground")));
            appearance45.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3);
            this.ugFSActivity.DisplayLayout.Override.FilterClearButtonAppearance = appearance45;
            this.ugFSActivity.DisplayLayout.Override.FilterOperatorDefaultValue = Infragistics.Win.UltraWinGrid.FilterOperatorDefaultValue.Contains;
            appearance46.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(251)))), ((int)(((byte)(251)))), ((int)(((byte)(251)))));
            appearance46.BackColorAlpha = Infragistics.Win.Alpha.UseAlphaLevel;
            this.ugFSActivity.DisplayLayout.Override.FilterRowPromptAppearance = appearance46;
            this.ugFSActivity.DisplayLayout.Override.FilterUIType = Infragistics.Win.UltraWinGrid.FilterUIType.FilterRow;
            appearance47.BackColor = System.Drawing.SystemColors.Control;
            appearance47.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance47.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element;
            appearance47.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance47.BorderColor = System.Drawing.SystemColors.Window;
            this.ugFSActivity.DisplayLayout.Override.GroupByRowAppearance = appearance47;
            appearance48.BackGradientStyle = Infragistics.Win.GradientStyle.None;
            appearance48.FontData.BoldAsString = "True";
            appearance48.FontData.Name = "Trebuchet MS";
            appearance48.FontData.SizeInPoints = 10F;
            appearance48.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            appearance48.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance100.ImageBackground")));
            appearance48.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Centered;
            appearance48.TextHAlignAsString = "Left";
            appearance48.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent;
            this.ugFSActivity.DisplayLayout.Override.HeaderAppearance = appearance48;
            this.ugFSActivity.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti;
            this.ugFSActivity.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsVista;
            appearance49.BorderColor = System.Drawing.Color.Transparent;
            this.ugFSActivity.DisplayLayout.Override.RowAppearance = appearance49;
            appearance50.BackColor = System.Drawing.Color.White;
            this.ugFSActivity.DisplayLayout.Override.RowSelectorAppearance = appearance50;
            this.ugFSActivity.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
            appearance51.BorderColor = System.Drawing.Color.Transparent;
            appearance51.ForeColor = System.Drawing.Color.Black;
            this.ugFSActivity.DisplayLayout.Override.SelectedCellAppearance = appearance51;
            appearance52.BorderColor = System.Drawing.Color.Transparent;
            appearance52.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(21)))), ((int)(((byte)(27)))), ((int)(((byte)(85)))));
            appearance52.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(1, 1, 1, 4);
            appearance52.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
            this.ugFSActivity.DisplayLayout.Override.SelectedRowAppearance = appearance52;
            this.ugFSActivity.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.ugFSActivity.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.ugFSActivity.DisplayLayout.Override.SelectTypeGroupByRow = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.ugFSActivity.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Extended;
            appearance53.BackColor = System.Drawing.SystemColors.ControlLight;
            this.ugFSActivity.DisplayLayout.Override.TemplateAddRowAppearance = appearance53;
            appearance54.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(2, 4, 2, 4);
            appearance54.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
            scrollBarLook1.Appearance = appearance54;
            appearance55.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance107.ImageBackground")));
            appearance55.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(3, 2, 3, 2);
            scrollBarLook1.AppearanceHorizontal = appearance55;
            appearance56.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance108.ImageBackground")));
            appearance56.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(2, 3, 2, 3);
            appearance56.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
            scrollBarLook1.AppearanceVertical = appearance56;
            appearance57.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance109.ImageBackground")));
            appearance57.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 1);
            scrollBarLook1.TrackAppearanceHorizontal = appearance57;
            appearance82.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance110.ImageBackground")));
            appearance82.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(2, 0, 1, 0);
            appearance82.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
            scrollBarLook1.TrackAppearanceVertical = appearance82;
            this.ugFSActivity.DisplayLayout.ScrollBarLook = scrollBarLook1;
            this.ugFSActivity.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill;
            this.ugFSActivity.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            this.ugFSActivity.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControlOnLastCell;
            this.ugFSActivity.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy;
            this.ugFSActivity.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.ugFSActivity.Location = new System.Drawing.Point(6, 40);
            this.ugFSActivity.Name = "ugFSActivity";
            this.ugFSActivity.Size = new System.Drawing.Size(289, 114);
            this.ugFSActivity.TabIndex = 14;
            this.ugFSActivity.Text = "Grid Caption Area";
            this.ugFSActivity.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.ugFSActivity.Visible = false;
            this.ugFSActivity.InitializeRow += new Infragistics.Win.UltraWinGrid.InitializeRowEventHandler(this.ugBSSysLog_InitializeRow);
            this.ugFSActivity.DoubleClickRow += new Infragistics.Win.UltraWinGrid.DoubleClickRowEventHandler(this.ugBSSysLog_DoubleClickRow);
            // 
            // udsUserActivity
            // 
            this.udsUserActivity.AllowDelete = false;
            ultraDataColumn5.DataType = typeof(System.DateTime);
            ultraDataColumn21.DataType = typeof(int);
            this.udsUserActivity.Band.Columns.AddRange(new object[] {
            ultraDataColumn5,
            ultraDataColumn6,
            ultraDataColumn7,
            ultraDataColumn8,
            ultraDataColumn21,
            ultraDataColumn22,
            ultraDataColumn23,
            ultraDataColumn24});
            this.udsUserActivity.CellDataRequested += new Infragistics.Win.UltraWinDataSource.CellDataRequestedEventHandler(this.udsUserActivity_CellDataRequested);
            // 
            // ugUserActivity
            // 
            this.ugUserActivity.DataSource = this.udsUserActivity;
            appearance58.BackColor = System.Drawing.Color.White;
            appearance58.BackColor2 = System.Drawing.Color.FromArgb(((int)(((byte)(221)))), ((int)(((byte)(221)))), ((int)(((byte)(221)))));
            appearance58.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
            appearance58.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(21)))), ((int)(((byte)(27)))), ((int)(((byte)(85)))));
            this.ugUserActivity.DisplayLayout.AddNewBox.Appearance = appearance58;
            this.ugUserActivity.DisplayLayout.AddNewBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.None;
            appearance59.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(21)))), ((int)(((byte)(27)))), ((int)(((byte)(85)))));
            appearance59.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance29.ImageBackground")));
            appearance59.ImageBackgroundAlpha = Infragistics.Win.Alpha.Opaque;
            appearance59.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3);
            appearance59.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
            this.ugUserActivity.DisplayLayout.AddNewBox.ButtonAppearance = appearance59;
            this.ugUserActivity.DisplayLayout.AddNewBox.ButtonConnectorColor = System.Drawing.Color.FromArgb(((int)(((byte)(21)))), ((int)(((byte)(27)))), ((int)(((byte)(85)))));
            this.ugUserActivity.DisplayLayout.AddNewBox.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless;
            appearance60.BackColor = System.Drawing.Color.White;
            this.ugUserActivity.DisplayLayout.Appearance = appearance60;
            this.ugUserActivity.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ExtendLastColumn;
            ultraGridColumn17.FilterClearButtonVisible = Infragistics.Win.DefaultableBoolean.False;
            ultraGridColumn17.FilterOperandStyle = Infragistics.Win.UltraWinGrid.FilterOperandStyle.None;
            ultraGridColumn17.FilterOperatorDefaultValue = Infragistics.Win.UltraWinGrid.FilterOperatorDefaultValue.Equals;
            ultraGridColumn17.FilterOperatorDropDownItems = Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.None;
            ultraGridColumn17.FilterOperatorLocation = Infragistics.Win.UltraWinGrid.FilterOperatorLocation.Hidden;
            ultraGridColumn17.Format = "G";
            ultraGridColumn17.Header.Caption = "Time";
            ultraGridColumn17.Header.VisiblePosition = 0;
            ultraGridColumn17.Width = 146;
            ultraGridColumn18.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True;
            ultraGridColumn18.FilterOperatorDropDownItems = ((Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems)((((((((Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.NotLike | Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.StartsWith) 
            | Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.DoesNotStartWith) 
            | Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.EndsWith) 
            | Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.DoesNotEndWith) 
            | Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.Contains) 
            | Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.DoesNotContain) 
            | Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.Custom)));
            ultraGridColumn18.Header.VisiblePosition = 3;
            ultraGridColumn18.Width = 126;
            ultraGridColumn19.Header.VisiblePosition = 2;
            ultraGridColumn20.Header.VisiblePosition = 4;
            ultraGridColumn21.Header.VisiblePosition = 5;
            ultraGridColumn21.Hidden = true;
            ultraGridColumn22.Header.Caption = "Time active";
            ultraGridColumn22.Header.VisiblePosition = 1;
            ultraGridColumn23.Header.VisiblePosition = 6;
            ultraGridColumn24.Header.VisiblePosition = 7;
            ultraGridColumn24.Hidden = true;
            ultraGridBand2.Columns.AddRange(new object[] {
            ultraGridColumn17,
            ultraGridColumn18,
            ultraGridColumn19,
            ultraGridColumn20,
            ultraGridColumn21,
            ultraGridColumn22,
            ultraGridColumn23,
            ultraGridColumn24});
            this.ugUserActivity.DisplayLayout.BandsSerializer.Add(ultraGridBand2);
            this.ugUserActivity.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            appearance61.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(21)))), ((int)(((byte)(27)))), ((int)(((byte)(85)))));
            appearance61.FontData.Name = "Trebuchet MS";
            appearance61.FontData.SizeInPoints = 9F;
            appearance61.ForeColor = System.Drawing.Color.White;
            appearance61.TextHAlignAsString = "Right";
            this.ugUserActivity.DisplayLayout.CaptionAppearance = appearance61;
            this.ugUserActivity.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            this.ugUserActivity.DisplayLayout.FixedHeaderOffImage = ((System.Drawing.Image)(resources.GetObject("ugUserActivity.DisplayLayout.FixedHeaderOffImage")));
            this.ugUserActivity.DisplayLayout.FixedHeaderOnImage = ((System.Drawing.Image)(resources.GetObject("ugUserActivity.DisplayLayout.FixedHeaderOnImage")));
            this.ugUserActivity.DisplayLayout.FixedRowOffImage = ((System.Drawing.Image)(resources.GetObject("ugUserActivity.DisplayLayout.FixedRowOffImage")));
            this.ugUserActivity.DisplayLayout.FixedRowOnImage = ((System.Drawing.Image)(resources.GetObject("ugUserActivity.DisplayLayout.FixedRowOnImage")));
            appearance62.FontData.BoldAsString = "True";
            appearance62.FontData.Name = "Trebuchet MS";
            appearance62.FontData.SizeInPoints = 10F;
            appearance62.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(60)))), ((int)(((byte)(127)))), ((int)(((byte)(177)))));
            appearance62.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance32.ImageBackground")));
            appearance62.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 3);
            appearance62.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
            this.ugUserActivity.DisplayLayout.GroupByBox.Appearance = appearance62;
            appearance63.ForeColor = System.Drawing.SystemColors.GrayText;
            this.ugUserActivity.DisplayLayout.GroupByBox.BandLabelAppearance = appearance63;
            this.ugUserActivity.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.ugUserActivity.DisplayLayout.GroupByBox.ButtonBorderStyle = Infragistics.Win.UIElementBorderStyle.None;
            appearance64.BackColor = System.Drawing.SystemColors.ControlLightLight;
            appearance64.BackColor2 = System.Drawing.SystemColors.Control;
            appearance64.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance64.ForeColor = System.Drawing.SystemColors.GrayText;
            this.ugUserActivity.DisplayLayout.GroupByBox.PromptAppearance = appearance64;
            this.ugUserActivity.DisplayLayout.LoadStyle = Infragistics.Win.UltraWinGrid.LoadStyle.PreloadRows;
            this.ugUserActivity.DisplayLayout.MaxColScrollRegions = 1;
            this.ugUserActivity.DisplayLayout.MaxRowScrollRegions = 1;
            appearance65.BackColor = System.Drawing.SystemColors.Window;
            appearance65.ForeColor = System.Drawing.SystemColors.ControlText;
            this.ugUserActivity.DisplayLayout.Override.ActiveCellAppearance = appearance65;
            appearance66.BackColor = System.Drawing.SystemColors.Highlight;
            appearance66.ForeColor = System.Drawing.SystemColors.HighlightText;
            this.ugUserActivity.DisplayLayout.Override.ActiveRowAppearance = appearance66;
            this.ugUserActivity.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No;
            this.ugUserActivity.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False;
            this.ugUserActivity.DisplayLayout.Override.AllowGroupBy = Infragistics.Win.DefaultableBoolean.True;
            this.ugUserActivity.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.False;
            this.ugUserActivity.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.None;
            this.ugUserActivity.DisplayLayout.Override.BorderStyleHeader = Infragistics.Win.UIElementBorderStyle.None;
            this.ugUserActivity.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None;
            this.ugUserActivity.DisplayLayout.Override.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless;
            appearance67.BackColor = System.Drawing.Color.Transparent;
            this.ugUserActivity.DisplayLayout.Override.CardAreaAppearance = appearance67;
            appearance68.BorderColor = System.Drawing.Color.Transparent;
            appearance68.FontData.Name = "Verdana";
            this.ugUserActivity.DisplayLayout.Override.CellAppearance = appearance68;
            appearance69.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(21)))), ((int)(((byte)(27)))), ((int)(((byte)(85)))));
            appearance69.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance39.ImageBackground")));
            appearance69.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3);
            appearance69.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
            this.ugUserActivity.DisplayLayout.Override.CellButtonAppearance = appearance69;
            this.ugUserActivity.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText;
            this.ugUserActivity.DisplayLayout.Override.CellPadding = 0;
            appearance70.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(240)))), ((int)(((byte)(248)))), ((int)(((byte)(251)))));
            this.ugUserActivity.DisplayLayout.Override.FilterCellAppearance = appearance70;
            appearance71.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(21)))), ((int)(((byte)(27)))), ((int)(((byte)(85)))));
            appearance71.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance41.ImageBackground")));
            appearance71.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3);
            this.ugUserActivity.DisplayLayout.Override.FilterClearButtonAppearance = appearance71;
            this.ugUserActivity.DisplayLayout.Override.FilterOperatorDefaultValue = Infragistics.Win.UltraWinGrid.FilterOperatorDefaultValue.Contains;
            appearance72.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(251)))), ((int)(((byte)(251)))), ((int)(((byte)(251)))));
            appearance72.BackColorAlpha = Infragistics.Win.Alpha.UseAlphaLevel;
            this.ugUserActivity.DisplayLayout.Override.FilterRowPromptAppearance = appearance72;
            this.ugUserActivity.DisplayLayout.Override.FilterUIType = Infragistics.Win.UltraWinGrid.FilterUIType.FilterRow;
            appearance73.BackColor = System.Drawing.SystemColors.Control;
            appearance73.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance73.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element;
            appearance73.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance73.BorderColor = System.Drawing.SystemColors.Window;
            this.ugUserActivity.DisplayLayout.Override.GroupByRowAppearance = appearance73;
            appearance74.BackGradientStyle = Infragistics.Win.GradientStyle.None;
            appearance74.FontData.BoldAsString = "True";
            appearance74.FontData.Name = "Trebuchet MS";
            appearance74.FontData.SizeInPoints = 10F;
            appearance74.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            appearance74.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance44.ImageBackground")));
            appearance74.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Centered;
            appearance74.TextHAlignAsString = "Left";
            appearance74.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent;
            this.ugUserActivity.DisplayLayout.Override.HeaderAppearance = appearance74;
            this.ugUserActivity.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti;
            this.ugUserActivity.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsVista;
            appearance75.BorderColor = System.Drawing.Color.Transparent;
            this.ugUserActivity.DisplayLayout.Override.RowAppearance = appearance75;
            appearance76.BackColor = System.Drawing.Color.White;
            this.ugUserActivity.DisplayLayout.Override.RowSelectorAppearance = appearance76;
            this.ugUserActivity.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
            appearance77.BorderColor = System.Drawing.Color.Transparent;
            appearance77.ForeColor = System.Drawing.Color.Black;
            this.ugUserActivity.DisplayLayout.Override.SelectedCellAppearance = appearance77;
            appearance78.BorderColor = System.Drawing.Color.Transparent;
            appearance78.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(21)))), ((int)(((byte)(27)))), ((int)(((byte)(85)))));
            appearance78.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(1, 1, 1, 4);
            appearance78.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
            this.ugUserActivity.DisplayLayout.Override.SelectedRowAppearance = appearance78;
            this.ugUserActivity.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.ugUserActivity.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.ugUserActivity.DisplayLayout.Override.SelectTypeGroupByRow = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.ugUserActivity.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Extended;
            appearance79.BackColor = System.Drawing.SystemColors.ControlLight;
            this.ugUserActivity.DisplayLayout.Override.TemplateAddRowAppearance = appearance79;
            appearance80.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(2, 4, 2, 4);
            appearance80.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
            scrollBarLook3.Appearance = appearance80;
            appearance81.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance51.ImageBackground")));
            appearance81.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(3, 2, 3, 2);
            scrollBarLook3.AppearanceHorizontal = appearance81;
            appearance88.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance52.ImageBackground")));
            appearance88.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(2, 3, 2, 3);
            appearance88.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
            scrollBarLook3.AppearanceVertical = appearance88;
            appearance87.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance53.ImageBackground")));
            appearance87.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 1);
            scrollBarLook3.TrackAppearanceHorizontal = appearance87;
            appearance89.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance54.ImageBackground")));
            appearance89.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(2, 0, 1, 0);
            appearance89.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
            scrollBarLook3.TrackAppearanceVertical = appearance89;
            this.ugUserActivity.DisplayLayout.ScrollBarLook = scrollBarLook3;
            this.ugUserActivity.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill;
            this.ugUserActivity.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            this.ugUserActivity.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControlOnLastCell;
            this.ugUserActivity.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy;
            this.ugUserActivity.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.ugUserActivity.Location = new System.Drawing.Point(6, 160);
            this.ugUserActivity.Name = "ugUserActivity";
            this.ugUserActivity.Size = new System.Drawing.Size(289, 114);
            this.ugUserActivity.TabIndex = 16;
            this.ugUserActivity.Text = "Grid Caption Area";
            this.ugUserActivity.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.ugUserActivity.Visible = false;
            this.ugUserActivity.InitializeLayout += new Infragistics.Win.UltraWinGrid.InitializeLayoutEventHandler(this.ugUserActivity_InitializeLayout);
            this.ugUserActivity.DoubleClickRow += new Infragistics.Win.UltraWinGrid.DoubleClickRowEventHandler(this.ugUserActivity_DoubleClickRow);
            // 
            // panel1
            // 
            this.panel1.Controls.Add(this.bnCustomizeView);
            this.panel1.Controls.Add(this.bnPrint);
            this.panel1.Controls.Add(this.bnExportToExcel);
            this.panel1.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel1.Location = new System.Drawing.Point(0, 0);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(679, 25);
            this.panel1.TabIndex = 17;
            // 
            // bnCustomizeView
            // 
            this.bnCustomizeView.Location = new System.Drawing.Point(2, 2);
            this.bnCustomizeView.Name = "bnCustomizeView";
            this.bnCustomizeView.Size = new System.Drawing.Size(104, 21);
            this.bnCustomizeView.TabIndex = 9;
            this.bnCustomizeView.Text = "Customize View";
            this.bnCustomizeView.Click += new System.EventHandler(this.bnCustomizeView_Click);
            // 
            // bnPrint
            // 
            this.bnPrint.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance29.Image = ((object)(resources.GetObject("appearance1.Image")));
            appearance29.ImageHAlign = Infragistics.Win.HAlign.Center;
            appearance29.ImageVAlign = Infragistics.Win.VAlign.Middle;
            this.bnPrint.Appearance = appearance29;
            this.bnPrint.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless;
            this.bnPrint.Location = new System.Drawing.Point(657, 3);
            this.bnPrint.Name = "bnPrint";
            this.bnPrint.ShowFocusRect = false;
            this.bnPrint.ShowOutline = false;
            this.bnPrint.Size = new System.Drawing.Size(19, 18);
            this.bnPrint.TabIndex = 7;
            this.bnPrint.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.bnPrint.Click += new System.EventHandler(this.bnPrint_Click);
            // 
            // bnExportToExcel
            // 
            this.bnExportToExcel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance2.Image = ((object)(resources.GetObject("appearance2.Image")));
            appearance2.ImageHAlign = Infragistics.Win.HAlign.Center;
            appearance2.ImageVAlign = Infragistics.Win.VAlign.Middle;
            this.bnExportToExcel.Appearance = appearance2;
            this.bnExportToExcel.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless;
            this.bnExportToExcel.Location = new System.Drawing.Point(634, 3);
            this.bnExportToExcel.Name = "bnExportToExcel";
            this.bnExportToExcel.ShowFocusRect = false;
            this.bnExportToExcel.ShowOutline = false;
            this.bnExportToExcel.Size = new System.Drawing.Size(19, 18);
            this.bnExportToExcel.TabIndex = 6;
            this.bnExportToExcel.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.bnExportToExcel.Click += new System.EventHandler(this.bnExportToExcel_Click);
            // 
            // pnActivity
            // 
            this.pnActivity.Controls.Add(this.ugFilesureEvents);
            this.pnActivity.Controls.Add(this.ugUserActivity);
            this.pnActivity.Controls.Add(this.ugSysLog);
            this.pnActivity.Controls.Add(this.ugFSActivity);
            this.pnActivity.Controls.Add(this.panel1);
            this.pnActivity.Dock = System.Windows.Forms.DockStyle.Fill;
            this.pnActivity.Location = new System.Drawing.Point(247, 0);
            this.pnActivity.Name = "pnActivity";
            this.pnActivity.Size = new System.Drawing.Size(679, 436);
            this.pnActivity.TabIndex = 18;
            // 
            // ugFilesureEvents
            // 
            this.ugFilesureEvents.DataSource = this.udsFileSureEvents;
            appearance116.BackColor = System.Drawing.Color.White;
            appearance116.BackColor2 = System.Drawing.Color.FromArgb(((int)(((byte)(221)))), ((int)(((byte)(221)))), ((int)(((byte)(221)))));
            appearance116.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
            appearance116.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(21)))), ((int)(((byte)(27)))), ((int)(((byte)(85)))));
            this.ugFilesureEvents.DisplayLayout.AddNewBox.Appearance = appearance116;
            this.ugFilesureEvents.DisplayLayout.AddNewBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.None;
            appearance90.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(21)))), ((int)(((byte)(27)))), ((int)(((byte)(85)))));
            appearance90.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance56.ImageBackground")));
            appearance90.ImageBackgroundAlpha = Infragistics.Win.Alpha.Opaque;
            appearance90.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3);
            appearance90.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
            this.ugFilesureEvents.DisplayLayout.AddNewBox.ButtonAppearance = appearance90;
            this.ugFilesureEvents.DisplayLayout.AddNewBox.ButtonConnectorColor = System.Drawing.Color.FromArgb(((int)(((byte)(21)))), ((int)(((byte)(27)))), ((int)(((byte)(85)))));
            this.ugFilesureEvents.DisplayLayout.AddNewBox.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless;
            appearance91.BackColor = System.Drawing.Color.White;
            this.ugFilesureEvents.DisplayLayout.Appearance = appearance91;
            this.ugFilesureEvents.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ExtendLastColumn;
            ultraGridColumn25.FilterClearButtonVisible = Infragistics.Win.DefaultableBoolean.False;
            ultraGridColumn25.FilterOperandStyle = Infragistics.Win.UltraWinGrid.FilterOperandStyle.None;
            ultraGridColumn25.FilterOperatorDefaultValue = Infragistics.Win.UltraWinGrid.FilterOperatorDefaultValue.Equals;
            ultraGridColumn25.FilterOperatorDropDownItems = Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.None;
            ultraGridColumn25.FilterOperatorLocation = Infragistics.Win.UltraWinGrid.FilterOperatorLocation.Hidden;
            ultraGridColumn25.Format = "G";
            ultraGridColumn25.Header.Caption = "Time";
            ultraGridColumn25.Header.VisiblePosition = 0;
            ultraGridColumn25.Width = 146;
            ultraGridColumn26.Header.VisiblePosition = 1;
            ultraGridColumn27.Header.VisiblePosition = 2;
            ultraGridColumn28.Header.VisiblePosition = 3;
            ultraGridColumn29.Header.VisiblePosition = 4;
            ultraGridBand3.Columns.AddRange(new object[] {
            ultraGridColumn25,
            ultraGridColumn26,
            ultraGridColumn27,
            ultraGridColumn28,
            ultraGridColumn29});
            this.ugFilesureEvents.DisplayLayout.BandsSerializer.Add(ultraGridBand3);
            this.ugFilesureEvents.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            appearance92.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(21)))), ((int)(((byte)(27)))), ((int)(((byte)(85)))));
            appearance92.FontData.Name = "Trebuchet MS";
            appearance92.FontData.SizeInPoints = 9F;
            appearance92.ForeColor = System.Drawing.Color.White;
            appearance92.TextHAlignAsString = "Right";
            this.ugFilesureEvents.DisplayLayout.CaptionAppearance = appearance92;
            this.ugFilesureEvents.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            this.ugFilesureEvents.DisplayLayout.FixedHeaderOffImage = ((System.Drawing.Image)(resources.GetObject("ugFilesureEvents.DisplayLayout.FixedHeaderOffImage")));
            this.ugFilesureEvents.DisplayLayout.FixedHeaderOnImage = ((System.Drawing.Image)(resources.GetObject("ugFilesureEvents.DisplayLayout.FixedHeaderOnImage")));
            this.ugFilesureEvents.DisplayLayout.FixedRowOffImage = ((System.Drawing.Image)(resources.GetObject("ugFilesureEvents.DisplayLayout.FixedRowOffImage")));
            this.ugFilesureEvents.DisplayLayout.FixedRowOnImage = ((System.Drawing.Image)(resources.GetObject("ugFilesureEvents.DisplayLayout.FixedRowOnImage")));
            appearance93.FontData.BoldAsString = "True";
            appearance93.FontData.Name = "Trebuchet MS";
            appearance93.FontData.SizeInPoints = 10F;
            appearance93.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(60)))), ((int)(((byte)(127)))), ((int)(((byte)(177)))));
            appearance93.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance59.ImageBackground")));
            appearance93.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 3);
            appearance93.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
            this.ugFilesureEvents.DisplayLayout.GroupByBox.Appearance = appearance93;
            appearance94.ForeColor = System.Drawing.SystemColors.GrayText;
            this.ugFilesureEvents.DisplayLayout.GroupByBox.BandLabelAppearance = appearance94;
            this.ugFilesureEvents.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.ugFilesureEvents.DisplayLayout.GroupByBox.ButtonBorderStyle = Infragistics.Win.UIElementBorderStyle.None;
            appearance95.BackColor = System.Drawing.SystemColors.ControlLightLight;
            appearance95.BackColor2 = System.Drawing.SystemColors.Control;
            appearance95.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance95.ForeColor = System.Drawing.SystemColors.GrayText;
            this.ugFilesureEvents.DisplayLayout.GroupByBox.PromptAppearance = appearance95;
            this.ugFilesureEvents.DisplayLayout.LoadStyle = Infragistics.Win.UltraWinGrid.LoadStyle.PreloadRows;
            this.ugFilesureEvents.DisplayLayout.MaxColScrollRegions = 1;
            this.ugFilesureEvents.DisplayLayout.MaxRowScrollRegions = 1;
            appearance96.BackColor = System.Drawing.SystemColors.Window;
            appearance96.ForeColor = System.Drawing.SystemColors.ControlText;
            this.ugFilesureEvents.DisplayLayout.Override.ActiveCellAppearance = appearance96;
            appearance97.BackColor = System.Drawing.SystemColors.Highlight;
            appearance97.ForeColor = System.Drawing.SystemColors.HighlightText;
            this.ugFilesureEvents.DisplayLayout.Override.ActiveRowAppearance = appearance97;
            this.ugFilesureEvents.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No;
            this.ugFilesureEvents.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False;
            this.ugFilesureEvents.DisplayLayout.Override.AllowGroupBy = Infragistics.Win.DefaultableBoolean.True;
            this.ugFilesureEvents.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.False;
            this.ugFilesureEvents.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.None;
            this.ugFilesureEvents.DisplayLayout.Override.BorderStyleHeader = Infragistics.Win.UIElementBorderStyle.None;
            this.ugFilesureEvents.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None;
            this.ugFilesureEvents.DisplayLayout.Override.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless;
            appearance98.BackColor = System.Drawing.Color.Transparent;
            this.ugFilesureEvents.DisplayLayout.Override.CardAreaAppearance = appearance98;
            appearance99.BorderColor = System.Drawing.Color.Transparent;
            appearance99.FontData.Name = "Verdana";
            this.ugFilesureEvents.DisplayLayout.Override.CellAppearance = appearance99;
            appearance100.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(21)))), ((int)(((byte)(27)))), ((int)(((byte)(85)))));
            appearance100.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance66.ImageBackground")));
            appearance100.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3);
            appearance100.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
            this.ugFilesureEvents.DisplayLayout.Override.CellButtonAppearance = appearance100;
            this.ugFilesureEvents.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText;
            this.ugFilesureEvents.DisplayLayout.Override.CellPadding = 0;
            appearance101.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(240)))), ((int)(((byte)(248)))), ((int)(((byte)(251)))));
            this.ugFilesureEvents.DisplayLayout.Override.FilterCellAppearance = appearance101;
            appearance102.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(21)))), ((int)(((byte)(27)))), ((int)(((byte)(85)))));
            appearance102.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance68.ImageBackground")));
            appearance102.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3);
            this.ugFilesureEvents.DisplayLayout.Override.FilterClearButtonAppearance = appearance102;
            this.ugFilesureEvents.DisplayLayout.Override.FilterOperatorDefaultValue = Infragistics.Win.UltraWinGrid.FilterOperatorDefaultValue.Contains;
            appearance103.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(251)))), ((int)(((byte)(251)))), ((int)(((byte)(251)))));
            appearance103.BackColorAlpha = Infragistics.Win.Alpha.UseAlphaLevel;
            this.ugFilesureEvents.DisplayLayout.Override.FilterRowPromptAppearance = appearance103;
            this.ugFilesureEvents.DisplayLayout.Override.FilterUIType = Infragistics.Win.UltraWinGrid.FilterUIType.FilterRow;
            appearance104.BackColor = System.Drawing.SystemColors.Control;
            appearance104.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance104.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element;
            appearance104.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance104.BorderColor = System.Drawing.SystemColors.Window;
            this.ugFilesureEvents.DisplayLayout.Override.GroupByRowAppearance = appearance104;
            appearance105.BackGradientStyle = Infragistics.Win.GradientStyle.None;
            appearance105.FontData.BoldAsString = "True";
            appearance105.FontData.Name = "Trebuchet MS";
            appearance105.FontData.SizeInPoints = 10F;
            appearance105.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            appearance105.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance71.ImageBackground")));
            appearance105.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Centered;
            appearance105.TextHAlignAsString = "Left";
            appearance105.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent;
            this.ugFilesureEvents.DisplayLayout.Override.HeaderAppearance = appearance105;
            this.ugFilesureEvents.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti;
            this.ugFilesureEvents.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsVista;
            appearance106.BorderColor = System.Drawing.Color.Transparent;
            this.ugFilesureEvents.DisplayLayout.Override.RowAppearance = appearance106;
            appearance107.BackColor = System.Drawing.Color.White;
            this.ugFilesureEvents.DisplayLayout.Override.RowSelectorAppearance = appearance107;
            this.ugFilesureEvents.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
            appearance108.BorderColor = System.Drawing.Color.Transparent;
            appearance108.ForeColor = System.Drawing.Color.Black;
            this.ugFilesureEvents.DisplayLayout.Override.SelectedCellAppearance = appearance108;
            appearance109.BorderColor = System.Drawing.Color.Transparent;
            appearance109.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(21)))), ((int)(((byte)(27)))), ((int)(((byte)(85)))));
            appearance109.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(1, 1, 1, 4);
            appearance109.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
            this.ugFilesureEvents.DisplayLayout.Override.SelectedRowAppearance = appearance109;
            this.ugFilesureEvents.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.ugFilesureEvents.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.ugFilesureEvents.DisplayLayout.Override.SelectTypeGroupByRow = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.ugFilesureEvents.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Extended;
            appearance110.BackColor = System.Drawing.SystemColors.ControlLight;
            this.ugFilesureEvents.DisplayLayout.Override.TemplateAddRowAppearance = appearance110;
            appearance111.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(2, 4, 2, 4);
            appearance111.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
            scrollBarLook4.Appearance = appearance111;
            appearance112.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance78.ImageBackground")));
            appearance112.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(3, 2, 3, 2);
            scrollBarLook4.AppearanceHorizontal = appearance112;
            appearance113.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance79.ImageBackground")));
            appearance113.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(2, 3, 2, 3);
            appearance113.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
            scrollBarLook4.AppearanceVertical = appearance113;
            appearance114.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance80.ImageBackground")));
            appearance114.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 1);
            scrollBarLook4.TrackAppearanceHorizontal = appearance114;
            appearance115.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance81.ImageBackground")));
            appearance115.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(2, 0, 1, 0);
            appearance115.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
            scrollBarLook4.TrackAppearanceVertical = appearance115;
            this.ugFilesureEvents.DisplayLayout.ScrollBarLook = scrollBarLook4;
            this.ugFilesureEvents.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill;
            this.ugFilesureEvents.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            this.ugFilesureEvents.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControlOnLastCell;
            this.ugFilesureEvents.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy;
            this.ugFilesureEvents.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.ugFilesureEvents.Location = new System.Drawing.Point(301, 40);
            this.ugFilesureEvents.Name = "ugFilesureEvents";
            this.ugFilesureEvents.Size = new System.Drawing.Size(340, 147);
            this.ugFilesureEvents.TabIndex = 18;
            this.ugFilesureEvents.Text = "Grid Caption Area";
            this.ugFilesureEvents.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.ugFilesureEvents.Visible = false;
            this.ugFilesureEvents.DoubleClickRow += new Infragistics.Win.UltraWinGrid.DoubleClickRowEventHandler(this.ugFilesureEvents_DoubleClickRow);
            // 
            // udsFileSureEvents
            // 
            this.udsFileSureEvents.AllowDelete = false;
            ultraDataColumn25.DataType = typeof(System.DateTime);
            this.udsFileSureEvents.Band.Columns.AddRange(new object[] {
            ultraDataColumn25,
            ultraDataColumn26,
            ultraDataColumn27,
            ultraDataColumn28,
            ultraDataColumn29});
            this.udsFileSureEvents.CellDataRequested += new Infragistics.Win.UltraWinDataSource.CellDataRequestedEventHandler(this.udsFileSureEvents_CellDataRequested);
            // 
            // ofdImportView
            // 
            this.ofdImportView.DefaultExt = "emv";
            this.ofdImportView.FileName = "SavedView";
            this.ofdImportView.Filter = "View files|*.emv";
            this.ofdImportView.RestoreDirectory = true;
            this.ofdImportView.Title = "Import View";
            // 
            // sfdExportView
            // 
            this.sfdExportView.DefaultExt = "emv";
            this.sfdExportView.FileName = "SavedView";
            this.sfdExportView.Filter = "View files|*.emv";
            this.sfdExportView.RestoreDirectory = true;
            this.sfdExportView.Title = "Export View";
            // 
            // Form2
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(926, 436);
            this.Controls.Add(this.pnActivity);
            this.Controls.Add(this.ultraSplitter1);
            this.Controls.Add(this.uebGroups);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "Form2";
            this.Text = "DorleMex Enterprise Monitor";
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.Form2_FormClosing);
            this.FormClosed += new System.Windows.Forms.FormClosedEventHandler(this.Form2_FormClosed);
            this.Load += new System.EventHandler(this.Form2_Load);
            ((System.ComponentModel.ISupportInitialize)(this.uebGroups)).EndInit();
            this.cmsExplorerBar.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.udsDorleMexActivity)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ugSysLog)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.udsSysLog)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ugFSActivity)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.udsUserActivity)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ugUserActivity)).EndInit();
            this.panel1.ResumeLayout(false);
            this.pnActivity.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ugFilesureEvents)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.udsFileSureEvents)).EndInit();
            this.ResumeLayout(false);

        }
    }
}
