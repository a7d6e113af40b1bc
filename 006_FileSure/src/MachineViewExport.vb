Imports utility.file
Imports utility.datetime
Imports infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports LogicNP.CryptoLicensing
Imports System.Collections.Generic
Imports System.Data.SQLite
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Data
Imports FileSureInterface
Imports FileSureCommon
Imports FileSureCSharp
Imports Utility



Partial Public Class MachineViewExport : Inherits System.Windows.Forms.Form


#Region " Local Vars "

    ''' <summary>
    ''' Held as the interface type, so any object implementing IFileSureService can be stored here;
    ''' it is Nothing until assigned, and a call through it before then throws
    ''' NullReferenceException.
    ''' </summary>
    Private m_iFileSureService As IFileSureService

    ''' <summary>
    ''' Reference fields such as myDataSet and myDataTable start as Nothing, and a DataTable can
    ''' belong to only one DataSet at a time, so adding myDataTable to a second DataSet's Tables
    ''' throws ArgumentException unless it is first removed from the other.
    ''' </summary>
    Private myDataSet As DataSet
    Private myDataTable As DataTable
    ''' <summary>
    ''' A String field starts as Nothing, so String methods called on currentViewFile before a value
    ''' is stored throw NullReferenceException.
    ''' </summary>
    Private currentViewFile As String
    ''' <summary>
    ''' Boolean fields start False, so bAutomaticallyApply, bAutomaticReload and bFormIsLoaded read
    ''' False until code sets them.
    ''' </summary>
    Private bAutomaticallyApply As Boolean
    Private bAutomaticReload As Boolean
    Private m_logFolder As String
    ''' <summary>
    ''' This count is Long while m_startingOrderNo and m_sizeOfLoadedPage are Integer, so moving a
    ''' value from it into either of those is a narrowing conversion.
    ''' </summary>
    Private m_noOfRecords As Long
    ''' <summary>
    ''' An SQLiteConnection keeps its database file open from Open until Close or Dispose, so
    ''' whichever code opens m_conn is responsible for closing it.
    ''' </summary>
    Private m_conn As SQLiteConnection
    ''' <summary>
    ''' An implicit move from m_noOfRecords compiles with Option Strict Off, and unless integer
    ''' overflow checks are turned off for the project, a count above 2,147,483,647 raises
    ''' OverflowException at run time.
    ''' </summary>
    Private m_startingOrderNo As Integer
    Private m_sizeOfLoadedPage As Integer

    ''' <summary>
    ''' dsetEventLog, dsetEvents and m_ds are separate references, and assigning one to another
    ''' makes both names point at the same DataSet object rather than copying its tables.
    ''' </summary>
    Private dsetEventLog As DataSet

    ''' <summary>
    ''' Dim at class level declares a Private field, the same access as the Private declarations
    ''' around it.
    ''' </summary>
    Dim eventLogCache As SQLiteRowCache


    Private dsetEvents As DataSet
    Private m_ds As DataSet
    ''' <summary>
    ''' SQLiteDataAdapter.Fill opens a closed select connection and closes it again when it
    ''' finishes, but it leaves a connection that was already open still open.
    ''' </summary>
    Private m_da As SQLiteDataAdapter
    Private m_bShowFullPath As Boolean
    Private m_dataFilters As DataFilters
    ''' <summary>
    ''' Both bounds hold DateTime.MinValue until assigned, so before then a check of Min &lt;= x
    ''' &lt;= Max passes only for DateTime.MinValue itself.
    ''' </summary>
    Private m_databaseMinTime As DateTime
    Private m_databaseMaxTime As DateTime
    ''' <summary>
    ''' m_whereClause starts as Nothing, and the &amp; operator in Visual Basic treats Nothing as an
    ''' empty string, so appending it to a query adds no text until a value is stored.
    ''' </summary>
    Private m_whereClause As String
    ''' <summary>
    ''' m_machines is Nothing until a List is created with New, so calling Add or Count on it before
    ''' then throws NullReferenceException.
    ''' </summary>
    Private m_machines As List(Of String)
#End Region

    ''' <summary>
    ''' WithEvents lets handlers in this partial class bind to these controls with Handles clauses.
    ''' Assigning a new instance to one of these fields moves those handlers from the old instance
    ''' to the new one.
    ''' </summary>
    Friend WithEvents bnClose As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnExport As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnApply As Infragistics.Win.Misc.UltraButton
    Friend WithEvents dtpEndTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpStartTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Private WithEvents controls such as bnPrintPreview can be reached only inside this class,
    ''' while the Friend controls can also be read from other code in the same assembly.
    ''' </summary>
    Private WithEvents bnPrintPreview As Infragistics.Win.Misc.UltraButton
    Private WithEvents bnExportToExcel As Infragistics.Win.Misc.UltraButton
    ''' <summary>
    ''' Written with its full namespace because none of the Imports lines covers
    ''' DevComponents.DotNetBar.
    ''' </summary>
    Private WithEvents panelEx4 As DevComponents.DotNetBar.PanelEx
    Private WithEvents bnExpandAll As Infragistics.Win.Misc.UltraButton
    Friend WithEvents uDataSource As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents UltraTabControl1 As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents UltraTabPageControl1 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl2 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl3 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents ucbShowFolders As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents UltraGroupBox2 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents ucbShowDenied As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents ucbShowSuccessful As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents UltraGroupBox4 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents comboProgramFilter As System.Windows.Forms.ComboBox
    Friend WithEvents UltraGroupBox3 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents ucbWrite As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents ucbRename As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents ucbRead As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents ucbDelete As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents ucbSetSecurity As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents ucbOpen As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents UltraGroupBox6 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UltraGroupBox5 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UltraLabel3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ucbShowFiles As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents UltraGroupBox8 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents ucbFixedDrives As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents ucbNetworkDrives As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents ucbRemovableDrives As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents ucbCDDVDDrives As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents ucbShowFullPaths As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents udsMachines As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents AuditRecordCount As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents udsEvents As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents UltraTabControl2 As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage2 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents UltraTabPageControl4 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl5 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents EventCount As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblExecutionHistoryDetails As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblExecutionHistoryDetails2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents uAuditGrid As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents ucbShowCounts As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' UltraMaskedEdit limits keyed input to its InputMask, but its Text or Value still has to be
    ''' converted before it is used as a number.
    ''' </summary>
    Friend WithEvents umePageSize As Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit
    Friend WithEvents UltraTabPageControl6 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents lblExecutionHistoryDetails3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents EventLogCount As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ugEventLog As Infragistics.Win.UltraWinGrid.UltraGrid
    ''' <summary>
    ''' UltraNumericEditor exposes Value as Object, so reading it as an Integer needs a conversion,
    ''' and the editor can hold a null value.
    ''' </summary>
    Friend WithEvents uneAlertID As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents lblAlertID As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ucbShowOpens As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents ucbShowCreations As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    ''' <summary>
    ''' PrintDialog.ShowDialog returns DialogResult.OK only when the user confirms, and the dialog's
    ''' PrinterSettings then describe the chosen printer.
    ''' </summary>
    Friend WithEvents pdSelectPrinter As System.Windows.Forms.PrintDialog
    Friend WithEvents tbPreviousNo As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents ugEvents As Infragistics.Win.UltraWinGrid.UltraGrid
    ''' <summary>
    ''' components is Nothing until assigned, so any code that disposes it must check for Nothing
    ''' first.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

#Region "Events"

    Friend WithEvents dtpStartDate As DateTimePicker
    Friend WithEvents dtpEndDate As DateTimePicker
    ''' <summary>
    ''' If rbPrevious and rbCustomRange share a parent container and keep the default AutoCheck of
    ''' True, checking one of them unchecks the other, so at most one of the two is checked at a
    ''' time.
    ''' </summary>
    Friend WithEvents rbPrevious As RadioButton
    Friend WithEvents comboPrevious As ComboBox
    Friend WithEvents rbCustomRange As RadioButton
    ''' <summary>
    ''' Both names share the As DateTime clause, so both are DateTime and each holds
    ''' DateTime.MinValue until assigned.
    ''' </summary>
    Private m_startDateDT, m_endDateDT As DateTime
    ''' <summary>
    ''' Like the other Integer fields, this starts at 0 before any value is stored.
    ''' </summary>
    Private lastPreviousNo As Integer

#End Region

End Class
