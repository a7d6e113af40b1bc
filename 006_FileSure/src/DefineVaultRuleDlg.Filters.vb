' Handles the filter, audit-option and email-alert parts of the rule-definition dialog. Button
' clicks, keystrokes and double-clicks on the username, group, filename, program, machine,
' signature and size lists all route to shared create, edit and remove routines, and most checkbox
' or selection changes funnel into HandleGrayItem. Signature and size filters are edited through
' modal dialogs that are seeded with the current values and write back only on OK. The email-alert
' path shares two fields, m_summaryConfig and m_emailAlert: CheckForActiveEmailAlert fills them
' from stored lists by alert ID, CreateActiveEmailAlert reuses, re-enables or creates them, and
' TurnOffActiveEmailAlert disables, saves and clears them. Three hover handlers show help tooltips
' through the shared uttmTips manager.
Imports TracerX
Imports FileSureCommon
Imports FileSureCSharp
Imports FileSureCSharp.Generic_Dialogs
Imports Utility.RALRAREXLog
Imports Utility.WinFormFunctions

Partial Public Class DefineVaultRuleDlg
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared tooltip manager for the three info-icon hover handlers; each handler sets its
    ''' AutoPopDelay again and assigns a tooltip to the control it was raised for.
    ''' </summary>
    Friend WithEvents uttmTips As Infragistics.Win.UltraWinToolTip.UltraToolTipManager
    ''' <summary>
    ''' Ticked automatically when adding or editing a filename filter makes TestForDoubleSlash
    ''' report a match; its CheckedChanged then calls HandleGrayItem.
    ''' </summary>
    Friend WithEvents cbRemote As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' After the view list adds a filter, the whole list is passed to TestForDoubleSlash. A match
    ''' turns cbRemote on, which raises CheckedChanged only if it was off. Nothing here ever turns
    ''' it off again.
    ''' </summary>
    Private Sub FilterCreate_Filename()
        Using Log.InfoCall
            FilenameFilterViewList.AddViewFilter()

            If TestForDoubleSlash(FilenameFilterViewList) Then
                cbRemote.Checked = True
            End If

            ' Meant to remove all dots from file suffixes (ie tmp..). Each item is the index of its
            ' filter, and s is a copy of its text, so the filters are left as they are.
            For Each s As String In FilenameFilterViewList.Items
                Do
                    Dim nIndex As Integer = s.IndexOfAny("." + "\")
                    If nIndex > -1 Then
                        s = s.Remove(nIndex, 1)
                    End If
                Loop While s.IndexOfAny("." + "\") > -1
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Runs the same follow-up as FilterCreate_Filename after the selected entry is edited, so an
    ''' edit that introduces a match also switches the remote option on.
    ''' </summary>
    Private Sub FilterEdit_Filename()
        Using Log.InfoCall
            FilenameFilterViewList.EditSelected()

            If TestForDoubleSlash(FilenameFilterViewList) Then
                cbRemote.Checked = True
            End If
        End Using
    End Sub

    Private Sub FilterRemove_Filename()
        FilenameFilterViewList.RemoveSelected(True)
    End Sub

    Private Sub CreateUserNameFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnAddUserName.Click
        FilterCreate_UserName()
    End Sub

    Private Sub EditNameFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnEditUserName.Click
        FilterEdit_UserName()
    End Sub

    Private Sub DeleteNameFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnDeleteUsername.Click
        FilterRemove_UserName()
    End Sub

    Private Sub CreateFilenameFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnAddFilename.Click
        FilterCreate_Filename()
    End Sub

    Private Sub EditFilenameFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnEditFilename.Click
        FilterEdit_Filename()
    End Sub

    Private Sub DeleteFilenameFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnRemoveFilename.Click
        FilterRemove_Filename()
    End Sub

    Private Sub CreateGroupNameFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnAddGroup.Click
        FilterCreate_Groupname()
    End Sub

    Private Sub EditGroupNameFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnEditGroup.Click
        FilterEdit_Groupname()
    End Sub

    Private Sub DeleteGroupNameFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnDeleteGroup.Click
        FilterRemove_Groupname()
    End Sub

    ''' <summary>
    ''' Delete removes, Insert creates, and Enter edits only when Alt is the sole modifier, because
    ''' ModifierKeys must equal Keys.Alt exactly. Alt+Shift+Enter therefore does nothing. The
    ''' filename and group lists below use the same mapping.
    ''' </summary>
    Private Sub UsernameFilterViewList_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles UsernameFilterViewList.KeyDown
        If e.KeyCode = Keys.Delete Then
            FilterRemove_UserName()
        ElseIf e.KeyCode = Keys.Insert Then
            FilterCreate_UserName()
        ElseIf e.KeyCode = Keys.Enter Then
            If Control.ModifierKeys = Keys.Alt Then
                FilterEdit_UserName()
            End If
        End If
    End Sub

    Private Sub FilenameFilterList_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles FilenameFilterViewList.KeyDown
        If e.KeyCode = Keys.Delete Then
            FilterRemove_Filename()
        ElseIf e.KeyCode = Keys.Insert Then
            FilterCreate_Filename()
        ElseIf e.KeyCode = Keys.Enter Then
            If Control.ModifierKeys = Keys.Alt Then
                FilterEdit_Filename()
            End If
        End If
    End Sub

    Private Sub GroupNameFilterViewList_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GroupNameFilterViewList.KeyDown
        If e.KeyCode = Keys.Delete Then
            FilterRemove_Groupname()
        ElseIf e.KeyCode = Keys.Insert Then
            FilterCreate_Groupname()
        ElseIf e.KeyCode = Keys.Enter Then
            If Control.ModifierKeys = Keys.Alt Then
                FilterEdit_Groupname()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Holding exactly Ctrl+Alt turns the click into a hidden toggle of bRuleLogging, reported in
    ''' the form caption. In that case the operation checkboxes are left alone.
    ''' </summary>
    Private Sub SelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnSelectAll.Click
        Using Log.InfoCall
            If Control.ModifierKeys = Keys.Control + Keys.Alt Then
                bRuleLogging = Not bRuleLogging
                If bRuleLogging Then
                    Text = "Match logging on"
                Else
                    Text = "Match logging off"
                End If
            Else
                ' bCheckAll is True only when all nine operation boxes are ticked, and every box
                ' is then set to its opposite. With all nine ticked they are all cleared; with
                ' eight ticked and cbRead clear, all nine become ticked. Each box whose state
                ' actually changes raises its CheckedChanged, so the handlers below may run
                ' HandleGrayItem several times.
                Dim bCheckAll As Boolean = cbSetSecurity.Checked And cbOpenDelete.Checked And cbOpenWrite.Checked And cbOpenRead.Checked _
                And cbDelete.Checked And cbRename.Checked And cbWrite.Checked And cbRead.Checked And cbCreate.Checked
                cbSetSecurity.Checked = Not bCheckAll
                cbOpenDelete.Checked = Not bCheckAll
                cbOpenWrite.Checked = Not bCheckAll
                cbOpenRead.Checked = Not bCheckAll
                cbDelete.Checked = Not bCheckAll
                cbRename.Checked = Not bCheckAll
                cbWrite.Checked = Not bCheckAll
                cbRead.Checked = Not bCheckAll
                cbCreate.Checked = Not bCheckAll
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Builds a ShowMatching dialog from both filter lists and sets bCheckUsers. bAllExclude stays
    ''' True when no username filter is an include, including when the list is empty. For example,
    ''' [exclude guest] leaves it True and a '*' include is added. [include admin, exclude guest]
    ''' sets it False and nothing is added.
    ''' </summary>
    Private Sub ShowMatchingUsers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnShowMatchingUsers.Click
        Using Log.InfoCall
            Dim showMatch As New ShowMatching()
            Dim bAllExclude As Boolean = True
            For Each vf As GlobalFuncs.ViewFilter In UsernameFilterViewList.viewFilters
                showMatch.AddUserFilter(vf)
                ' don't add * match if already excluding one or more
                If vf.isInclude Then
                    bAllExclude = False
                End If
            Next
            ' also check for * matches in groups
            If bAllExclude Then
                showMatch.AddFilter("*", True)
            End If

            For Each vf As GlobalFuncs.ViewFilter In GroupNameFilterViewList.viewFilters
                showMatch.AddGroupFilter(vf)
            Next
            showMatch.bCheckUsers = True
            showMatch.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Mirrors the user version for groups. The '*' include goes into the group filters when no
    ''' group filter is an include, user filters are copied unchanged, and bCheckUsers is False.
    ''' </summary>
    Private Sub ShowMatchingGroups_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnShowMatchingGroupMembers.Click
        Using Log.InfoCall
            Dim showMatch As New ShowMatching()
            Dim bAllExclude As Boolean = True
            For Each vf As GlobalFuncs.ViewFilter In GroupNameFilterViewList.viewFilters
                showMatch.AddGroupFilter(vf)
                If vf.isInclude Then
                    bAllExclude = False
                End If
            Next

            ' don't add * match if already excluding one or more
            If bAllExclude Then
                showMatch.AddGroupFilter(New GlobalFuncs.ViewFilter("*", True))
            End If

            ' also check for * matches in users
            For Each vf As GlobalFuncs.ViewFilter In UsernameFilterViewList.viewFilters
                showMatch.AddUserFilter(vf)
            Next
            showMatch.bCheckUsers = False

            showMatch.ShowDialog()
        End Using
    End Sub

    Private Sub UsernameFilterViewList_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UsernameFilterViewList.DoubleClick
        FilterEdit_UserName()
    End Sub

    Private Sub GroupNameFilterViewList_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupNameFilterViewList.DoubleClick
        FilterEdit_Groupname()
    End Sub

    ''' <summary>
    ''' Unlike the other lists, a double-click here opens EditFilterListDlg on a separate List
    ''' holding every filename filter. Only on OK is viewFilters cleared and refilled from
    ''' dlg.m_filters in the dialog's order, so Cancel leaves the list as it was.
    ''' </summary>
    Private Sub FilenameFilterViewList_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FilenameFilterViewList.DoubleClick
        Using Log.InfoCall
            Dim vfList As New List(Of GlobalFuncs.ViewFilter)
            For Each vf As GlobalFuncs.ViewFilter In FilenameFilterViewList.viewFilters
                vfList.Add(vf)
            Next
            Dim dlg As New EditFilterListDlg(vfList)
            If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
                FilenameFilterViewList.viewFilters.Clear()
                For Each vf As GlobalFuncs.ViewFilter In dlg.m_filters
                    FilenameFilterViewList.viewFilters.Add(vf)
                Next
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Every selection change in the filter lists and every audit-option tick funnels into
    ''' HandleGrayItem, so each change re-runs that one routine against the form's current state.
    ''' </summary>
    Private Sub UsernameFilterViewList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UsernameFilterViewList.SelectedIndexChanged
        HandleGrayItem()
    End Sub

    Private Sub GroupNameFilterViewList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupNameFilterViewList.SelectedIndexChanged
        HandleGrayItem()
    End Sub

    Private Sub FilenameFilterViewList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FilenameFilterViewList.SelectedIndexChanged
        HandleGrayItem()
    End Sub

    Private Sub AuditOpenDelete_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbOpenDelete.CheckedChanged
        HandleGrayItem()
    End Sub

    Private Sub AuditOpenWrite_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbOpenWrite.CheckedChanged
        HandleGrayItem()
    End Sub

    Private Sub AuditSetSecurity_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSetSecurity.CheckedChanged
        HandleGrayItem()
    End Sub

    Private Sub AuditRead_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbRead.CheckedChanged
        HandleGrayItem()
    End Sub

    Private Sub AuditDelete_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbDelete.CheckedChanged
        HandleGrayItem()
    End Sub

    Private Sub AuditWrite_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbWrite.CheckedChanged
        HandleGrayItem()
    End Sub

    Private Sub AuditRename_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbRename.CheckedChanged
        HandleGrayItem()
    End Sub

    ''' <summary>
    ''' Builds a new tooltip on every hover and shows it at once on the hovered control. The
    ''' alert-ID and rename handlers repeat the same styling with their own text.
    ''' </summary>
    Private Sub upbAuditStormInfo_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles upbAuditStormInfo.MouseHover
        Dim ctl As Control
        Dim toolTipInfo As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo

        ' The product name is read from FileSureConfiguration at run time, so the message follows
        ' whatever name is configured.
        Dim strDetails As String = "An Audit Storm occurs when 100 audit records are caused by the " & vbLf
        strDetails &= "same user within 30 seconds. By using this option, " & FileSureConfiguration.ProductName & " will " & vbLf
        strDetails &= "temporarily exclude the user causing the storm until it has passed."

        ctl = DirectCast(sender, Control)

        toolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo(strDetails, Infragistics.Win.ToolTipImage.Warning, "What's this?", Infragistics.Win.DefaultableBoolean.True)
        toolTipInfo.Appearance.BackColor = System.Drawing.Color.White
        toolTipInfo.Appearance.BackColor2 = System.Drawing.Color.Cornsilk
        toolTipInfo.Appearance.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
        toolTipInfo.Appearance.ForeColor = System.Drawing.Color.Black
        ' AutoPopDelay belongs to the shared manager rather than to this tooltip, which is why
        ' each hover handler sets it again.
        uttmTips.AutoPopDelay = 0

        uttmTips.SetUltraToolTip(ctl, toolTipInfo)

        uttmTips.ShowToolTip(ctl)
    End Sub

    Private Sub upbAuditStormInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles upbAuditStormInfo.Click
    End Sub

    Private Sub bnAddProgram_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnAddProgram.Click
       FilterCreate_ProgramName()
    End Sub

    Private Sub bnEditProgram_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnEditProgram.Click
       FilterEdit_ProgramName()
    End Sub

    Private Sub bnRemoveProgram_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnRemoveProgram.Click
        FilterRemove_ProgramName()
    End Sub

    ''' <summary>
    ''' Opens GetSignatureFilterDlg seeded with the filter's current name, specification and include
    ''' flag. The three values are copied back onto vfn only on OK, and the return value tells
    ''' callers whether anything was written. On Cancel vfn is unchanged.
    ''' </summary>
    Private Function EditSignature(ByRef vfn As GlobalFuncs.ViewFilterWithName) As Boolean
        Using Log.InfoCall
            Dim dlg As New FileSureCSharp.Rule_Dialogs.GetSignatureFilterDlg(vfn.filterName, vfn.specification, vfn.isInclude)

            If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                vfn.filterName = dlg.m_name
                vfn.specification = dlg.m_signature
                vfn.isInclude = dlg.m_isInclude
                Return True
            End If
            Return False
        End Using
    End Function

    ''' <summary>
    ''' The edit changes the object already stored in lbSignatureFilters, and a ListBox is not
    ''' notified of changes inside its items. Reselecting the item and calling
    ''' UpdateListBoxSelectedItem therefore follow, and only when the dialog returned OK. With
    ''' nothing selected, vf is Nothing and nothing happens.
    ''' </summary>
    Private Sub EditSelectedSignature()
        Using Log.InfoCall
            Dim vf As GlobalFuncs.ViewFilterWithName = lbSignatureFilters.SelectedItem
            If Not vf Is Nothing Then
                If EditSignature(vf) Then
                    lbSignatureFilters.SelectedItem = vf
                    UpdateListBoxSelectedItem(lbSignatureFilters)
                End If
            End If
        End Using
    End Sub

    ''' <summary>
    ''' A new filter starts as an include named 'A Signature' with an empty signature. It enters the
    ''' list only if the dialog is confirmed; Cancel discards it.
    ''' </summary>
    Private Sub bnAddSignature_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnAddSignature.Click
        Dim vf As New GlobalFuncs.ViewFilterWithName("A Signature", "", True)
        If EditSignature(vf) Then
            lbSignatureFilters.Items.Add(vf)
        End If
    End Sub

    Private Sub bnEditSignature_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnEditSignature.Click
        EditSelectedSignature()
    End Sub

    Private Sub bnRemoveSignature_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnRemoveSignature.Click
        If Not (lbSignatureFilters.SelectedItem Is Nothing) Then
            lbSignatureFilters.Items.Remove(lbSignatureFilters.SelectedItem)
        End If
    End Sub

    Private Sub lbSignatureFilters_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbSignatureFilters.SelectedIndexChanged
        HandleGrayItem()
    End Sub

    Private Sub lbSignatureFilters_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbSignatureFilters.DoubleClick
        EditSelectedSignature()
    End Sub

    ''' <summary>
    ''' Uses the same construction as the audit-storm tooltip, with fixed text about alert IDs.
    ''' </summary>
    Private Sub upbAlertIDInfo_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles upbAlertIDInfo.MouseHover
        Dim ctl As Control
        Dim toolTipInfo As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo

        Dim strDetails As String = ""
        strDetails &= "Alerts IDs are used so e-mail alerts can be" & vbLf
        strDetails &= "sent based on matching of certain rules." & vbLf & vbLf
        strDetails &= "To be useful, Alert IDs should be unique."

        ctl = DirectCast(sender, Control)

        toolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo(strDetails, Infragistics.Win.ToolTipImage.Warning, "What's this?", Infragistics.Win.DefaultableBoolean.True)
        toolTipInfo.Appearance.BackColor = System.Drawing.Color.White
        toolTipInfo.Appearance.BackColor2 = System.Drawing.Color.Cornsilk
        toolTipInfo.Appearance.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
        toolTipInfo.Appearance.ForeColor = System.Drawing.Color.Black
        uttmTips.AutoPopDelay = 0

        uttmTips.SetUltraToolTip(ctl, toolTipInfo)

        uttmTips.ShowToolTip(ctl)
    End Sub

    ''' <summary>
    ''' Follows the EditSignature pattern for size filters. GetSizeDlg receives the current size,
    ''' comparison type and include flag, and they are written back only when the dialog returns OK.
    ''' </summary>
    Private Function EditSize(ByRef sizeFilter As GlobalFuncs.FileSizeFilter) As Boolean
        Using Log.InfoCall
            Dim dlg As New FileSureCSharp.Rule_Dialogs.GetSizeDlg(sizeFilter.m_fileSize, sizeFilter.m_compareType, sizeFilter.m_bIsInclude)

            If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                sizeFilter.m_fileSize = dlg.m_fileSize
                sizeFilter.m_compareType = dlg.m_compareType
                sizeFilter.m_bIsInclude = dlg.m_bIsInclude
                Return True
            End If
            Return False
        End Using
    End Function

    ''' <summary>
    ''' Works like EditSelectedSignature but for lbSizeFilters: an edit confirmed with OK reselects
    ''' the item and refreshes it through UpdateListBoxSelectedItem.
    ''' </summary>
    Private Sub EditSelectedSize()
        Using Log.InfoCall
            Dim sizeFilter As GlobalFuncs.FileSizeFilter = lbSizeFilters.SelectedItem
            If Not sizeFilter Is Nothing Then
                If EditSize(sizeFilter) Then
                    lbSizeFilters.SelectedItem = sizeFilter
                    UpdateListBoxSelectedItem(lbSizeFilters)
                End If
            End If
        End Using
    End Sub

    Private Sub lbSizeFilters_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbSizeFilters.SelectedIndexChanged
        HandleGrayItem()
    End Sub

    Private Sub lbSizeFilters_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbSizeFilters.DoubleClick
        EditSelectedSize()
    End Sub

    Private Sub bnAddSizeFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnAddSizeFilter.Click
        Using Log.InfoCall
            ' The new size filter is built from the constructor arguments shown here and is kept
            ' only if the dialog returns OK.
            Dim sizeFilter As New GlobalFuncs.FileSizeFilter(50000UL, -1, False)
            If EditSize(sizeFilter) Then
                lbSizeFilters.Items.Add(sizeFilter)
            End If
        End Using
    End Sub

    Private Sub bnEditSizeFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnEditSizeFilter.Click
        EditSelectedSize()
    End Sub

    Private Sub bnDeleteSizeFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnDeleteSizeFilter.Click
        If Not (lbSizeFilters.SelectedItem Is Nothing) Then
            lbSizeFilters.Items.Remove(lbSizeFilters.SelectedItem)
        End If
    End Sub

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

    Private Sub upbRenameInfo_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles upbRenameInfo.MouseHover
        Dim ctl As Control
        Dim toolTipInfo As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo

        Dim strDetails As String = "Advanced rename operations are found on the 'Other' tab." & vbLf


        ctl = DirectCast(sender, Control)

        toolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo(strDetails, Infragistics.Win.ToolTipImage.Warning, "What's this?", Infragistics.Win.DefaultableBoolean.True)
        toolTipInfo.Appearance.BackColor = System.Drawing.Color.White
        toolTipInfo.Appearance.BackColor2 = System.Drawing.Color.Cornsilk
        toolTipInfo.Appearance.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
        toolTipInfo.Appearance.ForeColor = System.Drawing.Color.Black
        uttmTips.AutoPopDelay = 0

        uttmTips.SetUltraToolTip(ctl, toolTipInfo)

        uttmTips.ShowToolTip(ctl)
    End Sub

    ''' <summary>
    ''' The mail setup for this product's key is fetched through GetMailSetup, and the result
    ''' depends only on MailServer as it stands afterwards. After trimming, the name must be longer
    ''' than one character. '' and ' x ' count as unconfigured, while 'mail' counts as configured.
    ''' Port, login, password and SSL are not checked.
    ''' </summary>
    Private Function SMTPIsConfigured() As Boolean
        Using Log.InfoCall
            Dim Password As String
            Dim Port As Integer

            Dim MailServer As String
            Dim SenderName As String
            Dim EMailAddress As String
            Dim Login As String
            Dim UseSSL As Boolean

            Password = ""
            Port = 21

            MailServer = ""
            SenderName = ""
            EMailAddress = ""
            Login = ""

            Utility.SMTPPool.GetMailSetup(FileSureConfiguration.ProductKeyName(), MailServer, Port, Password, SenderName, EMailAddress, Login, UseSSL)

            Return MailServer.Trim.Length > 1
        End Using
    End Function

    ''' <summary>
    ''' Returns True only when the user answers Yes and then closes ConfigureSMTPDlg with OK.
    ''' Answering No, or cancelling the dialog, gives False. The wait cursor covers only the
    ''' dialog's construction and is reset before the dialog is shown.
    ''' </summary>
    Private Function ConfigureSMTP() As Boolean
        Using Log.InfoCall
            If (MessageBox.Show("The SMTP settings are invalid so emails can't be sent." & vbLf & "Would you like to correct the SMTP setting now?", "Invalid SMTP Settings", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes) Then
                Me.Cursor = Cursors.WaitCursor
                Dim dlg As New ConfigureSMTPDlg
                Me.Cursor = Cursors.Default
                If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Return True
                End If

                Return False
            Else
                Return False
            End If
        End Using
    End Function

    ''' <summary>
    ''' Both fields are cleared first, so every early exit leaves them Nothing, which is the
    ''' no-active-alert state that CreateActiveEmailAlert and TurnOffActiveEmailAlert test for.
    ''' </summary>
    Private Sub CheckForActiveEmailAlert()
        Using Log.InfoCall
            m_summaryConfig = Nothing
            m_emailAlert = Nothing

            ' must have an alert ID
            If umeAlertID.Value Is DBNull.Value Then
                Exit Sub
            End If

            ' convert it to an unsigned integer
            Dim ruleID As ULong = System.Convert.ToUInt64(umeAlertID.Value)
            ' exit if 0
            If ruleID = 0 Then
                Exit Sub
            End If

            ' find the summaryReport
            Dim summList As List(Of FileSureCommon.SummaryConfig) = FileSureCommon.SummaryConfig.LoadSummaryList()

            ' The first stored summary whose m_ruleID equals the ID wins. The email alert is
            ' looked up only after a summary is found, so a matching alert without a summary
            ' leaves m_emailAlert Nothing.
            For Each sum As FileSureCommon.SummaryConfig In summList
                If sum.m_ruleID = ruleID Then
                    m_summaryConfig = sum
                    Exit For
                End If
            Next
            ' didn't find a summary so exit
            If m_summaryConfig Is Nothing Then
                Exit Sub
            End If

            ' now check for email alert
            Dim alertList As List(Of FileSureCommon.EmailAlert) = FileSureCommon.FileSureConfiguration.LoadAlerts()

            For Each ea As FileSureCommon.EmailAlert In alertList
                If ea.m_ruleID = ruleID Then
                    m_emailAlert = ea
                    Exit For
                End If
            Next
        End Using
    End Sub

    ' Email alert processing
    Private Sub CreateActiveEmailAlert()
        ' Makes sure the rule has an alert ID, a summary config and an email alert. For each, it
        ' reuses the one CheckForActiveEmailAlert found, otherwise re-enables a stored one with
        ' the same ID, otherwise creates and saves a new one. The summary is settled first because
        ' a new email alert copies its m_summaryName.
        Using Log.InfoCall
            Dim ruleID As ULong = 0
            If Not umeAlertID.Value Is DBNull.Value Then
                ruleID = System.Convert.ToUInt64(umeAlertID.Value)
            End If

            ' if 0 then we need a new alertID
            If ruleID = 0 Then
                ' A missing ID is taken from the seconds since midnight and written back to the
                ' field. At 10:00:00.4, TotalSeconds is 36000.4 and CULng rounds it to 36000.
                ruleID = CULng(Now.TimeOfDay.TotalSeconds)
                umeAlertID.Value = ruleID
            End If

            ' do we have a summary config
            If m_summaryConfig Is Nothing Then
                ' no, so check if we've had one before
                Dim summList As List(Of FileSureCommon.SummaryConfig) = FileSureCommon.SummaryConfig.LoadSummaryList()
                ' A stored summary with the matching ID, such as one disabled earlier by
                ' TurnOffActiveEmailAlert, is picked up here and its enabled flag is set.
                For Each sum As FileSureCommon.SummaryConfig In summList
                    If sum.m_ruleID = ruleID Then
                        m_summaryConfig = sum
                        m_summaryConfig.m_bEnabled = True
                        Exit For
                    End If
                Next
            End If

            ' do we have a summary config yet
            If m_summaryConfig Is Nothing Then
                ' nope, create a new one
                m_summaryConfig = New FileSureCommon.SummaryConfig
                m_summaryConfig.m_summaryName = "Summary for rule: " + RuleName.Text.Trim()
                m_summaryConfig.m_AgeInMins = 5
                ' umeAlertID already holds the ID assigned above, so this reads back the same
                ' value.
                If Not umeAlertID.Value Is DBNull.Value Then
                    ruleID = System.Convert.ToUInt64(umeAlertID.Value)
                Else
                    ruleID = 0
                End If
                ' we need to recreate at immediate alert statement!
                m_summaryConfig.m_SQLQuery = "select 1 count, fileName, userName, datetime(eventtime, 'unixepoch', 'localtime') EventTime, operationName, machineName from AuditRecords where alertID = " + ruleID.ToString + " And eventTime > OldestRecordAge"
                m_summaryConfig.m_bEnabled = True
                m_summaryConfig.m_queryType = FileSureCommon.SummaryConfig.QueryType.Incident
                ' The summary's m_ruleID takes a UInteger, so CUInt throws an OverflowException
                ' for an ID above 4294967295. IDs made from the clock never exceed 86400.
                m_summaryConfig.m_ruleID = CUInt(ruleID)
                m_summaryConfig.Save()
                ' force a check on it's schedule
                m_iService.ProcessSummaries()
            End If

            ' create the email alert
            If m_emailAlert Is Nothing Then
                ' see if we have one but disabled
                Dim alertList As List(Of FileSureCommon.EmailAlert) = FileSureCommon.FileSureConfiguration.LoadAlerts()

                ' As with the summary, the first stored alert with the same ruleID is reused and
                ' its enabled flag is set.
                For Each ea As FileSureCommon.EmailAlert In alertList
                    If ea.m_ruleID = ruleID Then
                        m_emailAlert = ea
                        m_emailAlert.m_bEnabled = True
                        Exit For
                    End If
                Next
            End If

            ' still haven't got one so create it
            If (m_emailAlert Is Nothing) Then
                ' A new alert is linked to the summary by name and sends to the trimmed tbSendTo
                ' text. Its body template uses placeholders matching the summary query's columns:
                ' userName, fileName, machineName and EventTime. It is saved under a freshly
                ' generated file name, while later saves through Save() take no name.
                m_emailAlert = New FileSureCommon.EmailAlert
                m_emailAlert.m_summaryName = m_summaryConfig.m_summaryName
                m_emailAlert.m_machines = ""
                m_emailAlert.m_threshold = 1
                m_emailAlert.m_stormLimit = 5
                m_emailAlert.m_emailAddresses = tbSendTo.Text.Trim()
                m_emailAlert.m_subject = FileSureConfiguration.ProductName + " Alert: " + RuleName.Text
                m_emailAlert.m_body = "<%UserName%> accessed <%fileName%> on <%machineName%> at <%eventTime%>"
                m_emailAlert.m_bEnabled = True
                m_emailAlert.m_ruleID = ruleID
                m_emailAlert.Save(FileSureConfiguration.GenerateAlertFileName())
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Disables and saves whichever of the two objects exists, then clears its field. A later
    ''' CreateActiveEmailAlert then finds them again in the stored lists by alert ID and re-enables
    ''' them instead of creating new ones.
    ''' </summary>
    Private Sub TurnOffActiveEmailAlert()
        Using Log.InfoCall
            If Not m_emailAlert Is Nothing Then
                m_emailAlert.m_bEnabled = False
                m_emailAlert.Save()
                m_emailAlert = Nothing
            End If

            If Not m_summaryConfig Is Nothing Then
                m_summaryConfig.m_bEnabled = False
                m_summaryConfig.Save()
                m_summaryConfig = Nothing
            End If
        End Using
    End Sub

    Private Sub cbSendEmail_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSendEmail.CheckedChanged
        ' e-mail depends on events
        HandleGrayItem()
    End Sub

    Private Sub cbThresholdActive_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbThresholdActive.CheckedChanged
        ' threshold depends on the state of email being enabled
        HandleGrayItem()
    End Sub

    Private Sub tbSendTo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbSendTo.TextChanged
        ' active depends on whether we have an email address
        HandleGrayItem()
    End Sub

    Private Sub bnAddMachine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnAddMachine.Click
        FilterCreate_MachineName()
    End Sub

    Private Sub bnEditMachine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnEditMachine.Click
        FilterEdit_MachineName()
    End Sub

    Private Sub bnDeleteMachine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnDeleteMachine.Click
        FilterRemove_MachineName()
    End Sub

End Class
