' Sets up the main console form: the constructor builds the designer controls, creates the list
' for the real-time grid, loads reports from the configured reports path and then starts a
' background thread running GetMessagesOffPipe. The thread is started last, so the list and the
' reports are already in place when it begins. Dispose releases the designer's component
' container.
Imports System.Threading
Imports System.Data.SQLite
Imports System.Windows.Forms
Imports System.Net.WebRequestMethods
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinTree
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.Misc
Imports FileSureCommon
Imports FileSureCSharp
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports DevComponents.DotNetBar
Imports DevComponents.Schedule.Model
Imports DevComponents.DotNetBar.Rendering
Imports DevExpress.LookAndFeel
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports MonitorHelper
Imports FileSure.MonitorTools
Imports FileSure.DetailGridHelper
Imports DevExpress.Charts
Imports Infragistics.Win.UltraWinPrintPreviewDialog
Imports Infragistics.Win.UltraWinGrid.ExcelExport
Imports System.Xml.Serialization
Imports DevExpress.XtraGauges
Imports DevExpress.XtraGauges.Win
Imports DevExpress.XtraGauges.Core.Drawing
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils
Imports DevExpress.XtraScheduler
Imports System.ServiceProcess
Imports FileSure.FileEventTools
Imports FileSureInterface

Partial Public Class SoxConsole
    Inherits System.Windows.Forms.Form

    Dim bHideDomain As Boolean = False

    ''' <summary>
    ''' Created empty with each form instance, so the dictionary itself is never Nothing when the
    ''' form's code reads it.
    ''' </summary>
    Dim m_statusGuageMap As New Dictionary(Of Object, Object)

    ' just allows there to be a disconnected icon at machine level for monitoring
    Dim m_iIndicators As Integer = 1

    Dim m_bHasUpdatedMachineStatus As Boolean = False

    Dim bTest As Boolean = False

#Region " Windows Form Designer generated code "

    Dim bNewMessage As Boolean = False
    Dim bCancelCheck As Boolean = False

    Private WithEvents ilVideosAndHowTos As ImageList

    ''' <summary>
    ''' InitializeComponent must run first because the steps that follow work on a form whose
    ''' controls already exist.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        Utility.RALRAREXLog.Log.Info("SoxConsole::New")

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        m_realTimeGridStrings = New ArrayList() ' establish arraylist for real-time grid

        '======== Reporting support ================


        Utility.ReportsSupport.LoadReports(FileSureCommon.FileSureConfiguration.GetReportsPath)

        'Add any initialization after the InitializeComponent() call'

        GetMessagesThread = New Utility.RALRAREXThreadManagment("GetMessages")

        ' The thread is stored on the manager before Start is called, so the manager holds the
        ' thread it will run.
        GetMessagesThread.m_thread = New Thread(AddressOf Me.GetMessagesOffPipe)
        GetMessagesThread.Start()

        Utility.RALRAREXLog.Log.Info("leaving SoxConsole::New")


    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Designer components are released only on an explicit dispose, when disposing is True;
        ' MyBase.Dispose runs in both cases.
        If disposing Then
            ' The container may be Nothing when the designer created no components.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub


#End Region

End Class
