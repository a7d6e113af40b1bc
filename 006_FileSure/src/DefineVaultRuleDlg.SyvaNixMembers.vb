' The members of SyvaNix/DefineVaultRuleDlg.Designer.vb that the FileSure class uses and lacks.
Partial Public Class DefineVaultRuleDlg
    ''' <summary>
    ''' Rule state kept in plain fields alongside the controls; eventType is a Short, so any value
    ''' stored in it must fit in the range -32768 to 32767.
    ''' </summary>
    Private eventType As Short
    Private driveType As Integer
    Private bAuditStormFilter As Boolean
    Private bAppliesToFiles As Boolean
    Private bAppliesToFolders As Boolean
    ''' <summary>
    ''' Declared WithEvents so that Handles clauses in any part of this partial class can attach to
    ''' these controls' events; assigning a new instance to the field moves those handlers to it.
    ''' </summary>
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents cbDVDDrives As System.Windows.Forms.CheckBox
    Friend WithEvents cbRemovable As System.Windows.Forms.CheckBox
    Friend WithEvents cbAppliesToFolders As System.Windows.Forms.CheckBox
    Friend WithEvents cbAppliesToFiles As System.Windows.Forms.CheckBox
    Friend WithEvents bnOK As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnCancel As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnRemoveFilename As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnEditFilename As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnAddFilename As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnDeleteUsername As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnEditUserName As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnAddUserName As Infragistics.Win.Misc.UltraButton
    Friend WithEvents cbEndpoints As System.Windows.Forms.CheckBox
    Friend WithEvents cbServers As System.Windows.Forms.CheckBox
    Friend WithEvents UltraTabControl1 As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents UltraTabPageControl1 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl

    ''' <summary>
    ''' Forwards all three arguments unchanged to DefineRuleDlg.WNetGetConnection and returns its
    ''' result; remoteSize is ByRef, so a size written back by that method reaches this caller too.
    ''' </summary>
    Public Shared Function WNetGetConnection(ByVal localName As String, ByVal remoteName As System.Text.StringBuilder, ByRef remoteSize As Integer) As Integer
        Return DefineRuleDlg.WNetGetConnection(localName, remoteName, remoteSize)
    End Function
End Class
