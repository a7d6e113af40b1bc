Imports System.IO
Imports System.Reflection
Imports FileSure
Imports FileSureCommon
Imports FileSureInterface
Imports Microsoft.Win32

''' <summary>The rule jobs of the console's Rules tab: SoxConsole behind the licence gate, its rule dialogs, the service stand-in.</summary>
Public Class RuleJobsTests
    Implements IDisposable

    Private Shared ReadOnly HistoryKeys() As String = {"UsernameFilters", "GroupNameFilters", "FilenameFilters", "ProgramFilters", "MachineFilters", "UrlFilters"}
    Private ReadOnly m_history As New Dictionary(Of String, Dictionary(Of String, Object))
    Private ReadOnly m_dataPath As Object

    Private Const Rules As String =
        "[Rule]" & vbLf & "RuleName=Watch documents" & vbLf & "Active=True" & vbLf & "NearlyUniqueId=1" & vbLf & "AlertID=1" & vbLf & "ResponseType=1" & vbLf &
        "UserFilters=+*" & vbLf & "FilenameFilters=+C:\Docs\*" & vbLf & "DriveType=2" & vbLf & "IsApplyingToFiles=True" & vbLf & "RuleLocation=3" & vbLf & "Operations=24" & vbLf & vbLf &
        "[Rule]" & vbLf & "RuleName=Company master rule" & vbLf & "Active=True" & vbLf & "IsMasterRule=True" & vbLf & "NearlyUniqueId=3" & vbLf & "ResponseType=1" & vbLf

    Shared Sub New()
        ' The product's settings go to a registry store of these tests' own, unless an earlier test of the process opened the registry already.
        Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", Path.Combine(ServiceStandIn.NewTempFolder(), "registry"))
        Environment.SetEnvironmentVariable("FILESURE_SERVICE_PORT", If(Environment.GetEnvironmentVariable("FILESURE_SERVICE_PORT"), "9180"))
    End Sub

    ''' <summary>The data folder (alerts, summaries) is the test's own; it and the filter histories are put back afterwards.</summary>
    Public Sub New()
        Using key As RegistryKey = FileSureConfiguration.GetFileSureKey()
            m_dataPath = key.GetValue("DataPath")
            For Each name As String In HistoryKeys
                Using history As RegistryKey = key.OpenSubKey(name)
                    m_history(name) = If(history Is Nothing, Nothing, history.GetValueNames().ToDictionary(Function(n) n, Function(n) history.GetValue(n)))
                End Using
            Next
            key.SetValue("DataPath", ServiceStandIn.NewTempFolder())
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Using key As RegistryKey = FileSureConfiguration.GetFileSureKey()
            If m_dataPath Is Nothing Then key.DeleteValue("DataPath", False) Else key.SetValue("DataPath", m_dataPath)
            For Each name As String In HistoryKeys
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
        Dim err As String = ""
        Dim service As IFileSureService = Helper.ConnectToService("127.0.0.1", err)
        Dim console As New SoxConsole()
        Dim load As MethodInfo = GetType(SoxConsole).GetMethod("SoxConsole_Load", BindingFlags.NonPublic Or BindingFlags.Instance)
        GetType(Form).GetEvent("Load").RemoveEventHandler(console, [Delegate].CreateDelegate(GetType(EventHandler), console, load))
        SetField(console, "iFileSureService", service)
        SetField(console, "bFullaccess", True)
        SoxCommon.gFileSureContext.m_iFileSureService = service
        CallPrivate(console, "LoadRulesListBox")
        console.Show()
        Application.DoEvents()
        Return console
    End Function

    Private Shared Function Connect() As IFileSureService
        Dim err As String = ""
        Return Helper.ConnectToService("127.0.0.1", err)
    End Function

    Private Shared Function LocalRule(ByVal name As String) As IFileSureRule
        Dim service As IFileSureService = Connect()
        For i As Integer = 0 To service.GetLocalRuleCount() - 1
            If service.GetLocalRule(i).RuleName = name Then Return service.GetLocalRule(i)
        Next
        Return Nothing
    End Function

    Private Shared Sub SetField(ByVal obj As Object, ByVal name As String, ByVal value As Object)
        obj.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(obj, value)
    End Sub

    Private Shared Function CallPrivate(ByVal obj As Object, ByVal name As String, ParamArray args() As Object) As Object
        Return obj.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, args.Select(Function(a) a.GetType()).ToArray(), Nothing).Invoke(obj, args)
    End Function

    Private Shared Function Find(Of T As Control)(ByVal parent As Control, ByVal name As String) As T
        Return DirectCast(parent.Controls.Find(name, True)(0), T)
    End Function

    Private Shared Function Find(ByVal parent As Control, ByVal name As String) As Control
        Return parent.Controls.Find(name, True)(0)
    End Function

    ''' <summary>Clicks a control as the user would (its OnClick), also on a tab page that is not showing.</summary>
    Private Shared Sub Click(ByVal parent As Control, ByVal name As String)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Find(parent, name), {EventArgs.Empty})
    End Sub

    Private Shared Sub Check(ByVal parent As Control, ParamArray names() As String)
        For Each name As String In names
            Find(Of CheckBox)(parent, name).Checked = True
        Next
    End Sub

    ''' <summary>
    ''' When a form of type T (that the filter takes) opens, hands it to act. The timer runs inside
    ''' the modal loop of the window it waits for; if none comes, the modal windows are closed so
    ''' that the test fails instead of hanging.
    ''' </summary>
    Private Shared Sub WhenOpen(Of T As Form)(ByVal act As Action(Of T), Optional ByVal filter As Func(Of T, Boolean) = Nothing)
        Dim timer As New Timer With {.Interval = 100}
        Dim giveUp As DateTime = DateTime.Now.AddSeconds(20)
        AddHandler timer.Tick,
            Sub()
                Dim form As T = Application.OpenForms.OfType(Of T)().LastOrDefault(Function(f) f.Visible AndAlso (filter Is Nothing OrElse filter(f)))
                If form Is Nothing AndAlso DateTime.Now < giveUp Then Return
                timer.Stop()
                timer.Dispose()
                If form Is Nothing Then
                    For Each open As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal).ToList()
                        open.Close()
                    Next
                Else
                    act(form)
                End If
            End Sub
        timer.Start()
    End Sub

    ''' <summary>When a message box opens, records its text and presses the button (OK, Yes, No).</summary>
    Private Shared Sub AnswerMessage(ByVal texts As List(Of String), Optional ByVal button As String = "OK")
        WhenOpen(Of Form)(
            Sub(box)
                texts.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
                AllControls(box).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = button).PerformClick()
            End Sub, Function(f) f.GetType().Name = "MessageBoxForm")
    End Sub

    Private Shared Function AllControls(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    <Fact>
    Public Sub AuditAccessCommitsTheRuleAsEnteredWithItsSummaryAndAlert()
        Using service As ServiceStandIn = StartService()
            Using key As RegistryKey = FileSureConfiguration.GetFileSureKey().CreateSubKey("UsernameFilters")
                key.SetValue(" 0", "CORP\old*")
            End Using
            Dim console As SoxConsole = OpenConsole()
            Dim history() As String = Nothing
            WhenOpen(Of DefineRuleDlg)(
                Sub(dlg)
                    Find(dlg, "RuleName").Text = "Finance reads"
                    Find(dlg, "Comment").Text = "who reads the books"
                    WhenOpen(Of GetSingleStringComboWith2Radio)(
                        Sub(box)
                            Dim combo As ComboBox = Find(Of ComboBox)(box, "EditCombo")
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
                    Dim cells(335) As Boolean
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

            Assert.Equal({"CORP\old*"}, history)
            Dim rule As IFileSureRule = LocalRule("Finance reads")
            Assert.NotNull(rule)
            Dim include As Boolean
            Assert.Equal("CORP\fin*", rule.GetUsernameFilter(0, include))
            Assert.Equal("C:\Finance\*.xls", rule.GetFilenameFilter(0, include))
            Assert.True(include)
            Assert.Equal(New Object() {1UI, 8UI Or 16UI Or 256UI, 3UI, 3UI, "who reads the books", True, 25, 60},
                         New Object() {rule.ResponseType, rule.Operations, rule.DriveType, rule.RuleLocation, rule.Comment, rule.ThresholdActive, rule.ThresholdLimit, rule.ThresholdAge})
            ' Monday 9:00 to 17:00 are the half-hours 66 to 81: bits of the bytes 8 to 10.
            Assert.Equal(New String("0"c, 16) & "3fffc0" & New String("0"c, 62), String.Concat(rule.GetTimeCells().Select(Function(b) b.ToString("x2"))))
            Dim alert As EmailAlert = FileSureConfiguration.LoadAlerts().Single()
            Assert.Equal(New Object() {rule.AlertID, "security@example.com", True}, New Object() {alert.m_ruleID, alert.m_emailAddresses, alert.m_bEnabled})
            Assert.Equal(CUInt(rule.AlertID), SummaryConfig.LoadSummaryList().Single().m_ruleID)
            Using key As RegistryKey = FileSureConfiguration.GetFileSureKey().OpenSubKey("UsernameFilters")
                Assert.Equal({"CORP\fin*", "CORP\old*"}, {key.GetValue(" 0"), key.GetValue(" 1")})
            End Using
            Assert.Contains("Auditing rule - Finance reads", Find(Of CheckedListBox)(console, "clbRulesList").Items.Cast(Of Object)().Select(Function(i) i.ToString()))
            console.Dispose()
        End Using
    End Sub
End Class
