' These are the SoxConsole form's handlers for the machine status gauges, the rules checklist and
' several menu commands. For a gauge, a hit test finds the gauge under the mouse, and
' m_statusGuageMap maps that gauge to its ManagedMachineStatus. The status then feeds a hover
' tooltip, or a details dialog on click. On the rules list, MouseDown sets bCancelCheck so that
' ItemChecking refuses any toggle not made in the checkbox area. ItemChecking can also ask for
' confirmation, controlled by a registry value, and ItemCheck then writes the rule's Active flag
' and saves all rules through iFileSureService. The remaining menu handlers ask for a file path or
' a machine and pass it to export, report or dialog code.
Imports FileSureCommon.FileSureConfiguration
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports FileSureCSharp
Imports DevExpress.XtraGauges.Win
Imports DevExpress.XtraGauges.Base
Imports FileSureInterface
Imports TracerX
Imports FileSureCSharp.Endpoint_management
Imports System.IO
Imports FileSureCSharp.Wizards
Imports Utility

Partial Public Class SoxConsole
    Inherits System.Windows.Forms.Form

#Region "Status Monitor"

    ''' <summary>
    ''' Returns the first gauge, in the order of gc.Gauges, whose bounds contain the point in
    ''' control coordinates. It returns Nothing when the point falls outside every gauge, which both
    ''' callers treat as nothing to do.
    ''' </summary>
    Private Function GetGaugeAtPoint(gc As GaugeControl, p As Point) As IGauge
        For Each g As IGauge In gc.Gauges
            If g.Bounds.Contains(p) Then Return g
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Only the Hours, Minutes and Seconds components are formatted, so whole days are dropped. For
    ''' example, 1 day 2 h 3 m 4 s gives "02 hrs, 03 mins, 04 secs".
    ''' </summary>
    Private Function TimeSpanToString(ts As TimeSpan) As String
        Return String.Format("{0:D2} hrs, {1:D2} mins, {2:D2} secs", ts.Hours, ts.Minutes, ts.Seconds)
    End Function

    ''' <summary>
    ''' Builds the tooltip text for the gauge under the mouse. The CType requires the selected
    ''' control to be a GaugeControl and throws otherwise.
    ''' </summary>
    Private Sub ttcMachineStatus_GetActiveObjectInfo(sender As Object, e As DevExpress.Utils.ToolTipControllerGetActiveObjectInfoEventArgs) Handles ttcMachineStatus.GetActiveObjectInfo
        Dim gc As GaugeControl
        Dim g As IGauge
        Dim strLastContact As String

        gc = CType(e.SelectedControl, GaugeControl)
        g = GetGaugeAtPoint(gc, e.ControlMousePosition)

        ' When the mouse is between gauges, e.Info is left unset.
        If g Is Nothing Then Exit Sub

        ' The gauge object itself is the key that ties each gauge to the machine status it
        ' displays.
        Dim status As ManagedMachineStatus = CType(m_statusGuageMap(g), ManagedMachineStatus)

        strLastContact = status.LastContactSpanAsString

        Dim strGaugeTag As String

        ' A null or empty span string is shown as "No contact". Otherwise the tooltip shows the
        ' machine name, then "Last contact: <span> ago" on a second line.
        If String.IsNullOrEmpty(strLastContact) Then
            strGaugeTag = status.MachineName & vbLf & "Last contact: No contact"
        Else
            strGaugeTag = status.MachineName & vbLf & "Last contact: " & status.LastContactSpanAsString & " ago"
        End If


        ' The gauge is passed as the tooltip's object, so the info belongs to that one gauge
        ' rather than to the whole control.
        e.Info = New ToolTipControlInfo(g, strGaugeTag, False)


    End Sub

    Private Sub GaugeControl1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GaugeControl1.Click
        Using Log.InfoCall(System.Reflection.MethodInfo.GetCurrentMethod.ToString)
            ' Click only supplies EventArgs, so it is cast to MouseEventArgs to get the click
            ' location.
            Dim args As MouseEventArgs = CType(e, MouseEventArgs)

            Dim g As IGauge = GetGaugeAtPoint(GaugeControl1, args.Location)

            If g Is Nothing Then Exit Sub

            Dim status As ManagedMachineStatus = CType(m_statusGuageMap(g), ManagedMachineStatus)
            If status Is Nothing Then Exit Sub

            ' If StatusSummary holds no tables, there is nothing for the details dialog to show,
            ' so a message box is shown instead.
            If status.StatusSummary.Tables.Count = 0 Then
                MessageBox.Show("No additional information available.", "No published summaries found.")
                Exit Sub
            End If

            ' Using disposes the details dialog once the modal ShowDialog returns.
            Using d As New MachineStatusDetailsDlg(iFileSureService, status)
                d.ShowDialog()
            End Using
        End Using
    End Sub

#End Region

    ''' <summary>
    ''' Match logging is on for the selected rule only while the monitor dialog is open. It is set
    ''' and committed before the modal dialog opens, and cleared and committed after the dialog
    ''' closes.
    ''' </summary>
    Private Sub TroubleshootingMonitorToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles TroubleshootingMonitorToolStripMenuItem.Click
        Using Log.InfoCall

            Dim rule As IFileSureRule = Me.GetSelectedRule

            If rule Is Nothing Then
                Exit Sub
            End If

            ' Commit is needed each time so the changed MatchLogging flag takes effect. Setting
            ' the property alone is not enough.
            rule.MatchLogging = True
            rule.Commit()

            Dim strIRule As String = rule.RuleName

            ' Setup the form for this particular service.
            Dim rm As New Rule_Dialogs.RuleMonitorDlg(strIRule)

            ' ShowDialog blocks until the monitor is closed, which keeps logging on for exactly
            ' that period.
            rm.ShowDialog()

            rule.MatchLogging = False
            rule.Commit()
        End Using
    End Sub

    '********************************************************************************
    ' This group of methods catches events on the CheckedListBox to only allow the user
    ' to check the box associated with a item when they have clicked the check box 
    ' rather than the body of the item's line
    '********************************************************************************

#Region "Listbox check box events"
    ''' <summary>
    ''' A left press selects the row under the cursor and records whether it landed in the checkbox
    ''' column, the first 18 pixels. ItemChecking then reads bCancelCheck to block toggles from
    ''' anywhere else on the row.
    ''' </summary>
    Private Sub clbRulesList_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles clbRulesList.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' The index comes from the current cursor position converted to client coordinates,
            ' and a negative index means no item was hit.
            Dim nClickedItem As Short = CType(clbRulesList.IndexFromPoint(clbRulesList.PointToClient(Control.MousePosition)), Short)

            ' Determine if the user clicked the checkbox or an item on the line.
            If nClickedItem >= 0 Then
                clbRulesList.SelectedIndex = nClickedItem

                ' For example, a press at X = 10 allows the toggle, while a press at X = 40 on the
                ' rule's name sets bCancelCheck so the toggle is cancelled.
                If e.X < 18 Then
                    Dim isChecked As Boolean = clbRulesList.GetItemChecked(nClickedItem)
                    bCancelCheck = False
                Else
                    bCancelCheck = True
                End If
            End If
        End If
    End Sub
    Private Sub clbRulesList_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles clbRulesList.MouseClick
    End Sub

    ''' <summary>
    ''' Runs before the check state changes. Setting e.Cancel keeps the item's current state, so
    ''' ItemCheck does not save anything.
    ''' </summary>
    Private Sub clbRulesList_ItemChecking(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ItemCheckingEventArgs) Handles clbRulesList.ItemChecking
        Using Log.InfoCall

            If bCancelCheck Then
                e.Cancel = True
                Exit Sub
            End If

            ' Warn user when a rule state change is the result of mouse click
            ' UNLESS user turns the warning off.
            Dim RegKey As Microsoft.Win32.RegistryKey
            Dim bWarnUser As Boolean

            RegKey = GetFileSureKey()
            ' If ShowRuleStateWarning is missing it defaults to True, so the confirmation is shown
            ' unless the value is stored as false.
            bWarnUser = CType(RegKey.GetValue("ShowRuleStateWarning", True), Boolean)
            ' The key is closed right after the read, before any message box is shown.
            RegKey.Close()

            ' The item's Value is the RuleListItem that was added to the list, and it supplies the
            ' rule name for the prompt.
            Dim rli As RuleListItem = CType(Me.clbRulesList.GetItem(e.Index).Value, RuleListItem)

            If bWarnUser Then
                ' The new state decides between the "on" and "off" wording, and answering No to
                ' either prompt cancels the change.
                If (e.NewValue = CheckState.Checked) Then
                    ' User is turning a rule ON
                    If (MessageBox.Show("Are you sure that you want to turn the """ & rli.m_iRule.RuleName & """ rule on?", "Please verify.", MessageBoxButtons.YesNo) = DialogResult.No) Then
                        e.Cancel = True
                    End If
                Else
                    ' User is turning a rule OFF
                    If (MessageBox.Show("Are you sure that you want to turn the """ & rli.m_iRule.RuleName & """ rule off?", "Please verify.", MessageBoxButtons.YesNo) = DialogResult.No) Then
                        e.Cancel = True
                    End If
                End If

            End If

        End Using
    End Sub

    ' Process checkbox change.
    Private Sub clbRulesList_ItemCheck(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ItemCheckEventArgs) Handles clbRulesList.ItemCheck
        ' Only items that carry a rule object change anything. The new check state becomes the
        ' rule's Active flag, and all rules are saved at once, so each toggle is persisted on its
        ' own.
        Dim rule As RuleListItem = CType(clbRulesList.GetItem(e.Index).Value, RuleListItem)

        If Not rule.m_iRule Is Nothing Then
            rule.m_iRule.Active = (e.State = CheckState.Checked)
            iFileSureService.SaveRules()
        End If
    End Sub


    Private Sub clbRulesList_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles clbRulesList.MouseDoubleClick
        Using Log.InfoCall
            If e.Button = Windows.Forms.MouseButtons.Left Then

                ' The cursor is mapped to a row in the same way as in MouseDown. A double-click
                ' below the last item yields a negative index and does nothing.
                Dim nClickedIndex As Short = CType(clbRulesList.IndexFromPoint(clbRulesList.PointToClient(Control.MousePosition)), Short)

                If nClickedIndex > -1 Then
                    Dim rule As RuleListItem = CType(clbRulesList.GetItem(nClickedIndex).Value, RuleListItem)
                    If Not rule.m_iRule Is Nothing Then
                        ' Rows without a rule object are ignored; for the others, the rule goes to
                        ' the editor.
                        EditSelectedIRule(rule.m_iRule)
                    End If
                End If

            End If
        End Using
    End Sub

#End Region

    ''' <summary>
    ''' This is the object stored in the rules checklist. ToString supplies the displayed text from
    ''' m_ruleName, m_id holds the identifier passed in by the caller, and m_iRule may be Nothing.
    ''' </summary>
    Public Class RuleListItem
        Public m_id As Long
        Public m_ruleName As String
        Public m_iRule As IFileSureRule

        Public Sub New(ByVal name As String, ByVal id As Long, Optional ByRef rule As IFileSureRule = Nothing)
            m_ruleName = name
            m_id = id
            m_iRule = rule
        End Sub

        Public Overrides Function ToString() As String
            Return m_ruleName
        End Function
    End Class

End Class

Partial Public Class SoxConsole

    ''' <summary>
    ''' Asks for a .reg path and writes the disconnected registry file there. Any exception is shown
    ''' to the user instead of propagating.
    ''' </summary>
    Private Sub menuDeployWithCreds_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BuildManualDeploymentConfigurationToolStripMenuItem.Click
        Using Log.InfoCall

            Dim dlg As New SaveFileDialog
            dlg.Filter = "Registry files (*.reg)|*.reg|All files (*.*)|*.*"
            dlg.FilterIndex = 1
            dlg.RestoreDirectory = True

            If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Try
                    BuildDisconnectedRegistryFile(dlg.FileName, True)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Unable to save")
                End Try
            End If

        End Using
    End Sub

    ''' <summary>
    ''' Writes a text description of the selected rule to the chosen file. A failure in SaveToText
    ''' is logged and reported with a generic message.
    ''' </summary>
    Private Sub DescribeRuleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DescribeRuleToolStripMenuItem.Click
        Using Log.InfoCall

            Dim dlg As New SaveFileDialog
            dlg.Filter = "Text files (*.txt)|*.txt|All files (*.*)|*.*"
            dlg.FilterIndex = 1
            dlg.RestoreDirectory = True

            If dlg.ShowDialog() = DialogResult.OK Then
                ' The rule is read from the selection only after the user has confirmed a path.
                Dim rule As IFileSureRule = Me.GetSelectedRule
                Try
                    rule.SaveToText(dlg.FileName)
                Catch ex As Exception
                    RALRAREXLog.Log.Error(ex)
                    MessageBox.Show("Error saving file.")
                End Try
            End If

        End Using
    End Sub

    ''' <summary>
    ''' Builds the configuration report from the service, renders it, publishes it to the chosen PDF
    ''' path and then opens it. Only the failure to open is caught and logged, so render or publish
    ''' errors propagate.
    ''' </summary>
    Private Sub miPrintConfiguration_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ConfigurationReportToolStripMenuItem.Click
        Using Log.InfoCall
            Dim dlg As New SaveFileDialog
            dlg.Filter = "AcroReader files (*.pdf)|*.pdf"
            dlg.FilterIndex = 1
            dlg.RestoreDirectory = True
            ' This is the default name offered in the dialog; the single filter supplies the .pdf
            ' type.
            dlg.FileName = "FileSure Configuration Report"

            If dlg.ShowDialog() = DialogResult.OK Then
                Dim configReport As New HandBuildReporting.ConfigurationReport(iFileSureService)

                configReport.Render()

                configReport.PublishReportFullPath(dlg.FileName)
                Try
                    configReport.OpenReport(dlg.FileName)
                Catch ex As Exception
                    RALRAREXLog.Log.Error(ex)
                End Try
            End If
        End Using
    End Sub


    ''' <summary>
    ''' Lets the user pick a computer from the directory, then shows that machine's rule
    ''' configuration as returned by the service.
    ''' </summary>
    Private Sub ViewMachineRules_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ViewRemoteMachineRulesToolStripMenuItem.Click
        Using Log.InfoCall

            Dim machines As List(Of String) = UsefulFunctions.EnumComputersViaDirectory
            Dim PickComputerDialog As New PickComputerDlg(machines)
            PickComputerDialog.m_title = "Select workstation"
            PickComputerDialog.m_description = "Pick the workstation you would like to view the rules for."

            If PickComputerDialog.ShowDialog() = DialogResult.OK Then
                ' This check comes first because reading remote rules needs the Remote Registry
                ' service on the target. Without it the handler stops with an explanation.
                If (Not UsefulFunctions.RemoteRegistryIsRunning(PickComputerDialog.m_currentMachine)) Then
                    MessageBox.Show("Viewing remote rules requires the Remote Registry service" & System.Environment.NewLine & "to be running on " & PickComputerDialog.m_currentMachine, "Unable to connect!")
                    Exit Sub
                End If

                ' The ArrayList is copied into a List(Of String) for the dialog. Each element is
                ' converted to String in the For Each, and a non-string element would throw.
                Dim strRulesList As ArrayList = iFileSureService.GetConfigurationForRemoteMachine(PickComputerDialog.m_currentMachine)

                ' Convert back to List<string>
                Dim sList As New List(Of String)

                For Each s As String In strRulesList
                    sList.Add(s)
                Next

                Using dlg As New ViewWorkstationConfigurationDlg(PickComputerDialog.m_currentMachine, sList)
                    ' A RuleCount of zero is taken to mean FileSure is not installed on that
                    ' machine, so a message is shown instead of the dialog.
                    If dlg.RuleCount > 0 Then
                        dlg.ShowDialog()
                    Else
                        MessageBox.Show("FileSure doesn't appear to be installed on " & PickComputerDialog.m_currentMachine, "FileSure", MessageBoxButtons.OK)
                    End If
                End Using
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Shows the install helper registration dialog modally.
    ''' </summary>
    Private Sub SetUpInstallHelperToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SetUpInstallHelperToolStripMenuItem.Click
        Dim regdlg As New RegsterWithInstallHelperDlg
        regdlg.ShowDialog()
    End Sub
End Class
