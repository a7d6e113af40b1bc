' Launches the console form's task actions and keeps the views they touch up to date. Each link
' label and its matching button call the same Run or Manage method, which builds a wizard or
' dialog over iFileSureService and shows it modally. When a rule wizard ends with OK, the method
' reloads the rules list, selects the new rule by the ID the dialog exposes, then calls
' SaveCloudFile. Other handlers fill the status tab counters, track which machine the pipe view
' monitors, and import, export or copy rules through temporary files.
Imports Utility
Imports Utility.RALRAREXLog

Imports FileSureCSharp
Imports FileSureCSharp.Wizards
Imports FileSureInterface
Imports TracerX
Imports DevExpress.Utils
Imports DevExpress.XtraGauges.Core.Drawing
Imports DevExpress.XtraGauges.Base
Imports DevExpress.XtraGauges.Core.Model
Imports DevExpress.XtraGauges.Core.Base
Imports DevExpress.XtraEditors
Imports Infragistics.Win.UltraWinGrid
Imports DevExpress.XtraGauges.Win.Gauges.Circular
Imports DevExpress.XtraGauges.Win
Imports FileSureCommon
Imports System.IO
Imports System.Threading
Imports FileSureCommon.FileSureConfiguration

Partial Public Class SoxConsole
    Inherits System.Windows.Forms.Form

#Region "Fileguard.PRO Command  Menu wrappers"

    '-------------------------------------------------------------------------------------
    '   
    ' Brings up Wizard dialogs to walk the Analyst through a sequence
    ' of dialogs that ends up creating a Rule.
    '   
    '-------------------------------------------------------------------------------------

    Public Sub RunProtectIPWizard()

        ' Runs the Protect IP wizard. The version check comes first, so a failed check exits
        ' before the cursor changes or any dialog is built.
        Dim dlg As ProtectIPWizardDlg
        Dim suggestedName As String

        Using Log.InfoCall

            ' DoVersionCheck is called with 2; any False result ends the command here with no
            ' prompt from this method.
            If DoVersionCheck(2) = False Then
                Exit Sub
            End If

            ' Wizards in the original Product are a bit shady right now.  Since they are located in a modal
            ' dialog that is busy, they are also busy with waiting for results from the service.  
            ' Note that sometimes a shadowed Protect IP wizard comes up behind a busy one
            ' waiting for results and eventually the service kills the connection. 
            ' The Wizard screwup then begins replying to Service results by recreating the modal that has re-collapsed
            ' eventually sitting there behind.
            ' The following cursor code changes, along with the fact that the RunwizardDialog methods
            ' are not recursive, seem to have killed that bug to date.

            Me.Cursor = Cursors.WaitCursor
            ' The default name is passed through GenCopyofInNecceary against the names in
            ' clbRulesList, so the wizard starts with a name derived from this one rather than one
            ' already in the list.
            suggestedName = "Protect IP"
            suggestedName = GenCopyofInNecceary(suggestedName, clbRulesList, False)
            dlg = New ProtectIPWizardDlg(iFileSureService, suggestedName)
            ' The wait cursor covers only the dialog's construction. It is reset before
            ' ShowDialog, so the modal wizard never runs under the wait cursor.
            Me.Cursor = Cursors.Default
            If dlg.ShowDialog = DialogResult.OK Then
                ' The rules list is reloaded before the new rule is selected, so the ID from the
                ' dialog can be found in the refreshed list. The cloud file is saved last, after
                ' the list reflects the change.
                LoadRulesListBox()
                SelectRuleByID(dlg.m_ruleID)
                Me.SaveCloudFile()

            End If

        End Using
    End Sub

    ''' <summary>
    ''' Same flow as the Protect IP wizard, but with no version check. The wizard also receives a
    ''' user list to choose from.
    ''' </summary>
    Public Sub RunRecordAUsersActivityWizard()
        Dim dlg As RecordAUsersActivityWizardDlg
        Dim suggestedName As String

        Using Log.InfoCall

            Me.Cursor = Cursors.WaitCursor
            suggestedName = "Watch a Users Activity"
            suggestedName = GenCopyofInNecceary(suggestedName, clbRulesList, False)

            ' The complete user list is built while the wait cursor is showing and before the
            ' dialog is constructed. Any delay in building it is seen as part of opening the
            ' wizard.
            Dim allusers As List(Of String) = gFileSureContext.BuildCompleteUserList()

            dlg = New RecordAUsersActivityWizardDlg(iFileSureService, suggestedName, allusers)
            Me.Cursor = Cursors.Default
            If dlg.ShowDialog = DialogResult.OK Then
                LoadRulesListBox()
                SelectRuleByID(dlg.m_ruleID)
                Me.SaveCloudFile()
            End If

        End Using
    End Sub

    ''' <summary>
    ''' Opens the job editor on a brand-new, empty FileSureJob. The dialog result is ignored, and
    ''' nothing on the form is refreshed afterwards.
    ''' </summary>
    Public Sub RunScheduleAReportWizard()
        Dim dlg As Report_dialogs.EditJobDlg
        Dim rJob As FileSureCommon.FileSureJob

        Using Log.InfoCall

            Me.Cursor = Cursors.WaitCursor

            rJob = New FileSureCommon.FileSureJob
            dlg = New Report_dialogs.EditJobDlg(rJob, iFileSureService)

            Me.Cursor = Cursors.Default

            dlg.ShowDialog()

        End Using

    End Sub

    ''' <summary>
    ''' Rebuilds the machine drop-down first and then the status gauges, in that order.
    ''' </summary>
    Public Sub HandleReloadManagedMachines()

        LoadMachineDropDown()
        BuildStatusGauges()

    End Sub

#End Region

#Region " Analyst Mode Commands "

    ' Handles running of the Manage Workstations Dialog
    ' Goes through a drill with the CredentialsDialog if necessary to collect
    ' proper domain credentials before allowing access to the WorkStation mgmt Wizards.

    Public Sub ManageWorkStations()

        ' ManageWorkStations makes sure domain credentials exist before opening the workstation
        ' manager. Afterwards it compares the managed-machine lists from before and after the
        ' dialog, and reloads the dependent views only if they differ.
        Dim originalList As List(Of String)
        Dim newList As List(Of String)
        Dim psDomain As String
        Dim endpointLimit As Integer
        Dim bForceReload As Boolean

        Dim bDontLoadGroups As Boolean
        Dim psUserName As String
        Dim psPassword As String
        Dim psSecurityDomain As String
        Dim iRefreshRate As Integer

        Dim dlg As Generic_Dialogs.NetworkCrediDlg
        Dim wdlg As ManageWorkStationDlg

        Using Log.InfoCall

            ' The locals are set to empty strings and zero before being handed to
            ' GetLoginInformation, which fills the login details through them.
            psDomain = ""
            psUserName = ""
            psPassword = ""
            psSecurityDomain = ""
            iRefreshRate = 0
            iFileSureService.GetLoginInformation(psDomain, psUserName, psPassword, iRefreshRate, bDontLoadGroups, psSecurityDomain)
            ' Only the domain is checked here. An empty or whitespace-only domain is treated as
            ' having no credentials.
            If psDomain.Trim.Length = 0 Then

                ' Ask me first
                If MessageBox.Show("Managing Workstations requires credentials be set up." + vbLf _
                                   + "Would you like to do that now?", "Domain Credentials", MessageBoxButtons.YesNo) _
                                   = Windows.Forms.DialogResult.No Then

                    ' Answering No abandons the whole command, so the workstation manager never
                    ' opens without credentials.
                    Exit Sub

                End If

                Me.Cursor = Cursors.WaitCursor
                dlg = New Generic_Dialogs.NetworkCrediDlg(iFileSureService)
                Me.Cursor = Cursors.Default

                ' Any result other than OK from the credentials dialog, such as Cancel, ends the
                ' command without asking again.
                If dlg.ShowDialog <> Windows.Forms.DialogResult.OK Then
                    ' Working on a return from the ManageWorkstations and Credentials not set.
                    ' Bailing so we don't bother the User by offering again to set them up if he just clicked
                    ' cancel.
                    Exit Sub

                End If

            End If

            ' This snapshot is taken before the manager dialog opens and is the baseline for the
            ' change check below.
            originalList = GetManagedMachines()

            endpointLimit = iFileSureService.EndpointLimit
            Me.Cursor = Cursors.WaitCursor
            ' Any exception raised while building or showing the manager is logged and swallowed.
            ' The list comparison and the menu update still run afterwards.
            Try
                wdlg = New ManageWorkStationDlg(iFileSureService, endpointLimit)
                Me.Cursor = Cursors.Default
                wdlg.ShowDialog()

            Catch ex As Exception
                Log.Error(ex)
            End Try

            ' Compare Lists and see if we made toggled any items
            newList = GetManagedMachines()
            ' A different count means machines were added or removed. For example, 3 machines
            ' before and 4 after forces a reload without checking names.
            bForceReload = Not (originalList.Count = newList.Count)

            ' With equal counts, one machine may have been swapped for another. Each original name
            ' is removed from the new list. Example: original {A, B} and new {A, C} leaves {C}, so
            ' a reload is forced. Original {A, B} and new {B, A} leaves nothing, so no reload
            ' happens.
            If bForceReload = False Then
                ' It can happen the other way - toggle one off and one on at the same time.
                ' Every item in original list should be in the new list
                ' remove every item in new list from the original
                ' If the new list is now zero there is no sync problem
                For Each psItem As String In originalList

                    ' List.Contains and List.Remove compare strings exactly and remove only the
                    ' first match. Names that differ only in case therefore count as a change.
                    If newList.Contains(psItem) Then
                        newList.Remove(psItem)
                    End If

                Next

                bForceReload = Not (newList.Count = 0)

            End If

            ' Any difference triggers a full rebuild of the drop-down and gauges, because the
            ' comparison does not record which machines changed.
            If bForceReload Then
                ' Cannot tell what has changed
                ' Perhaps we could add or subtract one at a time
                ' but for now it is easy enough to just reload
                HandleReloadManagedMachines()
            End If

            ' If User does not have credentials set up, then disable access to
            ' the pipe code from this button
            ViewRemoteMachineRulesToolStripMenuItem.Enabled = HasCredentials()

        End Using
    End Sub

    ''' <summary>
    ''' Each link label and button pair below calls the same Run or Manage method, so the two
    ''' controls always behave the same way.
    ''' </summary>
    Private Sub llAuditFolderMoves_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llAuditFolderMoves.LinkClicked
        Using Log.InfoCall

            RunAuditFolderMovesWizard()

        End Using
    End Sub

    Private Sub bnAuditFolderMoves_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnAuditFolderMoves.Click
        Using Log.InfoCall

            RunAuditFolderMovesWizard()

        End Using
    End Sub

    Private Sub llAuditFileAccess_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llAuditFileAccess.LinkClicked
        Using Log.InfoCall

            RunAuditAccessFilesWizard()

        End Using
    End Sub

    Private Sub bnAuditFileAccess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnAuditFileAccess.Click
        Using Log.InfoCall

            RunAuditAccessFilesWizard()

        End Using
    End Sub

    Private Sub llProtectIP_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llProtectIP.LinkClicked
        Using Log.InfoCall

            RunProtectIPWizard()

        End Using
    End Sub

    Private Sub bnProtectIP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnProtectIP.Click
        Using Log.InfoCall

            RunProtectIPWizard()

        End Using
    End Sub

    Private Sub llRunAReport_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llRunAReport.LinkClicked
        Using Log.InfoCall

            RunReportDialog()

        End Using
    End Sub

    Private Sub bnRunAReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnRunReport.Click
        Using Log.InfoCall

            RunReportDialog()

        End Using
    End Sub

    Private Sub llSearchAuditLogs_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llSearchAuditLogs.LinkClicked
        Using Log.InfoCall

            RunSliceDiceDlg()

        End Using
    End Sub

    Private Sub bnSearchAuditLogs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnSearchAuditLogs.Click
        Using Log.InfoCall

            RunSliceDiceDlg()

        End Using
    End Sub

    Private Sub llSetupAnEmailAlert_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llSetupAnEmailAlert.LinkClicked
        Using Log.InfoCall

            RunEMailAlertWizard()

        End Using
    End Sub

    Private Sub bnSetupAnEmailAlert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnSetupAnEmailAlert.Click
        Using Log.InfoCall

            RunEMailAlertWizard()

        End Using
    End Sub

    Private Sub llWatchAUser_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llWatchAUser.LinkClicked
        Using Log.InfoCall

            RunRecordAUsersActivityWizard()

        End Using
    End Sub

    Private Sub bnWatchAUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnWatchAUser.Click
        Using Log.InfoCall

            RunRecordAUsersActivityWizard()

        End Using
    End Sub

    Private Sub llManageWorkstations_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llManageWorkstations.LinkClicked
        Using Log.InfoCall

            ManageWorkStations()

        End Using
    End Sub

    Private Sub bnManageWorkstations_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnManageWorkstations.Click
        Using Log.InfoCall

            ManageWorkStations()

        End Using
    End Sub

#End Region

#Region " Status Tab code "

    ''' <summary>
    ''' Gathers counters for the status tab from three sources: the alert configuration, the
    ''' scheduled job set and the service's operation statistics. It then writes every counter to
    ''' its label in one invariant number format.
    ''' </summary>
    Private Sub UpdateTabStats()
        Dim alertCount As Integer = 0
        Dim activeAlertCount As Integer = 0
        Dim numberOfMachinesBeingMonitored As Integer = 0
        Dim numberOfManagedMachines As Integer = 0
        Dim totalScheduledJobs As Integer = 0
        Dim totalScheduledJobRecipients As Integer = 0
        Dim enabledScheduledJobs As Integer = 0
        Dim machines As CaseLessList
        Using Log.InfoCall
            alertCount = 0
            activeAlertCount = 0
            numberOfMachinesBeingMonitored = 0
            numberOfManagedMachines = 0
            totalScheduledJobs = 0
            enabledScheduledJobs = 0
            totalScheduledJobRecipients = 0
            machines = New CaseLessList
            Dim totalEventsToday As Integer = 0
            Dim deniedEventsToday As Integer = 0
            Dim spoofedEventsToday As Integer = 0
            Dim psMachines As String
            Dim callout() As String
            Dim machine As String
            Dim job As FileSureCommon.FileSureJob

            ' Only enabled alerts add to activeAlertCount and the monitored-machine set.
            ' alertCount below counts every alert, enabled or not.
            Dim alerts As List(Of FileSureCommon.EmailAlert) = FileSureCommon.FileSureConfiguration.LoadAlerts
            For Each a As FileSureCommon.EmailAlert In alerts
                If a.m_bEnabled Then
                    activeAlertCount += 1
                    psMachines = a.m_machines
                    ' An alert's machine field holds names separated by semicolons. "PC1; PC2"
                    ' splits into "PC1" and " PC2", and each part is trimmed before it is added. A
                    ' trailing semicolon yields an empty string, which is also passed to
                    ' AddString.
                    callout = psMachines.Split(New Char() {";"c})
                    For Each machine In callout
                        machines.AddString(machine.Trim)
                    Next
                End If
            Next

            alertCount = alerts.Count
            ' The reported monitored-machine count is the size of the CaseLessList. It therefore
            ' depends on how AddString treats names repeated across alerts, not on how many names
            ' were split.
            numberOfMachinesBeingMonitored = machines.Count


            Dim managedMachines As List(Of String) = FileSureCommon.FileSureConfiguration.GetManagedMachines
            numberOfManagedMachines = managedMachines.Count

            ' The same CaseLessList is emptied and reused to collect recipient email addresses
            ' from enabled jobs. The machine count must be read before this call.
            machines.Clear()

            Dim jobSet As FileSureCommon.FileSureJobSet = New FileSureCommon.FileSureJobSet
            Dim jobs As List(Of FileSureCommon.FileSureJob) = jobSet.GetJobs
            For Each job In jobs
                If job.m_bEnabled Then
                    enabledScheduledJobs += 1
                    ' and count emails
                    For Each email As String In job.m_emailList
                        machines.AddString(email.Trim)
                    Next
                End If
            Next
            ' totalScheduledJobs counts all jobs, while enabledScheduledJobs and the recipient
            ' count come only from enabled jobs.
            totalScheduledJobs = jobs.Count
            totalScheduledJobRecipients = machines.Count

            ' Without a service connection the three event counters keep their starting value of
            ' 0, and the labels show "0".
            If iFileSureService IsNot Nothing Then
                iFileSureService.GetOperationStats(totalEventsToday, deniedEventsToday, spoofedEventsToday)
            End If

            ' The "###,###,##0" format with the invariant culture groups digits by commas and
            ' always shows at least one digit. 1234567 becomes "1,234,567" and 0 becomes "0",
            ' whatever the user's locale.
            ulbTotalAlerts.Text = alertCount.ToString("###,###,##0", Globalization.CultureInfo.InvariantCulture)
            ulbActiveAlerts.Text = activeAlertCount.ToString("###,###,##0", Globalization.CultureInfo.InvariantCulture)

            ulbMonitoredMachines.Text = numberOfMachinesBeingMonitored.ToString("###,###,##0", Globalization.CultureInfo.InvariantCulture)
            ulbManagedMachines.Text = numberOfManagedMachines.ToString("###,###,##0", Globalization.CultureInfo.InvariantCulture)

            ulbTotalScheduledReports.Text = totalScheduledJobs.ToString("###,###,##0", Globalization.CultureInfo.InvariantCulture)
            ulbActiveScheduledReports.Text = enabledScheduledJobs.ToString("###,###,##0", Globalization.CultureInfo.InvariantCulture)
            ulbScheduledReportsRecipients.Text = totalScheduledJobRecipients.ToString("###,###,##0", Globalization.CultureInfo.InvariantCulture)

            ulbEventsToday.Text = totalEventsToday.ToString("###,###,##0", Globalization.CultureInfo.InvariantCulture)
            ulbSpoofedEventsToday.Text = spoofedEventsToday.ToString("###,###,##0", Globalization.CultureInfo.InvariantCulture)
            ulbDeniedEventsToday.Text = deniedEventsToday.ToString("###,###,##0", Globalization.CultureInfo.InvariantCulture)


        End Using
    End Sub

#End Region

#Region " Startup "

    ''' <summary>
    ''' The status counters are recomputed only when the tab at index 2, the third tab, becomes
    ''' active. They are not refreshed while that tab stays open.
    ''' </summary>
    Private Sub utbTasks_SelectedTabChanged(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinTabControl.SelectedTabChangedEventArgs) Handles utbTasks.SelectedTabChanged
        Using Log.InfoCall
            If utbTasks.ActiveTab.Index = 2 Then

                UpdateTabStats()

            End If

        End Using
    End Sub

#End Region

#Region " FileSure Link to Web Commands. "

    ' Mostly buttons with Click handlers that point to web pages

    Private Sub RulesList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Clicking the rules list only updates which commands are greyed out for the current
        ' selection.
        HandleGreyItems()

    End Sub

    Private Sub UltraLabel2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UltraLabel2.Click
        Using Log.InfoCall

            ' Process.Start hands the configured DorleMexForum string to the shell, which opens it
            ' with the program associated with it.
            System.Diagnostics.Process.Start(FileSureConfiguration.DorleMexForum)

        End Using
    End Sub



    ''' <summary>
    ''' Creates a rule through the quick-rule dialog. Holding Ctrl+Alt instead saves the selected
    ''' rule to the desktop.
    ''' </summary>
    Private Sub ubnQuickAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubnQuickAdd.Click
        Dim dlg As QuickRuleDlg
        Dim rule As FileSureInterface.IFileSureRule
        Dim nc As String


        Using Log.InfoCall

            ' control-alt should allow us to save a rule to the desktop
            ' so we can send it via email for debugging
            If Control.ModifierKeys = (Keys.Alt Or Keys.Control) Then

                rule = GetSelectedRule()
                ' The selected rule is written to a file named rule.fsu in the current user's
                ' Desktop folder. The method then returns without creating any rule.
                rule.SaveToFile(System.IO.Path.Combine(System.Environment.GetFolderPath(System.Environment.SpecialFolder.Desktop), "rule.fsu"))
                Exit Sub

            End If

            ' The service creates the rule object before the dialog edits it. The rule is
            ' committed only if the dialog returns OK.
            rule = iFileSureService.CreateRule
            Me.Cursor = Cursors.WaitCursor
            dlg = New QuickRuleDlg(rule)
            Me.Cursor = Cursors.Default
            If dlg.ShowDialog() = DialogResult.OK Then


                ' Use and console requires a useful rule name
                nc = rule.RuleName
                ' The dialog's rule name is adjusted against clbRulesList and trimmed. It is set
                ' on the rule before CommitRule, so the committed rule carries the adjusted name.
                nc = GenCopyofInNecceary(nc, clbRulesList, False)
                rule.RuleName = nc.Trim

                rule.Active = True
                ' The rule is activated and then committed by its NearlyUniqueId. The list is
                ' reloaded afterwards, so the committed rule appears in it.
                iFileSureService.CommitRule(rule.NearlyUniqueId)


                LoadRulesListBox()

                SaveCloudFile()

            End If

        End Using

    End Sub

#End Region

#Region " FileSure Event Log command context menu handlers"

    ''' <summary>
    ''' Picking a machine from the list switches the monitored machine. The combo text is then
    ''' recorded in m_monitoredMachine for the Leave check to compare against.
    ''' </summary>
    Private Sub comboMachinePipe_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboMachinePipe.SelectedIndexChanged
        Using Log.InfoCall

            SwitchMonitoredMachine(CStr(comboMachinePipe.SelectedItem))
            m_monitoredMachine = comboMachinePipe.Text

        End Using
    End Sub

    Private Sub comboMachinePipe_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles comboMachinePipe.Enter
        ' Entering the combo records its current text. On Leave, that value tells whether the user
        ' typed a different machine name.
        m_monitoredMachine = comboMachinePipe.Text
    End Sub

    Private Sub comboMachinePipe_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles comboMachinePipe.Leave

        Dim psMachine As String

        psMachine = comboMachinePipe.Text
        ' A typed name that matches the recorded machine causes no switch. Any other text,
        ' including a name that is not a machine, is passed to SwitchMonitoredMachine.
        If Not (psMachine = m_monitoredMachine) Then
            ' Probably a bogus User entry of something that is not a machine
            ' or no change anyway.
            SwitchMonitoredMachine(psMachine)

        End If

    End Sub

    Private Sub lvPipeResults_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles lvPipeResults.KeyPress
        ' Typing the character "X" in the results list calls SwitchMonitoredMachine again with the
        ' machine already recorded.
        If e.KeyChar = "X" Then
            SwitchMonitoredMachine(m_monitoredMachine)
        End If
    End Sub

    Private Sub RuleSourceTab_SelectedTabChanged(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinTabControl.SelectedTabChangedEventArgs) Handles RuleSourceTab.SelectedTabChanged
        ' Changing the rule source tab re-evaluates which commands are greyed out.
        HandleGreyItems()
    End Sub

#End Region

#Region " Command Menu Handlers "


    ''' <summary>
    ''' Writes a registry file to the path the user picks. The modifier keys held when the save
    ''' dialog closes decide which kind of file is built.
    ''' </summary>
    Private Sub MenuWorkstationBuildDisconnectedConfiguration_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuildDisconnectedConfigurationToolStripMenuItem.Click

        Dim bIncludeAllUsersDefaultSettings As Boolean
        Dim dlg As SaveFileDialog
        Using Log.InfoCall

            dlg = New SaveFileDialog

            dlg.Filter = "Registry files (*.reg)|*.reg|All files (*.*)|*.*"
            dlg.FilterIndex = 1
            dlg.RestoreDirectory = True

            If dlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Try
                    ' Ctrl+Alt builds the ICE file. Ctrl alone sets the flag to include the
                    ' all-users default settings. No modifier, or any other combination, builds
                    ' the disconnected file without that flag.
                    If Control.ModifierKeys = (Keys.Alt Or Keys.Control) Then
                        ' Build a registry file you can drop on a POS system that cleanes up ICE settings
                        fileSureConfiguration.BuildIceRegistryFile(dlg.FileName)
                    Else
                        bIncludeAllUsersDefaultSettings = Control.ModifierKeys = Keys.Control
                        fileSureConfiguration.BuildDisconnectedRegistryFile(dlg.FileName, bIncludeAllUsersDefaultSettings)
                    End If
                Catch ex As Exception
                    ' Any failure while building the file is reported to the user with the
                    ' exception message. Nothing is logged.
                    MessageBox.Show(ex.Message, "Unable to Save")
                End Try
            End If


        End Using
    End Sub

    ''' <summary>
    ''' Opens the OLAP dialog modally on the current service connection.
    ''' </summary>
    Private Sub bnResearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnResearch.Click
        Dim dlg As OLAP.OLAPMainDlg
        Using Log.InfoCall

            dlg = New OLAP.OLAPMainDlg(iFileSureService)
            dlg.ShowDialog()

        End Using
    End Sub

    ''' <summary>
    ''' Reads the event log monitoring flag and filter XML from the service into the filter editor.
    ''' It writes both back only on OK. Unlike bnMonitorEventLog_Click, it does not call
    ''' SaveCloudFile afterwards.
    ''' </summary>
    Private Sub mnEventLogFiltering_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim bFilteringEnabled As Boolean
        Dim editFilterDlg As FileSureCSharp.EditEventFiltersDlg
        Dim psXmlFilters As String

        Using Log.InfoCall

            bFilteringEnabled = iFileSureService.MonitorEventLog

            psXmlFilters = iFileSureService.EventLogMonitorFiltersXML
            editFilterDlg = New FileSureCSharp.EditEventFiltersDlg

            editFilterDlg.FilteringEnabled = bFilteringEnabled
            editFilterDlg.FilterXML = psXmlFilters

            If editFilterDlg.ShowDialog() = Windows.Forms.DialogResult.OK Then

                iFileSureService.MonitorEventLog = editFilterDlg.FilteringEnabled
                iFileSureService.EventLogMonitorFiltersXML = editFilterDlg.FilterXML

            End If
        End Using

    End Sub

#End Region

#Region " Lock Down A File - rule wizard launch methods "

    ''' <summary>
    ''' Same flow as the other rule wizards, with "Data vault" as the default rule name. The method
    ''' name is passed to Log.InfoCall.
    ''' </summary>
    Private Sub RunProcessLockWizard()
        Dim dlg As ProcessLockWizardDlg
        Dim suggestedName As String

        Using Log.InfoCall(System.Reflection.MethodBase.GetCurrentMethod.ToString)

            Me.Cursor = Cursors.WaitCursor
            suggestedName = "Data vault"
            suggestedName = GenCopyofInNecceary(suggestedName, clbRulesList, False)
            dlg = New ProcessLockWizardDlg(iFileSureService, suggestedName)
            Me.Cursor = Cursors.Default
            If dlg.ShowDialog = DialogResult.OK Then
                LoadRulesListBox()
                SelectRuleByID(dlg.m_ruleID)
                Me.SaveCloudFile()
            End If

        End Using

    End Sub

    ''' <summary>
    ''' Same flow again, with "Lock File" as the default name and the lock-down wizard.
    ''' </summary>
    Private Sub RunLockFileWizard()
        Dim dlg As LockDownAFileWizardDlg
        Dim suggestedName As String

        Using Log.InfoCall(System.Reflection.MethodBase.GetCurrentMethod.ToString)

            Me.Cursor = Cursors.WaitCursor
            suggestedName = "Lock File"
            suggestedName = GenCopyofInNecceary(suggestedName, clbRulesList, False)
            dlg = New LockDownAFileWizardDlg(iFileSureService, suggestedName)
            Me.Cursor = Cursors.Default
            If dlg.ShowDialog = DialogResult.OK Then
                LoadRulesListBox()
                SelectRuleByID(dlg.m_ruleID)
                Me.SaveCloudFile()
            End If

        End Using

    End Sub

    Private Sub bnLockFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnLockFile.Click

        ' configuration setting overrides feature set to allow us to entirely disable DLP features
        Dim dlpv As Integer
        Using Log.InfoCall

            ' GetIntValue is asked for "DLP" with 0 as its second argument. A result of 0 opens
            ' the export wizard, and any other value opens the process lock wizard.
            dlpv = GetIntValue("DLP", 0)
            If dlpv = 0 Then
                RunExportToExcelWizard()
            Else
                RunProcessLockWizard()
            End If

        End Using
    End Sub

#End Region

#Region " Export to Excel - replacing lock a file with a dlp wizard "

    ''' <summary>
    ''' Runs the export wizard, then performs the export on a worker thread while the UI thread
    ''' keeps a status window alive. Success or failure is reported when the worker finishes.
    ''' </summary>
    Private Sub RunExportToExcelWizard()
        Dim dlg As ExportToMDBWizard
        Using Log.InfoCall(System.Reflection.MethodBase.GetCurrentMethod.ToString)

            Me.Cursor = Cursors.WaitCursor
            dlg = New ExportToMDBWizard(iFileSureService)
            Me.Cursor = Cursors.Default
            If dlg.ShowDialog = DialogResult.OK Then

                ' bSuccess and psMDBFile are shared with the worker through the lambda. The UI
                ' thread reads them only after the worker has ended. bSuccess starts as True and
                ' is cleared only when the export throws.
                Dim bSuccess As Boolean = True
                Dim psMDBFile As String = ""
                Dim statusDlg As New StatusWnd
                statusDlg.Show()

                Dim exportThread As New Thread(Sub()
                                                   Try
                                                       ' DLPExporter gets the form and the finished wizard.
                                                       ' Whatever path DoExport returns becomes psMDBFile
                                                       ' for the completion message.
                                                       Dim export As New DLPExporter(Me, dlg)
                                                       psMDBFile = export.DoExport()
                                                   Catch ex As Exception
                                                       bSuccess = False
                                                   End Try
                                               End Sub)
                exportThread.Start()

                ' The UI thread polls every 250 ms until the worker ends, re-setting the same
                ' status text and processing pending window messages each pass.
                While exportThread.IsAlive
                    statusDlg.SetStatusText("Querying service for data.  Please wait.")
                    Application.DoEvents()
                    Thread.Sleep(250)
                End While

                ' The status window is closed only after the polling loop sees the worker is no
                ' longer alive.
                statusDlg.Close()

                If bSuccess Then
                    ' Only the file name part of the exported path is shown, and the user is told
                    ' to look on the desktop.
                    MessageBox.Show("Export complete. Look on the desktop for the file: " + Path.GetFileName(psMDBFile))
                Else
                    MessageBox.Show("Export failed. Please contact support@vendor.example or run the FileSure User Companion")
                End If

            End If

        End Using

    End Sub


    ''' <summary>
    ''' Same DLP switch as bnLockFile_Click, but without a Log.InfoCall scope.
    ''' </summary>
    Private Sub llLockFile_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llLockFile.LinkClicked


        ' configuration setting overrides feature set to allow us to entirely disable DLP features
        Dim dlpv As Integer = GetIntValue("DLP", 0)
        If dlpv = 0 Then
            RunExportToExcelWizard()
        Else
            RunProcessLockWizard()
        End If

    End Sub

#End Region

#Region " rule import/export and copy "

    ''' <summary>
    ''' Imports a rule file chosen by the user. The file is copied to a local temp file, loaded into
    ''' a new service rule, renamed against clbRulesList, committed, and then saved to the cloud
    ''' file.
    ''' </summary>
    Private Sub cmsImportRule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsImportRule.Click
        Dim dlg As OpenFileDialog
        Dim rule As FileSureInterface.IFileSureRule
        Dim tempfile As String
        Dim name As String
        Using Log.InfoCall

            dlg = New System.Windows.Forms.OpenFileDialog
            dlg.Filter = FileSureConfiguration.ShortCompanyName + " Rule Files (*.brf)|*.brf|All files (*.*)|*.*"
            dlg.FilterIndex = 1
            dlg.FileName = "*.brf"


            If dlg.ShowDialog() = DialogResult.OK Then

                ' copy to temp because the activex only reads from the local file system
                tempfile = System.IO.Path.GetTempFileName
                ' GetTempFileName creates an empty file first, so the copy must overwrite it. The
                ' True argument allows that.
                File.Copy(dlg.FileName, tempfile, True)

                ' A load, commit or save failure is logged and reported with a message box. The
                ' temp file is still queued for deletion and the list is still reloaded.
                rule = iFileSureService.CreateRule
                Try
                    rule.LoadFromFile(tempfile)

                    ' First we have to get rid of this shady habit of setting element NUID and ruleID to the same thing.
                    rule.NearlyUniqueId = 23UL
                    rule.AlertID = rule.NearlyUniqueId

                    ' Use and console requires a useful rule name
                    name = rule.RuleName
                    ' This uses the NotEditing variant with True, unlike the wizards and
                    ' quick-add, which use GenCopyofInNecceary with False.
                    name = GenCopyofInNeccearyNotEditing(name, clbRulesList, True)
                    rule.RuleName = name.Trim

                    rule.Commit()
                    SaveCloudFile()

                Catch ex As Exception
                    Log.Error(ex)
                    MessageBox.Show("Error loading file.")
                End Try
                ' The temp file is handed to DeleteWhenPossible rather than deleted at once. Both
                ' this line and the list reload run whether the import succeeded or failed.
                DeleteWhenPossible.AddFile(tempfile)
                LoadRulesListBox()

            End If
        End Using

    End Sub

    ''' <summary>
    ''' Exports the selected rule. The rule is saved to a temp file first, then copied over the
    ''' chosen path, replacing any existing file there.
    ''' </summary>
    Private Sub cmsExportRule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsExportRule.Click
        Dim dlg As SaveFileDialog
        Dim rule As FileSureInterface.IFileSureRule
        Dim tempfile As String
        Using Log.InfoCall

            dlg = New SaveFileDialog
            dlg.Filter = FileSureConfiguration.ShortCompanyName + " Rule Files (*.brf)|*.brf|All files (*.*)|*.*"
            dlg.FilterIndex = 1
            dlg.RestoreDirectory = True

            If dlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

                ' A rule must be selected; the context menu's Opening handler disables this
                ' command when nothing is selected.
                rule = GetSelectedRule()
                tempfile = System.IO.Path.GetTempFileName

                Try
                    rule.SaveToFile(tempfile)
                    File.Copy(tempfile, dlg.FileName, True)
                    ' The temp file is queued for deletion only after the copy has succeeded.
                    DeleteWhenPossible.AddFile(tempfile)
                Catch ex As Exception
                    Log.Error(ex)
                    MessageBox.Show("Error saving file.")
                End Try

            End If

        End Using
    End Sub

    ''' <summary>
    ''' Duplicates the selected rule by saving it to a temp file and loading that file into a new
    ''' service rule. If the save fails, the method stops before any new rule is created.
    ''' </summary>
    Private Sub CopyRuleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyRuleToolStripMenuItem.Click
        Using Log.InfoCall
            ' In lieu of a real file system copy ability to the rules list, we can simulate it by writing to a temp file and reconstituting
            Dim fname As String = IO.Path.ChangeExtension(IO.Path.GetRandomFileName(), "rul")
            ' GetRandomFileName only makes up a name and creates no file; the .rul extension is
            ' applied to it. SaveToFile then creates the file in the temp folder.
            Dim tempfile = IO.Path.Combine(IO.Path.GetTempPath, fname)


            Dim rule As FileSureInterface.IFileSureRule
            rule = GetSelectedRule()
            Try
                rule.SaveToFile(tempfile)
            Catch ex As Exception
                Log.Error(ex)
                MessageBox.Show("Error saving file.")
                Exit Sub
            End Try

            Dim newRule As FileSureInterface.IFileSureRule = iFileSureService.CreateRule
            Dim name As String
            Try
                newRule.LoadFromFile(tempfile)

                ' First we have to get rid of this shady habit of setting element NUID and ruleID to the same thing.
                newRule.NearlyUniqueId = 23UL
                newRule.AlertID = newRule.NearlyUniqueId

                ' Use and console requires a useful rule name
                name = rule.RuleName
                name = GenCopyofInNeccearyNotEditing(name, clbRulesList, True)
                newRule.RuleName = name.Trim

                newRule.Commit()
            Catch ex As Exception
                Log.Error(ex)
                MessageBox.Show("Error loading file.")
            End Try
            ' The temp file is deleted straight away, whether or not the load and commit
            ' succeeded. The list is then reloaded.
            File.Delete(tempfile)
            LoadRulesListBox()
        End Using

    End Sub

    ''' <summary>
    ''' Enables or disables the selection-based commands each time the context menu opens. Import
    ''' stays enabled either way, because it needs no selected rule.
    ''' </summary>
    Private Sub cmsImportExportRule_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmsImportExportRule.Opening
        'Grey out irrelevant commands based on whether we
        'have any selection in the list

        If clbRulesList.SelectedItems.Count = 0 Then
            cmsExportRule.Enabled = False
            CopyRuleToolStripMenuItem.Enabled = False
            TroubleshootingMonitorToolStripMenuItem.Enabled = False
        Else
            cmsExportRule.Enabled = True    ' Export makes sense on local rules
            CopyRuleToolStripMenuItem.Enabled = True
            TroubleshootingMonitorToolStripMenuItem.Enabled = True
        End If

    End Sub

#End Region

#Region " Monitor Event Log "

    ''' <summary>
    ''' Same editing flow as mnEventLogFiltering_Click, but this path also saves the cloud file
    ''' after the service settings are updated on OK.
    ''' </summary>
    Private Sub bnMonitorEventLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnMonitorEventLog.Click
        Dim bFilteringEnabled As Boolean
        Dim editFilterDlg As FileSureCSharp.EditEventFiltersDlg
        Dim psXmlFilters As String

        ' Change to match the fact that you cannot disable monitoring.

        Using Log.InfoCall

            bFilteringEnabled = iFileSureService.MonitorEventLog

            psXmlFilters = iFileSureService.EventLogMonitorFiltersXML
            editFilterDlg = New FileSureCSharp.EditEventFiltersDlg

            editFilterDlg.FilteringEnabled = bFilteringEnabled
            editFilterDlg.FilterXML = psXmlFilters

            If editFilterDlg.ShowDialog() = Windows.Forms.DialogResult.OK Then

                iFileSureService.MonitorEventLog = editFilterDlg.FilteringEnabled
                iFileSureService.EventLogMonitorFiltersXML = editFilterDlg.FilterXML

                ' SaveCloudFile runs only after both service properties have been written, so the
                ' saved state includes the new filters.
                SaveCloudFile()

            End If

        End Using

    End Sub

#End Region

End Class
