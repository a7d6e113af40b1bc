Imports System.IO
Imports System.Reflection
Imports DevExpress.XtraEditors.Controls
Imports FileSure
Imports FileSureCommon
Imports FileSureCSharp.Wizards
Imports Infragistics.Win.UltraWinGrid
Imports Microsoft.Win32

''' <summary>
''' The task wizards of SoxConsole's Tasks tab, started from their buttons and links behind the licence
''' gate and driven as a user would; each ends with the rules the stand-in holds and the one selected.
''' </summary>
Public Class WizardJobsTests
    Implements IDisposable

    ''' <summary>
    ''' Every registry value that the tests clear or overwrite. The same list is snapshotted into
    ''' m_settings and cleared in the constructor, so a value added here is both reset and restored.
    ''' </summary>
    Private Shared ReadOnly SettingsTouched() As String = {"DataPath", "DLP", "SMTPServer", "SMTPPort", "SMTPFrom", "SMTPUser", "SMTPPassword", "SMTPDomain", "SMTPUseSSL"}
    ''' <summary>
    ''' VB runs field initializers before the constructor body, so this snapshot holds the values as
    ''' they stood before the deletes below; Dispose hands it to PutBackSettings.
    ''' </summary>
    Private ReadOnly m_settings As Dictionary(Of String, Object) = KeepSettings(SettingsTouched)
    Private ReadOnly m_service As ServiceStandIn
    Private ReadOnly m_console As SoxConsole
    Private ReadOnly m_timers As New List(Of Timer)
    Private ReadOnly m_failures As New List(Of String)
    ''' <summary>
    ''' Captured before the constructor calls LoadGroupMembershipFromSoxService, so this is the
    ''' dictionary the shared context held beforehand, and Dispose can put it back.
    ''' </summary>
    Private ReadOnly m_groupMembership As Dictionary(Of String, ArrayList) = SoxCommon.gFileSureContext.m_dGroupMembership

    ''' <summary>
    ''' A shared constructor runs once per process, before the first test instance, so every test in
    ''' this class shares one registry folder, created fresh by NewTempFolder.
    ''' </summary>
    Shared Sub New()
        ' The product's settings and file types go to a registry store of these tests' own, unless the
        ' process opened the registry already.
        Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", Path.Combine(ServiceStandIn.NewTempFolder(), "registry"))
    End Sub

    ''' <summary>The stand-in knows alice and bob and runs the Defend edition; the console is set up as its Load does past the licence check.</summary>
    Public Sub New()
        ' DeleteValue with False ignores values that are absent, so each test starts with none of
        ' the touched settings except a DataPath that points at a new temporary folder.
        Using key As RegistryKey = FileSureConfiguration.GetFileSureKey()
            For Each name As String In SettingsTouched
                key.DeleteValue(name, False)
            Next
            key.SetValue("DataPath", ServiceStandIn.NewTempFolder())
        End Using
        Dim folder As String = ServiceStandIn.NewTempFolder()
        ' The service's data folder is seeded with three files. ProductType=2 is the edition the
        ' Protect IP button accepts; the last test lowers it to 1. The audit records list bob
        ' before alice, yet the wizards are expected to offer alice, then bob.
        File.WriteAllText(Path.Combine(folder, "Settings.txt"), "ProductType=2" & vbLf)
        File.WriteAllText(Path.Combine(folder, "Login.txt"), "Domain=CORP" & vbLf & "User=admin" & vbLf)
        File.WriteAllText(Path.Combine(folder, "AuditRecords.txt"), "eventTime" & vbTab & "userName" & vbLf & "1700000000" & vbTab & "bob" & vbLf & "1700000001" & vbTab & "alice" & vbLf)
        m_service = New ServiceStandIn(folder)

        ' The console's Load is never run, so the service goes into its private field by
        ' reflection. It also goes into the shared context, which SoxCommon reads. Both must be
        ' set before the rules list and group membership are loaded on the next lines.
        Dim service = Connect()
        m_console = New SoxConsole()
        ' Reflection by member name: renaming iFileSureService or LoadRulesListBox in the console
        ' fails every test at run time, not at compile time.
        GetType(SoxConsole).GetField("iFileSureService", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(m_console, service)
        SoxCommon.gFileSureContext.m_iFileSureService = service
        GetType(SoxConsole).GetMethod("LoadRulesListBox", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(m_console, Nothing)
        SoxCommon.LoadGroupMembershipFromSoxService()
        ' A quit that an earlier test's Application.Exit left in the queue would end the next modal loop at once.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The console is disposed before the service it uses; shared state and registry settings are
    ''' restored last.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        m_console.Dispose()
        m_service.Dispose()
        ' The group membership loaded here is not left for the next test to take as fresh.
        SoxCommon.gFileSureContext.m_dGroupMembership = m_groupMembership
        PutBackSettings(m_settings)
    End Sub

    ''' <summary>When a window of type T (that the filter accepts) opens, acts on it as a user would, then closes it if it is still open.</summary>
    Private Sub WhenOpen(Of T As Form)(ByVal act As Action(Of T), Optional ByVal filter As Func(Of T, Boolean) = Nothing)
        ' A Windows Forms timer ticks only while a message loop pumps, so its polls run inside the
        ' modal loop of whatever dialog the console code opened. Tag keeps the type name so Run
        ' can report a window that never appeared.
        Dim timer As New Timer With {.Interval = 100, .Tag = GetType(T).Name}
        AddHandler timer.Tick,
            Sub()
                ' Only visible forms count, and the first match wins. The filter separates windows
                ' that share a type, such as message boxes, from other forms.
                Dim form As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible AndAlso (filter Is Nothing OrElse filter(f)))
                If form Is Nothing Then Return
                ' Stopping and removing the timer before acting makes the handler fire once, and
                ' it keeps Run from reporting this window as never opened, even if the action
                ' opens further windows.
                timer.Stop()
                m_timers.Remove(timer)
                Try
                    act(form)
                Catch ex As Exception
                    m_failures.Add(form.Text & ": " & ex.ToString())
                End Try
                ' Closing a window the action left open ends its modal loop, so the console code
                ' can return.
                If form.Visible Then form.Close()
            End Sub
        m_timers.Add(timer)
        timer.Start()
    End Sub

    ''' <summary>
    ''' The message box is recognised only by its runtime type name.
    ''' </summary>
    Private Shared Function IsMessageBox(ByVal form As Form) As Boolean
        Return form.GetType().Name = "MessageBoxForm"
    End Function

    ''' <summary>Clicks the console's button or link (the console itself is not shown).</summary>
    Private Sub Press(ByVal name As String)
        Dim control As Control = Find(m_console, name)
        If TypeOf control Is LinkLabel Then
            ' Raises the console's own handler for the first link without a mouse click. Doing
            ' this inside Run means every WhenOpen registered beforehand is checked.
            Run(Sub() GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {New LinkLabelLinkClickedEventArgs(DirectCast(control, LinkLabel).Links(0))}))
        Else
            Run(Sub() GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {EventArgs.Empty}))
        End If
    End Sub

    ''' <summary>Runs the console's code: every window expected must have opened, none is left open.</summary>
    Private Sub Run(ByVal start As Action)
        ' After 20 seconds the watchdog closes every visible form except the console. That ends
        ' any modal loop an action failed to finish, so the test fails with "left open" rather
        ' than hanging.
        Dim watchdog As New Timer With {.Interval = 20000}
        AddHandler watchdog.Tick,
            Sub()
                watchdog.Stop()
                For Each form As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible AndAlso f IsNot m_console).ToList()
                    m_failures.Add("left open: " & form.Text)
                    form.Close()
                Next
            End Sub
        watchdog.Start()
        Try
            start()
        Finally
            ' Timers still listed here belong to windows that never showed. Each is reported and
            ' disposed, and the list is cleared so the next Run starts empty.
            watchdog.Dispose()
            For Each timer As Timer In m_timers
                m_failures.Add("never opened: " & CStr(timer.Tag))
                timer.Dispose()
            Next
            m_timers.Clear()
        End Try
        ' Asserted only after cleanup, so failures from the actions, the watchdog and missing
        ' windows are all reported together.
        Assert.Empty(m_failures)
    End Sub

    ''' <summary>Clicks the shown, enabled button of that text (the wizard's Next &gt;, Finish, Cancel, a message box's Yes).</summary>
    Private Shared Sub Click(ByVal form As Form, ByVal text As String)
        Dim button As Button = ButtonOf(form, text)
        ' PerformClick on a disabled button does nothing, so without this check a disabled Finish
        ' would pass silently and surface only as a window left open.
        Assert.True(button.Enabled, text & " is disabled")
        button.PerformClick()
    End Sub

    Private Shared Function ButtonOf(ByVal form As Form, ByVal text As String) As Button
        ' Mnemonic ampersands are stripped, so "&Next >" matches "Next >". First throws when
        ' nothing matches, and WhenOpen records that as a failure.
        Return AllControls(form).OfType(Of Button)().First(Function(b) b.Visible AndAlso b.Text.Replace("&", "") = text)
    End Function

    ''' <summary>A wizard's page and buttons lie within the form, the page above the buttons, and its header shows the page's title and description.</summary>
    Private Shared Sub AssertLaidOut(ByVal dlg As Form)
        For Each wizard In AllControls(dlg).OfType(Of DevComponents.DotNetBar.Wizard)()
            ' The page's client area goes to screen coordinates and then to the dialog's, so the
            ' containment checks compare rectangles in one coordinate space.
            Dim page = dlg.RectangleToClient(wizard.SelectedPage.RectangleToScreen(wizard.SelectedPage.ClientRectangle))
            Assert.True(dlg.ClientRectangle.Contains(page), "page at " & page.ToString())
            ' The header's labels and the footer's buttons are the controls of the wizard's own bands.
            Dim bands = AllControls(wizard).Where(Function(c) c.Parent.Parent Is wizard).ToList()
            For Each button In bands.OfType(Of Button)().Where(Function(b) b.Visible)
                Dim bounds = dlg.RectangleToClient(button.RectangleToScreen(button.ClientRectangle))
                ' A visible button must lie fully inside the dialog and must not start above the
                ' page's bottom edge.
                Assert.True(dlg.ClientRectangle.Contains(bounds) AndAlso bounds.Top >= page.Bottom, button.Text & " at " & bounds.ToString() & " in " & dlg.ClientRectangle.ToString())
            Next
            ' The band labels must read exactly the page title, then the description, in that
            ' order; any extra label fails the check.
            Assert.Equal({wizard.SelectedPage.PageTitle, wizard.SelectedPage.PageDescription}, bands.OfType(Of Label)().Select(Function(l) l.Text))
        Next
    End Sub

    ''' <summary>The stand-in's rules, each as the Name=Value lines Rules.txt holds for it.</summary>
    Private Function Rules() As List(Of String)
        Dim file As String = Path.Combine(m_service.DataFolder, "Rules.txt")
        ' No Rules.txt yet means the service holds no rules.
        If Not IO.File.Exists(file) Then Return New List(Of String)
        ' Each chunk after a "[Rule]" marker becomes one string with its lines joined by spaces;
        ' for example, "[Rule]\nA=1\nB=2\n" gives "A=1 B=2". Assertions therefore compare whole
        ' rules, including key order.
        Return IO.File.ReadAllText(file).Split({"[Rule]"}, StringSplitOptions.RemoveEmptyEntries).Select(Function(r) String.Join(" ", r.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries))).ToList()
    End Function

    ''' <summary>The text and id of the rule selected in the console's list.</summary>
    Private Function SelectedRule() As String
        ' The list holds the library's CheckedListBoxItem, whose Value is the console's
        ' RuleListItem. The result reads like "Deny rule - Lock File #1". It throws when nothing
        ' is selected.
        Dim item = DirectCast(Find(Of ListBox)(m_console, "clbRulesList").SelectedItem, CheckedListBoxItem)
        Return item.ToString() & " #" & DirectCast(item.Value, SoxConsole.RuleListItem).m_id
    End Function

    <Fact>
    Public Sub AuditFolderMovesWatchesTheChosenDrivesThenAllWithTheAlertAndTheReport()
        ' Two runs. The button's wizard watches only the first listed drive; the link's wizard
        ' watches all drives and adds an alert and a report. The second rule's expected name
        ' carries a "Copy of" prefix.
        WhenOpen(Of AuditFolderWizardDlg)(
            Sub(dlg)
                Find(Of Button)(dlg, "bnSomeDrives").PerformClick()
                Find(Of CheckedListBox)(dlg, "clbItems").SetItemChecked(0, True)
                Click(dlg, "Next >")
                Click(dlg, "Finish")
            End Sub)
        Press("bnAuditFolderMoves")
        ' The expectation assumes the first item in clbItems is the first fixed drive that
        ' DriveInfo reports.
        Dim drive As String = DriveInfo.GetDrives().First(Function(d) d.DriveType = DriveType.Fixed).Name

        WhenOpen(Of AuditFolderWizardDlg)(
            Sub(dlg)
                Find(Of Button)(dlg, "bnAllDrives").PerformClick()
                Find(Of CheckBox)(dlg, "cbAlert").Checked = True
                Find(Of CheckBox)(dlg, "cbEmailReport").Checked = True
                ' With alert and report ticked, Finish must stay disabled until both address boxes
                ' are filled.
                Assert.False(ButtonOf(dlg, "Finish").Enabled, "Finish with blank addresses")
                Find(Of TextBox)(dlg, "tbSendAlertTo").Text = "secops@example.com"
                Find(Of TextBox)(dlg, "tbEmailReportTo").Text = "audit@example.com"
                Click(dlg, "Finish")
            End Sub)
        Press("llAuditFolderMoves")

        ' Fields both rules share, in the order the file writes them. The filename value is
        ' completed per rule: the drive followed by "*", or "*" alone.
        Const Common As String = "ResponseType=1 Operations=192 DriveType=3 IsFilteringAuditStorms=False IsApplyingToFiles=False IsApplyingToFolders=True Active=True RuleLocation=3 FilenameFilters=+"
        Assert.Equal({"NearlyUniqueId=1 AlertID=1 RuleName=Watch Folder Moves " & Common & drive & "* UserFilters=+*",
                      "NearlyUniqueId=2 AlertID=2 RuleName=Copy of Watch Folder Moves " & Common & "* UserFilters=+*"}, Rules())
        Assert.Equal("Auditing rule - Copy of Watch Folder Moves #2", SelectedRule())
        ' Only the second run asked for an alert, so the single alert must point at rule 2. Its
        ' summary query and the job's SQL are both filtered to alert id 2.
        Dim alert As EmailAlert = FileSureConfiguration.LoadAlerts().Single()
        Assert.Equal({"secops@example.com", FileSureConfiguration.ProductName & " Alert: Folder moved", "2"}, {alert.m_emailAddresses, alert.m_subject, CStr(alert.m_ruleID)})
        Assert.Contains("alertID = 2 and eventTime > OldestRecordAge", SummaryConfig.LoadSummaryList().Single(Function(s) s.m_summaryName = alert.m_summaryName).m_SQLQuery)
        Dim job As FileSureJob = New FileSureJobSet().GetJobs().Single()
        Assert.Equal({"MovedFoldersByUser.rdlc", "audit@example.com"}, {Path.GetFileName(job.m_reportPath), job.m_emailList.Single()})
        Assert.Contains("alertID = 2", job.m_sqlOverRide)
    End Sub

    <Fact>
    Public Sub AuditAccessToFilesWatchesTheRegisteredTypesInTheFolder()
        ' Registers one file type with two extensions in the test's own registry. The wizard's
        ' grid lists the type by its description, and the rule's filters should cover both
        ' extensions.
        Using type As RegistryKey = Registry.ClassesRoot.CreateSubKey("WizardTest.Ledger"), ext1 As RegistryKey = Registry.ClassesRoot.CreateSubKey(".wzl"), ext2 As RegistryKey = Registry.ClassesRoot.CreateSubKey(".wzk")
            type.SetValue("", "Wizard test ledger")
            ext1.SetValue("", "WizardTest.Ledger")
            ext2.SetValue("", "WizardTest.Ledger")
        End Using
        Try
            WhenOpen(Of AuditAccessFilesWizardDlg)(
                Sub(dlg)
                    Dim types = Find(Of UltraGrid)(dlg, "ugTypes")
                    ' Clearing the grid's selection must disable Next, which is checked before a
                    ' row is chosen.
                    types.Selected.Rows.Clear()
                    Assert.False(ButtonOf(dlg, "Next >").Enabled, "Next without a type")
                    types.Rows.First(Function(r) CStr(r.Cells("Description").Value) = "Wizard test ledger").Selected = True
                    Click(dlg, "Next >")
                    Find(Of Button)(dlg, "bnCertainFolder").PerformClick()
                    Find(Of Control)(dlg, "uteFolder").Text = "C:\Finance"
                    Click(dlg, "Next >")
                    Find(Of CheckBox)(dlg, "cbEmailReport").Checked = True
                    Find(Of TextBox)(dlg, "tbEmailReportTo").Text = "audit@example.com"
                    Click(dlg, "Finish")
                End Sub)
            Press("bnAuditFileAccess")
        Finally
            For Each name As String In {".wzl", ".wzk", "WizardTest.Ledger"}
                Registry.ClassesRoot.DeleteSubKeyTree(name, False)
            Next
        End Try

        Dim rule As String = Rules().Single()
        Assert.StartsWith("NearlyUniqueId=1 AlertID=1 RuleName=Watch File Accesses ResponseType=1 Operations=1023 DriveType=3 IsFilteringAuditStorms=False IsApplyingToFiles=True IsApplyingToFolders=False Active=True UserFilters=+* FilenameFilters=", rule)
        Assert.EndsWith(" RuleLocation=1", rule)
        ' Substring(16) skips "FilenameFilters=". The filters are sorted, so the check does not
        ' depend on which extension comes out first.
        Dim filters = rule.Split(" "c).Single(Function(p) p.StartsWith("FilenameFilters=")).Substring(16).Split("|"c).OrderBy(Function(f) f)
        Assert.Equal({"+C:\Finance\*.wzk", "+C:\Finance\*.wzl"}, filters)
        Assert.Equal("Auditing rule - Watch File Accesses #1", SelectedRule())
        Dim job As FileSureJob = New FileSureJobSet().GetJobs().Single()
        Assert.Equal({"TouchedFilesByUser.rdlc", "audit@example.com"}, {Path.GetFileName(job.m_reportPath), job.m_emailList.Single()})
    End Sub

    <Fact>
    Public Sub StopFileTheftDeniesReadingTheFolderToAllButTheTrustedUsers()
        WhenOpen(Of ProtectIPWizardDlg)(
            Sub(dlg)
                Find(Of TextBox)(dlg, "tbFolder").Text = "C:\Designs"
                ' The trusted users, separated by "; ", become exclusions after "+*" in the user
                ' filter, as the expected rule shows.
                Find(Of TextBox)(dlg, "tbTrustedUsers").Text = "CORP\ann; CORP\bob"
                Click(dlg, "Finish")
            End Sub)
        Press("llProtectIP")

        Assert.Equal({"NearlyUniqueId=1 AlertID=1 RuleName=Protect IP ResponseType=2 Operations=137 DriveType=31 IsFilteringAuditStorms=True IsApplyingToFiles=True IsApplyingToFolders=False Active=True RuleLocation=3 FilenameFilters=+C:\Designs\* UserFilters=+*|-CORP\ann|-CORP\bob"}, Rules())
        Assert.Equal("Deny rule - Protect IP #1", SelectedRule())
    End Sub

    <Fact>
    Public Sub RecordUserActivityAuditsTheUserPickedFromTheGroupMembership()
        WhenOpen(Of RecordAUsersActivityWizardDlg)(
            Sub(dlg)
                Dim users = Find(Of ComboBox)(dlg, "cbUser")
                ' Both known users are offered in name order, though the audit records list bob
                ' first.
                Assert.Equal({"alice", "bob"}, users.Items.Cast(Of String)())
                users.SelectedItem = "alice"
                Click(dlg, "Finish")
            End Sub)
        Press("bnWatchAUser")

        ' The chosen user appears in the rule as any domain followed by the user name.
        Assert.Equal({"NearlyUniqueId=1 AlertID=1 RuleName=Watch a Users Activity ResponseType=1 Operations=935 DriveType=31 IsFilteringAuditStorms=True IsApplyingToFiles=True IsApplyingToFolders=True Active=True RuleLocation=3 FilenameFilters=+* UserFilters=+*\alice"}, Rules())
        Assert.Equal("Auditing rule - Watch a Users Activity #1", SelectedRule())
    End Sub

    <Fact>
    Public Sub LockDownAFileDeniesChangesToIt()
        ' Nothing in the console calls RunLockFileWizard: it is called as the console would.
        WhenOpen(Of LockDownAFileWizardDlg)(
            Sub(dlg)
                Find(Of TextBox)(dlg, "tbFile").Text = "C:\Payroll\salaries.xls"
                Click(dlg, "Finish")
            End Sub)
        ' Runs the method through Run, so the wizard's handler is checked like the others.
        Run(Sub() GetType(SoxConsole).GetMethod("RunLockFileWizard", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(m_console, Nothing))

        Assert.Equal({"NearlyUniqueId=1 AlertID=1 RuleName=Lock File ResponseType=2 Operations=438 DriveType=31 IsFilteringAuditStorms=True IsApplyingToFiles=True IsApplyingToFolders=False Active=True RuleLocation=3 FilenameFilters=+C:\Payroll\salaries.xls UserFilters=+*"}, Rules())
        Assert.Equal("Deny rule - Lock File #1", SelectedRule())
    End Sub

    <Fact>
    Public Sub DataVaultMakesItsThreeRulesWhenDlpIsOnElseTheAccessExportFails()
        ' With DLP 1, the Data Vault link opens ProcessLockWizardDlg. The second half of the test
        ' sets DLP to 0 for the export path.
        Using key As RegistryKey = FileSureConfiguration.GetFileSureKey()
            key.SetValue("DLP", 1)
        End Using
        WhenOpen(Of ProcessLockWizardDlg)(
            Sub(dlg)
                Find(Of Control)(dlg, "uteFolderFrom").Text = "\\srv\vault"
                Click(dlg, "Next >")
                Find(Of CheckBox)(dlg, "uceExcel").Checked = True
                Find(Of CheckBox)(dlg, "uceWord").Checked = True
                Find(Of Control)(dlg, "uteAdditionalFilters").Text = "*\sap.exe"
                Click(dlg, "Next >")
                Dim users = Find(Of ListBox)(dlg, "lbUsers")
                Assert.Equal({"alice", "bob"}, users.Items.Cast(Of String)())
                ' Index 1 is bob, who is excluded from all three rules through "-*\bob" in the
                ' shared user filter.
                users.SetSelected(1, True)
                Click(dlg, "Finish")
            End Sub)
        Press("llLockFile")

        Const Common As String = "DriveType=8 IsFilteringAuditStorms=False IsApplyingToFiles=True IsApplyingToFolders=False Active=True RuleLocation=2 UserFilters=+*|-*\bob"
        ' Only part 2 carries program filters: the ticked Excel and Word executables plus the
        ' extra filter typed on the second page.
        Assert.Equal({"NearlyUniqueId=1 AlertID=1 FilenameFilters=+\\srv\vault\*|-*\AppData\* RuleName=\\srv\vault\* Pt 1 ResponseType=34 Operations=551 " & Common,
                      "NearlyUniqueId=2 AlertID=2 FilenameFilters=+\\srv\vault\* RuleName=\\srv\vault\* Pt 2 ResponseType=2 Operations=679 " & Common & " ProgramNameFilters=-*\excel.exe|-*\winword.exe|-*\sap.exe",
                      "NearlyUniqueId=3 AlertID=3 FilenameFilters=+\\srv\vault\* RuleName=\\srv\vault\* Pt 3 ResponseType=1 Operations=952 " & Common}, Rules())
        Assert.Equal("Vault rule - \\srv\vault\* Pt 1 #1", SelectedRule())

        ' With DLP 0 the same button exports to Access, which needs Jet: the console says the export failed.
        Using key As RegistryKey = FileSureConfiguration.GetFileSureKey()
            key.SetValue("DLP", 0)
        End Using
        Dim message As String = Nothing
        ' Two timers: one clicks Export in the export wizard, the other reads and dismisses the
        ' message box that follows. MessageText captures the text before OK closes the box.
        WhenOpen(Of ExportToMDBWizard)(Sub(dlg) Click(dlg, "Export"))
        WhenOpen(Of Form)(Sub(box)
                              message = MessageText(box)
                              Click(box, "OK")
                          End Sub, AddressOf IsMessageBox)
        Press("bnLockFile")
        Assert.StartsWith("Export failed.", message)
        ' The failed export leaves the three vault rules from the first half untouched.
        Assert.Equal(3, Rules().Count)
    End Sub

    <Fact>
    Public Sub BrowseInTheDataVaultWizardPutsThePickedFolderInItsBox()
        ' DLP 1 makes the link open the vault wizard, not the export.
        Using key As RegistryKey = FileSureConfiguration.GetFileSureKey()
            key.SetValue("DLP", 1)
        End Using
        ' Mono's folder tree starts at the desktop, whose first folder is the user's own.
        WhenOpen(Of Form)(
            Sub(dlg)
                Dim tree = AllControls(dlg).OfType(Of TreeView)().Single()
                ' Picks the child named "Personal" under the tree's first root node; Single fails
                ' if there is none, or more than one.
                tree.SelectedNode = tree.Nodes(0).Nodes.Cast(Of TreeNode)().Single(Function(n) n.Text = "Personal")
                Click(dlg, "OK")
            End Sub, Function(f) f.Text = "Browse For Folder")
        WhenOpen(Of ProcessLockWizardDlg)(
            Sub(dlg)
                Find(Of Button)(dlg, "bnBrowseForFolderFrom").PerformClick()
                ' The Browse dialog shows inside PerformClick's modal loop, where the other timer
                ' handles it; its path must then be in the folder box.
                Assert.Equal(Environment.GetFolderPath(Environment.SpecialFolder.Personal), Find(dlg, "uteFolderFrom").Text)
                Click(dlg, "Cancel")
            End Sub)
        Press("llLockFile")
    End Sub

    <Fact>
    Public Sub EmailAlertAsksForTheSmtpServerFirstThenSavesTheAlert()
        ' Saved first, so the alert dialog's summary combo has an entry at index 0. Its rule id 7
        ' should carry into the saved alert.
        Dim summary As New SummaryConfig With {.m_summaryName = "Budget reads", .m_SQLQuery = "select 1 count, fileName from AuditRecords", .m_ruleID = 7}
        summary.Save()
        ' With no SMTP server set, a message box comes first; Yes leads to the SMTP dialog, and
        ' then the alert dialog. Each timer waits for its own window, so the order they are
        ' registered in does not matter.
        WhenOpen(Of Form)(Sub(box) Click(box, "Yes"), AddressOf IsMessageBox)
        WhenOpen(Of FileSureCSharp.Generic_Dialogs.ConfigureSMTPDlg)(
            Sub(dlg)
                Find(Of TextBox)(dlg, "tbServer").Text = "127.0.0.1"
                Find(Of TextBox)(dlg, "tbFrom").Text = "filesure@example.com"
                Click(dlg, "OK")
            End Sub)
        WhenOpen(Of FileSureCSharp.Alert_dialogs.EmailAlertDlg)(
            Sub(dlg)
                Find(Of ComboBox)(dlg, "cbSummary").SelectedIndex = 0
                Find(Of TextBox)(dlg, "tbEmailTo").Text = "secops@example.com"
                Click(dlg, "OK")
            End Sub)
        Press("llSetupAnEmailAlert")

        ' The server typed in the SMTP dialog is persisted to the registry settings.
        Assert.Equal("127.0.0.1", FileSureConfiguration.GetStringValue("SMTPServer", ""))
        Dim alert As EmailAlert = FileSureConfiguration.LoadAlerts().Single()
        Assert.Equal({"Budget reads", "7", "secops@example.com"}, {alert.m_summaryName, CStr(alert.m_ruleID), alert.m_emailAddresses})
    End Sub

    <Fact>
    Public Sub CancelOnTheFirstPageOfAnyWizardCreatesNoRule()
        Using key As RegistryKey = FileSureConfiguration.GetFileSureKey()
            key.SetValue("DLP", 1)
        End Using
        ' Each button is paired with the wizard type it should open. WhenOpen(Of Form) filters on
        ' the exact type, so a different dialog is reported as never opened.
        For Each wizard In {Tuple.Create("bnAuditFolderMoves", GetType(AuditFolderWizardDlg)), Tuple.Create("bnAuditFileAccess", GetType(AuditAccessFilesWizardDlg)),
                            Tuple.Create("bnProtectIP", GetType(ProtectIPWizardDlg)), Tuple.Create("bnWatchAUser", GetType(RecordAUsersActivityWizardDlg)),
                            Tuple.Create("bnLockFile", GetType(ProcessLockWizardDlg))}
            WhenOpen(Of Form)(Sub(dlg)
                                  ' Layout is checked on each wizard's first page before Cancel.
                                  AssertLaidOut(dlg)
                                  Click(dlg, "Cancel")
                              End Sub, Function(f) f.GetType() Is wizard.Item2)
            Press(wizard.Item1)
        Next
        ' The lock-file wizard has no console control, so it is run by reflection here, as in the
        ' lock-file test.
        WhenOpen(Of LockDownAFileWizardDlg)(Sub(dlg) Click(dlg, "Cancel"))
        Run(Sub() GetType(SoxConsole).GetMethod("RunLockFileWizard", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(m_console, Nothing))
        Using key As RegistryKey = FileSureConfiguration.GetFileSureKey()
            key.SetValue("DLP", 0)
        End Using
        ' With DLP 0 the same button opens the export wizard, which is cancelled too.
        WhenOpen(Of ExportToMDBWizard)(Sub(dlg) Click(dlg, "Cancel"))
        Press("bnLockFile")

        ' Stop file theft needs the Defend edition: below it the console offers the upgrade instead.
        SoxCommon.gFileSureContext.m_iFileSureService.ProductType = 1
        WhenOpen(Of FileSureCSharp.Generic_Dialogs.MissingFeatureDlg)(Sub(dlg) dlg.Close())
        Press("bnProtectIP")

        ' After all the cancels there are still no rules, no selection in the list and no saved
        ' alerts.
        Assert.Empty(Rules())
        Assert.Null(Find(Of ListBox)(m_console, "clbRulesList").SelectedItem)
        Assert.Empty(FileSureConfiguration.LoadAlerts())
    End Sub
End Class
