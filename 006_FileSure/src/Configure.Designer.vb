<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Configure
    Inherits System.Windows.Forms.Form

    Friend WithEvents tbSyslogAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents bnBrowseForSyslog As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraTabControl1 As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents UltraTabPageControl1 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl2 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl3 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl4 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl5 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl6 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents cbLoadGroupMembership As System.Windows.Forms.CheckBox
    Friend WithEvents cbIncludeAllSlaves As System.Windows.Forms.CheckBox
    Friend WithEvents cbAllowServiceToBeStopped As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cbEnableProxy As System.Windows.Forms.CheckBox
    Friend WithEvents uneProxyPort As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents lblProxyPort As System.Windows.Forms.Label
    Friend WithEvents tbProxyAddress As System.Windows.Forms.TextBox
    Friend WithEvents lblProxyAddress As System.Windows.Forms.Label
    Friend WithEvents cbHideRealtimeMonitor As System.Windows.Forms.CheckBox
    Friend WithEvents bnConfigureSecondDomain As Infragistics.Win.Misc.UltraButton
    Friend WithEvents cbEnableWebEvents As System.Windows.Forms.CheckBox
    Friend WithEvents cbEnableACS As System.Windows.Forms.CheckBox
    Friend WithEvents upbACSIntegration As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents bnPushBlackout As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnPublishBlackout As Infragistics.Win.Misc.UltraButton
    Friend WithEvents lblWarning As System.Windows.Forms.Label
    Friend WithEvents cbDisablePrintAuditing As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cbPing As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents comboTransformation As System.Windows.Forms.ComboBox

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents pnPublishOptions As System.Windows.Forms.Panel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents tbPublishFolder As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cbPublish As System.Windows.Forms.CheckBox
    Friend WithEvents pnPullRulePanel As System.Windows.Forms.Panel
    Friend WithEvents lbPullRateMin As System.Windows.Forms.Label
    Friend WithEvents tbMasterComputer As System.Windows.Forms.TextBox
    Friend WithEvents lbMasterName As System.Windows.Forms.Label
    Friend WithEvents lbPullRate As System.Windows.Forms.Label
    Friend WithEvents pnPushLogsPanel As System.Windows.Forms.Panel
    Friend WithEvents lbPushRateMin As System.Windows.Forms.Label
    Friend WithEvents tbPushFolder As System.Windows.Forms.TextBox
    Friend WithEvents lbPushFolder As System.Windows.Forms.Label
    Friend WithEvents lbPushRate As System.Windows.Forms.Label
    Friend WithEvents cbPushMaster As System.Windows.Forms.CheckBox
    Friend WithEvents cbPullRules As System.Windows.Forms.CheckBox
    Friend WithEvents bnAdvancedServerOptions As Infragistics.Win.Misc.UltraButton
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents HeartbeatLabel As System.Windows.Forms.Label
    Friend WithEvents cbHeartBeat As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents ShowRuleStateWarning As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblGroupMembership2 As System.Windows.Forms.Label
    Friend WithEvents lblGroupMembership As System.Windows.Forms.Label
    Friend WithEvents TestLogin As Infragistics.Win.Misc.UltraButton
    Friend WithEvents Password As System.Windows.Forms.TextBox
    Friend WithEvents Username As System.Windows.Forms.TextBox
    Friend WithEvents DomainName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cbEnableServerSecurity As System.Windows.Forms.CheckBox
    Friend WithEvents ViewExport As System.Windows.Forms.ComboBox
    Friend WithEvents ViewExportLabel As System.Windows.Forms.Label
    Friend WithEvents FullAccess As System.Windows.Forms.ComboBox
    Friend WithEvents FullAccessLabel As System.Windows.Forms.Label
    Friend WithEvents bnExportBrowse As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnBrowseForLogPush As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnBrowseForPull As Infragistics.Win.Misc.UltraButton
    Friend WithEvents tbPullRate As Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit
    Friend WithEvents tbPushRate As Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit
    Friend WithEvents ConsolidationInterval As Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit
    Friend WithEvents HeartBeatInterval As Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit
    Friend WithEvents ntbCollaspeRate As Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit
    Friend WithEvents ntbPublishRate As Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit
    Friend WithEvents ntbPublishAge As Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit
    Friend WithEvents bnCancel As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnOK As Infragistics.Win.Misc.UltraButton
    Friend WithEvents uttmTips As Infragistics.Win.UltraWinToolTip.UltraToolTipManager
    Friend WithEvents upbWebConsoleInfo As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents cbHideSplashScreen As System.Windows.Forms.CheckBox
    Friend WithEvents RefreshRate As Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim UltraToolTipInfo1 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("Managed workstations will not be able to logon to this computer.", Infragistics.Win.ToolTipImage.Default, Nothing, Infragistics.Win.DefaultableBoolean.[Default])
        Dim UltraToolTipInfo2 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("Notification will include information necessary to identify what company and wh" & _
                "at computer is having trouble.", Infragistics.Win.ToolTipImage.Default, Nothing, Infragistics.Win.DefaultableBoolean.[Default])
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Configure))
        Dim UltraToolTipInfo3 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("hello", Infragistics.Win.ToolTipImage.Default, Nothing, Infragistics.Win.DefaultableBoolean.[Default])
        Dim UltraToolTipInfo4 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("Define what timeslots log pushing is allowed.", Infragistics.Win.ToolTipImage.Default, "Log Push Blackouts", Infragistics.Win.DefaultableBoolean.[Default])
        Dim UltraToolTipInfo5 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("Define what timeslots log publishing is allowed.", Infragistics.Win.ToolTipImage.Default, "Publish blackouts", Infragistics.Win.DefaultableBoolean.[Default])
        Dim UltraToolTipInfo6 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("hello", Infragistics.Win.ToolTipImage.Default, Nothing, Infragistics.Win.DefaultableBoolean.[Default])
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab3 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab4 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab5 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab6 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblWarning = New System.Windows.Forms.Label
        Me.bnConfigureSecondDomain = New Infragistics.Win.Misc.UltraButton
        Me.cbLoadGroupMembership = New System.Windows.Forms.CheckBox
        Me.RefreshRate = New Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit
        Me.lblGroupMembership2 = New System.Windows.Forms.Label
        Me.lblGroupMembership = New System.Windows.Forms.Label
        Me.TestLogin = New Infragistics.Win.Misc.UltraButton
        Me.Password = New System.Windows.Forms.TextBox
        Me.Username = New System.Windows.Forms.TextBox
        Me.DomainName = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.UltraTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.cbPing = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.uneProxyPort = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.lblProxyPort = New System.Windows.Forms.Label
        Me.tbProxyAddress = New System.Windows.Forms.TextBox
        Me.lblProxyAddress = New System.Windows.Forms.Label
        Me.cbEnableProxy = New System.Windows.Forms.CheckBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.cbHideRealtimeMonitor = New System.Windows.Forms.CheckBox
        Me.cbHideSplashScreen = New System.Windows.Forms.CheckBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.ShowRuleStateWarning = New System.Windows.Forms.CheckBox
        Me.UltraTabPageControl3 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.cbDisablePrintAuditing = New System.Windows.Forms.CheckBox
        Me.cbEnableWebEvents = New System.Windows.Forms.CheckBox
        Me.cbAllowServiceToBeStopped = New System.Windows.Forms.CheckBox
        Me.ntbCollaspeRate = New Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit
        Me.Label6 = New System.Windows.Forms.Label
        Me.ConsolidationInterval = New Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit
        Me.cbHeartBeat = New System.Windows.Forms.CheckBox
        Me.HeartBeatInterval = New Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit
        Me.HeartbeatLabel = New System.Windows.Forms.Label
        Me.bnAdvancedServerOptions = New Infragistics.Win.Misc.UltraButton
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.UltraTabPageControl4 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.upbACSIntegration = New Infragistics.Win.UltraWinEditors.UltraPictureBox
        Me.cbEnableACS = New System.Windows.Forms.CheckBox
        Me.bnBrowseForSyslog = New Infragistics.Win.Misc.UltraButton
        Me.cbEnableServerSecurity = New System.Windows.Forms.CheckBox
        Me.tbSyslogAddress = New System.Windows.Forms.TextBox
        Me.FullAccessLabel = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.FullAccess = New System.Windows.Forms.ComboBox
        Me.ViewExportLabel = New System.Windows.Forms.Label
        Me.ViewExport = New System.Windows.Forms.ComboBox
        Me.UltraTabPageControl5 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.pnPullRulePanel = New System.Windows.Forms.Panel
        Me.tbPullRate = New Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit
        Me.bnBrowseForPull = New Infragistics.Win.Misc.UltraButton
        Me.lbPullRateMin = New System.Windows.Forms.Label
        Me.tbMasterComputer = New System.Windows.Forms.TextBox
        Me.lbMasterName = New System.Windows.Forms.Label
        Me.lbPullRate = New System.Windows.Forms.Label
        Me.pnPushLogsPanel = New System.Windows.Forms.Panel
        Me.bnPushBlackout = New Infragistics.Win.Misc.UltraButton
        Me.tbPushRate = New Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit
        Me.bnBrowseForLogPush = New Infragistics.Win.Misc.UltraButton
        Me.lbPushRateMin = New System.Windows.Forms.Label
        Me.tbPushFolder = New System.Windows.Forms.TextBox
        Me.lbPushFolder = New System.Windows.Forms.Label
        Me.lbPushRate = New System.Windows.Forms.Label
        Me.cbPullRules = New System.Windows.Forms.CheckBox
        Me.cbPushMaster = New System.Windows.Forms.CheckBox
        Me.UltraTabPageControl6 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.pnPublishOptions = New System.Windows.Forms.Panel
        Me.bnPublishBlackout = New Infragistics.Win.Misc.UltraButton
        Me.cbIncludeAllSlaves = New System.Windows.Forms.CheckBox
        Me.upbWebConsoleInfo = New Infragistics.Win.UltraWinEditors.UltraPictureBox
        Me.ntbPublishAge = New Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit
        Me.ntbPublishRate = New Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit
        Me.bnExportBrowse = New Infragistics.Win.Misc.UltraButton
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.tbPublishFolder = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.cbPublish = New System.Windows.Forms.CheckBox
        Me.bnCancel = New Infragistics.Win.Misc.UltraButton
        Me.bnOK = New Infragistics.Win.Misc.UltraButton
        Me.uttmTips = New Infragistics.Win.UltraWinToolTip.UltraToolTipManager(Me.components)
        Me.UltraTabControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.comboTransformation = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.UltraTabPageControl1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.UltraTabPageControl2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.uneProxyPort, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.UltraTabPageControl3.SuspendLayout()
        Me.UltraTabPageControl4.SuspendLayout()
        Me.UltraTabPageControl5.SuspendLayout()
        Me.pnPullRulePanel.SuspendLayout()
        Me.pnPushLogsPanel.SuspendLayout()
        Me.UltraTabPageControl6.SuspendLayout()
        Me.pnPublishOptions.SuspendLayout()
        CType(Me.UltraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'UltraTabPageControl1
        '
        Me.UltraTabPageControl1.Controls.Add(Me.GroupBox1)
        Me.UltraTabPageControl1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        Me.UltraTabPageControl1.Size = New System.Drawing.Size(557, 192)
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.lblWarning)
        Me.GroupBox1.Controls.Add(Me.bnConfigureSecondDomain)
        Me.GroupBox1.Controls.Add(Me.cbLoadGroupMembership)
        Me.GroupBox1.Controls.Add(Me.RefreshRate)
        Me.GroupBox1.Controls.Add(Me.lblGroupMembership2)
        Me.GroupBox1.Controls.Add(Me.lblGroupMembership)
        Me.GroupBox1.Controls.Add(Me.TestLogin)
        Me.GroupBox1.Controls.Add(Me.Password)
        Me.GroupBox1.Controls.Add(Me.Username)
        Me.GroupBox1.Controls.Add(Me.DomainName)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Location = New System.Drawing.Point(14, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(529, 163)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Network login information (for network-related operations)"
        '
        'lblWarning
        '
        Me.lblWarning.BackColor = System.Drawing.Color.Transparent
        Me.lblWarning.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWarning.ForeColor = System.Drawing.Color.Red
        Me.lblWarning.Location = New System.Drawing.Point(96, 89)
        Me.lblWarning.Name = "lblWarning"
        Me.lblWarning.Size = New System.Drawing.Size(332, 13)
        Me.lblWarning.TabIndex = 12
        Me.lblWarning.Text = "Entered domain name is set to this computer name."
        UltraToolTipInfo1.ToolTipText = "Managed workstations will not be able to logon to this computer."
        Me.uttmTips.SetUltraToolTip(Me.lblWarning, UltraToolTipInfo1)
        Me.lblWarning.Visible = False
        '
        'bnConfigureSecondDomain
        '
        Me.bnConfigureSecondDomain.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista
        Me.bnConfigureSecondDomain.Location = New System.Drawing.Point(366, 127)
        Me.bnConfigureSecondDomain.Name = "bnConfigureSecondDomain"
        Me.bnConfigureSecondDomain.Size = New System.Drawing.Size(152, 20)
        Me.bnConfigureSecondDomain.TabIndex = 11
        Me.bnConfigureSecondDomain.Text = "Configure 2nd domain"
        '
        'cbLoadGroupMembership
        '
        Me.cbLoadGroupMembership.AutoSize = True
        Me.cbLoadGroupMembership.Location = New System.Drawing.Point(35, 111)
        Me.cbLoadGroupMembership.Name = "cbLoadGroupMembership"
        Me.cbLoadGroupMembership.Size = New System.Drawing.Size(142, 17)
        Me.cbLoadGroupMembership.TabIndex = 10
        Me.cbLoadGroupMembership.Text = "Load group membership "
        Me.cbLoadGroupMembership.UseVisualStyleBackColor = True
        '
        'RefreshRate
        '
        Me.RefreshRate.EditAs = Infragistics.Win.UltraWinMaskedEdit.EditAsType.Integer
        Me.RefreshRate.InputMask = "nnn"
        Me.RefreshRate.Location = New System.Drawing.Point(267, 127)
        Me.RefreshRate.MaxValue = 999
        Me.RefreshRate.MinValue = 1
        Me.RefreshRate.Name = "RefreshRate"
        Me.RefreshRate.Nullable = False
        Me.RefreshRate.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.RefreshRate.Size = New System.Drawing.Size(31, 20)
        Me.RefreshRate.TabIndex = 6
        Me.RefreshRate.Text = "90"
        '
        'lblGroupMembership2
        '
        Me.lblGroupMembership2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblGroupMembership2.Location = New System.Drawing.Point(305, 131)
        Me.lblGroupMembership2.Name = "lblGroupMembership2"
        Me.lblGroupMembership2.Size = New System.Drawing.Size(64, 13)
        Me.lblGroupMembership2.TabIndex = 9
        Me.lblGroupMembership2.Text = "minutes."
        '
        'lblGroupMembership
        '
        Me.lblGroupMembership.AutoSize = True
        Me.lblGroupMembership.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblGroupMembership.Location = New System.Drawing.Point(96, 131)
        Me.lblGroupMembership.Name = "lblGroupMembership"
        Me.lblGroupMembership.Size = New System.Drawing.Size(165, 13)
        Me.lblGroupMembership.TabIndex = 7
        Me.lblGroupMembership.Text = "Refresh group membership every "
        '
        'TestLogin
        '
        Me.TestLogin.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista
        Me.TestLogin.Location = New System.Drawing.Point(443, 22)
        Me.TestLogin.Name = "TestLogin"
        Me.TestLogin.Size = New System.Drawing.Size(75, 56)
        Me.TestLogin.TabIndex = 5
        Me.TestLogin.Text = "Test login credentials"
        '
        'Password
        '
        Me.Password.Location = New System.Drawing.Point(99, 65)
        Me.Password.Name = "Password"
        Me.Password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.Password.Size = New System.Drawing.Size(329, 20)
        Me.Password.TabIndex = 4
        '
        'Username
        '
        Me.Username.Location = New System.Drawing.Point(99, 41)
        Me.Username.Name = "Username"
        Me.Username.Size = New System.Drawing.Size(329, 20)
        Me.Username.TabIndex = 3
        '
        'DomainName
        '
        Me.DomainName.Location = New System.Drawing.Point(99, 17)
        Me.DomainName.Name = "DomainName"
        Me.DomainName.Size = New System.Drawing.Size(329, 20)
        Me.DomainName.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label1.Location = New System.Drawing.Point(16, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Domain name:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label2.Location = New System.Drawing.Point(32, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(61, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "User name:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label3.Location = New System.Drawing.Point(37, 68)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Password:"
        '
        'UltraTabPageControl2
        '
        Me.UltraTabPageControl2.Controls.Add(Me.GroupBox3)
        Me.UltraTabPageControl2.Controls.Add(Me.GroupBox2)
        Me.UltraTabPageControl2.Controls.Add(Me.GroupBox5)
        Me.UltraTabPageControl2.Controls.Add(Me.GroupBox4)
        Me.UltraTabPageControl2.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl2.Name = "UltraTabPageControl2"
        Me.UltraTabPageControl2.Size = New System.Drawing.Size(557, 192)
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.cbPing)
        Me.GroupBox3.Location = New System.Drawing.Point(278, 12)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(269, 43)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Workstation Deployment"
        '
        'cbPing
        '
        Me.cbPing.AutoSize = True
        Me.cbPing.BackColor = System.Drawing.Color.Transparent
        Me.cbPing.Location = New System.Drawing.Point(14, 15)
        Me.cbPing.Name = "cbPing"
        Me.cbPing.Size = New System.Drawing.Size(228, 17)
        Me.cbPing.TabIndex = 0
        Me.cbPing.Text = "Skip Ping during Workstation deployments."
        Me.cbPing.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.uneProxyPort)
        Me.GroupBox2.Controls.Add(Me.lblProxyPort)
        Me.GroupBox2.Controls.Add(Me.tbProxyAddress)
        Me.GroupBox2.Controls.Add(Me.lblProxyAddress)
        Me.GroupBox2.Controls.Add(Me.cbEnableProxy)
        Me.GroupBox2.Location = New System.Drawing.Point(10, 110)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(537, 72)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Web proxy"
        '
        'uneProxyPort
        '
        Me.uneProxyPort.Location = New System.Drawing.Point(322, 40)
        Me.uneProxyPort.MaskInput = "nnnnn"
        Me.uneProxyPort.MaxValue = 65535
        Me.uneProxyPort.MinValue = 0
        Me.uneProxyPort.Name = "uneProxyPort"
        Me.uneProxyPort.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.uneProxyPort.Size = New System.Drawing.Size(79, 21)
        Me.uneProxyPort.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        Me.uneProxyPort.SpinWrap = True
        Me.uneProxyPort.TabIndex = 2
        Me.uneProxyPort.Value = 8080
        '
        'lblProxyPort
        '
        Me.lblProxyPort.AutoSize = True
        Me.lblProxyPort.BackColor = System.Drawing.Color.Transparent
        Me.lblProxyPort.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblProxyPort.Location = New System.Drawing.Point(289, 44)
        Me.lblProxyPort.Name = "lblProxyPort"
        Me.lblProxyPort.Size = New System.Drawing.Size(29, 13)
        Me.lblProxyPort.TabIndex = 6
        Me.lblProxyPort.Text = "Port:"
        '
        'tbProxyAddress
        '
        Me.tbProxyAddress.Location = New System.Drawing.Point(89, 40)
        Me.tbProxyAddress.Name = "tbProxyAddress"
        Me.tbProxyAddress.Size = New System.Drawing.Size(183, 20)
        Me.tbProxyAddress.TabIndex = 1
        '
        'lblProxyAddress
        '
        Me.lblProxyAddress.AutoSize = True
        Me.lblProxyAddress.BackColor = System.Drawing.Color.Transparent
        Me.lblProxyAddress.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblProxyAddress.Location = New System.Drawing.Point(35, 44)
        Me.lblProxyAddress.Name = "lblProxyAddress"
        Me.lblProxyAddress.Size = New System.Drawing.Size(48, 13)
        Me.lblProxyAddress.TabIndex = 4
        Me.lblProxyAddress.Text = "Address:"
        '
        'cbEnableProxy
        '
        Me.cbEnableProxy.AutoSize = True
        Me.cbEnableProxy.BackColor = System.Drawing.Color.Transparent
        Me.cbEnableProxy.Location = New System.Drawing.Point(10, 17)
        Me.cbEnableProxy.Name = "cbEnableProxy"
        Me.cbEnableProxy.Size = New System.Drawing.Size(119, 17)
        Me.cbEnableProxy.TabIndex = 0
        Me.cbEnableProxy.Text = "Enable HTTP proxy"
        Me.cbEnableProxy.UseVisualStyleBackColor = False
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox5.Controls.Add(Me.cbHideRealtimeMonitor)
        Me.GroupBox5.Controls.Add(Me.cbHideSplashScreen)
        Me.GroupBox5.Location = New System.Drawing.Point(10, 61)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(537, 43)
        Me.GroupBox5.TabIndex = 2
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "User interface"
        '
        'cbHideRealtimeMonitor
        '
        Me.cbHideRealtimeMonitor.AutoSize = True
        Me.cbHideRealtimeMonitor.BackColor = System.Drawing.Color.Transparent
        Me.cbHideRealtimeMonitor.Location = New System.Drawing.Point(229, 17)
        Me.cbHideRealtimeMonitor.Name = "cbHideRealtimeMonitor"
        Me.cbHideRealtimeMonitor.Size = New System.Drawing.Size(201, 17)
        Me.cbHideRealtimeMonitor.TabIndex = 1
        Me.cbHideRealtimeMonitor.Text = "Hide domain name in realtime monitor"
        Me.cbHideRealtimeMonitor.UseVisualStyleBackColor = False
        '
        'cbHideSplashScreen
        '
        Me.cbHideSplashScreen.AutoSize = True
        Me.cbHideSplashScreen.BackColor = System.Drawing.Color.Transparent
        Me.cbHideSplashScreen.Location = New System.Drawing.Point(10, 17)
        Me.cbHideSplashScreen.Name = "cbHideSplashScreen"
        Me.cbHideSplashScreen.Size = New System.Drawing.Size(168, 17)
        Me.cbHideSplashScreen.TabIndex = 0
        Me.cbHideSplashScreen.Text = "Hide splash screen as start up"
        Me.cbHideSplashScreen.UseVisualStyleBackColor = False
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.ShowRuleStateWarning)
        Me.GroupBox4.Location = New System.Drawing.Point(10, 12)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(262, 43)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Warnings"
        '
        'ShowRuleStateWarning
        '
        Me.ShowRuleStateWarning.AutoSize = True
        Me.ShowRuleStateWarning.BackColor = System.Drawing.Color.Transparent
        Me.ShowRuleStateWarning.Location = New System.Drawing.Point(10, 15)
        Me.ShowRuleStateWarning.Name = "ShowRuleStateWarning"
        Me.ShowRuleStateWarning.Size = New System.Drawing.Size(239, 17)
        Me.ShowRuleStateWarning.TabIndex = 0
        Me.ShowRuleStateWarning.Text = "Show warning when enabling/disabling rules."
        Me.ShowRuleStateWarning.UseVisualStyleBackColor = False
        '
        'UltraTabPageControl3
        '
        Me.UltraTabPageControl3.Controls.Add(Me.Label4)
        Me.UltraTabPageControl3.Controls.Add(Me.comboTransformation)
        Me.UltraTabPageControl3.Controls.Add(Me.cbDisablePrintAuditing)
        Me.UltraTabPageControl3.Controls.Add(Me.cbEnableWebEvents)
        Me.UltraTabPageControl3.Controls.Add(Me.cbAllowServiceToBeStopped)
        Me.UltraTabPageControl3.Controls.Add(Me.ntbCollaspeRate)
        Me.UltraTabPageControl3.Controls.Add(Me.Label6)
        Me.UltraTabPageControl3.Controls.Add(Me.ConsolidationInterval)
        Me.UltraTabPageControl3.Controls.Add(Me.cbHeartBeat)
        Me.UltraTabPageControl3.Controls.Add(Me.HeartBeatInterval)
        Me.UltraTabPageControl3.Controls.Add(Me.HeartbeatLabel)
        Me.UltraTabPageControl3.Controls.Add(Me.bnAdvancedServerOptions)
        Me.UltraTabPageControl3.Controls.Add(Me.Label7)
        Me.UltraTabPageControl3.Controls.Add(Me.Label15)
        Me.UltraTabPageControl3.Controls.Add(Me.Label8)
        Me.UltraTabPageControl3.Location = New System.Drawing.Point(1, 22)
        Me.UltraTabPageControl3.Name = "UltraTabPageControl3"
        Me.UltraTabPageControl3.Size = New System.Drawing.Size(557, 192)
        '
        'cbDisablePrintAuditing
        '
        Me.cbDisablePrintAuditing.AutoSize = True
        Me.cbDisablePrintAuditing.BackColor = System.Drawing.Color.Transparent
        Me.cbDisablePrintAuditing.Location = New System.Drawing.Point(241, 141)
        Me.cbDisablePrintAuditing.Name = "cbDisablePrintAuditing"
        Me.cbDisablePrintAuditing.Size = New System.Drawing.Size(144, 17)
        Me.cbDisablePrintAuditing.TabIndex = 12
        Me.cbDisablePrintAuditing.Text = "Disable print job auditing."
        Me.cbDisablePrintAuditing.UseVisualStyleBackColor = False
        '
        'cbEnableWebEvents
        '
        Me.cbEnableWebEvents.AutoSize = True
        Me.cbEnableWebEvents.BackColor = System.Drawing.Color.Transparent
        Me.cbEnableWebEvents.Location = New System.Drawing.Point(33, 164)
        Me.cbEnableWebEvents.Name = "cbEnableWebEvents"
        Me.cbEnableWebEvents.Size = New System.Drawing.Size(293, 17)
        Me.cbEnableWebEvents.TabIndex = 13
        Me.cbEnableWebEvents.Text = "Send notification of service crashes to DorleMex Software"
        UltraToolTipInfo2.ToolTipText = "Notification will include information necessary to identify what company and wh" & _
            "at computer is having trouble."
        Me.uttmTips.SetUltraToolTip(Me.cbEnableWebEvents, UltraToolTipInfo2)
        Me.cbEnableWebEvents.UseVisualStyleBackColor = False
        '
        'cbAllowServiceToBeStopped
        '
        Me.cbAllowServiceToBeStopped.AutoSize = True
        Me.cbAllowServiceToBeStopped.BackColor = System.Drawing.Color.Transparent
        Me.cbAllowServiceToBeStopped.Location = New System.Drawing.Point(33, 141)
        Me.cbAllowServiceToBeStopped.Name = "cbAllowServiceToBeStopped"
        Me.cbAllowServiceToBeStopped.Size = New System.Drawing.Size(177, 17)
        Me.cbAllowServiceToBeStopped.TabIndex = 11
        Me.cbAllowServiceToBeStopped.Text = "Allow the service to be stopped."
        Me.cbAllowServiceToBeStopped.UseVisualStyleBackColor = False
        '
        'ntbCollaspeRate
        '
        Me.ntbCollaspeRate.EditAs = Infragistics.Win.UltraWinMaskedEdit.EditAsType.Integer
        Me.ntbCollaspeRate.InputMask = "nnn"
        Me.ntbCollaspeRate.Location = New System.Drawing.Point(416, 86)
        Me.ntbCollaspeRate.MaxValue = 999
        Me.ntbCollaspeRate.MinValue = 1
        Me.ntbCollaspeRate.Name = "ntbCollaspeRate"
        Me.ntbCollaspeRate.Nullable = False
        Me.ntbCollaspeRate.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.ntbCollaspeRate.Size = New System.Drawing.Size(34, 20)
        Me.ntbCollaspeRate.TabIndex = 7
        Me.ntbCollaspeRate.Text = "60"
        '
        'Label6
        '
        Me.Label6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label6.Location = New System.Drawing.Point(13, 9)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(360, 16)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "NOTE: changes on this tab will take effect on the next service restart."
        '
        'ConsolidationInterval
        '
        Me.ConsolidationInterval.EditAs = Infragistics.Win.UltraWinMaskedEdit.EditAsType.Integer
        Me.ConsolidationInterval.InputMask = "nnn"
        Me.ConsolidationInterval.Location = New System.Drawing.Point(241, 66)
        Me.ConsolidationInterval.MaxValue = 999
        Me.ConsolidationInterval.MinValue = 1
        Me.ConsolidationInterval.Name = "ConsolidationInterval"
        Me.ConsolidationInterval.Nullable = False
        Me.ConsolidationInterval.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.ConsolidationInterval.Size = New System.Drawing.Size(29, 20)
        Me.ConsolidationInterval.TabIndex = 5
        Me.ConsolidationInterval.Text = "60"
        '
        'cbHeartBeat
        '
        Me.cbHeartBeat.BackColor = System.Drawing.Color.Transparent
        Me.cbHeartBeat.Location = New System.Drawing.Point(33, 28)
        Me.cbHeartBeat.Name = "cbHeartBeat"
        Me.cbHeartBeat.Size = New System.Drawing.Size(160, 16)
        Me.cbHeartBeat.TabIndex = 1
        Me.cbHeartBeat.Text = "Enable service heartbeat"
        Me.cbHeartBeat.UseVisualStyleBackColor = False
        '
        'HeartBeatInterval
        '
        Me.HeartBeatInterval.EditAs = Infragistics.Win.UltraWinMaskedEdit.EditAsType.Integer
        Me.HeartBeatInterval.InputMask = "nnn"
        Me.HeartBeatInterval.Location = New System.Drawing.Point(241, 42)
        Me.HeartBeatInterval.MaxValue = 999
        Me.HeartBeatInterval.MinValue = 1
        Me.HeartBeatInterval.Name = "HeartBeatInterval"
        Me.HeartBeatInterval.Nullable = False
        Me.HeartBeatInterval.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.HeartBeatInterval.Size = New System.Drawing.Size(29, 20)
        Me.HeartBeatInterval.TabIndex = 3
        Me.HeartBeatInterval.Text = "60"
        '
        'HeartbeatLabel
        '
        Me.HeartbeatLabel.AutoSize = True
        Me.HeartbeatLabel.BackColor = System.Drawing.Color.Transparent
        Me.HeartbeatLabel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.HeartbeatLabel.Location = New System.Drawing.Point(55, 44)
        Me.HeartbeatLabel.Name = "HeartbeatLabel"
        Me.HeartbeatLabel.Size = New System.Drawing.Size(178, 13)
        Me.HeartbeatLabel.TabIndex = 2
        Me.HeartbeatLabel.Text = "Interval between beats (in seconds):"
        '
        'bnAdvancedServerOptions
        '
        Me.bnAdvancedServerOptions.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista
        Me.bnAdvancedServerOptions.Location = New System.Drawing.Point(360, 164)
        Me.bnAdvancedServerOptions.Name = "bnAdvancedServerOptions"
        Me.bnAdvancedServerOptions.Size = New System.Drawing.Size(193, 23)
        Me.bnAdvancedServerOptions.TabIndex = 14
        Me.bnAdvancedServerOptions.Text = "Server optimization settings..."
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label7.Location = New System.Drawing.Point(33, 68)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(200, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Audit log consolidate period (in seconds):"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(33, 90)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(371, 13)
        Me.Label15.TabIndex = 6
        Me.Label15.Text = "Consolidate duplicate Open/Create, Reads and Write events occurring within"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label8.Location = New System.Drawing.Point(451, 90)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(46, 13)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "minutes."
        '
        'UltraTabPageControl4
        '
        Me.UltraTabPageControl4.Controls.Add(Me.upbACSIntegration)
        Me.UltraTabPageControl4.Controls.Add(Me.cbEnableACS)
        Me.UltraTabPageControl4.Controls.Add(Me.bnBrowseForSyslog)
        Me.UltraTabPageControl4.Controls.Add(Me.cbEnableServerSecurity)
        Me.UltraTabPageControl4.Controls.Add(Me.tbSyslogAddress)
        Me.UltraTabPageControl4.Controls.Add(Me.FullAccessLabel)
        Me.UltraTabPageControl4.Controls.Add(Me.Label9)
        Me.UltraTabPageControl4.Controls.Add(Me.FullAccess)
        Me.UltraTabPageControl4.Controls.Add(Me.ViewExportLabel)
        Me.UltraTabPageControl4.Controls.Add(Me.ViewExport)
        Me.UltraTabPageControl4.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl4.Name = "UltraTabPageControl4"
        Me.UltraTabPageControl4.Size = New System.Drawing.Size(557, 192)
        '
        'upbACSIntegration
        '
        Me.upbACSIntegration.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.upbACSIntegration.BackColor = System.Drawing.Color.Transparent
        Me.upbACSIntegration.BorderShadowColor = System.Drawing.Color.Empty
        Me.upbACSIntegration.Image = CType(resources.GetObject("upbACSIntegration.Image"), Object)
        Me.upbACSIntegration.Location = New System.Drawing.Point(190, 122)
        Me.upbACSIntegration.Name = "upbACSIntegration"
        Me.upbACSIntegration.Size = New System.Drawing.Size(26, 26)
        Me.upbACSIntegration.TabIndex = 29
        UltraToolTipInfo3.ToolTipText = "hello"
        Me.uttmTips.SetUltraToolTip(Me.upbACSIntegration, UltraToolTipInfo3)
        '
        'cbEnableACS
        '
        Me.cbEnableACS.AutoSize = True
        Me.cbEnableACS.BackColor = System.Drawing.Color.Transparent
        Me.cbEnableACS.Location = New System.Drawing.Point(13, 127)
        Me.cbEnableACS.Name = "cbEnableACS"
        Me.cbEnableACS.Size = New System.Drawing.Size(173, 17)
        Me.cbEnableACS.TabIndex = 7
        Me.cbEnableACS.Text = "Write entries to the Security log"
        Me.cbEnableACS.UseVisualStyleBackColor = False
        '
        'bnBrowseForSyslog
        '
        Me.bnBrowseForSyslog.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista
        Me.bnBrowseForSyslog.Location = New System.Drawing.Point(478, 91)
        Me.bnBrowseForSyslog.Name = "bnBrowseForSyslog"
        Me.bnBrowseForSyslog.Size = New System.Drawing.Size(25, 23)
        Me.bnBrowseForSyslog.TabIndex = 6
        Me.bnBrowseForSyslog.Text = "..."
        '
        'cbEnableServerSecurity
        '
        Me.cbEnableServerSecurity.BackColor = System.Drawing.Color.Transparent
        Me.cbEnableServerSecurity.Location = New System.Drawing.Point(13, 12)
        Me.cbEnableServerSecurity.Name = "cbEnableServerSecurity"
        Me.cbEnableServerSecurity.Size = New System.Drawing.Size(192, 16)
        Me.cbEnableServerSecurity.TabIndex = 1
        Me.cbEnableServerSecurity.Text = "Enable server security checks"
        Me.cbEnableServerSecurity.UseVisualStyleBackColor = False
        '
        'tbSyslogAddress
        '
        Me.tbSyslogAddress.Location = New System.Drawing.Point(103, 93)
        Me.tbSyslogAddress.Name = "tbSyslogAddress"
        Me.tbSyslogAddress.Size = New System.Drawing.Size(369, 20)
        Me.tbSyslogAddress.TabIndex = 5
        '
        'FullAccessLabel
        '
        Me.FullAccessLabel.AutoSize = True
        Me.FullAccessLabel.BackColor = System.Drawing.Color.Transparent
        Me.FullAccessLabel.Location = New System.Drawing.Point(22, 36)
        Me.FullAccessLabel.Name = "FullAccessLabel"
        Me.FullAccessLabel.Size = New System.Drawing.Size(215, 13)
        Me.FullAccessLabel.TabIndex = 0
        Me.FullAccessLabel.Text = "Allow full access to members of local group: "
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(13, 96)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(81, 13)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "Syslog address:"
        '
        'FullAccess
        '
        Me.FullAccess.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FullAccess.Location = New System.Drawing.Point(304, 34)
        Me.FullAccess.Name = "FullAccess"
        Me.FullAccess.Size = New System.Drawing.Size(232, 21)
        Me.FullAccess.TabIndex = 2
        '
        'ViewExportLabel
        '
        Me.ViewExportLabel.AutoSize = True
        Me.ViewExportLabel.BackColor = System.Drawing.Color.Transparent
        Me.ViewExportLabel.Location = New System.Drawing.Point(22, 61)
        Me.ViewExportLabel.Name = "ViewExportLabel"
        Me.ViewExportLabel.Size = New System.Drawing.Size(258, 13)
        Me.ViewExportLabel.TabIndex = 2
        Me.ViewExportLabel.Text = "Allow view/export access to members of local group: "
        '
        'ViewExport
        '
        Me.ViewExport.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ViewExport.Location = New System.Drawing.Point(304, 59)
        Me.ViewExport.Name = "ViewExport"
        Me.ViewExport.Size = New System.Drawing.Size(232, 21)
        Me.ViewExport.TabIndex = 3
        '
        'UltraTabPageControl5
        '
        Me.UltraTabPageControl5.Controls.Add(Me.pnPullRulePanel)
        Me.UltraTabPageControl5.Controls.Add(Me.pnPushLogsPanel)
        Me.UltraTabPageControl5.Controls.Add(Me.cbPullRules)
        Me.UltraTabPageControl5.Controls.Add(Me.cbPushMaster)
        Me.UltraTabPageControl5.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl5.Name = "UltraTabPageControl5"
        Me.UltraTabPageControl5.Size = New System.Drawing.Size(557, 192)
        '
        'pnPullRulePanel
        '
        Me.pnPullRulePanel.BackColor = System.Drawing.Color.Transparent
        Me.pnPullRulePanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnPullRulePanel.Controls.Add(Me.tbPullRate)
        Me.pnPullRulePanel.Controls.Add(Me.bnBrowseForPull)
        Me.pnPullRulePanel.Controls.Add(Me.lbPullRateMin)
        Me.pnPullRulePanel.Controls.Add(Me.tbMasterComputer)
        Me.pnPullRulePanel.Controls.Add(Me.lbMasterName)
        Me.pnPullRulePanel.Controls.Add(Me.lbPullRate)
        Me.pnPullRulePanel.Location = New System.Drawing.Point(25, 29)
        Me.pnPullRulePanel.Name = "pnPullRulePanel"
        Me.pnPullRulePanel.Size = New System.Drawing.Size(507, 57)
        Me.pnPullRulePanel.TabIndex = 2
        '
        'tbPullRate
        '
        Me.tbPullRate.EditAs = Infragistics.Win.UltraWinMaskedEdit.EditAsType.Integer
        Me.tbPullRate.InputMask = "nnn"
        Me.tbPullRate.Location = New System.Drawing.Point(113, 4)
        Me.tbPullRate.MaxValue = 999
        Me.tbPullRate.MinValue = 1
        Me.tbPullRate.Name = "tbPullRate"
        Me.tbPullRate.Nullable = False
        Me.tbPullRate.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.tbPullRate.Size = New System.Drawing.Size(29, 20)
        Me.tbPullRate.TabIndex = 3
        Me.tbPullRate.Text = "90"
        '
        'bnBrowseForPull
        '
        Me.bnBrowseForPull.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista
        Me.bnBrowseForPull.Location = New System.Drawing.Point(477, 27)
        Me.bnBrowseForPull.Name = "bnBrowseForPull"
        Me.bnBrowseForPull.Size = New System.Drawing.Size(25, 23)
        Me.bnBrowseForPull.TabIndex = 5
        Me.bnBrowseForPull.Text = "..."
        '
        'lbPullRateMin
        '
        Me.lbPullRateMin.AutoSize = True
        Me.lbPullRateMin.Location = New System.Drawing.Point(148, 7)
        Me.lbPullRateMin.Name = "lbPullRateMin"
        Me.lbPullRateMin.Size = New System.Drawing.Size(46, 13)
        Me.lbPullRateMin.TabIndex = 11
        Me.lbPullRateMin.Text = "minutes."
        '
        'tbMasterComputer
        '
        Me.tbMasterComputer.Location = New System.Drawing.Point(113, 28)
        Me.tbMasterComputer.Name = "tbMasterComputer"
        Me.tbMasterComputer.Size = New System.Drawing.Size(358, 20)
        Me.tbMasterComputer.TabIndex = 4
        '
        'lbMasterName
        '
        Me.lbMasterName.AutoSize = True
        Me.lbMasterName.Location = New System.Drawing.Point(10, 31)
        Me.lbMasterName.Name = "lbMasterName"
        Me.lbMasterName.Size = New System.Drawing.Size(97, 13)
        Me.lbMasterName.TabIndex = 8
        Me.lbMasterName.Text = "Pull from computer:"
        '
        'lbPullRate
        '
        Me.lbPullRate.AutoSize = True
        Me.lbPullRate.Location = New System.Drawing.Point(43, 7)
        Me.lbPullRate.Name = "lbPullRate"
        Me.lbPullRate.Size = New System.Drawing.Size(64, 13)
        Me.lbPullRate.TabIndex = 7
        Me.lbPullRate.Text = "Pull interval:"
        '
        'pnPushLogsPanel
        '
        Me.pnPushLogsPanel.BackColor = System.Drawing.Color.Transparent
        Me.pnPushLogsPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnPushLogsPanel.Controls.Add(Me.bnPushBlackout)
        Me.pnPushLogsPanel.Controls.Add(Me.tbPushRate)
        Me.pnPushLogsPanel.Controls.Add(Me.bnBrowseForLogPush)
        Me.pnPushLogsPanel.Controls.Add(Me.lbPushRateMin)
        Me.pnPushLogsPanel.Controls.Add(Me.tbPushFolder)
        Me.pnPushLogsPanel.Controls.Add(Me.lbPushFolder)
        Me.pnPushLogsPanel.Controls.Add(Me.lbPushRate)
        Me.pnPushLogsPanel.Location = New System.Drawing.Point(25, 127)
        Me.pnPushLogsPanel.Name = "pnPushLogsPanel"
        Me.pnPushLogsPanel.Size = New System.Drawing.Size(507, 60)
        Me.pnPushLogsPanel.TabIndex = 7
        '
        'bnPushBlackout
        '
        Me.bnPushBlackout.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista
        Me.bnPushBlackout.Location = New System.Drawing.Point(200, 3)
        Me.bnPushBlackout.Name = "bnPushBlackout"
        Me.bnPushBlackout.Size = New System.Drawing.Size(120, 23)
        Me.bnPushBlackout.TabIndex = 12
        Me.bnPushBlackout.Text = "Set push blackout"
        UltraToolTipInfo4.ToolTipText = "Define what timeslots log pushing is allowed."
        UltraToolTipInfo4.ToolTipTitle = "Log Push Blackouts"
        Me.uttmTips.SetUltraToolTip(Me.bnPushBlackout, UltraToolTipInfo4)
        '
        'tbPushRate
        '
        Me.tbPushRate.EditAs = Infragistics.Win.UltraWinMaskedEdit.EditAsType.Integer
        Me.tbPushRate.InputMask = "nnn"
        Me.tbPushRate.Location = New System.Drawing.Point(113, 4)
        Me.tbPushRate.MaxValue = 999
        Me.tbPushRate.MinValue = 1
        Me.tbPushRate.Name = "tbPushRate"
        Me.tbPushRate.Nullable = False
        Me.tbPushRate.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.tbPushRate.Size = New System.Drawing.Size(29, 20)
        Me.tbPushRate.TabIndex = 8
        Me.tbPushRate.Text = "60"
        '
        'bnBrowseForLogPush
        '
        Me.bnBrowseForLogPush.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista
        Me.bnBrowseForLogPush.Location = New System.Drawing.Point(477, 29)
        Me.bnBrowseForLogPush.Name = "bnBrowseForLogPush"
        Me.bnBrowseForLogPush.Size = New System.Drawing.Size(25, 23)
        Me.bnBrowseForLogPush.TabIndex = 10
        Me.bnBrowseForLogPush.Text = "..."
        '
        'lbPushRateMin
        '
        Me.lbPushRateMin.AutoSize = True
        Me.lbPushRateMin.Location = New System.Drawing.Point(148, 8)
        Me.lbPushRateMin.Name = "lbPushRateMin"
        Me.lbPushRateMin.Size = New System.Drawing.Size(46, 13)
        Me.lbPushRateMin.TabIndex = 11
        Me.lbPushRateMin.Text = "minutes."
        '
        'tbPushFolder
        '
        Me.tbPushFolder.Location = New System.Drawing.Point(113, 30)
        Me.tbPushFolder.Name = "tbPushFolder"
        Me.tbPushFolder.Size = New System.Drawing.Size(358, 20)
        Me.tbPushFolder.TabIndex = 9
        '
        'lbPushFolder
        '
        Me.lbPushFolder.AutoSize = True
        Me.lbPushFolder.Location = New System.Drawing.Point(32, 34)
        Me.lbPushFolder.Name = "lbPushFolder"
        Me.lbPushFolder.Size = New System.Drawing.Size(75, 13)
        Me.lbPushFolder.TabIndex = 8
        Me.lbPushFolder.Text = "Push to folder:"
        '
        'lbPushRate
        '
        Me.lbPushRate.AutoSize = True
        Me.lbPushRate.Location = New System.Drawing.Point(36, 8)
        Me.lbPushRate.Name = "lbPushRate"
        Me.lbPushRate.Size = New System.Drawing.Size(71, 13)
        Me.lbPushRate.TabIndex = 7
        Me.lbPushRate.Text = "Push interval:"
        '
        'cbPullRules
        '
        Me.cbPullRules.AutoSize = True
        Me.cbPullRules.BackColor = System.Drawing.Color.Transparent
        Me.cbPullRules.Location = New System.Drawing.Point(13, 9)
        Me.cbPullRules.Name = "cbPullRules"
        Me.cbPullRules.Size = New System.Drawing.Size(68, 17)
        Me.cbPullRules.TabIndex = 1
        Me.cbPullRules.Text = "Pull rules"
        Me.cbPullRules.UseVisualStyleBackColor = False
        '
        'cbPushMaster
        '
        Me.cbPushMaster.AutoSize = True
        Me.cbPushMaster.BackColor = System.Drawing.Color.Transparent
        Me.cbPushMaster.Location = New System.Drawing.Point(13, 107)
        Me.cbPushMaster.Name = "cbPushMaster"
        Me.cbPushMaster.Size = New System.Drawing.Size(98, 17)
        Me.cbPushMaster.TabIndex = 6
        Me.cbPushMaster.Text = "Push audit logs"
        Me.cbPushMaster.UseVisualStyleBackColor = False
        '
        'UltraTabPageControl6
        '
        Me.UltraTabPageControl6.Controls.Add(Me.pnPublishOptions)
        Me.UltraTabPageControl6.Controls.Add(Me.cbPublish)
        Me.UltraTabPageControl6.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl6.Name = "UltraTabPageControl6"
        Me.UltraTabPageControl6.Size = New System.Drawing.Size(557, 192)
        '
        'pnPublishOptions
        '
        Me.pnPublishOptions.BackColor = System.Drawing.Color.Transparent
        Me.pnPublishOptions.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnPublishOptions.Controls.Add(Me.bnPublishBlackout)
        Me.pnPublishOptions.Controls.Add(Me.cbIncludeAllSlaves)
        Me.pnPublishOptions.Controls.Add(Me.upbWebConsoleInfo)
        Me.pnPublishOptions.Controls.Add(Me.ntbPublishAge)
        Me.pnPublishOptions.Controls.Add(Me.ntbPublishRate)
        Me.pnPublishOptions.Controls.Add(Me.bnExportBrowse)
        Me.pnPublishOptions.Controls.Add(Me.Label13)
        Me.pnPublishOptions.Controls.Add(Me.Label14)
        Me.pnPublishOptions.Controls.Add(Me.Label10)
        Me.pnPublishOptions.Controls.Add(Me.tbPublishFolder)
        Me.pnPublishOptions.Controls.Add(Me.Label11)
        Me.pnPublishOptions.Controls.Add(Me.Label12)
        Me.pnPublishOptions.Location = New System.Drawing.Point(13, 27)
        Me.pnPublishOptions.Name = "pnPublishOptions"
        Me.pnPublishOptions.Size = New System.Drawing.Size(530, 145)
        Me.pnPublishOptions.TabIndex = 2
        '
        'bnPublishBlackout
        '
        Me.bnPublishBlackout.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista
        Me.bnPublishBlackout.Location = New System.Drawing.Point(230, 8)
        Me.bnPublishBlackout.Name = "bnPublishBlackout"
        Me.bnPublishBlackout.Size = New System.Drawing.Size(120, 23)
        Me.bnPublishBlackout.TabIndex = 30
        Me.bnPublishBlackout.Text = "Set publish blackout"
        UltraToolTipInfo5.ToolTipText = "Define what timeslots log publishing is allowed."
        UltraToolTipInfo5.ToolTipTitle = "Publish blackouts"
        Me.uttmTips.SetUltraToolTip(Me.bnPublishBlackout, UltraToolTipInfo5)
        '
        'cbIncludeAllSlaves
        '
        Me.cbIncludeAllSlaves.AutoSize = True
        Me.cbIncludeAllSlaves.BackColor = System.Drawing.Color.Transparent
        Me.cbIncludeAllSlaves.Location = New System.Drawing.Point(17, 111)
        Me.cbIncludeAllSlaves.Name = "cbIncludeAllSlaves"
        Me.cbIncludeAllSlaves.Size = New System.Drawing.Size(166, 17)
        Me.cbIncludeAllSlaves.TabIndex = 29
        Me.cbIncludeAllSlaves.Text = "Include workstation audit logs"
        Me.cbIncludeAllSlaves.UseVisualStyleBackColor = False
        '
        'upbWebConsoleInfo
        '
        Me.upbWebConsoleInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.upbWebConsoleInfo.BorderShadowColor = System.Drawing.Color.Empty
        Me.upbWebConsoleInfo.Image = CType(resources.GetObject("upbWebConsoleInfo.Image"), Object)
        Me.upbWebConsoleInfo.Location = New System.Drawing.Point(499, 9)
        Me.upbWebConsoleInfo.Name = "upbWebConsoleInfo"
        Me.upbWebConsoleInfo.Size = New System.Drawing.Size(26, 26)
        Me.upbWebConsoleInfo.TabIndex = 28
        UltraToolTipInfo6.ToolTipText = "hello"
        Me.uttmTips.SetUltraToolTip(Me.upbWebConsoleInfo, UltraToolTipInfo6)
        '
        'ntbPublishAge
        '
        Me.ntbPublishAge.EditAs = Infragistics.Win.UltraWinMaskedEdit.EditAsType.Integer
        Me.ntbPublishAge.InputMask = "nnn"
        Me.ntbPublishAge.Location = New System.Drawing.Point(98, 38)
        Me.ntbPublishAge.MaxValue = 999
        Me.ntbPublishAge.MinValue = 1
        Me.ntbPublishAge.Name = "ntbPublishAge"
        Me.ntbPublishAge.Nullable = False
        Me.ntbPublishAge.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.ntbPublishAge.Size = New System.Drawing.Size(29, 20)
        Me.ntbPublishAge.TabIndex = 4
        Me.ntbPublishAge.Text = "60"
        '
        'ntbPublishRate
        '
        Me.ntbPublishRate.EditAs = Infragistics.Win.UltraWinMaskedEdit.EditAsType.Integer
        Me.ntbPublishRate.InputMask = "nnn"
        Me.ntbPublishRate.Location = New System.Drawing.Point(134, 9)
        Me.ntbPublishRate.MaxValue = 999
        Me.ntbPublishRate.MinValue = 1
        Me.ntbPublishRate.Name = "ntbPublishRate"
        Me.ntbPublishRate.Nullable = False
        Me.ntbPublishRate.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.ntbPublishRate.Size = New System.Drawing.Size(29, 20)
        Me.ntbPublishRate.TabIndex = 3
        Me.ntbPublishRate.Text = "60"
        '
        'bnExportBrowse
        '
        Me.bnExportBrowse.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista
        Me.bnExportBrowse.Location = New System.Drawing.Point(500, 84)
        Me.bnExportBrowse.Name = "bnExportBrowse"
        Me.bnExportBrowse.Size = New System.Drawing.Size(25, 23)
        Me.bnExportBrowse.TabIndex = 6
        Me.bnExportBrowse.Text = "..."
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(129, 42)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(108, 13)
        Me.Label13.TabIndex = 19
        Me.Label13.Text = "days of auditing data."
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(14, 42)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(81, 13)
        Me.Label14.TabIndex = 17
        Me.Label14.Text = "Publish the last "
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(167, 13)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(46, 13)
        Me.Label10.TabIndex = 16
        Me.Label10.Text = "minutes."
        '
        'tbPublishFolder
        '
        Me.tbPublishFolder.Location = New System.Drawing.Point(26, 85)
        Me.tbPublishFolder.Name = "tbPublishFolder"
        Me.tbPublishFolder.Size = New System.Drawing.Size(468, 20)
        Me.tbPublishFolder.TabIndex = 5
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(14, 67)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(99, 13)
        Me.Label11.TabIndex = 13
        Me.Label11.Text = "Folder to publish to:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(14, 13)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(113, 13)
        Me.Label12.TabIndex = 12
        Me.Label12.Text = "Publish audit log every"
        '
        'cbPublish
        '
        Me.cbPublish.AutoSize = True
        Me.cbPublish.BackColor = System.Drawing.Color.Transparent
        Me.cbPublish.Location = New System.Drawing.Point(13, 7)
        Me.cbPublish.Name = "cbPublish"
        Me.cbPublish.Size = New System.Drawing.Size(223, 17)
        Me.cbPublish.TabIndex = 1
        Me.cbPublish.Text = "Publish audit logs to Microsoft Access File"
        Me.cbPublish.UseVisualStyleBackColor = False
        '
        'bnCancel
        '
        Appearance5.Image = My.Resources.Resources.Close16x16
        Me.bnCancel.Appearance = Appearance5
        Me.bnCancel.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista
        Me.bnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bnCancel.Location = New System.Drawing.Point(477, 220)
        Me.bnCancel.Name = "bnCancel"
        Me.bnCancel.Size = New System.Drawing.Size(78, 27)
        Me.bnCancel.TabIndex = 11
        Me.bnCancel.Text = "Cancel"
        Me.bnCancel.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bnOK
        '
        Appearance4.Image = My.Resources.Resources.OK16x16
        Me.bnOK.Appearance = Appearance4
        Me.bnOK.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista
        Me.bnOK.Location = New System.Drawing.Point(395, 220)
        Me.bnOK.Name = "bnOK"
        Me.bnOK.Size = New System.Drawing.Size(78, 27)
        Me.bnOK.TabIndex = 10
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
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl5)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl6)
        Me.UltraTabControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.UltraTabControl1.Location = New System.Drawing.Point(0, 0)
        Me.UltraTabControl1.Name = "UltraTabControl1"
        Me.UltraTabControl1.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.UltraTabControl1.Size = New System.Drawing.Size(559, 215)
        Me.UltraTabControl1.TabIndex = 12
        UltraTab1.TabPage = Me.UltraTabPageControl1
        UltraTab1.Text = "Network options"
        UltraTab2.TabPage = Me.UltraTabPageControl2
        UltraTab2.Text = "Console options"
        UltraTab3.TabPage = Me.UltraTabPageControl3
        UltraTab3.Text = "Service options"
        UltraTab4.TabPage = Me.UltraTabPageControl4
        UltraTab4.Text = "Security"
        UltraTab5.TabPage = Me.UltraTabPageControl5
        UltraTab5.Text = "Pull rules/Push data"
        UltraTab6.TabPage = Me.UltraTabPageControl6
        UltraTab6.Text = "Publish"
        Me.UltraTabControl1.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1, UltraTab2, UltraTab3, UltraTab4, UltraTab5, UltraTab6})
        Me.UltraTabControl1.ViewStyle = Infragistics.Win.UltraWinTabControl.ViewStyle.Office2007
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(557, 192)
        '
        'comboTransformation
        '
        Me.comboTransformation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboTransformation.Items.AddRange(New Object() {"No Transformation", "Force paths to lower case", "Force paths to upper case"})
        Me.comboTransformation.Location = New System.Drawing.Point(136, 112)
        Me.comboTransformation.Name = "comboTransformation"
        Me.comboTransformation.Size = New System.Drawing.Size(232, 21)
        Me.comboTransformation.TabIndex = 10
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label4.Location = New System.Drawing.Point(33, 115)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(101, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Path transformation:"
        '
        'Configure
        '
        Me.AcceptButton = Me.bnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.bnCancel
        Me.ClientSize = New System.Drawing.Size(559, 252)
        Me.Controls.Add(Me.UltraTabControl1)
        Me.Controls.Add(Me.bnCancel)
        Me.Controls.Add(Me.bnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "Configure"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Configure"
        Me.UltraTabPageControl1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.UltraTabPageControl2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.uneProxyPort, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.UltraTabPageControl3.ResumeLayout(False)
        Me.UltraTabPageControl3.PerformLayout()
        Me.UltraTabPageControl4.ResumeLayout(False)
        Me.UltraTabPageControl4.PerformLayout()
        Me.UltraTabPageControl5.ResumeLayout(False)
        Me.UltraTabPageControl5.PerformLayout()
        Me.pnPullRulePanel.ResumeLayout(False)
        Me.pnPullRulePanel.PerformLayout()
        Me.pnPushLogsPanel.ResumeLayout(False)
        Me.pnPushLogsPanel.PerformLayout()
        Me.UltraTabPageControl6.ResumeLayout(False)
        Me.UltraTabPageControl6.PerformLayout()
        Me.pnPublishOptions.ResumeLayout(False)
        Me.pnPublishOptions.PerformLayout()
        CType(Me.UltraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
