Partial Class DefineVaultRuleDlg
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
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ResourceArea As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DefineVaultRuleDlg))
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab3 As Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab4 As Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab5 As Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab6 As Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab7 As Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab8 As Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab9 As Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraToolTipInfo1 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("Should the rule check the rename TO name for denying? " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Warning: Microsoft Office products will NOT be able t" & _
                "o save files." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10), Infragistics.Win.ToolTipImage.Default, "What's this?", Infragistics.Win.DefaultableBoolean.[Default])
        Dim UltraToolTipInfo2 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("Check to only deny file extension changes.", Infragistics.Win.ToolTipImage.Default, "What's this?", Infragistics.Win.DefaultableBoolean.[Default])
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        UltraTab1 = New Infragistics.Win.UltraWinTabControl.UltraTab
        UltraTab2 = New Infragistics.Win.UltraWinTabControl.UltraTab
        UltraTab3 = New Infragistics.Win.UltraWinTabControl.UltraTab
        UltraTab4 = New Infragistics.Win.UltraWinTabControl.UltraTab
        UltraTab5 = New Infragistics.Win.UltraWinTabControl.UltraTab
        UltraTab6 = New Infragistics.Win.UltraWinTabControl.UltraTab
        UltraTab7 = New Infragistics.Win.UltraWinTabControl.UltraTab
        UltraTab8 = New Infragistics.Win.UltraWinTabControl.UltraTab
        UltraTab9 = New Infragistics.Win.UltraWinTabControl.UltraTab
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.cbSendEmail = New System.Windows.Forms.CheckBox
        Me.ugbEmail = New Infragistics.Win.Misc.UltraGroupBox
        Me.tbSendTo = New System.Windows.Forms.TextBox
        Me.UltraLabel6 = New Infragistics.Win.Misc.UltraLabel
        Me.cbThresholdActive = New System.Windows.Forms.CheckBox
        Me.ugbBulkOperations = New Infragistics.Win.Misc.UltraGroupBox
        Me.uneThresholdAge = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel
        Me.uneThresholdLimit = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.UltraLabel4 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel5 = New Infragistics.Win.Misc.UltraLabel
        Me.lblWarning = New System.Windows.Forms.Label
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.cbFixed = New System.Windows.Forms.CheckBox
        Me.cbRemovable = New System.Windows.Forms.CheckBox
        Me.cbDVDDrives = New System.Windows.Forms.CheckBox
        Me.cbDriveLess = New System.Windows.Forms.CheckBox
        Me.cbRemote = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.cbAppliesToFiles = New System.Windows.Forms.CheckBox
        Me.cbAppliesToFolders = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cbServers = New System.Windows.Forms.CheckBox
        Me.cbEndpoints = New System.Windows.Forms.CheckBox
        Me.UltraTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.Label3 = New System.Windows.Forms.Label
        Me.cbOnlyNotDigitalSignature = New System.Windows.Forms.CheckBox
        Me.cbOnlyDigitalSignature = New System.Windows.Forms.CheckBox
        Me.cbUseEncryption = New System.Windows.Forms.CheckBox
        Me.bnRemoveProgram = New Infragistics.Win.Misc.UltraButton
        Me.bnEditProgram = New Infragistics.Win.Misc.UltraButton
        Me.bnAddProgram = New Infragistics.Win.Misc.UltraButton
        Me.ProgramNameFilterViewList = New SoxCommon.SoxViewListBox
        Me.UltraTabPageControl4 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.bnShowMatchingGroupMembers = New Infragistics.Win.Misc.UltraButton
        Me.bnDeleteGroup = New Infragistics.Win.Misc.UltraButton
        Me.GroupNameFilterViewList = New SoxCommon.SoxViewListBox
        Me.bnEditGroup = New Infragistics.Win.Misc.UltraButton
        Me.bnAddGroup = New Infragistics.Win.Misc.UltraButton
        Me.UltraTabPageControl8 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.bnDeleteMachine = New Infragistics.Win.Misc.UltraButton
        Me.bnEditMachine = New Infragistics.Win.Misc.UltraButton
        Me.bnAddMachine = New Infragistics.Win.Misc.UltraButton
        Me.MachineNameFilterViewList = New SoxCommon.SoxViewListBox
        Me.UltraTabPageControl3 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.tmSlotFilters = New Utility.TimeFrame
        Me.UltraTabPageControl5 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel
        Me.lbSignatureFilters = New System.Windows.Forms.ListBox
        Me.bnRemoveSignature = New Infragistics.Win.Misc.UltraButton
        Me.bnEditSignature = New Infragistics.Win.Misc.UltraButton
        Me.bnAddSignature = New Infragistics.Win.Misc.UltraButton
        Me.UltraTabPageControl6 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel
        Me.lbSizeFilters = New System.Windows.Forms.ListBox
        Me.bnDeleteSizeFilter = New Infragistics.Win.Misc.UltraButton
        Me.bnEditSizeFilter = New Infragistics.Win.Misc.UltraButton
        Me.bnAddSizeFilter = New Infragistics.Win.Misc.UltraButton
        Me.UltraTabPageControl7 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.UltraGroupBox5 = New Infragistics.Win.Misc.UltraGroupBox
        Me.cbBreakSafeSave = New System.Windows.Forms.CheckBox
        Me.cbAllowNonTypeRenames = New System.Windows.Forms.CheckBox
        Me.UltraGroupBox4 = New Infragistics.Win.Misc.UltraGroupBox
        Me.upbAlertIDInfo = New Infragistics.Win.UltraWinEditors.UltraPictureBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblAlertID = New System.Windows.Forms.Label
        Me.umeAlertID = New Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit
        Me.comboEventType = New System.Windows.Forms.ComboBox
        Me.UltraGroupBox2 = New Infragistics.Win.Misc.UltraGroupBox
        Me.upbAuditStormInfo = New Infragistics.Win.UltraWinEditors.UltraPictureBox
        Me.cbEnableAuditStormThrottle = New System.Windows.Forms.CheckBox
        Me.UltraTabPageControl9 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.OperationsBox = New System.Windows.Forms.GroupBox
        Me.bnSelectAll = New Infragistics.Win.Misc.UltraButton
        Me.ContentOperationsGroupBox = New System.Windows.Forms.GroupBox
        Me.cbWrite = New System.Windows.Forms.CheckBox
        Me.cbRead = New System.Windows.Forms.CheckBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.upbRenameInfo = New Infragistics.Win.UltraWinEditors.UltraPictureBox
        Me.cbCreate = New System.Windows.Forms.CheckBox
        Me.cbDelete = New System.Windows.Forms.CheckBox
        Me.cbSetSecurity = New System.Windows.Forms.CheckBox
        Me.cbRename = New System.Windows.Forms.CheckBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.cbOpenDelete = New System.Windows.Forms.CheckBox
        Me.cbOpenWrite = New System.Windows.Forms.CheckBox
        Me.cbOpenRead = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.RuleName = New System.Windows.Forms.TextBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.bnRemoveFilename = New Infragistics.Win.Misc.UltraButton
        Me.bnEditFilename = New Infragistics.Win.Misc.UltraButton
        Me.bnAddFilename = New Infragistics.Win.Misc.UltraButton
        Me.FilenameFilterViewList = New SoxCommon.FileViewListBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.bnShowMatchingUsers = New Infragistics.Win.Misc.UltraButton
        Me.bnDeleteUsername = New Infragistics.Win.Misc.UltraButton
        Me.bnEditUserName = New Infragistics.Win.Misc.UltraButton
        Me.bnAddUserName = New Infragistics.Win.Misc.UltraButton
        Me.UsernameFilterViewList = New SoxCommon.SoxViewListBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Comment = New System.Windows.Forms.TextBox
        Me.bnOK = New Infragistics.Win.Misc.UltraButton
        Me.bnCancel = New Infragistics.Win.Misc.UltraButton
        Me.uttmTips = New Infragistics.Win.UltraWinToolTip.UltraToolTipManager(Me.components)
        Me.UltraTabControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.UltraTabPageControl1.SuspendLayout()
        CType(Me.ugbEmail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbEmail.SuspendLayout()
        CType(Me.ugbBulkOperations, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbBulkOperations.SuspendLayout()
        CType(Me.uneThresholdAge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uneThresholdLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.UltraTabPageControl2.SuspendLayout()
        Me.UltraTabPageControl4.SuspendLayout()
        Me.UltraTabPageControl8.SuspendLayout()
        Me.UltraTabPageControl3.SuspendLayout()
        Me.UltraTabPageControl5.SuspendLayout()
        Me.UltraTabPageControl6.SuspendLayout()
        Me.UltraTabPageControl7.SuspendLayout()
        CType(Me.UltraGroupBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox5.SuspendLayout()
        CType(Me.UltraGroupBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox4.SuspendLayout()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox2.SuspendLayout()
        Me.UltraTabPageControl9.SuspendLayout()
        Me.OperationsBox.SuspendLayout()
        Me.ContentOperationsGroupBox.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.UltraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'UltraTabPageControl1
        '
        Me.UltraTabPageControl1.Controls.Add(Me.cbSendEmail)
        Me.UltraTabPageControl1.Controls.Add(Me.ugbEmail)
        Me.UltraTabPageControl1.Controls.Add(Me.cbThresholdActive)
        Me.UltraTabPageControl1.Controls.Add(Me.ugbBulkOperations)
        Me.UltraTabPageControl1.Controls.Add(Me.lblWarning)
        Me.UltraTabPageControl1.Controls.Add(Me.UltraGroupBox1)
        Me.UltraTabPageControl1.Location = New System.Drawing.Point(1, 43)
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        Me.UltraTabPageControl1.Size = New System.Drawing.Size(616, 157)
        '
        'cbSendEmail
        '
        Me.cbSendEmail.AutoSize = True
        Me.cbSendEmail.BackColor = System.Drawing.Color.Transparent
        Me.cbSendEmail.Location = New System.Drawing.Point(253, 7)
        Me.cbSendEmail.Name = "cbSendEmail"
        Me.cbSendEmail.Size = New System.Drawing.Size(148, 17)
        Me.cbSendEmail.TabIndex = 17
        Me.cbSendEmail.Text = "Send e-mail on rule match"
        Me.cbSendEmail.UseVisualStyleBackColor = False
        '
        'ugbEmail
        '
        Appearance1.BackColor = System.Drawing.Color.Transparent
        Me.ugbEmail.Appearance = Appearance1
        Me.ugbEmail.Controls.Add(Me.tbSendTo)
        Me.ugbEmail.Controls.Add(Me.UltraLabel6)
        Me.ugbEmail.Location = New System.Drawing.Point(252, 12)
        Me.ugbEmail.Name = "ugbEmail"
        Me.ugbEmail.Size = New System.Drawing.Size(356, 44)
        Me.ugbEmail.TabIndex = 16
        '
        'tbSendTo
        '
        Me.tbSendTo.Location = New System.Drawing.Point(87, 16)
        Me.tbSendTo.Name = "tbSendTo"
        Me.tbSendTo.Size = New System.Drawing.Size(258, 20)
        Me.tbSendTo.TabIndex = 11
        '
        'UltraLabel6
        '
        Appearance2.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel6.Appearance = Appearance2
        Me.UltraLabel6.AutoSize = True
        Me.UltraLabel6.Location = New System.Drawing.Point(41, 19)
        Me.UltraLabel6.Name = "UltraLabel6"
        Me.UltraLabel6.Size = New System.Drawing.Size(46, 14)
        Me.UltraLabel6.TabIndex = 10
        Me.UltraLabel6.Text = "Send to:"
        '
        'cbThresholdActive
        '
        Me.cbThresholdActive.AutoSize = True
        Me.cbThresholdActive.BackColor = System.Drawing.Color.Transparent
        Me.cbThresholdActive.Location = New System.Drawing.Point(253, 67)
        Me.cbThresholdActive.Name = "cbThresholdActive"
        Me.cbThresholdActive.Size = New System.Drawing.Size(266, 17)
        Me.cbThresholdActive.TabIndex = 9
        Me.cbThresholdActive.Text = "Only apply rule after a threshold has been reached."
        Me.cbThresholdActive.UseVisualStyleBackColor = False
        '
        'ugbBulkOperations
        '
        Appearance3.BackColor = System.Drawing.Color.Transparent
        Me.ugbBulkOperations.Appearance = Appearance3
        Me.ugbBulkOperations.Controls.Add(Me.uneThresholdAge)
        Me.ugbBulkOperations.Controls.Add(Me.UltraLabel3)
        Me.ugbBulkOperations.Controls.Add(Me.uneThresholdLimit)
        Me.ugbBulkOperations.Controls.Add(Me.UltraLabel4)
        Me.ugbBulkOperations.Controls.Add(Me.UltraLabel5)
        Me.ugbBulkOperations.Location = New System.Drawing.Point(252, 74)
        Me.ugbBulkOperations.Name = "ugbBulkOperations"
        Me.ugbBulkOperations.Size = New System.Drawing.Size(357, 64)
        Me.ugbBulkOperations.TabIndex = 15
        '
        'uneThresholdAge
        '
        Me.uneThresholdAge.Location = New System.Drawing.Point(184, 34)
        Me.uneThresholdAge.MaskDisplayMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.Raw
        Me.uneThresholdAge.MaskInput = "nnnnnnnnn"
        Me.uneThresholdAge.Name = "uneThresholdAge"
        Me.uneThresholdAge.NullText = "0"
        Me.uneThresholdAge.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.uneThresholdAge.Size = New System.Drawing.Size(53, 21)
        Me.uneThresholdAge.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        Me.uneThresholdAge.SpinWrap = True
        Me.uneThresholdAge.TabIndex = 13
        '
        'UltraLabel3
        '
        Appearance4.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel3.Appearance = Appearance4
        Me.UltraLabel3.AutoSize = True
        Me.UltraLabel3.Location = New System.Drawing.Point(29, 14)
        Me.UltraLabel3.Name = "UltraLabel3"
        Me.UltraLabel3.Size = New System.Drawing.Size(177, 14)
        Me.UltraLabel3.TabIndex = 10
        Me.UltraLabel3.Text = "Activate rule when the threshold of"
        '
        'uneThresholdLimit
        '
        Me.uneThresholdLimit.Location = New System.Drawing.Point(46, 34)
        Me.uneThresholdLimit.MaskDisplayMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.Raw
        Me.uneThresholdLimit.MaskInput = "nnnnnnnnn"
        Me.uneThresholdLimit.Name = "uneThresholdLimit"
        Me.uneThresholdLimit.NullText = "0"
        Me.uneThresholdLimit.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.uneThresholdLimit.Size = New System.Drawing.Size(53, 21)
        Me.uneThresholdLimit.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        Me.uneThresholdLimit.SpinWrap = True
        Me.uneThresholdLimit.TabIndex = 11
        '
        'UltraLabel4
        '
        Appearance5.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel4.Appearance = Appearance5
        Me.UltraLabel4.AutoSize = True
        Me.UltraLabel4.Location = New System.Drawing.Point(103, 37)
        Me.UltraLabel4.Name = "UltraLabel4"
        Me.UltraLabel4.Size = New System.Drawing.Size(79, 14)
        Me.UltraLabel4.TabIndex = 12
        Me.UltraLabel4.Text = "matches within"
        '
        'UltraLabel5
        '
        Appearance6.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel5.Appearance = Appearance6
        Me.UltraLabel5.AutoSize = True
        Me.UltraLabel5.Location = New System.Drawing.Point(243, 37)
        Me.UltraLabel5.Name = "UltraLabel5"
        Me.UltraLabel5.Size = New System.Drawing.Size(102, 14)
        Me.UltraLabel5.TabIndex = 14
        Me.UltraLabel5.Text = "minutes is reached."
        '
        'lblWarning
        '
        Me.lblWarning.BackColor = System.Drawing.Color.Transparent
        Me.lblWarning.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWarning.ForeColor = System.Drawing.Color.Red
        Me.lblWarning.Location = New System.Drawing.Point(4, 142)
        Me.lblWarning.Name = "lblWarning"
        Me.lblWarning.Size = New System.Drawing.Size(560, 13)
        Me.lblWarning.TabIndex = 7
        Me.lblWarning.Text = "Scope not set. Select something in the 'Rule applies to' section."
        Me.lblWarning.Visible = False
        '
        'UltraGroupBox1
        '
        Appearance7.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox1.Appearance = Appearance7
        Me.UltraGroupBox1.Controls.Add(Me.GroupBox6)
        Me.UltraGroupBox1.Controls.Add(Me.GroupBox2)
        Me.UltraGroupBox1.Controls.Add(Me.GroupBox1)
        Me.UltraGroupBox1.Location = New System.Drawing.Point(4, 4)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(242, 135)
        Me.UltraGroupBox1.TabIndex = 0
        Me.UltraGroupBox1.Text = "Rule applies to"
        Me.UltraGroupBox1.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.cbFixed)
        Me.GroupBox6.Controls.Add(Me.cbRemovable)
        Me.GroupBox6.Controls.Add(Me.cbDVDDrives)
        Me.GroupBox6.Controls.Add(Me.cbDriveLess)
        Me.GroupBox6.Controls.Add(Me.cbRemote)
        Me.GroupBox6.Location = New System.Drawing.Point(6, 13)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(125, 114)
        Me.GroupBox6.TabIndex = 11
        Me.GroupBox6.TabStop = False
        '
        'cbFixed
        '
        Me.cbFixed.AutoSize = True
        Me.cbFixed.Location = New System.Drawing.Point(6, 12)
        Me.cbFixed.Name = "cbFixed"
        Me.cbFixed.Size = New System.Drawing.Size(80, 17)
        Me.cbFixed.TabIndex = 0
        Me.cbFixed.Text = "Hard drives"
        '
        'cbRemovable
        '
        Me.cbRemovable.AutoSize = True
        Me.cbRemovable.Location = New System.Drawing.Point(6, 52)
        Me.cbRemovable.Name = "cbRemovable"
        Me.cbRemovable.Size = New System.Drawing.Size(111, 17)
        Me.cbRemovable.TabIndex = 2
        Me.cbRemovable.Text = "Removable drives"
        '
        'cbDVDDrives
        '
        Me.cbDVDDrives.AutoSize = True
        Me.cbDVDDrives.Location = New System.Drawing.Point(6, 72)
        Me.cbDVDDrives.Name = "cbDVDDrives"
        Me.cbDVDDrives.Size = New System.Drawing.Size(100, 17)
        Me.cbDVDDrives.TabIndex = 3
        Me.cbDVDDrives.Text = "CD/DVD drives"
        '
        'cbDriveLess
        '
        Me.cbDriveLess.AutoSize = True
        Me.cbDriveLess.Location = New System.Drawing.Point(6, 92)
        Me.cbDriveLess.Name = "cbDriveLess"
        Me.cbDriveLess.Size = New System.Drawing.Size(99, 17)
        Me.cbDriveLess.TabIndex = 4
        Me.cbDriveLess.Text = "Driveless (VSS)"
        '
        'cbRemote
        '
        Me.cbRemote.AutoSize = True
        Me.cbRemote.Location = New System.Drawing.Point(6, 32)
        Me.cbRemote.Name = "cbRemote"
        Me.cbRemote.Size = New System.Drawing.Size(97, 17)
        Me.cbRemote.TabIndex = 1
        Me.cbRemote.Text = "Network drives"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cbAppliesToFiles)
        Me.GroupBox2.Controls.Add(Me.cbAppliesToFolders)
        Me.GroupBox2.Location = New System.Drawing.Point(137, 13)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(99, 55)
        Me.GroupBox2.TabIndex = 10
        Me.GroupBox2.TabStop = False
        '
        'cbAppliesToFiles
        '
        Me.cbAppliesToFiles.AutoSize = True
        Me.cbAppliesToFiles.Location = New System.Drawing.Point(6, 13)
        Me.cbAppliesToFiles.Name = "cbAppliesToFiles"
        Me.cbAppliesToFiles.Size = New System.Drawing.Size(47, 17)
        Me.cbAppliesToFiles.TabIndex = 5
        Me.cbAppliesToFiles.Text = "Files"
        '
        'cbAppliesToFolders
        '
        Me.cbAppliesToFolders.AutoSize = True
        Me.cbAppliesToFolders.Location = New System.Drawing.Point(6, 33)
        Me.cbAppliesToFolders.Name = "cbAppliesToFolders"
        Me.cbAppliesToFolders.Size = New System.Drawing.Size(60, 17)
        Me.cbAppliesToFolders.TabIndex = 6
        Me.cbAppliesToFolders.Text = "Folders"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cbServers)
        Me.GroupBox1.Controls.Add(Me.cbEndpoints)
        Me.GroupBox1.Location = New System.Drawing.Point(137, 71)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(99, 55)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        '
        'cbServers
        '
        Me.cbServers.AutoSize = True
        Me.cbServers.Location = New System.Drawing.Point(6, 13)
        Me.cbServers.Name = "cbServers"
        Me.cbServers.Size = New System.Drawing.Size(62, 17)
        Me.cbServers.TabIndex = 7
        Me.cbServers.Text = "Servers"
        '
        'cbEndpoints
        '
        Me.cbEndpoints.AutoSize = True
        Me.cbEndpoints.Location = New System.Drawing.Point(6, 34)
        Me.cbEndpoints.Name = "cbEndpoints"
        Me.cbEndpoints.Size = New System.Drawing.Size(88, 17)
        Me.cbEndpoints.TabIndex = 8
        Me.cbEndpoints.Text = "Workstations"
        '
        'UltraTabPageControl2
        '
        Me.UltraTabPageControl2.Controls.Add(Me.Label3)
        Me.UltraTabPageControl2.Controls.Add(Me.cbOnlyNotDigitalSignature)
        Me.UltraTabPageControl2.Controls.Add(Me.cbOnlyDigitalSignature)
        Me.UltraTabPageControl2.Controls.Add(Me.cbUseEncryption)
        Me.UltraTabPageControl2.Controls.Add(Me.bnRemoveProgram)
        Me.UltraTabPageControl2.Controls.Add(Me.bnEditProgram)
        Me.UltraTabPageControl2.Controls.Add(Me.bnAddProgram)
        Me.UltraTabPageControl2.Controls.Add(Me.ProgramNameFilterViewList)
        Me.UltraTabPageControl2.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl2.Name = "UltraTabPageControl2"
        Me.UltraTabPageControl2.Size = New System.Drawing.Size(616, 157)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(7, 141)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(330, 13)
        Me.Label3.TabIndex = 30
        Me.Label3.Text = "Note: Program name is only available on computers running FileSure."
        '
        'cbOnlyNotDigitalSignature
        '
        Me.cbOnlyNotDigitalSignature.BackColor = System.Drawing.Color.Transparent
        Me.cbOnlyNotDigitalSignature.Location = New System.Drawing.Point(503, 68)
        Me.cbOnlyNotDigitalSignature.Name = "cbOnlyNotDigitalSignature"
        Me.cbOnlyNotDigitalSignature.Size = New System.Drawing.Size(111, 57)
        Me.cbOnlyNotDigitalSignature.TabIndex = 7
        Me.cbOnlyNotDigitalSignature.Text = "Rule applies only to programs that don't have a digitial signature"
        Me.cbOnlyNotDigitalSignature.UseVisualStyleBackColor = False
        '
        'cbOnlyDigitalSignature
        '
        Me.cbOnlyDigitalSignature.BackColor = System.Drawing.Color.Transparent
        Me.cbOnlyDigitalSignature.Location = New System.Drawing.Point(502, 5)
        Me.cbOnlyDigitalSignature.Name = "cbOnlyDigitalSignature"
        Me.cbOnlyDigitalSignature.Size = New System.Drawing.Size(111, 57)
        Me.cbOnlyDigitalSignature.TabIndex = 6
        Me.cbOnlyDigitalSignature.Text = "Rule applies only to programs that have a digitial signature"
        Me.cbOnlyDigitalSignature.UseVisualStyleBackColor = False
        '
        'cbUseEncryption
        '
        Me.cbUseEncryption.AutoSize = True
        Me.cbUseEncryption.BackColor = System.Drawing.Color.Transparent
        Me.cbUseEncryption.Location = New System.Drawing.Point(502, 134)
        Me.cbUseEncryption.Name = "cbUseEncryption"
        Me.cbUseEncryption.Size = New System.Drawing.Size(111, 17)
        Me.cbUseEncryption.TabIndex = 4
        Me.cbUseEncryption.Text = "Enable encryption"
        Me.cbUseEncryption.UseVisualStyleBackColor = False
        Me.cbUseEncryption.Visible = False
        '
        'bnRemoveProgram
        '
        Appearance8.Image = CType(ResourceArea.GetObject("Appearance8.Image"), Object)
        Appearance8.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance8.ImageVAlign = Infragistics.Win.VAlign.Top
        Me.bnRemoveProgram.Appearance = Appearance8
        Me.bnRemoveProgram.ButtonStyle = Infragistics.Win.UIElementButtonStyle.VisualStudio2005ToolbarButton
        Me.bnRemoveProgram.Location = New System.Drawing.Point(433, 109)
        Me.bnRemoveProgram.Name = "bnRemoveProgram"
        Me.bnRemoveProgram.Size = New System.Drawing.Size(60, 42)
        Me.bnRemoveProgram.TabIndex = 3
        Me.bnRemoveProgram.Text = "Remove"
        Me.bnRemoveProgram.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bnEditProgram
        '
        Appearance9.Image = CType(ResourceArea.GetObject("Appearance9.Image"), Object)
        Appearance9.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance9.ImageVAlign = Infragistics.Win.VAlign.Top
        Me.bnEditProgram.Appearance = Appearance9
        Me.bnEditProgram.ButtonStyle = Infragistics.Win.UIElementButtonStyle.VisualStudio2005ToolbarButton
        Me.bnEditProgram.Location = New System.Drawing.Point(433, 57)
        Me.bnEditProgram.Name = "bnEditProgram"
        Me.bnEditProgram.Size = New System.Drawing.Size(60, 42)
        Me.bnEditProgram.TabIndex = 2
        Me.bnEditProgram.Text = "Edit"
        Me.bnEditProgram.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bnAddProgram
        '
        Appearance10.Image = CType(ResourceArea.GetObject("Appearance10.Image"), Object)
        Appearance10.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance10.ImageVAlign = Infragistics.Win.VAlign.Top
        Me.bnAddProgram.Appearance = Appearance10
        Me.bnAddProgram.ButtonStyle = Infragistics.Win.UIElementButtonStyle.VisualStudio2005ToolbarButton
        Me.bnAddProgram.Location = New System.Drawing.Point(433, 5)
        Me.bnAddProgram.Name = "bnAddProgram"
        Me.bnAddProgram.Size = New System.Drawing.Size(60, 42)
        Me.bnAddProgram.TabIndex = 1
        Me.bnAddProgram.Text = "Add"
        Me.bnAddProgram.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'ProgramNameFilterViewList
        '
        Me.ProgramNameFilterViewList.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ProgramNameFilterViewList.Location = New System.Drawing.Point(7, 5)
        Me.ProgramNameFilterViewList.Name = "ProgramNameFilterViewList"
        Me.ProgramNameFilterViewList.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.ProgramNameFilterViewList.Size = New System.Drawing.Size(416, 134)
        Me.ProgramNameFilterViewList.TabIndex = 0
        '
        'UltraTabPageControl4
        '
        Me.UltraTabPageControl4.Controls.Add(Me.bnShowMatchingGroupMembers)
        Me.UltraTabPageControl4.Controls.Add(Me.bnDeleteGroup)
        Me.UltraTabPageControl4.Controls.Add(Me.GroupNameFilterViewList)
        Me.UltraTabPageControl4.Controls.Add(Me.bnEditGroup)
        Me.UltraTabPageControl4.Controls.Add(Me.bnAddGroup)
        Me.UltraTabPageControl4.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl4.Name = "UltraTabPageControl4"
        Me.UltraTabPageControl4.Size = New System.Drawing.Size(616, 157)
        '
        'bnShowMatchingGroupMembers
        '
        Me.bnShowMatchingGroupMembers.ButtonStyle = Infragistics.Win.UIElementButtonStyle.VisualStudio2005ToolbarButton
        Me.bnShowMatchingGroupMembers.Location = New System.Drawing.Point(499, 6)
        Me.bnShowMatchingGroupMembers.Name = "bnShowMatchingGroupMembers"
        Me.bnShowMatchingGroupMembers.Size = New System.Drawing.Size(64, 146)
        Me.bnShowMatchingGroupMembers.TabIndex = 4
        Me.bnShowMatchingGroupMembers.Text = "Show matching group members"
        Me.bnShowMatchingGroupMembers.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bnDeleteGroup
        '
        Appearance11.Image = CType(ResourceArea.GetObject("Appearance11.Image"), Object)
        Appearance11.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance11.ImageVAlign = Infragistics.Win.VAlign.Top
        Me.bnDeleteGroup.Appearance = Appearance11
        Me.bnDeleteGroup.ButtonStyle = Infragistics.Win.UIElementButtonStyle.VisualStudio2005ToolbarButton
        Me.bnDeleteGroup.Location = New System.Drawing.Point(433, 109)
        Me.bnDeleteGroup.Name = "bnDeleteGroup"
        Me.bnDeleteGroup.Size = New System.Drawing.Size(60, 42)
        Me.bnDeleteGroup.TabIndex = 3
        Me.bnDeleteGroup.Text = "Remove"
        Me.bnDeleteGroup.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'GroupNameFilterViewList
        '
        Me.GroupNameFilterViewList.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.GroupNameFilterViewList.Location = New System.Drawing.Point(7, 5)
        Me.GroupNameFilterViewList.Name = "GroupNameFilterViewList"
        Me.GroupNameFilterViewList.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.GroupNameFilterViewList.Size = New System.Drawing.Size(416, 147)
        Me.GroupNameFilterViewList.TabIndex = 0
        '
        'bnEditGroup
        '
        Appearance12.Image = CType(ResourceArea.GetObject("Appearance12.Image"), Object)
        Appearance12.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance12.ImageVAlign = Infragistics.Win.VAlign.Top
        Me.bnEditGroup.Appearance = Appearance12
        Me.bnEditGroup.ButtonStyle = Infragistics.Win.UIElementButtonStyle.VisualStudio2005ToolbarButton
        Me.bnEditGroup.Location = New System.Drawing.Point(433, 57)
        Me.bnEditGroup.Name = "bnEditGroup"
        Me.bnEditGroup.Size = New System.Drawing.Size(60, 42)
        Me.bnEditGroup.TabIndex = 2
        Me.bnEditGroup.Text = "Edit"
        Me.bnEditGroup.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bnAddGroup
        '
        Appearance13.Image = CType(ResourceArea.GetObject("Appearance13.Image"), Object)
        Appearance13.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance13.ImageVAlign = Infragistics.Win.VAlign.Top
        Me.bnAddGroup.Appearance = Appearance13
        Me.bnAddGroup.ButtonStyle = Infragistics.Win.UIElementButtonStyle.VisualStudio2005ToolbarButton
        Me.bnAddGroup.Location = New System.Drawing.Point(433, 5)
        Me.bnAddGroup.Name = "bnAddGroup"
        Me.bnAddGroup.Size = New System.Drawing.Size(60, 42)
        Me.bnAddGroup.TabIndex = 1
        Me.bnAddGroup.Text = "Add"
        Me.bnAddGroup.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'UltraTabPageControl8
        '
        Me.UltraTabPageControl8.Controls.Add(Me.bnDeleteMachine)
        Me.UltraTabPageControl8.Controls.Add(Me.bnEditMachine)
        Me.UltraTabPageControl8.Controls.Add(Me.bnAddMachine)
        Me.UltraTabPageControl8.Controls.Add(Me.MachineNameFilterViewList)
        Me.UltraTabPageControl8.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl8.Name = "UltraTabPageControl8"
        Me.UltraTabPageControl8.Size = New System.Drawing.Size(616, 157)
        '
        'bnDeleteMachine
        '
        Appearance14.Image = CType(ResourceArea.GetObject("Appearance14.Image"), Object)
        Appearance14.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance14.ImageVAlign = Infragistics.Win.VAlign.Top
        Me.bnDeleteMachine.Appearance = Appearance14
        Me.bnDeleteMachine.ButtonStyle = Infragistics.Win.UIElementButtonStyle.VisualStudio2005ToolbarButton
        Me.bnDeleteMachine.Location = New System.Drawing.Point(433, 109)
        Me.bnDeleteMachine.Name = "bnDeleteMachine"
        Me.bnDeleteMachine.Size = New System.Drawing.Size(60, 42)
        Me.bnDeleteMachine.TabIndex = 7
        Me.bnDeleteMachine.Text = "Remove"
        Me.bnDeleteMachine.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bnEditMachine
        '
        Appearance15.Image = CType(ResourceArea.GetObject("Appearance15.Image"), Object)
        Appearance15.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance15.ImageVAlign = Infragistics.Win.VAlign.Top
        Me.bnEditMachine.Appearance = Appearance15
        Me.bnEditMachine.ButtonStyle = Infragistics.Win.UIElementButtonStyle.VisualStudio2005ToolbarButton
        Me.bnEditMachine.Location = New System.Drawing.Point(433, 57)
        Me.bnEditMachine.Name = "bnEditMachine"
        Me.bnEditMachine.Size = New System.Drawing.Size(60, 42)
        Me.bnEditMachine.TabIndex = 6
        Me.bnEditMachine.Text = "Edit"
        Me.bnEditMachine.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bnAddMachine
        '
        Appearance16.Image = CType(ResourceArea.GetObject("Appearance16.Image"), Object)
        Appearance16.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance16.ImageVAlign = Infragistics.Win.VAlign.Top
        Me.bnAddMachine.Appearance = Appearance16
        Me.bnAddMachine.ButtonStyle = Infragistics.Win.UIElementButtonStyle.VisualStudio2005ToolbarButton
        Me.bnAddMachine.Location = New System.Drawing.Point(433, 5)
        Me.bnAddMachine.Name = "bnAddMachine"
        Me.bnAddMachine.Size = New System.Drawing.Size(60, 42)
        Me.bnAddMachine.TabIndex = 5
        Me.bnAddMachine.Text = "Add"
        Me.bnAddMachine.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'MachineNameFilterViewList
        '
        Me.MachineNameFilterViewList.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.MachineNameFilterViewList.Location = New System.Drawing.Point(7, 5)
        Me.MachineNameFilterViewList.Name = "MachineNameFilterViewList"
        Me.MachineNameFilterViewList.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.MachineNameFilterViewList.Size = New System.Drawing.Size(416, 147)
        Me.MachineNameFilterViewList.TabIndex = 4
        '
        'UltraTabPageControl3
        '
        Me.UltraTabPageControl3.Controls.Add(Me.tmSlotFilters)
        Me.UltraTabPageControl3.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl3.Name = "UltraTabPageControl3"
        Me.UltraTabPageControl3.Size = New System.Drawing.Size(616, 157)
        '
        'tmSlotFilters
        '
        Me.tmSlotFilters.Cells = New Boolean(335) {
            False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False,
            False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False,
            False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False,
            False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False,
            False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False,
            False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False}
        Me.tmSlotFilters.CellsAsBytes = New Byte() {
            CType(0, Byte), CType(0, Byte), CType(0, Byte), CType(0, Byte), CType(0, Byte), CType(0, Byte), CType(0, Byte),
            CType(0, Byte), CType(0, Byte), CType(0, Byte), CType(0, Byte), CType(0, Byte), CType(0, Byte), CType(0, Byte),
            CType(0, Byte), CType(0, Byte), CType(0, Byte), CType(0, Byte), CType(0, Byte), CType(0, Byte), CType(0, Byte),
            CType(0, Byte), CType(0, Byte), CType(0, Byte), CType(0, Byte), CType(0, Byte), CType(0, Byte), CType(0, Byte),
            CType(0, Byte), CType(0, Byte), CType(0, Byte), CType(0, Byte), CType(0, Byte), CType(0, Byte), CType(0, Byte),
            CType(0, Byte), CType(0, Byte), CType(0, Byte), CType(0, Byte), CType(0, Byte), CType(0, Byte), CType(0, Byte)}
        Me.tmSlotFilters.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tmSlotFilters.GridBack = System.Drawing.Color.White
        Me.tmSlotFilters.HotTrack = System.Drawing.Color.Red
        Me.tmSlotFilters.Location = New System.Drawing.Point(0, 0)
        Me.tmSlotFilters.Name = "tmSlotFilters"
        Me.tmSlotFilters.Selected = System.Drawing.SystemColors.Highlight
        Me.tmSlotFilters.Size = New System.Drawing.Size(616, 160)
        Me.tmSlotFilters.TabIndex = 0
        '
        'UltraTabPageControl5
        '
        Me.UltraTabPageControl5.Controls.Add(Me.UltraLabel1)
        Me.UltraTabPageControl5.Controls.Add(Me.lbSignatureFilters)
        Me.UltraTabPageControl5.Controls.Add(Me.bnRemoveSignature)
        Me.UltraTabPageControl5.Controls.Add(Me.bnEditSignature)
        Me.UltraTabPageControl5.Controls.Add(Me.bnAddSignature)
        Me.UltraTabPageControl5.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl5.Name = "UltraTabPageControl5"
        Me.UltraTabPageControl5.Size = New System.Drawing.Size(616, 157)
        '
        'UltraLabel1
        '
        Appearance17.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel1.Appearance = Appearance17
        Me.UltraLabel1.Location = New System.Drawing.Point(500, 5)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(108, 82)
        Me.UltraLabel1.TabIndex = 12
        Me.UltraLabel1.Text = "Signature filters are only applied to files on a hard disk."
        '
        'lbSignatureFilters
        '
        Me.lbSignatureFilters.FormattingEnabled = True
        Me.lbSignatureFilters.Location = New System.Drawing.Point(7, 5)
        Me.lbSignatureFilters.Name = "lbSignatureFilters"
        Me.lbSignatureFilters.Size = New System.Drawing.Size(416, 147)
        Me.lbSignatureFilters.TabIndex = 0
        '
        'bnRemoveSignature
        '
        Appearance18.Image = CType(ResourceArea.GetObject("Appearance18.Image"), Object)
        Appearance18.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance18.ImageVAlign = Infragistics.Win.VAlign.Top
        Me.bnRemoveSignature.Appearance = Appearance18
        Me.bnRemoveSignature.ButtonStyle = Infragistics.Win.UIElementButtonStyle.VisualStudio2005ToolbarButton
        Me.bnRemoveSignature.Location = New System.Drawing.Point(433, 109)
        Me.bnRemoveSignature.Name = "bnRemoveSignature"
        Me.bnRemoveSignature.Size = New System.Drawing.Size(60, 42)
        Me.bnRemoveSignature.TabIndex = 3
        Me.bnRemoveSignature.Text = "Remove"
        Me.bnRemoveSignature.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bnEditSignature
        '
        Appearance19.Image = CType(ResourceArea.GetObject("Appearance19.Image"), Object)
        Appearance19.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance19.ImageVAlign = Infragistics.Win.VAlign.Top
        Me.bnEditSignature.Appearance = Appearance19
        Me.bnEditSignature.ButtonStyle = Infragistics.Win.UIElementButtonStyle.VisualStudio2005ToolbarButton
        Me.bnEditSignature.Location = New System.Drawing.Point(433, 57)
        Me.bnEditSignature.Name = "bnEditSignature"
        Me.bnEditSignature.Size = New System.Drawing.Size(60, 42)
        Me.bnEditSignature.TabIndex = 2
        Me.bnEditSignature.Text = "Edit"
        Me.bnEditSignature.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bnAddSignature
        '
        Appearance20.Image = CType(ResourceArea.GetObject("Appearance20.Image"), Object)
        Appearance20.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance20.ImageVAlign = Infragistics.Win.VAlign.Top
        Me.bnAddSignature.Appearance = Appearance20
        Me.bnAddSignature.ButtonStyle = Infragistics.Win.UIElementButtonStyle.VisualStudio2005ToolbarButton
        Me.bnAddSignature.Location = New System.Drawing.Point(433, 5)
        Me.bnAddSignature.Name = "bnAddSignature"
        Me.bnAddSignature.Size = New System.Drawing.Size(60, 42)
        Me.bnAddSignature.TabIndex = 1
        Me.bnAddSignature.Text = "Add"
        Me.bnAddSignature.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'UltraTabPageControl6
        '
        Me.UltraTabPageControl6.Controls.Add(Me.UltraLabel2)
        Me.UltraTabPageControl6.Controls.Add(Me.lbSizeFilters)
        Me.UltraTabPageControl6.Controls.Add(Me.bnDeleteSizeFilter)
        Me.UltraTabPageControl6.Controls.Add(Me.bnEditSizeFilter)
        Me.UltraTabPageControl6.Controls.Add(Me.bnAddSizeFilter)
        Me.UltraTabPageControl6.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl6.Name = "UltraTabPageControl6"
        Me.UltraTabPageControl6.Size = New System.Drawing.Size(616, 157)
        '
        'UltraLabel2
        '
        Me.UltraLabel2.Location = New System.Drawing.Point(500, 5)
        Me.UltraLabel2.Name = "UltraLabel2"
        Me.UltraLabel2.Size = New System.Drawing.Size(108, 73)
        Me.UltraLabel2.TabIndex = 16
        Me.UltraLabel2.Text = "Size filters are only applied to files on a hard disk."
        '
        'lbSizeFilters
        '
        Me.lbSizeFilters.FormattingEnabled = True
        Me.lbSizeFilters.Location = New System.Drawing.Point(7, 5)
        Me.lbSizeFilters.Name = "lbSizeFilters"
        Me.lbSizeFilters.Size = New System.Drawing.Size(416, 147)
        Me.lbSizeFilters.TabIndex = 0
        '
        'bnDeleteSizeFilter
        '
        Appearance21.Image = CType(ResourceArea.GetObject("Appearance21.Image"), Object)
        Appearance21.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance21.ImageVAlign = Infragistics.Win.VAlign.Top
        Me.bnDeleteSizeFilter.Appearance = Appearance21
        Me.bnDeleteSizeFilter.ButtonStyle = Infragistics.Win.UIElementButtonStyle.VisualStudio2005ToolbarButton
        Me.bnDeleteSizeFilter.Location = New System.Drawing.Point(433, 109)
        Me.bnDeleteSizeFilter.Name = "bnDeleteSizeFilter"
        Me.bnDeleteSizeFilter.Size = New System.Drawing.Size(60, 42)
        Me.bnDeleteSizeFilter.TabIndex = 3
        Me.bnDeleteSizeFilter.Text = "Remove"
        Me.bnDeleteSizeFilter.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bnEditSizeFilter
        '
        Appearance22.Image = CType(ResourceArea.GetObject("Appearance22.Image"), Object)
        Appearance22.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance22.ImageVAlign = Infragistics.Win.VAlign.Top
        Me.bnEditSizeFilter.Appearance = Appearance22
        Me.bnEditSizeFilter.ButtonStyle = Infragistics.Win.UIElementButtonStyle.VisualStudio2005ToolbarButton
        Me.bnEditSizeFilter.Location = New System.Drawing.Point(433, 57)
        Me.bnEditSizeFilter.Name = "bnEditSizeFilter"
        Me.bnEditSizeFilter.Size = New System.Drawing.Size(60, 42)
        Me.bnEditSizeFilter.TabIndex = 2
        Me.bnEditSizeFilter.Text = "Edit"
        Me.bnEditSizeFilter.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bnAddSizeFilter
        '
        Appearance23.Image = CType(ResourceArea.GetObject("Appearance23.Image"), Object)
        Appearance23.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance23.ImageVAlign = Infragistics.Win.VAlign.Top
        Me.bnAddSizeFilter.Appearance = Appearance23
        Me.bnAddSizeFilter.ButtonStyle = Infragistics.Win.UIElementButtonStyle.VisualStudio2005ToolbarButton
        Me.bnAddSizeFilter.Location = New System.Drawing.Point(433, 5)
        Me.bnAddSizeFilter.Name = "bnAddSizeFilter"
        Me.bnAddSizeFilter.Size = New System.Drawing.Size(60, 42)
        Me.bnAddSizeFilter.TabIndex = 1
        Me.bnAddSizeFilter.Text = "Add"
        Me.bnAddSizeFilter.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'UltraTabPageControl7
        '
        Me.UltraTabPageControl7.Controls.Add(Me.UltraGroupBox5)
        Me.UltraTabPageControl7.Controls.Add(Me.UltraGroupBox4)
        Me.UltraTabPageControl7.Controls.Add(Me.UltraGroupBox2)
        Me.UltraTabPageControl7.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl7.Name = "UltraTabPageControl7"
        Me.UltraTabPageControl7.Size = New System.Drawing.Size(616, 157)
        '
        'UltraGroupBox5
        '
        Appearance24.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox5.Appearance = Appearance24
        Me.UltraGroupBox5.Controls.Add(Me.cbBreakSafeSave)
        Me.UltraGroupBox5.Controls.Add(Me.cbAllowNonTypeRenames)
        Me.UltraGroupBox5.Location = New System.Drawing.Point(7, 69)
        Me.UltraGroupBox5.Name = "UltraGroupBox5"
        Me.UltraGroupBox5.Size = New System.Drawing.Size(259, 65)
        Me.UltraGroupBox5.TabIndex = 2
        Me.UltraGroupBox5.Text = "Advanced rename options"
        '
        'cbBreakSafeSave
        '
        Me.cbBreakSafeSave.Location = New System.Drawing.Point(12, 39)
        Me.cbBreakSafeSave.Name = "cbBreakSafeSave"
        Me.cbBreakSafeSave.Size = New System.Drawing.Size(241, 17)
        Me.cbBreakSafeSave.TabIndex = 4
        Me.cbBreakSafeSave.Text = "Deny changes ""to"" chosen extension(s)"
        UltraToolTipInfo1.ToolTipText = "Should the rule check the rename TO name for denying? " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Warning: Microsoft" & _
            " Office products will NOT be able to save files." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        UltraToolTipInfo1.ToolTipTitle = "What's this?"
        Me.uttmTips.SetUltraToolTip(Me.cbBreakSafeSave, UltraToolTipInfo1)
        '
        'cbAllowNonTypeRenames
        '
        Me.cbAllowNonTypeRenames.AutoSize = True
        Me.cbAllowNonTypeRenames.Location = New System.Drawing.Point(12, 18)
        Me.cbAllowNonTypeRenames.Name = "cbAllowNonTypeRenames"
        Me.cbAllowNonTypeRenames.Size = New System.Drawing.Size(208, 17)
        Me.cbAllowNonTypeRenames.TabIndex = 2
        Me.cbAllowNonTypeRenames.Text = "Allow renames with same file extension"
        UltraToolTipInfo2.ToolTipText = "Check to only deny file extension changes."
        UltraToolTipInfo2.ToolTipTitle = "What's this?"
        Me.uttmTips.SetUltraToolTip(Me.cbAllowNonTypeRenames, UltraToolTipInfo2)
        '
        'UltraGroupBox4
        '
        Appearance34.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox4.Appearance = Appearance34
        Me.UltraGroupBox4.Controls.Add(Me.upbAlertIDInfo)
        Me.UltraGroupBox4.Controls.Add(Me.Label4)
        Me.UltraGroupBox4.Controls.Add(Me.lblAlertID)
        Me.UltraGroupBox4.Controls.Add(Me.umeAlertID)
        Me.UltraGroupBox4.Controls.Add(Me.comboEventType)
        Me.UltraGroupBox4.Location = New System.Drawing.Point(272, 15)
        Me.UltraGroupBox4.Name = "UltraGroupBox4"
        Me.UltraGroupBox4.Size = New System.Drawing.Size(337, 119)
        Me.UltraGroupBox4.TabIndex = 1
        Me.UltraGroupBox4.Text = "Advanced alerting support"
        '
        'upbAlertIDInfo
        '
        Me.upbAlertIDInfo.BorderShadowColor = System.Drawing.Color.Empty
        Me.upbAlertIDInfo.Image = CType(ResourceArea.GetObject("upbAlertIDInfo.Image"), Object)
        Me.upbAlertIDInfo.Location = New System.Drawing.Point(168, 71)
        Me.upbAlertIDInfo.Name = "upbAlertIDInfo"
        Me.upbAlertIDInfo.Size = New System.Drawing.Size(16, 16)
        Me.upbAlertIDInfo.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(6, 21)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(229, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Generate an Event Log record on rule matches"
        '
        'lblAlertID
        '
        Me.lblAlertID.AutoSize = True
        Me.lblAlertID.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblAlertID.Location = New System.Drawing.Point(6, 72)
        Me.lblAlertID.Name = "lblAlertID"
        Me.lblAlertID.Size = New System.Drawing.Size(45, 13)
        Me.lblAlertID.TabIndex = 2
        Me.lblAlertID.Text = "Alert ID:"
        '
        'umeAlertID
        '
        Me.umeAlertID.EditAs = Infragistics.Win.UltraWinMaskedEdit.EditAsType.[Integer]
        Me.umeAlertID.InputMask = "{LOC}nn,nnn,nnn,nnn"
        Me.umeAlertID.Location = New System.Drawing.Point(57, 69)
        Me.umeAlertID.MaxValue = 999999999L
        Me.umeAlertID.MinValue = 0
        Me.umeAlertID.Name = "umeAlertID"
        Me.umeAlertID.Nullable = False
        Me.umeAlertID.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.umeAlertID.Size = New System.Drawing.Size(105, 20)
        Me.umeAlertID.SpinButtonDisplayStyle = Infragistics.Win.SpinButtonDisplayStyle.OnRight
        Me.umeAlertID.SpinButtonStyle = Infragistics.Win.UIElementButtonStyle.VisualStudio2005ToolbarButton
        Me.umeAlertID.TabIndex = 3
        Me.umeAlertID.Text = "0"
        '
        'comboEventType
        '
        Me.comboEventType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboEventType.FormattingEnabled = True
        Me.comboEventType.Items.AddRange(New Object() {"None", "Information", "Warning", "Error"})
        Me.comboEventType.Location = New System.Drawing.Point(9, 39)
        Me.comboEventType.Name = "comboEventType"
        Me.comboEventType.Size = New System.Drawing.Size(295, 21)
        Me.comboEventType.TabIndex = 1
        '
        'UltraGroupBox2
        '
        Appearance35.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox2.Appearance = Appearance35
        Me.UltraGroupBox2.Controls.Add(Me.upbAuditStormInfo)
        Me.UltraGroupBox2.Controls.Add(Me.cbEnableAuditStormThrottle)
        Me.UltraGroupBox2.Location = New System.Drawing.Point(7, 15)
        Me.UltraGroupBox2.Name = "UltraGroupBox2"
        Me.UltraGroupBox2.Size = New System.Drawing.Size(259, 48)
        Me.UltraGroupBox2.TabIndex = 0
        Me.UltraGroupBox2.Text = "Audit noise reduction"
        '
        'upbAuditStormInfo
        '
        Me.upbAuditStormInfo.BorderShadowColor = System.Drawing.Color.Empty
        Me.upbAuditStormInfo.Image = CType(ResourceArea.GetObject("upbAuditStormInfo.Image"), Object)
        Me.upbAuditStormInfo.Location = New System.Drawing.Point(129, 20)
        Me.upbAuditStormInfo.Name = "upbAuditStormInfo"
        Me.upbAuditStormInfo.Size = New System.Drawing.Size(16, 16)
        Me.upbAuditStormInfo.TabIndex = 1
        '
        'cbEnableAuditStormThrottle
        '
        Me.cbEnableAuditStormThrottle.AutoSize = True
        Me.cbEnableAuditStormThrottle.Checked = True
        Me.cbEnableAuditStormThrottle.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbEnableAuditStormThrottle.Location = New System.Drawing.Point(12, 20)
        Me.cbEnableAuditStormThrottle.Name = "cbEnableAuditStormThrottle"
        Me.cbEnableAuditStormThrottle.Size = New System.Drawing.Size(115, 17)
        Me.cbEnableAuditStormThrottle.TabIndex = 0
        Me.cbEnableAuditStormThrottle.Text = "Avoid Audit Storms"
        '
        'UltraTabPageControl9
        '
        Me.UltraTabPageControl9.Controls.Add(Me.OperationsBox)
        Me.UltraTabPageControl9.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl9.Name = "UltraTabPageControl9"
        Me.UltraTabPageControl9.Size = New System.Drawing.Size(616, 157)
        '
        'OperationsBox
        '
        Me.OperationsBox.Controls.Add(Me.bnSelectAll)
        Me.OperationsBox.Controls.Add(Me.ContentOperationsGroupBox)
        Me.OperationsBox.Controls.Add(Me.GroupBox4)
        Me.OperationsBox.Controls.Add(Me.GroupBox3)
        Me.OperationsBox.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.OperationsBox.Location = New System.Drawing.Point(7, 15)
        Me.OperationsBox.Name = "OperationsBox"
        Me.OperationsBox.Size = New System.Drawing.Size(142, 293)
        Me.OperationsBox.TabIndex = 3
        Me.OperationsBox.TabStop = False
        Me.OperationsBox.Text = "Operations to "
        Me.OperationsBox.Visible = False
        '
        'bnSelectAll
        '
        Me.bnSelectAll.ButtonStyle = Infragistics.Win.UIElementButtonStyle.VisualStudio2005ToolbarButton
        Me.bnSelectAll.Location = New System.Drawing.Point(15, 15)
        Me.bnSelectAll.Name = "bnSelectAll"
        Me.bnSelectAll.Size = New System.Drawing.Size(120, 23)
        Me.bnSelectAll.TabIndex = 0
        Me.bnSelectAll.Text = "Select all operations"
        Me.bnSelectAll.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'ContentOperationsGroupBox
        '
        Me.ContentOperationsGroupBox.Controls.Add(Me.cbWrite)
        Me.ContentOperationsGroupBox.Controls.Add(Me.cbRead)
        Me.ContentOperationsGroupBox.Location = New System.Drawing.Point(7, 212)
        Me.ContentOperationsGroupBox.Name = "ContentOperationsGroupBox"
        Me.ContentOperationsGroupBox.Size = New System.Drawing.Size(128, 53)
        Me.ContentOperationsGroupBox.TabIndex = 3
        Me.ContentOperationsGroupBox.TabStop = False
        Me.ContentOperationsGroupBox.Text = "Content operations"
        '
        'cbWrite
        '
        Me.cbWrite.Location = New System.Drawing.Point(8, 33)
        Me.cbWrite.Name = "cbWrite"
        Me.cbWrite.Size = New System.Drawing.Size(104, 16)
        Me.cbWrite.TabIndex = 3
        Me.cbWrite.Text = "File write"
        '
        'cbRead
        '
        Me.cbRead.Location = New System.Drawing.Point(8, 16)
        Me.cbRead.Name = "cbRead"
        Me.cbRead.Size = New System.Drawing.Size(104, 16)
        Me.cbRead.TabIndex = 2
        Me.cbRead.Text = "File read"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.upbRenameInfo)
        Me.GroupBox4.Controls.Add(Me.cbCreate)
        Me.GroupBox4.Controls.Add(Me.cbDelete)
        Me.GroupBox4.Controls.Add(Me.cbSetSecurity)
        Me.GroupBox4.Controls.Add(Me.cbRename)
        Me.GroupBox4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox4.Location = New System.Drawing.Point(7, 118)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(128, 90)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Status changes"
        '
        'upbRenameInfo
        '
        Me.upbRenameInfo.BorderShadowColor = System.Drawing.Color.Empty
        Me.upbRenameInfo.Image = CType(ResourceArea.GetObject("upbRenameInfo.Image"), Object)
        Me.upbRenameInfo.Location = New System.Drawing.Point(75, 47)
        Me.upbRenameInfo.Name = "upbRenameInfo"
        Me.upbRenameInfo.Size = New System.Drawing.Size(16, 16)
        Me.upbRenameInfo.TabIndex = 5
        '
        'cbCreate
        '
        Me.cbCreate.Location = New System.Drawing.Point(8, 14)
        Me.cbCreate.Name = "cbCreate"
        Me.cbCreate.Size = New System.Drawing.Size(104, 16)
        Me.cbCreate.TabIndex = 4
        Me.cbCreate.Text = "Create"
        '
        'cbDelete
        '
        Me.cbDelete.Location = New System.Drawing.Point(8, 31)
        Me.cbDelete.Name = "cbDelete"
        Me.cbDelete.Size = New System.Drawing.Size(104, 16)
        Me.cbDelete.TabIndex = 1
        Me.cbDelete.Text = "Delete"
        '
        'cbSetSecurity
        '
        Me.cbSetSecurity.AutoSize = True
        Me.cbSetSecurity.Location = New System.Drawing.Point(8, 66)
        Me.cbSetSecurity.Name = "cbSetSecurity"
        Me.cbSetSecurity.Size = New System.Drawing.Size(109, 17)
        Me.cbSetSecurity.TabIndex = 0
        Me.cbSetSecurity.Text = "Security Changes"
        '
        'cbRename
        '
        Me.cbRename.Location = New System.Drawing.Point(8, 48)
        Me.cbRename.Name = "cbRename"
        Me.cbRename.Size = New System.Drawing.Size(67, 16)
        Me.cbRename.TabIndex = 1
        Me.cbRename.Text = "Rename"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cbOpenDelete)
        Me.GroupBox3.Controls.Add(Me.cbOpenWrite)
        Me.GroupBox3.Controls.Add(Me.cbOpenRead)
        Me.GroupBox3.Location = New System.Drawing.Point(7, 46)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(128, 72)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Access checks"
        '
        'cbOpenDelete
        '
        Me.cbOpenDelete.Location = New System.Drawing.Point(8, 50)
        Me.cbOpenDelete.Name = "cbOpenDelete"
        Me.cbOpenDelete.Size = New System.Drawing.Size(108, 16)
        Me.cbOpenDelete.TabIndex = 2
        Me.cbOpenDelete.Text = "Delete access"
        '
        'cbOpenWrite
        '
        Me.cbOpenWrite.AutoSize = True
        Me.cbOpenWrite.Location = New System.Drawing.Point(8, 33)
        Me.cbOpenWrite.Name = "cbOpenWrite"
        Me.cbOpenWrite.Size = New System.Drawing.Size(88, 17)
        Me.cbOpenWrite.TabIndex = 1
        Me.cbOpenWrite.Text = "Write access"
        '
        'cbOpenRead
        '
        Me.cbOpenRead.AutoSize = True
        Me.cbOpenRead.Location = New System.Drawing.Point(8, 16)
        Me.cbOpenRead.Name = "cbOpenRead"
        Me.cbOpenRead.Size = New System.Drawing.Size(89, 17)
        Me.cbOpenRead.TabIndex = 0
        Me.cbOpenRead.Text = "Read access"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 16)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "Rule name:"
        '
        'RuleName
        '
        Me.RuleName.Location = New System.Drawing.Point(8, 24)
        Me.RuleName.Name = "RuleName"
        Me.RuleName.Size = New System.Drawing.Size(462, 20)
        Me.RuleName.TabIndex = 0
        Me.RuleName.Text = "RuleName"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.bnRemoveFilename)
        Me.GroupBox5.Controls.Add(Me.bnEditFilename)
        Me.GroupBox5.Controls.Add(Me.bnAddFilename)
        Me.GroupBox5.Controls.Add(Me.FilenameFilterViewList)
        Me.GroupBox5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox5.Location = New System.Drawing.Point(8, 50)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(227, 248)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "File name filters"
        '
        'bnRemoveFilename
        '
        Appearance31.Image = CType(ResourceArea.GetObject("Appearance31.Image"), Object)
        Appearance31.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance31.ImageVAlign = Infragistics.Win.VAlign.Top
        Me.bnRemoveFilename.Appearance = Appearance31
        Me.bnRemoveFilename.ButtonStyle = Infragistics.Win.UIElementButtonStyle.VisualStudio2005ToolbarButton
        Me.bnRemoveFilename.Location = New System.Drawing.Point(154, 200)
        Me.bnRemoveFilename.Name = "bnRemoveFilename"
        Me.bnRemoveFilename.Size = New System.Drawing.Size(67, 42)
        Me.bnRemoveFilename.TabIndex = 3
        Me.bnRemoveFilename.Text = "Remove"
        Me.bnRemoveFilename.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bnEditFilename
        '
        Appearance32.Image = CType(ResourceArea.GetObject("Appearance32.Image"), Object)
        Appearance32.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance32.ImageVAlign = Infragistics.Win.VAlign.Top
        Me.bnEditFilename.Appearance = Appearance32
        Me.bnEditFilename.ButtonStyle = Infragistics.Win.UIElementButtonStyle.VisualStudio2005ToolbarButton
        Me.bnEditFilename.Location = New System.Drawing.Point(81, 200)
        Me.bnEditFilename.Name = "bnEditFilename"
        Me.bnEditFilename.Size = New System.Drawing.Size(67, 42)
        Me.bnEditFilename.TabIndex = 2
        Me.bnEditFilename.Text = "Edit"
        Me.bnEditFilename.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bnAddFilename
        '
        Appearance33.Image = CType(ResourceArea.GetObject("Appearance33.Image"), Object)
        Appearance33.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance33.ImageVAlign = Infragistics.Win.VAlign.Top
        Me.bnAddFilename.Appearance = Appearance33
        Me.bnAddFilename.ButtonStyle = Infragistics.Win.UIElementButtonStyle.VisualStudio2005ToolbarButton
        Me.bnAddFilename.Location = New System.Drawing.Point(8, 200)
        Me.bnAddFilename.Name = "bnAddFilename"
        Me.bnAddFilename.Size = New System.Drawing.Size(67, 42)
        Me.bnAddFilename.TabIndex = 1
        Me.bnAddFilename.Text = "Add"
        Me.bnAddFilename.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'FilenameFilterViewList
        '
        Me.FilenameFilterViewList.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.FilenameFilterViewList.HorizontalScrollbar = True
        Me.FilenameFilterViewList.Location = New System.Drawing.Point(8, 16)
        Me.FilenameFilterViewList.Name = "FilenameFilterViewList"
        Me.FilenameFilterViewList.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.FilenameFilterViewList.Size = New System.Drawing.Size(213, 173)
        Me.FilenameFilterViewList.TabIndex = 0
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.bnShowMatchingUsers)
        Me.GroupBox7.Controls.Add(Me.bnDeleteUsername)
        Me.GroupBox7.Controls.Add(Me.bnEditUserName)
        Me.GroupBox7.Controls.Add(Me.bnAddUserName)
        Me.GroupBox7.Controls.Add(Me.UsernameFilterViewList)
        Me.GroupBox7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox7.Location = New System.Drawing.Point(243, 53)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(227, 248)
        Me.GroupBox7.TabIndex = 2
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "User name filters"
        '
        'bnShowMatchingUsers
        '
        Appearance27.Image = CType(ResourceArea.GetObject("Appearance27.Image"), Object)
        Me.bnShowMatchingUsers.Appearance = Appearance27
        Me.bnShowMatchingUsers.ButtonStyle = Infragistics.Win.UIElementButtonStyle.VisualStudio2005ToolbarButton
        Me.bnShowMatchingUsers.Location = New System.Drawing.Point(8, 219)
        Me.bnShowMatchingUsers.Name = "bnShowMatchingUsers"
        Me.bnShowMatchingUsers.Size = New System.Drawing.Size(213, 23)
        Me.bnShowMatchingUsers.TabIndex = 6
        Me.bnShowMatchingUsers.Text = "Show matching users"
        Me.bnShowMatchingUsers.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bnDeleteUsername
        '
        Appearance28.Image = CType(ResourceArea.GetObject("Appearance28.Image"), Object)
        Appearance28.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance28.ImageVAlign = Infragistics.Win.VAlign.Top
        Me.bnDeleteUsername.Appearance = Appearance28
        Me.bnDeleteUsername.ButtonStyle = Infragistics.Win.UIElementButtonStyle.VisualStudio2005ToolbarButton
        Me.bnDeleteUsername.Location = New System.Drawing.Point(154, 173)
        Me.bnDeleteUsername.Name = "bnDeleteUsername"
        Me.bnDeleteUsername.Size = New System.Drawing.Size(67, 42)
        Me.bnDeleteUsername.TabIndex = 3
        Me.bnDeleteUsername.Text = "Remove"
        Me.bnDeleteUsername.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bnEditUserName
        '
        Appearance29.Image = CType(ResourceArea.GetObject("Appearance29.Image"), Object)
        Appearance29.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance29.ImageVAlign = Infragistics.Win.VAlign.Top
        Me.bnEditUserName.Appearance = Appearance29
        Me.bnEditUserName.ButtonStyle = Infragistics.Win.UIElementButtonStyle.VisualStudio2005ToolbarButton
        Me.bnEditUserName.Location = New System.Drawing.Point(81, 173)
        Me.bnEditUserName.Name = "bnEditUserName"
        Me.bnEditUserName.Size = New System.Drawing.Size(67, 42)
        Me.bnEditUserName.TabIndex = 2
        Me.bnEditUserName.Text = "Edit"
        Me.bnEditUserName.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bnAddUserName
        '
        Appearance30.Image = CType(ResourceArea.GetObject("Appearance30.Image"), Object)
        Appearance30.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance30.ImageVAlign = Infragistics.Win.VAlign.Top
        Me.bnAddUserName.Appearance = Appearance30
        Me.bnAddUserName.ButtonStyle = Infragistics.Win.UIElementButtonStyle.VisualStudio2005ToolbarButton
        Me.bnAddUserName.Location = New System.Drawing.Point(8, 173)
        Me.bnAddUserName.Name = "bnAddUserName"
        Me.bnAddUserName.Size = New System.Drawing.Size(67, 42)
        Me.bnAddUserName.TabIndex = 1
        Me.bnAddUserName.Text = "Add"
        Me.bnAddUserName.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'UsernameFilterViewList
        '
        Me.UsernameFilterViewList.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.UsernameFilterViewList.Location = New System.Drawing.Point(8, 16)
        Me.UsernameFilterViewList.Name = "UsernameFilterViewList"
        Me.UsernameFilterViewList.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.UsernameFilterViewList.Size = New System.Drawing.Size(213, 147)
        Me.UsernameFilterViewList.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 523)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 13)
        Me.Label2.TabIndex = 36
        Me.Label2.Text = "Comment:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Comment
        '
        Me.Comment.Location = New System.Drawing.Point(69, 519)
        Me.Comment.Name = "Comment"
        Me.Comment.Size = New System.Drawing.Size(337, 20)
        Me.Comment.TabIndex = 5
        Me.Comment.Text = "TextBox1"
        '
        'bnOK
        '
        Appearance25.Image = CType(ResourceArea.GetObject("Appearance25.Image"), Object)
        Me.bnOK.Appearance = Appearance25
        Me.bnOK.ButtonStyle = Infragistics.Win.UIElementButtonStyle.VisualStudio2005ToolbarButton
        Me.bnOK.Location = New System.Drawing.Point(464, 516)
        Me.bnOK.Name = "bnOK"
        Me.bnOK.Size = New System.Drawing.Size(78, 27)
        Me.bnOK.TabIndex = 7
        Me.bnOK.Text = "OK"
        Me.bnOK.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bnCancel
        '
        Appearance26.Image = CType(ResourceArea.GetObject("Appearance26.Image"), Object)
        Me.bnCancel.Appearance = Appearance26
        Me.bnCancel.ButtonStyle = Infragistics.Win.UIElementButtonStyle.VisualStudio2005ToolbarButton
        Me.bnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bnCancel.Location = New System.Drawing.Point(546, 516)
        Me.bnCancel.Name = "bnCancel"
        Me.bnCancel.Size = New System.Drawing.Size(78, 27)
        Me.bnCancel.TabIndex = 6
        Me.bnCancel.Text = "Cancel"
        Me.bnCancel.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'uttmTips
        '
        Me.uttmTips.ContainingControl = Me
        '
        'UltraTabControl1
        '
        Me.UltraTabControl1.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl1)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl3)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl2)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl4)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl5)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl6)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl7)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl8)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl9)
        Me.UltraTabControl1.Location = New System.Drawing.Point(8, 310)
        Me.UltraTabControl1.Name = "UltraTabControl1"
        Me.UltraTabControl1.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.UltraTabControl1.Size = New System.Drawing.Size(618, 201)
        Me.UltraTabControl1.TabIndex = 4
        Me.UltraTabControl1.TabLayoutStyle = Infragistics.Win.UltraWinTabs.TabLayoutStyle.SingleRowSizeToFit
        UltraTab1.TabPage = Me.UltraTabPageControl1
        UltraTab1.Text = "Options"
        UltraTab2.TabPage = Me.UltraTabPageControl2
        UltraTab2.Text = "Program name filters"
        UltraTab3.TabPage = Me.UltraTabPageControl4
        UltraTab3.Text = "Group name filters"
        UltraTab4.TabPage = Me.UltraTabPageControl8
        UltraTab4.Text = "Machine name filters"
        UltraTab5.TabPage = Me.UltraTabPageControl3
        UltraTab5.Text = "Time slot filters"
        UltraTab6.TabPage = Me.UltraTabPageControl5
        UltraTab6.Text = "Signature filters"
        UltraTab7.TabPage = Me.UltraTabPageControl6
        UltraTab7.Text = "File size filters"
        UltraTab8.TabPage = Me.UltraTabPageControl7
        UltraTab8.Text = "Other"
        UltraTab9.TabPage = Me.UltraTabPageControl9
        UltraTab9.Text = "Hidden"
        UltraTab9.Visible = False
        Me.UltraTabControl1.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1, UltraTab2, UltraTab3, UltraTab4, UltraTab5, UltraTab6, UltraTab7, UltraTab8, UltraTab9})
        Me.UltraTabControl1.UseOsThemes = Infragistics.Win.DefaultableBoolean.[True]
        Me.UltraTabControl1.ViewStyle = Infragistics.Win.UltraWinTabControl.ViewStyle.VisualStudio2005
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(616, 157)
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(477, 24)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(147, 268)
        Me.TextBox1.TabIndex = 37
        Me.TextBox1.Text = ResourceArea.GetString("TextBox1.Text")
        '
        'DefineVaultRuleDlg
        '
        Me.AcceptButton = Me.bnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.bnCancel
        Me.ClientSize = New System.Drawing.Size(629, 546)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.UltraTabControl1)
        Me.Controls.Add(Me.bnCancel)
        Me.Controls.Add(Me.bnOK)
        Me.Controls.Add(Me.Comment)
        Me.Controls.Add(Me.RuleName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(ResourceArea.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(832, 1600)
        Me.MinimizeBox = False
        Me.Name = "DefineVaultRuleDlg"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = " FileSure: Data Vault rule"
        Me.UltraTabPageControl1.ResumeLayout(False)
        Me.UltraTabPageControl1.PerformLayout()
        CType(Me.ugbEmail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbEmail.ResumeLayout(False)
        Me.ugbEmail.PerformLayout()
        CType(Me.ugbBulkOperations, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbBulkOperations.ResumeLayout(False)
        Me.ugbBulkOperations.PerformLayout()
        CType(Me.uneThresholdAge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uneThresholdLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.UltraTabPageControl2.ResumeLayout(False)
        Me.UltraTabPageControl2.PerformLayout()
        Me.UltraTabPageControl4.ResumeLayout(False)
        Me.UltraTabPageControl8.ResumeLayout(False)
        Me.UltraTabPageControl3.ResumeLayout(False)
        Me.UltraTabPageControl5.ResumeLayout(False)
        Me.UltraTabPageControl6.ResumeLayout(False)
        Me.UltraTabPageControl7.ResumeLayout(False)
        CType(Me.UltraGroupBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox5.ResumeLayout(False)
        Me.UltraGroupBox5.PerformLayout()
        CType(Me.UltraGroupBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox4.ResumeLayout(False)
        Me.UltraGroupBox4.PerformLayout()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox2.ResumeLayout(False)
        Me.UltraGroupBox2.PerformLayout()
        Me.UltraTabPageControl9.ResumeLayout(False)
        Me.OperationsBox.ResumeLayout(False)
        Me.ContentOperationsGroupBox.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        CType(Me.UltraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
