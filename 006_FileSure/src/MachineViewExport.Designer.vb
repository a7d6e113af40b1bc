Partial Class MachineViewExport
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  	
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance94 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MachineViewExport))
        Dim UltraGridBand3 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("FileDetails", -1)
        Dim UltraGridColumn66 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Time")
        Dim UltraGridColumn74 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Filename")
        Dim UltraGridColumn75 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Operation")
        Dim UltraGridColumn76 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("User")
        Dim UltraGridColumn77 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("OperationNo")
        Dim UltraGridColumn78 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("OperationContext")
        Dim UltraGridBand4 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("OperationContext", -1)
        Dim UltraGridColumn79 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Details")
        Dim UltraGridColumn80 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Program Used")
        Dim UltraGridColumn81 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Computer")
        Dim UltraGridColumn67 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("DriveType", 0)
        Dim Appearance95 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance96 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance97 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraToolTipInfo1 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("Export to Excel", Infragistics.Win.ToolTipImage.[Default], "", Infragistics.Win.DefaultableBoolean.[Default])
        Dim Appearance121 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraToolTipInfo2 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("Quick Print", Infragistics.Win.ToolTipImage.[Default], "", Infragistics.Win.DefaultableBoolean.[Default])
        Dim Appearance122 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraToolTipInfo3 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("Expand All Rows", Infragistics.Win.ToolTipImage.[Default], "", Infragistics.Win.DefaultableBoolean.[Default])
        Dim Appearance67 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance68 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance69 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridBand2 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn1 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Time")
        Dim UltraGridColumn2 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Level")
        Dim UltraGridColumn3 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Details")
        Dim UltraGridColumn8 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Machine", 0)
        Dim Appearance70 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance71 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance72 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance73 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance74 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance75 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance76 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance77 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance78 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance79 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance80 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance81 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance82 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ScrollBarLook2 As Infragistics.Win.UltraWinScrollBar.ScrollBarLook = New Infragistics.Win.UltraWinScrollBar.ScrollBarLook
        Dim Appearance83 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance84 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance85 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance86 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance87 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance61 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance62 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance98 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance99 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance100 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridBand1 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn9 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Time")
        Dim UltraGridColumn10 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Level")
        Dim UltraGridColumn7 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Details")
        Dim Appearance101 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance102 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance103 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance104 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance105 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance106 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance107 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance108 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance109 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance110 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance111 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance112 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance113 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ScrollBarLook1 As Infragistics.Win.UltraWinScrollBar.ScrollBarLook = New Infragistics.Win.UltraWinScrollBar.ScrollBarLook
        Dim Appearance114 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance115 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance116 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance117 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance118 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance90 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance119 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance120 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraDataColumn25 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("MachineName")
        Dim UltraDataColumn26 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("RefreshDate")
        Dim Appearance64 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance65 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance66 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraTab20 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab21 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab22 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab15 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab16 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab17 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraDataColumn3 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("machine")
        Dim UltraDataColumn4 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("indexID")
        Dim UltraDataColumn5 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("eventTime")
        Dim UltraDataColumn6 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("category")
        Dim UltraDataColumn7 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("eventType")
        Dim UltraDataColumn8 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("eventID")
        Dim UltraDataColumn9 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("source")
        Dim UltraDataColumn28 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("username")
        Dim UltraDataColumn29 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("eventText")
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.UltraGroupBox6 = New Infragistics.Win.Misc.UltraGroupBox
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel
        Me.dtpStartTime = New System.Windows.Forms.DateTimePicker
        Me.rbCustomRange = New System.Windows.Forms.RadioButton
        Me.dtpEndDate = New System.Windows.Forms.DateTimePicker
        Me.comboPrevious = New System.Windows.Forms.ComboBox
        Me.dtpEndTime = New System.Windows.Forms.DateTimePicker
        Me.rbPrevious = New System.Windows.Forms.RadioButton
        Me.dtpStartDate = New System.Windows.Forms.DateTimePicker
        Me.UltraGroupBox5 = New Infragistics.Win.Misc.UltraGroupBox
        Me.cbAllComputers = New System.Windows.Forms.CheckBox
        Me.cbLocalComputer = New System.Windows.Forms.CheckBox
        Me.cbRemoteComputer = New System.Windows.Forms.CheckBox
        Me.bnSelectComputers = New Infragistics.Win.Misc.UltraButton
        Me.UltraTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.UltraGroupBox4 = New Infragistics.Win.Misc.UltraGroupBox
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel
        Me.comboProgramFilter = New System.Windows.Forms.ComboBox
        Me.UltraGroupBox3 = New Infragistics.Win.Misc.UltraGroupBox
        Me.ucbShowOpens = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.ucbShowCreations = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.ucbWrite = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.ucbRename = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.ucbRead = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.ucbDelete = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.ucbSetSecurity = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.ucbOpen = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UltraGroupBox2 = New Infragistics.Win.Misc.UltraGroupBox
        Me.uneAlertID = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.lblAlertID = New Infragistics.Win.Misc.UltraLabel
        Me.ucbShowDenied = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.ucbShowSuccessful = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UltraTabPageControl3 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox
        Me.ucbShowFiles = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.umePageSize = New Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit
        Me.ucbShowFolders = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.Label2 = New System.Windows.Forms.Label
        Me.ucbShowCounts = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.ucbShowFullPaths = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UltraGroupBox8 = New Infragistics.Win.Misc.UltraGroupBox
        Me.ucbNetworkDrives = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.ucbRemovableDrives = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.ucbCDDVDDrives = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.ucbFixedDrives = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UltraTabPageControl4 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.uAuditGrid = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.panelEx4 = New DevComponents.DotNetBar.PanelEx
        Me.lblExecutionHistoryDetails = New Infragistics.Win.Misc.UltraLabel
        Me.AuditRecordCount = New Infragistics.Win.Misc.UltraLabel
        Me.bnExportToExcel = New Infragistics.Win.Misc.UltraButton
        Me.bnPrintPreview = New Infragistics.Win.Misc.UltraButton
        Me.bnExpandAll = New Infragistics.Win.Misc.UltraButton
        Me.UltraTabPageControl6 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.ugEventLog = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.PanelEx2 = New DevComponents.DotNetBar.PanelEx
        Me.lblExecutionHistoryDetails3 = New Infragistics.Win.Misc.UltraLabel
        Me.EventLogCount = New Infragistics.Win.Misc.UltraLabel
        Me.bnExportToExcelEventLog = New Infragistics.Win.Misc.UltraButton
        Me.bnPrintEventLog = New Infragistics.Win.Misc.UltraButton
        Me.UltraTabPageControl5 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.ugEvents = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx
        Me.lblExecutionHistoryDetails2 = New Infragistics.Win.Misc.UltraLabel
        Me.EventCount = New Infragistics.Win.Misc.UltraLabel
        Me.bnExportToExcelEvents = New Infragistics.Win.Misc.UltraButton
        Me.bnPrintEvents = New Infragistics.Win.Misc.UltraButton
        Me.UltraButton3 = New Infragistics.Win.Misc.UltraButton
        Me.udsMachines = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.udsEvents = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.bnClose = New Infragistics.Win.Misc.UltraButton
        Me.bnExport = New Infragistics.Win.Misc.UltraButton
        Me.bnApply = New Infragistics.Win.Misc.UltraButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.UltraTabControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.uDataSource = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UltraTabControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.UltraTabSharedControlsPage2 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.uttmTips = New Infragistics.Win.UltraWinToolTip.UltraToolTipManager(Me.components)
        Me.udsEventLogData = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.pdSelectPrinter = New System.Windows.Forms.PrintDialog
        Me.tbPreviousNo = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.UltraTabPageControl1.SuspendLayout()
        CType(Me.UltraGroupBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox6.SuspendLayout()
        CType(Me.UltraGroupBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox5.SuspendLayout()
        Me.UltraTabPageControl2.SuspendLayout()
        CType(Me.UltraGroupBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox4.SuspendLayout()
        CType(Me.UltraGroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox3.SuspendLayout()
        CType(Me.ucbShowOpens, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucbShowCreations, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucbWrite, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucbRename, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucbRead, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucbDelete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucbSetSecurity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucbOpen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox2.SuspendLayout()
        CType(Me.uneAlertID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucbShowDenied, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucbShowSuccessful, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl3.SuspendLayout()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        CType(Me.ucbShowFiles, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucbShowFolders, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucbShowCounts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucbShowFullPaths, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox8.SuspendLayout()
        CType(Me.ucbNetworkDrives, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucbRemovableDrives, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucbCDDVDDrives, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucbFixedDrives, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl4.SuspendLayout()
        CType(Me.uAuditGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelEx4.SuspendLayout()
        Me.UltraTabPageControl6.SuspendLayout()
        CType(Me.ugEventLog, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEx2.SuspendLayout()
        Me.UltraTabPageControl5.SuspendLayout()
        CType(Me.ugEvents, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEx1.SuspendLayout()
        CType(Me.udsMachines, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udsEvents, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.UltraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabControl1.SuspendLayout()
        CType(Me.uDataSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraTabControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabControl2.SuspendLayout()
        CType(Me.udsEventLogData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbPreviousNo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UltraTabPageControl1
        '
        Me.UltraTabPageControl1.Controls.Add(Me.UltraGroupBox6)
        Me.UltraTabPageControl1.Controls.Add(Me.UltraGroupBox5)
        Me.UltraTabPageControl1.Location = New System.Drawing.Point(1, 22)
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        Me.UltraTabPageControl1.Size = New System.Drawing.Size(906, 69)
        '
        'UltraGroupBox6
        '
        Me.UltraGroupBox6.Controls.Add(Me.tbPreviousNo)
        Me.UltraGroupBox6.Controls.Add(Me.UltraLabel3)
        Me.UltraGroupBox6.Controls.Add(Me.UltraLabel2)
        Me.UltraGroupBox6.Controls.Add(Me.dtpStartTime)
        Me.UltraGroupBox6.Controls.Add(Me.rbCustomRange)
        Me.UltraGroupBox6.Controls.Add(Me.dtpEndDate)
        Me.UltraGroupBox6.Controls.Add(Me.comboPrevious)
        Me.UltraGroupBox6.Controls.Add(Me.dtpEndTime)
        Me.UltraGroupBox6.Controls.Add(Me.rbPrevious)
        Me.UltraGroupBox6.Controls.Add(Me.dtpStartDate)
        Me.UltraGroupBox6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraGroupBox6.Location = New System.Drawing.Point(365, 0)
        Me.UltraGroupBox6.Name = "UltraGroupBox6"
        Me.UltraGroupBox6.Size = New System.Drawing.Size(541, 69)
        Me.UltraGroupBox6.TabIndex = 74
        Me.UltraGroupBox6.Text = "Date range"
        '
        'UltraLabel3
        '
        Appearance1.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel3.Appearance = Appearance1
        Me.UltraLabel3.AutoSize = True
        Me.UltraLabel3.Location = New System.Drawing.Point(318, 41)
        Me.UltraLabel3.Name = "UltraLabel3"
        Me.UltraLabel3.Size = New System.Drawing.Size(17, 14)
        Me.UltraLabel3.TabIndex = 25
        Me.UltraLabel3.Text = "To"
        '
        'UltraLabel2
        '
        Appearance2.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel2.Appearance = Appearance2
        Me.UltraLabel2.AutoSize = True
        Me.UltraLabel2.Location = New System.Drawing.Point(304, 19)
        Me.UltraLabel2.Name = "UltraLabel2"
        Me.UltraLabel2.Size = New System.Drawing.Size(31, 14)
        Me.UltraLabel2.TabIndex = 24
        Me.UltraLabel2.Text = "From"
        '
        'dtpStartTime
        '
        Me.dtpStartTime.CausesValidation = False
        Me.dtpStartTime.Checked = False
        Me.dtpStartTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpStartTime.Location = New System.Drawing.Point(434, 16)
        Me.dtpStartTime.Name = "dtpStartTime"
        Me.dtpStartTime.ShowUpDown = True
        Me.dtpStartTime.Size = New System.Drawing.Size(96, 20)
        Me.dtpStartTime.TabIndex = 5
        '
        'rbCustomRange
        '
        Me.rbCustomRange.AutoSize = True
        Me.rbCustomRange.BackColor = System.Drawing.Color.Transparent
        Me.rbCustomRange.Location = New System.Drawing.Point(201, 18)
        Me.rbCustomRange.Name = "rbCustomRange"
        Me.rbCustomRange.Size = New System.Drawing.Size(90, 17)
        Me.rbCustomRange.TabIndex = 3
        Me.rbCustomRange.Text = "Custom range"
        Me.rbCustomRange.UseVisualStyleBackColor = False
        '
        'dtpEndDate
        '
        Me.dtpEndDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpEndDate.Location = New System.Drawing.Point(338, 38)
        Me.dtpEndDate.Name = "dtpEndDate"
        Me.dtpEndDate.Size = New System.Drawing.Size(96, 20)
        Me.dtpEndDate.TabIndex = 6
        '
        'comboPrevious
        '
        Me.comboPrevious.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboPrevious.Items.AddRange(New Object() {"hours", "days", "weeks", "months", "years"})
        Me.comboPrevious.Location = New System.Drawing.Point(100, 38)
        Me.comboPrevious.Name = "comboPrevious"
        Me.comboPrevious.Size = New System.Drawing.Size(75, 21)
        Me.comboPrevious.TabIndex = 2
        '
        'dtpEndTime
        '
        Me.dtpEndTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpEndTime.Location = New System.Drawing.Point(434, 38)
        Me.dtpEndTime.Name = "dtpEndTime"
        Me.dtpEndTime.ShowUpDown = True
        Me.dtpEndTime.Size = New System.Drawing.Size(96, 20)
        Me.dtpEndTime.TabIndex = 7
        '
        'rbPrevious
        '
        Me.rbPrevious.BackColor = System.Drawing.Color.Transparent
        Me.rbPrevious.Location = New System.Drawing.Point(19, 18)
        Me.rbPrevious.Name = "rbPrevious"
        Me.rbPrevious.Size = New System.Drawing.Size(72, 16)
        Me.rbPrevious.TabIndex = 0
        Me.rbPrevious.Text = "Previous"
        Me.rbPrevious.UseVisualStyleBackColor = False
        '
        'dtpStartDate
        '
        Me.dtpStartDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpStartDate.Location = New System.Drawing.Point(338, 16)
        Me.dtpStartDate.Name = "dtpStartDate"
        Me.dtpStartDate.Size = New System.Drawing.Size(96, 20)
        Me.dtpStartDate.TabIndex = 4
        '
        'UltraGroupBox5
        '
        Me.UltraGroupBox5.Controls.Add(Me.cbAllComputers)
        Me.UltraGroupBox5.Controls.Add(Me.cbLocalComputer)
        Me.UltraGroupBox5.Controls.Add(Me.cbRemoteComputer)
        Me.UltraGroupBox5.Controls.Add(Me.bnSelectComputers)
        Me.UltraGroupBox5.Dock = System.Windows.Forms.DockStyle.Left
        Me.UltraGroupBox5.Location = New System.Drawing.Point(0, 0)
        Me.UltraGroupBox5.Name = "UltraGroupBox5"
        Me.UltraGroupBox5.Size = New System.Drawing.Size(365, 69)
        Me.UltraGroupBox5.TabIndex = 73
        Me.UltraGroupBox5.Text = "Log source"
        '
        'cbAllComputers
        '
        Me.cbAllComputers.AutoSize = True
        Me.cbAllComputers.Location = New System.Drawing.Point(269, 19)
        Me.cbAllComputers.Name = "cbAllComputers"
        Me.cbAllComputers.Size = New System.Drawing.Size(89, 17)
        Me.cbAllComputers.TabIndex = 6
        Me.cbAllComputers.Text = "All computers"
        Me.cbAllComputers.UseVisualStyleBackColor = True
        '
        'cbLocalComputer
        '
        Me.cbLocalComputer.AutoSize = True
        Me.cbLocalComputer.Checked = True
        Me.cbLocalComputer.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbLocalComputer.Location = New System.Drawing.Point(11, 19)
        Me.cbLocalComputer.Name = "cbLocalComputer"
        Me.cbLocalComputer.Size = New System.Drawing.Size(99, 17)
        Me.cbLocalComputer.TabIndex = 3
        Me.cbLocalComputer.Text = "Local computer"
        Me.cbLocalComputer.UseVisualStyleBackColor = True
        '
        'cbRemoteComputer
        '
        Me.cbRemoteComputer.AutoSize = True
        Me.cbRemoteComputer.Location = New System.Drawing.Point(11, 43)
        Me.cbRemoteComputer.Name = "cbRemoteComputer"
        Me.cbRemoteComputer.Size = New System.Drawing.Size(115, 17)
        Me.cbRemoteComputer.TabIndex = 4
        Me.cbRemoteComputer.Text = "Remote computers"
        Me.cbRemoteComputer.UseVisualStyleBackColor = True
        '
        'bnSelectComputers
        '
        Me.bnSelectComputers.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007RibbonButton
        Me.bnSelectComputers.Location = New System.Drawing.Point(133, 40)
        Me.bnSelectComputers.Name = "bnSelectComputers"
        Me.bnSelectComputers.Size = New System.Drawing.Size(120, 23)
        Me.bnSelectComputers.TabIndex = 5
        Me.bnSelectComputers.Text = "Select computers"
        '
        'UltraTabPageControl2
        '
        Me.UltraTabPageControl2.Controls.Add(Me.UltraGroupBox4)
        Me.UltraTabPageControl2.Controls.Add(Me.UltraGroupBox3)
        Me.UltraTabPageControl2.Controls.Add(Me.UltraGroupBox2)
        Me.UltraTabPageControl2.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl2.Name = "UltraTabPageControl2"
        Me.UltraTabPageControl2.Size = New System.Drawing.Size(906, 69)
        '
        'UltraGroupBox4
        '
        Me.UltraGroupBox4.Controls.Add(Me.UltraLabel1)
        Me.UltraGroupBox4.Controls.Add(Me.comboProgramFilter)
        Me.UltraGroupBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraGroupBox4.Location = New System.Drawing.Point(629, 0)
        Me.UltraGroupBox4.Name = "UltraGroupBox4"
        Me.UltraGroupBox4.Size = New System.Drawing.Size(277, 69)
        Me.UltraGroupBox4.TabIndex = 75
        Me.UltraGroupBox4.Text = "Program filters"
        '
        'UltraLabel1
        '
        Appearance3.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel1.Appearance = Appearance3
        Me.UltraLabel1.AutoSize = True
        Me.UltraLabel1.Location = New System.Drawing.Point(6, 20)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(92, 14)
        Me.UltraLabel1.TabIndex = 11
        Me.UltraLabel1.Text = "File accessed by:"
        '
        'comboProgramFilter
        '
        Me.comboProgramFilter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboProgramFilter.Location = New System.Drawing.Point(25, 40)
        Me.comboProgramFilter.Name = "comboProgramFilter"
        Me.comboProgramFilter.Size = New System.Drawing.Size(236, 21)
        Me.comboProgramFilter.TabIndex = 10
        '
        'UltraGroupBox3
        '
        Me.UltraGroupBox3.Controls.Add(Me.ucbShowOpens)
        Me.UltraGroupBox3.Controls.Add(Me.ucbShowCreations)
        Me.UltraGroupBox3.Controls.Add(Me.ucbWrite)
        Me.UltraGroupBox3.Controls.Add(Me.ucbRename)
        Me.UltraGroupBox3.Controls.Add(Me.ucbRead)
        Me.UltraGroupBox3.Controls.Add(Me.ucbDelete)
        Me.UltraGroupBox3.Controls.Add(Me.ucbSetSecurity)
        Me.UltraGroupBox3.Controls.Add(Me.ucbOpen)
        Me.UltraGroupBox3.Dock = System.Windows.Forms.DockStyle.Left
        Me.UltraGroupBox3.Location = New System.Drawing.Point(227, 0)
        Me.UltraGroupBox3.Name = "UltraGroupBox3"
        Me.UltraGroupBox3.Size = New System.Drawing.Size(402, 69)
        Me.UltraGroupBox3.TabIndex = 74
        Me.UltraGroupBox3.Text = "Operation filters"
        '
        'ucbShowOpens
        '
        Me.ucbShowOpens.BackColor = System.Drawing.Color.Transparent
        Me.ucbShowOpens.BackColorInternal = System.Drawing.Color.Transparent
        Me.ucbShowOpens.Checked = True
        Me.ucbShowOpens.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ucbShowOpens.Location = New System.Drawing.Point(275, 43)
        Me.ucbShowOpens.Name = "ucbShowOpens"
        Me.ucbShowOpens.Size = New System.Drawing.Size(96, 16)
        Me.ucbShowOpens.TabIndex = 7
        Me.ucbShowOpens.Text = "Show opens"
        '
        'ucbShowCreations
        '
        Me.ucbShowCreations.BackColor = System.Drawing.Color.Transparent
        Me.ucbShowCreations.BackColorInternal = System.Drawing.Color.Transparent
        Me.ucbShowCreations.Checked = True
        Me.ucbShowCreations.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ucbShowCreations.Location = New System.Drawing.Point(275, 21)
        Me.ucbShowCreations.Name = "ucbShowCreations"
        Me.ucbShowCreations.Size = New System.Drawing.Size(111, 14)
        Me.ucbShowCreations.TabIndex = 6
        Me.ucbShowCreations.Text = "Show creations"
        '
        'ucbWrite
        '
        Me.ucbWrite.BackColor = System.Drawing.Color.Transparent
        Me.ucbWrite.BackColorInternal = System.Drawing.Color.Transparent
        Me.ucbWrite.Checked = True
        Me.ucbWrite.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ucbWrite.Location = New System.Drawing.Point(169, 40)
        Me.ucbWrite.Name = "ucbWrite"
        Me.ucbWrite.Size = New System.Drawing.Size(57, 20)
        Me.ucbWrite.TabIndex = 5
        Me.ucbWrite.Text = "Write"
        '
        'ucbRename
        '
        Me.ucbRename.BackColor = System.Drawing.Color.Transparent
        Me.ucbRename.BackColorInternal = System.Drawing.Color.Transparent
        Me.ucbRename.Checked = True
        Me.ucbRename.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ucbRename.Location = New System.Drawing.Point(168, 17)
        Me.ucbRename.Name = "ucbRename"
        Me.ucbRename.Size = New System.Drawing.Size(101, 20)
        Me.ucbRename.TabIndex = 4
        Me.ucbRename.Text = "Rename/Move"
        '
        'ucbRead
        '
        Me.ucbRead.BackColor = System.Drawing.Color.Transparent
        Me.ucbRead.BackColorInternal = System.Drawing.Color.Transparent
        Me.ucbRead.Checked = True
        Me.ucbRead.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ucbRead.Location = New System.Drawing.Point(105, 40)
        Me.ucbRead.Name = "ucbRead"
        Me.ucbRead.Size = New System.Drawing.Size(57, 20)
        Me.ucbRead.TabIndex = 3
        Me.ucbRead.Text = "Read"
        '
        'ucbDelete
        '
        Me.ucbDelete.BackColor = System.Drawing.Color.Transparent
        Me.ucbDelete.BackColorInternal = System.Drawing.Color.Transparent
        Me.ucbDelete.Checked = True
        Me.ucbDelete.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ucbDelete.Location = New System.Drawing.Point(105, 17)
        Me.ucbDelete.Name = "ucbDelete"
        Me.ucbDelete.Size = New System.Drawing.Size(57, 20)
        Me.ucbDelete.TabIndex = 2
        Me.ucbDelete.Text = "Delete"
        '
        'ucbSetSecurity
        '
        Me.ucbSetSecurity.BackColor = System.Drawing.Color.Transparent
        Me.ucbSetSecurity.BackColorInternal = System.Drawing.Color.Transparent
        Me.ucbSetSecurity.Checked = True
        Me.ucbSetSecurity.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ucbSetSecurity.Location = New System.Drawing.Point(7, 40)
        Me.ucbSetSecurity.Name = "ucbSetSecurity"
        Me.ucbSetSecurity.Size = New System.Drawing.Size(88, 20)
        Me.ucbSetSecurity.TabIndex = 1
        Me.ucbSetSecurity.Text = "Set security"
        '
        'ucbOpen
        '
        Me.ucbOpen.BackColor = System.Drawing.Color.Transparent
        Me.ucbOpen.BackColorInternal = System.Drawing.Color.Transparent
        Me.ucbOpen.Checked = True
        Me.ucbOpen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ucbOpen.Location = New System.Drawing.Point(7, 17)
        Me.ucbOpen.Name = "ucbOpen"
        Me.ucbOpen.Size = New System.Drawing.Size(88, 20)
        Me.ucbOpen.TabIndex = 0
        Me.ucbOpen.Text = "Open/Create"
        '
        'UltraGroupBox2
        '
        Me.UltraGroupBox2.Controls.Add(Me.uneAlertID)
        Me.UltraGroupBox2.Controls.Add(Me.lblAlertID)
        Me.UltraGroupBox2.Controls.Add(Me.ucbShowDenied)
        Me.UltraGroupBox2.Controls.Add(Me.ucbShowSuccessful)
        Me.UltraGroupBox2.Dock = System.Windows.Forms.DockStyle.Left
        Me.UltraGroupBox2.Location = New System.Drawing.Point(0, 0)
        Me.UltraGroupBox2.Name = "UltraGroupBox2"
        Me.UltraGroupBox2.Size = New System.Drawing.Size(227, 69)
        Me.UltraGroupBox2.TabIndex = 72
        Me.UltraGroupBox2.Text = "Security filters"
        '
        'uneAlertID
        '
        Me.uneAlertID.Location = New System.Drawing.Point(137, 38)
        Me.uneAlertID.MaskInput = "nnnnnn"
        Me.uneAlertID.Name = "uneAlertID"
        Me.uneAlertID.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.uneAlertID.Size = New System.Drawing.Size(72, 21)
        Me.uneAlertID.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        Me.uneAlertID.TabIndex = 7
        '
        'lblAlertID
        '
        Me.lblAlertID.AutoSize = True
        Me.lblAlertID.Location = New System.Drawing.Point(140, 21)
        Me.lblAlertID.Name = "lblAlertID"
        Me.lblAlertID.Size = New System.Drawing.Size(45, 14)
        Me.lblAlertID.TabIndex = 6
        Me.lblAlertID.Text = "Alert ID:"
        '
        'ucbShowDenied
        '
        Me.ucbShowDenied.BackColor = System.Drawing.Color.Transparent
        Me.ucbShowDenied.BackColorInternal = System.Drawing.Color.Transparent
        Me.ucbShowDenied.Checked = True
        Me.ucbShowDenied.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ucbShowDenied.Location = New System.Drawing.Point(7, 40)
        Me.ucbShowDenied.Name = "ucbShowDenied"
        Me.ucbShowDenied.Size = New System.Drawing.Size(119, 20)
        Me.ucbShowDenied.TabIndex = 1
        Me.ucbShowDenied.Text = "Denied operations"
        '
        'ucbShowSuccessful
        '
        Me.ucbShowSuccessful.BackColor = System.Drawing.Color.Transparent
        Me.ucbShowSuccessful.BackColorInternal = System.Drawing.Color.Transparent
        Me.ucbShowSuccessful.Checked = True
        Me.ucbShowSuccessful.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ucbShowSuccessful.Location = New System.Drawing.Point(7, 17)
        Me.ucbShowSuccessful.Name = "ucbShowSuccessful"
        Me.ucbShowSuccessful.Size = New System.Drawing.Size(119, 20)
        Me.ucbShowSuccessful.TabIndex = 0
        Me.ucbShowSuccessful.Text = "Allowed operations"
        '
        'UltraTabPageControl3
        '
        Me.UltraTabPageControl3.Controls.Add(Me.UltraGroupBox1)
        Me.UltraTabPageControl3.Controls.Add(Me.UltraGroupBox8)
        Me.UltraTabPageControl3.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl3.Name = "UltraTabPageControl3"
        Me.UltraTabPageControl3.Size = New System.Drawing.Size(906, 69)
        '
        'UltraGroupBox1
        '
        Me.UltraGroupBox1.Controls.Add(Me.ucbShowFiles)
        Me.UltraGroupBox1.Controls.Add(Me.umePageSize)
        Me.UltraGroupBox1.Controls.Add(Me.ucbShowFolders)
        Me.UltraGroupBox1.Controls.Add(Me.Label2)
        Me.UltraGroupBox1.Controls.Add(Me.ucbShowCounts)
        Me.UltraGroupBox1.Controls.Add(Me.ucbShowFullPaths)
        Me.UltraGroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraGroupBox1.Location = New System.Drawing.Point(266, 0)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(640, 69)
        Me.UltraGroupBox1.TabIndex = 2
        Me.UltraGroupBox1.Text = "View Options"
        '
        'ucbShowFiles
        '
        Me.ucbShowFiles.BackColor = System.Drawing.Color.Transparent
        Me.ucbShowFiles.BackColorInternal = System.Drawing.Color.Transparent
        Me.ucbShowFiles.Checked = True
        Me.ucbShowFiles.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ucbShowFiles.Location = New System.Drawing.Point(6, 42)
        Me.ucbShowFiles.Name = "ucbShowFiles"
        Me.ucbShowFiles.Size = New System.Drawing.Size(95, 16)
        Me.ucbShowFiles.TabIndex = 2
        Me.ucbShowFiles.Text = "Show Files"
        '
        'umePageSize
        '
        Me.umePageSize.EditAs = Infragistics.Win.UltraWinMaskedEdit.EditAsType.[Integer]
        Me.umePageSize.InputMask = "nnnnnn"
        Me.umePageSize.Location = New System.Drawing.Point(323, 15)
        Me.umePageSize.MaxValue = 99999
        Me.umePageSize.MinValue = 1
        Me.umePageSize.Name = "umePageSize"
        Me.umePageSize.Nullable = False
        Me.umePageSize.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.umePageSize.Size = New System.Drawing.Size(69, 20)
        Me.umePageSize.SpinButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007RibbonButton
        Me.umePageSize.TabIndex = 1
        Me.umePageSize.Text = "5000"
        '
        'ucbShowFolders
        '
        Me.ucbShowFolders.BackColor = System.Drawing.Color.Transparent
        Me.ucbShowFolders.BackColorInternal = System.Drawing.Color.Transparent
        Me.ucbShowFolders.Checked = True
        Me.ucbShowFolders.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ucbShowFolders.Location = New System.Drawing.Point(6, 19)
        Me.ucbShowFolders.Name = "ucbShowFolders"
        Me.ucbShowFolders.Size = New System.Drawing.Size(95, 16)
        Me.ucbShowFolders.TabIndex = 0
        Me.ucbShowFolders.Text = "Show Folders"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label2.Location = New System.Drawing.Point(259, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 13)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Page Size:"
        '
        'ucbShowCounts
        '
        Me.ucbShowCounts.BackColor = System.Drawing.Color.Transparent
        Me.ucbShowCounts.BackColorInternal = System.Drawing.Color.Transparent
        Me.ucbShowCounts.Location = New System.Drawing.Point(116, 38)
        Me.ucbShowCounts.Name = "ucbShowCounts"
        Me.ucbShowCounts.Size = New System.Drawing.Size(312, 20)
        Me.ucbShowCounts.TabIndex = 2
        Me.ucbShowCounts.Text = "Show Record Counts (performance impact on large logs)"
        '
        'ucbShowFullPaths
        '
        Me.ucbShowFullPaths.BackColor = System.Drawing.Color.Transparent
        Me.ucbShowFullPaths.BackColorInternal = System.Drawing.Color.Transparent
        Me.ucbShowFullPaths.Checked = True
        Me.ucbShowFullPaths.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ucbShowFullPaths.Location = New System.Drawing.Point(116, 17)
        Me.ucbShowFullPaths.Name = "ucbShowFullPaths"
        Me.ucbShowFullPaths.Size = New System.Drawing.Size(137, 16)
        Me.ucbShowFullPaths.TabIndex = 0
        Me.ucbShowFullPaths.Text = "Show Full File Path"
        '
        'UltraGroupBox8
        '
        Me.UltraGroupBox8.Controls.Add(Me.ucbNetworkDrives)
        Me.UltraGroupBox8.Controls.Add(Me.ucbRemovableDrives)
        Me.UltraGroupBox8.Controls.Add(Me.ucbCDDVDDrives)
        Me.UltraGroupBox8.Controls.Add(Me.ucbFixedDrives)
        Me.UltraGroupBox8.Dock = System.Windows.Forms.DockStyle.Left
        Me.UltraGroupBox8.Location = New System.Drawing.Point(0, 0)
        Me.UltraGroupBox8.Name = "UltraGroupBox8"
        Me.UltraGroupBox8.Size = New System.Drawing.Size(266, 69)
        Me.UltraGroupBox8.TabIndex = 1
        Me.UltraGroupBox8.Text = "Drive Type Filters"
        '
        'ucbNetworkDrives
        '
        Me.ucbNetworkDrives.BackColor = System.Drawing.Color.Transparent
        Me.ucbNetworkDrives.BackColorInternal = System.Drawing.Color.Transparent
        Me.ucbNetworkDrives.Checked = True
        Me.ucbNetworkDrives.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ucbNetworkDrives.Location = New System.Drawing.Point(113, 40)
        Me.ucbNetworkDrives.Name = "ucbNetworkDrives"
        Me.ucbNetworkDrives.Size = New System.Drawing.Size(121, 16)
        Me.ucbNetworkDrives.TabIndex = 3
        Me.ucbNetworkDrives.Text = "Network Drives"
        '
        'ucbRemovableDrives
        '
        Me.ucbRemovableDrives.BackColor = System.Drawing.Color.Transparent
        Me.ucbRemovableDrives.BackColorInternal = System.Drawing.Color.Transparent
        Me.ucbRemovableDrives.Checked = True
        Me.ucbRemovableDrives.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ucbRemovableDrives.Location = New System.Drawing.Point(113, 17)
        Me.ucbRemovableDrives.Name = "ucbRemovableDrives"
        Me.ucbRemovableDrives.Size = New System.Drawing.Size(121, 16)
        Me.ucbRemovableDrives.TabIndex = 1
        Me.ucbRemovableDrives.Text = "Removable Drives"
        '
        'ucbCDDVDDrives
        '
        Me.ucbCDDVDDrives.BackColor = System.Drawing.Color.Transparent
        Me.ucbCDDVDDrives.BackColorInternal = System.Drawing.Color.Transparent
        Me.ucbCDDVDDrives.Checked = True
        Me.ucbCDDVDDrives.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ucbCDDVDDrives.Location = New System.Drawing.Point(6, 40)
        Me.ucbCDDVDDrives.Name = "ucbCDDVDDrives"
        Me.ucbCDDVDDrives.Size = New System.Drawing.Size(121, 16)
        Me.ucbCDDVDDrives.TabIndex = 2
        Me.ucbCDDVDDrives.Text = "CD/DVD Drives"
        '
        'ucbFixedDrives
        '
        Me.ucbFixedDrives.BackColor = System.Drawing.Color.Transparent
        Me.ucbFixedDrives.BackColorInternal = System.Drawing.Color.Transparent
        Me.ucbFixedDrives.Checked = True
        Me.ucbFixedDrives.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ucbFixedDrives.Location = New System.Drawing.Point(6, 17)
        Me.ucbFixedDrives.Name = "ucbFixedDrives"
        Me.ucbFixedDrives.Size = New System.Drawing.Size(121, 16)
        Me.ucbFixedDrives.TabIndex = 0
        Me.ucbFixedDrives.Text = "Fixed Drives"
        '
        'UltraTabPageControl4
        '
        Me.UltraTabPageControl4.Controls.Add(Me.uAuditGrid)
        Me.UltraTabPageControl4.Controls.Add(Me.panelEx4)
        Me.UltraTabPageControl4.Location = New System.Drawing.Point(1, 22)
        Me.UltraTabPageControl4.Name = "UltraTabPageControl4"
        Me.UltraTabPageControl4.Size = New System.Drawing.Size(1030, 467)
        '
        'uAuditGrid
        '
        Appearance94.BackColor = System.Drawing.SystemColors.Window
        Appearance94.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Appearance94.ImageBackground = CType(resources.GetObject("Appearance94.ImageBackground"), System.Drawing.Image)
        Appearance94.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 3, 2, 3)
        Appearance94.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.uAuditGrid.DisplayLayout.Appearance = Appearance94
        Me.uAuditGrid.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ExtendLastColumn
        UltraGridColumn66.AllowGroupBy = Infragistics.Win.DefaultableBoolean.[False]
        UltraGridColumn66.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[False]
        UltraGridColumn66.CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled
        UltraGridColumn66.FilterClearButtonVisible = Infragistics.Win.DefaultableBoolean.[False]
        UltraGridColumn66.FilterOperandStyle = Infragistics.Win.UltraWinGrid.FilterOperandStyle.Disabled
        UltraGridColumn66.FilterOperatorDefaultValue = Infragistics.Win.UltraWinGrid.FilterOperatorDefaultValue.Equals
        UltraGridColumn66.FilterOperatorDropDownItems = Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.[Default]
        UltraGridColumn66.FilterOperatorLocation = Infragistics.Win.UltraWinGrid.FilterOperatorLocation.WithOperand
        UltraGridColumn66.Format = "G"
        UltraGridColumn66.Header.VisiblePosition = 0
        UltraGridColumn66.Width = 146
        UltraGridColumn74.AllowGroupBy = Infragistics.Win.DefaultableBoolean.[False]
        UltraGridColumn74.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
        UltraGridColumn74.CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled
        UltraGridColumn74.FilterEvaluationTrigger = Infragistics.Win.UltraWinGrid.FilterEvaluationTrigger.OnEnterKey
        UltraGridColumn74.FilterOperandStyle = Infragistics.Win.UltraWinGrid.FilterOperandStyle.Edit
        UltraGridColumn74.FilterOperatorDefaultValue = Infragistics.Win.UltraWinGrid.FilterOperatorDefaultValue.Contains
        UltraGridColumn74.FilterOperatorDropDownItems = CType((((((((Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.Match Or Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.DoesNotMatch) _
                    Or Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.StartsWith) _
                    Or Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.DoesNotStartWith) _
                    Or Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.EndsWith) _
                    Or Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.DoesNotEndWith) _
                    Or Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.Contains) _
                    Or Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.DoesNotContain), Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems)
        UltraGridColumn74.Header.Caption = "File"
        UltraGridColumn74.Header.VisiblePosition = 1
        UltraGridColumn74.Width = 419
        UltraGridColumn75.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[True]
        UltraGridColumn75.FilterEvaluationTrigger = Infragistics.Win.UltraWinGrid.FilterEvaluationTrigger.OnCellValueChange
        UltraGridColumn75.FilterOperandStyle = Infragistics.Win.UltraWinGrid.FilterOperandStyle.Disabled
        UltraGridColumn75.FilterOperatorDefaultValue = Infragistics.Win.UltraWinGrid.FilterOperatorDefaultValue.Equals
        UltraGridColumn75.FilterOperatorDropDownItems = CType((Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.Equals Or Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.NotEquals), Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems)
        UltraGridColumn75.FilterOperatorLocation = Infragistics.Win.UltraWinGrid.FilterOperatorLocation.WithOperand
        UltraGridColumn75.Header.VisiblePosition = 2
        UltraGridColumn75.Width = 156
        UltraGridColumn76.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[True]
        UltraGridColumn76.FilterOperatorDropDownItems = CType((((((((Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.Match Or Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.DoesNotMatch) _
                    Or Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.StartsWith) _
                    Or Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.DoesNotStartWith) _
                    Or Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.EndsWith) _
                    Or Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.DoesNotEndWith) _
                    Or Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.Contains) _
                    Or Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.DoesNotContain), Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems)
        UltraGridColumn76.Header.VisiblePosition = 3
        UltraGridColumn76.Width = 198
        UltraGridColumn77.Header.VisiblePosition = 5
        UltraGridColumn77.Hidden = True
        UltraGridColumn78.FilterClearButtonVisible = Infragistics.Win.DefaultableBoolean.[False]
        UltraGridColumn78.Header.VisiblePosition = 4
        UltraGridBand3.Columns.AddRange(New Object() {UltraGridColumn66, UltraGridColumn74, UltraGridColumn75, UltraGridColumn76, UltraGridColumn77, UltraGridColumn78})
        UltraGridBand3.Override.FilterEvaluationTrigger = Infragistics.Win.UltraWinGrid.FilterEvaluationTrigger.OnEnterKey
        UltraGridBand3.Override.FilterOperandStyle = Infragistics.Win.UltraWinGrid.FilterOperandStyle.Edit
        UltraGridBand3.Override.FilterOperatorDefaultValue = Infragistics.Win.UltraWinGrid.FilterOperatorDefaultValue.Contains
        UltraGridBand3.Override.FilterUIType = Infragistics.Win.UltraWinGrid.FilterUIType.HeaderIcons
        UltraGridColumn79.FilterClearButtonVisible = Infragistics.Win.DefaultableBoolean.[False]
        UltraGridColumn79.FilterOperandStyle = Infragistics.Win.UltraWinGrid.FilterOperandStyle.Disabled
        UltraGridColumn79.FilterOperatorLocation = Infragistics.Win.UltraWinGrid.FilterOperatorLocation.WithOperand
        UltraGridColumn79.Header.VisiblePosition = 0
        UltraGridColumn79.Width = 146
        UltraGridColumn80.FilterOperatorLocation = Infragistics.Win.UltraWinGrid.FilterOperatorLocation.WithOperand
        UltraGridColumn80.Header.Caption = "Program  Used"
        UltraGridColumn80.Header.VisiblePosition = 1
        UltraGridColumn80.Width = 419
        UltraGridColumn81.FilterClearButtonVisible = Infragistics.Win.DefaultableBoolean.[False]
        UltraGridColumn81.FilterOperandStyle = Infragistics.Win.UltraWinGrid.FilterOperandStyle.Disabled
        UltraGridColumn81.FilterOperatorDropDownItems = Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.[Default]
        UltraGridColumn81.FilterOperatorLocation = Infragistics.Win.UltraWinGrid.FilterOperatorLocation.WithOperand
        UltraGridColumn81.Header.Caption = "Machine"
        UltraGridColumn81.Header.VisiblePosition = 2
        UltraGridColumn67.Header.Caption = "Drive Type"
        UltraGridColumn67.Header.VisiblePosition = 3
        UltraGridBand4.Columns.AddRange(New Object() {UltraGridColumn79, UltraGridColumn80, UltraGridColumn81, UltraGridColumn67})
        UltraGridBand4.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[False]
        Me.uAuditGrid.DisplayLayout.BandsSerializer.Add(UltraGridBand3)
        Me.uAuditGrid.DisplayLayout.BandsSerializer.Add(UltraGridBand4)
        Me.uAuditGrid.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.uAuditGrid.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance95.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance95.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance95.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance95.BorderColor = System.Drawing.SystemColors.Window
        Appearance95.ImageBackground = CType(resources.GetObject("Appearance95.ImageBackground"), System.Drawing.Image)
        Appearance95.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 1)
        Me.uAuditGrid.DisplayLayout.GroupByBox.Appearance = Appearance95
        Appearance96.ForeColor = System.Drawing.SystemColors.GrayText
        Appearance96.ImageBackground = CType(resources.GetObject("Appearance96.ImageBackground"), System.Drawing.Image)
        Appearance96.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 0, 1, 0)
        Appearance96.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.uAuditGrid.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance96
        Me.uAuditGrid.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance4.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance4.BackColor2 = System.Drawing.SystemColors.Control
        Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance4.ForeColor = System.Drawing.SystemColors.GrayText
        Me.uAuditGrid.DisplayLayout.GroupByBox.PromptAppearance = Appearance4
        Me.uAuditGrid.DisplayLayout.LoadStyle = Infragistics.Win.UltraWinGrid.LoadStyle.LoadOnDemand
        Me.uAuditGrid.DisplayLayout.MaxColScrollRegions = 1
        Me.uAuditGrid.DisplayLayout.MaxRowScrollRegions = 1
        Appearance5.BackColor = System.Drawing.SystemColors.Window
        Appearance5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.uAuditGrid.DisplayLayout.Override.ActiveCellAppearance = Appearance5
        Appearance6.BackColor = System.Drawing.SystemColors.Highlight
        Appearance6.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.uAuditGrid.DisplayLayout.Override.ActiveRowAppearance = Appearance6
        Me.uAuditGrid.DisplayLayout.Override.AllowMultiCellOperations = CType((Infragistics.Win.UltraWinGrid.AllowMultiCellOperation.Copy Or Infragistics.Win.UltraWinGrid.AllowMultiCellOperation.CopyWithHeaders), Infragistics.Win.UltraWinGrid.AllowMultiCellOperation)
        Me.uAuditGrid.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        Me.uAuditGrid.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.uAuditGrid.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance7.BackColor = System.Drawing.SystemColors.Window
        Me.uAuditGrid.DisplayLayout.Override.CardAreaAppearance = Appearance7
        Appearance8.BorderColor = System.Drawing.Color.Silver
        Appearance8.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.uAuditGrid.DisplayLayout.Override.CellAppearance = Appearance8
        Me.uAuditGrid.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.uAuditGrid.DisplayLayout.Override.CellPadding = 0
        Me.uAuditGrid.DisplayLayout.Override.ExpansionIndicator = Infragistics.Win.UltraWinGrid.ShowExpansionIndicator.Always
        Me.uAuditGrid.DisplayLayout.Override.FixedRowsLimit = 0
        Appearance9.BackColor = System.Drawing.SystemColors.Control
        Appearance9.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance9.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance9.BorderColor = System.Drawing.SystemColors.Window
        Me.uAuditGrid.DisplayLayout.Override.GroupByRowAppearance = Appearance9
        Me.uAuditGrid.DisplayLayout.Override.GroupBySummaryDisplayStyle = Infragistics.Win.UltraWinGrid.GroupBySummaryDisplayStyle.SummaryCells
        Appearance10.TextHAlignAsString = "Left"
        Me.uAuditGrid.DisplayLayout.Override.HeaderAppearance = Appearance10
        Me.uAuditGrid.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.[Select]
        Me.uAuditGrid.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance11.BackColor = System.Drawing.SystemColors.Window
        Appearance11.BorderColor = System.Drawing.Color.Silver
        Me.uAuditGrid.DisplayLayout.Override.RowAppearance = Appearance11
        Me.uAuditGrid.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.uAuditGrid.DisplayLayout.Override.SummaryDisplayArea = Infragistics.Win.UltraWinGrid.SummaryDisplayAreas.[Default]
        Appearance12.BackColor = System.Drawing.SystemColors.ControlLight
        Me.uAuditGrid.DisplayLayout.Override.TemplateAddRowAppearance = Appearance12
        Me.uAuditGrid.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.uAuditGrid.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.uAuditGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.uAuditGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uAuditGrid.Location = New System.Drawing.Point(0, 23)
        Me.uAuditGrid.Name = "uAuditGrid"
        Me.uAuditGrid.Size = New System.Drawing.Size(1030, 444)
        Me.uAuditGrid.TabIndex = 72
        '
        'panelEx4
        '
        Me.panelEx4.CanvasColor = System.Drawing.SystemColors.Control
        Me.panelEx4.Controls.Add(Me.lblExecutionHistoryDetails)
        Me.panelEx4.Controls.Add(Me.AuditRecordCount)
        Me.panelEx4.Controls.Add(Me.bnExportToExcel)
        Me.panelEx4.Controls.Add(Me.bnPrintPreview)
        Me.panelEx4.Controls.Add(Me.bnExpandAll)
        Me.panelEx4.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelEx4.Location = New System.Drawing.Point(0, 0)
        Me.panelEx4.Name = "panelEx4"
        Me.panelEx4.Size = New System.Drawing.Size(1030, 23)
        Me.panelEx4.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.panelEx4.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.panelEx4.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.panelEx4.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.panelEx4.Style.GradientAngle = 90
        Me.panelEx4.TabIndex = 69
        '
        'lblExecutionHistoryDetails
        '
        Me.lblExecutionHistoryDetails.AutoSize = True
        Me.lblExecutionHistoryDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblExecutionHistoryDetails.Location = New System.Drawing.Point(4, 5)
        Me.lblExecutionHistoryDetails.Name = "lblExecutionHistoryDetails"
        Me.lblExecutionHistoryDetails.Size = New System.Drawing.Size(65, 14)
        Me.lblExecutionHistoryDetails.TabIndex = 8
        Me.lblExecutionHistoryDetails.Text = "UltraLabel5"
        '
        'AuditRecordCount
        '
        Me.AuditRecordCount.AutoSize = True
        Me.AuditRecordCount.Location = New System.Drawing.Point(848, 5)
        Me.AuditRecordCount.Name = "AuditRecordCount"
        Me.AuditRecordCount.Size = New System.Drawing.Size(51, 14)
        Me.AuditRecordCount.TabIndex = 7
        Me.AuditRecordCount.Text = "0 records"
        '
        'bnExportToExcel
        '
        Me.bnExportToExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance97.BorderColor = System.Drawing.Color.Transparent
        Appearance97.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance97.Image = CType(resources.GetObject("Appearance97.Image"), Object)
        Appearance97.ImageBackground = CType(resources.GetObject("Appearance97.ImageBackground"), System.Drawing.Image)
        Appearance97.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(1, 1, 1, 4)
        Appearance97.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Appearance97.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance97.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.bnExportToExcel.Appearance = Appearance97
        Me.bnExportToExcel.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Me.bnExportToExcel.Location = New System.Drawing.Point(974, 3)
        Me.bnExportToExcel.Name = "bnExportToExcel"
        Me.bnExportToExcel.ShowFocusRect = False
        Me.bnExportToExcel.ShowOutline = False
        Me.bnExportToExcel.Size = New System.Drawing.Size(19, 18)
        Me.bnExportToExcel.TabIndex = 6
        UltraToolTipInfo1.ToolTipText = "Export to Excel"
        Me.uttmTips.SetUltraToolTip(Me.bnExportToExcel, UltraToolTipInfo1)
        Me.bnExportToExcel.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bnPrintPreview
        '
        Me.bnPrintPreview.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance121.Image = CType(resources.GetObject("Appearance121.Image"), Object)
        Appearance121.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 4, 2, 4)
        Appearance121.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Appearance121.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance121.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.bnPrintPreview.Appearance = Appearance121
        Me.bnPrintPreview.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Me.bnPrintPreview.Location = New System.Drawing.Point(997, 3)
        Me.bnPrintPreview.Name = "bnPrintPreview"
        Me.bnPrintPreview.ShowFocusRect = False
        Me.bnPrintPreview.ShowOutline = False
        Me.bnPrintPreview.Size = New System.Drawing.Size(19, 18)
        Me.bnPrintPreview.TabIndex = 5
        UltraToolTipInfo2.ToolTipText = "Quick Print"
        Me.uttmTips.SetUltraToolTip(Me.bnPrintPreview, UltraToolTipInfo2)
        Me.bnPrintPreview.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bnExpandAll
        '
        Me.bnExpandAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance122.Image = CType(resources.GetObject("Appearance122.Image"), Object)
        Appearance122.ImageBackground = CType(resources.GetObject("Appearance122.ImageBackground"), System.Drawing.Image)
        Appearance122.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(3, 2, 3, 2)
        Appearance122.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance122.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.bnExpandAll.Appearance = Appearance122
        Me.bnExpandAll.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Me.bnExpandAll.Location = New System.Drawing.Point(949, 3)
        Me.bnExpandAll.Name = "bnExpandAll"
        Me.bnExpandAll.ShowFocusRect = False
        Me.bnExpandAll.ShowOutline = False
        Me.bnExpandAll.Size = New System.Drawing.Size(19, 18)
        Me.bnExpandAll.TabIndex = 4
        UltraToolTipInfo3.ToolTipText = "Expand All Rows"
        Me.uttmTips.SetUltraToolTip(Me.bnExpandAll, UltraToolTipInfo3)
        Me.bnExpandAll.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        Me.bnExpandAll.Visible = False
        '
        'UltraTabPageControl6
        '
        Me.UltraTabPageControl6.Controls.Add(Me.ugEventLog)
        Me.UltraTabPageControl6.Controls.Add(Me.PanelEx2)
        Me.UltraTabPageControl6.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl6.Name = "UltraTabPageControl6"
        Me.UltraTabPageControl6.Size = New System.Drawing.Size(1030, 467)
        '
        'ugEventLog
        '
        Appearance67.BackColor = System.Drawing.Color.White
        Appearance67.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
        Appearance67.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance67.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.ugEventLog.DisplayLayout.AddNewBox.Appearance = Appearance67
        Me.ugEventLog.DisplayLayout.AddNewBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Appearance68.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance68.ImageBackground = CType(resources.GetObject("Appearance68.ImageBackground"), System.Drawing.Image)
        Appearance68.ImageBackgroundAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        Appearance68.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Appearance68.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.ugEventLog.DisplayLayout.AddNewBox.ButtonAppearance = Appearance68
        Me.ugEventLog.DisplayLayout.AddNewBox.ButtonConnectorColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.ugEventLog.DisplayLayout.AddNewBox.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsXPCommandButton
        Appearance69.BackColor = System.Drawing.Color.White
        Me.ugEventLog.DisplayLayout.Appearance = Appearance69
        Me.ugEventLog.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ExtendLastColumn
        UltraGridColumn1.Format = "g"
        UltraGridColumn1.Header.VisiblePosition = 1
        UltraGridColumn1.Width = 140
        UltraGridColumn2.Header.VisiblePosition = 2
        UltraGridColumn3.Header.VisiblePosition = 3
        UltraGridColumn8.Header.VisiblePosition = 0
        UltraGridBand2.Columns.AddRange(New Object() {UltraGridColumn1, UltraGridColumn2, UltraGridColumn3, UltraGridColumn8})
        Me.ugEventLog.DisplayLayout.BandsSerializer.Add(UltraGridBand2)
        Appearance70.BackColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance70.FontData.Name = "Trebuchet MS"
        Appearance70.FontData.SizeInPoints = 9.0!
        Appearance70.ForeColor = System.Drawing.Color.White
        Appearance70.TextHAlignAsString = "Right"
        Me.ugEventLog.DisplayLayout.CaptionAppearance = Appearance70
        Me.ugEventLog.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugEventLog.DisplayLayout.FixedHeaderOffImage = CType(resources.GetObject("ugEventLog.DisplayLayout.FixedHeaderOffImage"), System.Drawing.Image)
        Me.ugEventLog.DisplayLayout.FixedHeaderOnImage = CType(resources.GetObject("ugEventLog.DisplayLayout.FixedHeaderOnImage"), System.Drawing.Image)
        Me.ugEventLog.DisplayLayout.FixedRowOffImage = CType(resources.GetObject("ugEventLog.DisplayLayout.FixedRowOffImage"), System.Drawing.Image)
        Me.ugEventLog.DisplayLayout.FixedRowOnImage = CType(resources.GetObject("ugEventLog.DisplayLayout.FixedRowOnImage"), System.Drawing.Image)
        Appearance71.FontData.BoldAsString = "True"
        Appearance71.FontData.Name = "Trebuchet MS"
        Appearance71.FontData.SizeInPoints = 10.0!
        Appearance71.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(177, Byte), Integer))
        Appearance71.ImageBackground = CType(resources.GetObject("Appearance71.ImageBackground"), System.Drawing.Image)
        Appearance71.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 3)
        Appearance71.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.ugEventLog.DisplayLayout.GroupByBox.Appearance = Appearance71
        Me.ugEventLog.DisplayLayout.GroupByBox.ButtonBorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.ugEventLog.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes
        Me.ugEventLog.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugEventLog.DisplayLayout.Override.AllowMultiCellOperations = Infragistics.Win.UltraWinGrid.AllowMultiCellOperation.CopyWithHeaders
        Me.ugEventLog.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugEventLog.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.None
        Me.ugEventLog.DisplayLayout.Override.BorderStyleHeader = Infragistics.Win.UIElementBorderStyle.None
        Me.ugEventLog.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None
        Me.ugEventLog.DisplayLayout.Override.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsXPCommandButton
        Appearance72.BackColor = System.Drawing.Color.Transparent
        Me.ugEventLog.DisplayLayout.Override.CardAreaAppearance = Appearance72
        Appearance73.BorderColor = System.Drawing.Color.Transparent
        Appearance73.FontData.Name = "Verdana"
        Me.ugEventLog.DisplayLayout.Override.CellAppearance = Appearance73
        Appearance74.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance74.ImageBackground = CType(resources.GetObject("Appearance74.ImageBackground"), System.Drawing.Image)
        Appearance74.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Appearance74.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.ugEventLog.DisplayLayout.Override.CellButtonAppearance = Appearance74
        Me.ugEventLog.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.ugEventLog.DisplayLayout.Override.ColumnAutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.AllRowsInBand
        Appearance75.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.ugEventLog.DisplayLayout.Override.FilterCellAppearance = Appearance75
        Appearance76.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance76.ImageBackground = CType(resources.GetObject("Appearance76.ImageBackground"), System.Drawing.Image)
        Appearance76.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Me.ugEventLog.DisplayLayout.Override.FilterClearButtonAppearance = Appearance76
        Appearance77.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer))
        Appearance77.BackColorAlpha = Infragistics.Win.Alpha.Opaque
        Me.ugEventLog.DisplayLayout.Override.FilterRowPromptAppearance = Appearance77
        Appearance78.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Appearance78.FontData.BoldAsString = "True"
        Appearance78.FontData.Name = "Trebuchet MS"
        Appearance78.FontData.SizeInPoints = 10.0!
        Appearance78.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance78.ImageBackground = CType(resources.GetObject("Appearance78.ImageBackground"), System.Drawing.Image)
        Appearance78.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Centered
        Appearance78.TextHAlignAsString = "Left"
        Appearance78.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ugEventLog.DisplayLayout.Override.HeaderAppearance = Appearance78
        Me.ugEventLog.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance79.BorderColor = System.Drawing.Color.Transparent
        Me.ugEventLog.DisplayLayout.Override.RowAppearance = Appearance79
        Appearance80.BackColor = System.Drawing.Color.White
        Me.ugEventLog.DisplayLayout.Override.RowSelectorAppearance = Appearance80
        Me.ugEventLog.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance81.BorderColor = System.Drawing.Color.Transparent
        Appearance81.ForeColor = System.Drawing.Color.Black
        Me.ugEventLog.DisplayLayout.Override.SelectedCellAppearance = Appearance81
        Appearance82.BorderColor = System.Drawing.Color.Transparent
        Appearance82.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance82.ImageBackground = CType(resources.GetObject("Appearance82.ImageBackground"), System.Drawing.Image)
        Appearance82.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(1, 1, 1, 4)
        Appearance82.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.ugEventLog.DisplayLayout.Override.SelectedRowAppearance = Appearance82
        Me.ugEventLog.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugEventLog.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Appearance83.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 4, 2, 4)
        Appearance83.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        ScrollBarLook2.Appearance = Appearance83
        Appearance84.ImageBackground = CType(resources.GetObject("Appearance84.ImageBackground"), System.Drawing.Image)
        Appearance84.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(3, 2, 3, 2)
        ScrollBarLook2.AppearanceHorizontal = Appearance84
        Appearance85.ImageBackground = CType(resources.GetObject("Appearance85.ImageBackground"), System.Drawing.Image)
        Appearance85.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 3, 2, 3)
        Appearance85.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        ScrollBarLook2.AppearanceVertical = Appearance85
        Appearance86.ImageBackground = CType(resources.GetObject("Appearance86.ImageBackground"), System.Drawing.Image)
        Appearance86.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 1)
        ScrollBarLook2.TrackAppearanceHorizontal = Appearance86
        Appearance87.ImageBackground = CType(resources.GetObject("Appearance87.ImageBackground"), System.Drawing.Image)
        Appearance87.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 0, 1, 0)
        Appearance87.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        ScrollBarLook2.TrackAppearanceVertical = Appearance87
        Me.ugEventLog.DisplayLayout.ScrollBarLook = ScrollBarLook2
        Me.ugEventLog.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ugEventLog.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugEventLog.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl
        Me.ugEventLog.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        Me.ugEventLog.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.ugEventLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ugEventLog.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ugEventLog.Location = New System.Drawing.Point(0, 23)
        Me.ugEventLog.Name = "ugEventLog"
        Me.ugEventLog.Size = New System.Drawing.Size(1030, 444)
        Me.ugEventLog.TabIndex = 72
        Me.ugEventLog.Text = "Grid Caption Area"
        Me.ugEventLog.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'PanelEx2
        '
        Me.PanelEx2.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx2.Controls.Add(Me.lblExecutionHistoryDetails3)
        Me.PanelEx2.Controls.Add(Me.EventLogCount)
        Me.PanelEx2.Controls.Add(Me.bnExportToExcelEventLog)
        Me.PanelEx2.Controls.Add(Me.bnPrintEventLog)
        Me.PanelEx2.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx2.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx2.Name = "PanelEx2"
        Me.PanelEx2.Size = New System.Drawing.Size(1030, 23)
        Me.PanelEx2.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx2.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx2.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx2.Style.GradientAngle = 90
        Me.PanelEx2.TabIndex = 71
        '
        'lblExecutionHistoryDetails3
        '
        Me.lblExecutionHistoryDetails3.AutoSize = True
        Me.lblExecutionHistoryDetails3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblExecutionHistoryDetails3.Location = New System.Drawing.Point(4, 5)
        Me.lblExecutionHistoryDetails3.Name = "lblExecutionHistoryDetails3"
        Me.lblExecutionHistoryDetails3.Size = New System.Drawing.Size(65, 14)
        Me.lblExecutionHistoryDetails3.TabIndex = 9
        Me.lblExecutionHistoryDetails3.Text = "UltraLabel5"
        '
        'EventLogCount
        '
        Me.EventLogCount.AutoSize = True
        Me.EventLogCount.Location = New System.Drawing.Point(848, 5)
        Me.EventLogCount.Name = "EventLogCount"
        Me.EventLogCount.Size = New System.Drawing.Size(51, 14)
        Me.EventLogCount.TabIndex = 7
        Me.EventLogCount.Text = "0 records"
        '
        'bnExportToExcelEventLog
        '
        Me.bnExportToExcelEventLog.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance61.Image = CType(resources.GetObject("Appearance61.Image"), Object)
        Appearance61.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance61.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.bnExportToExcelEventLog.Appearance = Appearance61
        Me.bnExportToExcelEventLog.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Me.bnExportToExcelEventLog.Location = New System.Drawing.Point(974, 3)
        Me.bnExportToExcelEventLog.Name = "bnExportToExcelEventLog"
        Me.bnExportToExcelEventLog.ShowFocusRect = False
        Me.bnExportToExcelEventLog.ShowOutline = False
        Me.bnExportToExcelEventLog.Size = New System.Drawing.Size(19, 18)
        Me.bnExportToExcelEventLog.TabIndex = 6
        Me.bnExportToExcelEventLog.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bnPrintEventLog
        '
        Me.bnPrintEventLog.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance62.Image = CType(resources.GetObject("Appearance62.Image"), Object)
        Appearance62.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance62.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.bnPrintEventLog.Appearance = Appearance62
        Me.bnPrintEventLog.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Me.bnPrintEventLog.Location = New System.Drawing.Point(997, 3)
        Me.bnPrintEventLog.Name = "bnPrintEventLog"
        Me.bnPrintEventLog.ShowFocusRect = False
        Me.bnPrintEventLog.ShowOutline = False
        Me.bnPrintEventLog.Size = New System.Drawing.Size(19, 18)
        Me.bnPrintEventLog.TabIndex = 5
        Me.bnPrintEventLog.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'UltraTabPageControl5
        '
        Me.UltraTabPageControl5.Controls.Add(Me.ugEvents)
        Me.UltraTabPageControl5.Controls.Add(Me.PanelEx1)
        Me.UltraTabPageControl5.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl5.Name = "UltraTabPageControl5"
        Me.UltraTabPageControl5.Size = New System.Drawing.Size(1030, 467)
        '
        'ugEvents
        '
        Appearance98.BackColor = System.Drawing.Color.White
        Appearance98.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
        Appearance98.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance98.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.ugEvents.DisplayLayout.AddNewBox.Appearance = Appearance98
        Me.ugEvents.DisplayLayout.AddNewBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Appearance99.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance99.ImageBackground = CType(resources.GetObject("Appearance99.ImageBackground"), System.Drawing.Image)
        Appearance99.ImageBackgroundAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        Appearance99.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Appearance99.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.ugEvents.DisplayLayout.AddNewBox.ButtonAppearance = Appearance99
        Me.ugEvents.DisplayLayout.AddNewBox.ButtonConnectorColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.ugEvents.DisplayLayout.AddNewBox.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsXPCommandButton
        Appearance100.BackColor = System.Drawing.Color.White
        Me.ugEvents.DisplayLayout.Appearance = Appearance100
        Me.ugEvents.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ExtendLastColumn
        UltraGridColumn9.Format = "g"
        UltraGridColumn9.Header.VisiblePosition = 0
        UltraGridColumn9.Width = 140
        UltraGridColumn10.Header.VisiblePosition = 1
        UltraGridColumn7.Header.VisiblePosition = 2
        UltraGridBand1.Columns.AddRange(New Object() {UltraGridColumn9, UltraGridColumn10, UltraGridColumn7})
        Me.ugEvents.DisplayLayout.BandsSerializer.Add(UltraGridBand1)
        Appearance101.BackColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance101.FontData.Name = "Trebuchet MS"
        Appearance101.FontData.SizeInPoints = 9.0!
        Appearance101.ForeColor = System.Drawing.Color.White
        Appearance101.TextHAlignAsString = "Right"
        Me.ugEvents.DisplayLayout.CaptionAppearance = Appearance101
        Me.ugEvents.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugEvents.DisplayLayout.FixedHeaderOffImage = CType(resources.GetObject("ugEvents.DisplayLayout.FixedHeaderOffImage"), System.Drawing.Image)
        Me.ugEvents.DisplayLayout.FixedHeaderOnImage = CType(resources.GetObject("ugEvents.DisplayLayout.FixedHeaderOnImage"), System.Drawing.Image)
        Me.ugEvents.DisplayLayout.FixedRowOffImage = CType(resources.GetObject("ugEvents.DisplayLayout.FixedRowOffImage"), System.Drawing.Image)
        Me.ugEvents.DisplayLayout.FixedRowOnImage = CType(resources.GetObject("ugEvents.DisplayLayout.FixedRowOnImage"), System.Drawing.Image)
        Appearance102.FontData.BoldAsString = "True"
        Appearance102.FontData.Name = "Trebuchet MS"
        Appearance102.FontData.SizeInPoints = 10.0!
        Appearance102.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(177, Byte), Integer))
        Appearance102.ImageBackground = CType(resources.GetObject("Appearance102.ImageBackground"), System.Drawing.Image)
        Appearance102.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 3)
        Appearance102.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.ugEvents.DisplayLayout.GroupByBox.Appearance = Appearance102
        Me.ugEvents.DisplayLayout.GroupByBox.ButtonBorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.ugEvents.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes
        Me.ugEvents.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugEvents.DisplayLayout.Override.AllowMultiCellOperations = Infragistics.Win.UltraWinGrid.AllowMultiCellOperation.CopyWithHeaders
        Me.ugEvents.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugEvents.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.None
        Me.ugEvents.DisplayLayout.Override.BorderStyleHeader = Infragistics.Win.UIElementBorderStyle.None
        Me.ugEvents.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None
        Me.ugEvents.DisplayLayout.Override.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsXPCommandButton
        Appearance103.BackColor = System.Drawing.Color.Transparent
        Me.ugEvents.DisplayLayout.Override.CardAreaAppearance = Appearance103
        Appearance104.BorderColor = System.Drawing.Color.Transparent
        Appearance104.FontData.Name = "Verdana"
        Me.ugEvents.DisplayLayout.Override.CellAppearance = Appearance104
        Appearance105.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance105.ImageBackground = CType(resources.GetObject("Appearance105.ImageBackground"), System.Drawing.Image)
        Appearance105.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Appearance105.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.ugEvents.DisplayLayout.Override.CellButtonAppearance = Appearance105
        Me.ugEvents.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.ugEvents.DisplayLayout.Override.ColumnAutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.AllRowsInBand
        Appearance106.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.ugEvents.DisplayLayout.Override.FilterCellAppearance = Appearance106
        Appearance107.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance107.ImageBackground = CType(resources.GetObject("Appearance107.ImageBackground"), System.Drawing.Image)
        Appearance107.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Me.ugEvents.DisplayLayout.Override.FilterClearButtonAppearance = Appearance107
        Appearance108.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer))
        Appearance108.BackColorAlpha = Infragistics.Win.Alpha.Opaque
        Me.ugEvents.DisplayLayout.Override.FilterRowPromptAppearance = Appearance108
        Appearance109.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Appearance109.FontData.BoldAsString = "True"
        Appearance109.FontData.Name = "Trebuchet MS"
        Appearance109.FontData.SizeInPoints = 10.0!
        Appearance109.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance109.ImageBackground = CType(resources.GetObject("Appearance109.ImageBackground"), System.Drawing.Image)
        Appearance109.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Centered
        Appearance109.TextHAlignAsString = "Left"
        Appearance109.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ugEvents.DisplayLayout.Override.HeaderAppearance = Appearance109
        Me.ugEvents.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.ugEvents.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance110.BorderColor = System.Drawing.Color.Transparent
        Me.ugEvents.DisplayLayout.Override.RowAppearance = Appearance110
        Appearance111.BackColor = System.Drawing.Color.White
        Me.ugEvents.DisplayLayout.Override.RowSelectorAppearance = Appearance111
        Me.ugEvents.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance112.BorderColor = System.Drawing.Color.Transparent
        Appearance112.ForeColor = System.Drawing.Color.Black
        Me.ugEvents.DisplayLayout.Override.SelectedCellAppearance = Appearance112
        Appearance113.BorderColor = System.Drawing.Color.Transparent
        Appearance113.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance113.ImageBackground = CType(resources.GetObject("Appearance113.ImageBackground"), System.Drawing.Image)
        Appearance113.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(1, 1, 1, 4)
        Appearance113.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.ugEvents.DisplayLayout.Override.SelectedRowAppearance = Appearance113
        Me.ugEvents.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugEvents.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Appearance114.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 4, 2, 4)
        Appearance114.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        ScrollBarLook1.Appearance = Appearance114
        Appearance115.ImageBackground = CType(resources.GetObject("Appearance115.ImageBackground"), System.Drawing.Image)
        Appearance115.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(3, 2, 3, 2)
        ScrollBarLook1.AppearanceHorizontal = Appearance115
        Appearance116.ImageBackground = CType(resources.GetObject("Appearance116.ImageBackground"), System.Drawing.Image)
        Appearance116.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 3, 2, 3)
        Appearance116.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        ScrollBarLook1.AppearanceVertical = Appearance116
        Appearance117.ImageBackground = CType(resources.GetObject("Appearance117.ImageBackground"), System.Drawing.Image)
        Appearance117.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 1)
        ScrollBarLook1.TrackAppearanceHorizontal = Appearance117
        Appearance118.ImageBackground = CType(resources.GetObject("Appearance118.ImageBackground"), System.Drawing.Image)
        Appearance118.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 0, 1, 0)
        Appearance118.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        ScrollBarLook1.TrackAppearanceVertical = Appearance118
        Me.ugEvents.DisplayLayout.ScrollBarLook = ScrollBarLook1
        Me.ugEvents.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ugEvents.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugEvents.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl
        Me.ugEvents.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        Me.ugEvents.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.ugEvents.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ugEvents.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ugEvents.Location = New System.Drawing.Point(0, 23)
        Me.ugEvents.Name = "ugEvents"
        Me.ugEvents.Size = New System.Drawing.Size(1030, 444)
        Me.ugEvents.TabIndex = 71
        Me.ugEvents.Text = "Grid Caption Area"
        Me.ugEvents.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.Controls.Add(Me.lblExecutionHistoryDetails2)
        Me.PanelEx1.Controls.Add(Me.EventCount)
        Me.PanelEx1.Controls.Add(Me.bnExportToExcelEvents)
        Me.PanelEx1.Controls.Add(Me.bnPrintEvents)
        Me.PanelEx1.Controls.Add(Me.UltraButton3)
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx1.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(1030, 23)
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 70
        '
        'lblExecutionHistoryDetails2
        '
        Me.lblExecutionHistoryDetails2.AutoSize = True
        Me.lblExecutionHistoryDetails2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblExecutionHistoryDetails2.Location = New System.Drawing.Point(4, 5)
        Me.lblExecutionHistoryDetails2.Name = "lblExecutionHistoryDetails2"
        Me.lblExecutionHistoryDetails2.Size = New System.Drawing.Size(65, 14)
        Me.lblExecutionHistoryDetails2.TabIndex = 9
        Me.lblExecutionHistoryDetails2.Text = "UltraLabel5"
        '
        'EventCount
        '
        Me.EventCount.AutoSize = True
        Me.EventCount.Location = New System.Drawing.Point(848, 5)
        Me.EventCount.Name = "EventCount"
        Me.EventCount.Size = New System.Drawing.Size(51, 14)
        Me.EventCount.TabIndex = 7
        Me.EventCount.Text = "0 records"
        '
        'bnExportToExcelEvents
        '
        Me.bnExportToExcelEvents.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance90.BackColor = System.Drawing.Color.Transparent
        Appearance90.FontData.Name = "Trebuchet MS"
        Appearance90.FontData.SizeInPoints = 9.0!
        Appearance90.ForeColor = System.Drawing.Color.White
        Appearance90.Image = CType(resources.GetObject("Appearance90.Image"), Object)
        Appearance90.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance90.ImageVAlign = Infragistics.Win.VAlign.Middle
        Appearance90.TextHAlignAsString = "Right"
        Me.bnExportToExcelEvents.Appearance = Appearance90
        Me.bnExportToExcelEvents.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Me.bnExportToExcelEvents.Location = New System.Drawing.Point(974, 3)
        Me.bnExportToExcelEvents.Name = "bnExportToExcelEvents"
        Me.bnExportToExcelEvents.ShowFocusRect = False
        Me.bnExportToExcelEvents.ShowOutline = False
        Me.bnExportToExcelEvents.Size = New System.Drawing.Size(19, 18)
        Me.bnExportToExcelEvents.TabIndex = 6
        Me.bnExportToExcelEvents.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bnPrintEvents
        '
        Me.bnPrintEvents.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance119.FontData.BoldAsString = "True"
        Appearance119.FontData.Name = "Trebuchet MS"
        Appearance119.FontData.SizeInPoints = 10.0!
        Appearance119.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(177, Byte), Integer))
        Appearance119.Image = CType(resources.GetObject("Appearance119.Image"), Object)
        Appearance119.ImageBackground = CType(resources.GetObject("Appearance119.ImageBackground"), System.Drawing.Image)
        Appearance119.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 3)
        Appearance119.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Appearance119.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance119.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.bnPrintEvents.Appearance = Appearance119
        Me.bnPrintEvents.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Me.bnPrintEvents.Location = New System.Drawing.Point(997, 3)
        Me.bnPrintEvents.Name = "bnPrintEvents"
        Me.bnPrintEvents.ShowFocusRect = False
        Me.bnPrintEvents.ShowOutline = False
        Me.bnPrintEvents.Size = New System.Drawing.Size(19, 18)
        Me.bnPrintEvents.TabIndex = 5
        Me.bnPrintEvents.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'UltraButton3
        '
        Me.UltraButton3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance120.BackColor = System.Drawing.Color.Transparent
        Appearance120.Image = CType(resources.GetObject("Appearance120.Image"), Object)
        Appearance120.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance120.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.UltraButton3.Appearance = Appearance120
        Me.UltraButton3.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Me.UltraButton3.Location = New System.Drawing.Point(949, 3)
        Me.UltraButton3.Name = "UltraButton3"
        Me.UltraButton3.ShowFocusRect = False
        Me.UltraButton3.ShowOutline = False
        Me.UltraButton3.Size = New System.Drawing.Size(19, 18)
        Me.UltraButton3.TabIndex = 4
        Me.UltraButton3.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraButton3.Visible = False
        '
        'udsMachines
        '
        Me.udsMachines.AllowAdd = False
        Me.udsMachines.AllowDelete = False
        UltraDataColumn25.ReadOnly = Infragistics.Win.DefaultableBoolean.[True]
        UltraDataColumn26.DataType = GetType(Date)
        UltraDataColumn26.ReadOnly = Infragistics.Win.DefaultableBoolean.[True]
        Me.udsMachines.Band.Columns.AddRange(New Object() {UltraDataColumn25, UltraDataColumn26})
        '
        'udsEvents
        '
        Me.udsEvents.AllowAdd = False
        Me.udsEvents.AllowDelete = False
        Me.udsEvents.ReadOnly = True
        '
        'bnClose
        '
        Appearance64.Image = My.Resources.Resources.Close16x16
        Me.bnClose.Appearance = Appearance64
        Me.bnClose.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007RibbonButton
        Me.bnClose.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.bnClose.Location = New System.Drawing.Point(923, 64)
        Me.bnClose.Name = "bnClose"
        Me.bnClose.Size = New System.Drawing.Size(96, 27)
        Me.bnClose.TabIndex = 6
        Me.bnClose.Text = "Close"
        Me.bnClose.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bnExport
        '
        Appearance65.Image = CType(resources.GetObject("Appearance65.Image"), Object)
        Me.bnExport.Appearance = Appearance65
        Me.bnExport.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007RibbonButton
        Me.bnExport.Location = New System.Drawing.Point(922, 33)
        Me.bnExport.Name = "bnExport"
        Me.bnExport.Size = New System.Drawing.Size(96, 27)
        Me.bnExport.TabIndex = 5
        Me.bnExport.Text = "Export data"
        Me.bnExport.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bnApply
        '
        Appearance66.Image = CType(resources.GetObject("Appearance66.Image"), Object)
        Me.bnApply.Appearance = Appearance66
        Me.bnApply.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007RibbonButton
        Me.bnApply.Location = New System.Drawing.Point(922, 3)
        Me.bnApply.Name = "bnApply"
        Me.bnApply.Size = New System.Drawing.Size(96, 27)
        Me.bnApply.TabIndex = 4
        Me.bnApply.Text = "Apply"
        Me.bnApply.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.UltraTabControl1)
        Me.Panel1.Controls.Add(Me.bnApply)
        Me.Panel1.Controls.Add(Me.bnExport)
        Me.Panel1.Controls.Add(Me.bnClose)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1032, 92)
        Me.Panel1.TabIndex = 49
        '
        'UltraTabControl1
        '
        Me.UltraTabControl1.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl1)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl2)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl3)
        Me.UltraTabControl1.Dock = System.Windows.Forms.DockStyle.Left
        Me.UltraTabControl1.Location = New System.Drawing.Point(0, 0)
        Me.UltraTabControl1.Name = "UltraTabControl1"
        Me.UltraTabControl1.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.UltraTabControl1.Size = New System.Drawing.Size(908, 92)
        Me.UltraTabControl1.TabIndex = 72
        UltraTab20.TabPage = Me.UltraTabPageControl1
        UltraTab20.Text = "Data"
        UltraTab21.TabPage = Me.UltraTabPageControl2
        UltraTab21.Text = "Filters"
        UltraTab22.TabPage = Me.UltraTabPageControl3
        UltraTab22.Text = "View"
        Me.UltraTabControl1.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab20, UltraTab21, UltraTab22})
        Me.UltraTabControl1.ViewStyle = Infragistics.Win.UltraWinTabControl.ViewStyle.VisualStudio2005
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(906, 69)
        '
        'uDataSource
        '
        Me.uDataSource.AllowAdd = False
        Me.uDataSource.AllowDelete = False
        Me.uDataSource.ReadOnly = True
        '
        'UltraTabControl2
        '
        Me.UltraTabControl2.Controls.Add(Me.UltraTabSharedControlsPage2)
        Me.UltraTabControl2.Controls.Add(Me.UltraTabPageControl4)
        Me.UltraTabControl2.Controls.Add(Me.UltraTabPageControl5)
        Me.UltraTabControl2.Controls.Add(Me.UltraTabPageControl6)
        Me.UltraTabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraTabControl2.Location = New System.Drawing.Point(0, 92)
        Me.UltraTabControl2.Name = "UltraTabControl2"
        Me.UltraTabControl2.SharedControlsPage = Me.UltraTabSharedControlsPage2
        Me.UltraTabControl2.Size = New System.Drawing.Size(1032, 490)
        Me.UltraTabControl2.TabIndex = 72
        UltraTab15.TabPage = Me.UltraTabPageControl4
        UltraTab15.Text = "Recorded  file activity"
        UltraTab16.TabPage = Me.UltraTabPageControl6
        UltraTab16.Text = "Recorded event log activity"
        UltraTab17.TabPage = Me.UltraTabPageControl5
        UltraTab17.Text = "System activity"
        Me.UltraTabControl2.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab15, UltraTab16, UltraTab17})
        Me.UltraTabControl2.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraTabControl2.ViewStyle = Infragistics.Win.UltraWinTabControl.ViewStyle.VisualStudio2005
        '
        'UltraTabSharedControlsPage2
        '
        Me.UltraTabSharedControlsPage2.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage2.Name = "UltraTabSharedControlsPage2"
        Me.UltraTabSharedControlsPage2.Size = New System.Drawing.Size(1030, 467)
        '
        'uttmTips
        '
        Me.uttmTips.ContainingControl = Me
        '
        'udsEventLogData
        '
        Me.udsEventLogData.AllowAdd = False
        Me.udsEventLogData.AllowDelete = False
        UltraDataColumn4.DataType = GetType(Integer)
        UltraDataColumn5.DataType = GetType(Long)
        UltraDataColumn6.DataType = GetType(Integer)
        UltraDataColumn7.DataType = GetType(Integer)
        UltraDataColumn8.DataType = GetType(Integer)
        Me.udsEventLogData.Band.Columns.AddRange(New Object() {UltraDataColumn3, UltraDataColumn4, UltraDataColumn5, UltraDataColumn6, UltraDataColumn7, UltraDataColumn8, UltraDataColumn9, UltraDataColumn28, UltraDataColumn29})
        Me.udsEventLogData.ReadOnly = True
        '
        'pdSelectPrinter
        '
        Me.pdSelectPrinter.UseEXDialog = True
        '
        'tbPreviousNo
        '
        Me.tbPreviousNo.Location = New System.Drawing.Point(18, 38)
        Me.tbPreviousNo.MaskInput = "nnnnn"
        Me.tbPreviousNo.MaxValue = 99999
        Me.tbPreviousNo.MinValue = 1
        Me.tbPreviousNo.Name = "tbPreviousNo"
        Me.tbPreviousNo.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.tbPreviousNo.Size = New System.Drawing.Size(73, 21)
        Me.tbPreviousNo.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        Me.tbPreviousNo.TabIndex = 1
        '
        'MachineViewExport
        '
        Me.AcceptButton = Me.bnApply
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.bnClose
        Me.ClientSize = New System.Drawing.Size(1032, 582)
        Me.Controls.Add(Me.UltraTabControl2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(1040, 616)
        Me.Name = "MachineViewExport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "View data"
        Me.UltraTabPageControl1.ResumeLayout(False)
        CType(Me.UltraGroupBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox6.ResumeLayout(False)
        Me.UltraGroupBox6.PerformLayout()
        CType(Me.UltraGroupBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox5.ResumeLayout(False)
        Me.UltraGroupBox5.PerformLayout()
        Me.UltraTabPageControl2.ResumeLayout(False)
        CType(Me.UltraGroupBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox4.ResumeLayout(False)
        Me.UltraGroupBox4.PerformLayout()
        CType(Me.UltraGroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox3.ResumeLayout(False)
        CType(Me.ucbShowOpens, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucbShowCreations, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucbWrite, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucbRename, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucbRead, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucbDelete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucbSetSecurity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucbOpen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox2.ResumeLayout(False)
        Me.UltraGroupBox2.PerformLayout()
        CType(Me.uneAlertID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucbShowDenied, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucbShowSuccessful, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl3.ResumeLayout(False)
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.UltraGroupBox1.PerformLayout()
        CType(Me.ucbShowFiles, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucbShowFolders, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucbShowCounts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucbShowFullPaths, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox8.ResumeLayout(False)
        CType(Me.ucbNetworkDrives, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucbRemovableDrives, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucbCDDVDDrives, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucbFixedDrives, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl4.ResumeLayout(False)
        CType(Me.uAuditGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelEx4.ResumeLayout(False)
        Me.panelEx4.PerformLayout()
        Me.UltraTabPageControl6.ResumeLayout(False)
        CType(Me.ugEventLog, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEx2.ResumeLayout(False)
        Me.PanelEx2.PerformLayout()
        Me.UltraTabPageControl5.ResumeLayout(False)
        CType(Me.ugEvents, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEx1.ResumeLayout(False)
        Me.PanelEx1.PerformLayout()
        CType(Me.udsMachines, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udsEvents, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.UltraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabControl1.ResumeLayout(False)
        CType(Me.uDataSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraTabControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabControl2.ResumeLayout(False)
        CType(Me.udsEventLogData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbPreviousNo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
