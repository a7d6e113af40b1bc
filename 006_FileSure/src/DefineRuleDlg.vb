' Declares the working state and controls of a Windows Forms dialog for defining a file-audit
' rule, plus a guarded wrapper around the Windows network-drive lookup. The fields hold the rule's
' settings: the service and rule objects, event, drive and response types, which items the rule
' applies to, and email-alert values. The controls hold the rule's name, comment, operation
' checkboxes, drive-type options, and filter lists for users, groups, files, programs, machines
' and URLs. WNetGetConnection gives a caller a mapped drive's remote name without failing when
' mpr.dll cannot be loaded.
Option Strict Off
Option Explicit On


Imports System.Text
Imports SoxCommon
Imports System.Runtime.InteropServices
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win
Imports System.Drawing.Printing

Partial Public Class DefineRuleDlg
    Inherits System.Windows.Forms.Form

    Private m_iService As FileSureInterface.IFileSureService
    Private iRule As FileSureInterface.IFileSureRule
    Private EnableGroupRules As Boolean
    Private eventType As Short
    Private driveType As Integer
    Private m_responseType As Integer

    Private bAuditStormFilter As Boolean

    Private bAppliesToFiles As Boolean
    Private bAppliesToFolders As Boolean

    ''' <summary>
    ''' Email-alert settings are kept as separate fields: an active flag, a numeric threshold and
    ''' span, recipients and subject, with the body in sBody further down.
    ''' </summary>
    Private bSendEmailActive As Boolean
    Private iThreshold As Integer
    Private iSpan As Integer
    Private sSendTo As String
    Private sSubject As String

    ''' <summary>
    ''' Summary and email-alert settings are also held as FileSureCommon objects, alongside the
    ''' loose email fields above.
    ''' </summary>
    Private m_summaryConfig As FileSureCommon.SummaryConfig
    Private m_emailAlert As FileSureCommon.EmailAlert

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
    ''' <summary>
    ''' Unlike most controls here, this list and the machine-name and URL lists are declared without
    ''' WithEvents, so Handles clauses cannot bind to their events and any handlers must be attached
    ''' with AddHandler.
    ''' </summary>
    Friend ProgramNameFilterViewList As SoxCommon.SoxViewListBox
    Friend MachineNameFilterViewList As SoxCommon.SoxViewListBox
    Friend WithEvents upbSecurityChanges As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents cbOnlyDenies As System.Windows.Forms.CheckBox
    Friend WithEvents UltraTabPageControl9 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents bnDeleteUrl As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnEditUrl As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnAddUrl As Infragistics.Win.Misc.UltraButton
    Friend UrlFilterViewList As SoxCommon.SoxViewListBox
    Private sBody As String

#Region " Windows Form Designer generated code "

    'Required by the Windows Form Designer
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
    ''' <summary>
    ''' The filename filter uses FileViewListBox, while the other filter lists use SoxViewListBox.
    ''' </summary>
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

#End Region

    ''' <summary>
    ''' Declare Auto binds to the ANSI or Unicode export for the platform. remoteName must already
    ''' have capacity, and remoteSize passes that capacity in characters. If the buffer is too
    ''' small, the call reports ERROR_MORE_DATA and writes the needed size back through remoteSize.
    ''' </summary>
    Private Declare Auto Function MprWNetGetConnection Lib "mpr.dll" Alias "WNetGetConnection" _
    (ByVal localName As String, _
    ByVal remoteName As System.Text.StringBuilder, _
    ByRef remoteSize As Integer) As Integer

    ' mpr.dll exists only on Windows; where it can't be loaded no drive is a network mapping (ERROR_NOT_CONNECTED).
    Public Shared Function WNetGetConnection(ByVal localName As String, ByVal remoteName As System.Text.StringBuilder, ByRef remoteSize As Integer) As Integer
        ' The library is loaded on the first call, so a missing mpr.dll shows up here as
        ' DllNotFoundException. Any other exception, such as a missing entry point, still reaches
        ' the caller.
        Try
            Return MprWNetGetConnection(localName, remoteName, remoteSize)
        Catch ex As DllNotFoundException
            ' On this path remoteName and remoteSize are left untouched, so callers must check the
            ' return code before reading either one.
            Return 2250
        End Try
    End Function

End Class
