Imports FileSure
Namespace Global.SyvaNix
Partial Class DefineVaultRuleDlg
    Inherits System.Windows.Forms.Form

    Private m_iService As SyvaNixInterface.ISyvaNixService
    Private iRule As SyvaNixInterface.ISyvaNixRule
    Private EnableGroupRules As Boolean
    Private eventType As Short
    Private driveType As Integer
    Private m_responseType As Integer
    Private bAuditStormFilter As Boolean
    Private bAppliesToFiles As Boolean
    Private bAppliesToFolders As Boolean
    Private bRuleLogging As Boolean
    Private bSendEmailActive As Boolean
    Private iThreshold As Integer
    Private iSpan As Integer
    Private sSendTo As String
    Private sSubject As String
    Private m_summaryConfig As SyvaNixCommon.SummaryConfig
    Private m_emailAlert As SyvaNixCommon.EmailAlert
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents cbDVDDrives As System.Windows.Forms.CheckBox
    Friend WithEvents cbRemovable As System.Windows.Forms.CheckBox
    Friend WithEvents cbAppliesToFolders As System.Windows.Forms.CheckBox
    Friend WithEvents cbAppliesToFiles As System.Windows.Forms.CheckBox
    Friend WithEvents bnOK As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnCancel As Infragistics.Win.Misc.UltraButton
    Friend WithEvents uttmTips As Infragistics.Win.UltraWinToolTip.UltraToolTipManager
    Friend WithEvents bnRemoveFilename As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnEditFilename As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnAddFilename As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnDeleteGroup As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnEditGroup As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnAddGroup As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnDeleteUsername As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnEditUserName As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnAddUserName As Infragistics.Win.Misc.UltraButton
    Friend WithEvents cbRemote As System.Windows.Forms.CheckBox
    Friend WithEvents cbEndpoints As System.Windows.Forms.CheckBox
    Friend WithEvents cbServers As System.Windows.Forms.CheckBox
    Friend WithEvents UltraTabControl1 As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents UltraTabPageControl1 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl3 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents tmSlotFilters As Utility.TimeFrame
    Friend WithEvents UltraTabPageControl2 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend ProgramNameFilterViewList As SoxCommon.SoxViewListBox
    Friend WithEvents UltraTabPageControl4 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents bnRemoveProgram As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnEditProgram As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnAddProgram As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnSelectAll As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnShowMatchingGroupMembers As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnShowMatchingUsers As Infragistics.Win.Misc.UltraButton
    Friend WithEvents cbFixed As System.Windows.Forms.CheckBox
    Friend WithEvents cbAllowNonTypeRenames As System.Windows.Forms.CheckBox
    Friend WithEvents UltraTabPageControl5 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents bnRemoveSignature As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnEditSignature As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnAddSignature As Infragistics.Win.Misc.UltraButton
    Friend WithEvents GroupNameFilterViewList As SoxCommon.SoxViewListBox
    Friend WithEvents lbSignatureFilters As System.Windows.Forms.ListBox
    Friend WithEvents UltraTabPageControl6 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents lbSizeFilters As System.Windows.Forms.ListBox
    Friend WithEvents bnDeleteSizeFilter As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnEditSizeFilter As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnAddSizeFilter As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblWarning As System.Windows.Forms.Label
    Friend WithEvents UltraGroupBox2 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents upbAlertIDInfo As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents lblAlertID As System.Windows.Forms.Label
    Friend WithEvents umeAlertID As Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents upbAuditStormInfo As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents comboEventType As System.Windows.Forms.ComboBox
    Friend WithEvents cbEnableAuditStormThrottle As System.Windows.Forms.CheckBox
    Friend WithEvents UltraTabPageControl7 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraGroupBox4 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents cbDriveLess As System.Windows.Forms.CheckBox
    Friend WithEvents cbUseEncryption As System.Windows.Forms.CheckBox
    Friend WithEvents cbCreate As System.Windows.Forms.CheckBox
    Friend WithEvents upbRenameInfo As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents UltraGroupBox5 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents cbBreakSafeSave As System.Windows.Forms.CheckBox
    Friend WithEvents uneThresholdAge As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents uneThresholdLimit As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents cbThresholdActive As System.Windows.Forms.CheckBox
    Friend WithEvents UltraLabel5 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel4 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ugbBulkOperations As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents cbSendEmail As System.Windows.Forms.CheckBox
    Friend WithEvents ugbEmail As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UltraLabel6 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents tbSendTo As System.Windows.Forms.TextBox
    Friend WithEvents UltraTabPageControl8 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents bnDeleteMachine As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnEditMachine As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnAddMachine As Infragistics.Win.Misc.UltraButton
    Friend MachineNameFilterViewList As SoxCommon.SoxViewListBox
    Friend WithEvents cbOnlyDigitalSignature As System.Windows.Forms.CheckBox
    Friend WithEvents cbOnlyNotDigitalSignature As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents UltraTabPageControl9 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Private sBody As String
    Private components As System.ComponentModel.IContainer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RuleName As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Comment As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents UsernameFilterViewList As SoxCommon.SoxViewListBox
    Friend WithEvents FilenameFilterViewList As SoxCommon.FileViewListBox
    Friend WithEvents OperationsBox As System.Windows.Forms.GroupBox
    Friend WithEvents ContentOperationsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents cbOpenRead As System.Windows.Forms.CheckBox
    Friend WithEvents cbSetSecurity As System.Windows.Forms.CheckBox
    Friend WithEvents cbOpenDelete As System.Windows.Forms.CheckBox
    Friend WithEvents cbOpenWrite As System.Windows.Forms.CheckBox
    Friend WithEvents cbDelete As System.Windows.Forms.CheckBox
    Friend WithEvents cbRename As System.Windows.Forms.CheckBox
    Friend WithEvents cbWrite As System.Windows.Forms.CheckBox
    Friend WithEvents cbRead As System.Windows.Forms.CheckBox

    Public Declare Auto Function WNetGetConnection Lib "mpr.dll" (ByVal localName As String, ByVal remoteName As System.Text.StringBuilder, ByRef remoteSize As Integer) As Integer
End Class
End Namespace
