''' <summary>
''' A Windows Forms debugging dialog that forwards each button click directly to the service
''' interface passed to its constructor. The buttons start and stop processing and filtering, save
''' and load requests, dump group membership, force a shutdown or crash the server. RefreshStats
''' reads all statistics in one GetStats call and writes them into the labels. It runs when the form
''' loads and again whenever the stats button is clicked.
''' </summary>
Public Class DebugDlg
    Inherits System.Windows.Forms.Form

#Region "Member variables"
    Private m_iFileSureService As FileSureInterface.IFileSureService
#End Region

#Region "Constructors"
    Public Sub New(ByVal iFileSureService As FileSureInterface.IFileSureService)
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

        ' This service reference is the target of every handler and of RefreshStats. It must be
        ' assigned here, before the form is shown, because the Load handler already uses it.
        m_iFileSureService = iFileSureService
	End Sub

#End Region

#Region "Implementation"

    Private Sub StopProcessing_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopProcessing.Click
        m_iFileSureService.StopProcessing()
    End Sub

    Private Sub SaveRequests_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveRequests.Click
        m_iFileSureService.SaveRequests()
    End Sub

    Private Sub StartProcessing_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartProcessing.Click
        m_iFileSureService.StartProcessing()
    End Sub

    Private Sub StopFiltering_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopFiltering.Click
        m_iFileSureService.StopFiltering()
    End Sub

    Private Sub LoadRequests_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadRequests.Click
        m_iFileSureService.LoadRequests()
    End Sub

    Private Sub StartFiltering_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartFiltering.Click
        m_iFileSureService.StartFiltering()
    End Sub

    Private Sub RefreshStats()
        Dim bAuditing As Boolean
        Dim dtLastAuditing As System.DateTime
        Dim nStatus As Integer, nCount As Integer

        Dim lRuleCount As Integer
        Dim lFileListSize As Integer
        Dim lUserNameMapSize As Integer
        Dim lSidListSize As Integer
        Dim lCellQueuePoolCount As Integer
        Dim lTableSize As Integer
        ' The locals get their values only through this call. The arguments must follow the
        ' interface's parameter order, not the order of the declarations or labels: the user-name
        ' map size comes before the file list size here.
        m_iFileSureService.GetStats(lRuleCount, lUserNameMapSize, lFileListSize, lSidListSize, lCellQueuePoolCount, lTableSize, nStatus, nCount, dtLastAuditing, bAuditing)
        RuleCount.Text = CStr(lRuleCount)
        UserNameMapSize.Text = CStr(lUserNameMapSize)
        FileListSize.Text = CStr(lFileListSize)
        SidListSize.Text = CStr(lSidListSize)
        CellQueuePoolCount.Text = CStr(lCellQueuePoolCount)
        TableSize.Text = CStr(lTableSize)
        ' Status and count are shown as raw integers with no mapping to text.
        AuditingStatus.Text = nStatus.ToString
        AuditingRecordCount.Text = nCount.ToString

    End Sub
    Private Sub GetStats_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetStats.Click
        RefreshStats()
    End Sub

    Private Sub DebugDlg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Loading the form shares RefreshStats with the stats button, so the labels are filled as
        ' soon as the dialog opens.
        RefreshStats()
    End Sub

    Private Sub IDOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IDOK.Click
        Me.Close()
    End Sub

    Private Sub DumpMembership_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DumpMembership.Click
        ' The output path is fixed and passed to the service, which writes the dump. Nothing is
        ' reported back to the dialog.
        m_iFileSureService.DumpGroupMembership("c:\groups.txt")
    End Sub

    Private Sub bnServiceShutdown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnServiceShutdown.Click
        m_iFileSureService.DebugForceShutdown()
    End Sub

    Private Sub bnTestcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnTestcode.Click
        Dim sError As String = ""
        ' This opens a second connection to a named host, separate from m_iFileSureService. When
        ' the helper returns Nothing, the activity query is skipped.
        Dim fileSureMgr As FileSureInterface.IFileSureService = FileSureInterface.Helper.NewConnectionToService("testvm.example", sError)
        If (Not fileSureMgr Is Nothing) Then
            Dim result As ArrayList = fileSureMgr.GetRealTimeActivity(0)
        End If
    End Sub

    Private Sub bnCrashServer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnCrashServer.Click
        m_iFileSureService.CrashServer()
    End Sub
#End Region
End Class
