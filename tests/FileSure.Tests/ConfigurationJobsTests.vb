Imports System.IO
Imports System.Linq
Imports System.Reflection
Imports FileSureCommon
Imports FileSureInterface
Imports Microsoft.Win32

''' <summary>
''' The console's configuration, workstation, licence and help jobs, each started from its
''' menu item, button or link of SoxConsole or OfficeSureForm (created as the program creates them
''' behind its licence check, with the service link its Load would make), against the service stand-in.
''' </summary>
Public Class ConfigurationJobsTests
    Implements IDisposable

    ''' <summary>
    ''' Registry values the jobs under test may write. KeepSettings records them when each test
    ''' instance is built, and Dispose puts them back, so one test's changes never reach the next.
    ''' </summary>
    Private Shared ReadOnly SettingsTouched() As String = {"DataPath", "SlaveMachines", "ShowRuleStateWarning", "HideSplashScreen",
        "HideDomainInRealtime", "ProxyEnabled", "ProxyAddress", "ProxyPort", "SkipPing", "PathTransformation", "DefaultEmail",
        "InstallHelperServer", "TitleBarAddition", "SMTPServer", "SMTPPort", "SMTPFrom", "SMTPUser", "SMTPPassword", "SMTPDomain", "SMTPUseSSL"}
    ''' <summary>
    ''' xUnit builds a new instance for each test, so this snapshot is taken again before every
    ''' test.
    ''' </summary>
    Private ReadOnly m_settings As Dictionary(Of String, Object) = KeepSettings(SettingsTouched)
    ''' <summary>
    ''' A fresh folder for each test, written as DataPath in the constructor before any form reads
    ''' it.
    ''' </summary>
    Private ReadOnly m_dataPath As String = ServiceStandIn.NewTempFolder()
    ''' <summary>
    ''' Shared so the Shared WhenOpen can register its timers. Dispose stops any timer still polling
    ''' when a test ends, including one whose dialog never opened.
    ''' </summary>
    Private Shared ReadOnly m_timers As New List(Of Timer)

    Shared Sub New()
        ' The product's settings (HKEY_LOCAL_MACHINE) go to a registry store of these tests' own,
        ' unless an earlier test of the process opened the registry already.
        If Environment.GetEnvironmentVariable("MONO_REGISTRY_PATH") Is Nothing Then
            Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", Path.Combine(ServiceStandIn.NewTempFolder(), "registry"))
        End If
    End Sub

    ''' <summary>The settings the jobs write are put back as they were after each test.</summary>
    Public Sub New()
        ' DataPath must point at this test's folder before any console or service reads it.
        Using key As RegistryKey = FileSureConfiguration.GetFileSureKey()
            key.SetValue("DataPath", m_dataPath)
        End Using
        TakeLeftQuit()
    End Sub

    ''' <summary>
    ''' Timers go first so none can fire after the registry has been restored, or during the next
    ''' test.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' The answers a test waits for end with it.
        For Each timer As Timer In m_timers
            timer.Dispose()
        Next
        m_timers.Clear()
        PutBackSettings(m_settings)
    End Sub

#Region "Helpers"

    ''' <summary>
    ''' Connects over loopback to the service the test's ServiceStandIn runs. The error text becomes
    ''' the assertion message, so a failed connection reports its reason instead of a later null
    ''' reference.
    ''' </summary>
    Private Shared Function Connect() As IFileSureService
        Dim err As String = ""
        Dim service As IFileSureService = Helper.ConnectToService("127.0.0.1", err)
        Assert.True(service IsNot Nothing, err)
        Return service
    End Function

    ''' <summary>A form's member (a designer's Friend control, a private field) by name.</summary>
    Private Shared Function Member(ByVal owner As Object, ByVal name As String) As Object
        ' Looks at each class from the runtime type down to Object with DeclaredOnly. A private
        ' member of a base class is not returned by a lookup on the derived type, so walking up is
        ' what finds designer fields declared there.
        Const flags As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance
        Dim t As Type = owner.GetType()
        While t IsNot Nothing
            Dim p As PropertyInfo = t.GetProperty(name, flags Or BindingFlags.DeclaredOnly)
            ' On each class a property wins over a field of the same name, and the most derived
            ' class wins over its bases.
            If p IsNot Nothing Then Return p.GetValue(owner)
            Dim f As FieldInfo = t.GetField(name, flags Or BindingFlags.DeclaredOnly)
            If f IsNot Nothing Then Return f.GetValue(owner)
            t = t.BaseType
        End While
        Throw New MissingMemberException(owner.GetType().Name, name)
    End Function

    ''' <summary>
    ''' A main form (SoxConsole or OfficeSureForm) as the program has it once its Load has connected to
    ''' the service, asked it for the caller's access and set the controls by it.
    ''' </summary>
    Private Shared Function Behind(Of T As Form)(ByVal form As T, ByVal service As IFileSureService) As T
        ' Does by reflection what Load would do, without showing the form: stores the service and
        ' the caller's access in its private fields, then greys items by that access.
        Const flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
        Dim fullAccess As Boolean, viewExport As Boolean
        ' With no service, fullAccess and viewExport keep their default False, as in the
        ' default-e-mail test, which passes Nothing.
        If service IsNot Nothing Then service.GetCallerAccess(fullAccess, viewExport)
        form.GetType().GetField("iFileSureService", flags).SetValue(form, service)
        form.GetType().GetField("bFullaccess", flags).SetValue(form, fullAccess)
        ' bViewExport is set only when the form's type declares it. The other two fields are
        ' expected on both forms.
        Dim field As FieldInfo = form.GetType().GetField("bViewExport", flags)
        If field IsNot Nothing Then field.SetValue(form, viewExport)
        ' Code that reads the service from the shared context sees the same connection as the
        ' form.
        SoxCommon.gFileSureContext.m_iFileSureService = service
        ' HandleGreyItems runs last so it reads the access values just stored.
        form.GetType().GetMethod("HandleGreyItems", flags).Invoke(form, Nothing)
        Return form
    End Function

    Private Shared Function Find(ByVal parent As Control, ByVal name As String) As Control
        ' Searches all descendants, not only direct children; the first control with that name is
        ' used.
        Dim found As Control = parent.Controls.Find(name, True).FirstOrDefault()
        Assert.True(found IsNot Nothing, "No control " & name)
        Return found
    End Function

    ''' <summary>Clicks a control of a main form (never shown here, so its buttons can't be pressed through PerformClick).</summary>
    Private Shared Sub Press(ByVal owner As Form, ByVal name As String)
        ' Raises Click by calling the protected OnClick directly, which does not depend on the
        ' button being visible or selectable.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Member(owner, name), {EventArgs.Empty})
    End Sub

    ''' <summary>Whether the control is set to show (its form, never shown here, is not).</summary>
    Private Shared Function Shows(ByVal control As Control) As Boolean
        ' Visible would be False for any control of a form that is never shown. is_visible is the
        ' private field of Mono's Control that holds the control's own setting.
        Return CBool(GetType(Control).GetField("is_visible", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(control))
    End Function

    ''' <summary>Clicks a button, on its tab of the dialog as the user would.</summary>
    Private Shared Sub Click(ByVal parent As Control, ByVal name As String)
        Dim button As Control = Find(parent, name)
        Dim page As Control = button
        ' Walks up from the button. Wherever an ancestor sits directly in an UltraTabControl, that
        ' ancestor's tab is selected, so nested tab controls all end up showing the path to the
        ' button.
        While page IsNot Nothing
            Dim tabs As Infragistics.Win.UltraWinTabControl.UltraTabControl = TryCast(page.Parent, Infragistics.Win.UltraWinTabControl.UltraTabControl)
            If tabs IsNot Nothing Then tabs.SelectedTab = tabs.Tabs.FirstOrDefault(Function(t) t.TabPage Is page)
            page = page.Parent
        End While
        ' PerformClick does nothing on a button that cannot be selected, such as one on a hidden
        ' tab page, which is why the tabs are selected first. A control that is not a Button
        ' throws here.
        DirectCast(button, Button).PerformClick()
    End Sub

    ''' <summary>
    ''' When a form of type T (that the filter accepts) opens, hands it to act and then closes it
    ''' (unless act closed it). The timer runs on the test's thread, inside the modal loop of the window.
    ''' </summary>
    Private Shared Sub WhenOpen(Of T As Form)(ByVal act As Action(Of T), Optional ByVal filter As Func(Of T, Boolean) = Nothing)
        ' WhenOpen must be called before the action that opens the window, because that action
        ' blocks in the window's modal loop until it closes. The timer then polls every 100 ms
        ' from inside that loop.
        Dim timer As New Timer With {.Interval = 100}
        m_timers.Add(timer)
        ' If no matching form appears within 30 seconds, the timer stops without calling act. The
        ' test then fails on its own assertions instead of waiting for ever.
        Dim giveUp As DateTime = DateTime.Now.AddSeconds(30)
        AddHandler timer.Tick,
            Sub()
                ' Only visible forms count, so a form already closed, or built but not yet shown,
                ' is skipped. The first match in OpenForms order is taken.
                Dim form As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible AndAlso (filter Is Nothing OrElse filter(f)))
                If form Is Nothing AndAlso DateTime.Now < giveUp Then Return
                ' Stopped before act runs, because act usually opens further modal windows (a
                ' MessageBox after OK, a sub-dialog). A timer still running would tick again
                ' inside those loops and handle the same form twice.
                timer.Stop()
                timer.Dispose()
                If form Is Nothing Then Return
                Try
                    act(form)
                Finally
                    ' Runs even when act throws, so a failing assertion still ends the modal loop
                    ' and the blocked call returns. act may have closed the form already, for
                    ' example through its OK button.
                    If form.Visible Then form.Close()
                End Try
            End Sub
        timer.Start()
    End Sub

    ''' <summary>
    ''' When a save-file dialog opens, types the path as its file name and presses Save (Mono's dialog is
    ''' a form with a file-name combo box).
    ''' </summary>
    Private Shared Sub AnswerSaveFileDialog(ByVal path As String)
        ' Matches a form by its caption "Save As", since the dialog is an ordinary form with no
        ' type of its own to match on.
        WhenOpen(Of Form)(Sub(f) FillFileDialog(f, path, "Save"), Function(f) f.Text = "Save As")
    End Sub

    ''' <summary>When a MessageBox opens, keeps its text and answers it with the given button.</summary>
    Private Shared Sub AnswerMessage(ByVal texts As List(Of String), Optional ByVal answer As DialogResult = DialogResult.OK)
        ' Matches on the runtime type name MessageBoxForm, the form Mono's MessageBox shows. Each
        ' call answers a single message box, so a test registers one call per expected message.
        WhenOpen(Of Form)(
            Sub(f)
                texts.Add(MessageText(f))
                ' Setting DialogResult ends the message box's modal loop with this answer, like
                ' pressing the button.
                f.DialogResult = answer
            End Sub, Function(f) f.GetType().Name = "MessageBoxForm")
    End Sub

#End Region

    <Fact>
    Public Sub ConfigureReadsChangesAndSavesTheSettingsAndKeepsOpenOnAFailingLogin()
        Using standIn As New ServiceStandIn(ServiceStandIn.NewTempFolder())
            ' The ServiceStandIn reads these files from its data folder as the service's stored
            ' settings, login and accounts. Login.txt's RefreshRate of 5400 appears in the dialog
            ' as 90 (5400 / 60), as asserted at the end.
            File.WriteAllLines(Path.Combine(standIn.DataFolder, "Settings.txt"), {"PullRate=15", "MasterMachineName=MASTER1", "FileFilters=*.tmp", "IgnoreSystem=True", "CollaspeTime=7"})
            File.WriteAllLines(Path.Combine(standIn.DataFolder, "Login.txt"), {"Domain=CORP", "User=ann", "Password=old", "RefreshRate=5400", "DontLoadGroups=False"})
            File.WriteAllLines(Path.Combine(standIn.DataFolder, "Accounts.txt"), {"CORP\ann=secret"})
            Dim service As IFileSureService = Connect()
            Dim messages As New List(Of String)
            Dim shown As New List(Of String)
            Using console As SoxConsole = Behind(New SoxConsole(), service)
                WhenOpen(Of Configure)(
                    Sub(dlg)
                        ' These are read before anything is typed, so they show what the dialog
                        ' loaded from the service.
                        shown.AddRange({Find(dlg, "tbMasterComputer").Text, Find(dlg, "RefreshRate").Text, Find(dlg, "Username").Text, Find(dlg, "ntbCollaspeRate").Text})
                        AddHandler dlg.FormClosed, Sub() shown.Add("closed")
                        Find(dlg, "tbSyslogAddress").Text = "syslog.example"
                        DirectCast(Find(dlg, "cbEnableProxy"), CheckBox).Checked = True
                        Find(dlg, "tbProxyAddress").Text = "proxy.example"
                        ' The wrong password makes OK's login test fail: its message is answered
                        ' and the dialog stays open. The "closed" entry is recorded only after the
                        ' second OK, last in the asserted list.
                        Find(dlg, "Password").Text = "wrong"
                        AnswerMessage(messages)
                        Click(dlg, "bnOK")

                        ' Registered before the button that opens the advanced options, because
                        ' that click returns only once the sub-dialog has closed.
                        WhenOpen(Of AdvancedServerOptionsDlg)(
                            Sub(adv)
                                shown.Add(Find(adv, "tbFileFilters").Text)
                                ' Filters typed with a comma are stored by the service as
                                ' "*.tmp;*.log".
                                Find(adv, "tbFileFilters").Text = "*.tmp,*.log"
                                DirectCast(Find(adv, "cbIgnoreOSFiles"), CheckBox).Checked = False
                                Click(adv, "bnOK")
                            End Sub)
                        Click(dlg, "bnAdvancedServerOptions")

                        WhenOpen(Of FileSureCSharp.Generic_Dialogs.TimeSlotsDlg)(
                            Sub(slots)
                                ' Calls the grid's protected OnCellClick as a mouse click would,
                                ' on column 18 of row 1.
                                GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Find(slots, "dgvSlots"), {New DataGridViewCellEventArgs(18, 1)})
                                Click(slots, "bnOK")
                            End Sub)
                        DirectCast(Find(dlg, "cbPushMaster"), CheckBox).Checked = True
                        Find(dlg, "tbPushFolder").Text = "/srv/push"
                        Click(dlg, "bnPushBlackout")

                        ' With the right password, OK passes the login test, saves everything and
                        ' closes the dialog.
                        Find(dlg, "Password").Text = "secret"
                        Click(dlg, "bnOK")
                    End Sub)
                DirectCast(Member(console, "ConfigureToolStripMenuItem"), ToolStripMenuItem).PerformClick()
                ' Lets the LoadGroupMembership work finish before the console's menu state is
                ' checked.
                WaitForThreads("LoadGroupMembership")
                Assert.True(DirectCast(Member(console, "ViewRemoteMachineRulesToolStripMenuItem"), ToolStripMenuItem).Enabled)
            End Using

            ' "*.tmp" is the filter from Settings.txt as the advanced dialog first showed it,
            ' before it was edited.
            Assert.Equal({"MASTER1", "90", "ann", "7", "*.tmp", "closed"}, shown)
            Assert.Equal({"Invalid Login Credentials. Login test failed."}, messages)
            Assert.Equal("syslog.example", service.SyslogAddress)
            Assert.Equal("*.tmp;*.log", service.FileFilters)
            Assert.False(service.IgnoreSystem)
            ' PullRate was never edited, so the 15 from Settings.txt survives the save.
            Assert.Equal(15, service.PullRate)
            ' The expression puts row 1 at cell 48, so column 18 is cell 66, held in byte 66 \ 8 =
            ' 8 of the blackout cells. The test expects that byte to read &H20.
            Assert.Equal(&H20, service.PushBlackoutCells((48 + 18) \ 8))
            Assert.True(service.PushToFolder)
            Assert.Equal("/srv/push", service.PushFolder)
            Assert.Equal(60, service.PushRate)
            Assert.Contains("Password=secret", File.ReadAllLines(Path.Combine(standIn.DataFolder, "Login.txt")))
            ' Proxy settings go to the registry, not to the service.
            Assert.Equal("True", FileSureConfiguration.GetStringValue("ProxyEnabled", ""))
            Assert.Equal("proxy.example", FileSureConfiguration.GetStringValue("ProxyAddress", ""))
        End Using
    End Sub

    <Fact>
    Public Sub ManageWorkstationsAsksForCredentialsKeepsTheMachinesUpToTheLimitAndTheirGaugesShowDetails()
        Using standIn As New ServiceStandIn(ServiceStandIn.NewTempFolder())
            ' An endpoint limit of 2 lets only two of the three workstations typed below be added.
            File.WriteAllLines(Path.Combine(standIn.DataFolder, "Settings.txt"), {"EndpointLimit=2"})
            File.WriteAllLines(Path.Combine(standIn.DataFolder, "Accounts.txt"), {"CORP\ann=secret"})
            ' A header line, then one audit record for WS2 stamped now, with alert ID 5. This is
            ' the alert the WS2 gauge details show later.
            File.WriteAllLines(Path.Combine(standIn.DataFolder, "AuditRecords.txt"), {"eventTime" & vbTab & "machineName" & vbTab & "userName" & vbTab & "fileName" & vbTab & "alertID",
                DateTimeOffset.UtcNow.ToUnixTimeSeconds() & vbTab & "WS2" & vbTab & "CORP\bob" & vbTab & "/srv/budget.xls" & vbTab & "5"})
            ' Starts from an empty managed list, so only the machines added in this test are
            ' counted.
            FileSureConfiguration.SetManagedMachines(New List(Of String))
            Dim service As IFileSureService = Connect()
            Dim messages As New List(Of String)
            Dim shown As New List(Of String)
            Using console As SoxConsole = Behind(New SoxConsole(), service)
                ' The first message, which asks to set up the missing credentials, is answered
                ' Yes; that opens the credentials dialog.
                AnswerMessage(messages, DialogResult.Yes)
                WhenOpen(Of FileSureCSharp.Generic_Dialogs.NetworkCrediDlg)(
                    Sub(dlg)
                        Find(dlg, "DomainName").Text = "CORP"
                        Find(dlg, "Username").Text = "ann"
                        Find(dlg, "Password").Text = "wrong"
                        ' Catches the message shown when the wrong password fails; the dialog
                        ' stays open for the retry below.
                        AnswerMessage(messages)
                        Click(dlg, "bnOK")
                        Find(dlg, "Password").Text = "secret"
                        Click(dlg, "bnOK")
                    End Sub)
                WhenOpen(Of FileSureCSharp.ManageWorkStationDlg)(
                    Sub(dlg)
                        ' Add is enabled for WS2 and WS1 but not for WS3, once the limit of 2 is
                        ' reached; the recorded flags are "True", "True", "False".
                        For Each machine As String In {"WS2", "WS1", "WS3"}
                            Find(dlg, "tbMachine").Text = machine
                            shown.Add(Find(dlg, "bnAdd").Enabled.ToString())
                            Click(dlg, "bnAdd")
                        Next
                        Click(dlg, "bnOK")
                    End Sub)
                DirectCast(Member(console, "ManageToolStripMenuItem"), ToolStripMenuItem).PerformClick()

                Assert.Equal({"Managing Workstations requires credentials be set up." & vbLf & "Would you like to do that now?", "Login credentials are invalid. Please try again."}, messages)
                Assert.Equal({"True", "True", "False"}, shown)
                ' Sorted because the order of the service's statuses is not part of the check.
                ' WS3, refused at the limit, is absent.
                Assert.Equal({"WS1", "WS2"}, service.GetRemoteMachineStatuses().Cast(Of ManagedMachineStatus)().Select(Function(s) s.MachineName).OrderBy(Function(s) s))
                Assert.Contains("User=ann", File.ReadAllLines(Path.Combine(standIn.DataFolder, "Login.txt")))
                Dim machines As ComboBox = DirectCast(Member(console, "comboMachinePipe"), ComboBox)
                ' The console's machine list holds the managed machines plus the local machine.
                Assert.Equal({"WS1", "WS2", Environment.MachineName}.OrderBy(Function(m) m), machines.Items.Cast(Of Object)().Select(Function(m) m.ToString()).OrderBy(Function(m) m))
                Dim gauges As DevExpress.XtraGauges.Win.GaugeControl = DirectCast(Member(console, "GaugeControl1"), DevExpress.XtraGauges.Win.GaugeControl)
                Assert.Equal(2, gauges.Gauges.Count)

                ' The second gauge is WS2's, which published a summary of its alert.
                WhenOpen(Of FileSureCSharp.Endpoint_management.MachineStatusDetailsDlg)(
                    Sub(dlg) shown.AddRange({dlg.Text, Find(dlg, "lbAlert").Text, DirectCast(Find(dlg, "tcSummaries"), TabControl).TabPages(0).Text}))
                ' The form is never shown, so the gauges are laid out here to give them real
                ' bounds to click in.
                gauges.DoLayout()
                Dim bounds As Drawing.Rectangle = gauges.Gauges.Cast(Of DevExpress.XtraGauges.Base.IGauge)().ElementAt(1).Bounds
                ' A left click 10 pixels inside the second gauge's bounds, delivered through the
                ' protected OnClick.
                GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(gauges, {New MouseEventArgs(MouseButtons.Left, 1, bounds.X + 10, bounds.Y + 10, 0)})
                ' Skip(3) passes over the three Add flags recorded earlier.
                Assert.Equal({"Status of WS2", "In alert", "Alert 5"}, shown.Skip(3))
                ' Gauges built again for the list are the ones the status refresh keeps.
                console.HandleReloadManagedMachines()
                console.GetType().GetMethod("UpdateMachineStatus", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(console, Nothing)
                ' Still two after the reload and refresh, so rebuilding the gauges replaces them
                ' instead of adding more.
                Assert.Equal(2, gauges.Gauges.Count)

                ' The reloaded drop-down started the real-time pipe's reader, which FormClosed stops.
                console.GetType().GetMethod("StopMonitoring", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(console, Nothing)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub OfficeSureNetworkCredentialsAreHeldOnlyOnceTheyLogOn()
        Using standIn As New ServiceStandIn(ServiceStandIn.NewTempFolder())
            File.WriteAllLines(Path.Combine(standIn.DataFolder, "Login.txt"), {"Domain=CORP", "User=old", "Password=x", "RefreshRate=600"})
            File.WriteAllLines(Path.Combine(standIn.DataFolder, "Accounts.txt"), {"CORP\ann=secret"})
            Dim service As IFileSureService = Connect()
            Dim messages As New List(Of String)
            Using form As OfficeSureForm = Behind(New OfficeSureForm(), service)
                WhenOpen(Of FileSureCSharp.Generic_Dialogs.NetworkCredNoGroupDlg)(
                    Sub(dlg)
                        ' Records the user name the dialog loaded from Login.txt before it is
                        ' replaced.
                        messages.Add(Find(dlg, "Username").Text)
                        Find(dlg, "Username").Text = "ann"
                        Find(dlg, "Password").Text = "wrong"
                        AnswerMessage(messages)
                        Click(dlg, "bnOK")
                        Find(dlg, "Password").Text = "secret"
                        Click(dlg, "bnOK")
                    End Sub)
                DirectCast(Member(form, "NetworkCredentialsToolStripMenuItem"), ToolStripMenuItem).PerformClick()
            End Using
            Assert.Equal({"old", "Login credentials are invalid. Please try again."}, messages)
            ' The whole file after the good login: User and Password replaced, RefreshRate kept,
            ' DontLoadGroups written. The failed attempt left no trace here.
            Assert.Equal({"Domain=CORP", "User=ann", "Password=secret", "RefreshRate=600", "DontLoadGroups=False"}, File.ReadAllLines(Path.Combine(standIn.DataFolder, "Login.txt")))
        End Using
    End Sub

    <Fact>
    Public Sub OfficeSureGaugesBuiltAgainForTheManagedMachinesAreTheOnesTheStatusRefreshKeeps()
        Using standIn As New ServiceStandIn(ServiceStandIn.NewTempFolder())
            ' Two managed machines, so two gauges are expected however many times they are built.
            File.WriteAllLines(Path.Combine(standIn.DataFolder, "Settings.txt"), {"ManagedMachines=WS1;WS2"})
            Const flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
            Using form As OfficeSureForm = Behind(New OfficeSureForm(), Connect())
                ' Built once at connect, then again as a changed list reloads them.
                GetType(OfficeSureForm).GetMethod("BuildStatusGauges", flags).Invoke(form, Nothing)
                form.HandleReloadManagedMachines()
                GetType(OfficeSureForm).GetMethod("UpdateMachineStatus", flags).Invoke(form, Nothing)
                Assert.Equal(2, DirectCast(Member(form, "GaugeControl1"), DevExpress.XtraGauges.Win.GaugeControl).Gauges.Count)
                GetType(OfficeSureForm).GetMethod("StopMonitoring", flags).Invoke(form, Nothing)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub OfficeSureEmailAddressSetsTheDefaultEmailAndTheWarningFollowsIt()
        ' An empty default e-mail makes the warning link show.
        FileSureConfiguration.SetStringValue("DefaultEmail", "")
        Using form As OfficeSureForm = Behind(New OfficeSureForm(), Nothing)
            Dim warning As Control = DirectCast(Member(form, "llWarning"), Control)
            Assert.True(Shows(warning))
            WhenOpen(Of FileSureCSharp.Generic_Dialogs.GetSingleString)(
                Sub(dlg)
                    ' Surrounding spaces are trimmed before the address is stored.
                    Find(dlg, "tbText").Text = " admin@example.com "
                    Click(dlg, "bnOK")
                End Sub)
            DirectCast(Member(form, "tsmiEmailAddress"), ToolStripMenuItem).PerformClick()
            Assert.Equal("admin@example.com", FileSureConfiguration.GetStringValue("DefaultEmail", ""))
            Assert.False(Shows(warning))

            ' The warning's link edits the same address; emptied, the warning shows again.
            WhenOpen(Of FileSureCSharp.Generic_Dialogs.GetSingleString)(
                Sub(dlg)
                    Assert.Equal("admin@example.com", Find(dlg, "tbText").Text)
                    Find(dlg, "tbText").Text = ""
                    Click(dlg, "bnOK")
                End Sub)
            ' Raises the link's click through the protected OnLinkClicked with its first link.
            GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(warning, {New LinkLabelLinkClickedEventArgs(DirectCast(warning, LinkLabel).Links(0))})
            ' A default of Nothing distinguishes a stored empty string from a value that is
            ' missing.
            Assert.Equal("", FileSureConfiguration.GetStringValue("DefaultEmail", Nothing))
            Assert.True(Shows(warning))
        End Using
    End Sub

    <Fact>
    Public Sub DisconnectedAndManualDeploymentConfigurationsAreRegistryFilesOfTheSettings()
        ' A string value and an integer value, whose written forms in the .reg files are checked
        ' below.
        FileSureConfiguration.SetStringValue("ProxyAddress", "proxy.example")
        FileSureConfiguration.SetIntValue("PathTransformation", 2)
        Dim folder As String = ServiceStandIn.NewTempFolder()
        ' The console is made without Behind, so no service is connected; building these files
        ' only needs the registry.
        Using console As New SoxConsole()
            AnswerSaveFileDialog(Path.Combine(folder, "disconnected.reg"))
            DirectCast(Member(console, "BuildDisconnectedConfigurationToolStripMenuItem"), ToolStripMenuItem).PerformClick()
            AnswerSaveFileDialog(Path.Combine(folder, "manual.reg"))
            DirectCast(Member(console, "BuildManualDeploymentConfigurationToolStripMenuItem"), ToolStripMenuItem).PerformClick()
        End Using

        For Each name As String In {"disconnected.reg", "manual.reg"}
            Dim lines() As String = File.ReadAllLines(Path.Combine(folder, name))
            Assert.Equal("Windows Registry Editor Version 5.00", lines(0))
            Dim keys = lines.Where(Function(l) l.StartsWith("[")).ToList()
            Assert.Equal("[HKEY_LOCAL_MACHINE\SOFTWARE\FileSure]", keys(0))
            Assert.Contains("""ProxyAddress""=""proxy.example""", lines)
            ' Integer settings are written as dword with eight hexadecimal digits; 2 becomes
            ' 00000002.
            Assert.Contains("""PathTransformation""=dword:00000002", lines)
            ' Only the manual deployment gives the settings to every user as well.
            Assert.Equal(name = "manual.reg", keys.Contains("[HKEY_USERS\.DEFAULT\SOFTWARE\FileSure]"))
        Next
    End Sub

    <Fact>
    Public Sub ViewRemoteMachineRulesGoesAsFarAsTheDirectoryAndTheRemoteRegistryAllow()
        Using standIn As New ServiceStandIn(ServiceStandIn.NewTempFolder())
            File.WriteAllLines(Path.Combine(standIn.DataFolder, "Login.txt"), {"Domain=CORP", "User=ann", "Password=secret"})
            Dim service As IFileSureService = Connect()
            Dim shown As New List(Of String)
            Using console As SoxConsole = Behind(New SoxConsole(), service)
                Dim item As ToolStripMenuItem = DirectCast(Member(console, "ViewRemoteMachineRulesToolStripMenuItem"), ToolStripMenuItem)
                ' Load enables the item when the service holds credentials.
                item.Enabled = CBool(console.GetType().GetMethod("HasCredentials", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(console, Nothing))
                Assert.True(item.Enabled)
                ' OK on the empty picker names no machine: no service of one is asked for, none is left for the finalizer to fail on.
                WhenOpen(Of PickComputerDlg)(
                    Sub(dlg)
                        AnswerMessage(shown)
                        Click(dlg, "bnOK")
                    End Sub)
                item.PerformClick()
                ' Forces collection and runs pending finalizers now, so anything left by the first
                ' attempt is finalized inside this test.
                GC.Collect()
                GC.WaitForPendingFinalizers()
                ' No directory lists the workstations here, and no remote registry answers for the one picked.
                WhenOpen(Of PickComputerDlg)(
                    Sub(dlg)
                        Dim list As ListBox = DirectCast(Find(dlg, "lbComputers"), ListBox)
                        ' The picker's title and its item count, "0", since no directory lists any
                        ' workstation.
                        shown.AddRange({dlg.Text, list.Items.Count.ToString()})
                        list.Items.Add("WS1")
                        list.SelectedIndex = 0
                        AnswerMessage(shown)
                        Click(dlg, "bnOK")
                    End Sub)
                ' The workstation configuration dialog is never recorded in the asserted list, so
                ' without the remote registry it does not open.
                WhenOpen(Of FileSureCSharp.Endpoint_management.ViewWorkstationConfigurationDlg)(Sub(dlg) shown.Add(dlg.Text))
                item.PerformClick()
                ' Lets pending messages run before the console is disposed.
                Application.DoEvents()
            End Using
            ' Four entries: the empty-machine message, the picker's title and count, then the
            ' message naming WS1.
            Assert.Equal({"Viewing remote rules requires the Remote Registry service" & Environment.NewLine & "to be running on ", "Select workstation", "0", "Viewing remote rules requires the Remote Registry service" & Environment.NewLine & "to be running on WS1"}, shown)
        End Using
    End Sub

    <Fact>
    Public Sub SetUpInstallHelperKeepsTheServerWorkstationsReportTo()
        Using console As New SoxConsole()
            WhenOpen(Of FileSureCSharp.Endpoint_management.RegsterWithInstallHelperDlg)(
                Sub(dlg)
                    ' The install helper server defaults to the local machine's name.
                    Assert.Equal(Environment.MachineName, Find(dlg, "tbServer").Text)
                    Find(dlg, "tbServer").Text = "helper.example"
                    Click(dlg, "bnOK")
                End Sub)
            DirectCast(Member(console, "SetUpInstallHelperToolStripMenuItem"), ToolStripMenuItem).PerformClick()
        End Using
        Assert.Equal("helper.example", FileSureConfiguration.GetStringValue("InstallHelperServer", ""))
    End Sub

    <Fact>
    Public Sub AnEmailAlertWithoutMailSettingsOffersTheSmtpSettingsThatSmtpPoolThenReads()
        Using key As RegistryKey = FileSureConfiguration.GetFileSureKey()
            ' Removes the mail server so the e-mail alert finds the SMTP settings invalid. False
            ' means no error when the value is already missing.
            key.DeleteValue("SMTPServer", False)
        End Using
        Dim messages As New List(Of String)
        Dim opened As Integer = 0
        Using console As New SoxConsole()
            ' Answers Yes to the offer to correct the SMTP settings, which opens the SMTP dialog.
            AnswerMessage(messages, DialogResult.Yes)
            WhenOpen(Of FileSureCSharp.Generic_Dialogs.ConfigureSMTPDlg)(
                Sub(dlg)
                    Find(dlg, "tbServer").Text = "mail.example.com"
                    DirectCast(Find(dlg, "nudPort"), NumericUpDown).Value = 2525
                    Find(dlg, "tbFrom").Text = "filesure@example.com"
                    Find(dlg, "tbUser").Text = "mailer"
                    Find(dlg, "tbPassword").Text = "pw"
                    Click(dlg, "bnOK")
                    ' Registered only after the SMTP dialog's OK, to count the alert dialog that
                    ' opens once the settings are saved.
                    WhenOpen(Of FileSureCSharp.Alert_dialogs.EmailAlertDlg)(Sub(alert) opened += 1)
                End Sub)
            Press(console, "bnSetupAnEmailAlert")
            ' Once they are set, the alert opens straight away.
            WhenOpen(Of FileSureCSharp.Alert_dialogs.EmailAlertDlg)(Sub(alert) opened += 1)
            ' No message is answered this time and the list keeps only one, so the second press
            ' opens the alert directly.
            Press(console, "bnSetupAnEmailAlert")
        End Using
        Assert.Equal({"The SMTP settings are invalid so emails can't be sent." & vbLf & "Would you like to correct the SMTP setting now?"}, messages)
        Assert.Equal(2, opened)
        Dim server As String = "", from As String = "", user As String = "", password As String = "", domain As String = ""
        Dim port As Integer, ssl As Boolean
        ' Reads the settings back through SMTPPool under the product's key, showing that the
        ' dialog saved them where the mailer looks. The domain and SSL flag are read but not
        ' checked.
        Utility.SMTPPool.GetMailSetup(FileSureConfiguration.ProductKeyName(), server, port, from, user, password, domain, ssl)
        Assert.Equal(New Object() {"mail.example.com", 2525, "filesure@example.com", "mailer", "pw"}, New Object() {server, port, from, user, password})
    End Sub

    <Fact>
    Public Sub ManageAlertsListsTheAlertsAndKeepsThemDisabledOrDeleted()
        For Each name As String In {"Budget reads", "Payroll deletes"}
            Dim alert As New EmailAlert With {.m_summaryName = name, .m_emailAddresses = "security@example.com"}
            ' Two enabled alerts saved before the console opens, each under a newly generated file
            ' name.
            alert.Save(FileSureConfiguration.GenerateAlertFileName())
        Next
        Dim shown As New List(Of String)
        Using standIn As New ServiceStandIn(ServiceStandIn.NewTempFolder())
            Using console As SoxConsole = Behind(New SoxConsole(), Connect())
                WhenOpen(Of FileSureCSharp.Alert_dialogs.ManageAlertsDlg)(
                    Sub(dlg)
                        Dim list As ListView = DirectCast(Find(dlg, "lvAlerts"), ListView)
                        ' Each alert as "name,checked", sorted; both start enabled.
                        shown.AddRange(list.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text & "," & i.Checked).OrderBy(Function(t) t))
                        ' Unchecks one alert to disable it, and selects the other for Delete,
                        ' whose confirmation is answered Yes.
                        list.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "Budget reads").Checked = False
                        list.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "Payroll deletes").Selected = True
                        AnswerMessage(shown, DialogResult.Yes)
                        Click(dlg, "bnDelete")
                        shown.Add(list.Items.Count.ToString())
                    End Sub)
                Press(console, "bnManageAlerts")
                ' After the dialog: total alerts 1, and active alerts 0, since the one left was
                ' disabled.
                shown.AddRange({DirectCast(Member(console, "ulbTotalAlerts"), Control).Text, DirectCast(Member(console, "ulbActiveAlerts"), Control).Text})
            End Using
            ' Deleting an alert is recorded in the service's event log.
            Assert.Contains("deleted the e-mail alert: Payroll deletes", File.ReadAllText(Path.Combine(standIn.DataFolder, "EventLog.txt")))
        End Using
        Assert.Equal({"Budget reads,True", "Payroll deletes,True", "Delete the e-mail alert ""Payroll deletes""?", "1", "1", "0"}, shown)
        ' Single fails unless exactly one alert remains. Its disabled state was saved to its file,
        ' not only shown in the list.
        Dim kept As EmailAlert = FileSureConfiguration.LoadAlerts().Single()
        Assert.Equal("Budget reads", kept.m_summaryName)
        Assert.False(kept.m_bEnabled)
    End Sub

    <Fact>
    Public Sub RegisterRefusesATypedLicenceKeyAndSaysSo()
        Using standIn As New ServiceStandIn(ServiceStandIn.NewTempFolder())
            Dim messages As New List(Of String)
            Using console As SoxConsole = Behind(New SoxConsole(), Connect())
                WhenOpen(Of FileSureCSharp.License.EnterLicenseDlg)(
                    Sub(dlg)
                        ' A Base64 text of plain fields with no signature, so activation reports
                        ' SignatureInvalid.
                        Find(dlg, "tbLicenseKey").Text = Convert.ToBase64String(Text.Encoding.UTF8.GetBytes("CompanyName=Acme#ContactName=Ann#Servers=1"))
                        AnswerMessage(messages)
                        Click(dlg, "bnActivate")
                    End Sub)
                DirectCast(Member(console, "RegisterFileSureToolStripMenuItem"), ToolStripMenuItem).PerformClick()
            End Using
            Assert.Equal({"The license is invalid.  Details: SignatureInvalid"}, messages)
            ' Nothing was applied: the service was not told and the console still runs as an evaluation.
            Assert.False(File.Exists(Path.Combine(standIn.DataFolder, "Settings.txt")) AndAlso File.ReadAllText(Path.Combine(standIn.DataFolder, "Settings.txt")).Contains("LicenseCode"))
            Dim license As New FileSureCryptoLicense With {.StorageMode = CType(2, LogicNP.CryptoLicensing.LicenseStorageMode), .ValidationKey = "YOUR_VALIDATION_KEY"}
            ' Loads the stored licence again to show the typed key was not kept.
            license.Load()
            Assert.NotEqual(LogicNP.CryptoLicensing.LicenseStatus.Valid, license.Status)
        End Using
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersionAndTheLicenceStateAndTheResellersWhenThereIsOne()
        Dim shown As New List(Of String)
        ' Major, minor and build come from the program's version, and the expected texts are built
        ' from them.
        Dim version() As String = Application.ProductVersion.Split("."c)
        Using console As New SoxConsole()
            Dim about As ToolStripMenuItem = DirectCast(Member(console, "AboutFileSureToolStripMenuItem"), ToolStripMenuItem)
            WhenOpen(Of About)(Sub(dlg) shown.AddRange({DirectCast(Member(dlg, "lblVersion"), Control).Text, DirectCast(Member(dlg, "lblLicense"), Control).Text}))
            about.PerformClick()
            ' A title bar addition makes the About item open ResellerAbout instead of About.
            FileSureConfiguration.SetStringValue("TitleBarAddition", "Acme Resellers")
            WhenOpen(Of ResellerAbout)(Sub(dlg) shown.AddRange({Find(dlg, "lblVersion").Text, Find(dlg, "LicensedTo").Text}))
            about.PerformClick()
        End Using
        ' About shows the build number and ResellerAbout does not; both report the trial state.
        Assert.Equal({String.Format("FileSure {0}.{1} build {2}", version(0), version(1), version(2)), "Trial Version. 0 days left in trial.",
                      String.Format("FileSure {0}.{1}", version(0), version(1)), "Trial Version. 0 days left in trial."}, shown)
    End Sub

    <Fact>
    Public Sub HelpAndHowToItemsStartTheShellAndItsFailureHereIsHandled()
        ' No shell handler (xdg-open) opens documents or links here, so Process.Start fails.
        Dim messages As New List(Of String)
        ' The message shown when a guide cannot be opened. Answering No declines the download.
        Dim noReader As String = "Viewing the documentation require the Adobe reader to be installed." & vbCr & vbCr & "Press Yes if you would like to download the Adobe Reader."
        Using console As New SoxConsole()
            For Each item As String In {"ViewQuickStartGuideToolStripMenuItem", "ViewUserGuideToolStripMenuItem"}
                ' One answer is registered before each item, since each failure shows one message.
                AnswerMessage(messages, DialogResult.No)
                DirectCast(Member(console, item), ToolStripMenuItem).PerformClick()
            Next

            ' Load builds the How-to menu from the resource; its items start their links.
            console.GetType().GetMethod("BuildHowToMenu", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(console, Nothing)
            ' The How-to menu is taken as the last top-level item of the main menu; its first
            ' submenu's first item is the guide.
            Dim howTo As ToolStripMenuItem = DirectCast(Member(console, "msMainMenu"), MenuStrip).Items.OfType(Of ToolStripMenuItem)().Last()
            Dim guide As ToolStripMenuItem = DirectCast(DirectCast(howTo.DropDownItems(0), ToolStripMenuItem).DropDownItems(0), ToolStripMenuItem)
            Assert.Equal({"Videos and How-to", "Quick Start Guide", "https://www.example.com/QuickStart.pdf"}, {howTo.Text, guide.Text, guide.Tag})
            ' No message is answered for this click, yet the list ends with only the guides' two,
            ' so the failing link shows no message box.
            guide.PerformClick()
        End Using
        Assert.Equal({noReader, noReader}, messages)
    End Sub

End Class
