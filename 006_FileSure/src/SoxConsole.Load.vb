' Starts the console as a single instance and, when the form loads, shows a splash screen,
' connects to the local service, checks the license and the caller's access, and then fills the
' rule lists, status gauges, machine drop-down and help menu. SoxConsole_Load drives the whole
' sequence. It reads registry settings first because building the gauges depends on the indicator
' style, and it closes the splash dialog before showing its own message boxes or dialogs. The
' splash dialog is created on a separate thread and shared through the splashdlg field, which Load
' polls until that field is set. Helper functions count rule names while ignoring the type prefix
' that LoadRulesListBox adds, and they derive "Copy of" names that do not clash with existing
' ones.
Imports FileSureInterface
Imports FileSureInterface.Helper
Imports Utility
Imports Utility.RALRAREXLog
Imports FileSureCommon
Imports System.Threading
Imports DevExpress.XtraGauges.Win
Imports DevExpress.XtraGauges.Win.Base
Imports DevExpress.XtraGauges.Win.Gauges.State
Imports DevExpress.XtraGauges.Core.Model
Imports DevExpress.XtraGauges.Core.Drawing
Imports DevExpress.XtraEditors
Imports FileSureCSharp
Imports System.Xml

Partial Public Class SoxConsole
    Inherits System.Windows.Forms.Form


    <STAThread()> _
    Public Shared Sub Main()
        Dim currentThread As Thread = Thread.CurrentThread
        currentThread.Name = "Main"
        Log.Info("Entering Main")
        Dim CanCreateNew As Boolean
        ' The named mutex is created already owned. CanCreateNew comes back False when a mutex
        ' with this name already exists, which means another console instance is holding it.
        Dim mtxApplicationMustBeOnce As New Mutex(True, "FileSureConsoleOnlyOnce", CanCreateNew)
        If Not CanCreateNew Then
            MessageBox.Show("The " & FileSureConfiguration.ProductName & " console is already running.", FileSureConfiguration.CompanyName)
            Return
        End If

        Application.SetUnhandledExceptionMode(UnhandledExceptionMode.Automatic)
        Application.Run(New SoxConsole())
        ' This keeps the mutex reachable until Application.Run returns, so it cannot be collected
        ' and released while the form is still open.
        GC.KeepAlive(mtxApplicationMustBeOnce)
    End Sub

    ''' <summary>
    ''' This rebuilds both rule lists from the service. Local rules go into clbRulesList with their
    ''' rule object attached, and master rules go into MasterRulesList without it. Each item's check
    ''' state comes from the rule's Active flag.
    ''' </summary>
    Private Sub LoadRulesListBox()
        Using Log.InfoCall()

            If iFileSureService Is Nothing Then
                Exit Sub
            End If

            ' The flag stays False while the lists are being refilled. It becomes True only after
            ' both loops finish, so an exception that escapes either loop leaves it False.
            bDoneLoadingRules = False

            clbRulesList.Items.Clear()
            MasterRulesList.Items.Clear()
            Dim i As Int16
            Dim irulecount As Int16

            irulecount = Convert.ToInt16(iFileSureService.GetLocalRuleCount)
            For i = 0 To irulecount - 1
                Dim iFileSureRule As IFileSureRule = iFileSureService.GetLocalRule(Convert.ToUInt32(i))

                Try
                    ' A MissingMemberException or any other exception is logged and the rule is
                    ' skipped.
                    Dim scratch2 As String = iFileSureRule.RuleName  ' Just referencing .RuleName throws an exception if there's a problem unmarshalling the return value.
                Catch De As MissingMemberException
                    Log.Error(De)
                    Continue For
                Catch E As Exception
                    Log.Error(E)
                    Continue For
                End Try

                If iFileSureRule IsNot Nothing Then
                    Dim strRuleName As String = iFileSureRule.RuleName
                    Dim bActive As Boolean = iFileSureRule.Active
                    ' ResponseType picks the label prefix: 1 for auditing, 2 for deny, 34 for
                    ' vault and 16 for spoof. Any other value keeps the bare rule name.
                    ' CountInstancesOfString later strips these prefixes by looking for the first
                    ' " - ".
                    Select Case iFileSureRule.ResponseType
                        Case 1
                            strRuleName = "Auditing rule - " + strRuleName
                        Case 2
                            strRuleName = "Deny rule - " + strRuleName
                        Case 34
                            strRuleName = "Vault rule - " + strRuleName
                        Case 16
                            strRuleName = "Spoof Rule - " + strRuleName
                    End Select

                    Dim lRuleNum As Long = iFileSureRule.NearlyUniqueId
                    ' NearlyUniqueId is stored with the item beside the display text. This lets an
                    ' item be matched to its rule even when two rules show the same name.
                    clbRulesList.Items.Add(New RuleListItem(strRuleName, lRuleNum, iFileSureRule), bActive)

                End If
            Next

            irulecount = Convert.ToInt16(iFileSureService.GetMasterRuleCount)
            For i = 0 To irulecount - 1

                Dim iFileSureRule As IFileSureRule = iFileSureService.GetMasterRule(Convert.ToUInt32(i))
                If iFileSureRule IsNot Nothing Then
                    Dim strRuleName As String = iFileSureRule.RuleName
                    Dim bActive As Boolean = iFileSureRule.Active

                    ' Master rules get a prefix only for response types 1 and 2, and type 2 is
                    ' labelled "Defend" here instead of "Deny".
                    Select Case iFileSureRule.ResponseType
                        Case 1
                            strRuleName = "Auditing Rule - " + strRuleName
                        Case 2
                            strRuleName = "Defend Rule - " + strRuleName
                    End Select

                    Dim lRuleNum As Long = iFileSureRule.NearlyUniqueId
                    MasterRulesList.Items.Add(New RuleListItem(strRuleName, lRuleNum), bActive)

                End If
            Next

            bDoneLoadingRules = True
        End Using
    End Sub

    ''' <summary>
    ''' This runs on the splash thread. splashdlg is assigned before the registry check, so the wait
    ''' loop in SoxConsole_Load ends even when the splash screen is hidden. ShowDialog then blocks
    ''' this thread until the dialog is closed.
    ''' </summary>
    Private Sub ShowSplashScreen()
        'determine if we are hiding the splashscreen from the registry.

        Using Log.InfoCall()
            splashdlg = New Splash(Me)

            Dim regKey As Microsoft.Win32.RegistryKey = FileSureConfiguration.GetFileSureKey()
            ' When the HideSplashScreen value is missing, it defaults to False, so the splash
            ' screen is shown.
            Dim bHideSplashScreen As Boolean = regKey.GetValue("HideSplashScreen", False)
            regKey.Close()

            If Not bHideSplashScreen Then
                splashdlg.ShowDialog()
            End If
        End Using


    End Sub

    ''' <summary>
    ''' This adds one state-indicator gauge with a caption label to gaugeControl and returns it. The
    ''' indicator has five states, and StateIndex 0 starts it on the first one.
    ''' </summary>
    Private Function InitializeGauge(ByVal gaugeControl As GaugeControl, ByVal lableName As String) As StateIndicatorGauge
        ' Create states.
        Dim blueState As New IndicatorState()
        Dim redState As New IndicatorState()
        Dim greyState As New IndicatorState()
        Dim blackState As New IndicatorState()
        Dim flashingState As New IndicatorState()
        ' Create a DXStateIndicatorGauge.
        Dim stateGauge As New StateIndicatorGauge()
        ' Create an indicator.
        Dim indicator As New StateIndicatorComponent()
        Dim lb1 As New LabelComponent()

        ' The BeginInit calls here and the EndInit calls further down bracket the configuration,
        ' so each component applies its settings as a batch.
        CType(stateGauge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(indicator, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(lb1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()

        ' Add the DXStateIndicatorGauge to the GaugeControl.
        gaugeControl.Gauges.Add(stateGauge)

        ' Specify arbitrary coordinates where 
        ' the upper-left corner of the DXStateIndicatorGauge 
        ' will be located within the GaugeControl's client area.
        stateGauge.Bounds = New System.Drawing.Rectangle(6, 6, 155, 155)

        ' Add the indicator to the state gauge.
        stateGauge.Indicators.Add(indicator)

        ' Specify arbitrary coordinates where 
        ' the center of the indicator will be located within the DXStateIndicatorGauge.
        stateGauge.Name = "sig" & gaugeControl.Gauges.Count.ToString

        ' The name suffix is read after the gauge has been added, so the first gauge gets the
        ' names "sig1", "sic1" and "lb11".
        indicator.Center = New DevExpress.XtraGauges.Core.Base.PointF2D(124, 124)
        indicator.Name = "sic" & gaugeControl.Gauges.Count.ToString

        ' Specify the index of the initial state.
        indicator.StateIndex = 0

        ' Name and configure the appearance of the states.
        blueState.Name = "State1"
        redState.Name = "State2"
        greyState.Name = "State3"
        blackState.Name = "State4"
        flashingState.Name = "State5"
        ' m_iIndicators selects the shape set. Style 0 sets shapes for all five states, while
        ' styles 1 and 2 set only the first three. Any other value sets none, and the library's
        ' default shapes stay in place.
        If m_iIndicators = 0 Then
            blueState.ShapeType = StateIndicatorShapeType.Shape15
            redState.ShapeType = StateIndicatorShapeType.Shape16
            greyState.ShapeType = StateIndicatorShapeType.Shape17
            blackState.ShapeType = StateIndicatorShapeType.Shape18
            flashingState.ShapeType = StateIndicatorShapeType.Shape19
        ElseIf m_iIndicators = 1 Then
            blueState.ShapeType = StateIndicatorShapeType.Shape4
            redState.ShapeType = StateIndicatorShapeType.Shape3
            greyState.ShapeType = StateIndicatorShapeType.Shape2
        ElseIf m_iIndicators = 2 Then
            blueState.ShapeType = StateIndicatorShapeType.Shape23
            redState.ShapeType = StateIndicatorShapeType.Shape22
            greyState.ShapeType = StateIndicatorShapeType.Shape21
        End If

        ' Add the states to the Collection of States.
        indicator.States.AddRange(New IIndicatorState() {blueState, redState, _
            greyState, blackState, flashingState})

        'i know, it looks cheesy, but it's all that the gauge allows, and it gets the point across really well.
        stateGauge.Labels.AddRange(New LabelComponent() {lb1})

        lb1.AppearanceText.Font = New System.Drawing.Font("Tahoma", 13.0!)
        lb1.AppearanceText.TextBrush = New DevExpress.XtraGauges.Core.Drawing.SolidBrushObject("Color:Black")

        lb1.Name = "lb1" & gaugeControl.Gauges.Count.ToString
        ' The label sits under the indicator: the indicator's center is at (124,124) and the label
        ' is at (125,235). ZOrder -1001 controls the label's draw order relative to the indicator.
        lb1.Position = New DevExpress.XtraGauges.Core.Base.PointF2D(125.0!, 235.0!)
        lb1.Shader = New OpacityShader("")
        lb1.Text = lableName

        lb1.ZOrder = -1001

        CType(lb1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(stateGauge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(indicator, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(True)

        gaugeControl.DoLayout()

        Return stateGauge

    End Function


    ''' <summary>
    ''' This rebuilds one gauge per managed machine, using the statuses the service reports. It does
    ''' nothing when ShowStatusGauges is off.
    ''' </summary>
    Private Sub BuildStatusGauges()

        Using Log.InfoCall()
            If FileSureConfiguration.ShowStatusGauges = False Then
                Return
            End If

            Dim statuses As ArrayList = iFileSureService.GetRemoteMachineStatuses
            Dim customSorter As IComparer = New Utility.CompareOnToStringNoCase()
            ' The statuses are sorted with CompareOnToStringNoCase before any gauges are added,
            ' which sets the order in which the gauges are created.
            statuses.Sort(customSorter)

            GaugeControl1.Gauges.Clear()
            ' The gauges and the map are cleared together, so every key in m_statusGuageMap is a
            ' gauge that currently exists. Each gauge then maps to the ManagedMachineStatus whose
            ' MachineName is its caption.
            m_statusGuageMap.Clear()
            For Each o As Object In statuses
                Dim mms As ManagedMachineStatus = CType(o, ManagedMachineStatus)
                Dim g As StateIndicatorGauge = InitializeGauge(GaugeControl1, mms.MachineName)
                m_statusGuageMap.Item(g) = mms
            Next
        End Using
    End Sub


    ''' <summary>
    ''' This returns True only when the evaluation dialog is accepted and the license status
    ''' afterwards is Valid. If the dialog is declined, or the status is anything else, it returns
    ''' False.
    ''' </summary>
    Private Function HandleLicenseDialog(ByVal license As FileSureCommon.FileSureCryptoLicense) As Boolean
        Using Log.InfoCall()
            Dim evalDlg As New LogicNP.CryptoLicensing.EvaluationInfoDialog(license)
            evalDlg.ShowInTaskbar = False

            evalDlg.ProductName = "FileSure 3.0"
            evalDlg.PurchaseURL = "https://purchase.example/Purchase/Default.aspx"

            evalDlg.Icon = My.Resources.UserEdit
            evalDlg.ShowOfflineActivationButton = True

            evalDlg.TopMost = False
            If Not license.ShowEvaluationInfoDialog(evalDlg) Then
                Return False
            End If
            ' If we are here, the license agreement was accepted.
            If license.Status <> LogicNP.CryptoLicensing.LicenseStatus.Valid Then
                Return False
            End If
            ' ****************************************************************************************
            ' License is in a valid activated state. You can now run your application.
            ' ****************************************************************************************
            Return True
        End Using
    End Function

    ''' <summary>
    ''' Startup order matters here. The settings are read before the service connection, because
    ''' BuildStatusGauges uses m_iIndicators. Rules, group membership and stats are loaded before
    ''' the access check, and the menus are built only after access has been granted.
    ''' </summary>
    Private Sub SoxConsole_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        Using Log.InfoCall()

            Dim regKey As Microsoft.Win32.RegistryKey = FileSureConfiguration.GetFileSureKey()

            ' When the HideDomainInRealtime value is missing, it defaults to True.
            bHideDomain = regKey.GetValue("HideDomainInRealtime", True)

            Dim dlp As Integer = FileSureConfiguration.GetIntValue("DLP", 0)
            ' A missing TimeOut value gives -1, which is passed as-is to ConnectToService.
            Dim iTimeOut As Integer = regKey.GetValue("TimeOut", -1)
            regKey.Close()


            m_iIndicators = FileSureConfiguration.GetIntValue("IndicatorStyle", 1)

            Control.CheckForIllegalCrossThreadCalls = False
            Dim splashThread As New Thread(New ThreadStart(AddressOf ShowSplashScreen))
            splashThread.Name = "SplashScreen"
            ' ShowSplashScreen blocks in ShowDialog, so it runs on its own thread to let loading
            ' continue on this one.
            splashThread.Start()

            ' Wait until the Splash screen gets shown
            While splashdlg Is Nothing
                ' This polls every 100 ms until the splash thread has created the dialog, so the
                ' later StartClose calls have an object to close.
                Thread.Sleep(100)
            End While

            Log.Info("SoxConsole::splashThread started")

            closeApp = False

            Try
                Dim remoteServer As String = ""
                ' On failure, ConnectToService fills remoteServer. That text becomes the message
                ' of the exception thrown below, which the Catch then logs.
                iFileSureService = ConnectToService("127.0.0.1", remoteServer, iTimeOut)
                If iFileSureService Is Nothing Then
                    Throw New Exception(remoteServer)
                End If

                BuildStatusGauges()

                SoxCommon.gFileSureContext.m_iFileSureService = iFileSureService
            Catch ex As Exception
                Log.Error(ex)
                closeApp = True

            End Try

            ' A failed connection is handled in two ways: it either throws inside the Try or
            ' leaves iFileSureService Nothing. Both end here, where the user sees a message and
            ' the application exits before any rules or license are touched.
            If iFileSureService Is Nothing Then

                Log.Error("iFileSureService Is Nothing")
                If splashdlg IsNot Nothing Then
                    splashdlg.StartClose()
                End If
                MessageBox.Show("Unable to connect to the " & FileSureConfiguration.ServiceName & ".  Please verify that the service is running and try again.", FileSureConfiguration.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Application.Exit()
                Exit Sub
            End If


            ' Create an instance of the FileSureCryptoLicense object to load the license.
            Dim license As New FileSureCommon.FileSureCryptoLicense()
            license.StorageMode = LogicNP.CryptoLicensing.LicenseStorageMode.ToRegistry

            license.LicenseServiceURL = "https://activation.example/Service.asmx" ' URL of the Vault web service.
            license.ValidationKey = "YOUR_VALIDATION_KEY" ' Copy and paste your validation key here.

            Dim fileLoaded As Boolean = license.Load()
            ' With an evaluation license, the trial reminder must return OK, or the application
            ' exits. After OK, the service is told to start processing and filtering before the
            ' rest of the form is loaded.
            If license.IsEvaluationLicense Then

                If splashdlg IsNot Nothing Then
                    splashdlg.StartClose()
                End If

                Dim dialog As New FileSureCSharp.License.TrialReminderDlg(iFileSureService, license)
                Dim dlgResult As DialogResult = dialog.ShowDialog()
                If dlgResult <> System.Windows.Forms.DialogResult.OK Then
                    RALRAREXLog.Info("Closing due to trial dlg abort")

                    Application.Exit()
                    Exit Sub
                Else
                    iFileSureService.StartProcessing()
                    iFileSureService.StartFiltering()
                End If
            End If

            Dim bLicenseExpires As Boolean = license.HasDateExpires

            LoadRulesListBox()


            ' The status timer is enabled only after the rule lists are filled.
            tmStatusUpdate.Enabled = True

            SoxCommon.LoadGroupMembershipFromSoxService()

            'Update Auditing-Add machine filter can show only the managed machines from service
            UpdateStats()

            If splashdlg IsNot Nothing Then
                splashdlg.StartClose()
            End If

            ' The caller's two access flags are fetched here. When both are False, the user is
            ' told which local groups grant access, and the form closes.
            iFileSureService.GetCallerAccess(bFullaccess, bViewExport)

            ' Close and Application.Exit do not leave this method, so Exit Sub follows them.
            If bFullaccess = False And bViewExport = False Then
                Dim fullAccessGroup As String = ""
                Dim viewExportGroup As String = ""
                Dim bRestrictionEnabled As Boolean = False

                iFileSureService.GetAccessGroups(fullAccessGroup, viewExportGroup, bRestrictionEnabled)
                Dim msgbx As String = "You do not have sufficient security to access auditing data." + vbCrLf + _
                "Access is limited to membership within " + fullAccessGroup + " and " + viewExportGroup + " local groups."

                MessageBox.Show(msgbx, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Close()
                System.Windows.Forms.Application.Exit()
                Exit Sub


            End If

            LoadMachineDropDown()

            ' A DLP value of 0 turns the lock link into an "Export to Access" action. Any other
            ' value turns it into the data vault action and gives it the shield image.
            If dlp = 0 Then
                llLockFile.Text = "Export to Access"
                llLockDesc.Text = "Export the FileSure log to Microsoft Access"

            Else
                llLockFile.Text = "Define Data Vault"
                llLockDesc.Text = "Protect files from being misused."
                bnLockFile.Appearance.Image = My.Resources.Shield
            End If

            ' The menu item for viewing rules on remote machines is enabled only when
            ' HasCredentials returns True.
            ViewRemoteMachineRulesToolStripMenuItem.Enabled = HasCredentials()
            BuildHowToMenu()

            SaveCloudFile()
            FileSureCloudSupport.ForcePullBackground()

        End Using

    End Sub


    ''' <summary>
    ''' This builds a menu item from the node's Title, ImageIndex and URI attributes. A missing
    ''' Title gives empty text, a missing ImageIndex gives no image (-1), and a missing URI leaves
    ''' the Tag as an empty string.
    ''' </summary>
    Public Function NodeToMenu(ByVal node As XmlNode) As ToolStripMenuItem
        Dim titleString As String = ""
        Dim ImageIndex As Integer = -1

        Dim titleattribute As XmlAttribute = node.Attributes("Title")
        If Not (titleattribute Is Nothing) Then
            titleString = titleattribute.Value
        End If

        Dim iconattribute As XmlAttribute = node.Attributes("ImageIndex")
        If Not (iconattribute Is Nothing) Then
            ' If ImageIndex is not a number, Convert.ToInt32 throws. In BuildHowToMenu, that
            ' exception is logged and the whole help menu is left out.
            ImageIndex = Convert.ToInt32(iconattribute.Value)
        End If

        Dim URIString As String = ""
        Dim uriattribute As XmlAttribute = node.Attributes("URI")
        If Not (uriattribute Is Nothing) Then
            URIString = uriattribute.Value
        End If

        Dim retVal As New ToolStripMenuItem(titleString)
        If ImageIndex > -1 Then
            retVal.Image = ilVideosAndHowTos.Images(ImageIndex)
        End If
        ' The URI is stored in Tag so that LaunchTag can open it when a leaf item is clicked.
        retVal.Tag = URIString

        Return retVal
    End Function

    ''' <summary>
    ''' This turns the embedded XML into a two-level menu. The root MenuItem becomes the top entry,
    ''' each SideMenuItem becomes a submenu, and each Item becomes a clickable leaf.
    ''' </summary>
    Private Sub BuildHowToMenu()
        Using Log.InfoCall()
            Dim doc As New XmlDocument
            doc.LoadXml(My.Resources.VideosAndHowToMenuXML)

            Try
                Dim root As XmlNode = doc.SelectSingleNode("MenuItem")
                Dim topMenuItem As ToolStripMenuItem = NodeToMenu(root)

                Dim topLevelNodes As XmlNodeList = doc.SelectNodes("MenuItem/SideMenuItem")
                For Each topLevelNode As XmlNode In topLevelNodes
                    Dim topLevelMenuItem = NodeToMenu(topLevelNode)

                    Dim secondLeveNodes As XmlNodeList = topLevelNode.SelectNodes("Item")
                    For Each secondLeveNode As XmlNode In secondLeveNodes
                        Dim leafMenuItem = NodeToMenu(secondLeveNode)
                        AddHandler leafMenuItem.Click, AddressOf LaunchTag
                        topLevelMenuItem.DropDownItems.Add(leafMenuItem)
                    Next

                    topMenuItem.DropDownItems.Add(topLevelMenuItem)
                Next


                ' The finished tree is attached only at the end. If building fails partway, the
                ' Catch logs the error and nothing is added to msMainMenu.
                msMainMenu.Items.Add(topMenuItem)

            Catch ex As Exception
                RALRAREXLog.Error(ex)
            End Try
        End Using
    End Sub

    Sub LaunchTag(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Using Log.InfoCall()


            Dim menuitem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
            Dim launch As String = menuitem.Tag

            Try
                ' Process.Start hands the Tag string to the shell. An empty or invalid URI throws,
                ' and the Catch only logs it.
                Process.Start(launch)
            Catch ex As Exception
                RALRAREXLog.Error(ex)
            End Try

        End Using
    End Sub

    Private Sub LoadMachineDropDown()

        Using Log.InfoCall()

            ' The local machine name is added when it is missing, so the drop-down always offers
            ' at least this machine.
            m_managedMachines = FileSureConfiguration.GetManagedMachines
            If Not m_managedMachines.Contains(System.Environment.MachineName) Then
                m_managedMachines.Add(System.Environment.MachineName)
            End If

            comboMachinePipe.Items.Clear()

            If m_managedMachines.Count = 0 Then
                comboMachinePipe.Items.Add(System.Environment.MachineName)
                comboMachinePipe.SelectedIndex = 0
                comboMachinePipe.Enabled = False
            Else
                ' The loop sets SelectedItem to the local machine name on every pass, so the combo
                ' ends with the local machine selected once its entry has been added.
                For Each machName As String In m_managedMachines
                    comboMachinePipe.Items.Add(machName)
                    comboMachinePipe.SelectedItem = System.Environment.MachineName
                Next
            End If
        End Using
    End Sub

    <Runtime.CompilerServices.MethodImpl(Runtime.CompilerServices.MethodImplOptions.NoInlining Or Runtime.CompilerServices.MethodImplOptions.NoOptimization)> _
    Private Sub RunDemo()

        Thread.Sleep(1000)
        'first, open the demo file
        Dim dir As String = FileSureConfiguration.GetRootPath
        If dir Is Nothing Then
            Exit Sub
        End If

        Dim DemoPath As String = dir & "DemoFile.doc"
        Dim tempfile As String = System.IO.Path.GetTempFileName()

        FileCopy(DemoPath, tempfile)

        Dim s As String

        FileOpen(1, DemoPath, OpenMode.Input)
        s = LineInput(1)                ' Read line of data.
        FileClose(1)

        FileOpen(1, DemoPath, OpenMode.Output)
        WriteLine(1, "this is a test write")
        FileClose(1)
        Kill(DemoPath)

        Rename(tempfile, DemoPath)
        Dim i As Integer
        While (lvPipeResults.Items.Count = 0 And i < 4)
            Thread.Sleep(500)
            i += 1
        End While

        MessageBox.Show("For demonstration purposes, we generated a couple of rule matches.", "Trial Demonstration")

    End Sub

    Private Sub Groom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Groom all monitored machines
        Using Log.InfoCall()
            ' Grooming is requested from the service as a single call, with no arguments and no
            ' result checked here.
            iFileSureService.Groom()
        End Using
    End Sub

    'function to count the number of unique entries in listbox based on parameter string
    Public Function CountInstancesOfString(ByVal str As String, ByVal listbx As CheckedListBoxControl) As Int16
        Dim iCount As Int16 = 0
        For i As Int16 = 0 To listbx.Items.Count - 1

            Dim itemtxt As String = listbx.Items(i).ToString

            Dim iFoundAt As Integer = itemtxt.IndexOf(" - ")

            ' This keeps the text after the first " - ", e.g. "Deny rule - Foo" gives "Foo". When
            ' there is no " - ", IndexOf returns -1 and the whole text is kept.
            Dim rulename As String = itemtxt
            ' The rules added in LoadRulesListBox always have a prefix, so their bare names are
            ' what get compared. The comparison ignores case because both sides are uppercased.
            If iFoundAt >= 0 Then rulename = itemtxt.Substring(iFoundAt + 3)

            If rulename.ToUpper = str.ToUpper Then
                iCount = iCount + 1
            End If

        Next
        Return iCount
    End Function

    'appends "copy of" to string until it is not found in listbx

    Public Function GenCopyofInNecceary(ByVal str As String, ByVal listbx As CheckedListBoxControl, ByVal isEdit As Boolean) As String
        Dim fStr As String = str

        ' This adds "Copy of " until no list item has the name. For example, if "Foo" and "Copy of
        ' Foo" both exist, "Foo" becomes "Copy of Copy of Foo". Each pass makes the name longer,
        ' and the list is finite, so the loop ends.
        While True
            Dim iCount As Int16 = CountInstancesOfString(fStr, listbx)

            If iCount = 0 Then
                Return fStr
            Else
                ' When isEdit is True and the name matches exactly one item, that single match is
                ' accepted and the name is returned unchanged.
                If isEdit And iCount = 1 Then Return fStr
                fStr = "Copy of " + fStr
            End If
        End While

    End Function

    ''' <summary>
    ''' Any existing match adds a prefix here, whatever value is passed for isEdit. For example,
    ''' when "Foo" exists once, the result is "Copy of Foo".
    ''' </summary>
    Public Function GenCopyofInNeccearyNotEditing(ByVal str As String, ByVal listbx As CheckedListBoxControl, ByVal isEdit As Boolean) As String
        Dim fStr As String = str

        While True
            Dim iCount As Int16 = CountInstancesOfString(fStr, listbx)

            If iCount = 0 Then
                Return fStr
            Else
                fStr = "Copy of " + fStr
            End If
        End While

    End Function

End Class
