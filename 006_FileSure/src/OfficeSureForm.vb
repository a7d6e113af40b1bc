' Main window of a desktop client for a local auditing service. Load shows a splash screen on its
' own thread, connects to the service and checks the license and the caller's access, then fills
' the machine drop-down. Selecting a machine opens a named pipe on that machine, and
' tmCheckPipe_Tick parses its messages into lRealTimeEntries, a capped list that the virtual
' real-time grid reads cell by cell. tmStatusUpdate keeps one state gauge per managed machine
' current through m_statusGuageMap. Most other handlers open a dialog and pass it the
' iFileSureService connection that Load set up, so nothing here works before Load has connected.
Imports DevComponents.DotNetBar
Imports Infragistics.Win.UltraWinToolTip
Imports DevExpress.XtraGauges.Base
Imports DevExpress.XtraGauges.Core.Base
Imports DevExpress.XtraGauges.Core.Model
Imports DevExpress.XtraGauges.Core.Drawing
Imports DevExpress.XtraGauges.Core.Primitive
Imports DevExpress.XtraGauges.Win
Imports DevExpress.XtraGauges.Win.Base
Imports DevExpress.XtraGauges.Win.Gauges.State
Imports LogicNP.CryptoLicensing
Imports Utility

Public Class OfficeSureForm

    ''' <summary>
    ''' Pairs a rule interface with its display name and id. ToString returns the name, so a list
    ''' control that shows items through ToString shows the rule name.
    ''' </summary>
    Public Class RuleListItem
        Public m_id As Long
        Public m_ruleName As String
        Public m_iRule As FileSureInterface.IFileSureRule

        Public Sub New(ByVal name As String, ByVal id As Long, ByRef rule As FileSureInterface.IFileSureRule)
            Me.m_ruleName = name
            Me.m_id = id
            Me.m_iRule = rule
        End Sub

        Public Overrides Function ToString() As String
            Return Me.m_ruleName
        End Function
    End Class


    ''' <summary>
    ''' One parsed real-time pipe message. tmCheckPipe_Tick creates these, and
    ''' udsRealTime_CellDataRequested and ugRealTime_InitializeRow read them back by row index.
    ''' BackColor stays at its default, Color.Empty, for an allowed operation that was not
    ''' redirected and is not operation "18".
    ''' </summary>
    Public Class RealTimeEntry
        Public EntryTime As Date
        Public FileName As String
        Public User As String
        Public OperationName As String
        Public OpNumber As Integer
        Public WasDeny As Boolean
        Public DeniedByWindows As Boolean
        Public RuleID As Integer
        Public Process As String
        Public Redirect As Boolean
        Public BackColor As System.Drawing.Color

        ' The '|'-separated fields of a pipe message, read as lvPipeResults_RetrieveVirtualItem reads them.
        Public Sub New(ByVal sectn As String)
            ' Field layout by index: 0 time stamp, 1 operation name, 2 user, 3 file name, 4
            ' operation number, 5 deny flag, 6 denied-by-Windows flag, 7 rule id, 8 process, 9
            ' redirect flag. tmCheckPipe_Tick only builds an entry when the split gives at least
            ' ten fields, so index 9 exists.
            Dim lineItems As String() = sectn.Split("|")
            ' The time stamp is six colon-separated numbers: year, month, day, hour, minute,
            ' second. Val turns a non-numeric part into 0, and a month or day of 0 makes the Date
            ' constructor throw ArgumentOutOfRangeException.
            Dim dt() As String = lineItems(0).Split(":")
            EntryTime = New Date(Val(dt(0)), Val(dt(1)), Val(dt(2)), Val(dt(3)), Val(dt(4)), Val(dt(5)))
            OperationName = lineItems(1)
            User = lineItems(2)
            FileName = Trim(lineItems(3))
            OpNumber = Val(lineItems(4))
            ' Any nonzero deny value counts as denied, but a redirect needs exactly 1. For
            ' example, a deny field of "2" sets WasDeny, while a redirect field of "2" leaves
            ' Redirect False.
            WasDeny = Val(lineItems(5)) <> 0
            DeniedByWindows = Val(lineItems(6)) <> 0
            RuleID = Val(lineItems(7))
            Process = lineItems(8)
            Redirect = Val(lineItems(9)) = 1
            ' A denied entry is red, or orange when the Windows flag is set. Redirect is checked
            ' only when the entry was not denied, so an entry that is both denied and redirected
            ' stays red or orange.
            If WasDeny Then
                ' When a denied entry has no file name, the operation-number text stands in for
                ' it, the same fallback lvPipeResults_RetrieveVirtualItem uses for its "Denied"
                ' text.
                If FileName.Length = 0 Then FileName = lineItems(4)
                BackColor = If(DeniedByWindows, Color.Orange, Color.Red)
            ElseIf Redirect Then
                BackColor = Color.Yellow
            End If
            ' This check runs last, so operation "18" turns light blue even when it was denied or
            ' redirected. The compare uses trimmed text, so " 18" matches but "018" does not.
            If lineItems(4).Trim = "18" Then BackColor = Color.LightBlue
        End Sub
    End Class
    ''' <summary>
    ''' Backing store for the real-time grid. udsRealTime only holds a row count and asks for each
    ''' cell by index. tmCheckPipe_Tick trims the list to 1000 entries, and SwitchMonitoredMachine
    ''' empties it.
    ''' </summary>
    Dim lRealTimeEntries As New List(Of RealTimeEntry)

    ''' <summary>
    ''' Set once in Load. Load also copies the same reference into SoxCommon.gFileSureContext, and
    ''' the dialogs opened from this form are handed this connection.
    ''' </summary>
    Dim iFileSureService As FileSureInterface.IFileSureService
    ''' <summary>
    ''' Filled by GetCallerAccess in Load, and read again after the Configure dialog closes.
    ''' </summary>
    Dim bFullaccess As Boolean
    Dim bViewExport As Boolean
    Dim bDoneLoadingRules As Boolean

    ''' <summary>
    ''' Reader for the currently monitored machine's pipe. StartMonitoring replaces it,
    ''' tmCheckPipe_Tick polls it, and StopMonitoring closes it.
    ''' </summary>
    Dim pipeClass As Utility.ReadNamedPipe
    Dim bIsTrial As Boolean
    ''' <summary>
    ''' Load overwrites this from the registry value HideDomainInRealtime, which defaults to True
    ''' there.
    ''' </summary>
    Dim bHideDomain As Boolean = False

    ''' <summary>
    ''' Raw pipe strings that lvPipeResults_RetrieveVirtualItem reads by list item index.
    ''' </summary>
    Dim m_realTimeGridStrings As ArrayList

    ''' <summary>
    ''' Maps each StateIndicatorGauge (key) to the ManagedMachineStatus it shows (value). The
    ''' tooltip and click handlers look up the gauge found under the mouse. BuildStatusGauges
    ''' rebuilds the map, and UpdateMachineStatus reconciles it.
    ''' </summary>
    Private m_statusGuageMap As New Dictionary(Of Object, Object)
    ''' <summary>
    ''' Gauge style. 0 uses five states; 1 and 2 use three-state shape sets. Load reads it from
    ''' configuration before the gauges are built.
    ''' </summary>
    Private m_iIndicators As Integer = 1

    ''' <summary>
    ''' InitializeComponent must run before anything touches the controls. Report loading starts
    ''' here. RunReportDialog and RunScheduleReports later wait on ReportsSupport.m_loadThread if it
    ''' is still running.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        ZenneVel.Log.Info("OfficeSureForm::New")
        InitializeComponent()

        m_realTimeGridStrings = New ArrayList

        'load reports here
        Utility.ReportsSupport.LoadReports(FileSureCommon.FileSureConfiguration.GetReportsPath)
        ZenneVel.Log.Info("leaving OfficeSureForm::New")

    End Sub

    'the splash screen is shown from its own thread
    Dim splashdlg As Splash
    ''' <summary>
    ''' Runs on the splash thread. splashdlg is assigned first, because Load spins until it is
    ''' non-null. ShowDialog then blocks this thread until the splash closes. With HideSplashScreen
    ''' set, the dialog object still exists, so Load's later StartClose calls still have a target.
    ''' </summary>
    Private Sub ShowSplashScreen()
        Using ZenneVel.Log.InfoCall
            splashdlg = New Splash(Me)
            Dim hklm As Microsoft.Win32.RegistryKey = FileSureCommon.FileSureConfiguration.GetFileSureKey
            ' GetValue returns the stored object, or False when the value is absent. The implicit
            ' Boolean conversion makes a stored DWORD of 1 read as True.
            Dim bHideSplashScreen As Boolean = hklm.GetValue("HideSplashScreen", False)
            If Not bHideSplashScreen Then
                splashdlg.ShowDialog()
            End If
        End Using
    End Sub

    Dim bTest As Boolean = False
    Dim closeApp As Boolean
    ''' <summary>
    ''' These four text fields are filled by UpdateStats and shown in the service-status tooltip in
    ''' upbServerInfo_MouseHover.
    ''' </summary>
    Dim lastGroupUpdateTime As String
    Dim lastAuditPass As String
    Dim rawCount As String
    Dim passCount As String
    ''' <summary>
    ''' Filled through the ByRef argument of GetStats in UpdateStats.
    ''' </summary>
    Dim bFilterLoaded As Boolean

    Private Function HandleLicenseDialog(ByVal license As FileSureCommon.FileSureCryptoLicense) As Boolean
        Using ZenneVel.Log.InfoCall
            Dim dlg As New EvaluationInfoDialog(license)
            dlg.ProductName = "FileSure 3.0"
            dlg.PurchaseURL = "https://store.vendor.example/Purchase/Default.aspx"
            dlg.Icon = My.Resources.UserEdit
            dlg.ShowOfflineActivationButton = True
            dlg.TopMost = False
            If Not license.ShowEvaluationInfoDialog(dlg) Then
                Return False
            End If
            Return True
        End Using
    End Function
    ''' <summary>
    ''' False until UpdateMachineStatus has fetched the machine list, and reset to False when that
    ''' fetch fails. StatusUpdate_Tick uses it to retry on the next tick instead of waiting for a
    ''' ten-second mark.
    ''' </summary>
    Private m_bHasUpdatedMachineStatus As Boolean = False
    ''' <summary>
    ''' Order matters. Settings are read first, then the splash starts, then the service is
    ''' connected. If the connection fails, the application exits. After that come the license, the
    ''' title, the timer, the statistics and the access check. The machine drop-down is filled last,
    ''' because selecting a machine there starts pipe monitoring.
    ''' </summary>
    Private Sub OfficeSureForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Using ZenneVel.Log.InfoCall
            Dim isRegistered As Boolean
            Dim dlp As Integer
            Dim licProtect As FileSureCommon.FileSureCryptoLicense
            Dim hklm As Microsoft.Win32.RegistryKey
            hklm = FileSureCommon.FileSureConfiguration.GetFileSureKey

            ' This registry value is consulted by lvPipeResults_RetrieveVirtualItem to drop the
            ' "DOMAIN\" prefix from user names.
            bHideDomain = hklm.GetValue("HideDomainInRealtime", True)


            dlp = hklm.GetValue("DLP", 0)
            hklm.Close()

            'SET THE STATUS BAR INDICATORS OPTIONS
            m_iIndicators = FileSureCommon.FileSureConfiguration.GetIntValue("IndicatorStyle", 1)

            ' Turns off WinForms' check for controls used from a thread other than their creator,
            ' for every control in the process. The splash dialog is created on a separate thread
            ' and given this form.
            System.Windows.Forms.Control.CheckForIllegalCrossThreadCalls = False

            Dim splashThread As New System.Threading.Thread(AddressOf ShowSplashScreen)

            'then you can call it in a different thread  
            splashThread.Name = "SplashScreen"
            ' The loop below polls every 100 ms until ShowSplashScreen has assigned splashdlg. It
            ' waits only for the object to exist, not for the dialog to appear.
            splashThread.Start()
            'wait for the SplasScreen.splashform to be created.
            While (splashdlg Is Nothing)
                System.Threading.Thread.Sleep(100)
            End While
            ZenneVel.Log.Info("OfficeSureForm::splashThread started")


            closeApp = False
            Try
                Dim unableToConnectErrorMsg As String = ""
                ' The error text comes back through the ByRef string. A Nothing result is turned
                ' into an exception so that one Catch logs both failures. BuildStatusGauges runs
                ' inside the same Try, so if it throws, only closeApp is set: the connection is
                ' non-null and the check below lets loading go on.
                iFileSureService = FileSureInterface.Helper.ConnectToService("127.0.0.1", unableToConnectErrorMsg)
                If iFileSureService Is Nothing Then
                    Throw New Exception(unableToConnectErrorMsg)
                End If
                BuildStatusGauges()
                SoxCommon.gFileSureContext.m_iFileSureService = iFileSureService
            Catch ex As Exception
                ZenneVel.Log.Error(ex)
                closeApp = True
            End Try

            ' Without a connection, a message naming the service is shown and the application
            ' exits. Exit Sub keeps every later step from running.
            If iFileSureService Is Nothing Then
                ZenneVel.Log.Error("iFileSureService Is Nothing")
                MessageBox.Show("Unable to connect to the " + FileSureCommon.FileSureConfiguration.ServiceName + ".  Please verify that the service is running and try again.", FileSureCommon.FileSureConfiguration.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Application.Exit()
                Exit Sub
            End If


            ' On an evaluation license, the splash is closed before the modal trial dialog opens.
            ' An Abort result exits the application; any other result asks the service to start
            ' processing and filtering. Those two service calls happen only on this evaluation
            ' path.
            licProtect = New FileSureCommon.FileSureCryptoLicense()
            isRegistered = licProtect.Load()
            Dim isEvaluation As Boolean = licProtect.IsEvaluationLicense()
            If isEvaluation Then
                'Close the splash screen 
                If Not splashdlg Is Nothing Then
                    splashdlg.StartClose()
                End If
                Dim trial As New FileSureCSharp.License.TrialReminderDlg(Me.iFileSureService, licProtect)
                If trial.ShowDialog = DialogResult.Abort Then
                    'how about you care to close the app ...
                    ZenneVel.Info("Closing due to trial dlg abort")
                    Application.Exit()
                    Exit Sub
                End If
                Call iFileSureService.StartProcessing()
                Call iFileSureService.StartFiltering()
            End If

            Dim IsExpirationed As Boolean = licProtect.HasDateExpires
            ' When both flags are true, the PCI title wins because it is assigned second.
            If licProtect.IsOfficeSure Then
                Me.Text = "FileSure for Office"
            End If

            If licProtect.IsPCISure Then
                Me.Text = "FileSure for PCI"
            End If

            ' The status timer starts only after the connection exists, because its tick calls
            ' into the service through UpdateMachineStatus.
            tmStatusUpdate.Enabled = True

            SoxCommon.LoadGroupMembershipFromSoxService()

            ' If the group-membership query throws inside UpdateStats, that method closes this
            ' form.
            UpdateStats()

            ' On the evaluation path, StartClose was already called above, so here it is called a
            ' second time.
            If splashdlg IsNot Nothing Then
                splashdlg.StartClose()
            End If

            Dim fullAccessGroup, viewExportGroup As String

            ' Both access flags come back ByRef. When neither is granted, the two access group
            ' names are fetched only so the warning can name them, and then the form closes and
            ' the application exits.
            iFileSureService.GetCallerAccess(bFullaccess, bViewExport)
            If (bFullaccess = False And bViewExport = False) Then
                fullAccessGroup = ""
                viewExportGroup = ""
                Dim bRestrictionEnabled As Boolean
                iFileSureService.GetAccessGroups(fullAccessGroup, viewExportGroup, bRestrictionEnabled)

                MessageBox.Show("You do not have sufficient security to access auditing data." + vbCrLf _
                + "Access is limited to membership within " & fullAccessGroup & " and " & viewExportGroup & " local groups.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Me.Close()
                Application.Exit()
            End If

            LoadMachineDropDown()
        End Using
    End Sub

    Dim m_managedMachines As List(Of String)
    ''' <summary>
    ''' The local machine is added when the configured list lacks it, so the drop-down always offers
    ''' it. Items.Clear drops the current selection. Once the local machine's item is in the list,
    ''' each loop pass selects it. A change of selection raises SelectedIndexChanged, and its
    ''' handler starts monitoring the selected machine.
    ''' </summary>
    Private Sub LoadMachineDropDown()
        Using ZenneVel.Log.InfoCall
            m_managedMachines = FileSureCommon.FileSureConfiguration.GetManagedMachines()
            If Not m_managedMachines.Contains(System.Environment.MachineName) Then
                m_managedMachines.Add(System.Environment.MachineName)
            End If

            comboMachinePipe.Items.Clear()
            If m_managedMachines.Count = 0 Then
                comboMachinePipe.Items.Add(System.Environment.MachineName)
                comboMachinePipe.SelectedIndex = 0
                comboMachinePipe.Enabled = False
            Else
                For Each machine As String In m_managedMachines
                    comboMachinePipe.Items.Add(machine)

                    comboMachinePipe.SelectedItem = System.Environment.MachineName
                Next
            End If
        End Using
    End Sub

    Private Sub Groom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Using ZenneVel.Log.InfoCall
            iFileSureService.Groom()
        End Using
    End Sub

    ''' <summary>
    ''' Each list item is expected to read "prefix - name". Only the part after the first " - " is
    ''' compared, ignoring case. For example, "Rule 3 - Sales" counts as "Sales". With no separator,
    ''' IndexOf returns -1, so Substring(2) drops the first two characters.
    ''' </summary>
    Public Function CountInstancesOfString(ByVal str As String, ByVal listbx As DevExpress.XtraEditors.CheckedListBoxControl) As Short
        Dim lsPipeName As String
        Dim separatorIndex As Int32
        Dim i As Short
        Dim cnt As Short
        cnt = 0
        For i = 0 To listbx.Items.Count - 1 Step 1
            lsPipeName = listbx.Items(i).ToString
            separatorIndex = lsPipeName.IndexOf(" - ")
            lsPipeName = lsPipeName.Substring(separatorIndex + 3)
            If lsPipeName.ToUpper = str.ToUpper Then
                cnt = cnt + 1
            End If
        Next
        CountInstancesOfString = cnt
    End Function

    ''' <summary>
    ''' Prefixes "Copy of " until the name is free. When editing, one existing match is accepted,
    ''' since that match can be the item under edit. For example, with "Sales" and "Copy of Sales"
    ''' both present and isEdit False, the checks go "Sales" (1), "Copy of Sales" (1), then "Copy of
    ''' Copy of Sales" (0), which is returned.
    ''' </summary>
    Public Function GenCopyofInNecceary(ByVal str As String, ByVal listbx As DevExpress.XtraEditors.CheckedListBoxControl, ByVal isEdit As Boolean) As String
        Dim tmpStr As String
        tmpStr = str
        Dim cnt As Short

        'while cnt <>0 then regen str until not in list or in list once and edit
        Do While 1 = 1

            cnt = CountInstancesOfString(tmpStr, listbx)

            If cnt = 0 Then
                Return tmpStr
            End If
            If (isEdit = True And cnt = 1) Then
                Return tmpStr

            End If
            tmpStr = "Copy of " + tmpStr
        Loop
    End Function

    ''' <summary>
    ''' Same loop as GenCopyofInNecceary, but isEdit is ignored, so a name is returned only when no
    ''' item matches it.
    ''' </summary>
    Public Function GenCopyofInNeccearyNotEditing(ByVal str As String, ByVal listbx As DevExpress.XtraEditors.CheckedListBoxControl, ByVal isEdit As Boolean) As String
        Dim tmpStr As String
        tmpStr = str
        Dim cnt As Short

        'while cnt <>0 then regen str until not in list
        Do While 1 = 1

            cnt = CountInstancesOfString(tmpStr, listbx)

            If cnt = 0 Then
                Return tmpStr
            End If
            tmpStr = "Copy of " + tmpStr
        Loop
    End Function

    Private Function GetRawCount() As Long
        ' Shows the service's raw request count in a message box.
        MsgBox(iFileSureService.GetRawRequestCount().ToString())

    End Function

    ''' <summary>
    ''' The default-email warning link and picture are visible only while no default address is
    ''' stored. Whitespace alone counts as stored, but EditDefaultAddress trims its input, so a
    ''' blank entry is saved as empty text and brings the warning back. Called on every status tick
    ''' and right after the address is edited.
    ''' </summary>
    Private Sub HandleGreyItems()
        Dim sDefaultEmail As String
        sDefaultEmail = FileSureCommon.FileSureConfiguration.GetStringValue("DefaultEmail", "")
        If String.IsNullOrEmpty(sDefaultEmail) Then
            llWarning.Visible = True
            upbWarning.Visible = True
        Else
            llWarning.Visible = False
            upbWarning.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Fills the four text fields shown by the service-status tooltip. If the group-membership call
    ''' fails, the form is closed and none of the fields are updated.
    ''' </summary>
    Private Sub UpdateStats()
        Using ZenneVel.Log.InfoCall
            Dim uTotalFileAudits, uRawPass As Integer
            Dim uCurrentFileAudits, uRawCount, uRuleMatches, uNumPasses, uCurrentRule As Integer
            Dim uTotalAudits As Integer
            Dim dLastAuditPass As Date
            Dim loadComplete As Boolean = False
            Dim lastUpdate As DateTime
            ' Starts at Now, so if the service leaves this ByRef value unchanged, the elapsed span
            ' is zero and the text reads "00:00:00 ago".
            lastUpdate = Now
            Try
                iFileSureService.GetGroupMembershipStats(SoxCommon.gFileSureContext.m_bGroupMembership, lastUpdate, loadComplete)
            Catch ex As Exception
                Me.Close()
                Exit Sub
            End Try


            If SoxCommon.gFileSureContext.m_bGroupMembership = True Then
                If loadComplete = False Then
                    lastGroupUpdateTime = "Still loading"
                Else
                    ' The elapsed span is added to Date.MinValue so it can be formatted as a clock
                    ' time. For example, 1 h 5 min 3 s shows as "01:05:03 ago". The hours are taken
                    ' from the whole span, so 25 hours shows as "25:00:00 ago".
                    Dim ts As Date = Date.MinValue.Add(Now().Subtract(lastUpdate))
                    lastGroupUpdateTime = Math.Floor(ts.Subtract(Date.MinValue).TotalHours).ToString("00") & ts.ToString(":mm:ss") & " ago"
                End If
            Else
                lastGroupUpdateTime = "No groups loaded"
            End If

            ' A failed GetStats call is logged rather than rethrown. The audit-pass text then
            ' becomes "Unavailable" while the counters below are still read.
            Dim bStatsLoaded As Boolean = True
            Try
                iFileSureService.GetStats(uRawCount, uCurrentRule, uRuleMatches, uNumPasses, uRawPass, uCurrentFileAudits, uTotalFileAudits, uTotalAudits, dLastAuditPass, bFilterLoaded)
            Catch ex As Exception
                ZenneVel.Log.Error(ex)
                bStatsLoaded = False
            End Try


            Dim reals As System.Int64
            If Not bStatsLoaded Then
                lastAuditPass = "Unavailable"
            ElseIf dLastAuditPass > Now() Then
                lastAuditPass = "In the future."
            Else

                Dim ts As Date = Date.MinValue.Add(Now().Subtract(dLastAuditPass))
                lastAuditPass = Math.Floor(ts.Subtract(Date.MinValue).TotalHours).ToString("00") & ts.ToString(":mm:ss") & " ago"
            End If

            reals = iFileSureService.GetRawRequestCount
            ' The pattern of # placeholders groups digits with separators, so 1234567 becomes
            ' "1,234,567". A value of 0 formats to an empty string, which is why "0" is put back
            ' below.
            rawCount = Format(reals, "###,###,###,###,###,###")
            If (rawCount.Length = 0) Then
                rawCount = "0"
            End If

            reals = iFileSureService.GetRuleMatchCount
            passCount = Format(reals, "###,###,###,###,###,###")
            If (passCount.Length = 0) Then
                passCount = "0"
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Builds one state-indicator gauge with a label under it and adds it to gaugeControl. The
    ''' Gauges count is read after the add, so the first gauge is named "sig1". BeginInit and
    ''' EndInit bracket the setup so that property changes are applied together. Five states always
    ''' exist, but styles 1 and 2 give shapes only to the first three, so UpdateMachineStatus uses
    ''' indices 3 and 4 only in style 0.
    ''' </summary>
    Private Function InitializeGauge(ByVal gaugeControl As DevExpress.XtraGauges.Win.GaugeControl, ByVal lableName As String) As DevExpress.XtraGauges.Win.Gauges.State.StateIndicatorGauge
        Dim s1 As IndicatorState = New IndicatorState()
        Dim s2 As IndicatorState = New IndicatorState()
        Dim s3 As IndicatorState = New IndicatorState()
        Dim s4 As IndicatorState = New IndicatorState()
        Dim s5 As IndicatorState = New IndicatorState()
        Dim gauge1 As StateIndicatorGauge = New StateIndicatorGauge()
        Dim si As StateIndicatorComponent = New StateIndicatorComponent()
        Dim lb As LabelComponent = New LabelComponent()

        DirectCast(gauge1, System.ComponentModel.ISupportInitialize).BeginInit()
        DirectCast(si, System.ComponentModel.ISupportInitialize).BeginInit()
        DirectCast(lb, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()

        gaugeControl.Gauges.Add(gauge1)
        gauge1.Bounds = New System.Drawing.Rectangle(6, 6, 155, 155)
        gauge1.Indicators.Add(si)

        gauge1.Name = "sig" + gaugeControl.Gauges.Count.ToString()
        si.Center = New DevExpress.XtraGauges.Core.Base.PointF2D(124, 124)
        si.Name = "sic" + gaugeControl.Gauges.Count.ToString()
        si.StateIndex = 0

        s1.Name = "State1"
        s2.Name = "State2"
        s3.Name = "State3"
        s4.Name = "State4"
        s5.Name = "State5"

        ' Style 0 uses five shapes, one for each state 0 to 4. Styles 1 and 2 each use three
        ' shapes, listed in descending order, for states 0 to 2. Any other style value leaves the
        ' shapes unset.
        If m_iIndicators = 0 Then
            s1.ShapeType = StateIndicatorShapeType.Circle34
            s2.ShapeType = StateIndicatorShapeType.Circle35
            s3.ShapeType = StateIndicatorShapeType.Circle36
            s4.ShapeType = StateIndicatorShapeType.Circle37
            s5.ShapeType = StateIndicatorShapeType.Circle38
        ElseIf m_iIndicators = 1 Then
            s1.ShapeType = StateIndicatorShapeType.Circle5
            s2.ShapeType = StateIndicatorShapeType.Circle4
            s3.ShapeType = StateIndicatorShapeType.Circle3
        ElseIf m_iIndicators = 2 Then
            s1.ShapeType = StateIndicatorShapeType.Circle11
            s2.ShapeType = StateIndicatorShapeType.Circle10
            s3.ShapeType = StateIndicatorShapeType.Circle9
        End If

        si.States.AddRange(New IIndicatorState() {s1, s2, s3, s4, s5})

        gauge1.Labels.AddRange(New LabelComponent() {lb})


        lb.AppearanceText.Font = New Font("Tahoma", 13.0!)
        lb.AppearanceText.TextBrush = New SolidBrushObject("Color:Black")
        lb.Name = "lb1" + gaugeControl.Gauges.Count.ToString()
        lb.Position = New DevExpress.XtraGauges.Core.Base.PointF2D(125, 235)
        lb.Shader = New DevExpress.XtraGauges.Core.Drawing.OpacityShader()
        lb.Text = lableName
        lb.ZOrder = -1001


        DirectCast(lb, System.ComponentModel.ISupportInitialize).EndInit()
        DirectCast(gauge1, System.ComponentModel.ISupportInitialize).EndInit()
        DirectCast(si, System.ComponentModel.ISupportInitialize).EndInit()
        ' Layout resumes and the gauge control is laid out again, so the new gauge is positioned
        ' among the existing ones.
        Me.ResumeLayout(True)
        gaugeControl.DoLayout()
        Return gauge1

    End Function

    ''' <summary>
    ''' Rebuilds all gauges from scratch, one per machine, sorted with
    ''' Utility.CompareOnToStringNoCase. Nothing happens when configuration hides the gauges. State
    ''' indices are not set here; the next UpdateMachineStatus sets them.
    ''' </summary>
    Private Sub BuildStatusGauges()
        If FileSureCommon.FileSureConfiguration.ShowStatusGauges() = False Then
            Exit Sub
        End If

        Dim machineStatusList As ArrayList = iFileSureService.GetRemoteMachineStatuses()
        Dim sorter As IComparer = New Utility.CompareOnToStringNoCase()
        machineStatusList.Sort(sorter)

        Me.GaugeControl1.Gauges.Clear()
        m_statusGuageMap.Clear()
        For Each status As Object In machineStatusList
            ' The element is converted implicitly from Object, so anything other than a
            ' ManagedMachineStatus raises InvalidCastException.
            Dim machineStatus As FileSureInterface.ManagedMachineStatus = status
            Dim gauge As StateIndicatorGauge = InitializeGauge(Me.GaugeControl1, machineStatus.MachineName)
            m_statusGuageMap.Item(gauge) = machineStatus
        Next

    End Sub

    ''' <summary>
    ''' Reconciles the gauges with a fresh status list. Machines are matched by MachineName with a
    ''' case-sensitive compare. A matched gauge gets the new status object. An unmatched machine
    ''' gets a new gauge appended after the existing ones, without re-sorting. Gauges whose machine
    ''' is gone are then removed, and every remaining gauge's state is set from the last-contact
    ''' age.
    ''' </summary>
    Private Sub UpdateMachineStatus()
        Using ZenneVel.Log.InfoCall
            If FileSureCommon.FileSureConfiguration.ShowStatusGauges() = False Then
                Exit Sub
            End If

            m_bHasUpdatedMachineStatus = True
            Dim machineStatusList As ArrayList
            Try
                machineStatusList = iFileSureService.GetRemoteMachineStatuses()
            Catch ex As Exception
                ZenneVel.Log.Error(ex)
                m_bHasUpdatedMachineStatus = False
                Exit Sub
            End Try

            Dim machineStatus As FileSureInterface.ManagedMachineStatus = Nothing
            Dim gauge As StateIndicatorGauge = Nothing
            Dim updatedMachineList As ArrayList = New ArrayList
            ' Each status object from this fetch is stored in the map and also in
            ' updatedMachineList. Map entries for machines that vanished still hold older objects,
            ' so the Contains test below finds only those entries.
            For Each status As Object In machineStatusList
                Dim direct As FileSureInterface.ManagedMachineStatus = CType(status, FileSureInterface.ManagedMachineStatus)
                Dim machineName As String = direct.MachineName
                gauge = Nothing
                For Each p As KeyValuePair(Of Object, Object) In m_statusGuageMap
                    machineStatus = CType(p.Value, FileSureInterface.ManagedMachineStatus)
                    If machineStatus.MachineName = machineName Then
                        gauge = CType(p.Key, StateIndicatorGauge)
                        Exit For
                    End If
                Next
                If Not gauge Is Nothing Then
                    m_statusGuageMap.Item(gauge) = status
                Else
                    gauge = InitializeGauge(Me.GaugeControl1, machineName)
                    m_statusGuageMap.Item(gauge) = status
                End If
                updatedMachineList.Add(status)

            Next

            'remove any gauge that is no longer in the list
            Dim removeGaugeList As ArrayList = New ArrayList
            ' Removals are collected first because a Dictionary cannot be changed while it is
            ' being enumerated.
            For Each p As KeyValuePair(Of Object, Object) In m_statusGuageMap
                machineStatus = CType(p.Value, FileSureInterface.ManagedMachineStatus)
                If Not updatedMachineList.Contains(machineStatus) Then
                    removeGaugeList.Add(p.Key)
                End If
            Next

            For Each theGauge As StateIndicatorGauge In removeGaugeList
                Me.GaugeControl1.Gauges.Remove(theGauge)
                m_statusGuageMap.Remove(theGauge)
            Next

            For Each p As KeyValuePair(Of Object, Object) In m_statusGuageMap

                machineStatus = CType(p.Value, FileSureInterface.ManagedMachineStatus)
                gauge = CType(p.Key, StateIndicatorGauge)

                '0 - really good
                '1 - good
                '2 - attention needed
                '3 - not seen for a while
                '4 - in alert

                Dim ts As TimeSpan
                ' The state comes from the minutes since last contact. In style 0: under 1 gives
                ' 0, under 2 gives 1, under 3 gives 2, under 5 gives 3, otherwise 4. Otherwise:
                ' under 1 gives 0, under 3 gives 1, else 2. For example, 2.5 minutes gives 2 in
                ' style 0 and 1 in the other styles. A LastContact in the future gives negative
                ' minutes and state 0.
                ts = Date.Now() - machineStatus.LastContact
                If m_iIndicators = 0 Then
                    Select Case ts.TotalMinutes
                        Case Is < 1
                            CType(gauge.Indicators(0), StateIndicator).StateIndex = 0
                        Case Is < 2
                            CType(gauge.Indicators(0), StateIndicator).StateIndex = 1
                        Case Is < 3
                            CType(gauge.Indicators(0), StateIndicator).StateIndex = 2
                        Case Is < 5
                            CType(gauge.Indicators(0), StateIndicator).StateIndex = 3
                        Case Else
                            CType(gauge.Indicators(0), StateIndicator).StateIndex = 4
                    End Select
                Else
                    Select Case ts.TotalMinutes
                        Case Is < 1
                            CType(gauge.Indicators(0), StateIndicator).StateIndex = 0
                        Case Is < 3
                            CType(gauge.Indicators(0), StateIndicator).StateIndex = 1
                        Case Else
                            CType(gauge.Indicators(0), StateIndicator).StateIndex = 2
                    End Select
                End If

                ' An alert overrides the age and forces the last state: 4 in style 0, 2 otherwise.
                If (machineStatus.InAlert) Then
                    If m_iIndicators = 0 Then
                        CType(gauge.Indicators(0), StateIndicator).StateIndex = 4
                    Else
                        CType(gauge.Indicators(0), StateIndicator).StateIndex = 2
                    End If
                End If
            Next
        End Using
    End Sub


    ''' <summary>
    ''' The warning visibility is refreshed on every tick. Machine status is refreshed until one
    ''' fetch has succeeded, and after that only on ticks that land on a wall-clock second divisible
    ''' by 10. For example, a tick at 12:00:30 refreshes and one at 12:00:31 does not.
    ''' </summary>
    Private Sub StatusUpdate_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmStatusUpdate.Tick

        HandleGreyItems()

        If (Not m_bHasUpdatedMachineStatus) Or (System.DateTime.Now.Second Mod 10 = 0) Then
            Me.UpdateMachineStatus()
        End If
    End Sub

    Private Sub IDOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Holding Ctrl+Alt opens the debug dialog instead. The wait cursor covers only construction of
    ''' the export dialog. Exceptions thrown while it is shown are logged and their message is
    ''' displayed.
    ''' </summary>
    Private Sub RunSliceDiceDlg()
        Using ZenneVel.Log.InfoCall
            If Control.ModifierKeys = (Keys.Control Or Keys.Alt) Then
                Dim dlg As DebugDlg = New DebugDlg(iFileSureService)
                dlg.ShowDialog()
                Exit Sub
            End If

            Dim pdlg As MachineViewExport
            Cursor = Cursors.WaitCursor
            pdlg = New MachineViewExport(iFileSureService)
            Cursor = Cursors.Default

            Try
                pdlg.ShowDialog()
            Catch ex As Exception
                ZenneVel.Log.Error(ex)
                Dim msg As String
                msg = ex.Message
                MsgBox(msg)
            End Try
        End Using
    End Sub

    Private Sub GenReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Using ZenneVel.Log.InfoCall
            RunSliceDiceDlg()
        End Using
    End Sub
    Private Sub RulesList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        HandleGreyItems()
    End Sub
    Private Sub RawCount_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Same Ctrl+Alt debug shortcut as RunSliceDiceDlg.
        If Control.ModifierKeys = (Keys.Control Or Keys.Alt) Then
            Dim dlg As DebugDlg = New DebugDlg(iFileSureService)
            dlg.ShowDialog()
        End If
    End Sub


    Private Sub FileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub OptionsConfigure_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Using ZenneVel.Log.InfoCall
            Dim Configure As Configure
            Cursor = Cursors.WaitCursor
            Configure = New Configure(iFileSureService)
            Cursor = Cursors.Default
            Configure.ShowDialog()

            ' Access is read again after the Configure dialog closes, so the flags match what the
            ' service reports now.
            iFileSureService.GetCallerAccess(bFullaccess, bViewExport)

            HandleGreyItems()
        End Using


    End Sub

    Private Sub HelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Using ZenneVel.Log.InfoCall
            ' A non-empty TitleBarAddition selects the ResellerAbout dialog; otherwise the
            ' standard About dialog is shown.
            If String.IsNullOrEmpty(FileSureCommon.FileSureConfiguration.TitleBarAddition) = False Then
                Dim adlg As ResellerAbout
                adlg = New ResellerAbout(Me.iFileSureService)
                adlg.ShowDialog()
            Else
                Dim adlg As About
                adlg = New About(Me.iFileSureService)
                adlg.ShowDialog()
            End If
        End Using
    End Sub

    Private Sub HelpRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Using ZenneVel.Log.InfoCall
            Dim rtn As Boolean
            Dim dlg As FileSureCSharp.License.EnterLicenseDlg
            Dim licProtect As FileSureCommon.FileSureCryptoLicense
            ' The license object gets external storage, a service address and a validation key
            ' before Load is called. Holding Ctrl removes the stored license and returns without
            ' opening the license dialog.
            licProtect = New FileSureCommon.FileSureCryptoLicense()
            licProtect.StorageMode = LicenseStorageMode.External
            licProtect.LicenseServiceURL = "https://activation.vendor.example/Service.asmx"
            licProtect.ValidationKey = "YOUR_VALIDATION_KEY"
            rtn = licProtect.Load()
            If System.Windows.Forms.Control.ModifierKeys = Windows.Forms.Keys.Control Then
                licProtect.Remove()
                MessageBox.Show("License removed")
                Return
            End If
            dlg = New FileSureCSharp.License.EnterLicenseDlg(Me.iFileSureService, licProtect)

            dlg.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Opens the monitor pipe on the given machine and starts tmCheckPipe polling it. The window
    ''' size is restored from the registry, falling back to the current size.
    ''' OfficeSureForm_FormClosed saves those same two values.
    ''' </summary>
    Private Sub StartMonitoring(ByVal machineName As String)
        Using ZenneVel.Log.InfoCall
            Dim hklm As Microsoft.Win32.RegistryKey
            hklm = FileSureCommon.FileSureConfiguration.GetFileSureKey

            pipeClass = New Utility.ReadNamedPipe("\\" + machineName + "\pipe\UFATRealTimeMonitorPipe")
            tmCheckPipe.Enabled = True
            Size = New System.Drawing.Size(hklm.GetValue("MonitorDlgWidth", Size.Width), _
                                           hklm.GetValue("MonitorDlgHeight", Size.Height))
            hklm.Close()
        End Using
    End Sub

    Private Sub tmCheckPipe_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmCheckPipe.Tick

        ' Each tick reads a batch of messages with GetMessages(20) and leaves at once when the
        ' batch is empty.
        Dim vals As List(Of String) = pipeClass.GetMessages(20)
        If vals.Count = 0 Then
            Exit Sub
        End If

        Dim opStrings As String()

        ' The grid follows new rows only when no row is active or the active row is the last
        ' entry, so a user looking at an earlier row keeps their place.
        Dim bMoveToLastIndex As Boolean = True
        If (ugRealTime.ActiveRow IsNot Nothing) Then
            bMoveToLastIndex = (ugRealTime.ActiveRow.ListIndex = lRealTimeEntries.Count - 1)
        End If


        For Each sectn As String In vals
            ' A message shorter than 20 characters, with fewer than 10 fields, or shorter than 30
            ' characters ends the whole tick. Later messages in the batch are not added, and the
            ' row count is not updated until a later tick.
            If sectn.Length < 20 Then
                Exit Sub
            End If
            opStrings = sectn.Split("|")
            If opStrings.Length < 10 Or sectn.Length < 30 Then
                Exit Sub
            End If
            lRealTimeEntries.Add(New RealTimeEntry(sectn))

        Next

        ' Keeps at most 1000 entries by dropping the oldest from the front. For example, 990
        ' entries plus a batch of 20 leaves 1010, so the ten oldest are removed. This shifts every
        ' row's index, which is why cells are fetched from the list each time.
        While lRealTimeEntries.Count > 1000
            lRealTimeEntries.RemoveAt(0)
        End While

        ' The virtual data source only learns the new row count here. It pulls the values through
        ' udsRealTime_CellDataRequested.
        udsRealTime.Rows.SetCount(lRealTimeEntries.Count)

        If (bMoveToLastIndex) Then
            ugRealTime.ActiveRow = ugRealTime.Rows.GetRowWithListIndex(lRealTimeEntries.Count - 1)
        End If
    End Sub

    ''' <summary>
    ''' The timer is disabled before the pipe is closed, so no further tick polls this reader after
    ''' it closes. pipeClass keeps the closed reader until StartMonitoring replaces it.
    ''' </summary>
    Private Sub StopMonitoring()
        Using ZenneVel.Log.InfoCall
            tmCheckPipe.Enabled = False
            If Not pipeClass Is Nothing Then
                pipeClass.Close()
            End If
        End Using
    End Sub

    Dim bCancelCheck As Boolean = False

    ''' <summary>
    ''' Monitoring stops first, then the window size is saved for StartMonitoring to restore next
    ''' time.
    ''' </summary>
    Private Sub OfficeSureForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Using ZenneVel.Log.InfoCall
            ZenneVel.Info(e.CloseReason.ToString())
            StopMonitoring()
            Dim hklm As Microsoft.Win32.RegistryKey
            hklm = FileSureCommon.FileSureConfiguration.GetFileSureKey
            hklm.SetValue("MonitorDlgWidth", Size.Width)
            hklm.SetValue("MonitorDlgHeight", Size.Height)
            hklm.Close()
        End Using
    End Sub


    Private Sub OfficeSureForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
    End Sub

    ''' <summary>
    ''' Formats one virtual list item from m_realTimeGridStrings by index. A string with fewer than
    ''' 9 fields or under 30 characters is logged. If it has more than 4 fields, it is shown as a
    ''' yellow row with its raw time, user, file and operation text. Any exception is logged, and
    ''' e.Item is left as it was.
    ''' </summary>
    Private Sub lvPipeResults_RetrieveVirtualItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.RetrieveVirtualItemEventArgs)

        Dim opStrings As String
        opStrings = ""
        Try
            opStrings = m_realTimeGridStrings.Item(e.ItemIndex)
            Dim lineItems As String()
            If Not opStrings.Length > 0 Then
                Exit Sub
            End If
            lineItems = opStrings.Split("|")
            If lineItems.Length < 9 Or opStrings.Length < 30 Then
                Dim newItem3 As ListViewItem = New ListViewItem(lineItems(0))
                If lineItems.Length > 4 Then
                    Trace.WriteLine("******** Bad string from pipe: " + opStrings)
                    ZenneVel.Log.Error(opStrings)
                    newItem3.SubItems.Add(lineItems(2))
                    newItem3.SubItems.Add(lineItems(3))
                    newItem3.SubItems.Add(lineItems(1))
                    newItem3.BackColor = Color.Yellow
                    e.Item = newItem3
                Else
                    newItem3.SubItems.Add("Error")
                    newItem3.SubItems.Add("Error")
                    newItem3.SubItems.Add("Error")
                End If
                Exit Sub
            End If
            Dim dt() As String
            Dim oDateRequested As Date

            dt = lineItems(0).Split(":")

            ' The six time parts become a Date, then text such as "3/7 2:05 PM" through the "M/d
            ' h:mm tt" format.
            oDateRequested = New Date(Val(dt(0)), Val(dt(1)), Val(dt(2)), Val(dt(3)), Val(dt(4)), Val(dt(5)))

            '01/17/08 06:42:37 AM-Administrator-FILE_OPEN-test2.txt-allowed|
            Dim newItem As ListViewItem = New ListViewItem(oDateRequested.ToString("M/d h:mm tt"))
            Dim domain As String = lineItems(2)
            If domain.Contains("\") And bHideDomain = True Then
                domain = domain.Substring(domain.IndexOf("\") + 1)
            End If

            newItem.SubItems.Add(domain)

            ' A zero deny field means allowed. A redirect flag of exactly 1 adds the "Redirected:
            ' " prefix and a yellow background. Otherwise the row reads "Denied " plus the file,
            ' or the operation-number text when the file is blank. It is red, or orange when the
            ' Windows flag is nonzero. These colors match RealTimeEntry except for its light-blue
            ' operation "18" case.
            If Val(lineItems(5)) = 0 Then
                If Val(lineItems(9)) = 1 Then
                    newItem.SubItems.Add("Redirected: " & Trim(lineItems(3)))
                    newItem.BackColor = Color.Yellow
                Else
                    newItem.SubItems.Add(Trim(lineItems(3)))
                End If
            Else
                If Trim(lineItems(3)).Length = 0 Then
                    newItem.SubItems.Add("Denied " & lineItems(4))
                Else
                    newItem.SubItems.Add("Denied " & Trim(lineItems(3)))
                End If

                If Val(lineItems(6)) = 0 Then
                    newItem.BackColor = Color.Red
                Else
                    newItem.BackColor = Color.Orange
                End If
            End If
            newItem.SubItems.Add(lineItems(1))
            ' The tooltip shows the process field. A blank process is labeled "Remote access".
            If lineItems(8).Trim().Length = 0 Then
                newItem.ToolTipText = "Remote access"
            Else
                newItem.ToolTipText = lineItems(8)
            End If


            e.Item = newItem

        Catch ex As Exception
            ZenneVel.Log.Error("Error in lvPipeResults_RetrieveVirtualItem")
            ZenneVel.Log.Error(ex)
        End Try


    End Sub

    Private Sub bnReports_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Using ZenneVel.Log.InfoCall
            RunReportDialog()
        End Using
    End Sub

    ''' <summary>
    ''' If report definitions are still loading, a status window stays up while the loop polls every
    ''' 250 ms until the loading thread ends. Join(0) returns at once; the Sleep does the waiting.
    ''' This blocks the UI thread for that time. The wait cursor stays until the report dialog has
    ''' been constructed.
    ''' </summary>
    Private Sub RunReportDialog()
        Using ZenneVel.Log.InfoCall
            Dim rptDlg As FileSureCSharp.Report_dialogs.RunReportDlg
            Me.Cursor = Cursors.WaitCursor
            Dim waitDialog As StatusWnd = Nothing
            If Not Utility.ReportsSupport.m_bReportsLoaded And Utility.ReportsSupport.m_loadThread IsNot Nothing Then
                waitDialog = New StatusWnd()
                waitDialog.Show()
                While Utility.ReportsSupport.m_loadThread.IsAlive
                    waitDialog.SetStatusText("Loading report definitions.  Please wait.")
                    Utility.ReportsSupport.m_loadThread.Join(0)
                    System.Threading.Thread.Sleep(250)
                End While
                waitDialog.Close()

            End If
            rptDlg = New FileSureCSharp.Report_dialogs.RunReportDlg(iFileSureService)
            Me.Cursor = Cursors.Default
            rptDlg.ShowDialog()
        End Using
    End Sub

    Private Sub bnQuickRule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Every hover refreshes the statistics through UpdateStats, which can close the form if the
    ''' group query fails. The four text fields are then joined with line feeds into the tooltip.
    ''' </summary>
    Private Sub upbServerInfo_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles upbConfigure.MouseHover

        Using ZenneVel.Log.InfoCall
            UpdateStats()
            Dim sText As String = ""
            sText = sText & String.Format("Last Group Membership Update: {0}", lastGroupUpdateTime) & vbLf
            sText = sText & String.Format("Last Audit Consolidation Pass: {0}", lastAuditPass) & vbLf
            sText = sText & String.Format("File Operations Processed: {0}", rawCount) & vbLf
            sText = sText & String.Format("Rule Matches: {0}", passCount)

            Dim ctl As Control = sender
            Dim ttt As UltraToolTipInfo = New UltraToolTipInfo(sText, Infragistics.Win.ToolTipImage.Info, "Service status:", Infragistics.Win.DefaultableBoolean.[True])
            ttt.Appearance.BackColor = Color.White
            ttt.Appearance.BackColor2 = Color.Cornsilk
            ttt.Appearance.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
            ttt.Appearance.ForeColor = Color.Black
            uttmTips.AutoPopDelay = 0
            uttmTips.SetUltraToolTip(ctl, ttt)
            uttmTips.ShowToolTip(ctl)
        End Using
    End Sub


    ''' <summary>
    ''' The guide is opened through the shell from the configured root path. Any failure to start
    ''' it, such as a missing file or no program registered for PDF, offers to open a reader
    ''' download page through OpenOrLog.
    ''' </summary>
    Private Sub HelpViewQuickStartGuide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Using ZenneVel.Log.InfoCall
            Dim sPath As String
            Dim dir As String
            dir = FileSureCommon.FileSureConfiguration.GetRootPath()
            sPath = System.IO.Path.Combine(dir, "QuickStart.pdf")
            Try
                System.Diagnostics.Process.Start(sPath)
            Catch ex As Exception
                If MsgBox("Viewing the documentation require the Adobe reader to be installed." & vbCr + vbCr + "Press Yes if you would like to download the Adobe Reader.", MsgBoxStyle.YesNo, "Unable to launch") = MsgBoxResult.Yes Then
                    OpenOrLog("http://www.adobe.com/products/acrobat/readstep2.html")
                End If
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Same launch and fallback as HelpViewQuickStartGuide_Click, for the user guide.
    ''' </summary>
    Private Sub HelpViewUserGuide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Using ZenneVel.Log.InfoCall
            Dim sPath As String
            Dim dir As String
            dir = FileSureCommon.FileSureConfiguration.GetRootPath()
            sPath = System.IO.Path.Combine(dir, "UserGuide.pdf")

            Try
                System.Diagnostics.Process.Start(sPath)
            Catch ex As Exception
                If MsgBox("Viewing the documentation require the Adobe reader to be installed." & vbCr + vbCr + "Press Yes if you would like to download the Adobe Reader.", MsgBoxStyle.YesNo, "Unable to launch") = MsgBoxResult.Yes Then
                    OpenOrLog("http://www.adobe.com/products/acrobat/readstep2.html")
                End If
            End Try
        End Using
    End Sub

    Private Sub MenuWorkstationManage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Using ZenneVel.Log.InfoCall
            ManageWorkStations()
        End Using
    End Sub

    ''' <summary>
    ''' Waits for report definitions in the same way as RunReportDialog. After the schedule dialog
    ''' closes, UpdateTabStats recounts jobs and recipients.
    ''' </summary>
    Private Sub RunScheduleReports()
        Using ZenneVel.Log.InfoCall
            Me.Cursor = Cursors.WaitCursor
            Dim waitDialog As StatusWnd = Nothing
            If Not Utility.ReportsSupport.m_bReportsLoaded And Utility.ReportsSupport.m_loadThread IsNot Nothing Then
                waitDialog = New StatusWnd()
                waitDialog.Show()
                While Utility.ReportsSupport.m_loadThread.IsAlive
                    waitDialog.SetStatusText("Loading report definitions.  Please wait.")
                    Utility.ReportsSupport.m_loadThread.Join(0)
                    System.Threading.Thread.Sleep(250)
                End While
                waitDialog.Close()

            End If
            Dim SchedRptDlg = New FileSureCSharp.Report_dialogs.ScheduleReportsDlg(iFileSureService)
            Me.Cursor = Cursors.Default
            SchedRptDlg.ShowDialog()
            UpdateTabStats()

        End Using
    End Sub
    ''' <summary>
    ''' Monitoring stops before the grid rows and the list are cleared together, so no tick adds
    ''' entries between the two clears. The grid's row count also never exceeds the list that
    ''' CellDataRequested indexes.
    ''' </summary>
    Private Sub SwitchMonitoredMachine(ByVal machineName As String)
        Using ZenneVel.Log.InfoCall
            Me.Cursor = Cursors.WaitCursor
            StopMonitoring()
            udsRealTime.Rows.Clear()
            lRealTimeEntries.Clear()

            StartMonitoring(machineName)
            Me.Cursor = Cursors.Default
        End Using
    End Sub

    Private Function CheckAndConfigureSMTP() As Boolean
        Using ZenneVel.Log.InfoCall
            Dim mailServer As String = ""
            Dim mailPort As Integer = 21
            Dim mailFrom As String = ""
            Dim mailUser As String = ""
            Dim mailPwd As String = ""
            Dim mailDomain As String = ""
            Dim useSsl As Boolean = False
            ' Mail settings come back through ByRef arguments. Only the server name is checked. If
            ' it is blank and the user answers Yes, the result is True only when the SMTP dialog
            ' returns OK; a cancelled dialog gives False. Answering No falls through to True, so
            ' the caller continues.
            Utility.SMTPPool.GetMailSetup(FileSureCommon.FileSureConfiguration.ProductKeyName, mailServer, mailPort, mailFrom, mailUser, mailPwd, mailDomain, useSsl)
            If mailServer.Trim.Length < 1 Then
                If System.Windows.Forms.MessageBox.Show("The SMTP settings are invalid so emails can't be sent." + vbLf + "Would you like to correct the SMTP setting now?", "Invalid SMTP Settings", System.Windows.Forms.MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    Cursor = Cursors.WaitCursor
                    Dim dlgConfigSMTP As FileSureCSharp.Generic_Dialogs.ConfigureSMTPDlg = New FileSureCSharp.Generic_Dialogs.ConfigureSMTPDlg()
                    Cursor = Cursors.Default
                    If dlgConfigSMTP.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                        'this is a result of us cancling configuration... not a fatal error so log try again.
                    Else
                        'they did correct the error
                        Return True
                    End If
                    Return False
                End If
            End If

            Return True
        End Using
    End Function

    ''' <summary>
    ''' The alerts dialog may change the alert set, so UpdateTabStats recounts afterwards.
    ''' </summary>
    Private Sub ManageAlerts()
        Using ZenneVel.Log.InfoCall
            Cursor = Cursors.WaitCursor
            Dim ms As FileSureCSharp.Alert_dialogs.ManageAlertsDlg
            ms = New FileSureCSharp.Alert_dialogs.ManageAlertsDlg(iFileSureService)
            Cursor = Cursors.Default
            ms.ShowDialog()
            UpdateTabStats()
        End Using
    End Sub


    Private Sub ManageSummaries()
        Using ZenneVel.Log.InfoCall
            Cursor = Cursors.WaitCursor
            Dim ms As FileSureCSharp.Summary_Dialogs.ManageSummariesDlg
            ms = New FileSureCSharp.Summary_Dialogs.ManageSummariesDlg(iFileSureService)
            Cursor = Cursors.Default
            ms.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Compares the service's ProductType with the level required. When the product is lower, level
    ''' 2 or 3 shows a missing-feature dialog for that add-on; any other level returns False with no
    ''' dialog. For example, ProductType 2 with neededVersion 3 shows the spoof-feature dialog and
    ''' returns False.
    ''' </summary>
    Public Function DoVersionCheck(ByVal neededVersion As Integer) As Boolean
        Using ZenneVel.Log.InfoCall
            Dim curVersion As Integer = iFileSureService.ProductType
            If curVersion >= neededVersion Then
                Return True
            End If

            Dim dlg As FileSureCSharp.Generic_Dialogs.MissingFeatureDlg = Nothing
            Select Case neededVersion
                Case 2
                    dlg = New FileSureCSharp.Generic_Dialogs.MissingFeatureDlg(FileSureCommon.FileSureConfiguration.DefendProductName, FileSureCommon.FileSureConfiguration.FileSureDefendInfo)
                Case 3
                    dlg = New FileSureCSharp.Generic_Dialogs.MissingFeatureDlg(FileSureCommon.FileSureConfiguration.SpoofProductName, FileSureCommon.FileSureConfiguration.FileSureSpoofInfo)
            End Select
            If Not dlg Is Nothing Then
                dlg.ShowDialog()
            End If

            Return False
        End Using
    End Function

    Public Sub RunEMailAlertWizard()
        'check to see if SMTP is setu up
        Using ZenneVel.Log.InfoCall
            ' Alerts are sent by email, so the wizard opens only when CheckAndConfigureSMTP
            ' returns True.
            If Not CheckAndConfigureSMTP() Then
                Exit Sub
            End If
            Dim dlgAddEditAlert As FileSureCSharp.Alert_dialogs.EmailAlertDlg
            Cursor = Cursors.WaitCursor
            dlgAddEditAlert = New FileSureCSharp.Alert_dialogs.EmailAlertDlg(iFileSureService)
            Cursor = Cursors.Default
            dlgAddEditAlert.ShowDialog()
        End Using
    End Sub

    Public Sub RunScheduleAReportWizard()
        Using ZenneVel.Log.InfoCall
            Cursor = Cursors.WaitCursor
            Dim job As New FileSureCommon.FileSureJob
            Dim dlgAdd As New FileSureCSharp.Report_dialogs.EditJobDlg(job, iFileSureService)
            Cursor = Cursors.Default
            dlgAdd.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Reloading the drop-down reselects the local machine and so restarts its pipe monitoring. The
    ''' gauges are then rebuilt from the service's current list.
    ''' </summary>
    Public Sub HandleReloadManagedMachines()
        LoadMachineDropDown()
        BuildStatusGauges()
    End Sub

    Public Sub ManageWorkStations()
        Using ZenneVel.Log.InfoCall
            'first make sure the credentials are setup

            Dim domain, user, password As String
            Dim bDontLoadGroups As Boolean
            Dim refreshRate As Integer
            Dim securityDomain As String
            domain = ""
            user = ""
            password = ""
            securityDomain = ""
            refreshRate = 0
            ' Login settings come back through ByRef arguments; only the domain is used here.
            iFileSureService.GetLoginInformation(domain, user, password, refreshRate, bDontLoadGroups, securityDomain)

            ' Managing workstations needs stored credentials. A blank domain offers the
            ' credentials dialog, and declining or cancelling it leaves without opening the
            ' workstation dialog.
            If domain.Trim.Length = 0 Then
                If System.Windows.Forms.MessageBox.Show("Managing Workstations requires credentials be set up." + vbLf + "Would you like to do that now?", "Domain Credentials", System.Windows.Forms.MessageBoxButtons.YesNo) = DialogResult.No Then
                    Exit Sub
                End If
                Cursor = Cursors.WaitCursor
                Dim dlgConfig = New FileSureCSharp.Generic_Dialogs.NetworkCrediDlg(iFileSureService)
                Cursor = Cursors.Default
                If dlgConfig.ShowDialog <> Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If
            End If



            ' The managed list is captured before the dialog so it can be compared afterwards. The
            ' service's EndpointLimit is passed in as the dialog's machine cap.
            Dim priorList As List(Of String)
            priorList = FileSureCommon.FileSureConfiguration.GetManagedMachines()
            Dim maxComputers As Integer = iFileSureService.EndpointLimit

            'we need to check the credentials right now.
            Cursor = Cursors.WaitCursor
            Try
                Dim dlgAdd As FileSureCSharp.ManageWorkStationDlg = New FileSureCSharp.ManageWorkStationDlg(iFileSureService, maxComputers)
                Cursor = Cursors.Default
                dlgAdd.ShowDialog()
            Catch ex As Exception
                ZenneVel.Log.Error(ex)
            End Try

            Dim currentList As List(Of String)
            currentList = FileSureCommon.FileSureConfiguration.GetManagedMachines()
            Dim bFound As Boolean
            ' A reload is needed when the lists differ. Different counts settle that at once. With
            ' equal counts, every prior machine is removed from the current copy, and anything
            ' left was swapped in. For example, prior {A, B} and current {A, C} leave C, so the
            ' machines reload. Contains compares names case-sensitively.
            bFound = If(priorList.Count = currentList.Count, False, True)
            If Not bFound Then
                For Each computer As String In priorList
                    If currentList.Contains(computer) Then
                        currentList.Remove(computer) ' We only need to find one not in the list.
                    End If
                Next

                bFound = If(currentList.Count = 0, False, True)
            End If
            If bFound Then
                HandleReloadManagedMachines()
            End If
        End Using
    End Sub

    Private Sub UpdateTabStats()
        Using ZenneVel.Log.InfoCall
            ' Counts alerts, enabled alerts and distinct machines named by enabled alerts. Each
            ' alert's machine text is split on ";" and trimmed, so "PC1; PC2" adds "PC1" and
            ' "PC2". The same CaseLessList is cleared and reused to count distinct recipients of
            ' enabled jobs. Operation counts come from the service only while a connection exists.
            Dim ALERTCOUNT, enbAlertCount, totalEventsToday, numberOfManagedMachines, enabledScheduledJobs, numberOfMachinesBeingMonitored, totalScheduledJobRecipients As Integer
            Dim totalScheduledJobs As Integer
            Dim deniedEventsToday As Integer
            Dim spoofedEventsToday As Integer

            ALERTCOUNT = 0
            enbAlertCount = 0
            totalEventsToday = 0
            numberOfManagedMachines = 0
            enabledScheduledJobs = 0
            numberOfMachinesBeingMonitored = 0
            totalScheduledJobRecipients = 0
            totalScheduledJobs = 0
            spoofedEventsToday = 0
            deniedEventsToday = 0

            Dim unqlst As New Utility.CaseLessList
            Dim alerts As List(Of FileSureCommon.EmailAlert) = FileSureCommon.FileSureConfiguration.LoadAlerts
            For Each alert As FileSureCommon.EmailAlert In alerts
                If alert.m_bEnabled = True Then
                    enbAlertCount += 1
                    Dim aryInputs() As String = alert.m_machines.Split(";")
                    For Each mcnBit As String In aryInputs
                        unqlst.AddString(mcnBit.Trim)
                    Next
                End If
            Next
            ALERTCOUNT = alerts.Count
            numberOfMachinesBeingMonitored = unqlst.Count

            Dim managedMachines As List(Of String) = FileSureCommon.FileSureConfiguration.GetManagedMachines()
            numberOfManagedMachines = managedMachines.Count
            unqlst.Clear()

            Dim jobset As New FileSureCommon.FileSureJobSet
            Dim jobs As List(Of FileSureCommon.FileSureJob) = jobset.GetJobs
            For Each emailjob As FileSureCommon.FileSureJob In jobs
                If emailjob.m_bEnabled Then
                    enabledScheduledJobs += 1
                    For Each emailBit As String In emailjob.m_emailList
                        unqlst.AddString(emailBit.Trim)
                    Next
                End If
            Next
            totalScheduledJobs = jobs.Count
            totalScheduledJobRecipients = unqlst.Count

            If Not iFileSureService Is Nothing Then
                iFileSureService.GetOperationStats(totalEventsToday, deniedEventsToday, spoofedEventsToday)
            End If
        End Using
    End Sub

    Private Sub utbTasks_SelectedTabChanged(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinTabControl.SelectedTabChangedEventArgs)
        UpdateTabStats()
    End Sub

    Private Sub RulesList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        HandleGreyItems()
    End Sub


    Private Sub UltraLabel2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        System.Diagnostics.Process.Start(FileSureCommon.FileSureConfiguration.DorleMexForum)
    End Sub


    Private Sub comboMachinePipe_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comboMachinePipe.SelectedIndexChanged
        Using ZenneVel.Log.InfoCall
            ' Switches to the chosen machine and records its name. The Leave handler compares
            ' against that name.
            SwitchMonitoredMachine(comboMachinePipe.SelectedItem)
            m_monitoredMachine = comboMachinePipe.Text
        End Using
    End Sub

    Private Sub comboMachinePipe_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboMachinePipe.Enter
        ' Records the name before editing starts, so Leave can tell whether typed text changed it.
        m_monitoredMachine = comboMachinePipe.Text
    End Sub

    Private Sub comboMachinePipe_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles comboMachinePipe.Leave
        Dim newValue As String = comboMachinePipe.Text
        ' Text typed into the combo without changing the selection is picked up here. A different
        ' name switches monitoring to it.
        If newValue <> m_monitoredMachine Then
            SwitchMonitoredMachine(newValue)
        End If
    End Sub

    Private Sub lvPipeResults_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Only an uppercase "X" matches. It reconnects to the same machine and clears the
        ' real-time list.
        If e.KeyChar = "X" Then
            SwitchMonitoredMachine(m_monitoredMachine)
        End If
    End Sub

    Dim m_monitoredMachine As String
    Private Sub RuleSourceTab_SelectedTabChanged(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinTabControl.SelectedTabChangedEventArgs)
        HandleGreyItems()
    End Sub

    Private Sub MenuWorkstationBuildDisconnectedConfiguration_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Using ZenneVel.Log.InfoCall
            Dim dlg As SaveFileDialog = New SaveFileDialog
            dlg.Filter = "Registry files (*.reg)|*.reg"
            dlg.FilterIndex = 1
            dlg.RestoreDirectory = True


            If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim withCreds As Boolean
                ' ModifierKeys is read after the save dialog has closed. Credentials are included
                ' only when Ctrl is held at that moment.
                withCreds = If(System.Windows.Forms.Control.ModifierKeys = Keys.Control, True, False)
                FileSureCommon.FileSureConfiguration.BuildDisconnectedRegistryFile(dlg.FileName, withCreds)
            End If
        End Using
    End Sub


    Private Sub bnResearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Using ZenneVel.Log.InfoCall
            Dim dlg As FileSureCSharp.OLAP.OLAPMainDlg
            dlg = New FileSureCSharp.OLAP.OLAPMainDlg(iFileSureService)
            dlg.ShowDialog()
        End Using
    End Sub

    Private Sub mnEventLogFiltering_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Using ZenneVel.Log.InfoCall
            Dim bEnabled As Boolean
            Dim xmlFilters As String
            ' The current filter settings are read from the service, and they are written back
            ' only when the dialog returns OK.
            bEnabled = iFileSureService.MonitorEventLog()
            xmlFilters = iFileSureService.EventLogMonitorFiltersXML()
            Dim dlg As FileSureCSharp.EditEventFiltersDlg
            dlg = New FileSureCSharp.EditEventFiltersDlg()
            dlg.FilteringEnabled = bEnabled
            dlg.FilterXML = xmlFilters
            If dlg.ShowDialog() = DialogResult.OK Then
                iFileSureService.MonitorEventLog = dlg.FilteringEnabled
                iFileSureService.EventLogMonitorFiltersXML = dlg.FilterXML
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Returns the first gauge whose Bounds contain the point, in the order of the Gauges
    ''' collection, or Nothing when the point is outside every gauge.
    ''' </summary>
    Private Function GetGaugeAtPoint(ByVal gc As GaugeControl, ByVal p As Point) As IGauge
        For Each gauge As IGauge In gc.Gauges
            If (gauge.Bounds.Contains(p)) Then
                Return gauge
            End If
        Next
        Return Nothing
    End Function

    Private Function TimeSpanToString(ByVal ts As TimeSpan) As String
        ' Uses the Hours component, so whole days are dropped. For example, 90 minutes gives "01
        ' hrs, 30 mins, 00 secs", and 1 day 2 hours gives "02 hrs, 00 mins, 00 secs".
        Dim returnText As String = String.Format("{0:D2} hrs, {1:D2} mins, {2:D2} secs", ts.Hours, ts.Minutes, ts.Seconds)
        Return returnText
    End Function

    Private Sub ttcMachineStatus_GetActiveObjectInfo(ByVal sender As Object, ByVal e As DevExpress.Utils.ToolTipControllerGetActiveObjectInfoEventArgs) Handles ttcMachineStatus.GetActiveObjectInfo
        Using ZenneVel.Log.InfoCall
            Dim gc As DevExpress.XtraGauges.Win.GaugeControl = CType(e.SelectedControl, DevExpress.XtraGauges.Win.GaugeControl)
            Dim g As IGauge = GetGaugeAtPoint(gc, e.ControlMousePosition)
            If g Is Nothing Then
                Return
            End If

            ' The gauge under the mouse is looked up in m_statusGuageMap. An empty span string
            ' from LastContactSpanAsString is shown as "No contact".
            Dim machineStatus As FileSureInterface.ManagedMachineStatus = Me.m_statusGuageMap.Item(g)
            Dim span As String = machineStatus.LastContactSpanAsString()
            Dim description As String
            If String.IsNullOrEmpty(span) Then
                description = machineStatus.MachineName + vbLf + "Last contact: " + "No contact"
            Else
                description = machineStatus.MachineName + vbLf + "Last contact: " + machineStatus.LastContactSpanAsString + " ago"
            End If
            e.Info = New DevExpress.Utils.ToolTipControlInfo(g, description, False, DevExpress.Utils.ToolTipIconType.Application)
        End Using
    End Sub

    Private Sub GaugeControl1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GaugeControl1.Click
        Using ZenneVel.Log.InfoCall(System.Reflection.MethodBase.GetCurrentMethod.ToString)
            ' The event arguments are cast to MouseEventArgs to get the click location. That works
            ' when WinForms raises Click from a mouse click.
            Dim mouseArgs As System.Windows.Forms.MouseEventArgs = CType(e, System.Windows.Forms.MouseEventArgs)
            Dim g As IGauge = GetGaugeAtPoint(Me.GaugeControl1, mouseArgs.Location)
            If g Is Nothing Then
                Return
            End If

            Dim machineStatus As FileSureInterface.ManagedMachineStatus = Me.m_statusGuageMap.Item(g)
            If machineStatus Is Nothing Then
                Exit Sub
            End If
            ' A status with no published summary tables gets a message; otherwise the details
            ' dialog opens for that machine.
            If machineStatus.StatusSummary.Tables.Count() = 0 Then
                MessageBox.Show("No additional information available.", "No published summaries found.")
                Exit Sub
            Else
                Dim dlg As FileSureCSharp.Endpoint_management.MachineStatusDetailsDlg = New FileSureCSharp.Endpoint_management.MachineStatusDetailsDlg(Me.iFileSureService, machineStatus)
                dlg.ShowDialog()
            End If
        End Using
    End Sub


    Private Sub menuDeployWithCreds_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Using ZenneVel.Log.InfoCall
            Dim dlg As SaveFileDialog = New SaveFileDialog
            dlg.Filter = "Registry files (*.reg)|*.reg"
            dlg.FilterIndex = 1
            dlg.RestoreDirectory = True


            If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Unlike the Ctrl-dependent handler above, this one always writes the credentials
                ' into the file.
                FileSureCommon.FileSureConfiguration.BuildDisconnectedRegistryFile(dlg.FileName, True)
            End If
        End Using
    End Sub

    Private Sub upbConfigure_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles upbConfigure.Click
        ' Shows the options menu at the mouse position.
        Me.cmsOptions.Show(System.Windows.Forms.Cursor.Position)
    End Sub


    Private Sub udsRealTime_CellDataRequested(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinDataSource.CellDataRequestedEventArgs) Handles udsRealTime.CellDataRequested
        ' Caching is off so the grid asks again every time. Trimming at the front of
        ' lRealTimeEntries shifts which entry each row index refers to. An unknown column key gets
        ' "Unknown".
        e.CacheData = False
        Dim rte As RealTimeEntry = lRealTimeEntries(e.Row.Index)

        Select Case e.Column.Key
            Case "Time"
                e.Data = rte.EntryTime
            Case "Username"
                e.Data = rte.User
            Case "Operation"
                e.Data = rte.OperationName
            Case "File"
                e.Data = rte.FileName
            Case Else
                e.Data = "Unknown"
        End Select
    End Sub

    Private Sub ugRealTime_InitializeRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeRowEventArgs) Handles ugRealTime.InitializeRow
        ' The row color comes from the entry at the same list index, set when RealTimeEntry parsed
        ' the message.
        Dim rte As RealTimeEntry = lRealTimeEntries(e.Row.ListIndex)
        e.Row.Appearance.BackColor = rte.BackColor
    End Sub

    Private Sub NetworkCredentialsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NetworkCredentialsToolStripMenuItem.Click
        Using ZenneVel.Log.InfoCall
            Dim dlgConfig = New FileSureCSharp.Generic_Dialogs.NetworkCredNoGroupDlg(iFileSureService)
            dlgConfig.ShowDialog()
        End Using
    End Sub



    Private Sub EnterLicenseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnterLicenseToolStripMenuItem.Click
        Using ZenneVel.Log.InfoCall
            Dim rtn As Boolean
            Dim dlg As FileSureCSharp.License.EnterLicenseDlg
            Dim licProtect As FileSureCommon.FileSureCryptoLicense
            ' Same license setup and Ctrl-to-remove behavior as HelpRegister_Click.
            licProtect = New FileSureCommon.FileSureCryptoLicense()
            licProtect.StorageMode = LicenseStorageMode.External
            licProtect.LicenseServiceURL = "https://activation.vendor.example/Service.asmx"
            licProtect.ValidationKey = "YOUR_VALIDATION_KEY"
            rtn = licProtect.Load()
            If System.Windows.Forms.Control.ModifierKeys = Windows.Forms.Keys.Control Then
                licProtect.Remove()
                MessageBox.Show("License removed")
                Return
            End If
            dlg = New FileSureCSharp.License.EnterLicenseDlg(Me.iFileSureService, licProtect)

            dlg.ShowDialog()
        End Using
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        Using ZenneVel.Log.InfoCall
            ' Same dialog choice as HelpAbout_Click.
            If String.IsNullOrEmpty(FileSureCommon.FileSureConfiguration.TitleBarAddition) = False Then
                Dim adlg As ResellerAbout
                adlg = New ResellerAbout(Me.iFileSureService)
                adlg.ShowDialog()
            Else
                Dim adlg As About
                adlg = New About(Me.iFileSureService)
                adlg.ShowDialog()
            End If
        End Using
    End Sub

    Private Sub UltraPictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UltraPictureBox1.Click
        ' Shows the reporting menu at the mouse position.
        cmsReporting.Show(System.Windows.Forms.Cursor.Position)
    End Sub

    Private Sub tsmiManageWorkStations_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiManageWorkStations.Click
        ManageWorkStations()
    End Sub

    Private Sub tsmiViewData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiViewData.Click
        RunSliceDiceDlg()
    End Sub

    Private Sub tsmiRunReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiRunReport.Click
        RunReportDialog()
    End Sub

    Private Sub tsmiReportJobs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiReportJobs.Click

        ' Holding Ctrl opens the alert manager instead of the scheduled reports.
        If Control.ModifierKeys = Keys.Control Then
            ManageAlerts()
            Exit Sub
        End If
        RunScheduleReports()
    End Sub

    Private Sub EditDefaultAddress()
        Dim sDefaultEmail As String
        sDefaultEmail = FileSureCommon.FileSureConfiguration.GetStringValue("DefaultEmail", "")
        ' The current address is offered for editing. Only an OK result saves, and the saved text
        ' is trimmed.
        Dim dlg As New FileSureCSharp.Generic_Dialogs.GetSingleString("Default email address", "Enter the email address for alerts and scheduled reports.", sDefaultEmail)
        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            FileSureCommon.FileSureConfiguration.SetStringValue("DefaultEmail", dlg.m_editText.Trim())

        End If
    End Sub

    Private Sub tsmiEmailAddress_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiEmailAddress.Click
        ' HandleGreyItems runs right after the edit, so the warning changes at once instead of at
        ' the next timer tick.
        EditDefaultAddress()

        HandleGreyItems()
    End Sub


    Private Sub llWarning_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llWarning.LinkClicked
        EditDefaultAddress()

        HandleGreyItems()
    End Sub

    Private Sub bnRunReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnRunReport.Click
        RunReportDialog()
    End Sub

    Private Sub llRunAReport_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llRunAReport.LinkClicked
        RunReportDialog()
    End Sub

    Private Sub bnSearchAuditLogs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnSearchAuditLogs.Click
        RunSliceDiceDlg()
    End Sub

    Private Sub llSearchAuditLogs_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llSearchAuditLogs.LinkClicked
        RunSliceDiceDlg()
    End Sub

    Private Sub LaunchWorkSureURL()
        ' Opens the configured address with the shell's default handler.
        System.Diagnostics.Process.Start(FileSureCommon.FileSureConfiguration.WorkSureURL)
    End Sub

    Private Sub bnWorkSure_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnWorkSure.Click
        LaunchWorkSureURL()
    End Sub


    Private Sub llWorkSure_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llWorkSure.LinkClicked
        LaunchWorkSureURL()
    End Sub
End Class
