' Manages rules on the main console form: it creates, edits, deletes and looks up rules through
' iFileSureService, then reloads the list box and saves the cloud file after a change. The
' selected tab of RuleSourceTab decides which list is used. Index 0 is the local list
' clbRulesList, and any other tab is the master list. HandleGreyItems uses the same split, plus
' the bFullaccess and bViewExport flags, to enable or disable controls, and the status timer calls
' it on every tick. The timer also refreshes one gauge per remote machine, at most about every ten
' seconds, with each gauge tied to its machine status in m_statusGuageMap. Several handlers open a
' different or extra dialog when Ctrl+Alt, or Ctrl alone, is held.
#Region "Imports"

Imports FileSureCommon
Imports FileSureInterface
Imports FileSureCSharp.Rule_Dialogs
Imports FileSureCSharp
Imports FileSureCSharp.License

Imports TracerX
Imports Utility

Imports DevComponents.DotNetBar

Imports LogicNP.CryptoLicensing

Imports System.IO
Imports System.Xml.Serialization
Imports System.Data.SQLite
Imports DevExpress.XtraGauges

#End Region


Partial Public Class SoxConsole
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Picks an editing dialog from the rule's response type, shows it modally, and on OK gives the
    ''' rule a name that GenCopyofInNecceary has checked against clbRulesList before committing it.
    ''' Master rules are never committed here, so opening one only lets the user view it.
    ''' </summary>
    Private Sub EditSelectedIRule(ByVal iRule As FileSureInterface.IFileSureRule)

        Using RALRAREXLog.Log.InfoCall()

            ' GetSelectedRule returns Nothing when the current list has no selection, so a null
            ' rule means there is nothing to edit.
            If iRule Is Nothing Then Exit Sub

            ' The wait cursor covers the membership load below, because the dialog constructors
            ' read the gFileSureContext membership fields. The cursor is reset before any dialog
            ' appears.
            Cursor = Cursors.WaitCursor

            ' Ensure there is a group membership
            LoadGroupMembershipFromSoxService()

            Cursor = Cursors.Default

            Dim rDlg As Form

            ' The type is kept as an Integer so it can be compared both with ResponseType values
            ' and with the literal 34 below.
            Dim ruleType As Integer = iRule.ResponseType

            ' Use a switch to handle multiple types of rules
            Select Case ruleType
                Case FileSureInterface.ResponseType.kRedirect
                    ' The redirect dialog receives only the boolean membership flag. The other
                    ' dialogs get a flag that also needs m_dGroupMembership to be set.
                    rDlg = New DefineRedirectRuleDlg(iRule, gFileSureContext.m_bGroupMembership)
                Case Else
                    ' Restrict rules and type 34 must pass the version check for kRestrict. If the
                    ' check fails, the user is told and the method exits before any dialog is
                    ' created or anything is committed.
                    If (ruleType = FileSureInterface.ResponseType.kRestrict Or ruleType = 34) AndAlso Not DoVersionCheck(FileSureInterface.ResponseType.kRestrict) Then
                        MessageBox.Show("Incorrect version for editing this rule")
                        Exit Sub
                    End If
                    ' Any type that is not restrict or alert falls through to one of the two vault
                    ' dialogs.
                    If ruleType = FileSureInterface.ResponseType.kRestrict Or ruleType = FileSureInterface.ResponseType.kAlert Then
                        ' Let the editing dialog handle things
                        rDlg = New DefineRuleDlg(Me.iFileSureService, iRule, gFileSureContext.m_bGroupMembership And gFileSureContext.m_dGroupMembership IsNot Nothing, ruleType)
                    ElseIf Control.ModifierKeys = Keys.Control + Keys.Alt Then
                        ' ModifierKeys is compared for equality, so only Ctrl+Alt with no other
                        ' modifier opens this dialog; any other combination opens the data vault
                        ' dialog.
                        rDlg = New DefineVaultRuleDlg(Me.iFileSureService, iRule, gFileSureContext.m_bGroupMembership And gFileSureContext.m_dGroupMembership IsNot Nothing, ruleType)
                    Else
                        rDlg = New Rule_Dialogs.DefineDataVaultDlg(Me.iFileSureService, iRule)
                    End If
            End Select

            ' A master rule can be opened, but this check keeps its changes from ever being
            ' committed.
            If rDlg.ShowDialog = Windows.Forms.DialogResult.OK And Not iRule.IsMasterRule Then
                Dim uniqueName As String = iRule.RuleName
                ' The edit path passes True to GenCopyofInNecceary, while the create paths pass
                ' False.
                uniqueName = GenCopyofInNecceary(uniqueName, clbRulesList, True)
                iRule.RuleName = uniqueName.Trim
                ' An edited rule commits itself, while new rules are committed through the service
                ' by NearlyUniqueId.
                iRule.Commit()
                LoadRulesListBox()
                SaveCloudFile()
            End If
            ' The dialog is disposed whatever result it returned.
            rDlg.Dispose()

        End Using

    End Sub

    ''' <summary>
    ''' Edit the selected rule
    ''' </summary>
    Private Sub EditSelectedIRule()

        Using RALRAREXLog.Log.InfoCall()

            Dim iRule As IFileSureRule

            iRule = GetSelectedRule()

            ' The index is -1 when nothing is selected, and it is restored unchanged after the
            ' edit.
            Dim selectedIndex As Int16

            ' The index is read before editing because EditSelectedIRule reloads the list box when
            ' a change is committed.
            If Me.RuleSourceTab.SelectedTab.Index = 0 Then
                selectedIndex = clbRulesList.SelectedIndex
            Else
                selectedIndex = MasterRulesList.SelectedIndex
            End If

            'This is an Edit operation 
            EditSelectedIRule(iRule)

            If Me.RuleSourceTab.SelectedTab.Index = 0 Then
                ' Since the change may have altered the ordering of the listbox, 
                ' correct the current selection, along with restoring what was in edit 
                clbRulesList.SelectedIndex = selectedIndex
            Else
                MasterRulesList.SelectedIndex = selectedIndex
            End If

        End Using

    End Sub

    Private Sub EditRule_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bnEditRule.Click

        ' The button goes through the same path as Alt+Enter in RulesList_KeyDown.
        EditSelectedIRule()

    End Sub

    'Create a Rule
    Private Sub CreateRule(ByVal ruleType As Integer)

        ' Creates an empty rule in the service and lets DefineRuleDlg fill it in for the given
        ' response type. The rule is committed by id only when the dialog returns OK.
        Using RALRAREXLog.Log.InfoCall()

            Dim iRule As FileSureInterface.IFileSureRule = iFileSureService.CreateRule()

            Cursor = Cursors.WaitCursor

            ' Ensure there is a group membership
            LoadGroupMembershipFromSoxService()
            ' The membership flag is true only when membership is loaded and its data is present.
            Dim RuleDlg As New DefineRuleDlg(Me.iFileSureService, iRule, gFileSureContext.m_bGroupMembership And gFileSureContext.m_dGroupMembership IsNot Nothing, ruleType)

            Cursor = Cursors.Default

            If RuleDlg.ShowDialog = DialogResult.OK Then

                Dim uniqueName As String = iRule.RuleName
                uniqueName = GenCopyofInNecceary(uniqueName, clbRulesList, False)
                iRule.RuleName = uniqueName.Trim
                ' After the commit, the list is reloaded so it shows the new rule, and the cloud
                ' file is saved.
                iFileSureService.CommitRule(iRule.NearlyUniqueId)
                LoadRulesListBox()
                SaveCloudFile()
            End If
        End Using
    End Sub


    ''' <summary>
    ''' Follows the same create, name and commit flow as CreateRule, but uses the redirect dialog.
    ''' </summary>
    Private Sub CreateRedirectRule()

        Using RALRAREXLog.Log.InfoCall()

            Dim iRule As FileSureInterface.IFileSureRule = iFileSureService.CreateRule()

            Cursor = Cursors.WaitCursor

            ' Ensure there is a group membership
            LoadGroupMembershipFromSoxService()
            ' This dialog's flag depends only on whether membership data is present.
            Dim RuleDlg As New DefineRedirectRuleDlg(iRule, gFileSureContext.m_dGroupMembership IsNot Nothing)

            Cursor = Cursors.Default

            If RuleDlg.ShowDialog = DialogResult.OK Then

                Dim uniqueName As String = iRule.RuleName
                uniqueName = GenCopyofInNecceary(uniqueName, clbRulesList, False)
                iRule.RuleName = uniqueName.Trim
                iFileSureService.CommitRule(iRule.NearlyUniqueId)
                LoadRulesListBox()
                SaveCloudFile()
            End If
        End Using
    End Sub

    Private Sub AddAuditRule_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bnAddAuditRule.Click

        Using RALRAREXLog.Log.InfoCall()

            ' With Ctrl+Alt held, a rule is imported from rule.fsu on the desktop and committed
            ' with no dialog. Otherwise a new alert rule is created through the normal dialog.
            If Control.ModifierKeys = Keys.Control + Keys.Alt Then
                Dim rule As IFileSureRule = iFileSureService.CreateRule()
                rule.LoadFromFile(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Desktop), "rule.fsu"))
                ' The current date and time are added to the imported rule's name so that each
                ' import gets its own label.
                rule.RuleName = "ImportedRule " + DateTime.Now.ToString()
                iFileSureService.CommitRule(rule.NearlyUniqueId())
                ' The import path reloads the list but does not save the cloud file.
                LoadRulesListBox()
            Else
                CreateRule(ResponseType.kAlert)
            End If

        End Using

    End Sub

    ''' <summary>
    ''' Delete the selected rule.
    ''' </summary>
    Private Sub DeleteSelectedRule()

        ' Deletes the rule selected in clbRulesList. Active rules need a Yes confirmation first,
        ' and the change is saved with SaveRules.
        Using RALRAREXLog.Log.InfoCall()

            Dim selectedIndex As Int16 = clbRulesList.SelectedIndex

            ' -1 means no selection, so nothing is deleted.
            If selectedIndex > -1 Then

                ' A checked item is an active rule, so the user must confirm before it is deleted.
                If clbRulesList.GetItemChecked(selectedIndex) Then
                    If MessageBox.Show("This is an active rule.  Are you sure?", ProductName, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If
                End If

                Dim iRule As FileSureInterface.IFileSureRule = GetSelectedRule()

                iFileSureService.DeleteRule(iRule.NearlyUniqueId)
                ' SaveRules is called right after DeleteRule so the deletion is kept, then the
                ' list is reloaded.
                iFileSureService.SaveRules()

                LoadRulesListBox()

            End If
        End Using
    End Sub

    Private Sub DeleteRule_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bnDeleteRule.Click


        DeleteSelectedRule()

    End Sub

    Private Function GetRawCount() As Long
        ' Shows the service's raw request count in a message box.
        MsgBox(iFileSureService.GetRawRequestCount().ToString)
    End Function


    ''' <summary>
    ''' Gets the rule at a position in the current tab's list. Local items usually carry their rule
    ''' object and fall back to a service lookup by m_id, while master items are always looked up by
    ''' id.
    ''' </summary>
    Private Function GetRuleAtIndex(ByVal index As Int16) As IFileSureRule

        Using RALRAREXLog.Log.InfoCall

            Dim li As RuleListItem

            If Me.RuleSourceTab.SelectedTab.Index = 0 Then
                li = clbRulesList.GetItem(index)
            Else
                li = MasterRulesList.Items(index)
            End If

            ' An empty slot returns Nothing instead of throwing.
            If li Is Nothing Then
                GetRuleAtIndex = Nothing
            Else
                If Me.RuleSourceTab.SelectedTab.Index = 0 Then
                    If Not li.m_iRule Is Nothing Then
                        GetRuleAtIndex = li.m_iRule
                    Else
                        ' A local item without its rule object is traced, then looked up by id so
                        ' the caller still gets a rule.
                        Trace.WriteLine("!!!!!  rli.m_iRule isn't set !!!!")
                        GetRuleAtIndex = iFileSureService.GetLocalRuleById(li.m_id)
                    End If
                Else
                    GetRuleAtIndex = iFileSureService.GetMasterRuleById(li.m_id)
                End If
            End If

        End Using

    End Function

    ''' <summary>
    ''' Returns the rule for the current selection, resolved the same way as GetRuleAtIndex.
    ''' </summary>
    Private Function GetSelectedRule() As IFileSureRule

        Using RALRAREXLog.Log.InfoCall

            Dim li As RuleListItem

            If Me.RuleSourceTab.SelectedTab.Index = 0 Then
                ' For the local list, the selected item's Value holds the RuleListItem; for the
                ' master list, the selected item is the RuleListItem itself.
                li = clbRulesList.SelectedItem.Value
            Else
                li = MasterRulesList.SelectedItem
            End If

            If li Is Nothing Then
                Return Nothing
            Else
                If Me.RuleSourceTab.SelectedTab.Index = 0 Then
                    If Not li.m_iRule Is Nothing Then
                        Return li.m_iRule
                    Else
                        Trace.WriteLine("!!!!!  rli.m_iRule isn't set !!!!")
                        Return iFileSureService.GetLocalRuleById(li.m_id)
                    End If
                Else
                    Return iFileSureService.GetMasterRuleById(li.m_id)
                End If
            End If

        End Using

    End Function

    ''' <summary>
    ''' Enables every wizard button and its matching link label only when the caller has full
    ''' access.
    ''' </summary>
    Private Sub HandleAccessToWizards()

        bnWatchAUser.Enabled = bFullaccess
        llWatchAUser.Enabled = bFullaccess

        bnLockFile.Enabled = bFullaccess
        llLockFile.Enabled = bFullaccess

        bnSetupAnEmailAlert.Enabled = bFullaccess
        llSetupAnEmailAlert.Enabled = bFullaccess

        bnSearchAuditLogs.Enabled = bFullaccess
        llSearchAuditLogs.Enabled = bFullaccess

        bnProtectIP.Enabled = bFullaccess
        llProtectIP.Enabled = bFullaccess

        bnAuditFileAccess.Enabled = bFullaccess
        llAuditFileAccess.Enabled = bFullaccess

        bnAuditFolderMoves.Enabled = bFullaccess
        llAuditFolderMoves.Enabled = bFullaccess

        bnManageWorkstations.Enabled = bFullaccess
        llManageWorkstations.Enabled = bFullaccess

    End Sub

    ' <summary>
    ' Determine if a User has a FileSure Credentials
    ' </summary>
    Private Function HasCredentials() As Boolean

        ' Locals are set to empty values before the call, which fills them by reference. Only
        ' domain is then checked, and a non-empty domain counts as having credentials.
        Dim domain As String = ""
        Dim dontLoadGroups As Boolean
        Dim securityDomain As String
        Dim password As String
        Dim refreshRate As Integer
        Dim userName As String = ""
        password = ""
        securityDomain = ""
        refreshRate = 0
        iFileSureService.GetLoginInformation(domain, userName, password, refreshRate, dontLoadGroups, securityDomain)

        HasCredentials = Not String.IsNullOrEmpty(domain)

    End Function
    
    ''' <summary>
    ''' This is a ugly function, it puts some sense in what. is resetting in an enable state and which is not
    ''' </summary>
    Private Sub HandleGreyItems()

        ' Recomputes which controls are enabled from the current tab, the selection and the access
        ' flags. The timer calls it on every tick, so a change in state shows within one tick.
        Dim selectedIndex As Int16

        If Me.RuleSourceTab.SelectedTab.Index = 0 Then
            selectedIndex = clbRulesList.SelectedIndex
            Me.bnEditRule.Text = "Edit rule"
        Else
            selectedIndex = MasterRulesList.SelectedIndex
            ' On the master tab the button reads "View rule", because EditSelectedIRule never
            ' commits master rules.
            Me.bnEditRule.Text = "View rule"
        End If

        If selectedIndex > -1 Then

            If Me.RuleSourceTab.SelectedTab.Index = 0 Then
                Me.bnEditRule.Enabled = bFullaccess
                Me.bnDeleteRule.Enabled = bFullaccess
            Else
                Me.bnEditRule.Enabled = bFullaccess
                ' Master rules can never be deleted from this form.
                Me.bnDeleteRule.Enabled = False
            End If

        Else
            Me.bnEditRule.Enabled = False
            Me.bnDeleteRule.Enabled = False  ' kind of a bogos one.
        End If

        If Me.RuleSourceTab.SelectedTab.Index = 0 Then
            Me.bnAddAuditRule.Enabled = bFullaccess
            Me.ubnQuickAdd.Enabled = bFullaccess
            Me.bnAddDefendRule.Enabled = bFullaccess
            Me.bnMonitorEventLog.Enabled = bFullaccess
        Else
            ' Rules cannot be added while the master tab is showing.
            Me.bnAddAuditRule.Enabled = False
            Me.bnAddDefendRule.Enabled = False
            Me.ubnQuickAdd.Enabled = False
            Me.bnAddDefendRule.Enabled = False
            Me.bnMonitorEventLog.Enabled = False
        End If

        clbRulesList.Enabled = bFullaccess

        ConfigureToolStripMenuItem.Enabled = bFullaccess
        RegisterFileSureToolStripMenuItem.Enabled = bFullaccess
        WorkstationsToolStripMenuItem.Enabled = bFullaccess

        ' Without full access, the export, reports and research buttons follow the view-export
        ' permission. With full access they are always enabled.
        If Not bFullaccess Then
            bnViewExport.Enabled = bViewExport
            bnReports.Enabled = bViewExport
            bnResearch.Enabled = bViewExport
        Else
            bnViewExport.Enabled = bFullaccess
            bnReports.Enabled = bFullaccess
            bnResearch.Enabled = bFullaccess
        End If

        bnManageAlerts.Enabled = bFullaccess

        HandleAccessToWizards()

    End Sub

    ''' <summary>
    ''' Builds the display strings lastGroupUpdateTime, lastAuditPass, rawCount and passCount from
    ''' the service's group-membership stats, audit stats and counters.
    ''' </summary>
    Private Sub UpdateStats()

        Using RALRAREXLog.Log.InfoCall

            Dim lastUpdate As DateTime = Now
            Dim timeSince As TimeSpan
            Dim displayTime As DateTime
            Dim currentUpdate As Boolean

            Try
                ' This call also updates gFileSureContext.m_bGroupMembership, which the branch
                ' below reads.
                Me.iFileSureService.GetGroupMembershipStats(gFileSureContext.m_bGroupMembership, lastUpdate, currentUpdate)
            Catch ex As Exception
                ' Close does not leave this method, so the method exits after it.
                Me.Close()
                Exit Sub
            End Try

            If gFileSureContext.m_bGroupMembership Then
                If Not currentUpdate Then
                    ' Membership is flagged but the service reports no finished update yet.
                    lastGroupUpdateTime = "Still loading"
                Else
                    timeSince = Now.Subtract(lastUpdate)
                    ' Adding the elapsed span to an empty DateTime lets it be formatted as a
                    ' clock. For example, 1 h 5 min 7 s shows as "01:05:07 ago". HH shows only the
                    ' hour of the day, so the hours are taken from the whole span and 25 hours
                    ' shows as "25:00:00".
                    displayTime = New DateTime().Add(timeSince)
                    lastGroupUpdateTime = Math.Floor(timeSince.TotalHours).ToString("00") + displayTime.ToString(":mm:ss") + " ago"
                End If
            Else
                lastGroupUpdateTime = "No groups loaded"
            End If

            Dim uCurrentRule As Integer
            Dim uRawCount As Integer
            Dim uRuleMatches As Integer
            Dim uNumPasses As Integer
            Dim uRawPass As Integer
            Dim uCurrentFileAudits As Integer
            Dim uTotalFileAudits As Integer
            Dim uTotalAudits As Integer
            Dim dLastAuditPass As DateTime
            ' If GetStats throws, this flag turns the audit-pass text into "Unavailable" instead
            ' of a time computed from an unset date.
            Dim bStatsLoaded As Boolean = True

            Try
                iFileSureService.GetStats(uRawCount, uCurrentRule, uRuleMatches, uNumPasses, _
                                      uRawPass, uCurrentFileAudits, uTotalFileAudits, uTotalAudits, dLastAuditPass, bFilterLoaded)
            Catch ex As Exception
                ' Only the error is logged, so the remaining stats keep whatever values they had.
                RALRAREXLog.Log.Error(ex)
                bStatsLoaded = False
                uCurrentFileAudits = 0
            End Try
            
            ' The future check keeps timeSince from being negative. New DateTime().Add with a negative
            ' span throws.
            If Not bStatsLoaded Then
                lastAuditPass = "Unavailable"
            ElseIf dLastAuditPass > Now Then
                lastAuditPass = "In the future."
            Else
                timeSince = Now.Subtract(dLastAuditPass)
                displayTime = New DateTime().Add(timeSince)
                lastAuditPass = Math.Floor(timeSince.TotalHours).ToString("00") + displayTime.ToString(":mm:ss") + " ago"
            End If
            
            Dim count As Long = iFileSureService.GetRawRequestCount

            ' The "#" placeholders print nothing for zero, so an empty result is replaced with
            ' "0". For example, 1234567 becomes "1,234,567" with the current culture's group
            ' separator.
            rawCount = Format(count, "###,###,###,###,###,###")
            If rawCount.Length = 0 Then
                rawCount = "0"
            End If

            ' The rule match count is formatted the same way, including the zero case.
            count = iFileSureService.GetRuleMatchCount()

            passCount = Format(count, "###,###,###,###,###,###")

            If passCount.Length = 0 Then
                passCount = "0"
            End If

        End Using

    End Sub


    ''' <summary>
    ''' Keeps one gauge per remote machine in step with the service's status list. Existing gauges
    ''' are found by MachineName, new ones are created with InitializeGauge, and gauges for machines
    ''' no longer listed are removed. Each gauge then gets a state from how long ago its machine
    ''' last made contact.
    ''' </summary>
    Private Sub UpdateMachineStatus()

        'Do not bother to load status gauges if it is turned off in the .config file
        If Not FileSureConfiguration.ShowStatusGauges Then
            Exit Sub
        End If

        ' The flag is set before the fetch and cleared again if the fetch throws.
        m_bHasUpdatedMachineStatus = True

        Dim msList As ArrayList

        'get the array list of remote machines
        Try
            msList = iFileSureService.GetRemoteMachineStatuses()
        Catch ex As Exception
            RALRAREXLog.Log.Error(ex)
            m_bHasUpdatedMachineStatus = False
            Exit Sub
        End Try

        Dim ms As ManagedMachineStatus = Nothing
        Dim ind As DevExpress.XtraGauges.Win.Gauges.State.StateIndicatorGauge = Nothing

        Dim currentGuages As New ArrayList()
        For Each tempMs As ManagedMachineStatus In msList
            ind = Nothing
            ' Finds the gauge already mapped to this machine by comparing names, since the map is
            ' keyed by gauge.
            For Each pair As KeyValuePair(Of Object, Object) In m_statusGuageMap
                ms = CType(pair.Value, ManagedMachineStatus)
                If ms.MachineName = tempMs.MachineName Then
                    ind = CType(pair.Key, DevExpress.XtraGauges.Win.Gauges.State.StateIndicatorGauge)
                    Exit For
                End If
            Next

            If ind IsNot Nothing Then
                ' The fresh status object replaces the old one, so the Contains check below
                ' matches this exact instance.
                m_statusGuageMap(ind) = tempMs
            Else
                ind = InitializeGauge(Me.GaugeControl1, tempMs.MachineName)
                m_statusGuageMap(ind) = tempMs
            End If
            'keep track of what is current
            currentGuages.Add(tempMs)
        Next

        'create a list to track what to remove
        'Don't remove the ones you find, that's dangerous, store them in the list and then remove
        'otherwise you will throw an exception for modifying the collection your iterating over.
        Dim removeList As New ArrayList()
        For Each pair As KeyValuePair(Of Object, Object) In m_statusGuageMap
            ms = CType(pair.Value, ManagedMachineStatus)
            ' Only gauges whose status was not replaced in this pass are stale, meaning their
            ' machine was missing from the latest list.
            If currentGuages.Contains(ms) = False Then
                'remove this
                removeList.Add(pair.Key)
            End If
        Next

        For Each tempInd As DevExpress.XtraGauges.Win.Gauges.State.StateIndicatorGauge In removeList
            ' Stale gauges are removed from both the gauge control and the map, so the two stay in
            ' step.
            Me.GaugeControl1.Gauges.Remove(tempInd)
            m_statusGuageMap.Remove(tempInd)
        Next

        'now loop through again to update statuses
        For Each pair As KeyValuePair(Of Object, Object) In m_statusGuageMap
            ms = CType(pair.Value, ManagedMachineStatus)
            ind = CType(pair.Key, DevExpress.XtraGauges.Win.Gauges.State.StateIndicatorGauge)

            Dim ts As TimeSpan = System.DateTime.Now - ms.LastContact


            ' When m_iIndicators is 0, a five-state scale is used; otherwise a three-state scale
            ' is used. For example, a last contact 2.5 minutes ago gives state 2 on the five-state
            ' scale and state 1 on the three-state scale.
            If m_iIndicators = 0 Then

                ' lime
                If ts.TotalMinutes < 1 Then
                    ind.Indicators(0).StateIndex = 0
                    ' green
                ElseIf ts.TotalMinutes < 2 Then
                    ind.Indicators(0).StateIndex = 1
                    ' light blue
                ElseIf ts.TotalMinutes < 3 Then
                    ind.Indicators(0).StateIndex = 2
                    ' blue
                ElseIf ts.TotalMinutes < 5 Then
                    ind.Indicators(0).StateIndex = 3
                Else
                    ' red
                    ind.Indicators(0).StateIndex = 4
                End If

            Else
                'lime
                If ts.TotalMinutes < 1 Then
                    ind.Indicators(0).StateIndex = 0
                    'green
                ElseIf ts.TotalMinutes < 3 Then
                    ind.Indicators(0).StateIndex = 1
                Else
                    'red
                    ind.Indicators(0).StateIndex = 2
                End If
            End If

            ' An alert always forces the last (red) state, whatever the contact age.
            If ms.InAlert Then
                If m_iIndicators = 0 Then
                    'red
                    ind.Indicators(0).StateIndex = 4
                Else
                    'red
                    ind.Indicators(0).StateIndex = 2
                End If
            End If
        Next

    End Sub

    Private Sub StatusUpdate_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmStatusUpdate.Tick

        ' Control states are refreshed on every tick, while machine status is refreshed only when
        ' more than ten seconds have passed since m_lastTick.
        HandleGreyItems()

        ' update every 10 seconds
        If (System.DateTime.Now - m_lastTick).TotalSeconds > 10 Then
            UpdateMachineStatus()
            ' m_lastTick is reset even if UpdateMachineStatus failed, so the next try waits
            ' another ten seconds.
            m_lastTick = System.DateTime.Now
        End If

    End Sub


    Private Sub IDOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bnClose.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Ctrl+Alt opens the debug dialog. Otherwise the machine view/export dialog opens, and any
    ''' exception while it is showing is logged and shown to the user.
    ''' </summary>
    Private Sub RunSliceDiceDlg()

        Using RALRAREXLog.Log.InfoCall()
            'This is the Debug Window 

            If Control.ModifierKeys = Keys.Control + Keys.Alt Then
                Dim i As New DebugDlg(Me.iFileSureService)
                i.ShowDialog()
            Else
                ' The wait cursor covers only the construction of the export dialog.
                Cursor = Cursors.WaitCursor
                Dim sd As New MachineViewExport(Me.iFileSureService)
                Cursor = Cursors.Default
                Try
                    sd.ShowDialog()
                Catch ex As Exception
                    RALRAREXLog.Log.Error(ex)
                    Dim msg As String = ex.Message
                    MsgBox(msg)
                End Try
            End If

        End Using

    End Sub

    Private Sub GenReport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bnViewExport.Click

        Using RALRAREXLog.Log.InfoCall()
            RunSliceDiceDlg()
        End Using

    End Sub

    ''' <summary>
    ''' Handle Item normaliztions
    ''' </summary>
    Private Sub RulesList_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' Updates the edit and delete buttons as soon as the selection changes, instead of waiting
        ' for the next timer tick.
        HandleGreyItems()
    End Sub



    Private Sub RawCount_DoubleClick(ByVal sender As Object, ByVal e As EventArgs)

        ' The double-click opens the debug dialog only while exactly Ctrl+Alt is held.
        If Control.ModifierKeys = Keys.Control + Keys.Alt Then
            Dim i As New DebugDlg(Me.iFileSureService)
            i.ShowDialog()
        End If

    End Sub

    Private Sub FileExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItem2.Click


        Me.Close()


    End Sub

    Private Sub OptionsConfigure_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfigureToolStripMenuItem.Click

        Using RALRAREXLog.Log.InfoCall()
            Cursor = Cursors.WaitCursor

            ' The wait cursor covers the construction of the configuration dialog.
            Dim config As New Configure(Me.iFileSureService)

            Cursor = Cursors.Default

            config.ShowDialog()

            ' Access flags are read again after configuration, so HandleGreyItems applies any
            ' change in permissions at once.
            iFileSureService.GetCallerAccess(bFullaccess, bViewExport)

            HandleGreyItems()

            ' The remote machine rules menu is enabled only when login information has a domain.
            ViewRemoteMachineRulesToolStripMenuItem.Enabled = HasCredentials()

            SaveCloudFile()

        End Using

    End Sub

    Private Sub HelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutFileSureToolStripMenuItem.Click

        Using RALRAREXLog.Log.InfoCall()

            'Show the reseller about
            If Not String.IsNullOrEmpty(FileSureConfiguration.TitleBarAddition) Then
                Dim aboutDlg As New ResellerAbout(Me.iFileSureService)
                aboutDlg.ShowDialog()
            Else
                Dim aboutDlg As New About(Me.iFileSureService)
                aboutDlg.ShowDialog()
            End If

        End Using

    End Sub

    Private Sub HelpRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegisterFileSureToolStripMenuItem.Click
        Using RALRAREXLog.Log.InfoCall()
            ' The license is set up and loaded before the dialog, which receives it already
            ' loaded.
            Dim license As FileSureCryptoLicense = New FileSureCryptoLicense
            license.StorageMode = CType(2, LicenseStorageMode)
            license.LicenseServiceURL = "https://activation.example/Service.asmx"
            license.ValidationKey = "YOUR_VALIDATION_KEY"
            Dim gotALicense As Boolean = license.Load()

            ' Holding Ctrl alone removes the stored license and exits without opening the dialog
            ' or saving the cloud file.
            If Control.ModifierKeys = Keys.Control Then
                license.Remove()
                MessageBox.Show("License removed")
                Exit Sub
            End If

            Dim newLicense As EnterLicenseDlg
            newLicense = New EnterLicenseDlg(iFileSureService, license)
            newLicense.ShowDialog()

            ' The cloud file is saved after the license dialog closes, whatever the user did in
            ' it.
            SaveCloudFile()
        End Using
    End Sub

    Private Sub RulesList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        Using RALRAREXLog.Log.InfoCall()
            ' Delete removes the selected rule and Insert creates an alert rule. Enter edits the
            ' rule only when Alt alone is held.
            If e.KeyCode = Keys.Delete Then
                DeleteSelectedRule()
            ElseIf e.KeyCode = Keys.Insert Then
                CreateRule(ResponseType.kAlert)
            ElseIf e.KeyCode = Keys.Enter Then
                If Control.ModifierKeys = Keys.Alt Then
                    EditSelectedIRule()
                End If
            End If
        End Using

    End Sub

End Class
