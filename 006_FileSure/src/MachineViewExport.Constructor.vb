' Builds the MachineViewExport form's construction and disposal and declares its controls and
' per-instance state. The constructor runs InitializeComponent first, then stores the service and
' creates the data filters, log folder path, both data sets and the machine list.
imports System.IO
Imports Infragistics.Documents.Excel
Imports System.ComponentModel
Imports Utility

Partial Public Class MachineViewExport
    Inherits System.Windows.Forms.Form

    Private WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Private WithEvents bnExportToExcelEvents As Infragistics.Win.Misc.UltraButton
    Private WithEvents bnPrintEvents As Infragistics.Win.Misc.UltraButton
    Private WithEvents UltraButton3 As Infragistics.Win.Misc.UltraButton
    Private WithEvents uttmTips As Infragistics.Win.UltraWinToolTip.UltraToolTipManager
    Private WithEvents PanelEx2 As DevComponents.DotNetBar.PanelEx
    Private WithEvents bnExportToExcelEventLog As Infragistics.Win.Misc.UltraButton
    Private WithEvents bnPrintEventLog As Infragistics.Win.Misc.UltraButton
    Private WithEvents udsEventLogData As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Private WithEvents cbAllComputers As System.Windows.Forms.CheckBox
    Private WithEvents cbLocalComputer As System.Windows.Forms.CheckBox
    Private WithEvents cbRemoteComputer As System.Windows.Forms.CheckBox
    Private WithEvents bnSelectComputers As Infragistics.Win.Misc.UltraButton

    Public Sub New(ByVal iFileSureService As FileSureInterface.IFileSureService)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        m_iFileSureService = iFileSureService
        m_dataFilters = New FileSureCommon.DataFilters()

        m_bShowFullPath = True
        ' The log folder is read from configuration once, when the form is constructed.
        m_logFolder = FileSureCommon.FileSureConfiguration.GetLogPath()
        dsetEvents = New DataSet
        dsetEventLog = New DataSet
        m_machines = New List(Of String)

    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose call, and only if the
        ' designer created a container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Public, so callers can change it before the form uses it; it defaults to 1000.
    ''' </summary>
    Public EventLogPageSize As Integer = 1000
    Public CustomQuery As String = ""

    Dim m_bInTransaction As Boolean = False
    ''' <summary>
    ''' Path.GetTempFileName creates an empty file on disk when each form instance is constructed.
    ''' </summary>
    Dim tempFile As String = Path.GetTempFileName()
    Dim bFormIsLoaded As Boolean = False

End Class
