Imports System.Drawing
Imports System.IO
Imports System.Reflection
Imports FileSure
Imports FileSureCommon
Imports FileSureInterface
Imports Microsoft.Win32

''' <summary>The rule jobs of the console's Rules tab: SoxConsole behind the licence gate, its rule dialogs, the service stand-in.</summary>
Public Class RuleJobsTests
    Implements IDisposable

    ''' <summary>
    ''' Registry subkeys under the product key that hold the filter histories; each is snapshotted
    ''' by the constructor and rebuilt by Dispose, so history entries a test adds, such as a new "
    ''' 0" value, do not leak into later tests.
    ''' </summary>
    Private Shared ReadOnly HistoryKeys() As String = {"UsernameFilters", "GroupNameFilters", "FilenameFilters", "ProgramFilters", "MachineFilters", "UrlFilters"}
    ''' <summary>
    ''' Keyed by history subkey name; a Nothing entry records that the subkey did not exist, so
    ''' Dispose deletes it and does not recreate it.
    ''' </summary>
    Private ReadOnly m_history As New Dictionary(Of String, Dictionary(Of String, Object))
    ''' <summary>
    ''' The DataPath value found before the test, or Nothing when it was unset, so Dispose can
    ''' either restore it or delete it.
    ''' </summary>
    Private ReadOnly m_dataPath As Object
    ''' <summary>
    ''' Forms handed to a WhenOpen action. The list is Shared because WhenOpen is Shared, and
    ''' Dispose empties it after each test.
    ''' </summary>
    Private Shared ReadOnly s_shown As New List(Of Form)
    ''' <summary>
    ''' Every timer WhenOpen starts, including those whose form never appeared, so Dispose can end
    ''' any that are still running.
    ''' </summary>
    Private Shared ReadOnly s_timers As New List(Of Timer)

    ''' <summary>
    ''' Four rules. Watch documents is active and is the one most tests edit, delete or copy. Decoy
    ''' shares is a redirect rule (ResponseType 16), and Payroll vault is a vault rule (ResponseType
    ''' 34) with an include and an exclude filter joined by "|". The last rule is a master rule,
    ''' which the tests expect outside the local count of 3.
    ''' </summary>
    Private Const Rules As String =
        "[Rule]" & vbLf & "RuleName=Watch documents" & vbLf & "Active=True" & vbLf & "NearlyUniqueId=1" & vbLf & "AlertID=1" & vbLf & "ResponseType=1" & vbLf &
        "UserFilters=+CORP\*" & vbLf & "FilenameFilters=+C:\Docs\*" & vbLf & "DriveType=2" & vbLf & "IsApplyingToFiles=True" & vbLf & "RuleLocation=3" & vbLf & "Operations=24" & vbLf & vbLf &
        "[Rule]" & vbLf & "RuleName=Decoy shares" & vbLf & "NearlyUniqueId=4" & vbLf & "ResponseType=16" & vbLf & "RedirectTo=C:\Decoy" & vbLf &
        "UserFilters=+*" & vbLf & "FilenameFilters=+C:\Shares\*" & vbLf & "RuleLocation=1" & vbLf & vbLf &
        "[Rule]" & vbLf & "RuleName=Payroll vault" & vbLf & "NearlyUniqueId=5" & vbLf & "ResponseType=34" & vbLf & "FilenameFilters=+C:\Payroll\*|-C:\Payroll\Temp\*" & vbLf & vbLf &
        "[Rule]" & vbLf & "RuleName=Company master rule" & vbLf & "Active=True" & vbLf & "IsMasterRule=True" & vbLf & "NearlyUniqueId=3" & vbLf & "ResponseType=1" & vbLf

    ''' <summary>
    ''' Runs once before the first instance is built, so the variable is set before any constructor
    ''' opens the product key.
    ''' </summary>
    Shared Sub New()
        ' The product's settings go to a registry store of these tests' own, unless an earlier test of the process opened the registry already.
        Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", Path.Combine(ServiceStandIn.NewTempFolder(), "registry"))
    End Sub

    ''' <summary>The data folder (alerts, summaries) is the test's own; it and the filter histories are put back afterwards.</summary>
    Public Sub New()
        ' Snapshots DataPath and every history subkey before the test changes them.
        Using key As RegistryKey = FileSureConfiguration.GetFileSureKey()
            m_dataPath = key.GetValue("DataPath")
            For Each name As String In HistoryKeys
                Using history As RegistryKey = key.OpenSubKey(name)
                    ' Copies each value name and value into a dictionary, which is enough for
                    ' Dispose to recreate the subkey as it was.
                    m_history(name) = If(history Is Nothing, Nothing, history.GetValueNames().ToDictionary(Function(n) n, Function(n) history.GetValue(n)))
                End Using
            Next
            ' Each test gets a fresh data folder, so the single alert and summary asserted after a
            ' commit can only come from that test.
            key.SetValue("DataPath", ServiceStandIn.NewTempFolder())
        End Using
        TakeLeftQuit()
    End Sub

    ''' <summary>
    ''' Runs after every test, on the thread that ran it.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' The dialogs the console leaves to the finalizer are disposed here, on the thread that made them.
        For Each form As Form In s_shown
            form.Dispose()
        Next
        s_shown.Clear()
        ' The answers a test waited for in vain end with it.
        For Each timer As Timer In s_timers
            timer.Dispose()
        Next
        s_timers.Clear()
        Using key As RegistryKey = FileSureConfiguration.GetFileSureKey()
            ' Passing False to DeleteValue means a value that is already absent raises no error.
            If m_dataPath Is Nothing Then key.DeleteValue("DataPath", False) Else key.SetValue("DataPath", m_dataPath)
            For Each name As String In HistoryKeys
                ' The whole subkey is removed first, so values a test added (for example " 1")
                ' vanish even when the old subkey is recreated.
                key.DeleteSubKeyTree(name, False)
                If m_history(name) IsNot Nothing Then
                    Using history As RegistryKey = key.CreateSubKey(name)
                        For Each value In m_history(name)
                            history.SetValue(value.Key, value.Value)
                        Next
                    End Using
                End If
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Each call writes Rules.txt from the Rules constant, plus a Settings.txt holding the given
    ''' text, into a new temp folder, then starts a ServiceStandIn over that folder; the default
    ''' empty settings leave the product type unset.
    ''' </summary>
    Private Shared Function StartService(Optional ByVal settings As String = "") As ServiceStandIn
        Dim folder As String = ServiceStandIn.NewTempFolder()
        File.WriteAllText(Path.Combine(folder, "Rules.txt"), Rules)
        File.WriteAllText(Path.Combine(folder, "Settings.txt"), settings)
        Return New ServiceStandIn(folder)
    End Function

    ''' <summary>
    ''' SoxConsole as it is behind the licence gate, which its Load holds (the licence stand-in's
    ''' evaluation has no days left): connected, with full access and its rules listed.
    ''' </summary>
    Private Shared Function OpenConsole() As SoxConsole
        Dim console As New SoxConsole()
        ' Removing a handler needs a delegate equal to the one that was added, so one is built
        ' from the same private method bound to the same console instance.
        Dim load As MethodInfo = GetType(SoxConsole).GetMethod("SoxConsole_Load", BindingFlags.NonPublic Or BindingFlags.Instance)
        ' With SoxConsole_Load detached, Show below does not run the Load that would stop at the
        ' licence gate.
        GetType(Form).GetEvent("Load").RemoveEventHandler(console, [Delegate].CreateDelegate(GetType(EventHandler), console, load))
        ' The service connection and full-access flag are set directly on private fields, because
        ' Load is detached.
        SetField(console, "iFileSureService", Connect())
        SetField(console, "bFullaccess", True)
        ' The shared context gets its own connection as well, for console code that reaches the
        ' service through SoxCommon rather than through the console's field.
        SoxCommon.gFileSureContext.m_iFileSureService = Connect()
        ' Fills clbRulesList from the service before the form is shown, so SelectRule has items to
        ' find.
        CallPrivate(console, "LoadRulesListBox")
        console.Show()
        ' Pumps the messages queued by Show, so the form is on screen before a test clicks it.
        Application.DoEvents()
        Return console
    End Function

    ''' <summary>Disposes the console and ends its message thread (which its FormClosed would stop), so that no thread outlives the test.</summary>
    Private Shared Sub CloseConsole(ByVal console As SoxConsole)
        ' Reads the private message-thread manager so its thread can be stopped before disposal.
        Dim messages As Utility.RALRAREXThreadManagment = DirectCast(console.GetType().GetField("GetMessagesThread", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(console), Utility.RALRAREXThreadManagment)
        messages.Stop()
        ' Join blocks until the thread has actually ended, which keeps it from outliving the test.
        messages.m_thread.Join()
        console.Dispose()
    End Sub

    Private Shared Function LocalRule(ByVal name As String) As IFileSureRule
        Dim service As IFileSureService = Connect()
        ' Scans the local rules in service order and returns the first one whose name matches; if
        ' no name matches it returns Nothing, and a test that then reads a property fails with a
        ' null reference.
        For i As Integer = 0 To service.GetLocalRuleCount() - 1
            If service.GetLocalRule(i).RuleName = name Then Return service.GetLocalRule(i)
        Next
        Return Nothing
    End Function

    Private Shared Function RuleNames() As String()
        Dim service As IFileSureService = Connect()
        ' Names come back in service order, which the delete and export tests compare exactly.
        Return Enumerable.Range(0, service.GetLocalRuleCount()).Select(Function(i) service.GetLocalRule(i).RuleName).ToArray()
    End Function

    Private Shared Function RuleList(ByVal console As SoxConsole) As CheckedListBox
        Return Find(Of CheckedListBox)(console, "clbRulesList")
    End Function

    ''' <summary>Selects the local rule of that name in the console's list (its items read "type - name").</summary>
    Private Shared Sub SelectRule(ByVal console As SoxConsole, ByVal name As String)
        Dim list As CheckedListBox = RuleList(console)
        ' FindIndex returns -1 when no item ends with " - name", which clears the selection.
        ' Matching on " - " plus the name keeps "Watch documents" from matching "Copy of Watch
        ' documents", whose text ends in "of Watch documents".
        list.SelectedIndex = list.Items.Cast(Of Object)().ToList().FindIndex(Function(i) i.ToString().EndsWith(" - " & name))
    End Sub

    Private Shared Function MenuItem(ByVal console As SoxConsole, ByVal name As String) As ToolStripMenuItem
        ' Looks the menu item up as a non-public instance property of SoxConsole; a wrong name
        ' gives Nothing from GetProperty and a null reference on GetValue.
        Return DirectCast(GetType(SoxConsole).GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(console), ToolStripMenuItem)
    End Function

    ''' <summary>A control of a form that gives it no name, by its field.</summary>
    Private Shared Function Member(ByVal form As Form, ByVal name As String) As Object
        ' Uses the same lookup on whatever form is passed, for dialogs whose controls Find cannot
        ' reach by name.
        Return form.GetType().GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form)
    End Function

    Private Shared Sub SetField(ByVal obj As Object, ByVal name As String, ByVal value As Object)
        obj.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(obj, value)
    End Sub

    Private Shared Function CallPrivate(ByVal obj As Object, ByVal name As String, ParamArray args() As Object) As Object
        ' The overload is chosen from the runtime types of the arguments, so no argument may be
        ' Nothing; with no arguments the empty type array selects the parameterless method.
        Return obj.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, args.Select(Function(a) a.GetType()).ToArray(), Nothing).Invoke(obj, args)
    End Function

    ''' <summary>Clicks a control as the user would (its OnClick), also on a tab page that is not showing.</summary>
    Private Shared Sub Click(ByVal parent As Control, ByVal name As String)
        ' Calling the protected OnClick raises Click without the checks PerformClick makes, so a
        ' button on a hidden tab page still responds.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Find(parent, name), {EventArgs.Empty})
    End Sub

    Private Shared Sub Check(ByVal parent As Control, ParamArray names() As String)
        For Each name As String In names
            ' Only ever sets Checked to True; no test here unchecks a box through this helper.
            Find(Of CheckBox)(parent, name).Checked = True
        Next
    End Sub

    Private Shared Sub AddFilter(ByVal dlg As Form, ByVal list As String, ByVal spec As String)
        ' Adds the filter straight to the dialog's view list, skipping the entry dialog that the
        ' Add buttons open.
        Find(Of GlobalFuncs.ViewListBox)(dlg, list).Add(New GlobalFuncs.ViewFilter(spec, True))
    End Sub

    ''' <summary>
    ''' Holds Ctrl and Alt down, or lets them go, in Mono's X11 keyboard state, which
    ''' Control.ModifierKeys reads (Xvfb has no keyboard to press them on).
    ''' </summary>
    Private Shared Sub HoldCtrlAlt(ByVal down As Boolean)
        ' One flag set serves both the static driver field and the instance fields read after it.
        Dim flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Static Or BindingFlags.Instance
        ' The driver is a static field, so GetValue is given Nothing as its target.
        Dim driver As Object = GetType(Form).Assembly.GetType("System.Windows.Forms.XplatUI").GetField("driver", flags).GetValue(Nothing)
        Dim keyboard As Object = driver.GetType().GetField("Keyboard", flags).GetValue(driver)
        ' The state table is indexed by virtual-key code, so Keys values can be used directly as
        ' indexes.
        Dim state() As Byte = DirectCast(keyboard.GetType().GetField("key_state_table", flags).GetValue(keyboard), Byte())
        ' A set high bit (&H80) marks a key as down, and 0 marks it as up; Keys.Menu is the Alt
        ' key.
        state(Keys.ControlKey) = If(down, CByte(&H80), CByte(0))
        state(Keys.Menu) = If(down, CByte(&H80), CByte(0))
    End Sub

    ''' <summary>
    ''' When a form of type T (that the filter takes) opens, hands it to act. The timer runs inside
    ''' the modal loop of the window it waits for; if none comes, the modal windows are closed so
    ''' that the test fails instead of hanging.
    ''' </summary>
    Private Shared Sub WhenOpen(Of T As Form)(ByVal act As Action(Of T), Optional ByVal filter As Func(Of T, Boolean) = Nothing)
        ' A WinForms Timer ticks through the message loop of the UI thread, so it keeps firing
        ' while ShowDialog's modal loop runs, which is how the action reaches a dialog that blocks
        ' the calling click.
        Dim timer As New Timer With {.Interval = 100}
        s_timers.Add(timer)
        ' The form has 20 seconds to appear; ticks every 100 ms until then.
        Dim giveUp As DateTime = DateTime.Now.AddSeconds(20)
        AddHandler timer.Tick,
            Sub()
                ' LastOrDefault takes the most recently opened visible match, so a nested dialog
                ' is chosen over its parent of the same type. A dialog that stays open after a
                ' failed OK can be found again by a second WhenOpen.
                Dim form As T = Application.OpenForms.OfType(Of T)().LastOrDefault(Function(f) f.Visible AndAlso (filter Is Nothing OrElse filter(f)))
                If form Is Nothing AndAlso DateTime.Now < giveUp Then Return
                ' The timer is stopped before the action runs, because the action may click into
                ' another modal loop where this timer would keep ticking and hand the same form to
                ' the action again.
                timer.Stop()
                timer.Dispose()
                If form Is Nothing Then
                    ' When time runs out, every modal form is closed so each pending ShowDialog
                    ' returns and the test reaches its failing assertions; ToList takes a copy
                    ' first because closing forms changes OpenForms.
                    For Each open As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal).ToList()
                        open.Close()
                    Next
                Else
                    ' Recorded so Dispose can dispose the form after the test.
                    s_shown.Add(form)
                    act(form)
                End If
            End Sub
        timer.Start()
    End Sub

    ''' <summary>When a message box opens, records its text and presses the button (OK, Yes, No).</summary>
    Private Shared Sub AnswerMessage(ByVal texts As List(Of String), Optional ByVal button As String = "OK")
        WhenOpen(Of Form)(
            Sub(box)
                texts.Add(MessageText(box))
                ' Accelerator markers are stripped, so "&Yes" matches "Yes"; First throws if the
                ' box has no such button.
                AllControls(box).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = button).PerformClick()
            End Sub, Function(f) f.GetType().Name = "MessageBoxForm")
    End Sub

    ''' <summary>When Mono's file dialog of that title opens, types the path as its file name and presses its button.</summary>
    Private Shared Sub AnswerFileDialog(ByVal title As String, ByVal path As String)
        ' The first word of the title, "Save" for "Save As" or "Open" for "Open", goes to
        ' FillFileDialog together with the path.
        WhenOpen(Of Form)(Sub(dlg) FillFileDialog(dlg, path, title.Split(" "c)(0)), Function(f) f.Text = title)
    End Sub

    <Fact>
    Public Sub AuditAccessCommitsTheRuleAsEnteredWithItsSummaryAndAlert()
        Using service As ServiceStandIn = StartService()
            ' Seeds the user-name history with one entry under value name " 0", which the combo of
            ' the user-name dialog should list.
            Using key As RegistryKey = FileSureConfiguration.GetFileSureKey().CreateSubKey("UsernameFilters")
                key.SetValue(" 0", "CORP\old*")
            End Using
            Dim console As SoxConsole = OpenConsole()
            Dim history() As String = Nothing
            ' Handlers are registered before the click that opens their dialog, because that click
            ' does not return until the modal dialog closes. Nested dialogs are registered the
            ' same way inside the outer handler, just before their own button is clicked.
            WhenOpen(Of DefineRuleDlg)(
                Sub(dlg)
                    Find(dlg, "RuleName").Text = "Finance reads"
                    Find(dlg, "Comment").Text = "who reads the books"
                    WhenOpen(Of GetSingleStringComboWith2Radio)(
                        Sub(box)
                            Dim combo As ComboBox = Find(Of ComboBox)(box, "EditCombo")
                            ' Captured before typing, so the assertion sees only what the dialog
                            ' loaded from the history.
                            history = combo.Items.Cast(Of String)().ToArray()
                            combo.Text = "CORP\fin*"
                            Click(box, "bnOK")
                        End Sub)
                    Click(dlg, "bnAddUserName")
                    WhenOpen(Of GetSingleStringComboWith2RadioAndFolderBrowse)(
                        Sub(box)
                            Find(box, "EditCombo").Text = "C:\Finance\*.xls"
                            Find(Of RadioButton)(box, "Radio1").Checked = True
                            Click(box, "bnOK")
                        End Sub)
                    Click(dlg, "bnAddFilename")
                    Check(dlg, "cbRead", "cbWrite", "cbDelete", "cbFixed", "cbRemovable", "cbAppliesToFiles", "cbServers", "cbEndpoints", "cbThresholdActive", "cbSendEmail")
                    ' 336 cells, 48 half-hours for each of 7 days; index 48 starts the second day.
                    Dim cells(335) As Boolean
                    ' 48 + 18 = 66 is the 9:00 half-hour and 48 + 33 = 81 is the 16:30 one, so 16
                    ' cells are set.
                    For slot As Integer = 48 + 18 To 48 + 33
                        cells(slot) = True
                    Next
                    Find(Of Utility.TimeFrame)(dlg, "tmSlotFilters").Cells = cells
                    Find(Of Infragistics.Win.UltraWinEditors.UltraNumericEditor)(dlg, "uneThresholdLimit").Value = 25
                    Find(Of Infragistics.Win.UltraWinEditors.UltraNumericEditor)(dlg, "uneThresholdAge").Value = 60
                    Find(dlg, "tbSendTo").Text = "security@example.com"
                    Click(dlg, "bnOK")
                End Sub)
            Click(console, "bnAddAuditRule")

            ' The combo offered exactly the seeded history entry.
            Assert.Equal({"CORP\old*"}, history)
            Dim rule As IFileSureRule = LocalRule("Finance reads")
            Assert.NotNull(rule)
            Dim include As Boolean
            Assert.Equal("CORP\fin*", rule.GetUsernameFilter(0, include))
            Assert.Equal("C:\Finance\*.xls", rule.GetFilenameFilter(0, include))
            Assert.True(include)
            ' The checked boxes give Operations 8 Or 16 Or 256 = 280. DriveType 3 comes from
            ' cbFixed plus cbRemovable, where cbRemovable alone gives 1 in the deny test.
            ' RuleLocation 3 comes from cbServers plus cbEndpoints, where cbEndpoints alone gives
            ' 2.
            Assert.Equal(New Object() {1UI, 8UI Or 16UI Or 256UI, 3UI, 3UI, "who reads the books", True, 25, 60},
                         New Object() {rule.ResponseType, rule.Operations, rule.DriveType, rule.RuleLocation, rule.Comment, rule.ThresholdActive, rule.ThresholdLimit, rule.ThresholdAge})
            ' Monday 9:00 to 17:00 are the half-hours 66 to 81: bits of the bytes 8 to 10.
            Assert.Equal(New String("0"c, 16) & "3fffc0" & New String("0"c, 62), String.Concat(rule.GetTimeCells().Select(Function(b) b.ToString("x2"))))
            ' Single works because the data folder is this test's own; the e-mail alert is tied to
            ' the rule through its AlertID.
            Dim alert As EmailAlert = FileSureConfiguration.LoadAlerts().Single()
            Assert.Equal(New Object() {rule.AlertID, "security@example.com", True}, New Object() {alert.m_ruleID, alert.m_emailAddresses, alert.m_bEnabled})
            ' The summary list holds the rule id as an unsigned value, hence the CUInt.
            Assert.Equal(CUInt(rule.AlertID), SummaryConfig.LoadSummaryList().Single().m_ruleID)
            Using key As RegistryKey = FileSureConfiguration.GetFileSureKey().OpenSubKey("UsernameFilters")
                ' The new entry takes slot " 0" and pushes the seeded one to " 1", so the newest
                ' entry comes first.
                Assert.Equal({"CORP\fin*", "CORP\old*"}, {key.GetValue(" 0"), key.GetValue(" 1")})
            End Using
            Assert.Contains("Auditing rule - Finance reads", RuleList(console).Items.Cast(Of Object)().Select(Function(i) i.ToString()))
            CloseConsole(console)
        End Using
    End Sub

    <Fact>
    Public Sub OkWithoutANameOrAFileFilterShowsTheDialogsMessageAndCommitsNothing()
        Using service As ServiceStandIn = StartService()
            Dim console As SoxConsole = OpenConsole()
            Dim messages As New List(Of String)
            Dim counts As New List(Of Integer)
            WhenOpen(Of DefineRuleDlg)(
                Sub(dlg)
                    Check(dlg, "cbRead", "cbFixed", "cbAppliesToFiles", "cbServers")
                    AddFilter(dlg, "UsernameFilterViewList", "*")
                    AnswerMessage(messages)
                    Click(dlg, "bnOK")
                    ' Read while the dialog is still open after the failed OK; the count is still
                    ' the three local rules from Rules.txt.
                    counts.Add(Connect().GetLocalRuleCount())
                    ' Once its modal loop has run on, the dialog is still open with what was entered.
                    WhenOpen(Of DefineRuleDlg)(
                        Sub(again)
                            Find(again, "RuleName").Text = "No files"
                            ' Each message-box answer handles one box only, so a new one is
                            ' registered before every OK that may raise a message.
                            AnswerMessage(messages)
                            Click(again, "bnOK")
                            counts.Add(Connect().GetLocalRuleCount())
                            ' Cancel ends the dialog after the second failed OK, so the third
                            ' count shows that nothing was committed on close either.
                            Click(again, "bnCancel")
                        End Sub)
                End Sub)
            Click(console, "bnAddAuditRule")

            Assert.Equal({"Blank Rule names are not allowed.  Please try again.", "A rule must have at least one file name filter. Please try again."}, messages.ToArray())
            ' Three local rules throughout: after the blank-name OK, after the missing-filter OK,
            ' and after Cancel.
            Assert.Equal({3, 3, 3}, counts.Concat({Connect().GetLocalRuleCount()}).ToArray())
            Assert.DoesNotContain("No files", File.ReadAllText(Path.Combine(service.DataFolder, "Rules.txt")))
            CloseConsole(console)
        End Using
    End Sub

    <Fact>
    Public Sub BlockAccessNeedsDefendAndCommitsADenyRuleOnceTheSystemUserWarningIsAccepted()
        Using service As ServiceStandIn = StartService()
            Dim console As SoxConsole = OpenConsole()
            Dim missing As String = Nothing
            ' With the empty settings the product is not Defend, so the button opens the
            ' missing-feature dialog instead of the rule editor.
            WhenOpen(Of FileSureCSharp.Generic_Dialogs.MissingFeatureDlg)(
                Sub(dlg)
                    missing = Find(dlg, "lbTitle").Text
                    Click(dlg, "bnClose")
                End Sub)
            Click(console, "bnAddDefendRule")
            Assert.Equal("This feature is part of FileSure Defend.", missing)
            Assert.Equal(3, Connect().GetLocalRuleCount())

            ' Changing the product type on the running service makes the same button open the rule
            ' editor.
            Connect().ProductType = ProdType.FileSureDefend
            Dim title As String = Nothing
            Dim messages As New List(Of String)
            Dim countAfterNo As Integer
            WhenOpen(Of DefineRuleDlg)(
                Sub(dlg)
                    title = dlg.Text
                    Find(dlg, "RuleName").Text = "No USB copies"
                    Check(dlg, "cbOpenWrite", "cbRename", "cbRemovable", "cbAppliesToFiles", "cbEndpoints")
                    AddFilter(dlg, "UsernameFilterViewList", "*")
                    AddFilter(dlg, "FilenameFilterViewList", "*\*.doc")
                    ' The first OK raises the warning that a "*" user filter would block a system
                    ' account; answering No commits nothing, which countAfterNo shows.
                    AnswerMessage(messages, "No")
                    Click(dlg, "bnOK")
                    countAfterNo = Connect().GetLocalRuleCount()
                    AnswerMessage(messages, "Yes")
                    Click(dlg, "bnOK")
                End Sub)
            Click(console, "bnAddDefendRule")

            Assert.Equal("FileSure Defend Rule", title)
            Assert.Equal(2, messages.Count)
            Assert.StartsWith("User filter : ""*"" would block the user: ""NT AUTHORITY\LOCAL SERVICE""", messages(0))
            Assert.Equal(3, countAfterNo)
            Dim rule As IFileSureRule = LocalRule("No USB copies")
            ' ResponseType 2 marks a deny rule; cbRemovable alone gives DriveType 1, and
            ' cbEndpoints alone gives RuleLocation 2.
            Assert.Equal(New Object() {2UI, 2UI Or 128UI, 1UI, 2UI}, New Object() {rule.ResponseType, rule.Operations, rule.DriveType, rule.RuleLocation})
            Assert.Contains("Deny rule - No USB copies", RuleList(console).Items.Cast(Of Object)().Select(Function(i) i.ToString()))
            CloseConsole(console)
        End Using
    End Sub

    <Fact>
    Public Sub EditRuleAndDoubleClickOpenTheRuleAndCommitTheChange()
        Using service As ServiceStandIn = StartService()
            Dim console As SoxConsole = OpenConsole()
            SelectRule(console, "Watch documents")
            Dim shown As New List(Of String)
            WhenOpen(Of DefineRuleDlg)(
                Sub(dlg)
                    shown.Add(Find(dlg, "RuleName").Text)
                    ' The dialog loaded the rule's single file filter from Rules.txt.
                    shown.Add(Find(Of GlobalFuncs.ViewListBox)(dlg, "FilenameFilterViewList").viewFilters.Cast(Of GlobalFuncs.ViewFilter)().Single().specification)
                    Find(dlg, "Comment").Text = "edited"
                    Click(dlg, "bnOK")
                End Sub)
            Click(console, "bnEditRule")
            Assert.Equal({"Watch documents", "C:\Docs\*"}, shown.ToArray())
            Assert.Equal("edited", LocalRule("Watch documents").Comment)

            ' A double-click on the rule's line opens it too.
            Dim list As CheckedListBox = RuleList(console)
            SelectRule(console, "Watch documents")
            ' Moves the screen cursor over the selected line, 40 pixels right of and 4 pixels
            ' below its top-left corner, the same point the event arguments below carry.
            Cursor.Position = list.PointToScreen(Point.Add(list.GetItemRectangle(list.SelectedIndex).Location, New Size(40, 4)))
            WhenOpen(Of DefineRuleDlg)(
                Sub(dlg)
                    Find(dlg, "Comment").Text = "edited twice"
                    Click(dlg, "bnOK")
                End Sub)
            ' The double-click is raised directly on the list through its protected
            ' OnMouseDoubleClick, with a left button and two clicks.
            GetType(Control).GetMethod("OnMouseDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(list, {New MouseEventArgs(MouseButtons.Left, 2, 40, 4, 0)})
            Assert.Equal("edited twice", LocalRule("Watch documents").Comment)
            ' The edit reached the service's saved Rules.txt, not only the in-memory rule.
            Assert.Contains("Comment=edited twice", File.ReadAllText(Path.Combine(service.DataFolder, "Rules.txt")))
            CloseConsole(console)
        End Using
    End Sub

    <Fact>
    Public Sub EditOpensRedirectAndVaultRulesInTheDialogsOfTheirType()
        ' These settings give the product type that lets Edit open the redirect and vault dialogs.
        Using service As ServiceStandIn = StartService("ProductType=3")
            Dim console As SoxConsole = OpenConsole()
            SelectRule(console, "Decoy shares")
            Dim okEnabled As Boolean
            WhenOpen(Of DefineRedirectRuleDlg)(
                Sub(dlg)
                    ' The name is typed last, after the folder.
                    Find(dlg, "RuleName").Text = ""
                    Find(dlg, "tbRedirectTo").Text = "C:\Honeypot"
                    Find(dlg, "RuleName").Text = "Decoy shares"
                    ' Read after the name is retyped, so it shows the OK button's state once both
                    ' fields are filled again.
                    okEnabled = Find(dlg, "bnOK").Enabled
                    Click(dlg, "bnOK")
                End Sub)
            Click(console, "bnEditRule")
            Assert.True(okEnabled)
            Assert.Equal("C:\Honeypot", LocalRule("Decoy shares").RedirectTo)

            SelectRule(console, "Payroll vault")
            WhenOpen(Of FileSureCSharp.Rule_Dialogs.DefineDataVaultDlg)(
                Sub(dlg)
                    WhenOpen(Of FileSureCSharp.Generic_Dialogs.GetSingleString)(
                        Sub(box)
                            Find(box, "tbText").Text = "D:\Payroll\*"
                            Click(box, "bnOK")
                        End Sub)
                    Click(dlg, "bnAddVaultLocation")
                    Click(dlg, "bnOK")
                End Sub)
            Click(console, "bnEditRule")
            Dim include As Boolean
            Dim vault As IFileSureRule = LocalRule("Payroll vault")
            ' The added location sits after the existing include and before the excluded Temp
            ' path.
            Assert.Equal({"C:\Payroll\*", "D:\Payroll\*", "C:\Payroll\Temp\*"}, Enumerable.Range(0, vault.GetFilenameFilterCount()).Select(Function(i) vault.GetFilenameFilter(i, include)).ToArray())

            ' Ctrl+Alt opens a vault rule in the full rule editor.
            SelectRule(console, "Payroll vault")
            Dim editorName As String = Nothing
            WhenOpen(Of DefineVaultRuleDlg)(
                Sub(dlg)
                    ' Ctrl and Alt are released as soon as the editor is open, so the clicks
                    ' inside it do not see them held.
                    HoldCtrlAlt(False)
                    editorName = Find(dlg, "RuleName").Text
                    AddFilter(dlg, "UsernameFilterViewList", "CORP\*")
                    Check(dlg, "cbOpenRead")
                    Find(dlg, "Comment").Text = "payroll staff only"
                    Click(dlg, "bnOK")
                End Sub)
            ' Held only for the Edit click; Finally releases them even if no dialog opens and the
            ' click throws.
            HoldCtrlAlt(True)
            Try
                Click(console, "bnEditRule")
            Finally
                HoldCtrlAlt(False)
            End Try
            Assert.Equal("Payroll vault", editorName)
            vault = LocalRule("Payroll vault")
            ' Opening a vault rule in the full editor keeps its ResponseType of 34.
            Assert.Equal(New Object() {"payroll staff only", 34UI, "CORP\*"}, New Object() {vault.Comment, vault.ResponseType, vault.GetUsernameFilter(0, include)})
            CloseConsole(console)
        End Using
    End Sub

    <Fact>
    Public Sub AMasterRuleIsShownButNotSaved()
        Using service As ServiceStandIn = StartService()
            Dim console As SoxConsole = OpenConsole()
            Dim tabs = Find(Of Infragistics.Win.UltraWinTabControl.UltraTabControl)(console, "RuleSourceTab")
            ' The second tab lists the master rules.
            tabs.SelectedTab = tabs.Tabs(1)
            Find(Of CheckedListBox)(console, "MasterRulesList").SelectedIndex = 0
            ' Deleting Rules.txt lets the test detect a save: the file would only come back if the
            ' service wrote its rules.
            File.Delete(Path.Combine(service.DataFolder, "Rules.txt"))
            Dim shown As String = Nothing
            ' Starts True, so a False result can only come from the value read inside the dialog.
            Dim okEnabled As Boolean = True
            WhenOpen(Of DefineRuleDlg)(
                Sub(dlg)
                    shown = Find(dlg, "RuleName").Text
                    okEnabled = Find(dlg, "bnOK").Enabled
                    ' Setting DialogResult closes the modal dialog as if OK had been pressed,
                    ' which would commit the rule if the console allowed it.
                    dlg.DialogResult = DialogResult.OK
                End Sub)
            Click(console, "bnEditRule")
            Assert.Equal("Company master rule", shown)
            Assert.False(okEnabled)
            ' Nothing was committed: the service did not save its rules.
            Assert.False(File.Exists(Path.Combine(service.DataFolder, "Rules.txt")))
            CloseConsole(console)
        End Using
    End Sub

    <Fact>
    Public Sub QuickAuditCommitsAnActiveAuditRuleForTheChosenFileTypes()
        Dim types() As String = {".fs11a", ".fs11b"}
        Try
            For Each ext As String In types
                ' Each extension maps to a class whose default value is a description; both keys
                ' live in the registry store set up by the shared constructor and are removed in
                ' Finally.
                Registry.ClassesRoot.CreateSubKey(ext).SetValue("", "FS11" & ext)
                Registry.ClassesRoot.CreateSubKey("FS11" & ext).SetValue("", "Test type " & ext)
            Next
            Using service As ServiceStandIn = StartService()
                Dim console As SoxConsole = OpenConsole()
                WhenOpen(Of QuickRuleDlg)(
                    Sub(dlg)
                        Find(dlg, "uteRuleName").Text = "Ledgers"
                        Find(Of RadioButton)(dlg, "rbType").Checked = True
                        Find(Of RadioButton)(dlg, "rbAnywhere").Checked = True
                        WhenOpen(Of SelectFileTypeDlg)(
                            Sub(selector)
                                Dim grid = Find(Of Infragistics.Win.UltraWinGrid.UltraGrid)(selector, "ugTypes")
                                For Each row As Infragistics.Win.UltraWinGrid.UltraGridRow In grid.Rows
                                    ' Only the two test types are selected, matched on the grid's
                                    ' Extension column.
                                    If types.Contains(CStr(row.Cells("Extension").Value)) Then grid.Selected.Rows.Add(row)
                                Next
                                Click(selector, "bnOK")
                            End Sub)
                        Click(dlg, "bnSelectType")
                        ' A separator typed at the end leaves an empty entry, which adds no filter.
                        Find(dlg, "uteType").Text &= ";"
                        Click(dlg, "bnOK")
                    End Sub)
                Click(console, "ubnQuickAdd")

                Dim rule As IFileSureRule = LocalRule("Ledgers")
                Dim include As Boolean
                ' Sorted before comparing, because the test does not fix the order in which the
                ' filters are added.
                Assert.Equal({"*\*.fs11a", "*\*.fs11b"}, Enumerable.Range(0, rule.GetFilenameFilterCount()).Select(Function(i) rule.GetFilenameFilter(i, include)).OrderBy(Function(f) f).ToArray())
                Assert.Equal("*", rule.GetUsernameFilter(0, include))
                ' The quick rule is active, audits (ResponseType 1), and has the Operations value
                ' asserted here.
                Assert.Equal(New Object() {True, 1UI, 935UI}, New Object() {rule.Active, rule.ResponseType, rule.Operations})
                CloseConsole(console)
            End Using
        Finally
            For Each ext As String In types
                Registry.ClassesRoot.DeleteSubKeyTree(ext, False)
                Registry.ClassesRoot.DeleteSubKeyTree("FS11" & ext, False)
            Next
        End Try
    End Sub

    <Fact>
    Public Sub UncheckingARuleAfterTheConfirmationTurnsItOffAndSavesTheRules()
        Using service As ServiceStandIn = StartService()
            Dim console As SoxConsole = OpenConsole()
            Dim list As CheckedListBox = RuleList(console)
            SelectRule(console, "Watch documents")
            Dim messages As New List(Of String)
            ' The first uncheck is answered No, so the item must stay checked and the rule stay
            ' active.
            AnswerMessage(messages, "No")
            list.SetItemChecked(list.SelectedIndex, False)
            Assert.True(list.GetItemChecked(list.SelectedIndex))
            Assert.True(LocalRule("Watch documents").Active)

            AnswerMessage(messages, "Yes")
            list.SetItemChecked(list.SelectedIndex, False)
            ' messages(1) is the box answered Yes; both answers came from the same confirmation.
            Assert.Equal("Are you sure that you want to turn the ""Watch documents"" rule off?", messages(1))
            Assert.False(LocalRule("Watch documents").Active)
            ' Element 0 of the split is the text before the first "[Rule]" header, so element 1 is
            ' the first rule's section of the saved file.
            Assert.Contains("Active=False", File.ReadAllText(Path.Combine(service.DataFolder, "Rules.txt")).Split({"[Rule]"}, StringSplitOptions.None)(1))
            CloseConsole(console)
        End Using
    End Sub

    <Fact>
    Public Sub DeleteRuleAfterTheConfirmationRemovesItFromTheService()
        Using service As ServiceStandIn = StartService()
            Dim console As SoxConsole = OpenConsole()
            SelectRule(console, "Watch documents")
            Dim messages As New List(Of String)
            AnswerMessage(messages, "Yes")
            Click(console, "bnDeleteRule")
            ' Deleting an active rule asks one confirmation, answered Yes here.
            Assert.Equal({"This is an active rule.  Are you sure?"}, messages.ToArray())
            Assert.Equal({"Decoy shares", "Payroll vault"}, RuleNames())
            Assert.DoesNotContain("Watch documents", File.ReadAllText(Path.Combine(service.DataFolder, "Rules.txt")))
            ' The list now shows the two remaining local rules.
            Assert.Equal(2, RuleList(console).Items.Count)
            CloseConsole(console)
        End Using
    End Sub

    <Fact>
    Public Sub ExportImportCopyAndDescribeARule()
        Using service As ServiceStandIn = StartService()
            Dim console As SoxConsole = OpenConsole()
            Dim folder As String = ServiceStandIn.NewTempFolder()
            SelectRule(console, "Watch documents")
            ' The export writes the selected rule to watch.brf, which the import then reads back
            ' in.
            AnswerFileDialog("Save As", Path.Combine(folder, "watch.brf"))
            MenuItem(console, "cmsExportRule").PerformClick()
            AnswerFileDialog("Open", Path.Combine(folder, "watch.brf"))
            MenuItem(console, "cmsImportRule").PerformClick()
            ' Selected again before each menu action, because the import and the copy change the
            ' list.
            SelectRule(console, "Watch documents")
            MenuItem(console, "CopyRuleToolStripMenuItem").PerformClick()
            SelectRule(console, "Watch documents")
            AnswerFileDialog("Save As", Path.Combine(folder, "watch.txt"))
            MenuItem(console, "DescribeRuleToolStripMenuItem").PerformClick()

            Assert.Contains("RuleName=Watch documents", File.ReadAllLines(Path.Combine(folder, "watch.brf")))
            ' The import and the copy both start from the rule named Watch documents, so the two
            ' new names differ only in how many "Copy of " prefixes they carry.
            Assert.Equal({"Watch documents", "Decoy shares", "Payroll vault", "Copy of Watch documents", "Copy of Copy of Watch documents"}, RuleNames())
            Dim include As Boolean
            For Each name As String In {"Copy of Watch documents", "Copy of Copy of Watch documents"}
                Dim rule As IFileSureRule = LocalRule(name)
                ' Both copies keep the original rule's filters, operations, drive type, location
                ' and file flag.
                Assert.Equal(New Object() {"C:\Docs\*", "CORP\*", 24UI, 2UI, 3UI, True}, New Object() {rule.GetFilenameFilter(0, include), rule.GetUsernameFilter(0, include), rule.Operations, rule.DriveType, rule.RuleLocation, rule.IsApplyingToFiles})
            Next
            Dim description() As String = File.ReadAllLines(Path.Combine(folder, "watch.txt"))
            Assert.Equal("Rule: Watch documents", description(0))
            Assert.Contains("FilenameFilters: +C:\Docs\*", description)
            CloseConsole(console)
        End Using
    End Sub

    <Fact>
    Public Sub TroubleshootingMonitorShowsTheRulesMatchesWhileMatchLoggingIsOn()
        Using service As ServiceStandIn = StartService()
            Dim records As String = Path.Combine(service.DataFolder, "AuditRecords.txt")
            ' A header line only, so the tab-separated columns are named before any record is
            ' added.
            File.WriteAllText(records, "eventTime" & vbTab & "userName" & vbTab & "operationName" & vbTab & "fileName" & vbTab & "alertID" & vbLf)
            Dim console As SoxConsole = OpenConsole()
            SelectRule(console, "Watch documents")
            Dim loggingWhileOpen As Boolean
            Dim lines() As String = Nothing
            WhenOpen(Of FileSureCSharp.Rule_Dialogs.RuleMonitorDlg)(
                Sub(dlg)
                    ' Read while the monitor is open, to show that opening it turned match logging
                    ' on.
                    loggingWhileOpen = LocalRule("Watch documents").MatchLogging
                    Dim now As Long = DateTimeOffset.UtcNow.ToUnixTimeSeconds()
                    ' Two records with the current time: one by a matching user on a matching
                    ' path, and one for another path and alert id that the monitor should not
                    ' list.
                    File.AppendAllText(records, now & vbTab & "CORP\ann" & vbTab & "FILE_READ" & vbTab & "C:\Docs\plan.doc" & vbTab & "1" & vbLf &
                                                now & vbTab & "CORP\bob" & vbTab & "FILE_READ" & vbTab & "C:\Other\x.doc" & vbTab & "9" & vbLf)
                    Dim events As ListBox = Find(Of ListBox)(dlg, "lbEvents")
                    Dim giveUp As DateTime = DateTime.Now.AddSeconds(10)
                    ' Pumps messages for up to 10 seconds until the monitor lists its first event.
                    While events.Items.Count = 0 AndAlso DateTime.Now < giveUp
                        Application.DoEvents()
                        Threading.Thread.Sleep(50)
                    End While
                    ' One extra second lets a wrongly listed second record appear before the
                    ' Single assertion.
                    Threading.Thread.Sleep(1000)
                    Application.DoEvents()
                    lines = events.Items.Cast(Of String)().ToArray()
                    Click(dlg, "bnCancel")
                End Sub)
            MenuItem(console, "TroubleshootingMonitorToolStripMenuItem").PerformClick()

            Assert.True(loggingWhileOpen)
            Assert.Single(lines)
            Assert.EndsWith(" CORP\ann FILE_READ" & vbTab & "C:\Docs\plan.doc", lines(0))
            ' Cancel turned match logging back off.
            Assert.False(LocalRule("Watch documents").MatchLogging)
            CloseConsole(console)
        End Using
    End Sub

    <Fact>
    Public Sub SignatureSizeAndFilterListEditorsFillTheRuleDialog()
        Using service As ServiceStandIn = StartService()
            ' The login file and audit records give the user-matching feature names to search:
            ' finance1, bob and finance2.
            File.WriteAllText(Path.Combine(service.DataFolder, "Login.txt"), "Domain=CORP" & vbLf & "User=admin" & vbLf & "RefreshRate=0")
            File.WriteAllText(Path.Combine(service.DataFolder, "AuditRecords.txt"), "eventTime" & vbTab & "userName" & vbLf & "1" & vbTab & "finance1" & vbLf & "1" & vbTab & "bob" & vbLf & "1" & vbTab & "finance2" & vbLf)
            Dim console As SoxConsole = OpenConsole()
            SelectRule(console, "Watch documents")
            Dim matching() As String = Nothing
            Dim picture As Image = Nothing
            WhenOpen(Of DefineRuleDlg)(
                Sub(dlg)
                    WhenOpen(Of FileSureCSharp.Rule_Dialogs.GetSignatureFilterDlg)(
                        Sub(box)
                            Find(box, "tbName").Text = "Acme signed"
                            Find(box, "tbSignature").Text = "CN=Acme"
                            Click(box, "bnOK")
                        End Sub)
                    Click(dlg, "bnAddSignature")
                    WhenOpen(Of FileSureCSharp.Rule_Dialogs.GetSizeDlg)(
                        Sub(box)
                            ' Item 2 of the compare list, the 1 MiB size (1048576 bytes) and
                            ' Include are stored on the rule; GetSizeFilter later returns 1 for
                            ' this entry.
                            Find(Of ComboBox)(box, "cbCompare").SelectedIndex = 2
                            Find(Of NumericUpDown)(box, "nudSize").Value = 1048576
                            Find(Of RadioButton)(box, "rbInclude").Checked = True
                            Click(box, "bnOK")
                        End Sub)
                    Click(dlg, "bnAddSizeFilter")
                    WhenOpen(Of EditFilterListDlg)(
                        Sub(box)
                            ' Replaces the file filters with one include line and one exclude
                            ' line.
                            DirectCast(Member(box, "tbFilters"), TextBox).Text = "Include: C:\Docs\*" & vbCrLf & "Exclude: C:\Docs\Temp\*"
                            DirectCast(Member(box, "bnOK"), Button).PerformClick()
                        End Sub)
                    ' A double-click on the file-filter list opens the list editor, whose handler
                    ' was registered just above.
                    GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Find(dlg, "FilenameFilterViewList"), {EventArgs.Empty})
                    WhenOpen(Of ShowMatching)(
                        Sub(box)
                            matching = Find(Of ListBox)(box, "lbMatchingItems").Items.Cast(Of String)().ToArray()
                            Click(box, "bnClose")
                        End Sub)
                    AddFilter(dlg, "UsernameFilterViewList", "finance*")
                    ' finance* matches finance1 and finance2 but not bob.
                    Click(dlg, "bnShowMatchingUsers")
                    WhenOpen(Of GetSingleStringComboWith2Radio)(
                        Sub(box)
                            WhenOpen(Of ViewPictureDlg)(
                                Sub(view)
                                    picture = DirectCast(Member(view, "pbPicture"), PictureBox).Image
                                    view.Close()
                                End Sub)
                            ' The info button opens the picture dialog; Cancel then leaves the
                            ' user-name box without adding a filter, so finance* stays the only
                            ' one added.
                            Click(box, "upbInfo")
                            Click(box, "bnCancel")
                        End Sub)
                    Click(dlg, "bnAddUserName")
                    Click(dlg, "bnOK")
                End Sub)
            Click(console, "bnEditRule")

            Assert.Equal({"finance1", "finance2"}, matching)
            Assert.NotNull(picture)
            Dim rule As IFileSureRule = LocalRule("Watch documents")
            Dim include As Boolean
            Dim name As String = ""
            Dim size As Long
            Assert.Equal("CN=Acme", rule.GetSignatureFilter(0, name, include))
            Assert.Equal("Acme signed", name)
            Assert.Equal(1, rule.GetSizeFilter(0, size, include))
            Assert.Equal(1048576L, size)
            Assert.Equal({"C:\Docs\*", "C:\Docs\Temp\*"}, Enumerable.Range(0, rule.GetFilenameFilterCount()).Select(Function(i) rule.GetFilenameFilter(i, include)).ToArray())
            ' include holds the flag of the last filter read, C:\Docs\Temp\*, which the list
            ' editor marked Exclude.
            Assert.False(include)
            CloseConsole(console)
        End Using
    End Sub

    <Fact>
    Public Sub EventLogMonitoringRoundTripsTheServicesSettings()
        Using service As ServiceStandIn = StartService()
            Dim filters As String = "<EventLogFilters><Filter><Log>System</Log><Source>Disk</Source><EventID>7</EventID></Filter></EventLogFilters>"
            ' Set on the service before the console opens, so the dialog loads it.
            Connect().EventLogMonitorFiltersXML = filters
            Dim console As SoxConsole = OpenConsole()
            Dim shown As Object() = Nothing
            WhenOpen(Of FileSureCSharp.EditEventFiltersDlg)(
                Sub(dlg)
                    Dim grid As DataGridView = Find(Of DataGridView)(dlg, "dgvFilters")
                    ' Captured before any change: filtering starts off, and column 1 of the first
                    ' row holds the source "Disk".
                    shown = {dlg.FilteringEnabled, grid.Rows(0).Cells(1).Value}
                    ' Rows are added through the grid's DataTable, with Log, Source and EventID in
                    ' that order.
                    DirectCast(grid.DataSource, DataTable).Rows.Add("Security", "", "4625")
                    dlg.FilteringEnabled = True
                    Click(dlg, "bnOK")
                End Sub)
            Click(console, "bnMonitorEventLog")

            Assert.Equal(New Object() {False, "Disk"}, shown)
            Assert.True(Connect().MonitorEventLog)
            Dim saved As New DataSet()
            saved.ReadXml(New StringReader(Connect().EventLogMonitorFiltersXML))
            ' The saved XML keeps the original System filter and adds the Security one after it.
            Assert.Equal({"System", "Security"}, saved.Tables("Filter").Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("Log"))).ToArray())
            CloseConsole(console)
        End Using
    End Sub
End Class
