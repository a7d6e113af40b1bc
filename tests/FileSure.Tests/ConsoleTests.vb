Imports System.Drawing
Imports System.IO
Imports System.Reflection
Imports FileSure

''' <summary>The console (006): the licence gate, SoxConsole behind it with the service stand-in, the real-time lines.</summary>
Public Class ConsoleTests

    ''' <summary>
    ''' Three rule sections separated by blank lines. The first is active with ResponseType 1. The
    ''' second is inactive with ResponseType 2 and AlertID 7. The third is active and marked
    ''' IsMasterRule. The service test expects the first two in the rules list and the third in the
    ''' master list.
    ''' </summary>
    Private Const Rules As String =
        "[Rule]" & vbLf & "RuleName=Watch documents" & vbLf & "Active=True" & vbLf & "NearlyUniqueId=1" & vbLf & "ResponseType=1" & vbLf & vbLf &
        "[Rule]" & vbLf & "RuleName=Block USB copies" & vbLf & "Active=False" & vbLf & "NearlyUniqueId=2" & vbLf & "ResponseType=2" & vbLf & "AlertID=7" & vbLf & vbLf &
        "[Rule]" & vbLf & "RuleName=Company master rule" & vbLf & "Active=True" & vbLf & "IsMasterRule=True" & vbLf & "NearlyUniqueId=3" & vbLf & "ResponseType=1" & vbLf

    ''' <summary>
    ''' Both files are written into the fresh folder before ServiceStandIn is constructed on it, so
    ''' they already exist when the service starts.
    ''' </summary>
    Private Shared Function StartService() As ServiceStandIn
        Dim folder As String = ServiceStandIn.NewTempFolder()
        File.WriteAllText(Path.Combine(folder, "Rules.txt"), Rules)
        Dim now As Long = DateTimeOffset.UtcNow.ToUnixTimeSeconds()
        ' The audit file is tab-separated with a header row. Two records are stamped now, and one
        ' is 3 * 86400 = 259200 seconds earlier, which keeps it out of today's count. The alertID
        ' 7 on bob's records matches the AlertID of the second rule.
        File.WriteAllText(Path.Combine(folder, "AuditRecords.txt"),
            "eventTime" & vbTab & "machineName" & vbTab & "userName" & vbTab & "fileName" & vbTab & "alertID" & vbLf &
            now & vbTab & Environment.MachineName & vbTab & "alice" & vbTab & "/docs/a.doc" & vbTab & "0" & vbLf &
            now & vbTab & Environment.MachineName & vbTab & "bob" & vbTab & "/usb/b.doc" & vbTab & "7" & vbLf &
            (now - 3 * 86400) & vbTab & Environment.MachineName & vbTab & "bob" & vbTab & "/usb/c.doc" & vbTab & "7" & vbLf)
        Return New ServiceStandIn(folder)
    End Function

    ''' <summary>
    ''' GetField with NonPublic and Instance finds only fields declared on the object's own type. A
    ''' wrong name gives Nothing, so GetValue then fails with a NullReferenceException.
    ''' </summary>
    Private Shared Function Member(ByVal obj As Object, ByVal name As String) As Object
        Return obj.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(obj)
    End Function

    ''' <summary>
    ''' Passing Nothing as the arguments fits only parameterless methods. An exception thrown inside
    ''' the target reaches the test wrapped in a TargetInvocationException.
    ''' </summary>
    Private Shared Sub CallPrivate(ByVal obj As Object, ByVal name As String)
        obj.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(obj, Nothing)
    End Sub

    <Fact>
    Public Sub LicenceGateHoldsAtTheTrialReminder()
        ' A stored licence code, which the stand-in never finds valid, holds at the gate as none does.
        Dim stored As New FileSureCommon.FileSureCryptoLicense() With {.ValidationKey = "YOUR_VALIDATION_KEY", .LicenseCode = Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes("Product=Sox#CompanyName=Acme"))}
        stored.Save()
        Using service As ServiceStandIn = StartService()
            Dim continueEnabled As Boolean = True
            Dim reminderShown As Boolean = False
            ' Show does not return while the reminder is modal, so the dialog is driven from this
            ' timer. Every 200 ms it scans Application.OpenForms on the UI thread.
            Dim timer As New Timer With {.Interval = 200}
            AddHandler timer.Tick,
                Sub()
                    For Each f As Form In Application.OpenForms
                        If TypeOf f Is FileSureCSharp.License.TrialReminderDlg AndAlso f.Visible Then
                            ' The timer is stopped first so that no later tick clicks again while
                            ' the dialog is closing.
                            timer.Stop()
                            reminderShown = True
                            Dim bnContinue = DirectCast(Member(f, "bnContinue"), Button)
                            ' Enabled is read before clicking. PerformClick does nothing on a
                            ' disabled button, so the Continue click is expected to have no
                            ' effect, and Exit then ends the gate.
                            continueEnabled = bnContinue.Enabled
                            bnContinue.PerformClick()
                            DirectCast(Member(f, "bnExit"), Button).PerformClick()
                            Exit For
                        End If
                    Next
                End Sub
            timer.Start()

            ' Show runs the form's Load, which is where the licence gate appears.
            Dim console As New SoxConsole()
            Try
                console.Show()
            Catch ex As ObjectDisposedException
                ' Under Mono the Application.Exit that follows Exit has disposed the form by the time Show raises Shown.
            End Try
            timer.Dispose()
            ' The quit that Application.Exit posted is taken off the queue, else it would end the next test's first modal loop.
            Application.DoEvents()

            Assert.True(reminderShown)
            Assert.False(continueEnabled)
            ' Exit leaves Load before the rules are listed and before processing is started.
            Dim rules = console.GetType().GetProperty("clbRulesList", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(console)
            Assert.Equal(0, DirectCast(rules, DevExpress.XtraEditors.CheckedListBoxControl).Items.Count)
            Dim settings As String = Path.Combine(service.DataFolder, "Settings.txt")
            ' The check passes when Settings.txt is absent or when it never mentions Processing.
            Assert.False(File.Exists(settings) AndAlso File.ReadAllText(settings).Contains("Processing"))
            console.Dispose()
        End Using
        ' Removing the saved licence keeps later tests from starting with one on disk.
        stored.Remove()
    End Sub

    <Fact>
    Public Sub WithoutTheServiceTheSplashEndsBeforeTheMessage()
        ' The message stays Nothing and splashShown stays True unless the tick finds the box.
        ' Either way, the asserts then fail.
        Dim message As String = Nothing
        Dim splashShown As Boolean = True
        ' No ServiceStandIn is started in this test, so the console has nothing to connect to.
        Dim console As New SoxConsole()
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick,
            Sub()
                Dim box As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Visible AndAlso f.GetType().Name = "MessageBoxForm")
                If box Is Nothing Then Return
                timer.Stop()
                ' The splash's thread must end, else the process outlives OK.
                WaitForThreads("SplashScreen")
                splashShown = DirectCast(Member(console, "splashdlg"), Form).Visible
                message = MessageText(box)
                ' Setting DialogResult closes the modal box and returns OK to whatever showed it.
                box.DialogResult = DialogResult.OK
            End Sub
        timer.Start()
        Try
            console.Show()
        Catch ex As ObjectDisposedException
        End Try
        timer.Dispose()
        Application.DoEvents()

        Assert.StartsWith("Unable to connect to the FileSure Service.", message)
        Assert.False(splashShown)
        console.Dispose()
    End Sub

    <Fact>
    Public Sub ConsoleBehindTheGateShowsTheServicesRulesAndStatus()
        Using service As ServiceStandIn = StartService()
            ' One connection goes into both the console's private field and the shared context.
            ' Load and the licence gate are skipped, and the two loaders below are called
            ' directly. They must come after these assignments.
            Dim iService = Connect()
            Dim console As New SoxConsole()
            console.GetType().GetField("iFileSureService", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(console, iService)
            SoxCommon.gFileSureContext.m_iFileSureService = iService
            CallPrivate(console, "LoadRulesListBox")
            CallPrivate(console, "LoadMachineDropDown")

            Dim rules = Find(Of DevExpress.XtraEditors.CheckedListBoxControl)(console, "clbRulesList")
            ' Only rules 1 and 2 appear here; the master rule is listed separately.
            Assert.Equal(2, rules.Items.Count)
            Dim checkedNames As New List(Of String)
            ' Only checked items are collected. The inactive second rule should stay unchecked,
            ' leaving just the first.
            For i As Integer = 0 To rules.Items.Count - 1
                If rules.GetItemChecked(i) Then checkedNames.Add(rules.Items(i).ToString())
            Next
            Assert.Equal({"Auditing rule - Watch documents"}, checkedNames.ToArray())
            ' The two texts are joined because the order of the items is not asserted.
            Assert.Contains("Deny rule - Block USB copies", rules.Items(0).ToString() & rules.Items(1).ToString())
            Dim master = Find(Of CheckedListBox)(console, "MasterRulesList")
            Assert.Equal("Auditing Rule - Company master rule", master.Items(0).ToString())
            ' The machine combo is expected to show this machine's name, the same name the audit
            ' records carry.
            Assert.Equal(Environment.MachineName, Find(Of ComboBox)(console, "comboMachinePipe").Text)

            ' Selecting the status tab fills its counts: today's two events, one matched by the deny rule.
            Dim tasks = Find(Of Infragistics.Win.UltraWinTabControl.UltraTabControl)(console, "utbTasks")
            ' Selecting the third tab is what fills the status counts.
            tasks.SelectedTab = tasks.Tabs(2)
            Assert.Equal("2", Find(Of Control)(console, "ulbEventsToday").Text)
            Assert.Equal("1", Find(Of Control)(console, "ulbDeniedEventsToday").Text)
            ' The pipe's reader thread ends here: one left running can hang the unloading of the tests' domain under Mono.
            CallPrivate(console, "StopMonitoring")
            console.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub RealTimeLinesGiveTheListsFieldsAndColours()
        Dim lines() As String = {
            "2024:3:5:14:7:9|FILE_OPEN|DOM\alice|C:\docs\a.doc|0|0|0|5|C:\app.exe|0",
            "2024:3:5:14:8:0|FILE_WRITE|DOM\bob|C:\usb\b.doc|0|1|0|7|C:\app.exe|0",
            "2024:3:5:14:8:1|FILE_WRITE|DOM\bob|C:\usb\c.doc|0|1|1|7||0",
            "2024:3:5:14:8:2|FILE_OPEN|DOM\carol|C:\docs\d.doc|0|0|0|8|C:\app.exe|1",
            "2024:3:5:14:8:3|PROCESS|DOM\carol||18|0|0|9|taskmgr.exe|0",
            "too short"}

        ' SoxConsole's list.
        Dim console As New SoxConsole()
        ' The array list backs the virtual list view. Once VirtualListSize is set, view.Items(i)
        ' asks the console for an item built from lines(i).
        Dim list = DirectCast(Member(console, "m_realTimeGridStrings"), ArrayList)
        list.AddRange(lines)
        Dim view = Find(Of ListView)(console, "lvPipeResults")
        view.VirtualListSize = lines.Length
        Dim item As ListViewItem = view.Items(0)
        ' For example, 2024:3:5:14:7:9 is expected to show as 3/5 2:07 PM, with the process path
        ' given as the tooltip.
        Assert.Equal({"3/5 2:07 PM", "DOM\alice", "C:\docs\a.doc", "FILE_OPEN"}, item.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text).ToArray())
        Assert.Equal("C:\app.exe", item.ToolTipText)
        Assert.Equal("Denied C:\usb\b.doc", view.Items(1).SubItems(2).Text)
        Assert.Equal(Color.Red, view.Items(1).BackColor)
        ' The third line is orange even though it carries the same denial field as the red second
        ' line, so the remote-access case takes precedence in colour.
        Assert.Equal(Color.Orange, view.Items(2).BackColor)
        Assert.Equal("Remote access", view.Items(2).ToolTipText)
        Assert.Equal("Redirected: C:\docs\d.doc", view.Items(3).SubItems(2).Text)
        Assert.Equal(Color.Yellow, view.Items(3).BackColor)
        Assert.Equal(Color.LightBlue, view.Items(4).BackColor)
        ' A line too short to split into fields shows Error in the user column.
        Assert.Equal("Error", view.Items(5).SubItems(1).Text)
        console.Dispose()

        ' OfficeSureForm's entries.
        Dim entry As New OfficeSureForm.RealTimeEntry(lines(1))
        Assert.Equal(New Date(2024, 3, 5, 14, 8, 0), entry.EntryTime)
        Assert.Equal({"FILE_WRITE", "DOM\bob", "C:\usb\b.doc"}, {entry.OperationName, entry.User, entry.FileName})
        Assert.True(entry.WasDeny)
        Assert.Equal(Color.Red, entry.BackColor)
        Assert.Equal(Color.Orange, New OfficeSureForm.RealTimeEntry(lines(2)).BackColor)
        Assert.Equal(Color.Yellow, New OfficeSureForm.RealTimeEntry(lines(3)).BackColor)
        ' The PROCESS line's empty file field comes through as an empty string.
        Assert.Equal("", New OfficeSureForm.RealTimeEntry(lines(4)).FileName)
        Assert.Equal(Color.LightBlue, New OfficeSureForm.RealTimeEntry(lines(4)).BackColor)
    End Sub
End Class
