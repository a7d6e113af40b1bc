<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DebugDlg
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	Friend WithEvents StopProcessing As Infragistics.Win.Misc.UltraButton
	Friend WithEvents SaveRequests As Infragistics.Win.Misc.UltraButton
	Friend WithEvents LoadRequests As Infragistics.Win.Misc.UltraButton
	Friend WithEvents StartProcessing As Infragistics.Win.Misc.UltraButton
	Friend WithEvents StopFiltering As Infragistics.Win.Misc.UltraButton
	Friend WithEvents StartFiltering As Infragistics.Win.Misc.UltraButton
	Friend WithEvents GetStats As Infragistics.Win.Misc.UltraButton
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents Label8 As System.Windows.Forms.Label
	Friend WithEvents Label10 As System.Windows.Forms.Label
	Friend WithEvents Label12 As System.Windows.Forms.Label
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents RuleCount As System.Windows.Forms.Label
	Friend WithEvents TableSize As System.Windows.Forms.Label
	Friend WithEvents UserNameMapSize As System.Windows.Forms.Label
	Friend WithEvents CellQueuePoolCount As System.Windows.Forms.Label
	Friend WithEvents FileListSize As System.Windows.Forms.Label
	Friend WithEvents SidListSize As System.Windows.Forms.Label
    Friend WithEvents IDOK As Infragistics.Win.Misc.UltraButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents AuditingStatus As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents AuditingRecordCount As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents bnServiceShutdown As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnTestcode As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnCrashServer As Infragistics.Win.Misc.UltraButton
    Friend WithEvents DumpMembership As Infragistics.Win.Misc.UltraButton

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DebugDlg))
        Me.StopProcessing = New Infragistics.Win.Misc.UltraButton
        Me.SaveRequests = New Infragistics.Win.Misc.UltraButton
        Me.LoadRequests = New Infragistics.Win.Misc.UltraButton
        Me.StartProcessing = New Infragistics.Win.Misc.UltraButton
        Me.StopFiltering = New Infragistics.Win.Misc.UltraButton
        Me.StartFiltering = New Infragistics.Win.Misc.UltraButton
        Me.GetStats = New Infragistics.Win.Misc.UltraButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.RuleCount = New System.Windows.Forms.Label
        Me.UserNameMapSize = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.FileListSize = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.SidListSize = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.CellQueuePoolCount = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.TableSize = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.IDOK = New Infragistics.Win.Misc.UltraButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.AuditingRecordCount = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.AuditingStatus = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.DumpMembership = New Infragistics.Win.Misc.UltraButton
        Me.bnServiceShutdown = New Infragistics.Win.Misc.UltraButton
        Me.bnTestcode = New Infragistics.Win.Misc.UltraButton
        Me.bnCrashServer = New Infragistics.Win.Misc.UltraButton
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'StopProcessing
        '
        Me.StopProcessing.Location = New System.Drawing.Point(8, 16)
        Me.StopProcessing.Name = "StopProcessing"
        Me.StopProcessing.Size = New System.Drawing.Size(120, 23)
        Me.StopProcessing.TabIndex = 0
        Me.StopProcessing.Text = "Stop Processing"
        '
        'SaveRequests
        '
        Me.SaveRequests.Location = New System.Drawing.Point(144, 16)
        Me.SaveRequests.Name = "SaveRequests"
        Me.SaveRequests.Size = New System.Drawing.Size(128, 23)
        Me.SaveRequests.TabIndex = 1
        Me.SaveRequests.Text = "Save Requests"
        '
        'LoadRequests
        '
        Me.LoadRequests.Location = New System.Drawing.Point(144, 48)
        Me.LoadRequests.Name = "LoadRequests"
        Me.LoadRequests.Size = New System.Drawing.Size(128, 23)
        Me.LoadRequests.TabIndex = 2
        Me.LoadRequests.Text = "Load Request"
        '
        'StartProcessing
        '
        Me.StartProcessing.Location = New System.Drawing.Point(288, 16)
        Me.StartProcessing.Name = "StartProcessing"
        Me.StartProcessing.Size = New System.Drawing.Size(120, 23)
        Me.StartProcessing.TabIndex = 3
        Me.StartProcessing.Text = "Start Processing"
        '
        'StopFiltering
        '
        Me.StopFiltering.Location = New System.Drawing.Point(8, 48)
        Me.StopFiltering.Name = "StopFiltering"
        Me.StopFiltering.Size = New System.Drawing.Size(120, 23)
        Me.StopFiltering.TabIndex = 4
        Me.StopFiltering.Text = "Stop Filtering"
        '
        'StartFiltering
        '
        Me.StartFiltering.Location = New System.Drawing.Point(288, 48)
        Me.StartFiltering.Name = "StartFiltering"
        Me.StartFiltering.Size = New System.Drawing.Size(120, 23)
        Me.StartFiltering.TabIndex = 5
        Me.StartFiltering.Text = "Start Filtering"
        '
        'GetStats
        '
        Me.GetStats.Location = New System.Drawing.Point(8, 328)
        Me.GetStats.Name = "GetStats"
        Me.GetStats.Size = New System.Drawing.Size(120, 24)
        Me.GetStats.TabIndex = 6
        Me.GetStats.Text = "Refresh Stats"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(24, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(112, 16)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "RuleCount"
        '
        'RuleCount
        '
        Me.RuleCount.Location = New System.Drawing.Point(152, 24)
        Me.RuleCount.Name = "RuleCount"
        Me.RuleCount.Size = New System.Drawing.Size(100, 16)
        Me.RuleCount.TabIndex = 8
        '
        'UserNameMapSize
        '
        Me.UserNameMapSize.Location = New System.Drawing.Point(152, 40)
        Me.UserNameMapSize.Name = "UserNameMapSize"
        Me.UserNameMapSize.Size = New System.Drawing.Size(100, 16)
        Me.UserNameMapSize.TabIndex = 10
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(24, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(112, 16)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "UserNameMapSize"
        '
        'FileListSize
        '
        Me.FileListSize.Location = New System.Drawing.Point(152, 56)
        Me.FileListSize.Name = "FileListSize"
        Me.FileListSize.Size = New System.Drawing.Size(100, 16)
        Me.FileListSize.TabIndex = 12
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(24, 56)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(112, 16)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "FileListSize"
        '
        'SidListSize
        '
        Me.SidListSize.Location = New System.Drawing.Point(152, 72)
        Me.SidListSize.Name = "SidListSize"
        Me.SidListSize.Size = New System.Drawing.Size(100, 16)
        Me.SidListSize.TabIndex = 14
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(24, 72)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(112, 16)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "SidListSize"
        '
        'CellQueuePoolCount
        '
        Me.CellQueuePoolCount.Location = New System.Drawing.Point(152, 88)
        Me.CellQueuePoolCount.Name = "CellQueuePoolCount"
        Me.CellQueuePoolCount.Size = New System.Drawing.Size(100, 16)
        Me.CellQueuePoolCount.TabIndex = 16
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(24, 88)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(112, 16)
        Me.Label10.TabIndex = 15
        Me.Label10.Text = "CellQueuePoolCount"
        '
        'TableSize
        '
        Me.TableSize.Location = New System.Drawing.Point(152, 104)
        Me.TableSize.Name = "TableSize"
        Me.TableSize.Size = New System.Drawing.Size(100, 16)
        Me.TableSize.TabIndex = 18
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(24, 104)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(112, 16)
        Me.Label12.TabIndex = 17
        Me.Label12.Text = "TableSize"
        '
        'IDOK
        '
        Me.IDOK.Location = New System.Drawing.Point(328, 328)
        Me.IDOK.Name = "IDOK"
        Me.IDOK.Size = New System.Drawing.Size(75, 23)
        Me.IDOK.TabIndex = 19
        Me.IDOK.Text = "Close"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.AuditingRecordCount)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.AuditingStatus)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.RuleCount)
        Me.GroupBox1.Controls.Add(Me.UserNameMapSize)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.FileListSize)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.SidListSize)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.CellQueuePoolCount)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.TableSize)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(8, 160)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(272, 160)
        Me.GroupBox1.TabIndex = 20
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Service Stats"
        '
        'AuditingRecordCount
        '
        Me.AuditingRecordCount.Location = New System.Drawing.Point(152, 136)
        Me.AuditingRecordCount.Name = "AuditingRecordCount"
        Me.AuditingRecordCount.Size = New System.Drawing.Size(100, 16)
        Me.AuditingRecordCount.TabIndex = 22
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(23, 136)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(112, 16)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "Audting Count"
        '
        'AuditingStatus
        '
        Me.AuditingStatus.Location = New System.Drawing.Point(152, 120)
        Me.AuditingStatus.Name = "AuditingStatus"
        Me.AuditingStatus.Size = New System.Drawing.Size(100, 16)
        Me.AuditingStatus.TabIndex = 20
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(24, 120)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(112, 16)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "Audting Status"
        '
        'DumpMembership
        '
        Me.DumpMembership.Location = New System.Drawing.Point(288, 80)
        Me.DumpMembership.Name = "DumpMembership"
        Me.DumpMembership.Size = New System.Drawing.Size(120, 23)
        Me.DumpMembership.TabIndex = 21
        Me.DumpMembership.Text = "Dump Membership"
        '
        'bnServiceShutdown
        '
        Me.bnServiceShutdown.Location = New System.Drawing.Point(288, 280)
        Me.bnServiceShutdown.Name = "bnServiceShutdown"
        Me.bnServiceShutdown.Size = New System.Drawing.Size(120, 32)
        Me.bnServiceShutdown.TabIndex = 22
        Me.bnServiceShutdown.Text = "Force Service Shutdown"
        '
        'bnTestcode
        '
        Me.bnTestcode.Location = New System.Drawing.Point(8, 77)
        Me.bnTestcode.Name = "bnTestcode"
        Me.bnTestcode.Size = New System.Drawing.Size(120, 23)
        Me.bnTestcode.TabIndex = 23
        Me.bnTestcode.Text = "Test code"
        '
        'bnCrashServer
        '
        Me.bnCrashServer.Location = New System.Drawing.Point(144, 80)
        Me.bnCrashServer.Name = "bnCrashServer"
        Me.bnCrashServer.Size = New System.Drawing.Size(120, 23)
        Me.bnCrashServer.TabIndex = 24
        Me.bnCrashServer.Text = "Crash server"
        '
        'DebugDlg
        '
        Me.AcceptButton = Me.IDOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(416, 358)
        Me.Controls.Add(Me.bnCrashServer)
        Me.Controls.Add(Me.bnTestcode)
        Me.Controls.Add(Me.bnServiceShutdown)
        Me.Controls.Add(Me.DumpMembership)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.IDOK)
        Me.Controls.Add(Me.GetStats)
        Me.Controls.Add(Me.StartFiltering)
        Me.Controls.Add(Me.StopFiltering)
        Me.Controls.Add(Me.StartProcessing)
        Me.Controls.Add(Me.LoadRequests)
        Me.Controls.Add(Me.SaveRequests)
        Me.Controls.Add(Me.StopProcessing)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DebugDlg"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "DebugDlg"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
