' Monitor.vb - Real-time monitoring and reports globals

#Region "Imports"
Imports System.Threading
Imports FileSureInterface
Imports Utility
Imports FileSureCommon.FileSureConfiguration
Imports Utility.RALRAREXLog
Imports FileSureInterface.FileSureInterface
Imports FileSureInterface.RealTimeMonitoringDef
Imports TracerX
Imports System.Drawing
Imports Microsoft.Win32
Imports FileSureCSharp.Resources
Imports FileSure.GlobalFuncs
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

#End Region

Partial Public Class SoxConsole
    Inherits System.Windows.Forms.Form

#Region "Real-time monitoring and reports"

    'Stats variables


#Region "Version Checks"

    ''' <summary>
    ''' Drives the console's live activity view and the buttons and menus around it. StartMonitoring
    ''' opens a named pipe to a chosen machine. GetMessagesOffPipe, run by GetMessagesThread, drains
    ''' that pipe into m_realTimeGridStrings under a lock and sets bNewMessage. On the UI thread the
    ''' tmCheckPipe timer trims that list, sizes the virtual list view to it and scrolls to the end,
    ''' while lvPipeResults_RetrieveVirtualItem turns each pipe-delimited entry into a colored row
    ''' on demand. Version checks gate rule creation and some wizards by product type, the wizards
    ''' and dialogs rewrite the cloud configuration file afterwards, and window size and column
    ''' widths are saved to the registry on close and restored when monitoring starts.
    ''' </summary>
    Private Sub AddSecurityRule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnAddDefendRule.Click
        Using Log.InfoCall()
            ' Holding exactly Ctrl and Alt (ModifierKeys must equal that pair, so Shift breaks it)
            ' turns this button into the redirect-rule button, which does its own check for level
            ' 3.
            If (Control.ModifierKeys = (Keys.Alt Or Keys.Control)) Then
                bnAddSpoofRule_Click(sender, e)
                Exit Sub
            End If
            ' When DoVersionCheck returns False it has already shown any upgrade dialog, so the
            ' handler just leaves without creating a rule.
            If DoVersionCheck(2) = False Then
                Exit Sub
            End If
            CreateRule(2)
        End Using
    End Sub

    ''' <summary>
    ''' Reached from AddSecurityRule_Click when Ctrl+Alt is held; the product must pass the level 3
    ''' check before CreateRedirectRule runs.
    ''' </summary>
    Private Sub bnAddSpoofRule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Using Log.InfoCall()
            If DoVersionCheck(3) = False Then
                Exit Sub
            End If
            CreateRedirectRule()
        End Using
    End Sub

#End Region

    '
    '=====================================  Real-time monitoring Grid ==============================================
    '
#Region "Real-time monitoring Grid"
    Private Sub MasterRulesList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MasterRulesList.SelectedIndexChanged
        HandleGreyItems()
    End Sub

    ''' <summary>
    ''' The rule list is reloaded before HandleGreyItems so the grey state is worked out from the
    ''' newly loaded items.
    ''' </summary>
    Private Sub RuleSourceTab_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        LoadRulesListBox()
        HandleGreyItems()
    End Sub
    Private Sub MasterRulesList_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles MasterRulesList.ItemCheck
        ' While bDoneLoadingRules is True, writing CurrentValue back into NewValue cancels every
        ' check change, so the item keeps its state.
        If bDoneLoadingRules Then
            'Prevents user from checking/unchecking items during loading.
            e.NewValue = e.CurrentValue
        End If
    End Sub
    Private Sub StartMonitoring(ByVal machineName As String)
        Using Log.InfoCall
            ' The pipe and its polling timer are set up only when ShowRealTime is True; the
            ' registry restore below runs either way.
            If ShowRealTime Then

                Const pipeName As String = "UFATRealTimeMonitorPipe"

                ' UNC pipe path: for machine "SRV1" it becomes
                ' \\SRV1\pipe\UFATRealTimeMonitorPipe. GetMessagesOffPipe reads pipeClass on every
                ' pass, so the new object is picked up on its next loop.
                pipeClass = New ReadNamedPipe("\\" & machineName & "\pipe\" & pipeName)

                tmCheckPipe.Enabled = True
            End If
            Dim key As RegistryKey = GetFileSureKey()

            ' Widths and size come from the same key that FormClosed writes; the current width and
            ' height are the defaults when no value is stored yet.
            lvPipeResults.LoadColumnWidthsFromRegistry(key)

            Me.Size = New Size(key.GetValue("MonitorDlgWidth", Me.Size.Width), key.GetValue("MonitorDlgHeight", Me.Size.Height))

            key.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Runs on GetMessagesThread until its m_bStop flag is set, polling the pipe each pass and
    ''' pausing with GetMessagesThread.Delay(500) between passes. bNewMessage is cleared at the
    ''' start of every pass, so the timer sees True only when the latest pass added something.
    ''' </summary>
    Sub GetMessagesOffPipe()
        While Not GetMessagesThread.m_bStop
            bNewMessage = False
            ' An empty list stands in while pipeClass is not created yet, so the loop below adds
            ' nothing on that pass.
            Dim messages As New System.Collections.Generic.List(Of String)

            'Looks like we are getting messages from the newly connected filter *before"
            'we set up the pipe.
            If Not pipeClass Is Nothing Then
                messages = pipeClass.GetMessages(20)
            End If

            SyncLock (m_realTimeGridStrings)
                For Each message As String In messages

                    Dim tmpStr As String = message

                    ' A message shorter than 20 characters is not stored as is: it is replaced by
                    ' a copy of the oldest entry in the list, or by an empty string when the list
                    ' is empty.
                    If message.Length < 20 Then
                        If m_realTimeGridStrings.Count > 0 Then
                            tmpStr = m_realTimeGridStrings(0)
                        Else
                            tmpStr = ""
                        End If
                    End If

                    Dim tmp() As String = tmpStr.Split("|")

                    ' An entry needs at least 10 pipe-separated fields and 30 characters;
                    ' otherwise it is stored as the one-field text "ugliness", which
                    ' RetrieveVirtualItem shows as a yellow row with three "Error" cells. An empty
                    ' string splits into one field, so it always ends up here.
                    If tmp.Length < 10 Or tmpStr.Length < 30 Then
                        tmpStr = "ugliness"
                    End If

                    ' Each message read adds exactly one entry, even a rejected one, so the list
                    ' grows by the message count and the timer is what caps it.
                    m_realTimeGridStrings.Add(tmpStr)
                    bNewMessage = True

                Next
            End SyncLock

            GetMessagesThread.Delay(500)

        End While
    End Sub
    'Timer checks the pipe to see if there are messages.  If it is it puts it on the grid.
    Private Sub tmCheckPipe_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmCheckPipe.Tick

        Dim bChangesMade As Boolean = False
        SyncLock (m_realTimeGridStrings)
            ' Caps the shared list at 1020 entries by dropping the oldest first. With 1025
            ' entries, five RemoveAt(0) calls bring it to 1020 and set bChangesMade, which forces
            ' a repaint below.
            While m_realTimeGridStrings.Count > 1020
                m_realTimeGridStrings.RemoveAt(0)
                bChangesMade = True
            End While
        End SyncLock
        'Looks like the listview don't shrink virtual lists
        If bChangesMade Then lvPipeResults.Refresh()

        SyncLock (m_realTimeGridStrings)
            Try
                ' The virtual size is set inside the lock so it matches the list count at that
                ' moment; an exception from the list view is swallowed and the next tick sets it
                ' again.
                lvPipeResults.VirtualListSize = (m_realTimeGridStrings.Count)

            Catch ex As Exception
            End Try
        End SyncLock

        ' bNewMessage is written by the reader thread and read here without the lock; when it is
        ' set, the view scrolls to the last row. With VirtualListSize at 0 the index is -1, which
        ' throws and is logged.
        If bNewMessage Then
            Try
                lvPipeResults.EnsureVisible(lvPipeResults.VirtualListSize - 1)
            Catch ex1 As Exception
                RALRAREXLog.Error(ex1)
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Disables the timer first so the grid stops refreshing, then closes the pipe if one was ever
    ''' opened; pipeClass itself stays assigned.
    ''' </summary>
    Private Sub StopMonitoring()
        Using Log.InfoCall

            tmCheckPipe.Enabled = False
            If Not pipeClass Is Nothing Then
                pipeClass.Close()
            End If

        End Using
    End Sub
    ''' <summary>
    ''' Writes the text from BuildCloudConfigure(True) to Cloud.reg under GetDataPath(); any failure
    ''' is logged and swallowed so the dialogs, wizards and form close that call this carry on.
    ''' </summary>
    Private Sub SaveCloudFile()
        Using Log.InfoCall
            Try
                Dim cloudFilePath As String = IO.Path.Combine(GetDataPath(), "Cloud.reg")
                Dim cloudInfo As String = BuildCloudConfigure(True)
                UsefulFunctions.StringToFile(cloudFilePath, cloudInfo)
            Catch ex As Exception
                RALRAREXLog.Error(ex)

            End Try
        End Using
    End Sub
    ''' <summary>
    ''' Order matters: the reader thread is stopped before the pipe is closed, then column widths
    ''' and window size go to the key that StartMonitoring reads, and the cloud file is written
    ''' last.
    ''' </summary>
    Private Sub SoxConsole_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Using Log.InfoCall()
            RALRAREXLog.Info(e.CloseReason.ToString)

            GetMessagesThread.Stop()
            StopMonitoring()

            Dim key As RegistryKey = GetFileSureKey()

            lvPipeResults.SaveColumnWidthsToRegistry(key)


            key.SetValue("MonitorDlgWidth", Me.Size.Width)
            key.SetValue("MonitorDlgHeight", Me.Size.Height)
            key.Close()
            SaveCloudFile()
        End Using

    End Sub
    Private Sub SoxConsole_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Using Log.InfoCall()
            Dim lvStyles As LVS_EX

            ' The value returned by the first message has LVS_EX_DOUBLEBUFFER ORed in and is
            ' passed to the second message, turning on double buffering for the frequently
            ' repainted grid.
            lvStyles = GlobalFuncs.SendMessage(lvPipeResults.Handle, &H1037, 0, 0)
            lvStyles = lvStyles Or LVS_EX.LVS_EX_DOUBLEBUFFER
            GlobalFuncs.SendMessage(lvPipeResults.Handle, &H1036, 0, lvStyles)
            lvStyles = GlobalFuncs.SendMessage(lvPipeResults.Handle, &H1037, 0, 0)


            Dim bScanToolButton As Boolean = False

            ' The title is chosen from the product type. The Defend and Spoof types also set
            ' bScanToolButton, which gates the registry update below, and any other value gets the
            ' product name plus a support notice.
            Select Case iFileSureService.ProductType
                Case ProdType.FileSure
                    Me.Text = AppendTitleBarString(FileSureCommon.FileSureConfiguration.ProductName)

                Case ProdType.FileSureDefend
                    Me.Text = AppendTitleBarString(DefendProductName)
                    bScanToolButton = True

                Case ProdType.FileSureSpoof
                    Me.Text = AppendTitleBarString(SpoofProductName)
                    bScanToolButton = True
                Case Else
                    'Code should never get here
                    Me.Text = FileSureCommon.FileSureConfiguration.ProductName & "...Please contact DorleMex Support"

            End Select
            'If filter isn't loaded then let the user know that things are pretty badly broken.
            If Not bFilterLoaded Then
                ' Appended to whichever title was chosen above, so the driver warning shows for
                ' every product type.
                Me.Text &= "*** DEVICE DRIVER NOT LOADED.  Please contact " & ShortCompanyName & " Support. ***"
            End If


            ' For the Defend and Spoof products the FirstTime value is read, defaulting to True,
            ' and then set to False, so later launches read False.
            If bScanToolButton Then

                Dim key As RegistryKey = FileSureCommon.FileSureConfiguration.GetFileSureKey()
                Dim bFirstTime As Boolean = key.GetValue("FirstTime", True)
                key.SetValue("FirstTime", False)
                key.Close()

            End If
        End Using
    End Sub

#Region "Populate Grid, Context menu, etc for grid"

    ''' <summary>
    ''' Builds the row for e.ItemIndex on demand. Entries are pipe-delimited: field 0 is a
    ''' colon-separated timestamp, 1 fills the last column, 2 is the account, 3 the detail text, 4 a
    ''' code, 5 is nonzero for denied rows, 6 picks red or orange, 8 is the tooltip and 9 marks
    ''' redirects. The list is read without the lock, so an index the timer has just trimmed lands
    ''' in the catch.
    ''' </summary>
    Private Sub lvPipeResults_RetrieveVirtualItem(ByVal sender As Object, ByVal e As System.Windows.Forms.RetrieveVirtualItemEventArgs) Handles lvPipeResults.RetrieveVirtualItem
        Dim strString As String = ""

        Try
            strString = m_realTimeGridStrings(e.ItemIndex)

            If strString.Length > 0 Then

                Dim str() As String = strString.Split("|")
                ' Entries with fewer than 9 fields or fewer than 30 characters get a yellow
                ' fallback row. With more than four fields it shows fields 0, 2, 3 and 1 and logs
                ' the string; otherwise it shows field 0 and three "Error" cells, as for
                ' "ugliness".
                If str.Length < 9 Or strString.Length < 30 Then
                    Dim item As ListViewItem
                    item = New ListViewItem(str(0))
                    If (str.Length > 4) Then
                        Trace.WriteLine("******** Bad string from pipe: " & strString)
                        Log.[Error](strString)
                        item.SubItems.Add(str(2))
                        item.SubItems.Add(str(3))
                        item.SubItems.Add(str(1))
                        item.BackColor = Color.Yellow
                        e.Item = item

                    Else
                        item.SubItems.Add("Error")
                        item.SubItems.Add("Error")
                        item.SubItems.Add("Error")
                        item.BackColor = Color.Yellow
                        e.Item = item

                    End If
                    Exit Sub
                End If

                ' Field 0 splits into year, month, day, hour, minute and second, in the order
                ' DateTime takes them; Val gives 0 for non-numeric parts, and an out-of-range part
                ' throws into the catch. Hour 14 and minute 7 display as "2:07 PM" after the
                ' month/day.
                Dim dt() As String = str(0).Split(":")
                Dim time As New DateTime(Val(dt(0)), Val(dt(1)), Val(dt(2)), Val(dt(3)), Val(dt(4)), Val(dt(5)))

                Dim item1 As New ListViewItem(time.ToString("M/d h:mm tt"))

                Dim tmp As String = str(2)
                ' With bHideDomain set, everything up to the first backslash is dropped, so
                ' "CORP\admin" shows as "admin".
                If tmp.Contains("\") And bHideDomain Then
                    tmp = tmp.Substring(tmp.IndexOf("\") + 1)
                End If
                item1.SubItems.Add(tmp)
                ' When field 5 is 0 the detail is shown plainly, or with a "Redirected: " prefix
                ' on yellow when field 9 is 1. Otherwise the cell reads "Denied " plus field 3, or
                ' plus field 4 when field 3 is blank, on red when field 6 is 0 and orange
                ' otherwise.
                If Microsoft.VisualBasic.Val(str(5)) = 0 Then
                    If Val(str(9)) = 1 Then
                        item1.SubItems.Add("Redirected: " & Microsoft.VisualBasic.Trim(str(3)))
                        item1.BackColor = Color.Yellow
                    Else
                        item1.SubItems.Add(Microsoft.VisualBasic.Trim(str(3)))

                    End If
                Else
                    If Microsoft.VisualBasic.Trim(str(3)).Length = 0 Then
                        item1.SubItems.Add("Denied " & str(4))
                    Else
                        item1.SubItems.Add("Denied " & Microsoft.VisualBasic.Trim(str(3)))
                    End If
                    If Val(str(6)) = 0 Then
                        item1.BackColor = Color.Red
                    Else
                        item1.BackColor = Color.Orange
                    End If

                End If
                'Special code for task manager.  This should be color used in case 11 in IRuleFilter.IsOK()
                If str(4).Trim = "18" Then
                    ' Code "18" in field 4 overrides any color chosen above.
                    item1.BackColor = Color.LightBlue
                End If

                item1.SubItems.Add(str(1))

                ' A blank field 8 gives the tooltip "Remote access"; otherwise field 8 itself
                ' becomes the tooltip.
                If (str(8).Trim.Length() = 0) Then
                    item1.ToolTipText = "Remote access"
                Else
                    item1.ToolTipText = str(8)
                End If

                e.Item = item1


            End If

        Catch ex As Exception
            ' A missing field, a bad timestamp or a stale index still produces an item, so the
            ' list view is never left without one for the requested index.
            Log.Error("Error in lvPipeResults_RetrieveVirtualItem")
            Log.Error(ex)

            Dim item1 As New ListViewItem("error")
            item1.SubItems.Add("Error")
            item1.SubItems.Add("Error")
            item1.SubItems.Add("Error")
            item1.BackColor = Color.Yellow
            e.Item = item1
        End Try
    End Sub

#End Region
#End Region

#Region "Reports"
    Private Sub bnReports_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnReports.Click

        Using Log.InfoCall()
            RunReportDialog()
        End Using
    End Sub
    ''' <summary>
    ''' When reports are not loaded yet and a loader thread exists, a status window stays up while
    ''' the loop checks IsAlive every 250 ms on the UI thread (Join(0) returns at once). The dialog
    ''' is built only after the loader ends, or right away when no loader was started.
    ''' </summary>
    Private Sub RunReportDialog()
        Using Log.InfoCall
            Me.Cursor = Cursors.WaitCursor
            Dim sWnd As StatusWnd
            sWnd = Nothing
            If ReportsSupport.m_bReportsLoaded = False And ReportsSupport.m_loadThread IsNot Nothing Then
                sWnd = New StatusWnd()
                sWnd.Show()
                While ReportsSupport.m_loadThread.IsAlive
                    sWnd.SetStatusText("Loading report definitions.  Please wait.")
                    ReportsSupport.m_loadThread.Join(0)
                    System.Threading.Thread.Sleep(250)
                End While
                sWnd.Close()
            End If
            Dim runReportForm As New FileSureCSharp.Report_dialogs.RunReportDlg(iFileSureService)
            Me.Cursor = Cursors.Default

            runReportForm.ShowDialog()
        End Using
    End Sub
    Private Sub bnQuickRule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    ''' <summary>
    ''' UpdateStats is called before lastGroupUpdateTime, lastAuditPass, rawCount and passCount are
    ''' formatted into four lines. The text is then attached as a tooltip to the hovered control and
    ''' shown at once.
    ''' </summary>
    Private Sub upbServerInfo_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles upbServerInfo.MouseHover
        Using Log.InfoCall
            UpdateStats()

            Dim txt As String = ""

            txt &= String.Format("Last Group Membership Update: {0}", lastGroupUpdateTime) & vbLf
            txt &= String.Format("Last Audit Consolidation Pass: {0}", lastAuditPass) & vbLf
            txt &= String.Format("File Operations Processed: {0}", rawCount) & vbLf
            txt &= String.Format("Rule Matches: {0}", passCount)


            Dim up As Control = CType(sender, Control)
            Dim tipInfo As New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo(txt, CType(3, Infragistics.Win.ToolTipImage), "Service status:", Infragistics.Win.DefaultableBoolean.[True])

            tipInfo.Appearance.BackColor = Color.White
            tipInfo.Appearance.BackColor2 = Color.Cornsilk
            tipInfo.Appearance.BackGradientStyle = CType(10, Infragistics.Win.GradientStyle)
            tipInfo.Appearance.ForeColor = Color.Black
            uttmTips.AutoPopDelay = 0
            uttmTips.SetUltraToolTip(up, tipInfo)
            uttmTips.ShowToolTip(up)
        End Using
    End Sub


    Private Sub upbServerInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles upbServerInfo.Click
        Dim logFile As String
        ' The service call fills logFile, and its text is shown unformatted in a message box.
        iFileSureService.GetTroubleShootingLog(logFile)

        MessageBox.Show(logFile)
    End Sub
#End Region

    ''' <summary>
    ''' QuickStart.pdf under GetRootPath() is opened through the shell's file association; if
    ''' starting it throws, the user is offered a PDF reader download page, opened through
    ''' OpenOrLog.
    ''' </summary>
    Private Sub HelpViewQuickStartGuide_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ViewQuickStartGuideToolStripMenuItem.Click
        Using Log.InfoCall

            Dim QuickStartPath As String
            QuickStartPath = GetRootPath()

            Dim fileName As String = IO.Path.Combine(QuickStartPath, "QuickStart.pdf")
            Try
                System.Diagnostics.Process.Start(fileName)
            Catch ex As Exception
                If MsgBox("Viewing the documentation require the Adobe reader to be installed." & vbCr & vbCr & _
                    "Press Yes if you would like to download the Adobe Reader.", MsgBoxStyle.YesNo, "Unable to launch") = MsgBoxResult.Yes Then
                    OpenOrLog("http://www.adobe.com/products/acrobat/readstep2.html")

                End If
            End Try
        End Using

    End Sub

    ''' <summary>
    ''' Same flow as the quick start guide, for UserGuide.pdf.
    ''' </summary>
    Private Sub HelpViewUserGuide_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ViewUserGuideToolStripMenuItem.Click
        Using Log.InfoCall
            Dim QuickStartPath As String
            QuickStartPath = GetRootPath()

            Dim fileName As String = IO.Path.Combine(QuickStartPath, "UserGuide.pdf")

            Try
                System.Diagnostics.Process.Start(fileName)
            Catch ex As Exception
                If MsgBox("Viewing the documentation require the Adobe reader to be installed." & vbCr & vbCr & _
                    "Press Yes if you would like to download the Adobe Reader.", MsgBoxStyle.YesNo, "Unable to launch") = MsgBoxResult.Yes Then
                    OpenOrLog("http://www.adobe.com/products/acrobat/readstep2.html")

                End If
            End Try
        End Using
    End Sub

    Private Sub MenuWorkstationManage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManageToolStripMenuItem.Click

        Using Log.InfoCall
            ManageWorkStations()


        End Using
    End Sub

    ''' <summary>
    ''' Uses the same report-loader wait as RunReportDialog, then shows the scheduling dialog and
    ''' refreshes the tab statistics with UpdateTabStats after it closes, whatever its result.
    ''' </summary>
    Private Sub bnScheduleReports_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnManageJobs.Click

        Using Log.InfoCall
            Dim sWnd As StatusWnd
            Me.Cursor = Cursors.WaitCursor
            sWnd = Nothing
            If ReportsSupport.m_bReportsLoaded = False And ReportsSupport.m_loadThread IsNot Nothing Then
                sWnd = New StatusWnd()
                sWnd.Show()
                While ReportsSupport.m_loadThread.IsAlive
                    sWnd.SetStatusText("Loading report definitions.  Please wait.")
                    ReportsSupport.m_loadThread.Join(0)
                    System.Threading.Thread.Sleep(250)
                End While
                sWnd.Close()
            End If

            Dim runReportForm As New FileSureCSharp.Report_dialogs.ScheduleReportsDlg(iFileSureService)
            Me.Cursor = Cursors.Default

            runReportForm.ShowDialog()
            UpdateTabStats()


        End Using


    End Sub

#Region "Real-time monitoring and reports"

    ''' <summary>
    ''' Order: stop the old pipe and timer, set the virtual size to 0 before clearing so the view
    ''' asks for no removed index, clear the list under the lock, then connect to machineName.
    ''' </summary>
    Private Sub SwitchMonitoredMachine(ByVal machineName As String)
        Using Log.InfoCall
            Me.Cursor = Cursors.WaitCursor
            StopMonitoring()

            lvPipeResults.VirtualListSize = 0
            SyncLock (m_realTimeGridStrings)
                m_realTimeGridStrings.Clear()
            End SyncLock

            StartMonitoring(machineName)

            Me.Cursor = Cursors.Default


        End Using
    End Sub

    ''' <summary>
    ''' Reads the mail settings stored for ProductKeyName. The only False result comes when the host
    ''' is blank, the user agrees to fix it, and the configuration dialog is not closed with OK;
    ''' declining the offer returns True, so callers go on without a host.
    ''' </summary>
    Private Function CheckAndConfigureSMTP() As Boolean
        Dim bAllOk As Boolean

        Using log.InfoCall
            Dim mailhost As String = ""
            Dim mailport As Integer = 21
            Dim mailuser As String = ""
            Dim mailpassword As String = ""
            Dim maildisplayname As String = ""
            Dim mailreplyaddress As String = ""
            Dim usessl As Boolean = False

            Utility.SMTPPool.GetMailSetup(ProductKeyName, _
                                          mailhost, mailport, _
                                          mailuser, mailpassword, _
                                          maildisplayname, mailreplyaddress, _
                                          usessl)


            If mailhost.Trim.Length() < 1 Then
                Dim bNotConfigured As String = "The SMTP settings are invalid so emails can't be sent." & (vbLf) _
                        & "Would you like to correct the SMTP setting now?"
                If MessageBox.Show(bNotConfigured, _
                        "Invalid SMTP Settings", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

                    Me.Cursor = Cursors.WaitCursor
                    Dim smptGui As New FileSureCSharp.Generic_Dialogs.ConfigureSMTPDlg
                    Me.Cursor = Cursors.Default
                    If smptGui.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        bAllOk = True
                    Else
                        bAllOk = False
                    End If
                Else
                    bAllOk = True
                    'Give it a chance
                End If
            Else
                bAllOk = True
            End If
        End Using
        Return bAllOk
    End Function

#End Region
    ''' <summary>
    ''' After the alerts dialog closes, the tab statistics and the cloud file are refreshed whatever
    ''' its result.
    ''' </summary>
    Private Sub bnManageAlerts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnManageAlerts.Click
        Using Log.InfoCall
            Me.Cursor = Cursors.WaitCursor
            Dim manageAlertsForm As New FileSureCSharp.Alert_dialogs.ManageAlertsDlg(iFileSureService)
            Me.Cursor = Cursors.Default

            manageAlertsForm.ShowDialog()
            UpdateTabStats()
            SaveCloudFile()


        End Using
    End Sub

    ''' <summary>
    ''' Follows the alerts pattern for summaries: the cloud file is rewritten after the dialog
    ''' closes, but the tab statistics are not refreshed.
    ''' </summary>
    Private Sub bnManageSummaries_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Using Log.InfoCall
            Me.Cursor = Cursors.WaitCursor
            Dim manageAlertsForm As New FileSureCSharp.Summary_Dialogs.ManageSummariesDlg(iFileSureService)
            Me.Cursor = Cursors.Default

            manageAlertsForm.ShowDialog()
            SaveCloudFile()

        End Using
    End Sub

#Region "Scan Wizards"

    ''' <summary>
    ''' Wizard pattern shared by the Run...Wizard methods: GenCopyofInNecceary gets a base group
    ''' name and clbRulesList, and its result is handed to the wizard. On OK the list is reloaded
    ''' before SelectRuleByID, so the new rule's item is there to find, then the cloud file is
    ''' saved. This one has no version check.
    ''' </summary>
    Public Sub RunAuditFolderMovesWizard()
        Using Log.InfoCall

            Me.Cursor = Cursors.WaitCursor
            Dim groupNamePrefix As String = "Watch Folder Moves"

            groupNamePrefix = GenCopyofInNecceary(groupNamePrefix, clbRulesList, False)

            Dim AuditFolderWizardForm As New FileSureCSharp.Wizards.AuditFolderWizardDlg(iFileSureService, groupNamePrefix)
            Me.Cursor = Cursors.Default
            If AuditFolderWizardForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                LoadRulesListBox()
                SelectRuleByID(AuditFolderWizardForm.m_ruleID)
                SaveCloudFile()
            End If
        End Using

    End Sub


    ''' <summary>
    ''' Passes when the product type, as an integer, is at least neededVersion. Otherwise it shows
    ''' the upgrade dialog whose case equals neededVersion, FileSureDefend or FileSureSpoof; any
    ''' other value returns False with no dialog. Product type 2 with neededVersion 3 fails the
    ''' first test and goes to the Select.
    ''' </summary>
    Public Function DoVersionCheck(ByVal neededVersion As Integer) As Boolean
        Using Log.InfoCall
            Dim curVersion As Integer = iFileSureService.ProductType
            If curVersion >= neededVersion Then
                Return True
            End If

            'Need to upgrade do the upgrade dialog
            Dim upgradeDlg As FileSureCSharp.Generic_Dialogs.MissingFeatureDlg = Nothing
            Select Case neededVersion
                Case ProdType.FileSureDefend
                    upgradeDlg = New FileSureCSharp.Generic_Dialogs.MissingFeatureDlg(DefendProductName, FileSureDefendInfo)
                Case ProdType.FileSureSpoof
                    upgradeDlg = New FileSureCSharp.Generic_Dialogs.MissingFeatureDlg(SpoofProductName, FileSureSpoofInfo)
            End Select

            If (Not upgradeDlg Is Nothing) Then
                upgradeDlg.ShowDialog()
                Return False
            End If
            Return False
        End Using
    End Function
    ''' <summary>
    ''' Switches to the second task tab and the first rule source tab, then scans clbRulesList in
    ''' order and selects the first RuleListItem whose m_id equals ruleID; when none matches, the
    ''' selection stays as it was.
    ''' </summary>
    Public Sub SelectRuleByID(ByVal ruleID As ULong)
        Using Log.InfoCall

            utbTasks.SelectedTab = utbTasks.Tabs(1)
            RuleSourceTab.SelectedTab = (RuleSourceTab.Tabs(0))

            Dim item As CheckedListBoxItem = Nothing

            For Each item In clbRulesList.Items
                Dim myVali As RuleListItem
                myVali = item.Value
                If myVali.m_id = ruleID Then
                    clbRulesList.SelectedItem = myVali
                    Exit For
                End If
            Next

        End Using
    End Sub

    ''' <summary>
    ''' Requires level 2, like the security rule button, before the shared wizard pattern runs.
    ''' </summary>
    Public Sub RunAfterHoursWizard()

        Using Log.InfoCall
            If DoVersionCheck(2) = False Then
                Exit Sub
            End If

            Me.Cursor = Cursors.WaitCursor
            Dim groupNamePrefix As String = "Deny After Hours Changes"
            groupNamePrefix = GenCopyofInNecceary(groupNamePrefix, clbRulesList, False)


            Dim AfterHoursWizardForm As New FileSureCSharp.Wizards.AfterHoursWizardDlg(iFileSureService, groupNamePrefix)
            Me.Cursor = Cursors.Default
            If AfterHoursWizardForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                LoadRulesListBox()
                SelectRuleByID(AfterHoursWizardForm.m_ruleID)
                SaveCloudFile()
            End If

        End Using
    End Sub

    '
    '=====================================  Select Files to monitor and possibly act on ===================================
    '
    Public Sub RunAuditAccessFilesWizard()

        Using Log.InfoCall
            Me.Cursor = Cursors.WaitCursor
            Dim groupNamePrefix As String = "Watch File Accesses"
            groupNamePrefix = GenCopyofInNecceary(groupNamePrefix, clbRulesList, False)

            Dim AuditAccessFilesWizardForm As New FileSureCSharp.Wizards.AuditAccessFilesWizardDlg(iFileSureService, groupNamePrefix)
            Me.Cursor = Cursors.Default
            If AuditAccessFilesWizardForm.ShowDialog = Windows.Forms.DialogResult.OK Then
                LoadRulesListBox()
                SelectRuleByID(AuditAccessFilesWizardForm.m_ruleID)
                SaveCloudFile()
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Stops when CheckAndConfigureSMTP returns False; otherwise the cloud file is saved after the
    ''' alert dialog closes, whatever its result.
    ''' </summary>
    Public Sub RunEMailAlertWizard()
        Using Log.InfoCall
            If CheckAndConfigureSMTP() = False Then
                Return
            End If
            Me.Cursor = Cursors.WaitCursor

            Dim EMailAlertForm As New FileSureCSharp.Alert_dialogs.EmailAlertDlg(iFileSureService)

            Me.Cursor = Cursors.Default
            EMailAlertForm.ShowDialog()
            SaveCloudFile()
        End Using
    End Sub

    ''' <summary>
    ''' Requires level 3, like the redirect rule button, before the shared wizard pattern runs.
    ''' </summary>
    Public Sub RunMisdirectAccessWizard()
        Using Log.InfoCall

            If DoVersionCheck(3) = False Then
                Exit Sub
            End If

            Me.Cursor = Cursors.WaitCursor
            Dim groupNamePrefix As String = "Misdirect Files"
            groupNamePrefix = GenCopyofInNecceary(groupNamePrefix, clbRulesList, False)

            Dim MisdirectAccessFilesWizardForm As New FileSureCSharp.Wizards.MisdirectAccessWizardDlg(iFileSureService, groupNamePrefix)
            Me.Cursor = Cursors.Default
            If MisdirectAccessFilesWizardForm.ShowDialog = Windows.Forms.DialogResult.OK Then
                LoadRulesListBox()
                SelectRuleByID(MisdirectAccessFilesWizardForm.m_ruleID)
                SaveCloudFile()
            End If

        End Using
    End Sub
#End Region


#End Region

End Class
