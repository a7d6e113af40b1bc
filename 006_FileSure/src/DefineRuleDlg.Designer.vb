Partial Class DefineRuleDlg
    Inherits System.Windows.Forms.Form

	#Region " Windows Form Designer generated code "

    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents UltraTabPageControl1 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl3 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents tmSlotFilters As Utility.TimeFrame
    Friend WithEvents UltraTabPageControl2 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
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
    Friend WithEvents cbOnlyDigitalSignature As System.Windows.Forms.CheckBox
    Friend WithEvents cbOnlyNotDigitalSignature As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents cbDomainOnly As System.Windows.Forms.CheckBox

#End Region

End Class
