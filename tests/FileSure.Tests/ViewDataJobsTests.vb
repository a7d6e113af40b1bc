Imports System.IO
Imports System.Reflection
Imports FileSure
Imports FileSureCommon
Imports Microsoft.Win32

''' <summary>
''' The console's (006) view data, report and research jobs, started behind the licence gate from
''' SoxConsole's buttons and menu items, on the stand-in's records of this machine and WS-02.
''' </summary>
Public Class ViewDataJobsTests
    Implements IDisposable

    ''' <summary>
    ''' The one workstation in the records besides this machine; it is also set as SlaveMachines,
    ''' which is why the status tab expects one managed machine.
    ''' </summary>
    Private Const Remote As String = "WS-02"
    ''' <summary>The settings 004 JobProcessing is given when a test runs it.</summary>
    Private Shared ReadOnly JobSettings() As String = {"DataPath", "SlaveMachines", "ReportsPath"}
    ''' <summary>
    ''' The values of each settings key, keyed by the key's full name, taken in the constructor and
    ''' written back in Dispose.
    ''' </summary>
    Private ReadOnly m_saved As New Dictionary(Of String, Dictionary(Of String, Object))
    Private ReadOnly m_consoleSettings As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "FileSureConsole.cfg")
    ''' <summary>
    ''' Stays Nothing when the console's settings file did not exist before the test, and Dispose
    ''' then deletes whatever file the test left.
    ''' </summary>
    Private ReadOnly m_savedConsoleSettings() As Byte
    Private ReadOnly m_service As ServiceStandIn
    Private ReadOnly m_console As SoxConsole

    ''' <summary>
    ''' The shared constructor runs once, before the first test of the class, so the variable is in
    ''' place before these tests open the registry.
    ''' </summary>
    Shared Sub New()
        ' The product's settings go to a registry store of these tests' own, unless an earlier test
        ' of the process opened the registry already (the values touched are put back anyway).
        Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", Path.Combine(ServiceStandIn.NewTempFolder(), "registry"))
    End Sub

    Public Sub New()
        ' s_failure is shared by every instance; clearing it here keeps a dialog failure from an
        ' earlier test from failing this one.
        s_failure = Nothing
        ' A quit message left by a test that ended the application would end the first dialog's loop.
        Application.DoEvents()
        ' The settings the product keeps (its keys and the data view's file) are put back after each test.
        For Each key As RegistryKey In SettingsKeys()
            ' Each handle SettingsKeys returns is disposed once it is read, and Dispose asks
            ' SettingsKeys for fresh handles.
            Using key
                ' The snapshot holds every value name with its value, so Dispose can delete the
                ' names a test added and restore the ones it changed.
                m_saved(key.Name) = key.GetValueNames().ToDictionary(Function(n) n, Function(n) key.GetValue(n))
            End Using
        Next
        ' The file is kept as raw bytes, so it can be put back exactly as it was.
        If File.Exists(m_consoleSettings) Then m_savedConsoleSettings = File.ReadAllBytes(m_consoleSettings)
        ' An installed product's data folder, with the service's log folder.
        FileSureConfiguration.SetStringValue("DataPath", ServiceStandIn.NewTempFolder())
        Directory.CreateDirectory(FileSureConfiguration.GetLogPath())
        ' A single name, matching the Remote machine of the records below.
        FileSureConfiguration.SetStringValue("SlaveMachines", Remote)

        ' The service's own folder, separate from DataPath; the text files written into it are the
        ' data the tests expect the service to serve.
        Dim folder As String = ServiceStandIn.NewTempFolder()
        Dim host As String = Environment.MachineName
        ' Record times are Unix seconds counted back from now, so "the last minute" holds whenever
        ' the test runs; for example, now - 4 * 86400 lies 345600 seconds, four days, back.
        Dim now As Long = DateTimeOffset.UtcNow.ToUnixTimeSeconds()
        ' Two rules, each in its own [Rule] section and joined with LF; their AlertIDs 7 and 8 are
        ' the alertID values of bob's removable-drive write and carol's rename in the records.
        File.WriteAllText(Path.Combine(folder, "Rules.txt"), String.Join(vbLf,
            "[Rule]", "RuleName=Block USB copies", "Active=True", "NearlyUniqueId=1", "ResponseType=2", "AlertID=7", "DriveType=4", "FilenameFilters=+*.xls",
            "[Rule]", "RuleName=Misdirect notes", "Active=True", "NearlyUniqueId=2", "ResponseType=16", "AlertID=8", "RedirectTo=C:\decoy"))
        ' The records of the last minute on both machines (bob's second write on a removable drive,
        ' matched by the deny rule; carol's rename by the misdirect rule) and one of four days ago.
        Dim lines As Func(Of Object()(), String()) = Function(rows) rows.Select(Function(r) String.Join(vbTab, r)).ToArray()
        ' The records are tab-separated under a header row. Four lie within the last minute
        ' (alice's read and carol's rename here, bob's two writes on Remote) and one lies four
        ' days back, so any range of a day or less finds four of them.
        File.WriteAllLines(Path.Combine(folder, "AuditRecords.txt"), lines({
            New Object() {"eventTime", "machineName", "userName", "fileName", "renameTo", "operationName", "majorFunction", "readAccess", "writeAccess", "exeName", "driveType", "alertID"},
            New Object() {now - 40, host, "alice", "/docs/plan.doc", "", "Read", 0, 1, 0, "winword.exe", 3, 0},
            New Object() {now - 30, Remote, "bob", "/docs/budget.xls", "", "Write", 0, 0, 1, "excel.exe", 3, 0},
            New Object() {now - 20, Remote, "bob", "/media/stick/budget.xls", "", "Write", 0, 0, 1, "excel.exe", 2, 7},
            New Object() {now - 10, host, "carol", "/docs/notes.txt", "/docs/old/notes.txt", "Rename", 6, 0, 0, "notepad.exe", 3, 8},
            New Object() {now - 4 * 86400, host, "alice", "/docs/old.doc", "", "Read", 0, 1, 0, "winword.exe", 3, 0}}))
        ' One system event on this machine and one event-log entry on Remote, both 50 seconds old;
        ' the first test expects exactly one row of each.
        File.WriteAllLines(Path.Combine(folder, "SystemEvents.txt"), lines({New Object() {"Machine", "eventTime", "category", "eventText"}, New Object() {host, now - 50, 1, "Backup failed"}}))
        ' Same layout as the system events, with an event type, a source and an event ID added.
        File.WriteAllLines(Path.Combine(folder, "EventLog.txt"), lines({New Object() {"Machine", "eventTime", "eventType", "source", "eventID", "eventText"},
                                                                       New Object() {Remote, now - 50, 2, "Disk", 15, "Disk nearly full"}}))
        ' The service is started only after all its files are written; the constructor returns
        ' once the service says it is listening.
        m_service = New ServiceStandIn(folder)

        ' As SoxConsole_Load leaves it after the licence gate: connected, and the service published.
        Dim service = Connect()
        ' The form is never shown, so SoxConsole_Load and its licence gate never run; the next two
        ' lines set the state that load would leave.
        m_console = New SoxConsole()
        ' The service link is set into the console's private field through reflection, and Field
        ' also finds a WithEvents backing field.
        Field(m_console, "iFileSureService").SetValue(m_console, service)
        ' The link is also published in the shared context, where the dialogs opened from the
        ' console look for it.
        SoxCommon.gFileSureContext.m_iFileSureService = service
    End Sub

    ''' <summary>
    ''' Teardown runs in order: the console first, then the service process, then a new shared
    ''' context, so the next test does not inherit this test's service link.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        m_console.Dispose()
        m_service.Dispose()
        SoxCommon.gFileSureContext = New SoxCommon.FileSureContext()
        For Each key As RegistryKey In SettingsKeys()
            Using key
                Dim saved = m_saved(key.Name)
                ' Values that did not exist at the start of the test are deleted.
                For Each name As String In key.GetValueNames().Where(Function(n) Not saved.ContainsKey(n))
                    key.DeleteValue(name)
                Next
                ' Every value from the snapshot is written back, which undoes the DataPath,
                ' SlaveMachines and ReportsPath a test set.
                For Each value In saved
                    key.SetValue(value.Key, value.Value)
                Next
            End Using
        Next
        ' The console's settings file is put back as it was, or deleted if it did not exist.
        If m_savedConsoleSettings Is Nothing Then File.Delete(m_consoleSettings) Else File.WriteAllBytes(m_consoleSettings, m_savedConsoleSettings)
    End Sub

#Region "Helpers"

    ''' <summary>The product's settings: HKEY_LOCAL_MACHINE's and HKEY_CURRENT_USER's SOFTWARE\FileSure.</summary>
    Private Shared Function SettingsKeys() As RegistryKey()
        ' CreateSubKey opens the HKCU key, or creates it if it is missing, so both entries always
        ' hold a key; the caller owns and disposes both handles.
        Return {FileSureConfiguration.GetFileSureKey(), Registry.CurrentUser.CreateSubKey(FileSureConfiguration.ProductKeyName())}
    End Function

    ''' <summary>
    ''' The first exception thrown inside a WhenOpen action; later ones are dropped, and each
    ''' constructor resets it.
    ''' </summary>
    Private Shared s_failure As Exception

    ''' <summary>Throws what went wrong in the forms the timers of WhenOpen acted on.</summary>
    Private Shared Sub CheckActions()
        ' The failure is rethrown on the test thread after the dialog's loop has ended, with the
        ' original kept as the inner exception for its stack trace.
        If s_failure IsNot Nothing Then Throw New Exception("In a dialog: " & s_failure.ToString(), s_failure)
    End Sub

    ''' <summary>
    ''' Base types are searched one by one, because GetField on a derived type does not return
    ''' private fields declared by its bases.
    ''' </summary>
    Private Shared Function Field(ByVal obj As Object, ByVal name As String) As FieldInfo
        Dim type As Type = obj.GetType()
        While type IsNot Nothing
            ' A WithEvents field is kept in "_" & its name.
            Dim f As FieldInfo = If(type.GetField(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance),
                                    type.GetField("_" & name, BindingFlags.NonPublic Or BindingFlags.Instance))
            ' The first match wins, starting from the most derived type.
            If f IsNot Nothing Then Return f
            ' The loop ends after System.Object, whose BaseType is Nothing.
            type = type.BaseType
        End While
        ' The exception names the runtime type of the object, not the type where the search ended.
        Throw New MissingFieldException(obj.GetType().Name, name)
    End Function

    ''' <summary>A control of the form (or component, such as a menu item) by its field or control name.</summary>
    Private Shared Function Ctl(Of T)(ByVal form As Control, ByVal name As String) As T
        ' The control tree is searched first, nested containers included, because Controls.Find
        ' with True searches all children.
        Dim found() As Control = form.Controls.Find(name, True)
        If found.Length > 0 AndAlso TypeOf found(0) Is T Then Return DirectCast(CObj(found(0)), T)
        ' A control found under that name but of another type is an error here; the lookup does
        ' not fall back to the field.
        If found.Length > 0 Then Throw New InvalidCastException(name & " is a " & found(0).GetType().FullName)
        ' When no control has that name (a menu item or other component, for example), the form's
        ' field of that name is read instead.
        Return DirectCast(Field(form, name).GetValue(form), T)
    End Function

    ''' <summary>Raises the Click of a button or menu item, through its own OnClick as a click of the user does.</summary>
    Private Shared Sub Click(ByVal form As Control, ByVal name As String)
        ' Object is used so that buttons, menu items and other components are all accepted without
        ' knowing their type.
        Dim target As Object = Ctl(Of Object)(form, name)
        ' The method is looked up by its EventArgs signature on the runtime type, so the protected
        ' OnClick it inherits is found and invoked with EventArgs.Empty.
        target.GetType().GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {GetType(EventArgs)}, Nothing).Invoke(target, {EventArgs.Empty})
    End Sub

    Private Shared Sub CallPrivate(ByVal obj As Object, ByVal name As String, ParamArray args() As Object)
        ' Only the runtime type's own private methods are found here, not private methods of a
        ' base type, and the caller passes the handler's sender and arguments.
        obj.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(obj, args)
    End Sub

    ''' <summary>
    ''' When a visible form of type T opens, hands it to act (from a timer on this thread, so inside
    ''' the modal loop that shows it) and then closes it; gives up after 30 s.
    ''' </summary>
    Private Shared Sub WhenOpen(Of T As Form)(ByVal act As Action(Of T), Optional ByVal filter As Func(Of T, Boolean) = Nothing)
        ' A WinForms timer raises Tick on this thread, inside whatever modal loop is running, so
        ' WhenOpen must be called before the call that shows the dialog.
        Dim timer As New Timer With {.Interval = 100}
        ' The 30-second limit counts from registration, not from when the dialog opens.
        Dim giveUp As Date = Date.Now.AddSeconds(30)
        AddHandler timer.Tick,
            Sub()
                ' Only visible forms count, and the filter picks among several open forms of T;
                ' with T As Form every window matches, so AnswerSaveAs filters by title.
                Dim form As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible AndAlso (filter Is Nothing OrElse filter(f)))
                ' Until a form appears, each tick returns and the timer polls again 100 ms later.
                If form Is Nothing AndAlso Date.Now < giveUp Then Return
                ' The timer is disposed on the first match, so the action runs only once; the
                ' WhenOpen calls inside it start timers of their own.
                timer.Dispose()
                ' After a timeout nothing is acted on and no failure is recorded, so the test then
                ' fails on its own asserts.
                If form Is Nothing Then Return
                Try
                    ' The action may open further dialogs modally, and this Tick waits inside it
                    ' until they close.
                    act(form)
                Catch ex As Exception
                    ' Kept for the test (thrown on the UI thread it would open Mono's exception dialog).
                    If s_failure Is Nothing Then s_failure = ex
                Finally
                    ' The form is closed even when the action threw; closing it ends its modal
                    ' loop, so the Click that opened it returns to the test.
                    form.Close()
                End Try
            End Sub
        timer.Start()
    End Sub

    ''' <summary>Answers the next save-file dialog with the path and, when given, the file type of its filter.</summary>
    Private Shared Sub AnswerSaveAs(ByVal path As String, Optional ByVal filterIndex As Integer = 1)
        ' Form is used as the type because the save dialog's form type is matched only by its
        ' title.
        WhenOpen(Of Form)(
            Sub(f)
                ' The DropDownList combo box holds the file types; filterIndex counts from 1, so 1
                ' selects item 0.
                AllControls(f).OfType(Of ComboBox)().First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDownList).SelectedIndex = filterIndex - 1
                ' The DropDown combo box takes the file name, and the "Save" button is pressed.
                FillFileDialog(f, path, "Save")
            End Sub, Function(f) f.Text = "Save As")
    End Sub

    ''' <summary>The texts a grid stand-in shows in a column, row by row.</summary>
    Private Shared Function Column(ByVal grid As Control, ByVal name As String) As String()
        ' The rows are in the first DataGridView among the grid control's direct children.
        Dim view As DataGridView = grid.Controls.OfType(Of DataGridView)().First()
        ' FormattedValue gives the text the cell shows; CStr turns a missing value into Nothing.
        Return view.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(name).FormattedValue)).ToArray()
    End Function

    ''' <summary>Runs 004 JobProcessing on the job file, with the product's data folder and workstations in a registry store of its own.</summary>
    Private Shared Function RunJobProcessing(ByVal jobFile As String) As String
        ' JobProcessing gets a registry of its own, so it sees only the settings written below and
        ' not the test process's store.
        Dim registry As String = Path.Combine(ServiceStandIn.NewTempFolder(), "registry")
        ' The key's folder follows the store's layout, LocalMachine\software\filesure, and its
        ' values go into values.xml.
        Dim key As String = Directory.CreateDirectory(Path.Combine(registry, "LocalMachine", "software", "filesure")).FullName
        ' Only the names in JobSettings with a non-empty value are written, each as a string
        ' value; ReportsPath is left out unless a test set it.
        File.WriteAllText(Path.Combine(key, "values.xml"), New XElement("values", JobSettings.Where(Function(name) FileSureConfiguration.GetStringValue(name, "") <> "").Select(
            Function(name) New XElement("value", New XAttribute("name", name), New XAttribute("type", "string"), FileSureConfiguration.GetStringValue(name, "")))).ToString())
        ' Only the job file's name is passed, not its folder.
        Dim info As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "JobProcessing.exe") & """ """ & Path.GetFileName(jobFile) & """")
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        info.EnvironmentVariables("MONO_REGISTRY_PATH") = registry
        Using process As Process = Process.Start(info)
            ' The output is read to the end before the wait, so a full pipe cannot block the wait.
            Dim output As String = process.StandardOutput.ReadToEnd()
            ' The process gets 60 seconds; the output returned is used as the failure message.
            Assert.True(process.WaitForExit(60000))
            Return output
        End Using
    End Function

#End Region

    <Fact>
    Public Sub ViewRecordedDataPagesTheFilteredRecordsOfBothMachinesAndExportsThem()
        Dim folder As String = ServiceStandIn.NewTempFolder()
        Dim files As New List(Of String)
        Dim eventRows As Integer = -1, eventLogRows As Integer = -1
        Dim record As String = Nothing
        ' Registered before the click at the end, because the view opens modally and blocks that
        ' click.
        WhenOpen(Of MachineViewExport)(
            Sub(view)
                For Each box As String In {"ucbOpen", "ucbRead", "ucbWrite", "ucbRename", "ucbDelete", "ucbSetSecurity", "ucbShowCreations", "ucbShowOpens",
                                           "ucbShowFiles", "ucbShowFolders", "ucbShowSuccessful", "ucbShowDenied",
                                           "ucbFixedDrives", "ucbRemovableDrives", "ucbCDDVDDrives", "ucbNetworkDrives", "cbAllComputers"}
                    ' Each box is set through late binding, since the boxes are not all of one
                    ' control type.
                    Ctl(Of Object)(view, box).Checked = True
                Next
                Ctl(Of RadioButton)(view, "rbPrevious").Checked = True
                Ctl(Of ComboBox)(view, "comboPrevious").SelectedIndex = 0
                ' Reads and what is on removable drives are left out, and the grid is read a record a page.
                For Each box As String In {"ucbOpen", "ucbRead", "ucbRemovableDrives"}
                    ' Of the four recent records, alice's read and bob's removable-drive write are
                    ' left out, which leaves bob's /docs/budget.xls and carol's /docs/notes.txt.
                    Ctl(Of Object)(view, box).Checked = False
                Next
                Ctl(Of Object)(view, "umePageSize").Value = 1
                ' DoEvents lets the grid take in the rows Apply bound before they are read.
                Click(view, "bnApply")
                Application.DoEvents()
                Dim grid = Ctl(Of Control)(view, "uAuditGrid")
                files.AddRange(Column(grid, "Filename"))
                ' Each data file holds one row, so each source is expected to hold exactly one.
                eventRows = Ctl(Of Infragistics.Win.UltraWinDataSource.UltraDataSource)(view, "udsEvents").Rows.Count
                eventLogRows = Ctl(Of Infragistics.Win.UltraWinDataSource.UltraDataSource)(view, "udsEventLogData").Rows.Count

                ' Registered before the double-click that opens the record dialog; it joins the
                ' second column of every item with "|".
                WhenOpen(Of FileSureCSharp.Generic_Dialogs.FileAuditRecordDlg)(
                    Sub(dlg) record = String.Join("|", AllControls(dlg).OfType(Of ListView)().First().Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(1).Text)))
                Dim gridView As DataGridView = grid.Controls.OfType(Of DataGridView)().First()
                ' Cell column 1, row 1 is in the second row, which the assert below expects to be
                ' carol's rename.
                GetType(DataGridView).GetMethod("OnCellDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(gridView, {New DataGridViewCellEventArgs(1, 1)})

                ' Filter indexes 1 to 4 give the four files export1.csv, export2.xml, export3.htm
                ' and export4.xls asserted below.
                For Each type As Integer In {1, 2, 3, 4}
                    AnswerSaveAs(Path.Combine(folder, "export" & type), type)
                    Click(view, "bnExport")
                Next
            End Sub)
        ' The view opens modally, so this call returns only after WhenOpen's action has run and
        ' closed it.
        Click(m_console, "bnViewExport")
        CheckActions()

        Assert.Equal({"/docs/budget.xls", "/docs/notes.txt"}, files.ToArray())
        Assert.Equal(1, eventRows)
        Assert.Equal(1, eventLogRows)
        ' Skip(1) drops the first item's value; the next five are machine, user, file, renamed-to
        ' name and operation.
        Assert.Equal({Environment.MachineName, "carol", "/docs/notes.txt", "/docs/old/notes.txt", "Rename"}, record.Split("|"c).Skip(1).Take(5).ToArray())
        Assert.Equal({"export1.csv", "export2.xml", "export3.htm", "export4.xls"}, Directory.GetFiles(folder).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f).ToArray())
        For Each export As String In Directory.GetFiles(folder, "export*.*[lv]")
            Dim text As String = File.ReadAllText(export)
            ' Every export holds the two filtered files, and leaves out both the read and the
            ' removable-drive path.
            Assert.True(text.Contains("/docs/budget.xls") AndAlso text.Contains("/docs/notes.txt") AndAlso Not text.Contains("/docs/plan.doc") AndAlso Not text.Contains("/media/stick"), export)
        Next
        Using excel As New OfficeOpenXml.ExcelPackage(New FileInfo(Path.Combine(folder, "export4.xls")))
            Dim sheet = excel.Workbook.Worksheets(1)
            ' Three rows: the header and the two records.
            Assert.Equal(3, sheet.Dimension.End.Row)
            ' The fileName column is found by its header, so the column order is not fixed by the
            ' test.
            Dim fileColumn As Integer = Enumerable.Range(1, sheet.Dimension.End.Column).First(Function(c) CStr(sheet.Cells(1, c).Value) = "fileName")
            Assert.Equal({"/docs/budget.xls", "/docs/notes.txt"}, {sheet.Cells(2, fileColumn).Value, sheet.Cells(3, fileColumn).Value})
        End Using
    End Sub

    <Fact>
    Public Sub ViewDataAllowedAndDeniedTicksKeepTheRecordsNoRuleAndARuleCaught()
        Dim allowed As String() = Nothing, denied As String() = Nothing
        WhenOpen(Of MachineViewExport)(
            Sub(view)
                Ctl(Of Object)(view, "cbAllComputers").Checked = True
                Ctl(Of RadioButton)(view, "rbPrevious").Checked = True
                ' With denied unticked, only the records no rule caught (alertID 0) should show:
                ' alice's plan.doc and bob's /docs/budget.xls.
                Ctl(Of Object)(view, "ucbShowDenied").Checked = False
                Click(view, "bnApply")
                Application.DoEvents()
                allowed = Column(Ctl(Of Control)(view, "uAuditGrid"), "Filename")
                Ctl(Of Object)(view, "ucbShowDenied").Checked = True
                ' The reverse case: bob's removable write (alert 7) and carol's rename (alert 8),
                ' so a misdirect rule counts as denied here too.
                Ctl(Of Object)(view, "ucbShowSuccessful").Checked = False
                Click(view, "bnApply")
                Application.DoEvents()
                denied = Column(Ctl(Of Control)(view, "uAuditGrid"), "Filename")
            End Sub)
        Click(m_console, "bnViewExport")
        CheckActions()

        ' Both lists are sorted, so the asserts do not depend on the order of the grid's rows.
        Assert.Equal({"/docs/budget.xls", "/docs/plan.doc"}, allowed.OrderBy(Function(f) f).ToArray())
        Assert.Equal({"/docs/notes.txt", "/media/stick/budget.xls"}, denied.OrderBy(Function(f) f).ToArray())
    End Sub

    <Fact>
    Public Sub ViewDataReopenedAppliesThePreviousNumberItShows()
        Dim shown As String = Nothing, files As String() = Nothing
        WhenOpen(Of MachineViewExport)(
            Sub(view)
                Ctl(Of RadioButton)(view, "rbPrevious").Checked = True
                ' These values are set but never applied; the second opening should show them
                ' again.
                Ctl(Of Object)(view, "tbPreviousNo").Value = 3
                Ctl(Of ComboBox)(view, "comboPrevious").SelectedIndex = 1
            End Sub)
        Click(m_console, "bnViewExport")
        ' Registered only after the first Click returns, when the first view has closed.
        WhenOpen(Of MachineViewExport)(
            Sub(view)
                ' Read before Apply, so it shows what the view restored when it opened.
                shown = Ctl(Of Control)(view, "tbPreviousNo").Text
                Click(view, "bnApply")
                Application.DoEvents()
                files = Column(Ctl(Of Control)(view, "uAuditGrid"), "Filename")
            End Sub)
        Click(m_console, "bnViewExport")
        CheckActions()

        ' This machine's records, but the one of four days ago.
        Assert.Equal("3", shown)
        ' Oldest first here: plan.doc is 40 seconds old and notes.txt 10.
        Assert.Equal({"/docs/plan.doc", "/docs/notes.txt"}, files)
    End Sub

    <Fact>
    Public Sub DebugViewReachesTheService()
        ' SoxConsole opens it for Ctrl+Alt on View data (RunSliceDiceDlg), which Xvfb can't hold down.
        Dim data As String = m_service.DataFolder
        ' The file is re-read on each call, since each button is expected to rewrite Settings.txt.
        Dim settings As Func(Of String) = Function() File.ReadAllText(Path.Combine(data, "Settings.txt"))
        ' Shown modeless, so the test reads and clicks its controls directly without WhenOpen.
        Using dlg As New DebugDlg(Field(m_console, "iFileSureService").GetValue(m_console))
            dlg.Show()
            ' 5 is the number of records in AuditRecords.txt.
            Assert.Equal("5", Ctl(Of Control)(dlg, "AuditingRecordCount").Text)
            For Each button As String In {"StopProcessing", "StopFiltering"}
                Click(dlg, button)
            Next
            Assert.Contains("Processing=False", settings())
            Assert.Contains("Filtering=False", settings())
            Click(dlg, "StartFiltering")
            Assert.Contains("Filtering=True", settings())

            ' Saved requests come back after new records arrived.
            Click(dlg, "SaveRequests")
            ' A line with only time, machine and user fields raises the count from 5 to 6.
            File.AppendAllText(Path.Combine(data, "AuditRecords.txt"), DateTimeOffset.UtcNow.ToUnixTimeSeconds() & vbTab & "PC9" & vbTab & "dave" & vbLf)
            Click(dlg, "GetStats")
            Assert.Equal("6", Ctl(Of Control)(dlg, "AuditingRecordCount").Text)
            Click(dlg, "LoadRequests")
            Click(dlg, "GetStats")
            Assert.Equal("5", Ctl(Of Control)(dlg, "AuditingRecordCount").Text)

            Click(dlg, "DumpMembership")
            ' The three users of the records, in alphabetical order.
            Assert.Equal({"Group membership", "UserName:alice", "UserName:bob", "UserName:carol"}, File.ReadAllLines(Path.Combine(data, "groups.txt")))
        End Using
    End Sub

    <Fact>
    Public Sub StatusTabCountsTheAlertsMachinesJobsAndTodaysEvents()
        ' The enabled alert lists two machines, so monitored machines is 2 and active alerts is 1.
        Dim alert As New EmailAlert With {.m_machines = Environment.MachineName & ";" & Remote, .m_summaryName = "USB"}
        alert.Save(FileSureConfiguration.GenerateAlertFileName())
        ' A disabled second alert, which raises the total alert count to 2 and leaves the active
        ' count at 1.
        alert = New EmailAlert With {.m_machines = "PC9", .m_bEnabled = False}
        alert.Save(FileSureConfiguration.GenerateAlertFileName())
        ' The enabled job's two recipients give the expected recipient count of 2; the disabled
        ' job's single recipient is not counted.
        Dim job As New FileSureJob With {.m_jobName = "Weekly", .m_emailList = New List(Of String) From {"a@example.com", "B@example.com"}}
        job.Save(FileSureConfiguration.GenerateJobFileName())
        job = New FileSureJob With {.m_jobName = "Daily", .m_bEnabled = False, .m_emailList = New List(Of String) From {"c@example.com"}}
        ' Saved under a name of its own in the jobs folder; it still counts toward the total of 2.
        job.Save(Path.Combine(FileSureJobSet.JobsFolder, "Daily.job"))

        Dim tasks = Ctl(Of Infragistics.Win.UltraWinTabControl.UltraTabControl)(m_console, "utbTasks")
        ' Tabs(2) is the third tab.
        tasks.SelectedTab = tasks.Tabs(2)
        Dim counts = {"ulbTotalAlerts", "ulbActiveAlerts", "ulbMonitoredMachines", "ulbManagedMachines", "ulbTotalScheduledReports",
                      "ulbActiveScheduledReports", "ulbScheduledReportsRecipients", "ulbEventsToday", "ulbDeniedEventsToday", "ulbSpoofedEventsToday"}
        ' The enabled alert watches two machines; WS-02 is managed; the old record is not today's.
        Assert.Equal({"2", "1", "2", "1", "2", "1", "2", "4", "1", "1"}, counts.Select(Function(c) Ctl(Of Control)(m_console, c).Text).ToArray())
    End Sub

    <Fact>
    Public Sub RunAReportShowsTheRecordsInRangeAndSchedulesAJobThatJobProcessingRuns()
        Dim output As String = ServiceStandIn.NewTempFolder()
        Dim remoteOnly As New List(Of String)
        Dim shown As New List(Of String)
        Dim caption As String = Nothing
        WhenOpen(Of FileSureCSharp.Report_dialogs.RunReportDlg)(
            Sub(dlg)
                Dim reports = Ctl(Of ComboBox)(dlg, "comboReports")
                ' Items are matched by ToString, since the combo box holds objects.
                reports.SelectedItem = reports.Items.Cast(Of Object)().First(Function(r) r.ToString() = "Files touched by user")
                Dim range = Ctl(Of ComboBox)(dlg, "comboQuickRange")
                range.SelectedItem = range.Items.Cast(Of Object)().First(Function(r) r.ToString() = "Previous day")
                Dim viewer = Ctl(Of Microsoft.Reporting.WinForms.ReportViewer)(dlg, "rvTabular")
                ' A function is kept rather than a list, so each call reads the grid as the latest
                ' run left it.
                Dim rows As Func(Of IEnumerable(Of String)) = Function() viewer.Grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("userName").Value) & " " & CStr(r.Cells("fileName").Value)).ToList()
                ' First WS-02 alone, then all computers over the same range.
                Dim machines = Ctl(Of CheckedListBox)(dlg, "cllbMachines")
                For i As Integer = 0 To machines.Items.Count - 1
                    ' Only the Remote item is ticked; every other machine is unticked.
                    machines.SetItemChecked(i, CStr(machines.Items(i)) = Remote)
                Next
                Ctl(Of RadioButton)(dlg, "rbSelectedComputers").Checked = True
                Click(dlg, "bnRunReport")
                ' Only bob's two writes are on Remote.
                remoteOnly.AddRange(rows())
                Ctl(Of RadioButton)(dlg, "rbAllComputers").Checked = True
                Click(dlg, "bnRunReport")
                ' Read after the all-computers run, so the caption belongs to the report that is
                ' shown.
                caption = viewer.LocalReport.DisplayName
                shown.AddRange(rows())

                ' Schedule Recurring Reports: the job as run, to a folder, as CSV, on today's weekday.
                WhenOpen(Of FileSureCSharp.Report_dialogs.EditJobDlg)(
                    Sub(edit)
                        Ctl(Of Control)(edit, "uteJobName").Text = "Daily files"
                        Ctl(Of Control)(edit, "tbSaveToFolder").Text = output
                        Ctl(Of RadioButton)(edit, "rbCSV").Checked = True
                        ' The box name is "cb" followed by the weekday's enum name, for example
                        ' cbMonday.
                        Ctl(Of CheckBox)(edit, "cb" & Date.Today.DayOfWeek.ToString()).Checked = True
                        Ctl(Of Button)(edit, "bnOK").PerformClick()
                    End Sub)
                ' EditJobDlg opens from inside the report dialog; its WhenOpen was registered
                ' above.
                Click(dlg, "ubnRecurringReport")
            End Sub)
        Click(m_console, "bnReports")
        CheckActions()

        Assert.Equal("TouchedFilesByUser", caption)
        Assert.Equal({"bob /docs/budget.xls", "bob /media/stick/budget.xls"}, remoteOnly.ToArray())
        Assert.Equal({"alice /docs/plan.doc", "bob /docs/budget.xls", "bob /media/stick/budget.xls", "carol /docs/notes.txt"}, shown.ToArray())
        ' Single makes sure the dialog saved exactly one job.
        Dim job As String = Directory.GetFiles(FileSureJobSet.JobsFolder, "*.job").Single()
        Dim printed As String = RunJobProcessing(job)
        Dim report As String = Directory.GetFiles(output).Single()
        Assert.True(report.EndsWith(".csv"), printed)
        Dim lines() As String = File.ReadAllLines(report)
        ' Five lines: a header and the four records of the previous day, ordered alice, bob's
        ' /docs write, bob's /media/stick write, carol; so lines(3) is bob's removable write on
        ' Remote.
        Assert.Equal(5, lines.Length)
        Assert.Contains(Remote, lines(3))
        Assert.Contains("/media/stick/budget.xls", lines(3))
    End Sub

    <Fact>
    Public Sub ScheduledReportsAddsEditsAndDeletesTheJobsThatFileSureJobSetReads()
        ' An existing job whose report path and output folder must survive the edit.
        Dim weekly As New FileSureJob With {.m_jobName = "Weekly", .m_reportPath = "TouchedFilesByUser.rdlc", .m_outputFolder = "/srv/reports"}
        weekly.Save(FileSureConfiguration.GenerateJobFileName())
        Dim listed As New List(Of String)
        ' Each call registers a WhenOpen for the next EditJobDlg, so it must come before the click
        ' that opens it.
        Dim editJob As Action(Of String, Boolean) =
            Sub(name, enabled) WhenOpen(Of FileSureCSharp.Report_dialogs.EditJobDlg)(
                Sub(edit)
                    Ctl(Of Control)(edit, "uteJobName").Text = name
                    Ctl(Of CheckBox)(edit, "cbEnabled").Checked = enabled
                    ' The folder is filled only when empty, so editing Weekly keeps /srv/reports,
                    ' which is asserted at the end.
                    If Ctl(Of Control)(edit, "tbSaveToFolder").Text = "" Then Ctl(Of Control)(edit, "tbSaveToFolder").Text = "/srv/usb"
                    Ctl(Of Button)(edit, "bnOK").PerformClick()
                End Sub)
        WhenOpen(Of FileSureCSharp.Report_dialogs.ScheduleReportsDlg)(
            Sub(dlg)
                Dim jobs = Ctl(Of ListBox)(dlg, "lbJobs")
                editJob("USB copies", True)
                Click(dlg, "bnNew")
                ' Weekly is found by its text, since adding a job may change the order of the
                ' list.
                jobs.SelectedIndex = jobs.Items.Cast(Of Object)().ToList().FindIndex(Function(j) j.ToString() = "Weekly")
                editJob("Weekly files", False)
                Click(dlg, "bnEdit")
                listed.AddRange(jobs.Items.Cast(Of Object)().Select(Function(j) j.ToString()))

                ' Index 0 holds "USB copies", the job that is deleted.
                jobs.SelectedIndex = 0
                ' The confirmation box is matched by its type name and answered Yes.
                WhenOpen(Of Form)(Sub(box) AllControls(box).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "Yes").PerformClick(),
                                  Function(f) f.GetType().Name = "MessageBoxForm")
                Click(dlg, "bnDelete")
                listed.AddRange(jobs.Items.Cast(Of Object)().Select(Function(j) j.ToString()))
            End Sub)
        Click(m_console, "bnManageJobs")
        CheckActions()

        ' Two names after the add and the edit, then one after the delete.
        Assert.Equal({"USB copies", "Weekly files", "Weekly files"}, listed.ToArray())
        ' GetJobs reads the jobs folder again, so this checks what was saved to disk.
        Dim saved = New FileSureJobSet().GetJobs().Single()
        Assert.Equal({"Weekly files", weekly.m_jobPath, "False", "/srv/reports"}, {saved.m_jobName, saved.m_jobPath, saved.m_bEnabled.ToString(), saved.m_outputFolder})
        ' The status tab is counted again when the dialog closes.
        Assert.Equal("1", Ctl(Of Control)(m_console, "ulbTotalScheduledReports").Text)
    End Sub

    <Fact>
    Public Sub CustomizeAReportFiltersTheJobsRecordsByTheTickedOperationsAndDrives()
        ' A report that allows customizing, beside the shipped ones.
        Dim reports As String = ServiceStandIn.NewTempFolder()
        Dim shipped As String = File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Reports", "TouchedFilesByUser.rdlc"))
        ' The title, the allow-customize value and the sort order are changed, so the rows come
        ' out ordered by fileName.
        File.WriteAllText(Path.Combine(reports, "CustomFiles.rdlc"), shipped.Replace("Files touched by user", "Custom file report") _
            .Replace("<Value>false</Value>", "<Value>true</Value>").Replace("ORDER BY userName, eventTime", "ORDER BY fileName"))
        ' ReportsPath points the report lists at the folder that holds the custom report.
        FileSureConfiguration.SetStringValue("ReportsPath", reports)
        Dim output As String = ServiceStandIn.NewTempFolder()

        WhenOpen(Of FileSureCSharp.Report_dialogs.ScheduleReportsDlg)(
            Sub(dlg)
                WhenOpen(Of FileSureCSharp.Report_dialogs.EditJobDlg)(
                    Sub(edit)
                        Ctl(Of ComboBox)(edit, "comboReports").SelectedIndex = 0
                        ' Writes and renames of files on fixed drives; no folders.
                        WhenOpen(Of FileSureCSharp.Report_dialogs.CustomizeReportDlg)(
                            Sub(customize)
                                For Each box As String In {"uceFileRead", "uceFileDeleted", "uceFileMoved", "uceFileCreated", "ucbFileRemovableDrives", "ucbFileCDDVDDrives",
                                                           "ucbFileNetworkDrives", "uceFolderRenamed", "uceFolderDeleted", "uceFolderMoved", "uceFolderCreated"}
                                    ' Every operation and drive box is unticked first, so only the
                                    ' three ticked below stay on.
                                    Ctl(Of Object)(customize, box).Checked = False
                                Next
                                For Each box As String In {"uceFileWrite", "uceFileRenames", "ucbFileFixedDrives"}
                                    Ctl(Of Object)(customize, box).Checked = True
                                Next
                                Click(customize, "bnOK")
                            End Sub)
                        ' The Customize button must be visible for the report chosen above.
                        Assert.True(Ctl(Of Control)(edit, "ubnCustomize").Visible)
                        Click(edit, "ubnCustomize")
                        Ctl(Of Control)(edit, "uteJobName").Text = "Changed files"
                        Ctl(Of Control)(edit, "tbSaveToFolder").Text = output
                        Ctl(Of RadioButton)(edit, "rbCSV").Checked = True
                        Ctl(Of Button)(edit, "bnOK").PerformClick()
                    End Sub)
                Click(dlg, "bnNew")
            End Sub)
        Click(m_console, "bnManageJobs")
        CheckActions()

        Dim job As String = Directory.GetFiles(FileSureJobSet.JobsFolder, "*.job").Single()
        Dim printed As String = RunJobProcessing(job)
        Dim lines() As String = File.ReadAllLines(Directory.GetFiles(output).Single())
        ' Writes and renames on fixed drives leave bob's /docs write and carol's rename; fields 0,
        ' 3 and 4 of each quoted CSV line are user, file and operation, and budget.xls sorts
        ' before notes.txt.
        Assert.Equal({"""bob"",""/docs/budget.xls"",""Write""", """carol"",""/docs/notes.txt"",""Rename"""},
                     lines.Skip(1).Select(Function(l) String.Join(",", l.Split(","c).Where(Function(f, i) i = 0 OrElse i = 3 OrElse i = 4))).ToArray())
        ' The ticks are kept with the job, for the next customizing.
        Dim saved As FileSureJob = FileSureJob.Load(job)
        ' Reads off, writes, renames and fixed drives on, and folder renames off.
        Assert.Equal({False, True, True, True, False}, {saved.m_fileFilters.m_bShowReads, saved.m_fileFilters.m_bShowWrites, saved.m_fileFilters.m_bShowRenames,
                                                        saved.m_fileFilters.m_bShowFixedDrive, saved.m_folderFilters.m_bShowRenames})
    End Sub

    <Fact>
    Public Sub SearchForTrendsPivotsTheRecordsAndDrillsIntoThem()
        Dim counts As New Dictionary(Of String, Double)
        Dim level2Machines As New List(Of String)
        Dim details As New List(Of String)
        Dim excel As String = Path.Combine(ServiceStandIn.NewTempFolder(), "Level2.xls")
        WhenOpen(Of FileSureCSharp.OLAP.OLAPMainDlg)(
            Sub(dlg)
                Ctl(Of Object)(dlg, "cbAllComputers").Checked = True
                Ctl(Of RadioButton)(dlg, "rbPrevious").Checked = True
                Ctl(Of Object)(dlg, "unePreviousNumber").Value = 1
                Ctl(Of ComboBox)(dlg, "comboPrevious").SelectedIndex = 1
                Click(dlg, "bnApply")
                ' Users by file type (the last row and column are the totals).
                Dim pivot = Ctl(Of DevExpress.XtraPivotGrid.PivotGridControl)(dlg, "pgcFileData")
                Dim view As DataGridView = pivot.Grid
                ' Both loops stop one short of the end, skipping the total row and the total
                ' column.
                For row As Integer = 0 To pivot.Cells.RowCount - 2
                    For column As Integer = 0 To pivot.Cells.ColumnCount - 2
                        ' The key is the row's user and the column's file type; column + 1 skips
                        ' grid column 0, which holds the user name.
                        counts(CStr(view.Rows(row).Cells(0).FormattedValue) & " " & view.Columns(column + 1).HeaderText) = pivot.Cells.GetCellValue(column, row)
                    Next
                Next

                ' bob's .xls files: on two kinds of drive, so two rows; the first row's record.
                WhenOpen(Of FileSureCSharp.OLAP.DrillInLevel1Dlg)(
                    Sub(level2)
                        Dim grid = Ctl(Of Control)(level2, "ugLevel1Data")
                        level2Machines.AddRange(Column(grid, "Machine"))
                        WhenOpen(Of FileSureCSharp.OLAP.DetailsDlg)(Sub(level3) details.AddRange(Column(Ctl(Of Control)(level3, "uAuditGrid"), "Filename")))
                        GetType(DataGridView).GetMethod("OnCellDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(
                            grid.Controls.OfType(Of DataGridView)().First(), {New DataGridViewCellEventArgs(0, 0)})
                        ' No filter index is given, so the first file type is used.
                        AnswerSaveAs(excel)
                        Click(level2, "bnExportToExcel")
                    End Sub)
                ' The drill-in dialog's WhenOpen was registered first; this double-click opens it.
                pivot.PerformCellDoubleClick(1, 2)
            End Sub)
        Click(m_console, "bnResearch")
        CheckActions()

        Assert.Equal(1.0, counts("alice doc"))
        Assert.Equal(2.0, counts("bob xls"))
        Assert.Equal(1.0, counts("carol txt"))
        ' Four in total: the four records of the period, without the four-day-old one.
        Assert.Equal(4.0, counts.Values.Sum())
        Assert.Equal({Remote, Remote}, level2Machines.ToArray())
        Assert.Single(details)
        Using package As New OfficeOpenXml.ExcelPackage(New FileInfo(excel))
            ' Three rows: the header and bob's two .xls records.
            Assert.Equal(3, package.Workbook.Worksheets(1).Dimension.End.Row)
        End Using
    End Sub

    <Fact>
    Public Sub ConfigurationReportIsAPdfOfTheServiceSettingsAndEveryRule()
        ' Overwrites the service's settings, so the report must show exactly these values;
        ' PullFromMaster=True is expected to read "Yes".
        File.WriteAllLines(Path.Combine(m_service.DataFolder, "Settings.txt"), {"MasterMachineName=HQ-01", "PullFromMaster=True", "SyslogAddress=10.0.0.5", "FullAccessGroup=Auditors"})
        Dim pdf As String = Path.Combine(ServiceStandIn.NewTempFolder(), "Configuration.pdf")
        ' Registered before the click, because saving the PDF opens a modal save dialog.
        AnswerSaveAs(pdf)
        ' The menu item is not a child control, so Ctl falls back to the console's field.
        Click(m_console, "ConfigurationReportToolStripMenuItem")
        CheckActions()

        ' pdftotext with "-" as the output writes the text to standard output, and -layout keeps
        ' the line layout.
        Dim info As New ProcessStartInfo("pdftotext", "-layout """ & pdf & """ -")
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        Dim text As String
        Using process As Process = Process.Start(info)
            text = process.StandardOutput.ReadToEnd()
            process.WaitForExit()
        End Using
        ' The rule names and their settings come from the Rules.txt written in the constructor.
        For Each expected As String In {"FileSure Configuration", "Computer name: " & Environment.MachineName, "Master name: HQ-01", "Pull rules and configuration: Yes",
                                        "Broadcast to Syslog address: 10.0.0.5", "Full access: Auditors", "Block USB copies", "FilenameFilters: +*.xls",
                                        "Misdirect notes", "RedirectTo: C:\decoy"}
            Assert.Contains(expected, text)
        Next
    End Sub

    <Fact>
    Public Sub SummaryDefinedAndTestedShowsItsRowsAndIsSaved()
        Const Query As String = "select count(*) total, userName from AuditRecords where eventTime > OldestRecordAge group by userName"
        Dim sample As New List(Of String)
        Dim listed As New List(Of String)
        WhenOpen(Of FileSureCSharp.Summary_Dialogs.ManageSummariesDlg)(
            Sub(dlg)
                WhenOpen(Of FileSureCSharp.Summary_Dialogs.DefineEditSummary)(
                    Sub(edit)
                        Ctl(Of Control)(edit, "uteName").Text = "Users today"
                        Ctl(Of Control)(edit, "uteSQL").Text = Query
                        ' 1 day is saved as 1440 minutes (1 × 24 × 60), as the last assert
                        ' expects.
                        Ctl(Of Object)(edit, "uneDays").Value = 1
                        Click(edit, "bnTestSQL")
                        Dim grid = Ctl(Of Control)(edit, "ugSampleData")
                        ' Zip pairs each total with its user, row by row, for example "1 alice".
                        sample.AddRange(Column(grid, "total").Zip(Column(grid, "userName"), Function(n, u) n & " " & u))
                        Click(edit, "bnOK")
                    End Sub)
                Click(dlg, "bnNew")
                listed.AddRange(Ctl(Of ListView)(dlg, "lvSummaries").Items.Cast(Of ListViewItem)().Select(Function(i) i.Text))
            End Sub)
        ' No button or menu item opens it (bnManageSummaries_Click has no Handles): called as a click would.
        CallPrivate(m_console, "bnManageSummaries_Click", m_console, EventArgs.Empty)
        CheckActions()

        ' The test reads this machine's records of the day.
        Assert.Equal({"1 alice", "1 carol"}, sample.ToArray())
        Assert.Equal({"Users today"}, listed.ToArray())
        Dim saved As SummaryConfig = SummaryConfig.LoadSummaryList().Single()
        ' The saved summary keeps the name and the query unchanged, the age in minutes, and is
        ' enabled.
        Assert.Equal({"Users today", Query, "1440", "True"}, {saved.m_summaryName, saved.m_SQLQuery, saved.m_AgeInMins.ToString(), saved.m_bEnabled.ToString()})
    End Sub

    <Fact>
    Public Sub ViewDataRangeThatEndsBeforeItStartsIsNotQueried()
        Dim before As Integer = -1, after As Integer = -1
        Dim message As String = Nothing
        WhenOpen(Of MachineViewExport)(
            Sub(view)
                Ctl(Of Object)(view, "cbAllComputers").Checked = True
                Ctl(Of RadioButton)(view, "rbPrevious").Checked = True
                Click(view, "bnApply")
                Application.DoEvents()
                ' The count from the default previous range, taken first as the baseline.
                before = Column(Ctl(Of Control)(view, "uAuditGrid"), "Filename").Length

                Ctl(Of RadioButton)(view, "rbCustomRange").Checked = True
                Ctl(Of DateTimePicker)(view, "dtpStartDate").Value = Date.Today
                ' The end date is one day before the start date.
                Ctl(Of DateTimePicker)(view, "dtpEndDate").Value = Date.Today.AddDays(-1)
                Click(view, "bnApply")
                Application.DoEvents()
                after = Column(Ctl(Of Control)(view, "uAuditGrid"), "Filename").Length
                message = Ctl(Of Control)(view, "lblExecutionHistoryDetails").Text
            End Sub)
        Click(m_console, "bnViewExport")
        CheckActions()

        Assert.True(before > 0)
        ' The grid is unchanged, since the rejected range runs no new query and the earlier rows
        ' stay.
        Assert.Equal(before, after)
        Assert.Equal("Recorded activity does not match the filters above.  Click the apply button.", message)
    End Sub

End Class
