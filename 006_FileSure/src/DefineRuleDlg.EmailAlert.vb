' Backs the rule dialog's size-filter list, drive and target checkboxes, info tooltips, machine
' and URL filter buttons, and the pairing of a rule with an e-mail alert. CheckForActiveEmailAlert
' fills m_summaryConfig and m_emailAlert from the saved summary and alert lists by matching the ID
' in umeAlertID. CreateActiveEmailAlert reuses or creates both records under that ID, while
' TurnOffActiveEmailAlert disables and saves them and then clears the fields. Many checkbox, list
' and text events only call HandleGrayItem, so any new control that affects which items are
' enabled should be wired the same way.
Option Explicit On

Imports System.Windows.Forms
Imports System.Collections.Generic
Imports Utility
Imports Utility.RALRAREXLog
Imports Utility.WinFormFunctions
Imports FileSureCommon
Imports FileSureCSharp.Generic_Dialogs
Imports System.Data.SQLite
Imports System.Xml.XPath
Imports Infragistics.Win

Partial Public Class DefineRuleDlg
    Inherits System.Windows.Forms.Form

    ' Local Variables

#Region "Size Filters"
    ''' <summary>
    ''' Edits the list box's selected filter in place through EditSize.
    ''' </summary>
    Private Sub EditSelectedSize()
        ' With no row selected the filter is Nothing and nothing is edited.
        Using Log.InfoCall
            ' First get a copy of the existing filter 
            Dim filter As GlobalFuncs.FileSizeFilter = DirectCast(lbSizeFilters.SelectedItem, GlobalFuncs.FileSizeFilter)

            ' Then edit it.
            If filter IsNot Nothing AndAlso EditSize(filter) Then
                ' If the copy is changed, replace the filter in the listbox with the copy
                lbSizeFilters.SelectedItem = filter
                ' Runs only when EditSize returns True, so a cancelled edit leaves the list box
                ' untouched.
                UpdateListBoxSelectedItem(lbSizeFilters)
            End If
        End Using
    End Sub

#End Region

    ''' <summary>
    ''' Selecting a different size filter can change which controls are available, so HandleGrayItem
    ''' runs again.
    ''' </summary>
    Private Sub lbSizeFilters_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbSizeFilters.SelectedIndexChanged
        HandleGrayItem()
    End Sub

    ''' <summary>
    ''' Double-clicking a row does the same as the Edit button.
    ''' </summary>
    Private Sub lbSizeFilters_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbSizeFilters.DoubleClick
        EditSelectedSize()
    End Sub

    ''' <summary>
    ''' Starts a new filter from fixed default values that the user can change in the EditSize
    ''' dialog.
    ''' </summary>
    Private Sub bnAddSizeFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnAddSizeFilter.Click
        ' Supply a default filter.
        Dim filter As New GlobalFuncs.FileSizeFilter(50000UL, -1, False)
        ' The filter joins the list only if EditSize returns True, so cancelling the dialog adds
        ' nothing.
        If EditSize(filter) Then
            lbSizeFilters.Items.Add(filter)
        End If
    End Sub

    ''' <summary>
    ''' Shares its logic with the double-click handler through EditSelectedSize.
    ''' </summary>
    Private Sub bnEditSizeFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnEditSizeFilter.Click
        EditSelectedSize()
    End Sub

    ''' <summary>
    ''' Removes the selected filter object itself, not an index.
    ''' </summary>
    Private Sub bnDeleteSizeFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnDeleteSizeFilter.Click
        ' Does nothing when no row is selected.
        If Me.lbSizeFilters.SelectedItem IsNot Nothing Then
            Me.lbSizeFilters.Items.Remove(Me.lbSizeFilters.SelectedItem)
        End If
    End Sub

    ''' <summary>
    ''' Each of these checkbox handlers only re-runs HandleGrayItem, so the dialog's enabled state
    ''' follows every tick and untick.
    ''' </summary>
    Private Sub cbAppliesToFiles_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbAppliesToFiles.CheckedChanged
        HandleGrayItem()
    End Sub

    Private Sub cbAppliesToFolders_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbAppliesToFolders.CheckedChanged
        HandleGrayItem()
    End Sub

    Private Sub cbServers_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbServers.CheckedChanged
        HandleGrayItem()
    End Sub

    Private Sub cbEndpoints_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbEndpoints.CheckedChanged
        HandleGrayItem()
    End Sub

    Private Sub cbFixed_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbFixed.CheckedChanged
        HandleGrayItem()
    End Sub

    Private Sub cbRemote_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbRemote.CheckedChanged
        HandleGrayItem()
    End Sub

    Private Sub cbRemovable_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbRemovable.CheckedChanged
        HandleGrayItem()
    End Sub

    Private Sub cbDVDDrives_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbDVDDrives.CheckedChanged
        HandleGrayItem()
    End Sub

    Private Sub UltraGroupBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Builds the tooltip at hover time and attaches it to whichever control raised the event.
    ''' Because of the DirectCast, this handler must only be wired to Control senders.
    ''' </summary>
    Private Sub upbRenameInfo_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles upbRenameInfo.MouseHover
        Using Log.InfoCall
            Dim helpText As String = "Advanced rename operations are found on the 'Other' tab." + vbLf
            Dim ctrl As Control = DirectCast(sender, Control)

            Dim ultraToolTipInfo As New UltraWinToolTip.UltraToolTipInfo(helpText, ToolTipImage.Info, "What's this?", DefaultableBoolean.True)
            ultraToolTipInfo.Appearance.BackColor = Color.White
            ultraToolTipInfo.Appearance.BackColor2 = Color.Cornsilk
            ultraToolTipInfo.Appearance.BackGradientStyle = Infragistics.Win.GradientStyle.HorizontalBump
            ultraToolTipInfo.Appearance.ForeColor = Color.Black

            ' AutoPopDelay is set to zero before the tooltip is attached and shown right away with
            ' ShowToolTip.
            uttmTips.AutoPopDelay = 0
            uttmTips.SetUltraToolTip(ctrl, ultraToolTipInfo)
            uttmTips.ShowToolTip(ctrl)
        End Using
    End Sub

    ''' <summary>
    ''' Reports whether mail is set up. Only the server name decides the result; the port, sender,
    ''' credentials, domain and SSL values are fetched and then ignored.
    ''' </summary>
    Private Function SMTPIsConfigured() As Boolean
        Using Log.InfoCall
            Dim server As String = ""
            Dim portNum As Integer = 21
            Dim fromAddy As String = ""
            Dim username As String = ""
            Dim password As String = ""
            Dim domain As String = ""
            Dim SSL As Boolean = False

            ' The locals are passed in with default values, and GetMailSetup fills them for this
            ' product's key.
            SMTPPool.GetMailSetup(FileSureConfiguration.ProductKeyName(), server, portNum, fromAddy, username, password, domain, SSL)

            ' The trimmed server name must be longer than one character. For example, "mail" gives
            ' True, while an empty or one-character name gives False.
            Return (server.Trim.Length > 1)
        End Using
    End Function

    ''' <summary>
    ''' Asks the user whether to fix the SMTP settings. It returns True only when the user answers
    ''' Yes and then closes ConfigureSMTPDlg with OK; No, or any other dialog result, returns False.
    ''' </summary>
    Private Function ConfigureSMTP() As Boolean
        Using Log.InfoCall
            If Windows.Forms.MessageBox.Show("The SMTP settings are invalid so emails can't be sent." & vbLf & "Would you like to correct the SMTP setting now?", "Invalid SMTP Settings", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                ' The wait cursor covers only the time spent building the dialog and is reset
                ' before the dialog is shown.
                Me.Cursor = Cursors.WaitCursor
                Using dlg As New ConfigureSMTPDlg
                    Me.Cursor = Cursors.Default
                    If dlg.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
                        Return False
                    Else
                        Return True
                    End If
                End Using
            Else
                Return False
            End If
        End Using
    End Function

    ''' <summary>
    ''' Loads the summary and e-mail alert that belong to the rule ID in umeAlertID into
    ''' m_summaryConfig and m_emailAlert.
    ''' </summary>
    Private Sub CheckForActiveEmailAlert()
        Using Log.InfoCall
            ' Both fields are cleared first, so an early exit leaves no records from an earlier
            ' state behind.
            m_summaryConfig = Nothing
            m_emailAlert = Nothing

            ' A blank ID field or an ID of zero means the rule has no alert yet, so both fields
            ' stay Nothing.
            If umeAlertID.Value Is DBNull.Value Then
                Exit Sub
            End If

            Dim alertID As ULong = Convert.ToUInt64(umeAlertID.Value)
            If alertID = 0 Then
                Exit Sub
            End If

            ' look for an active summary for this rule
            Dim summaries As List(Of SummaryConfig) = SummaryConfig.LoadSummaryList()
            ' The first summary whose m_ruleID matches is used.
            For Each summary As SummaryConfig In summaries
                If summary.m_ruleID = alertID Then
                    m_summaryConfig = summary
                    Exit For
                End If
            Next
            ' The alert is looked up only when a matching summary exists, so m_emailAlert is never
            ' set without m_summaryConfig.
            If m_summaryConfig Is Nothing Then
                Exit Sub
            End If

            ' Is the fileSure notification enabled ?
            Dim alerts As List(Of EmailAlert) = FileSureConfiguration.LoadAlerts()
            Dim origEmailAlert As EmailAlert = Nothing
            For Each theAlert As EmailAlert In alerts
                If theAlert.m_ruleID = alertID Then
                    m_emailAlert = theAlert
                    Exit For
                End If
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Returns True if any saved summary or alert already uses the ID. Both lists are reloaded on
    ''' every call, so each probe reads the current saved state.
    ''' </summary>
    Private Function AlertIDInUse(ByVal id As ULong) As Boolean
        For Each summary As SummaryConfig In SummaryConfig.LoadSummaryList()
            If summary.m_ruleID = id Then Return True
        Next
        For Each theAlert As EmailAlert In FileSureConfiguration.LoadAlerts()
            If theAlert.m_ruleID = id Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Makes sure the rule has an enabled summary and e-mail alert, reusing saved ones where they
    ''' exist and creating new ones where they don't.
    ''' </summary>
    Private Sub CreateActiveEmailAlert()
        Using Log.InfoCall
            Dim alertID As ULong = 0
            If umeAlertID.Value IsNot DBNull.Value Then
                alertID = Convert.ToUInt64(umeAlertID.Value)
            End If

            ' A new ID starts from the whole seconds since midnight and counts up until
            ' AlertIDInUse finds it free. For example, at 10:30:00 the first try is 37800; if
            ' 37800 is taken, 37801 is tried next.
            If alertID = 0 Then
                ' Need to create a new one
                alertID = CULng(Now.TimeOfDay.TotalSeconds)
                While AlertIDInUse(alertID)
                    alertID += 1UL
                End While
                ' The chosen ID is written back to umeAlertID so the rule is saved with the same
                ' ID the summary and alert use.
                umeAlertID.Value = alertID
            End If

            ' A saved summary for this ID is reused and switched back on. This is how records left
            ' disabled by TurnOffActiveEmailAlert become active again.
            If m_summaryConfig Is Nothing Then
                Dim summaries As List(Of SummaryConfig) = SummaryConfig.LoadSummaryList()
                For Each summary As SummaryConfig In summaries
                    If summary.m_ruleID = alertID Then
                        m_summaryConfig = summary
                        m_summaryConfig.m_bEnabled = True
                        Exit For
                    End If
                Next
            End If

            If m_summaryConfig Is Nothing Then
                m_summaryConfig = New SummaryConfig()
                m_summaryConfig.m_summaryName = "Summary for rule: " + RuleName.Text.Trim()
                m_summaryConfig.m_AgeInMins = 5

                ' The ID is read again from umeAlertID; if the field is blank, the ID becomes 0.
                If umeAlertID.Value IsNot DBNull.Value Then
                    alertID = Convert.ToUInt64(umeAlertID.Value)
                Else
                    alertID = 0
                End If
                ' The ID is placed directly into the summary's SQL text, so the query selects only
                ' audit records carrying this rule's alertID.
                m_summaryConfig.m_SQLQuery = "select 1 count, fileName, userName, datetime(eventtime, 'unixepoch', 'localtime') EventTime, operationName, machineName from AuditRecords where alertID = " + alertID.ToString + " And eventTime > OldestRecordAge"

                m_summaryConfig.m_bEnabled = True
                m_summaryConfig.m_queryType = SummaryConfig.QueryType.SecuritySummary
                m_summaryConfig.m_ruleID = CUInt(alertID)
                ' The new summary is saved before m_iService.ProcessSummaries is called.
                m_summaryConfig.Save()
                m_iService.ProcessSummaries()
            End If

            ' A saved alert with the same ID is reused and re-enabled in the same way as the
            ' summary.
            If m_emailAlert Is Nothing Then
                Dim alerts As List(Of EmailAlert) = FileSureConfiguration.LoadAlerts()
                For Each theAlert As EmailAlert In alerts
                    If theAlert.m_ruleID = alertID Then
                        m_emailAlert = theAlert
                        m_emailAlert.m_bEnabled = True
                        Exit For
                    End If
                Next
            End If

            ' A new alert takes the summary's name, sends to the addresses in tbSendTo, and uses a
            ' body with <%...%> tokens for the user, file, machine and time fields.
            If m_emailAlert Is Nothing Then
                m_emailAlert = New EmailAlert()
                m_emailAlert.m_summaryName = m_summaryConfig.m_summaryName
                m_emailAlert.m_machines = ""
                m_emailAlert.m_threshold = 1
                m_emailAlert.m_stormLimit = 5
                m_emailAlert.m_emailAddresses = tbSendTo.Text.Trim
                m_emailAlert.m_subject = FileSureConfiguration.ProductName + " Alert: " + RuleName.Text
                m_emailAlert.m_body = "<%UserName%> accessed <%fileName%> on <%machineName%> at <%eventTime%>"
                m_emailAlert.m_bEnabled = True
                m_emailAlert.m_ruleID = alertID
                ' A new alert is saved under a file name from GenerateAlertFileName, while
                ' TurnOffActiveEmailAlert saves existing alerts with the parameterless Save.
                m_emailAlert.Save(FileSureConfiguration.GenerateAlertFileName())
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Disables and saves the alert and summary rather than deleting them, then clears both fields.
    ''' CreateActiveEmailAlert can later find and re-enable these records by their ID.
    ''' </summary>
    Private Sub TurnOffActiveEmailAlert()
        Using Log.InfoCall
            If m_emailAlert IsNot Nothing Then
                m_emailAlert.m_bEnabled = False
                m_emailAlert.Save()
                m_emailAlert = Nothing
            End If
            If m_summaryConfig IsNot Nothing Then
                m_summaryConfig.m_bEnabled = False
                m_summaryConfig.Save()
                m_summaryConfig = Nothing
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Changes to the e-mail, threshold and recipient controls re-run HandleGrayItem, so dependent
    ''' controls are updated as the user types or toggles.
    ''' </summary>
    Private Sub cbSendEmail_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSendEmail.CheckedChanged
        HandleGrayItem()
    End Sub

    Private Sub cbThresholdActive_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbThresholdActive.CheckedChanged
        HandleGrayItem()
    End Sub

    Private Sub tbSendTo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbSendTo.TextChanged
        HandleGrayItem()
    End Sub

    ''' <summary>
    ''' The machine-name buttons only forward to the FilterCreate_, FilterEdit_ and FilterRemove_
    ''' MachineName methods.
    ''' </summary>
    Private Sub bnAddMachine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnAddMachine.Click
        FilterCreate_MachineName()
    End Sub

    Private Sub bnEditMachine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnEditMachine.Click
        FilterEdit_MachineName()
    End Sub

    Private Sub bnDeleteMachine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnDeleteMachine.Click
        FilterRemove_MachineName()
    End Sub

    ''' <summary>
    ''' Builds a caution tooltip the same way as the rename hint, attached to the control that
    ''' raised the hover.
    ''' </summary>
    Private Sub upbSecurityChanges_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles upbSecurityChanges.MouseHover
        Using Log.InfoCall
            Dim helpText As String = "Recording security changes can affect server performance." + vbLf
            Dim ctrl As Control = DirectCast(sender, Control)

            Dim ultraToolTipInfo As New UltraWinToolTip.UltraToolTipInfo(helpText, ToolTipImage.Info, "Caution", DefaultableBoolean.True)
            ultraToolTipInfo.Appearance.BackColor = Color.White
            ultraToolTipInfo.Appearance.BackColor2 = Color.Cornsilk
            ultraToolTipInfo.Appearance.BackGradientStyle = Infragistics.Win.GradientStyle.HorizontalBump
            ultraToolTipInfo.Appearance.ForeColor = Color.Black

            uttmTips.AutoPopDelay = 0
            uttmTips.SetUltraToolTip(ctrl, ultraToolTipInfo)
            uttmTips.ShowToolTip(ctrl)
        End Using
    End Sub

    ''' <summary>
    ''' The URL buttons forward to the matching FilterCreate_, FilterEdit_ and FilterRemove_ Url
    ''' methods in the same way as the machine buttons.
    ''' </summary>
    Private Sub bnAddUrl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnAddUrl.Click
        FilterCreate_Url()
    End Sub

    Private Sub bnEditUrl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnEditUrl.Click
        FilterEdit_Url()
    End Sub

    Private Sub bnDeleteUrl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnDeleteUrl.Click
        FilterRemove_Url()
    End Sub
End Class
