''' <summary>
''' Lets an administrator view and change the service's configuration in a modal form. On Load it
''' fills the two group lists from the service, then copies settings from the service and from the
''' registry key returned by FileSureConfiguration.GetFileSureKey into the controls, and then greys
''' dependent controls. Most checkbox and text-change events call HandleGreyItems, which greys those
''' controls and decides whether OK may be pressed. The advanced options live in private fields
''' rather than controls; AdvancedServerOptionsDlg edits them, and SaveSettings writes them back
''' with the rest. OK may test the login, then saves, starts loading group membership and closes;
''' the two blackout dialogs write to the service at once, however this form is later closed.
''' </summary>
Public Class Configure

    ''' <summary>
    ''' Stays False while Configure_Load copies saved values into the controls, so the
    ''' CheckedChanged and TextChanged events that those assignments raise return early from
    ''' HandleGreyItems instead of greying controls against half-loaded state.
    ''' </summary>
    Dim bDoneLoading As Boolean = False

    ''' <summary>
    ''' The service is only stored here; it is first used in Configure_Load, which runs when the
    ''' form is shown, so the field is set before any call through it.
    ''' </summary>
    Public Sub New(ByVal iService As FileSureInterface.IFileSureService)
        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.m_iService = iService

    End Sub

    ''' <summary>
    ''' Fills the group lists first, so the saved group names set later by LoadSettings appear in
    ''' controls that already hold the choices. Then it loads the values, lifts the loading guard,
    ''' and greys controls once against the finished state.
    ''' </summary>
    Private Sub Configure_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim sGroup As String
        Dim sGroupList As String = m_iService.GetLocalGroups()
        Dim groups() As String
        ' Splits on commas into at most 1000 pieces, and any remainder stays in the last piece. An
        ' empty list still gives one empty string, which is added as a blank item.
        groups = sGroupList.Split(New Char() {CChar(",")}, 1000)
        For Each sGroup In groups
            ' Each name is trimmed, so "Admins, Users" adds "Admins" and "Users" without the
            ' leading space.
            FullAccess.Items.Add(sGroup.Trim)
            ViewExport.Items.Add(sGroup.Trim)
        Next

        LoadSettings()
        bDoneLoading = True
        HandleGreyItems()
    End Sub

    ''' <summary>
    ''' Tests the trimmed domain and user name and the password as typed, as OK saves them, without
    ''' saving them; the result is only shown.
    ''' </summary>
    Private Sub TestLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TestLogin.Click
        Dim passed As Boolean

        Dim sDomainName As String = DomainName.Text.Trim
        Dim sUsername As String = Username.Text.Trim
        Dim sPassword As String = Password.Text

        ' Shows the wait cursor while the service call blocks, then restores the arrow before the
        ' result box appears.
        Me.Cursor = Cursors.WaitCursor
        passed = m_iService.TestLoginInformation(sDomainName, sUsername, sPassword)
        Me.Cursor = Cursors.Arrow
        If passed Then
            MessageBox.Show("Login Test Passed!", FileSureCommon.FileSureConfiguration.ProductName)
        Else
            MessageBox.Show("Login Test Failed!", FileSureCommon.FileSureConfiguration.ProductName)
        End If

    End Sub

    ''' <summary>
    ''' Copies configuration into the form from three places: the service's getters and properties,
    ''' the registry key for UI and proxy preferences, and FileSureConfiguration for the ping and
    ''' path-transformation settings. Values that cannot be shown as stored are clamped or defaulted
    ''' first.
    ''' </summary>
    Private Sub LoadSettings()
        Using Utility.RALRAREXLog.Log.InfoCall()
            Dim sFullAccess As String = ""
            Dim sViewExport As String = ""
            Dim sNetUseName As String = ""
            Dim sNetUseUID As String = ""
            Dim sNetUsePWD As String = ""
            Dim dwRealRefreshRate As Integer
            Dim dwConsolidationRate As Integer
            Dim bNetUseDontLoadGroups As Boolean
            Dim sDomainList As String = ""
            Dim timeOutInSeconds As Integer
            Dim hKey As Microsoft.Win32.RegistryKey

            ' The locals are passed in to be filled. The refresh rate arrives in seconds and is
            ' shown in minutes.
            m_iService.GetLoginInformation(sNetUseName, sNetUseUID, sNetUsePWD, dwRealRefreshRate, bNetUseDontLoadGroups, sDomainList)
            ' Converts seconds to whole minutes using CInt's round-half-to-even. For example, 3600
            ' gives 60, 90 gives 2, and 30 gives 0, which the next clamp raises to 1.
            dwRealRefreshRate = CInt(dwRealRefreshRate / 60)
            ' The service keeps a "don't load groups" flag, so the checkbox shows its inverse.
            ' SaveSettings inverts it back.
            cbLoadGroupMembership.Checked = Not bNetUseDontLoadGroups
            DomainName.Text = sNetUseName
            Username.Text = sNetUseUID
            Password.Text = sNetUsePWD
            ' A minimum of one minute, the same floor SaveSettings applies before multiplying back
            ' to seconds.
            If dwRealRefreshRate < 1 Then dwRealRefreshRate = 1
            RefreshRate.Text = dwRealRefreshRate.ToString()

            hKey = FileSureCommon.FileSureConfiguration.GetFileSureKey
            ' Missing registry values fall back to the defaults given here; this warning is shown
            ' unless it was turned off. SaveSettings writes Booleans through SetValue as text, and
            ' the implicit conversion reads that text back.
            Dim bValue As Boolean = hKey.GetValue("ShowRuleStateWarning", True)
            ShowRuleStateWarning.Checked = bValue
            Dim bHideValue As Boolean = hKey.GetValue("HideSplashScreen", False)
            cbHideSplashScreen.Checked = bHideValue
            bHideValue = hKey.GetValue("HideDomainInRealtime", False)
            cbHideRealtimeMonitor.Checked = bHideValue

            Dim bProxyEnabled As Boolean = hKey.GetValue("ProxyEnabled", False)
            cbEnableProxy.Checked = bProxyEnabled
            Dim sProxyAddress As String = hKey.GetValue("ProxyAddress", "")
            tbProxyAddress.Text = sProxyAddress
            ' A missing port reads as 0.
            Dim dwProxyPort As Integer = hKey.GetValue("ProxyPort", 0)
            uneProxyPort.Value = dwProxyPort

            Dim dwServerSentinalEnabled As Boolean
            ' Returns the full-access and view/export group text and the server-security flag. The
            ' text is set on the combos directly, so it may be a value that is not among the
            ' listed groups.
            m_iService.GetAccessGroups(sFullAccess, sViewExport, dwServerSentinalEnabled)
            cbEnableServerSecurity.Checked = dwServerSentinalEnabled
            FullAccess.Text = sFullAccess
            ViewExport.Text = sViewExport
            ' The key is closed here because nothing after this point reads the registry.
            hKey.Close()

            Dim dwNewServerHeartbeatEnabled As Boolean
            m_iService.GetServerSettings(dwNewServerHeartbeatEnabled, timeOutInSeconds, dwConsolidationRate)
            cbHeartBeat.Checked = dwNewServerHeartbeatEnabled
            HeartBeatInterval.Value = timeOutInSeconds
            ' Consolidation is shown as at least 30, the same floor SaveSettings enforces.
            If dwConsolidationRate < 30 Then dwConsolidationRate = 30
            ConsolidationInterval.Text = CStr(dwConsolidationRate)
            cbPullRules.Checked = m_iService.PullFromMaster
            tbPullRate.Value = m_iService.PullRate
            ' A stored pull rate of 0 is shown as 90, and a push rate of 0 as 60 below.
            ' HandleGreyItems disables OK whenever either rate is 0, so without these defaults an
            ' unset rate would block saving.
            If tbPullRate.Value = 0 Then
                tbPullRate.Value = 90
            End If

            tbMasterComputer.Text = m_iService.MasterMachineName
            cbPushMaster.Checked = m_iService.PushToFolder
            tbPushRate.Value = m_iService.PushRate
            If tbPushRate.Value = 0 Then
                tbPushRate.Value = 60
            End If

            tbPushFolder.Text = m_iService.PushFolder
            cbPublish.Checked = m_iService.AutoExportEnabled
            ntbPublishRate.Value = m_iService.ExportRate
            ntbPublishAge.Value = m_iService.ExportRecordAge
            tbPublishFolder.Text = m_iService.ExportPath
            cbIncludeAllSlaves.Checked = m_iService.AutoExportForAllMachines
            ntbCollaspeRate.Value = m_iService.CollaspeTime
            ' From here the filter, backup and summary-database options go into the Advanced
            ' Server Options fields rather than controls. They only become visible through
            ' bnAdvancedServerOptions_Click.
            bIsIncludeFilters = m_iService.IncludeOrExclude
            fileFilters = m_iService.FileFilters
            processFilters = m_iService.ProcessFilters
            bIgnoreNTSystem = m_iService.IgnoreSystem
            bIgnoreDirectories = m_iService.IgnoreDirectories
            bAuditBackups = m_iService.AuditBackupIntent
            tbSyslogAddress.Text = m_iService.SyslogAddress

            bSummaryPreLoadEnabled = m_iService.SummaryPreLoadEnabled
            dwSummaryPreLoadDays = m_iService.SummaryPreLoadDays
            bPersistSummaryDatabase = m_iService.PersistSummaryDatabase
            dwDatabaseCompessionLevel = m_iService.DatabaseCompessionLevel
            dwDatabaseCompressionDelay = m_iService.DatabaseCompressionDelay
            bRuntimeDatabaseIntegritryCheck = m_iService.RuntimeDatabaseIntegritryCheck
            cbEnableWebEvents.Checked = m_iService.AllowWebEventsToBeSent
            cbAllowServiceToBeStopped.Checked = m_iService.AllowServiceToStopped
            cbEnableACS.Checked = m_iService.WriteEventsToSecurityLog
            cbDisablePrintAuditing.Checked = m_iService.DisablePrintAuditing
            cbPing.Checked = FileSureCommon.FileSureConfiguration.SkipPing
            ' The saved transformation is used directly as the combo's index, so its value must
            ' fall within the combo's item range.
            comboTransformation.SelectedIndex = FileSureCommon.FileSureConfiguration.PathTransformation
        End Using
    End Sub
    ''' <summary>
    ''' Writes the form back in a set order: registry UI and proxy preferences first, then login,
    ''' server and access-group settings through their setter methods, then the service properties,
    ''' and finally the ping setting to FileSureConfiguration. Numeric text boxes are parsed with
    ''' Val, so non-numeric text becomes 0.
    ''' </summary>
    Private Sub SaveSettings()
        Using Utility.RALRAREXLog.Log.InfoCall()
            Dim bHeartBeatEnabled As Boolean
            Dim timeOutInSeconds As Integer
            Dim iConsolidationRate As Integer
            Dim sDomain As String
            Dim sNetUseUID As String
            Dim sNetUsePWD As String
            Dim dwRealRefreshRate As Integer
            Dim hKey As Microsoft.Win32.RegistryKey

            hKey = FileSureCommon.FileSureConfiguration.GetFileSureKey
            hKey.SetValue("ShowRuleStateWarning", ShowRuleStateWarning.Checked)
            hKey.SetValue("HideSplashScreen", cbHideSplashScreen.Checked)
            hKey.SetValue("HideDomainInRealtime", cbHideRealtimeMonitor.Checked)
            hKey.SetValue("ProxyEnabled", cbEnableProxy.Checked)
            hKey.SetValue("ProxyAddress", tbProxyAddress.Text.Trim)
            ' The numeric editor's Value is converted to Int32, so the port is stored as a number
            ' rather than as text.
            hKey.SetValue("ProxyPort", Convert.ToInt32(uneProxyPort.Value))
            hKey.Close()

            bHeartBeatEnabled = cbHeartBeat.Checked
            timeOutInSeconds = CType(HeartBeatInterval.Value, Integer)
            ' The heartbeat interval is raised to at least 30 seconds on save, whatever the editor
            ' allowed.
            If timeOutInSeconds < 30 Then timeOutInSeconds = 30
            ' Val reads only the leading number: "45s" gives 45, while "abc" gives 0, which the
            ' clamp then raises to 30.
            iConsolidationRate = CType(Val(ConsolidationInterval.Text), Integer)
            If iConsolidationRate < 30 Then iConsolidationRate = 30
            sDomain = DomainName.Text.Trim
            sNetUseUID = Username.Text.Trim
            sNetUsePWD = Password.Text
            dwRealRefreshRate = CInt(RefreshRate.Value)
            If dwRealRefreshRate < 1 Then dwRealRefreshRate = 1
            ' For example, 5 minutes becomes 300 seconds, the unit LoadSettings divides back by
            ' 60.
            dwRealRefreshRate = dwRealRefreshRate * 60  'Refresh rate must be stored as seconds

            ' The checkbox means "load groups", while the service stores the opposite, hence the
            ' Not.
            m_iService.SetLoginInformation(sDomain, sNetUseUID, sNetUsePWD, dwRealRefreshRate, Not cbLoadGroupMembership.Checked)
            m_iService.SetServerSettings(bHeartBeatEnabled, timeOutInSeconds, iConsolidationRate)
            m_iService.SetAccessGroups(FullAccess.Text, ViewExport.Text, cbEnableServerSecurity.Checked)
            m_iService.PullFromMaster = cbPullRules.Checked
            m_iService.PullRate = CInt(Val(tbPullRate.Text))
            m_iService.MasterMachineName = tbMasterComputer.Text
            m_iService.PushToFolder = cbPushMaster.Checked
            m_iService.PushRate = CInt(Val(tbPushRate.Text))
            ' The folder text passes through GetUNCPath before it is stored, so the service may
            ' hold a different form of the path than the one typed here. The publish folder below
            ' is handled the same way.
            m_iService.PushFolder = Utility.UsefulFunctions.GetUNCPath(tbPushFolder.Text)
            m_iService.AutoExportEnabled = cbPublish.Checked
            m_iService.ExportRate = CInt(Val(ntbPublishRate.Text))
            m_iService.ExportRecordAge = CInt(Val(ntbPublishAge.Text))
            m_iService.ExportPath = Utility.UsefulFunctions.GetUNCPath(tbPublishFolder.Text)
            m_iService.AutoExportForAllMachines = cbIncludeAllSlaves.Checked
            m_iService.CollaspeTime = CInt(Val(ntbCollaspeRate.Text))
            ' These values come from the fields that AdvancedServerOptionsDlg edits. If that
            ' dialog was never opened, the values read in LoadSettings are written back unchanged.
            m_iService.IncludeOrExclude = bIsIncludeFilters
            m_iService.FileFilters = fileFilters.Trim
            m_iService.ProcessFilters = processFilters.Trim
            m_iService.IgnoreSystem = bIgnoreNTSystem
            m_iService.IgnoreDirectories = bIgnoreDirectories
            m_iService.AuditBackupIntent = bAuditBackups
            m_iService.SyslogAddress = tbSyslogAddress.Text

            m_iService.SummaryPreLoadEnabled = bSummaryPreLoadEnabled
            m_iService.SummaryPreLoadDays = dwSummaryPreLoadDays
            m_iService.PersistSummaryDatabase = bPersistSummaryDatabase
            m_iService.DatabaseCompessionLevel = dwDatabaseCompessionLevel
            m_iService.DatabaseCompressionDelay = dwDatabaseCompressionDelay
            m_iService.RuntimeDatabaseIntegritryCheck = bRuntimeDatabaseIntegritryCheck
            m_iService.AllowWebEventsToBeSent = cbEnableWebEvents.Checked
            m_iService.AllowServiceToStopped = cbAllowServiceToBeStopped.Checked
            m_iService.WriteEventsToSecurityLog = cbEnableACS.Checked
            m_iService.DisablePrintAuditing = cbDisablePrintAuditing.Checked
            ' The transformation index is read from FileSureConfiguration but written to the
            ' service's PathTransformation property.
            m_iService.PathTransformation = comboTransformation.SelectedIndex

            ' The ping setting is kept in FileSureConfiguration rather than in the service,
            ' matching where LoadSettings read it.
            FileSureCommon.FileSureConfiguration.SkipPing = cbPing.Checked

        End Using
    End Sub

    ''' <summary>
    ''' Recomputes which controls are enabled, and whether OK is allowed, from the current check
    ''' states and text. It is called after loading, from change events, and after every browse or
    ''' options dialog.
    ''' </summary>
    Private Sub HandleGreyItems()
        ' Returns early during Configure_Load, while values are still being assigned.
        If Not bDoneLoading Then Exit Sub
        HeartBeatInterval.Enabled = cbHeartBeat.Checked
        HeartbeatLabel.Enabled = cbHeartBeat.Checked

        FullAccess.Enabled = cbEnableServerSecurity.Checked
        ViewExport.Enabled = cbEnableServerSecurity.Checked
        ViewExportLabel.Enabled = cbEnableServerSecurity.Checked
        FullAccessLabel.Enabled = cbEnableServerSecurity.Checked

        pnPullRulePanel.Enabled = cbPullRules.Checked
        pnPushLogsPanel.Enabled = cbPushMaster.Checked
        pnPublishOptions.Enabled = cbPublish.Checked

        ' OK starts enabled and each rule below can only turn it off.
        Dim bOKEnabled As Boolean = True
        If cbPullRules.Checked Then
            If tbMasterComputer.Text.Trim.Length = 0 Then bOKEnabled = False
            ' Pulling from this machine is rejected, and the comparison ignores case. With
            ' "server1" typed on a computer named "SERVER1", Compare returns 0 and OK is disabled.
            If String.Compare(tbMasterComputer.Text.Trim, System.Environment.MachineName, True) = 0 Then
                bOKEnabled = False
            End If
        End If
        If cbPushMaster.Checked Then
            bOKEnabled = bOKEnabled And (tbPushFolder.Text.Trim.Length <> 0)
        End If

        If cbPublish.Checked Then
            bOKEnabled = bOKEnabled And (tbPublishFolder.Text.Trim.Length <> 0)
        End If
        ' These rate checks apply even when pull or push is unchecked, so a 0 rate blocks OK
        ' either way.
        If tbPullRate.Value = 0 Then bOKEnabled = False
        If tbPushRate.Value = 0 Then bOKEnabled = False
        bnOK.Enabled = bOKEnabled


        lblGroupMembership.Enabled = cbLoadGroupMembership.Checked
        RefreshRate.Enabled = cbLoadGroupMembership.Checked
        lblGroupMembership2.Enabled = cbLoadGroupMembership.Checked
        bnConfigureSecondDomain.Enabled = cbLoadGroupMembership.Checked

        lblProxyAddress.Enabled = cbEnableProxy.Checked
        tbProxyAddress.Enabled = cbEnableProxy.Checked
        uneProxyPort.Enabled = cbEnableProxy.Checked
        lblProxyPort.Enabled = cbEnableProxy.Checked

        ' The warning appears when the domain name equals this computer's name, again ignoring
        ' case.
        lblWarning.Visible = System.String.Compare(DomainName.Text.Trim, System.Environment.MachineName, True) = 0

    End Sub

    ''' <summary>
    ''' Saves and closes only if the login test passes or is skipped. A failed test keeps the form
    ''' open with focus on the domain field.
    ''' </summary>
    Private Sub IDOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bnOK.Click
        Using Utility.RALRAREXLog.Log.InfoCall()
            Dim passed As Boolean

            Dim sDomainName As String = DomainName.Text
            Dim sUsername As String = Username.Text
            Dim sPassword As String = Password.Text


            ' Holding exactly Ctrl+Alt while clicking skips the login test. The equality means
            ' Ctrl+Alt+Shift still runs the test.
            If System.Windows.Forms.Form.ModifierKeys = (System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) Then
                GoTo GetOnWithIt
            End If

            ' The test runs only when both the domain and the user name are non-blank. The
            ' untrimmed values are passed to the service, unlike TestLogin_Click.
            If (sDomainName.Trim.Length > 0) And _
               (sUsername.Trim.Length > 0) Then
                passed = m_iService.TestLoginInformation(sDomainName, sUsername, sPassword)
                If Not passed Then
                    System.Windows.Forms.MessageBox.Show("Invalid Login Credentials. Login test failed.", FileSureCommon.FileSureConfiguration.ProductName)
                    ' Setting DialogResult to None stops the form from closing after this click.
                    Me.DialogResult = Windows.Forms.DialogResult.None
                    DomainName.Focus()
                    Exit Sub
                End If
            End If
GetOnWithIt:
            SaveSettings()
            ' Group membership loading starts only after SaveSettings has given the service the
            ' new login settings.
            SoxCommon.LoadGroupMembershipOnThread()
            Me.DialogResult = Windows.Forms.DialogResult.OK

        End Using
    End Sub

    Private Sub cbHeartBeat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbHeartBeat.CheckedChanged
        HandleGreyItems()
    End Sub

    Private Sub EnableServerSecurity_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbEnableServerSecurity.CheckedChanged
        HandleGreyItems()
    End Sub

    Private Sub cbPullRules_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbPullRules.CheckedChanged
        HandleGreyItems()
    End Sub

    Private Sub cbPushMaster_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbPushMaster.CheckedChanged
        HandleGreyItems()
    End Sub

    Private Sub cbPublish_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbPublish.CheckedChanged
        HandleGreyItems()
    End Sub

    ''' <summary>
    ''' Copies the advanced-option fields into a new AdvancedServerOptionsDlg and copies them back
    ''' only on OK. Cancel leaves the fields, and therefore what SaveSettings writes, unchanged.
    ''' </summary>
    Private Sub bnAdvancedServerOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnAdvancedServerOptions.Click
        Using Utility.RALRAREXLog.Log.InfoCall()
            Dim dlg As AdvancedServerOptionsDlg

            Me.Cursor = Cursors.WaitCursor
            dlg = New AdvancedServerOptionsDlg
            dlg.tbFileFilters.Text = fileFilters
            dlg.tbProcessFilters.Text = processFilters
            dlg.cbIgnoreOSFiles.Checked = bIgnoreNTSystem
            dlg.cbIgnoreFolderOpens.Checked = bIgnoreDirectories
            ' The dialog asks whether to ignore backups while the field records whether to audit
            ' them, so the value is inverted both ways.
            dlg.cbIgnoreBackups.Checked = Not bAuditBackups
            ' The Include and Exclude radio buttons are set as opposites so that exactly one is
            ' checked.
            dlg.rbExclude.Checked = Not bIsIncludeFilters
            dlg.rbInclude.Checked = bIsIncludeFilters
            dlg.cbEnableSummaryPreloading.Checked = bSummaryPreLoadEnabled
            dlg.umePreloadDays.Value = dwSummaryPreLoadDays
            dlg.cbPersistSummaryDatabase.Checked = bPersistSummaryDatabase
            dlg.umeCompressionLevel.Value = dwDatabaseCompessionLevel
            dlg.umeCompressionSleep.Value = dwDatabaseCompressionDelay
            dlg.cbRunTimeDatabaseIntegrityChecks.Checked = bRuntimeDatabaseIntegritryCheck
            Me.Cursor = Cursors.Default
            ' The wait cursor covered only the dialog's construction and setup; it is reset before
            ' the modal dialog shows.
            If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
                fileFilters = dlg.tbFileFilters.Text.Trim
                ' Filters are normalized to semicolon separators with no spaces, so "*.tmp, *.log"
                ' becomes "*.tmp;*.log".
                fileFilters = fileFilters.Replace(","c, ";"c)
                fileFilters = fileFilters.Replace(" ", "")
                processFilters = dlg.tbProcessFilters.Text.Trim
                bIgnoreNTSystem = dlg.cbIgnoreOSFiles.Checked
                bIgnoreDirectories = dlg.cbIgnoreFolderOpens.Checked
                ' Include is taken as "not Exclude", so if neither radio button is checked the
                ' filters are treated as include filters.
                bIsIncludeFilters = Not dlg.rbExclude.Checked
                bAuditBackups = Not dlg.cbIgnoreBackups.Checked
                bSummaryPreLoadEnabled = dlg.cbEnableSummaryPreloading.Checked
                dwSummaryPreLoadDays = dlg.umePreloadDays.Value
                bPersistSummaryDatabase = dlg.cbPersistSummaryDatabase.Checked
                dwDatabaseCompessionLevel = dlg.umeCompressionLevel.Value
                dwDatabaseCompressionDelay = dlg.umeCompressionSleep.Value
                bRuntimeDatabaseIntegritryCheck = dlg.cbRunTimeDatabaseIntegrityChecks.Checked
            End If
            dlg.Dispose()
            ' Greys controls again after the dialog, whether or not it returned OK.
            HandleGreyItems()
        End Using
    End Sub

    Private Sub bnExportBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnExportBrowse.Click
        Me.Cursor = Cursors.WaitCursor
        Dim dlg As New System.Windows.Forms.FolderBrowserDialog
        dlg.Description = "Select the folder where you would like to publish the auditing data."

        ' Starts the folder browser at the current text. On OK the chosen path replaces it, and
        ' TextChanged re-runs the OK checks.
        dlg.SelectedPath = tbPublishFolder.Text
        Me.Cursor = Cursors.Default
        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            tbPublishFolder.Text = dlg.SelectedPath
        End If
        dlg.Dispose()
        HandleGreyItems()
    End Sub

    Private Sub bnBrowseForLogPush_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnBrowseForLogPush.Click
        Me.Cursor = Cursors.WaitCursor
        Dim dlg As New System.Windows.Forms.FolderBrowserDialog
        dlg.Description = "Select the folder where you would like to push the auditing data store."

        ' The push folder browser works the same way, seeded with the current push folder.
        dlg.SelectedPath = tbPushFolder.Text
        Me.Cursor = Cursors.Default
        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            tbPushFolder.Text = dlg.SelectedPath
        End If
        dlg.Dispose()
        HandleGreyItems()
    End Sub

    Private Sub bnBrowseForPull_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnBrowseForPull.Click
        Me.Cursor = Cursors.WaitCursor

        ' Computers are enumerated before the picker opens, under the wait cursor, because the
        ' listing can take time.
        Dim listOfComputers As List(Of String) = Utility.UsefulFunctions.EnumComputersViaDirectory()
        Dim dlg As New PickComputerDlg(listOfComputers)
        ' The current master name preselects the picker. On OK the picker's choice is written back
        ' to the text box.
        dlg.m_currentMachine = tbMasterComputer.Text
        Me.Cursor = Cursors.Default
        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            tbMasterComputer.Text = dlg.m_currentMachine
        End If
        dlg.Dispose()
        HandleGreyItems()
    End Sub

    Private Sub tbMasterComputer_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbMasterComputer.TextChanged
        HandleGreyItems()
    End Sub

    Private Sub HeartBeatInterval_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeartBeatInterval.TextChanged
        HandleGreyItems()
    End Sub

    Private Sub tbPullRate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbPullRate.TextChanged
        HandleGreyItems()
    End Sub

    Private Sub tbPushRate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbPushRate.TextChanged
        HandleGreyItems()
    End Sub

    Private Sub tbPushFolder_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbPushFolder.TextChanged
        HandleGreyItems()
    End Sub

    Private Sub ntbPublishRate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ntbPublishRate.TextChanged
        HandleGreyItems()
    End Sub

    Private Sub ntbPublishAge_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ntbPublishAge.TextChanged
        HandleGreyItems()
    End Sub

    Private Sub tbPublishFolder_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbPublishFolder.TextChanged
        HandleGreyItems()
    End Sub

    Private Sub lbPushFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbPushFolder.Click

    End Sub

    Private Sub lbPushRate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbPushRate.Click

    End Sub

    Private Sub lbPullRate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbPullRate.Click

    End Sub

    Private Sub upbServerInfo_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles upbWebConsoleInfo.MouseHover
        Dim sPrompt As String = ""
        sPrompt += FileSureCommon.FileSureConfiguration.ProductName & " has an included Web Console interface that you can" & vbLf
        sPrompt += "use in conjunction with the Publish feature.  Authorized users" & vbLf
        sPrompt += "will be able to view up-to-date audit data at their workstations." & vbLf & vbLf
        sPrompt += "To set up this complimentary feature, please see 'Using the Web" & vbLf
        sPrompt += "Console' in chapter 3 of the User Guide located in the Help menu."
        ' The sender is cast to Control, so this handler must only be attached to controls.
        Dim senderControl As Control = DirectCast(sender, Control)
        Dim ttInfo As New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo(sPrompt, Infragistics.Win.ToolTipImage.Info, "Did you know?", Infragistics.Win.DefaultableBoolean.True)
        ttInfo.Appearance.BackColor = Color.White
        ttInfo.Appearance.BackColor2 = Color.Cornsilk
        ttInfo.Appearance.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
        ttInfo.Appearance.ForeColor = Color.Black
        ' The tooltip is rebuilt and attached to the hovered control on every hover, then shown at
        ' once instead of waiting for the normal hover delay.
        uttmTips.AutoPopDelay = 0
        uttmTips.SetUltraToolTip(senderControl, ttInfo)
        uttmTips.ShowToolTip(senderControl)
    End Sub

    Private Sub bnBrowseForSyslog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnBrowseForSyslog.Click
        Me.Cursor = Cursors.WaitCursor

        ' The same computer picker as the pull browse, retitled for choosing the syslog host and
        ' seeded with the current syslog address.
        Dim listOfComputers As List(Of String) = Utility.UsefulFunctions.EnumComputersViaDirectory()
        Dim dlg As New PickComputerDlg(listOfComputers)
        dlg.m_title = "Select Syslog server"
        dlg.m_description = "Select the computer that hosts the Syslog application."
        dlg.m_currentMachine = tbSyslogAddress.Text
        Me.Cursor = Cursors.Default
        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            tbSyslogAddress.Text = dlg.m_currentMachine
        End If
        dlg.Dispose()
        HandleGreyItems()
    End Sub

    Private Sub Publish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Set once in the constructor and used for every read and write of service settings in this
    ''' form.
    ''' </summary>
    Dim m_iService As FileSureInterface.IFileSureService
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbLoadGroupMembership.CheckedChanged
        HandleGreyItems()
    End Sub

    Private Sub cbEnableProxy_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbEnableProxy.CheckedChanged
        HandleGreyItems()
    End Sub

    Private Sub bnConfigureSecondDomain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnConfigureSecondDomain.Click
        Dim dlg As FileSureCSharp.Generic_Dialogs.NetworkCrediDlg
        ' The dialog receives the same service instance. Its result is not examined here.
        dlg = New FileSureCSharp.Generic_Dialogs.NetworkCrediDlg(m_iService, True)
        dlg.ShowDialog()
        dlg.Dispose()
    End Sub

    Private Sub upbACSIntegration_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles upbACSIntegration.MouseHover
        Dim sPrompt As String = ""
        sPrompt += FileSureCommon.FileSureConfiguration.ProductName & " events will be written to the Windows Security Log." & vbLf & vbLf
        sPrompt += "Audit object access must be enabled for ACS integration to work."
        Dim senderControl As Control = DirectCast(sender, Control)
        Dim ttInfo As New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo(sPrompt, Infragistics.Win.ToolTipImage.Info, "What's this mean?", Infragistics.Win.DefaultableBoolean.True)
        ttInfo.Appearance.BackColor = Color.White
        ttInfo.Appearance.BackColor2 = Color.Cornsilk
        ttInfo.Appearance.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
        ttInfo.Appearance.ForeColor = Color.Black
        uttmTips.AutoPopDelay = 0
        uttmTips.SetUltraToolTip(senderControl, ttInfo)
        uttmTips.ShowToolTip(senderControl)
    End Sub

    ''' <summary>
    ''' Edits the push blackout slots in TimeSlotsDlg and writes them to the service as soon as that
    ''' dialog returns OK. This happens separately from SaveSettings, so a later Cancel on this form
    ''' does not undo it.
    ''' </summary>
    Private Sub bnPushBlackout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnPushBlackout.Click
        Using Utility.RALRAREXLog.Log.InfoCall()
            Dim slots As List(Of Byte)
            slots = m_iService.PushBlackoutCells
            Dim dlg As New FileSureCSharp.Generic_Dialogs.TimeSlotsDlg(slots)
            If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                m_iService.PushBlackoutCells = dlg.Slots
            End If
            dlg.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' Works like the push blackout handler, using the service's publish blackout cells.
    ''' </summary>
    Private Sub bnPublishBlackout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnPublishBlackout.Click
        Using Utility.RALRAREXLog.Log.InfoCall()
            Dim slots As List(Of Byte)
            slots = m_iService.PublishBlackoutCells
            Dim dlg As New FileSureCSharp.Generic_Dialogs.TimeSlotsDlg(slots)
            If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                m_iService.PublishBlackoutCells = dlg.Slots
            End If
            dlg.Dispose()
        End Using
    End Sub

    Private Sub lblWarning_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblWarning.MouseHover
        Dim sPrompt As String = ""
        sPrompt += "Unless this computer is a domain controller, it is unlikely "
        sPrompt += "that managed workstations will be able to connect to it."
        Dim senderControl As Control = DirectCast(sender, Control)
        Dim ttInfo As New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo(sPrompt, Infragistics.Win.ToolTipImage.Warning, "Warning", Infragistics.Win.DefaultableBoolean.True)
        ttInfo.Appearance.BackColor = Color.White
        ttInfo.Appearance.BackColor2 = Color.Cornsilk
        ttInfo.Appearance.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
        ttInfo.Appearance.ForeColor = Color.Black
        uttmTips.AutoPopDelay = 0
        uttmTips.SetUltraToolTip(senderControl, ttInfo)
        uttmTips.ShowToolTip(senderControl)
    End Sub

#Region "Advanced Server Options"

    ''' <summary>
    ''' These fields hold the advanced options between LoadSettings, AdvancedServerOptionsDlg and
    ''' SaveSettings, because no control on this form shows them.
    ''' </summary>
    Private fileFilters As String
    Private processFilters As String
    Private bIsIncludeFilters As Boolean
    Private bIgnoreNTSystem As Boolean
    Private bIgnoreDirectories As Boolean
    ''' <summary>
    ''' True means backups are audited. AdvancedServerOptionsDlg shows the opposite, as "ignore
    ''' backups".
    ''' </summary>
    Private bAuditBackups As Boolean
    Private bSummaryPreLoadEnabled As Boolean
    Private dwSummaryPreLoadDays As Integer
    Private bPersistSummaryDatabase As Boolean
    Private dwDatabaseCompessionLevel As Integer
    Private dwDatabaseCompressionDelay As Integer
    Private dwTransfomationIndex As Integer
    Private bRuntimeDatabaseIntegritryCheck As Boolean

#End Region

End Class
