' Declares the state of the SoxConsole Windows Form: a reference typed as the FileSure service
' interface, several Boolean flags, a thread-manager object and a named-pipe reader, two WinForms
' timers, and menu, button, tab, gauge and list controls from Infragistics, DevExpress and
' DotNetBar. Only fields are declared. Because the class is Partial, these fields belong to a
' single SoxConsole type and can be read and set from every Partial declaration of it.
#Region "Imported Namespaces"
Imports FileSureInterface
Imports Utility
#End Region

Partial Public Class SoxConsole
  Inherits System.Windows.Forms.Form 'Base on Windows Forms

#Region "Member Vars"
  ''' <summary>
  ''' Typed by the interface rather than a concrete class, so any IFileSureService implementation
  ''' can be assigned. It holds Nothing until assigned, so calls through it before then throw
  ''' NullReferenceException.
  ''' </summary>
  Private iFileSureService As FileSureInterface.IFileSureService

  ''' <summary>
  ''' Booleans default to False, so each of these flags, bIsTrial and bFilterLoaded read False until
  ''' some code sets them.
  ''' </summary>
  Private bFullaccess As Boolean
  Private bViewExport As Boolean
  Private bDoneLoadingRules As Boolean
  ''' <summary>
  ''' Both object fields start as Nothing and need an instance assigned before any member is called
  ''' on them.
  ''' </summary>
  Private GetMessagesThread As RALRAREXThreadManagment
  Private pipeClass As ReadNamedPipe
  Private bIsTrial As Boolean

#End Region

#Region "Controls"
    ''' <summary>
    ''' With WithEvents, assigning a new control to one of these fields detaches Handles-clause
    ''' handlers from the old object and attaches them to the new one. Friend access lets any code
    ''' in the assembly reach the control.
    ''' </summary>
    Friend WithEvents upbServerInfo As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents uttmTips As Infragistics.Win.UltraWinToolTip.UltraToolTipManager
    Friend WithEvents bnReports As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnViewExport As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnDeleteRule As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnEditRule As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnAddDefendRule As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnAddAuditRule As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnClose As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnManageJobs As Infragistics.Win.Misc.UltraButton
    ''' <summary>
    ''' ArrayList stores items as Object, so reading an entry as a String needs a cast. The field is
    ''' Nothing until a list is created.
    ''' </summary>
    Private m_realTimeGridStrings As ArrayList

    Friend WithEvents comboMachinePipe As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents bnManageAlerts As Infragistics.Win.Misc.UltraButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    ''' <summary>
    ''' A System.Windows.Forms.Timer raises Tick on the thread that owns the form. Tick handlers can
    ''' update controls directly, but the UI stays blocked while they run.
    ''' </summary>
    Friend WithEvents tmStatusUpdate As System.Windows.Forms.Timer
    Friend WithEvents cmsImportRule As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsExportRule As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents bnMonitorEventLog As Infragistics.Win.Misc.UltraButton
    Friend WithEvents utcMonitor As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage3 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents UltraTabPageControl6 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl7 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents GaugeControl1 As DevExpress.XtraGauges.Win.GaugeControl
    Friend WithEvents ttcMachineStatus As DevExpress.Utils.ToolTipController
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UltraGroupBox2 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UltraGroupBox3 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents CopyRuleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TroubleshootingMonitorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents clbRulesList As DevExpress.XtraEditors.CheckedListBoxControl
    Friend WithEvents DescribeRuleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private components As System.ComponentModel.IContainer
    Friend WithEvents msMainMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConfigureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConfigurationReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WorkstationsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ManageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BuildDisconnectedConfigurationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BuildManualDeploymentConfigurationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewRemoteMachineRulesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewQuickStartGuideToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewUserGuideToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RegisterFileSureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AboutFileSureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetUpInstallHelperToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MasterRulesList As System.Windows.Forms.CheckedListBox

    ''' <summary>
    ''' This timer also ticks on the UI thread, so its handler is never run at the same time as the
    ''' tmStatusUpdate handler.
    ''' </summary>
    Friend WithEvents tmCheckPipe As System.Windows.Forms.Timer
    Friend WithEvents Label1 As System.Windows.Forms.Label
#End Region

#Region "Properties"
  Private splashdlg As Splash

  ''' <summary>
  ''' Starts False, as every uninitialized Boolean field does.
  ''' </summary>
  Private closeApp As Boolean

  ''' <summary>
  ''' These times and counts are kept as Strings, so any arithmetic or comparison on them needs
  ''' parsing first. Each one is Nothing until assigned.
  ''' </summary>
  Private lastGroupUpdateTime As String
  Private lastAuditPass As String
  Private rawCount As String
  Private passCount As String
  Private bFilterLoaded As Boolean
#End Region

#Region "Class Vars"
  ''' <summary>
  ''' A DateTime field defaults to DateTime.MinValue. Any elapsed time measured against it before
  ''' the first assignment comes out enormous.
  ''' </summary>
  Private m_lastTick As DateTime
  Private m_monitoredMachine As String
  ''' <summary>
  ''' The list is Nothing until constructed, so Add or For Each on it before then throws
  ''' NullReferenceException.
  ''' </summary>
  Private m_managedMachines As List(Of String)
#End Region

End Class
