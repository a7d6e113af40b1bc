' Commits the rule-editing dialog to the rule object and runs the dialog's filter lists and helper
' popups. On OK, IDOK_Click first confirms any warning and validates the name, the operation mask
' and the required filters. It then folds checkboxes into bitmasks and, between iRule.LockRule and
' iRule.UnlockRule, empties and refills each filter collection and writes the scalar settings
' before closing with OK. The filter buttons, the Delete/Insert/Alt+Enter keys and double-clicks
' go through small FilterCreate_, FilterEdit_ and FilterRemove_ helpers that delegate to each view
' list. Selection and checkbox changes call HandleGrayItem, and bRuleLogging, toggled by a
' Ctrl+Alt click on Select All, is written into the rule on save.
Imports FileSureInterface
Imports TracerX
Imports Utility
Imports Utility.RALRAREXLog
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinToolTip
Imports Microsoft.Win32
Imports FileSureCSharp
Imports FileSureCSharp.Rule_Dialogs
Imports System.Resources
Imports System.Drawing
Imports System.Windows.Forms

Partial Public Class DefineRuleDlg
    Inherits Form

    ''' <summary>
    ''' Validates the dialog, then copies every control into iRule. Each rejection sets DialogResult
    ''' to None and exits, which stops WinForms from closing the form, so the user can correct the
    ''' input. The checks run in a fixed order: scary-filter confirmation, rule name, operation
    ''' mask, user/group filters, file name filters. Only the first failing check is reported.
    ''' </summary>
    Private Sub IDOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bnOK.Click
        Using Log.InfoCall
            Dim sWarnString As String = ""
            ' AreThereAnyScaryFilters fills sWarnString when it returns True. Answering No leaves
            ' the dialog open with nothing written to the rule.
            If AreThereAnyScaryFilters(sWarnString) Then
                If MessageBox.Show(sWarnString & vbLf & vbLf & "Are you sure you want to continue?", _
                                   "Please verify.", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                    Me.DialogResult = Windows.Forms.DialogResult.None
                    Exit Sub
                End If
            End If
            ' Builds the operation bitmask by ORing one distinct bit per checked box. For example,
            ' Read and Write checked alone gives 8 Or 16 = 24, and nothing checked leaves 0, which
            ' the check further down rejects. An indeterminate checkbox state does not count,
            ' because only CheckState.Checked sets a bit.
            Dim operations As Integer
            If cbRead.CheckState = CheckState.Checked Then
                operations = operations Or 8
            End If
            If cbWrite.CheckState = CheckState.Checked Then
                operations = operations Or 16
            End If

            If cbCreate.CheckState = CheckState.Checked Then
                operations = operations Or 512
            End If

            If cbRename.CheckState = CheckState.Checked Then
                operations = operations Or 128
            End If

            If cbDelete.CheckState = CheckState.Checked Then
                operations = operations Or 256
            End If

            If cbSetSecurity.CheckState = CheckState.Checked Then
                operations = operations Or 32
            End If

            If cbOpenRead.CheckState = CheckState.Checked Then
                operations = operations Or 1
            End If

            If cbOpenWrite.CheckState = CheckState.Checked Then
                operations = operations Or 2
            End If

            If cbOpenDelete.CheckState = CheckState.Checked Then
                operations = operations Or 4
            End If

            ' Trim makes a name of only spaces count as blank. The same trimmed text is what gets
            ' stored in the rule.
            If RuleName.Text.Trim().Length = 0 Then
                MessageBox.Show("Blank Rule names are not allowed.  Please try again.", Me.ProductName)
                RuleName.Focus()
                Me.DialogResult = Windows.Forms.DialogResult.None
                Exit Sub
            End If

            If operations = 0 Then
                MessageBox.Show("At least one type of operation must be selected. Please try again.", Me.ProductName)
                cbWrite.Focus()
                Me.DialogResult = Windows.Forms.DialogResult.None
                Exit Sub
            End If

            ' At least one user or group filter is required; either list alone is enough.
            If UsernameFilterViewList.viewFilters.Count = 0 And GroupNameFilterViewList.viewFilters.Count = 0 Then
                MessageBox.Show("A rule must have at least one user name or group name filter. Please try again.", Me.ProductName)
                UsernameFilterViewList.Focus()
                Me.DialogResult = Windows.Forms.DialogResult.None
                Exit Sub
            End If

            If FilenameFilterViewList.viewFilters.Count = 0 Then
                MessageBox.Show("A rule must have at least one file name filter. Please try again.", Me.ProductName)
                FilenameFilterViewList.Focus()
                Me.DialogResult = Windows.Forms.DialogResult.None
                Exit Sub
            End If

            ' driveType, eventType and the b-prefixed flags below are not declared in this method,
            ' so they keep their values after the dialog closes. driveType is reset to 0 first so
            ' flags from an earlier save cannot survive into this one.
            driveType = 0
            If cbRemovable.Checked Then
                driveType = driveType Or FolderTypeEnum.Removable
            End If

            If cbFixed.Checked Then
                driveType = driveType Or FolderTypeEnum.Fixed
            End If

            If cbDVDDrives.Checked Then
                driveType = driveType Or FolderTypeEnum.CDROM
            End If

            If cbRemote.Checked Then
                driveType = driveType Or FolderTypeEnum.Remote
            End If

            If cbDriveLess.Checked Then
                driveType = driveType Or FolderTypeEnum.DriveLess
            End If

            ' SelectedIndex is stored as the event type, so the order of items in comboEventType
            ' determines the saved value. It is -1 when nothing is selected.
            eventType = comboEventType.SelectedIndex
            bAuditStormFilter = cbEnableAuditStormThrottle.Checked
            bAppliesToFiles = Me.cbAppliesToFiles.Checked
            bAppliesToFolders = Me.cbAppliesToFolders.Checked

            'Set the rule location here.
            Dim iRuleLoc As Integer = 0
            ' Location mask: Servers alone gives 1, Endpoints alone gives 2, both give 3, and
            ' neither gives 0. No validation rejects 0.
            If Me.cbServers.Checked Then iRuleLoc = iRuleLoc Or 1
            If Me.cbEndpoints.Checked Then iRuleLoc = iRuleLoc Or 2

            'Create or turn off the email alert if the checkbox is checked/not checked
            If Me.cbSendEmail.Checked Then
                ' The email alert is created or turned off before the rule is locked and written.
                CreateActiveEmailAlert()
            Else
                TurnOffActiveEmailAlert()
            End If

            ' Do every rule write between LockRule and UnlockRule, and keep all early exits
            ' above this line. The Finally block below unlocks the rule even if a write throws.
            iRule.LockRule()
            ' The Try/Finally guarantees UnlockRule runs even when a conversion or an iRule setter
            ' throws. The exception still propagates, so the form then does not reach DialogResult
            ' OK.
            Try

                iRule.RuleName = RuleName.Text.Trim

                ' Jam filter specs (combinations of names and wildcard patterns)
                ' into the rule.
                iRule.EmptyUserFilters()
                For Each f As GlobalFuncs.ViewFilter In UsernameFilterViewList.viewFilters
                    iRule.AddUserFilter(f.specification, f.isInclude)
                Next

                iRule.EmptyGroupFilters()
                For Each f As GlobalFuncs.ViewFilter In GroupNameFilterViewList.viewFilters
                    iRule.AddGroupFilter(f.specification, f.isInclude)
                Next

                ' First pass over file name filters only detects whether any spec starts with a
                ' drive letter that resolves to a network connection. WNetGetConnection returns 0
                ' when the local drive name maps to a remote name. Nothing is modified in this
                ' pass, so the user is asked at most once however many specs match.
                Dim bDidTranslateToClient As Boolean = False
                For Each f As GlobalFuncs.ViewFilter In FilenameFilterViewList.viewFilters
                    ' The length check guarantees Chars(1) exists. A one-character spec such as
                    ' "*" skips the drive test.
                    If f.specification.Length > 1 Then
                        If CStr(f.specification.Chars(1)) = ":" Then
                            Dim sPath2 As New System.Text.StringBuilder(300)
                            Dim nPathLen2 As Integer = sPath2.Capacity
                            Dim sDrive2 As String = f.specification.Substring(0, 2)
                            Dim nBufLen2 As Integer = 200
                            Dim nRet2 As Integer = WNetGetConnection(sDrive2, sPath2, nBufLen2)
                            If nRet2 = 0 Then
                                bDidTranslateToClient = True
                            End If
                        End If
                    End If
                Next

                Dim bMakeChange As Boolean = False
                If bDidTranslateToClient Then
                    If MessageBox.Show("This rule seems to apply to mapped drives." & Chr(13) & Chr(10) & _
                                       "Do you want to convert it to use UNCs?", "Translate", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                        bMakeChange = True
                    End If
                End If

                iRule.EmptyFilenameFilters()
                For Each f As GlobalFuncs.ViewFilter In FilenameFilterViewList.viewFilters
                    If bMakeChange AndAlso f.specification.Length > 1 Then
                        If CStr(f.specification.Chars(1)) = ":" Then
                            Dim sPath2 As New System.Text.StringBuilder(300)
                            Dim nPathLen2 As Integer = sPath2.Capacity
                            Dim sDrive2 As String = f.specification.Substring(0, 2)
                            Dim nBufLen2 As Integer = 200
                            Dim nRet2 As Integer = WNetGetConnection(sDrive2, sPath2, nBufLen2)
                            If nRet2 = 0 Then
                                Dim sNewPath As String = f.specification.Substring(2)
                                Dim sMachineName As String = sPath2.ToString()
                                sMachineName = sMachineName.Trim() & sNewPath.Trim()
                                f.specification = sMachineName
                            End If
                        End If
                        ' This Replace runs for every spec longer than one character once the user
                        ' chose conversion, not only for drive-letter specs. When no conversion
                        ' was chosen, specs are saved unchanged.
                        f.specification = f.specification.Replace("/"c, "\"c)
                    End If
                    iRule.AddFileNameFilter(f.specification, f.isInclude)
                Next
                iRule.EmptyProgramNameFilters()
                For Each f As GlobalFuncs.ViewFilter In ProgramNameFilterViewList.viewFilters
                    iRule.AddProgramNameFilter(f.specification, f.isInclude)
                Next

                iRule.EmptyMachineNameFilters()
                For Each f As GlobalFuncs.ViewFilter In MachineNameFilterViewList.viewFilters
                    iRule.AddMachineNameFilter(f.specification, f.isInclude)
                Next

                iRule.EmptyUrlFilters()
                For Each f As GlobalFuncs.ViewFilter In UrlFilterViewList.viewFilters
                    iRule.AddUrlFilter(f.specification, f.isInclude)
                Next

                iRule.EmptySignatureFilters()
                ' Signature filters live directly in lbSignatureFilters.Items as
                ' ViewFilterWithName objects rather than in a view list. Each one carries a
                ' display name as well as the specification.
                For Each f As GlobalFuncs.ViewFilterWithName In lbSignatureFilters.Items
                    iRule.AddSignatureFilter(f.filterName, f.specification, f.isInclude)
                Next


                iRule.EmptySizeFilters()
                For Each f As GlobalFuncs.FileSizeFilter In lbSizeFilters.Items
                    ' Compare type is narrowed with CInt and size widened with CLng to match the
                    ' AddSizeFilter parameters.
                    iRule.AddSizeFilter(CInt(f.m_compareType), CLng(f.m_fileSize), f.m_bIsInclude)
                Next


                ' An empty alert ID editor yields DBNull, which is saved as 0. Any other value
                ' goes through Convert.ToUInt64, which throws OverflowException for a negative
                ' value.
                If umeAlertID.Value Is DBNull.Value Then
                    iRule.AlertID = 0
                Else
                    iRule.AlertID = Convert.ToUInt64(umeAlertID.Value)
                End If


                ' Combines the two signature checkboxes into one code: neither gives 0, only "not
                ' signed" gives 1, only "signed" gives 2, and both give 3.
                Dim checkType As Integer = 0

                If Me.cbOnlyNotDigitalSignature.Checked Then
                    checkType = 1
                End If

                If Me.cbOnlyDigitalSignature.Checked Then
                    If checkType = 1 Then
                        checkType = 3
                    Else
                        checkType = 2
                    End If
                End If
                iRule.DigitalSignatureCheck = checkType


                iRule.FullRenameCheck = Me.cbBreakSafeSave.Checked
                iRule.EncryptionEnabled = Me.cbUseEncryption.Checked
                iRule.ThresholdActive = Me.cbThresholdActive.Checked
                ' CInt rounds any fractional editor value to the nearest integer, with ties going
                ' to even.
                iRule.ThresholdLimit = CInt(Me.uneThresholdLimit.Value)
                iRule.ThresholdAge = CInt(Me.uneThresholdAge.Value)

                iRule.Operations = operations
                iRule.ResponseType = m_responseType
                iRule.GenerateEventType = eventType
                iRule.Comment = Me.Comment.Text
                iRule.DriveType = driveType
                iRule.IsFilteringAuditStorms = bAuditStormFilter
                iRule.IsApplyingToFiles = bAppliesToFiles
                iRule.IsApplyingToFolders = bAppliesToFolders
                iRule.RuleLocation = iRuleLoc

                ' Exactly 42 bytes, indices 0 to 41, are copied from the time-slot grid. A
                ' CellsAsBytes array shorter than that throws IndexOutOfRangeException inside the
                ' Try.
                Dim cb As Byte() = Me.tmSlotFilters.CellsAsBytes
                Dim alFilters As New List(Of Byte)
                For k As Integer = 0 To 41
                    alFilters.Add(cb(k))
                Next
                iRule.SetTimeCells(alFilters)
                iRule.AllowNonTypeRenames = Me.cbAllowNonTypeRenames.Checked
                iRule.OnlyRecordDenies = Me.cbOnlyDenies.Checked
                ' bRuleLogging is the value toggled by the hidden Ctrl+Alt click in
                ' SelectAll_Click.
                iRule.MatchLogging = bRuleLogging

                'Figure out if we need to check the domain on which the rule is potentially connected;
                'might be 0 (unset) or 1 (enabled)
                If Me.cbDomainOnly.Checked Then
                    iRule.ConnectivityCheck = 1
                Else
                    iRule.ConnectivityCheck = 0
                End If

            Finally
                iRule.UnlockRule()
            End Try

            ' DialogResult is set to OK only after all rule writes have completed and the rule is
            ' unlocked.
            DialogResult = Windows.Forms.DialogResult.OK

            Me.Close()
        End Using
    End Sub


    ' Create a username filter from contents of controls and add it to
    ' the username list.
    Private Sub FilterCreate_UserName()
        UsernameFilterViewList.AddViewFilter()
    End Sub

    ' Modify the selected user name filter, either by editing the text or
    ' the is-include flag.
    Private Sub FilterEdit_UserName()
        UsernameFilterViewList.EditSelected()
    End Sub

    ''' <summary>
    ''' Removes the selected user name filter through the view list; the same pattern repeats for
    ''' the group, program, machine and URL lists below.
    ''' </summary>
    Private Sub FilterRemove_UserName()
        UsernameFilterViewList.RemoveSelected(True)
    End Sub

    Private Sub FilterCreate_Groupname()
        GroupNameFilterViewList.AddViewFilter()
    End Sub

    Private Sub FilterEdit_Groupname()
        GroupNameFilterViewList.EditSelected()
    End Sub

    Private Sub FilterRemove_Groupname()
        GroupNameFilterViewList.RemoveSelected(True)
    End Sub

    Private Sub FilterCreate_ProgramName()
        ProgramNameFilterViewList.AddViewFilter()
    End Sub

    Private Sub FilterEdit_ProgramName()
        ProgramNameFilterViewList.EditSelected()
    End Sub

    Private Sub FilterRemove_ProgramName()
        ProgramNameFilterViewList.RemoveSelected(True)
    End Sub


    Private Sub FilterCreate_MachineName()
        MachineNameFilterViewList.AddViewFilter()
    End Sub

    Private Sub FilterEdit_MachineName()
        MachineNameFilterViewList.EditSelected()
    End Sub

    Private Sub FilterRemove_MachineName()
        MachineNameFilterViewList.RemoveSelected(True)
    End Sub

    Private Sub FilterCreate_Url()
        UrlFilterViewList.AddViewFilter()
    End Sub

    Private Sub FilterEdit_Url()
        UrlFilterViewList.EditSelected()
    End Sub

    Private Sub FilterRemove_Url()
        UrlFilterViewList.RemoveSelected(True)
    End Sub
    ''' <summary>
    ''' Returns True as soon as any file name spec contains two consecutive backslashes; VB string
    ''' literals do not escape "\", so "\\" is two characters. A UNC spec such as \\server\share\*
    ''' therefore matches. The scan reads FilenameFilterViewList.viewFilters.
    ''' </summary>
    Private Function TestForDoubleSlash(ByVal vlb As GlobalFuncs.ViewListBox) As Boolean
        For Each vf As GlobalFuncs.ViewFilter In FilenameFilterViewList.viewFilters
            If (vf.specification.Contains("\\")) Then
                Return True
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' After adding a file name filter, a UNC-style spec checks the Remote drive-type box. Nothing
    ''' here ever unchecks it, so removing that spec later leaves Remote checked.
    ''' </summary>
    Private Sub FilterCreate_Filename()
        FilenameFilterViewList.AddViewFilter()
        If (TestForDoubleSlash(FilenameFilterViewList)) Then
            Me.cbRemote.Checked = True
        End If

        For Each s As String In FilenameFilterViewList.Items
            Dim index As Integer
            Do
                index = s.IndexOfAny(".\".ToCharArray)
                If index > -1 Then
                    s = s.Remove(index, 1)
                End If
            Loop While s.IndexOfAny(".\".ToCharArray) > -1

        Next

    End Sub

    ''' <summary>
    ''' Same Remote rule as on create, applied after an edit so a spec edited into UNC form also
    ''' checks Remote.
    ''' </summary>
    Private Sub FilterEdit_Filename()
        FilenameFilterViewList.EditSelected()
        If (TestForDoubleSlash(FilenameFilterViewList)) Then
            Me.cbRemote.Checked = True
        End If
    End Sub

    Private Sub FilterRemove_Filename()
        FilenameFilterViewList.RemoveSelected(True)
    End Sub

    Private Sub CreateUserNameFilter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bnAddUserName.Click
        FilterCreate_UserName()
    End Sub
    Private Sub EditNameFilter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bnEditUserName.Click
        FilterEdit_UserName()
    End Sub
    Private Sub DeleteNameFilter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bnDeleteUsername.Click
        FilterRemove_UserName()
    End Sub
    Private Sub CreateFilenameFilter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bnAddFilename.Click
        FilterCreate_Filename()
    End Sub
    Private Sub EditFilenameFilter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bnEditFilename.Click
        FilterEdit_Filename()
    End Sub
    Private Sub DeleteFilenameFilter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bnRemoveFilename.Click
        FilterRemove_Filename()
    End Sub


    Private Sub CreateGroupNameFilter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bnAddGroup.Click
        FilterCreate_Groupname()
    End Sub
    Private Sub EditGroupNameFilter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bnEditGroup.Click
        FilterEdit_Groupname()
    End Sub
    Private Sub DeleteGroupNameFilter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bnDeleteGroup.Click
        FilterRemove_Groupname()
    End Sub
    ' Respond to key clicks in list boxes. Using an arbitrary key set.
    Private Sub UsernameFilterViewList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles UsernameFilterViewList.KeyDown
        ' Delete removes the selection, Insert adds a filter, and Alt+Enter edits. The Alt test
        ' requires Alt to be the only modifier held, so Ctrl+Alt+Enter does nothing.
        If e.KeyCode = Keys.Delete Then
            FilterRemove_UserName()
        ElseIf e.KeyCode = Keys.Insert Then
            FilterCreate_UserName()
        ElseIf e.KeyCode = Keys.Enter AndAlso Control.ModifierKeys = Keys.Alt Then
            ' Needed because both ALT jumps to menu, and ALT-ENTER puts vstudio into
            ' full-screen mode. This must be some grody windows bug :-(
            FilterEdit_UserName()
        End If
    End Sub

    ''' <summary>
    ''' Same key mapping as the user name list. Insert goes through FilterCreate_Filename, so the
    ''' UNC/Remote check runs here as well.
    ''' </summary>
    Private Sub FilenameFilterList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles FilenameFilterViewList.KeyDown
        If e.KeyCode = Keys.Delete Then
            FilterRemove_Filename()
        ElseIf e.KeyCode = Keys.Insert Then
            FilterCreate_Filename()
        ElseIf e.KeyCode = Keys.Enter AndAlso Control.ModifierKeys = Keys.Alt Then
            ' Needed because both ALT jumps to menu, and ALT-ENTER puts vstudio into
            ' full-screen mode. This must be some grody windows bug :-(
            FilterEdit_Filename()
        End If
    End Sub

    ''' <summary>
    ''' Same key mapping as the user name list, applied to group name filters.
    ''' </summary>
    Private Sub GroupNameFilterViewList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GroupNameFilterViewList.KeyDown
        If e.KeyCode = Keys.Delete Then
            FilterRemove_Groupname()
        ElseIf e.KeyCode = Keys.Insert Then
            FilterCreate_Groupname()
        ElseIf e.KeyCode = Keys.Enter AndAlso Control.ModifierKeys = Keys.Alt Then
            ' Needed because both ALT jumps to menu, and ALT-ENTER puts vstudio into
            ' full-screen mode. This must be some grody windows bug :-(
            FilterEdit_Groupname()
        End If
    End Sub

    ''' <summary>
    ''' With Ctrl and Alt held, the click toggles rule match logging and shows its new state in the
    ''' window title instead of touching the checkboxes. Otherwise it toggles all nine operation
    ''' checkboxes as a group: if all nine are checked they are all cleared, else all are checked.
    ''' For example, eight checked and one clear gives bCurState False, so all nine become checked.
    ''' </summary>
    Private Sub SelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bnSelectAll.Click
        If Control.ModifierKeys = (Keys.Control Or Keys.Alt) Then
            bRuleLogging = Not bRuleLogging
            Dim sRuleLoggingText As String
            If bRuleLogging = True Then
                sRuleLoggingText = "Match logging on"
            Else
                sRuleLoggingText = "Match logging off"
            End If
            Me.Text = sRuleLoggingText
        Else
            Dim bCurState As Boolean = cbSetSecurity.Checked And cbOpenDelete.Checked And _
                    cbOpenWrite.Checked And cbOpenRead.Checked And cbDelete.Checked And _
                    cbRename.Checked And cbWrite.Checked And cbRead.Checked And cbCreate.Checked
            ' Each Checked assignment raises CheckedChanged, so HandleGrayItem can run several
            ' times during this block.
            cbSetSecurity.Checked = Not bCurState
            cbOpenDelete.Checked = Not bCurState
            cbOpenWrite.Checked = Not bCurState
            cbOpenRead.Checked = Not bCurState
            cbDelete.Checked = Not bCurState
            cbRename.Checked = Not bCurState
            cbWrite.Checked = Not bCurState
            cbRead.Checked = Not bCurState
            cbCreate.Checked = Not bCurState
        End If
    End Sub

    ''' <summary>
    ''' Opens ShowMatching in user mode with every user filter plus every group filter. When no user
    ''' filter is an include, including when the list is empty, a "*" include filter is added so the
    ''' exclusions have a full set to subtract from.
    ''' </summary>
    Private Sub ShowMatchingUsers_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bnShowMatchingUsers.Click
        Using Log.InfoCall
            Dim dlg As New ShowMatching(), bExcludeAll As Boolean = True
            For Each vf As GlobalFuncs.ViewFilter In UsernameFilterViewList.viewFilters
                dlg.AddUserFilter(vf)
                ' If all named filters are exclude filters then assume the
                ' desire is to show who's not excluded.
                If vf.isInclude Then bExcludeAll = False
            Next

            If bExcludeAll Then
                dlg.AddFilter("*", True)
            End If
            For Each vf As GlobalFuncs.ViewFilter In GroupNameFilterViewList.viewFilters
                dlg.AddGroupFilter(vf)
            Next
            dlg.bCheckUsers = True
            dlg.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Mirror of ShowMatchingUsers_Click in group mode: group filters come first and drive the
    ''' wildcard fallback, and user filters are then passed along unchanged.
    ''' </summary>
    Private Sub ShowMatchingGroups_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bnShowMatchingGroupMembers.Click
        Using Log.InfoCall
            Dim dlg As New ShowMatching(), bExcludeAll As Boolean = True
            For Each vf As GlobalFuncs.ViewFilter In GroupNameFilterViewList.viewFilters
                dlg.AddGroupFilter(vf)

                ' If all named filters are exclude filters then assume the
                ' desire is to show who's not excluded.
                If vf.isInclude Then bExcludeAll = False
            Next

            If bExcludeAll Then
                dlg.AddGroupFilter(New GlobalFuncs.ViewFilter("*", True))
            End If
            For Each vf As GlobalFuncs.ViewFilter In UsernameFilterViewList.viewFilters
                dlg.AddUserFilter(vf)
            Next
            dlg.bCheckUsers = False
            dlg.ShowDialog()
        End Using
    End Sub


    Private Sub UsernameFilterViewList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles UsernameFilterViewList.DoubleClick
        FilterEdit_UserName()
    End Sub

    Private Sub GroupNameFilterViewList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupNameFilterViewList.DoubleClick
        FilterEdit_Groupname()
    End Sub

    ''' <summary>
    ''' Double-click opens the bulk editor on a separate list holding the current file name filters.
    ''' Only on OK is the view list cleared and refilled from efld.m_filters, so Cancel leaves the
    ''' filters as they were. The UNC/Remote check used on create and edit is not run on this path.
    ''' </summary>
    Private Sub FilenameFilterViewList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles FilenameFilterViewList.DoubleClick
        Using Log.InfoCall
            Dim al As New List(Of GlobalFuncs.ViewFilter)
            For Each vf As GlobalFuncs.ViewFilter In FilenameFilterViewList.viewFilters
                al.Add(vf)
            Next
            Dim efld As New EditFilterListDlg(al)
            If efld.ShowDialog() = Windows.Forms.DialogResult.OK Then
                FilenameFilterViewList.viewFilters.Clear()
                For Each vf As GlobalFuncs.ViewFilter In efld.m_filters
                    FilenameFilterViewList.viewFilters.Add(vf)
                Next
            End If
        End Using
    End Sub

    ' Let the grayed or not grayed code take care of this event.
    Private Sub UsernameFilterViewList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UsernameFilterViewList.SelectedIndexChanged
        HandleGrayItem()
    End Sub

    ' Let the grayed or not grayed code take care of this event.
    Private Sub GroupNameFilterViewList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupNameFilterViewList.SelectedIndexChanged
        HandleGrayItem()
    End Sub

    ' Let the grayed or not grayed code take care of this event.
    Private Sub FilenameFilterViewList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FilenameFilterViewList.SelectedIndexChanged
        HandleGrayItem()
    End Sub

    ''' <summary>
    ''' Operation checkbox changes re-run HandleGrayItem so dependent controls follow the current
    ''' selection.
    ''' </summary>
    Private Sub AuditOpenDelete_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbOpenDelete.CheckedChanged
        HandleGrayItem()
    End Sub

    Private Sub AuditOpenWrite_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbOpenWrite.CheckedChanged
        HandleGrayItem()
    End Sub

    Private Sub AuditSetSecurity_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSetSecurity.CheckedChanged
        HandleGrayItem()
    End Sub

    Private Sub AuditRead_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbRead.CheckedChanged
        HandleGrayItem()
    End Sub

    Private Sub AuditDelete_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbDelete.CheckedChanged
        HandleGrayItem()
    End Sub

    Private Sub AuditWrite_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbWrite.CheckedChanged
        HandleGrayItem()
    End Sub

    Private Sub AuditRename_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbRename.CheckedChanged
        HandleGrayItem()
    End Sub

    ''' <summary>
    ''' Builds and immediately shows an info tooltip on hover rather than waiting for the tooltip
    ''' manager's normal delay. The tooltip is set again on every hover, replacing any earlier one
    ''' for that control.
    ''' </summary>
    Private Sub upbAuditStormInfo_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles upbAuditStormInfo.MouseHover
        Using Log.InfoCall
            Dim sTipString As String = "An Audit Storm occurs when 100 audit records are caused by the " & Chr(10) & _
            "same user within 30 seconds. By using this option, " & FileSureCommon.FileSureConfiguration.ProductName & " will " & Chr(10) & _
            "temporarily exclude the user causing the storm until it has passed."
            Dim ctlInfo As Control = CType(sender, Control)
            Dim ttipInfo As New UltraToolTipInfo(sTipString, _
             ToolTipImage.Info, "What's this?", DefaultableBoolean.True)

            ttipInfo.Appearance.BackColor = Color.White
            ttipInfo.Appearance.BackColor2 = Color.Cornsilk
            ttipInfo.Appearance.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
            ttipInfo.Appearance.ForeColor = Color.Black
            uttmTips.AutoPopDelay = 0 'Set to disable popup
            uttmTips.SetUltraToolTip(ctlInfo, ttipInfo)
            uttmTips.ShowToolTip(ctlInfo)
        End Using
    End Sub

    Private Sub upbAuditStormInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles upbAuditStormInfo.Click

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
    ''' Shows the signature dialog seeded with vfn's current name, signature and include flag. Only
    ''' on OK are the three fields copied back into vfn and True returned. Any other result returns
    ''' the False assigned at the start, leaving vfn untouched.
    ''' </summary>
    Private Function EditSignature(ByRef vfn As GlobalFuncs.ViewFilterWithName) As Boolean
        EditSignature = False
        Using Log.InfoCall
            Dim gsfd As New GetSignatureFilterDlg(vfn.filterName, vfn.specification, vfn.isInclude)
            If gsfd.ShowDialog() = Windows.Forms.DialogResult.OK Then
                vfn.filterName = gsfd.m_name
                vfn.specification = gsfd.m_signature
                vfn.isInclude = gsfd.m_isInclude
                Return True
            End If
        End Using
    End Function

    ''' <summary>
    ''' Does nothing when no signature is selected. After a successful edit, the edited object is
    ''' reassigned as SelectedItem and the list is passed to
    ''' WinFormFunctions.UpdateListBoxSelectedItem.
    ''' </summary>
    Private Sub EditSelectedSignature()
        Using Log.InfoCall
            Dim sig As GlobalFuncs.ViewFilterWithName = lbSignatureFilters.SelectedItem
            If Not sig Is Nothing Then
                If EditSignature(sig) Then
                    lbSignatureFilters.SelectedItem = sig
                    WinFormFunctions.UpdateListBoxSelectedItem(lbSignatureFilters)
                End If
            End If
        End Using
    End Sub

    Private Sub bnAddSignature_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnAddSignature.Click
        ' A new signature starts with the name "A Signature", an empty signature and include set.
        ' It is added to the list only if the dialog returns OK, so Cancel adds nothing.
        Dim sig As New GlobalFuncs.ViewFilterWithName("A Signature", "", True)
        If EditSignature(sig) Then
            lbSignatureFilters.Items.Add(sig)
        End If
    End Sub


    Private Sub bnEditSignature_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnEditSignature.Click
        EditSelectedSignature()
    End Sub

    Private Sub bnRemoveSignature_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnRemoveSignature.Click
        ' Removing with no selection is a no-op.
        If Not lbSignatureFilters.SelectedItem Is Nothing Then
            lbSignatureFilters.Items.Remove(lbSignatureFilters.SelectedItem)
        End If
    End Sub

    Private Sub lbSignatureFilters_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbSignatureFilters.SelectedIndexChanged
        HandleGrayItem()
    End Sub

    Private Sub lbSignatureFilters_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbSignatureFilters.DoubleClick
        EditSelectedSignature()
    End Sub

    ''' <summary>
    ''' Same hover tooltip pattern as the audit storm info button, with a three-line text about
    ''' alert IDs.
    ''' </summary>
    Private Sub upbAlertIDInfo_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles upbAlertIDInfo.MouseHover
        Using Log.InfoCall
            Dim sTipString As String = ""
            sTipString += "Alerts IDs are used so e-mail alerts can be" & Chr(10)
            sTipString += "sent based on matching of certain rules." & Chr(10) & Chr(10)
            sTipString += "To be useful, Alert IDs should be unique."
            Dim ctlInfo As Control = CType(sender, Control)
            Dim ttipInfo As New UltraToolTipInfo(sTipString, _
             ToolTipImage.Info, "What's this?", DefaultableBoolean.True)

            ttipInfo.Appearance.BackColor = Color.White
            ttipInfo.Appearance.BackColor2 = Color.Cornsilk
            ttipInfo.Appearance.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
            ttipInfo.Appearance.ForeColor = Color.Black
            uttmTips.AutoPopDelay = 0 'Set to disable popup
            uttmTips.SetUltraToolTip(ctlInfo, ttipInfo)
            uttmTips.ShowToolTip(ctlInfo)
        End Using
    End Sub

    ''' <summary>
    ''' Same pattern as EditSignature for size filters: the dialog is seeded with the current size,
    ''' compare type and include flag. Those values are written back into sizeFilter only when it
    ''' returns OK, and bRet carries the result out of the Using block.
    ''' </summary>
    Private Function EditSize(ByRef sizeFilter As GlobalFuncs.FileSizeFilter) As Boolean
        EditSize = False
        Dim bRet As Boolean
        Using Log.InfoCall
            Dim sdlg As New GetSizeDlg(sizeFilter.m_fileSize, sizeFilter.m_compareType, sizeFilter.m_bIsInclude)
            If sdlg.ShowDialog() = DialogResult.OK Then
                sizeFilter.m_fileSize = sdlg.m_fileSize
                sizeFilter.m_compareType = sdlg.m_compareType
                sizeFilter.m_bIsInclude = sdlg.m_bIsInclude
                bRet = True
            Else
                bRet = False
            End If
        End Using
        Return bRet
    End Function
End Class
