<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AdvancedServerOptionsDlg
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AdvancedServerOptionsDlg))
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraTab3 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab4 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab5 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab6 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.Label5 = New System.Windows.Forms.Label
        Me.UltraGroupBox4 = New Infragistics.Win.Misc.UltraGroupBox
        Me.upbProcessFilters = New Infragistics.Win.UltraWinEditors.UltraPictureBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.tbProcessFilters = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New Infragistics.Win.Misc.UltraGroupBox
        Me.bnDriveFilters = New Infragistics.Win.Misc.UltraButton
        Me.upbServerInfo = New Infragistics.Win.UltraWinEditors.UltraPictureBox
        Me.rbExclude = New System.Windows.Forms.RadioButton
        Me.rbInclude = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.tbFileFilters = New System.Windows.Forms.TextBox
        Me.UltraTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox
        Me.upbPersistSummary = New Infragistics.Win.UltraWinEditors.UltraPictureBox
        Me.upbPreloadSummary = New Infragistics.Win.UltraWinEditors.UltraPictureBox
        Me.cbEnableSummaryPreloading = New System.Windows.Forms.CheckBox
        Me.cbPersistSummaryDatabase = New System.Windows.Forms.CheckBox
        Me.lblPreloadSummaryDays = New System.Windows.Forms.Label
        Me.umePreloadDays = New Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit
        Me.UltraTabPageControl3 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.UltraGroupBox3 = New Infragistics.Win.Misc.UltraGroupBox
        Me.cbRunTimeDatabaseIntegrityChecks = New System.Windows.Forms.CheckBox
        Me.UltraGroupBox2 = New Infragistics.Win.Misc.UltraGroupBox
        Me.upbCompressionSleep = New Infragistics.Win.UltraWinEditors.UltraPictureBox
        Me.upbCompressionLevel = New Infragistics.Win.UltraWinEditors.UltraPictureBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.umeCompressionSleep = New Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit
        Me.umeCompressionLevel = New Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit
        Me.Label3 = New System.Windows.Forms.Label
        Me.UltraTabPageControl4 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.GroupBox4 = New Infragistics.Win.Misc.UltraGroupBox
        Me.cbIgnoreBackups = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New Infragistics.Win.Misc.UltraGroupBox
        Me.cbIgnoreOSFiles = New System.Windows.Forms.CheckBox
        Me.cbIgnoreFolderOpens = New System.Windows.Forms.CheckBox
        Me.GroupBox3 = New Infragistics.Win.Misc.UltraGroupBox
        Me.bnCancel = New Infragistics.Win.Misc.UltraButton
        Me.bnOK = New Infragistics.Win.Misc.UltraButton
        Me.uttmTips = New Infragistics.Win.UltraWinToolTip.UltraToolTipManager(Me.components)
        Me.UltraTabControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.UltraTabPageControl1.SuspendLayout()
        CType(Me.UltraGroupBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox4.SuspendLayout()
        CType(Me.GroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.UltraTabPageControl2.SuspendLayout()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        Me.UltraTabPageControl3.SuspendLayout()
        CType(Me.UltraGroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox3.SuspendLayout()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox2.SuspendLayout()
        Me.UltraTabPageControl4.SuspendLayout()
        CType(Me.GroupBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.GroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.GroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.UltraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'UltraTabPageControl1
        '
        Me.UltraTabPageControl1.Controls.Add(Me.Label5)
        Me.UltraTabPageControl1.Controls.Add(Me.UltraGroupBox4)
        Me.UltraTabPageControl1.Controls.Add(Me.GroupBox1)
        Me.UltraTabPageControl1.Location = New System.Drawing.Point(1, 22)
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        Me.UltraTabPageControl1.Size = New System.Drawing.Size(459, 235)
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(11, 211)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(164, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "* Do not use drive letters in filters."
        '
        'UltraGroupBox4
        '
        Appearance1.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox4.Appearance = Appearance1
        Me.UltraGroupBox4.Controls.Add(Me.upbProcessFilters)
        Me.UltraGroupBox4.Controls.Add(Me.Label4)
        Me.UltraGroupBox4.Controls.Add(Me.tbProcessFilters)
        Me.UltraGroupBox4.Location = New System.Drawing.Point(14, 129)
        Me.UltraGroupBox4.Name = "UltraGroupBox4"
        Me.UltraGroupBox4.Size = New System.Drawing.Size(434, 79)
        Me.UltraGroupBox4.TabIndex = 2
        Me.UltraGroupBox4.Text = "Process Performance Options"
        '
        'upbProcessFilters
        '
        Me.upbProcessFilters.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.upbProcessFilters.BorderShadowColor = System.Drawing.Color.Empty
        Me.upbProcessFilters.Image = CType(resources.GetObject("upbProcessFilters.Image"), Object)
        Me.upbProcessFilters.Location = New System.Drawing.Point(411, 46)
        Me.upbProcessFilters.Name = "upbProcessFilters"
        Me.upbProcessFilters.Size = New System.Drawing.Size(16, 21)
        Me.upbProcessFilters.TabIndex = 28
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(216, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Process Filters (use semicolons to separate)*"
        '
        'tbProcessFilters
        '
        Me.tbProcessFilters.Location = New System.Drawing.Point(28, 46)
        Me.tbProcessFilters.MaxLength = 500
        Me.tbProcessFilters.Name = "tbProcessFilters"
        Me.tbProcessFilters.Size = New System.Drawing.Size(377, 20)
        Me.tbProcessFilters.TabIndex = 3
        '
        'GroupBox1
        '
        Appearance2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Appearance = Appearance2
        Me.GroupBox1.Controls.Add(Me.bnDriveFilters)
        Me.GroupBox1.Controls.Add(Me.upbServerInfo)
        Me.GroupBox1.Controls.Add(Me.rbExclude)
        Me.GroupBox1.Controls.Add(Me.rbInclude)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.tbFileFilters)
        Me.GroupBox1.Location = New System.Drawing.Point(14, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(434, 120)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.Text = "File Performance Options"
        '
        'bnDriveFilters
        '
        Me.bnDriveFilters.Location = New System.Drawing.Point(330, 61)
        Me.bnDriveFilters.Name = "bnDriveFilters"
        Me.bnDriveFilters.Size = New System.Drawing.Size(75, 23)
        Me.bnDriveFilters.TabIndex = 29
        Me.bnDriveFilters.Text = "Drive filters"
        Me.bnDriveFilters.Visible = False
        '
        'upbServerInfo
        '
        Me.upbServerInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.upbServerInfo.BorderShadowColor = System.Drawing.Color.Empty
        Me.upbServerInfo.Image = CType(resources.GetObject("upbServerInfo.Image"), Object)
        Me.upbServerInfo.Location = New System.Drawing.Point(411, 90)
        Me.upbServerInfo.Name = "upbServerInfo"
        Me.upbServerInfo.Size = New System.Drawing.Size(16, 21)
        Me.upbServerInfo.TabIndex = 28
        '
        'rbExclude
        '
        Me.rbExclude.Location = New System.Drawing.Point(9, 19)
        Me.rbExclude.Name = "rbExclude"
        Me.rbExclude.Size = New System.Drawing.Size(414, 24)
        Me.rbExclude.TabIndex = 2
        Me.rbExclude.TabStop = True
        Me.rbExclude.Text = "Ignore files matching filters below:"
        Me.rbExclude.UseVisualStyleBackColor = True
        '
        'rbInclude
        '
        Me.rbInclude.AutoSize = True
        Me.rbInclude.Location = New System.Drawing.Point(9, 44)
        Me.rbInclude.Name = "rbInclude"
        Me.rbInclude.Size = New System.Drawing.Size(288, 17)
        Me.rbInclude.TabIndex = 8
        Me.rbInclude.TabStop = True
        Me.rbInclude.Text = "Ignore everything except files matching the filters below:"
        Me.rbInclude.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 66)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(194, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "File Filters (use semicolons to separate)*"
        '
        'tbFileFilters
        '
        Me.tbFileFilters.Location = New System.Drawing.Point(28, 88)
        Me.tbFileFilters.MaxLength = 500
        Me.tbFileFilters.Name = "tbFileFilters"
        Me.tbFileFilters.Size = New System.Drawing.Size(377, 20)
        Me.tbFileFilters.TabIndex = 3
        '
        'UltraTabPageControl2
        '
        Me.UltraTabPageControl2.Controls.Add(Me.UltraGroupBox1)
        Me.UltraTabPageControl2.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl2.Name = "UltraTabPageControl2"
        Me.UltraTabPageControl2.Size = New System.Drawing.Size(459, 235)
        '
        'UltraGroupBox1
        '
        Appearance3.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox1.Appearance = Appearance3
        Me.UltraGroupBox1.Controls.Add(Me.upbPersistSummary)
        Me.UltraGroupBox1.Controls.Add(Me.upbPreloadSummary)
        Me.UltraGroupBox1.Controls.Add(Me.cbEnableSummaryPreloading)
        Me.UltraGroupBox1.Controls.Add(Me.cbPersistSummaryDatabase)
        Me.UltraGroupBox1.Controls.Add(Me.lblPreloadSummaryDays)
        Me.UltraGroupBox1.Controls.Add(Me.umePreloadDays)
        Me.UltraGroupBox1.Location = New System.Drawing.Point(11, 4)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(418, 98)
        Me.UltraGroupBox1.TabIndex = 14
        Me.UltraGroupBox1.Text = "Preload Summary"
        '
        'upbPersistSummary
        '
        Me.upbPersistSummary.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.upbPersistSummary.BorderShadowColor = System.Drawing.Color.Empty
        Me.upbPersistSummary.Image = CType(resources.GetObject("upbPersistSummary.Image"), Object)
        Me.upbPersistSummary.Location = New System.Drawing.Point(282, 68)
        Me.upbPersistSummary.Name = "upbPersistSummary"
        Me.upbPersistSummary.Size = New System.Drawing.Size(16, 21)
        Me.upbPersistSummary.TabIndex = 30
        '
        'upbPreloadSummary
        '
        Me.upbPreloadSummary.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.upbPreloadSummary.BorderShadowColor = System.Drawing.Color.Empty
        Me.upbPreloadSummary.Image = CType(resources.GetObject("upbPreloadSummary.Image"), Object)
        Me.upbPreloadSummary.Location = New System.Drawing.Point(180, 17)
        Me.upbPreloadSummary.Name = "upbPreloadSummary"
        Me.upbPreloadSummary.Size = New System.Drawing.Size(16, 21)
        Me.upbPreloadSummary.TabIndex = 29
        '
        'cbEnableSummaryPreloading
        '
        Me.cbEnableSummaryPreloading.AutoSize = True
        Me.cbEnableSummaryPreloading.Location = New System.Drawing.Point(15, 19)
        Me.cbEnableSummaryPreloading.Name = "cbEnableSummaryPreloading"
        Me.cbEnableSummaryPreloading.Size = New System.Drawing.Size(161, 17)
        Me.cbEnableSummaryPreloading.TabIndex = 12
        Me.cbEnableSummaryPreloading.Text = "Enable Summary Preloading."
        Me.cbEnableSummaryPreloading.UseVisualStyleBackColor = True
        '
        'cbPersistSummaryDatabase
        '
        Me.cbPersistSummaryDatabase.AutoSize = True
        Me.cbPersistSummaryDatabase.Location = New System.Drawing.Point(15, 71)
        Me.cbPersistSummaryDatabase.Name = "cbPersistSummaryDatabase"
        Me.cbPersistSummaryDatabase.Size = New System.Drawing.Size(258, 17)
        Me.cbPersistSummaryDatabase.TabIndex = 13
        Me.cbPersistSummaryDatabase.Text = "Persist Summary Database across service restart."
        Me.cbPersistSummaryDatabase.UseVisualStyleBackColor = True
        '
        'lblPreloadSummaryDays
        '
        Me.lblPreloadSummaryDays.AutoSize = True
        Me.lblPreloadSummaryDays.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblPreloadSummaryDays.Location = New System.Drawing.Point(40, 45)
        Me.lblPreloadSummaryDays.Name = "lblPreloadSummaryDays"
        Me.lblPreloadSummaryDays.Size = New System.Drawing.Size(203, 13)
        Me.lblPreloadSummaryDays.TabIndex = 11
        Me.lblPreloadSummaryDays.Text = "Number of days to preload for Summaries:"
        '
        'umePreloadDays
        '
        Me.umePreloadDays.EditAs = Infragistics.Win.UltraWinMaskedEdit.EditAsType.UnsignedInteger
        Me.umePreloadDays.InputMask = "nnn"
        Me.umePreloadDays.Location = New System.Drawing.Point(262, 42)
        Me.umePreloadDays.MaxValue = 100
        Me.umePreloadDays.MinValue = 1
        Me.umePreloadDays.Name = "umePreloadDays"
        Me.umePreloadDays.Nullable = False
        Me.umePreloadDays.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.umePreloadDays.Size = New System.Drawing.Size(53, 20)
        Me.umePreloadDays.SpinButtonDisplayStyle = Infragistics.Win.SpinButtonDisplayStyle.OnRight
        Me.umePreloadDays.SpinButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaToolbarButton
        Me.umePreloadDays.TabIndex = 10
        Me.umePreloadDays.Text = "90"
        '
        'UltraTabPageControl3
        '
        Me.UltraTabPageControl3.Controls.Add(Me.UltraGroupBox3)
        Me.UltraTabPageControl3.Controls.Add(Me.UltraGroupBox2)
        Me.UltraTabPageControl3.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl3.Name = "UltraTabPageControl3"
        Me.UltraTabPageControl3.Size = New System.Drawing.Size(459, 235)
        '
        'UltraGroupBox3
        '
        Appearance4.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox3.Appearance = Appearance4
        Me.UltraGroupBox3.Controls.Add(Me.cbRunTimeDatabaseIntegrityChecks)
        Me.UltraGroupBox3.Location = New System.Drawing.Point(11, 90)
        Me.UltraGroupBox3.Name = "UltraGroupBox3"
        Me.UltraGroupBox3.Size = New System.Drawing.Size(418, 49)
        Me.UltraGroupBox3.TabIndex = 17
        Me.UltraGroupBox3.Text = "Database Integrity"
        '
        'cbRunTimeDatabaseIntegrityChecks
        '
        Me.cbRunTimeDatabaseIntegrityChecks.AutoSize = True
        Me.cbRunTimeDatabaseIntegrityChecks.Location = New System.Drawing.Point(19, 21)
        Me.cbRunTimeDatabaseIntegrityChecks.Name = "cbRunTimeDatabaseIntegrityChecks"
        Me.cbRunTimeDatabaseIntegrityChecks.Size = New System.Drawing.Size(265, 17)
        Me.cbRunTimeDatabaseIntegrityChecks.TabIndex = 13
        Me.cbRunTimeDatabaseIntegrityChecks.Text = "Enable Runtime Database Integrity and Correction."
        Me.cbRunTimeDatabaseIntegrityChecks.UseVisualStyleBackColor = True
        '
        'UltraGroupBox2
        '
        Appearance5.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox2.Appearance = Appearance5
        Me.UltraGroupBox2.Controls.Add(Me.upbCompressionSleep)
        Me.UltraGroupBox2.Controls.Add(Me.upbCompressionLevel)
        Me.UltraGroupBox2.Controls.Add(Me.Label2)
        Me.UltraGroupBox2.Controls.Add(Me.umeCompressionSleep)
        Me.UltraGroupBox2.Controls.Add(Me.umeCompressionLevel)
        Me.UltraGroupBox2.Controls.Add(Me.Label3)
        Me.UltraGroupBox2.Location = New System.Drawing.Point(11, 3)
        Me.UltraGroupBox2.Name = "UltraGroupBox2"
        Me.UltraGroupBox2.Size = New System.Drawing.Size(418, 81)
        Me.UltraGroupBox2.TabIndex = 16
        Me.UltraGroupBox2.Text = "Compression Performance"
        '
        'upbCompressionSleep
        '
        Me.upbCompressionSleep.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.upbCompressionSleep.BorderShadowColor = System.Drawing.Color.Empty
        Me.upbCompressionSleep.Image = CType(resources.GetObject("upbCompressionSleep.Image"), Object)
        Me.upbCompressionSleep.Location = New System.Drawing.Point(318, 43)
        Me.upbCompressionSleep.Name = "upbCompressionSleep"
        Me.upbCompressionSleep.Size = New System.Drawing.Size(16, 21)
        Me.upbCompressionSleep.TabIndex = 31
        '
        'upbCompressionLevel
        '
        Me.upbCompressionLevel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.upbCompressionLevel.BorderShadowColor = System.Drawing.Color.Empty
        Me.upbCompressionLevel.Image = CType(resources.GetObject("upbCompressionLevel.Image"), Object)
        Me.upbCompressionLevel.Location = New System.Drawing.Point(224, 19)
        Me.upbCompressionLevel.Name = "upbCompressionLevel"
        Me.upbCompressionLevel.Size = New System.Drawing.Size(16, 21)
        Me.upbCompressionLevel.TabIndex = 30
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label2.Location = New System.Drawing.Point(16, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(148, 13)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Datastore Compression Level:"
        '
        'umeCompressionSleep
        '
        Me.umeCompressionSleep.EditAs = Infragistics.Win.UltraWinMaskedEdit.EditAsType.UnsignedInteger
        Me.umeCompressionSleep.InputMask = "nnn"
        Me.umeCompressionSleep.Location = New System.Drawing.Point(256, 43)
        Me.umeCompressionSleep.MaxValue = 999
        Me.umeCompressionSleep.MinValue = 0
        Me.umeCompressionSleep.Name = "umeCompressionSleep"
        Me.umeCompressionSleep.Nullable = False
        Me.umeCompressionSleep.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.umeCompressionSleep.Size = New System.Drawing.Size(56, 20)
        Me.umeCompressionSleep.SpinButtonDisplayStyle = Infragistics.Win.SpinButtonDisplayStyle.OnRight
        Me.umeCompressionSleep.SpinButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaToolbarButton
        Me.umeCompressionSleep.TabIndex = 14
        Me.umeCompressionSleep.Text = "9"
        '
        'umeCompressionLevel
        '
        Me.umeCompressionLevel.EditAs = Infragistics.Win.UltraWinMaskedEdit.EditAsType.UnsignedInteger
        Me.umeCompressionLevel.InputMask = "nnn"
        Me.umeCompressionLevel.Location = New System.Drawing.Point(173, 19)
        Me.umeCompressionLevel.MaxValue = 9
        Me.umeCompressionLevel.MinValue = 0
        Me.umeCompressionLevel.Name = "umeCompressionLevel"
        Me.umeCompressionLevel.Nullable = False
        Me.umeCompressionLevel.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.umeCompressionLevel.Size = New System.Drawing.Size(45, 20)
        Me.umeCompressionLevel.SpinButtonDisplayStyle = Infragistics.Win.SpinButtonDisplayStyle.OnRight
        Me.umeCompressionLevel.SpinButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaToolbarButton
        Me.umeCompressionLevel.TabIndex = 12
        Me.umeCompressionLevel.Text = "9"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label3.Location = New System.Drawing.Point(16, 47)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(232, 13)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Background Compression Delay in Milliseconds:"
        '
        'UltraTabPageControl4
        '
        Me.UltraTabPageControl4.Controls.Add(Me.GroupBox4)
        Me.UltraTabPageControl4.Controls.Add(Me.GroupBox2)
        Me.UltraTabPageControl4.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl4.Name = "UltraTabPageControl4"
        Me.UltraTabPageControl4.Size = New System.Drawing.Size(459, 235)
        '
        'GroupBox4
        '
        Appearance6.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Appearance = Appearance6
        Me.GroupBox4.Controls.Add(Me.cbIgnoreBackups)
        Me.GroupBox4.Location = New System.Drawing.Point(14, 10)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(434, 43)
        Me.GroupBox4.TabIndex = 7
        Me.GroupBox4.Text = "File Operation Performance Options"
        '
        'cbIgnoreBackups
        '
        Me.cbIgnoreBackups.AutoSize = True
        Me.cbIgnoreBackups.Location = New System.Drawing.Point(9, 19)
        Me.cbIgnoreBackups.Name = "cbIgnoreBackups"
        Me.cbIgnoreBackups.Size = New System.Drawing.Size(239, 17)
        Me.cbIgnoreBackups.TabIndex = 5
        Me.cbIgnoreBackups.Text = "Ignore files being backed up (recommended)."
        Me.cbIgnoreBackups.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Appearance7.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Appearance = Appearance7
        Me.GroupBox2.Controls.Add(Me.cbIgnoreOSFiles)
        Me.GroupBox2.Location = New System.Drawing.Point(14, 59)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(434, 43)
        Me.GroupBox2.TabIndex = 8
        Me.GroupBox2.Text = "User Performance Options"
        '
        'cbIgnoreOSFiles
        '
        Me.cbIgnoreOSFiles.AutoSize = True
        Me.cbIgnoreOSFiles.Location = New System.Drawing.Point(9, 19)
        Me.cbIgnoreOSFiles.Name = "cbIgnoreOSFiles"
        Me.cbIgnoreOSFiles.Size = New System.Drawing.Size(281, 17)
        Me.cbIgnoreOSFiles.TabIndex = 7
        Me.cbIgnoreOSFiles.Text = "Ignore operating system file accesses (recommended)."
        Me.cbIgnoreOSFiles.UseVisualStyleBackColor = True
        '
        'cbIgnoreFolderOpens
        '
        Me.cbIgnoreFolderOpens.AutoSize = True
        Me.cbIgnoreFolderOpens.Location = New System.Drawing.Point(9, 19)
        Me.cbIgnoreFolderOpens.Name = "cbIgnoreFolderOpens"
        Me.cbIgnoreFolderOpens.Size = New System.Drawing.Size(255, 17)
        Me.cbIgnoreFolderOpens.TabIndex = 121
        Me.cbIgnoreFolderOpens.Text = "Ignore folder opens and creates (recommended.)"
        Me.cbIgnoreFolderOpens.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cbIgnoreFolderOpens)
        Me.GroupBox3.Location = New System.Drawing.Point(21, 356)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(434, 50)
        Me.GroupBox3.TabIndex = 1112
        Me.GroupBox3.Text = "Object type performance options"
        Me.GroupBox3.Visible = False
        '
        'bnCancel
        '
        Appearance8.Image = My.Resources.Resources.Close16x16
        Me.bnCancel.Appearance = Appearance8
        Me.bnCancel.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaToolbarButton
        Me.bnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bnCancel.Location = New System.Drawing.Point(371, 264)
        Me.bnCancel.Name = "bnCancel"
        Me.bnCancel.Size = New System.Drawing.Size(78, 27)
        Me.bnCancel.TabIndex = 1114
        Me.bnCancel.Text = "Cancel"
        Me.bnCancel.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bnOK
        '
        Appearance9.Image = My.Resources.Resources.OK16x16
        Me.bnOK.Appearance = Appearance9
        Me.bnOK.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaToolbarButton
        Me.bnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.bnOK.Location = New System.Drawing.Point(289, 264)
        Me.bnOK.Name = "bnOK"
        Me.bnOK.Size = New System.Drawing.Size(78, 27)
        Me.bnOK.TabIndex = 1113
        Me.bnOK.Text = "OK"
        Me.bnOK.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'uttmTips
        '
        Me.uttmTips.ContainingControl = Me
        '
        'UltraTabControl1
        '
        Me.UltraTabControl1.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl1)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl2)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl3)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl4)
        Me.UltraTabControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.UltraTabControl1.Location = New System.Drawing.Point(0, 0)
        Me.UltraTabControl1.Name = "UltraTabControl1"
        Me.UltraTabControl1.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.UltraTabControl1.Size = New System.Drawing.Size(461, 258)
        Me.UltraTabControl1.TabIndex = 1115
        UltraTab3.TabPage = Me.UltraTabPageControl1
        UltraTab3.Text = "Filtering"
        UltraTab4.TabPage = Me.UltraTabPageControl2
        UltraTab4.Text = "Summary "
        UltraTab5.TabPage = Me.UltraTabPageControl3
        UltraTab5.Text = "Datastore"
        UltraTab6.TabPage = Me.UltraTabPageControl4
        UltraTab6.Text = "System"
        Me.UltraTabControl1.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab3, UltraTab4, UltraTab5, UltraTab6})
        Me.UltraTabControl1.ViewStyle = Infragistics.Win.UltraWinTabControl.ViewStyle.VisualStudio2005
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(459, 235)
        '
        'AdvancedServerOptionsDlg
        '
        Me.AcceptButton = Me.bnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.bnCancel
        Me.ClientSize = New System.Drawing.Size(461, 297)
        Me.Controls.Add(Me.UltraTabControl1)
        Me.Controls.Add(Me.bnCancel)
        Me.Controls.Add(Me.bnOK)
        Me.Controls.Add(Me.GroupBox3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "AdvancedServerOptionsDlg"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Performance Options"
        Me.UltraTabPageControl1.ResumeLayout(False)
        Me.UltraTabPageControl1.PerformLayout()
        CType(Me.UltraGroupBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox4.ResumeLayout(False)
        Me.UltraGroupBox4.PerformLayout()
        CType(Me.GroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.UltraTabPageControl2.ResumeLayout(False)
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.UltraGroupBox1.PerformLayout()
        Me.UltraTabPageControl3.ResumeLayout(False)
        CType(Me.UltraGroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox3.ResumeLayout(False)
        Me.UltraGroupBox3.PerformLayout()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox2.ResumeLayout(False)
        Me.UltraGroupBox2.PerformLayout()
        Me.UltraTabPageControl4.ResumeLayout(False)
        CType(Me.GroupBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.GroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.GroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.UltraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tbFileFilters As System.Windows.Forms.TextBox
    Friend WithEvents cbIgnoreFolderOpens As System.Windows.Forms.CheckBox
    Friend WithEvents rbExclude As System.Windows.Forms.RadioButton
    Friend WithEvents rbInclude As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents GroupBox3 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents bnCancel As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnOK As Infragistics.Win.Misc.UltraButton
    Friend WithEvents upbServerInfo As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents uttmTips As Infragistics.Win.UltraWinToolTip.UltraToolTipManager
    Friend WithEvents UltraTabControl1 As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents UltraTabPageControl1 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl2 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl3 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents umePreloadDays As Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit
    Friend WithEvents lblPreloadSummaryDays As System.Windows.Forms.Label
    Friend WithEvents umeCompressionLevel As Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents umeCompressionSleep As Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cbEnableSummaryPreloading As System.Windows.Forms.CheckBox
    Friend WithEvents cbPersistSummaryDatabase As System.Windows.Forms.CheckBox
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents upbPersistSummary As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents upbPreloadSummary As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents UltraGroupBox2 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents upbCompressionSleep As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents upbCompressionLevel As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents UltraGroupBox3 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents cbRunTimeDatabaseIntegrityChecks As System.Windows.Forms.CheckBox
    Friend WithEvents UltraGroupBox4 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents upbProcessFilters As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tbProcessFilters As System.Windows.Forms.TextBox
    Friend WithEvents UltraTabPageControl4 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents GroupBox4 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents cbIgnoreBackups As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents cbIgnoreOSFiles As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents bnDriveFilters As Infragistics.Win.Misc.UltraButton
End Class
