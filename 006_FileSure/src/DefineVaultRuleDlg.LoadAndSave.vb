' Moves a Data Vault rule between the iRule object and the dialog's controls, and checks the
' user's edits before writing them back. DefineRule_Load copies the rule's name, operation
' bitmask, filter lists, drive, location, time-slot, signature, size, threshold and e-mail
' settings into controls, then calls HandleGrayItem. HandleGrayItem sets enabled states and the
' warning label and decides whether OK can be pressed. IDOK_Click first runs
' AreThereAnyScaryFilters, which asks the Check helpers in a fixed order for a risky setup, then
' validates required input, and only then rewrites every rule setting between LockRule and
' UnlockRule. The bit values used to decode operations, drive types, locations and signature
' checks on load must match the ones used to encode them on save.
Imports Microsoft.VisualBasic
Imports Utility
Imports FileSureCommon
Imports SoxCommon
Imports FSI = FileSureInterface
Partial Public Class DefineVaultRuleDlg
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Decodes the rule's operation bitmask into the nine operation checkboxes, one bit per box.
    ''' IDOK_Click encodes with the same values, so both must change together. For example, 24 (8 +
    ''' 16) checks only Read and Write, and 513 (512 + 1) checks Create and Open Read.
    ''' </summary>
    Private Sub SetCheckBoxes(ByVal operation As Integer)
        Using RALRAREXLog.Log.InfoCall()
            cbRead.Checked = (operation And 8) <> 0
            cbWrite.Checked = (operation And 16) <> 0
            cbRename.Checked = (operation And 128) <> 0
            cbDelete.Checked = (operation And 256) <> 0
            cbSetSecurity.Checked = (operation And 32) <> 0

            cbOpenRead.Checked = (operation And 1) <> 0
            cbOpenWrite.Checked = (operation And 2) <> 0
            cbOpenDelete.Checked = (operation And 4) <> 0
            cbCreate.Checked = (operation And 512) <> 0

        End Using
    End Sub

    ''' <summary>
    ''' Fills the dialog from iRule when the form loads. Several rule values are first kept in form
    ''' fields (eventType, driveType, bAuditStormFilter, bAppliesToFiles, bAppliesToFolders,
    ''' bRuleLogging), and IDOK_Click later saves those fields back to the rule.
    ''' </summary>
    Private Sub DefineRule_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Using RALRAREXLog.Log.InfoCall()
            Dim timeCellList As List(Of Byte)
            Dim i As Integer
            Dim s As String
            Dim m As Int32
            Dim nSpecifications As Int32
            Dim isIncludeFilter As Boolean
            Dim nameOfRule As String
            Dim localFilterLocation As Int32
            Dim byteArr As Byte()

            nameOfRule = Me.iRule.RuleName
            Me.RuleName.Text = nameOfRule
            ' The operation bitmask is decoded by SetCheckBoxes rather than here, so load and save
            ' share one set of bit values.
            m = iRule.Operations
            Me.SetCheckBoxes(m)

            ' Each filter list is read by index from 0 to its count minus 1. The getter returns
            ' the specification and sets isIncludeFilter through its ByRef argument, and the pair
            ' is wrapped in a ViewFilter in the rule's stored order. A count of zero skips the
            ' loop.
            nSpecifications = iRule.GetUsernameFilterCount
            For i = 0 To nSpecifications - 1
                s = iRule.GetUsernameFilter(i, isIncludeFilter)
                Dim vf As New GlobalFuncs.ViewFilter(s, isIncludeFilter)
                Me.UsernameFilterViewList.Add(vf)
            Next

            nSpecifications = iRule.GetGroupnameFilterCount
            For i = 0 To nSpecifications - 1
                s = iRule.GetGroupnameFilter(i, isIncludeFilter)
                Dim vf As New GlobalFuncs.ViewFilter(s, isIncludeFilter)
                Me.GroupNameFilterViewList.Add(vf)
            Next

            nSpecifications = iRule.GetFilenameFilterCount
            For i = 0 To nSpecifications - 1
                s = iRule.GetFilenameFilter(i, isIncludeFilter)
                Dim vf As New GlobalFuncs.ViewFilter(s, isIncludeFilter)
                Me.FilenameFilterViewList.Add(vf)
            Next

            nSpecifications = iRule.GetProgramNameFilterCount
            For i = 0 To nSpecifications - 1
                s = iRule.GetProgramNameFilter(i, isIncludeFilter)
                Dim vf As New GlobalFuncs.ViewFilter(s, isIncludeFilter)
                Me.ProgramNameFilterViewList.Add(vf)
            Next
            nSpecifications = iRule.GetMachineNameFilterCount
            For i = 0 To nSpecifications - 1
                s = iRule.GetMachineNameFilter(i, isIncludeFilter)
                Dim vf As New GlobalFuncs.ViewFilter(s, isIncludeFilter)
                Me.MachineNameFilterViewList.Add(vf)
            Next

            ' The event type is narrowed to a Short because it later becomes the combo box's
            ' SelectedIndex directly.
            eventType = CShort(iRule.GenerateEventType)
            driveType = iRule.DriveType
            Me.Comment.Text = iRule.Comment
            bAuditStormFilter = iRule.IsFilteringAuditStorms
            bAppliesToFiles = iRule.IsApplyingToFiles
            bAppliesToFolders = iRule.IsApplyingToFolders

            ' The two show-matching buttons depend on group membership data held in the global
            ' context; when none has been loaded they stay disabled.
            Me.bnShowMatchingUsers.Enabled = Not (gFileSureContext.m_dGroupMembership Is Nothing)
            Me.bnShowMatchingGroupMembers.Enabled = Not (gFileSureContext.m_dGroupMembership Is Nothing)

            Text = FileSureConfiguration.DefendProductName + ": Data Vault rule"
            ' Audit storm throttling is cleared and disabled here. Its check state is then
            ' replaced by the rule's value further down, so the box shows the saved setting but
            ' cannot be changed in this dialog.
            OperationsBox.Enabled = False
            cbEnableAuditStormThrottle.Checked = False
            cbEnableAuditStormThrottle.Enabled = False

            cbUseEncryption.Checked = iRule.EncryptionEnabled
            cbUseEncryption.Enabled = True

            ' Select appropriate entries
            comboEventType.SelectedIndex = eventType
            ' Each drive type box reflects one FolderTypeEnum flag in driveType, so a rule with
            ' several flags set checks several boxes.
            cbRemovable.Checked = (driveType And FSI.FolderTypeEnum.Removable) <> 0
            cbFixed.Checked = (driveType And FSI.FolderTypeEnum.Fixed) <> 0
            cbDVDDrives.Checked = (driveType And FSI.FolderTypeEnum.CDROM) <> 0
            cbRemote.Checked = (driveType And FSI.FolderTypeEnum.Remote) <> 0
            cbDriveLess.Checked = (driveType And FSI.FolderTypeEnum.DriveLess) <> 0
            cbEnableAuditStormThrottle.Checked = bAuditStormFilter
            cbAppliesToFiles.Checked = bAppliesToFiles
            cbAppliesToFolders.Checked = bAppliesToFolders
            ' RuleLocation uses bit 1 for Servers and bit 2 for Endpoints. A value of 3 checks
            ' both and 2 checks only Endpoints. A value of 0 checks neither, and HandleGrayItem
            ' then reports that as a warning.
            localFilterLocation = CInt(iRule.RuleLocation)
            cbServers.Checked = ((localFilterLocation And 1) > 0)
            cbEndpoints.Checked = ((localFilterLocation And 2) > 0)
            cbAllowNonTypeRenames.Checked = iRule.AllowNonTypeRenames

            'Time Slot Filters
            timeCellList = iRule.GetTimeCells()
            ' New Byte(42) declares an upper bound of 42, so the array has 43 elements. The loop
            ' copies indices 0 through 41, and element 42 stays zero. GetTimeCells must return at
            ' least 42 entries, or the list indexer throws.
            byteArr = New Byte(42) {}
            For i = 0 To 42 - 1
                byteArr(i) = timeCellList(i)
            Next i
            tmSlotFilters.CellsAsBytes = byteArr

            ' Signature filters carry a name as well as a specification. filterName is reset to an
            ' empty string before each call and receives the name through the ByRef argument.
            nSpecifications = iRule.GetSignatureFilterCount
            For i = 0 To nSpecifications - 1
                Dim filterName As String = ""
                s = iRule.GetSignatureFilter(i, filterName, isIncludeFilter)
                Dim vf As New GlobalFuncs.ViewFilterWithName(s, filterName, isIncludeFilter)
                Me.lbSignatureFilters.Items.Add(vf)
            Next

            ' GetSizeFilter returns the comparison type and hands back the size and include flag
            ' by reference. The size goes from Long to ULong with CULng, which throws
            ' OverflowException for a negative size. IDOK_Click converts it back with CLng.
            nSpecifications = iRule.GetSizeFilterCount
            For i = 0 To nSpecifications - 1
                Dim fileSize As Long
                Dim fileOp As Int16

                fileOp = CType(iRule.GetSizeFilter(i, fileSize, isIncludeFilter), Int16)
                Dim vf As New GlobalFuncs.FileSizeFilter(CULng(fileSize), fileOp, isIncludeFilter)
                Me.lbSizeFilters.Items.Add(vf)
            Next

            Me.umeAlertID.Text = CStr(iRule.AlertID)
            cbThresholdActive.Checked = iRule.ThresholdActive
            Me.uneThresholdLimit.Value = iRule.ThresholdLimit
            Me.uneThresholdAge.Value = iRule.ThresholdAge
            cbBreakSafeSave.Checked = iRule.FullRenameCheck
            ' DigitalSignatureCheck packs the two signature checkboxes: 1 checks only
            ' cbOnlyNotDigitalSignature, 2 checks only cbOnlyDigitalSignature, and 3 checks both.
            ' Any other value, such as 0, checks neither. IDOK_Click rebuilds the same numbers.
            cbOnlyDigitalSignature.Checked = ((iRule.DigitalSignatureCheck = 2) Or (iRule.DigitalSignatureCheck = 3))
            cbOnlyNotDigitalSignature.Checked = ((iRule.DigitalSignatureCheck = 1) Or (iRule.DigitalSignatureCheck = 3))
            bRuleLogging = iRule.MatchLogging

            'Email Tab Controls
            CheckForActiveEmailAlert()
            ' If CheckForActiveEmailAlert left an alert in m_emailAlert, Send e-mail is turned on
            ' and the alert's addresses are shown; otherwise the address box is cleared.
            If (Not (m_emailAlert Is Nothing)) Then
                cbSendEmail.Checked = True
                tbSendTo.Text = m_emailAlert.m_emailAddresses
            Else
                cbSendEmail.Checked = False
                tbSendTo.Text = ""
            End If

            ' Called last so enabled states, the Select All caption and the OK button reflect the
            ' values just loaded.
            HandleGrayItem()
        End Using
    End Sub

    ''' <summary>
    ''' Recomputes enabled states, captions and the warning label from the current control values,
    ''' and reads only IsMasterRule from iRule. Each validation check below overwrites
    ''' lblWarning.Text, so when several fail only the last message is shown. For example, with no
    ''' drive type checked and an empty Send to address, the e-mail message wins.
    ''' </summary>
    Private Sub HandleGrayItem()
        Dim oneEnable As Boolean
        Using RALRAREXLog.Log.InfoCall()
            Dim someThingEnabled As Boolean

            someThingEnabled = (GroupNameFilterViewList.Items.Count > 0)
            ' Because of the Or with the current value, this line can enable the group list when
            ' it has items but never disables it.
            GroupNameFilterViewList.Enabled = someThingEnabled Or GroupNameFilterViewList.Enabled

            Me.bnEditUserName.Enabled = (Me.UsernameFilterViewList.SelectedIndex <> -1)
            Me.bnEditGroup.Enabled = (Me.GroupNameFilterViewList.SelectedIndex <> -1)
            Me.bnEditFilename.Enabled = (Me.FilenameFilterViewList.SelectedIndex <> -1)
            Me.bnEditSignature.Enabled = (Me.lbSignatureFilters.SelectedIndex <> -1)

            Me.bnDeleteUsername.Enabled = (Me.UsernameFilterViewList.SelectedIndex <> -1)
            Me.bnDeleteGroup.Enabled = (Me.GroupNameFilterViewList.SelectedIndex <> -1)
            Me.bnRemoveFilename.Enabled = (Me.FilenameFilterViewList.SelectedIndex <> -1)
            Me.bnRemoveSignature.Enabled = (Me.lbSignatureFilters.SelectedIndex <> -1)

            ' The caption becomes Deselect All only when all eight boxes tested here are checked.
            ' cbCreate is not among them, so its state does not affect the caption.
            If (cbSetSecurity.Checked And cbOpenDelete.Checked And cbOpenWrite.Checked And _
                cbOpenRead.Checked And cbDelete.Checked And cbRename.Checked And _
                cbWrite.Checked And cbRead.Checked) Then
                bnSelectAll.Text = "Deselect All"
            Else
                bnSelectAll.Text = "Select All"
            End If

            ' Response type 1 shows the content operations group and enables Read, Write and
            ' Delete. Any other type enables the rename-related options instead, and only while
            ' Rename is checked.
            ContentOperationsGroupBox.Visible = m_responseType = 1
            Me.cbAllowNonTypeRenames.Enabled = m_responseType <> 1 And Me.cbRename.Checked = True
            Me.cbBreakSafeSave.Enabled = m_responseType <> 1 And Me.cbRename.Checked = True
            Me.cbRename.Enabled = True

            Me.cbDelete.Enabled = m_responseType = 1
            Me.cbRead.Enabled = m_responseType = 1
            Me.cbWrite.Enabled = m_responseType = 1

            Me.upbRenameInfo.Enabled = m_responseType <> 1
            ' These assignments replace the SelectedIndex-based ones above. The edit buttons
            ' therefore end up enabled only when exactly one item is selected, while the delete
            ' buttons stay enabled for any selection.
            Me.bnEditUserName.Enabled = (Me.UsernameFilterViewList.SelectedItems.Count = 1)
            Me.bnEditGroup.Enabled = (Me.GroupNameFilterViewList.SelectedItems.Count = 1)
            Me.bnEditFilename.Enabled = (Me.FilenameFilterViewList.SelectedItems.Count = 1)
            ' oneEnable starts True, and each failed requirement below clears it; its final value
            ' becomes the OK button's enabled state.
            oneEnable = True
            'rule location tab
            If (cbAppliesToFiles.Checked = False And cbAppliesToFolders.Checked = False) Then
                oneEnable = False
                lblWarning.Text = "Select either 'Files' or 'Folders' in the 'Rules Applies to' section."
            End If

            If (cbServers.Checked = False And cbEndpoints.Checked = False) Then
                oneEnable = False
                lblWarning.Text = "Select either 'Servers' or 'Workstations' in the 'Rules Applies to' section."
            End If

            If (cbDVDDrives.Checked = False And cbFixed.Checked = False And cbRemote.Checked = False And cbRemovable.Checked = False And cbDriveLess.Checked = False) Then
                oneEnable = False
                lblWarning.Text = "Select a drive type in the 'Rules Applies to' section."
            End If

            If (cbSendEmail.Checked = True And String.IsNullOrEmpty(tbSendTo.Text.Trim())) Then
                oneEnable = False
                lblWarning.Text = "The 'Send to' e-mail address is blank."
            End If


            ' A master rule cannot be saved from this dialog: OK stays disabled and the warning is
            ' hidden, whatever the checks above found.
            If (iRule.IsMasterRule) Then
                oneEnable = False
                lblWarning.Visible = False
            Else
                lblWarning.Visible = Not oneEnable
            End If
            bnOK.Enabled = oneEnable
            ' The bulk operations and e-mail groups are enabled only while their own checkboxes
            ' are checked.
            ugbBulkOperations.Enabled = cbThresholdActive.Checked
            ugbEmail.Enabled = cbSendEmail.Checked

        End Using
    End Sub

    ''' <summary>
    ''' With response type 1 and both Fixed and Files checked, an include filename filter whose
    ''' specification is exactly "*" sets details and returns True. For any other response type the
    ''' function reaches End Function without a Return, so it yields Boolean's default, False.
    ''' </summary>
    Private Function AnyAuditEveryThingFilters(ByRef details As String) As Boolean
        If m_responseType = 1 Then
            If cbFixed.Checked AndAlso cbAppliesToFiles.Checked Then
                For Each vf As GlobalFuncs.ViewFilter In FilenameFilterViewList.viewFilters
                    If vf.isInclude And vf.specification = "*" Then
                        details = "It is not recommended to record all the files on a fixed drive."
                        Return True
                    End If
                Next
            End If
            Return False
        End If
    End Function

    ''' <summary>
    ''' An empty file list also counts as having only exclude filters and is flagged.
    ''' AreThereAnyScaryFilters runs before IDOK_Click's required-filter checks, so an empty list
    ''' gives this prompt before the missing-filter message.
    ''' </summary>
    Private Function CheckForOnlyExcludeFileFilters(ByRef details As String) As Boolean
        'If there is no include filename filters, it means in effect, 
        '"ACCESS once excluded filters are applied"
        If m_responseType = 1 Then
            Return False
        End If
        Dim onlyExcludeFilters As Boolean = True
        For Each vf As GlobalFuncs.ViewFilter In FilenameFilterViewList.viewFilters
            If vf.isInclude Then
                onlyExcludeFilters = False
            End If
        Next
        If onlyExcludeFilters Then
            details = "This rule will block access to all files except those listed."
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Considered only for rules marked for Servers with a response type other than 1. Either
    ''' signature checkbox counts as an include program filter. Otherwise program filters are
    ''' scanned in list order, and the first REMOTE ACCESS entry (compared after ToUpper) ends the
    ''' scan: include returns True, exclude returns False. A list holding only an include filter for
    ''' some other program returns True.
    ''' </summary>
    Private Function CheckForProgramFilterOnServer(ByRef details As String) As Boolean
        If m_responseType = 1 Then
            Return False
        End If

        If cbServers.Checked Then 'only if the rule applies to servers
            Dim haveIncludeProgramFilters As Boolean = False
            If cbOnlyDigitalSignature.Checked Or cbOnlyNotDigitalSignature.Checked Then
                haveIncludeProgramFilters = True
            Else
                For Each vf As GlobalFuncs.ViewFilter In ProgramNameFilterViewList.viewFilters
                    Dim spec As String = vf.specification.ToUpper
                    If vf.isInclude And (spec = "REMOTE ACCESS") Then
                        details = "This rule will block access to all listed files from remote access."
                        Return True
                    ElseIf (Not vf.isInclude And (spec = "REMOTE ACCESS")) Then
                        'Explicitly allowing remote access so don't flag
                        Return False
                    ElseIf (vf.isInclude) Then
                        haveIncludeProgramFilters = True
                    End If
                Next
            End If
            If haveIncludeProgramFilters Then
                details = "This rule will block access to all listed files from remote access."
                Return True
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' Warns when an include user filter would match one of two built-in service accounts. The
    ''' check is skipped for response type 1 and when the service's IgnoreSystem is set. Accounts
    ''' matched by any exclude filter are dropped first, so an include filter counts only against
    ''' accounts no exclude covers. The first match, in filter order, fills details.
    ''' </summary>
    Private Function CheckForLocalSystemUser(ByRef details As String) As Boolean
        If m_responseType = 1 Then
            Return False
        End If

        If m_iService.IgnoreSystem Then
            Return False
        End If

        'Create list of 2 users.
        Dim listOfUsers As New List(Of String)
        listOfUsers.Add("NT AUTHORITY\LOCAL SERVICE")
        listOfUsers.Add("NT AUTHORITY\SYSTEM")

        'Remove users if excluded.
        Dim usersToRemove As New List(Of String)
        For Each vf As GlobalFuncs.ViewFilter In UsernameFilterViewList.viewFilters
            If Not vf.isInclude Then
                For Each user As String In listOfUsers
                    If (GlobalFuncs.PassesFilter(user, vf.specification, False)) Then
                        usersToRemove.Add(user)
                    End If
                Next
            End If
        Next
        For Each user As String In usersToRemove
            listOfUsers.Remove(user)
        Next

        'verify if any LOCAL SERVICE or SYSTEM refrences will be caught
        For Each vf As GlobalFuncs.ViewFilter In UsernameFilterViewList.viewFilters
            If vf.isInclude Then
                For Each user As String In listOfUsers
                    If (GlobalFuncs.PassesFilter(user, vf.specification, False)) Then
                        details = String.Format("User filter : ""{0}"" would block the user: ""{1}""", vf.specification, user) + ControlChars.Lf + ControlChars.Lf + _
                                "Using this filter COULD crash Windows."
                        Return True

                    End If
                Next
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' The only condition tested is whether any size filter exists while the Remote drive type is
    ''' checked; with no size filters it returns False at once.
    ''' </summary>
    Private Function CheckForSizeFilterOnWorkstations(ByRef details As String) As Boolean
        If (Me.lbSizeFilters.Items.Count = 0) Then
            Return False
        End If
        If cbRemote.Checked Then
            details = "File size filters won't work with network drives"
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Runs the checks in a fixed order and stops at the first that returns True. details therefore
    ''' holds only that check's message, and later risks are not reported in the same prompt.
    ''' </summary>
    Private Function AreThereAnyScaryFilters(ByRef details As String) As Boolean
        Using RALRAREXLog.Log.InfoCall()
            If AnyAuditEveryThingFilters(details) Then
                Return True
            End If
            If CheckForOnlyExcludeFileFilters(details) Then
                Return True
            End If
            If CheckForProgramFilterOnServer(details) Then
                Return True
            End If
            If CheckForLocalSystemUser(details) Then
                Return True
            End If

            If CheckForSizeFilterOnWorkstations(details) Then
                Return True
            End If

            Return False
        End Using
    End Function
    ''' <summary>
    ''' Validates and saves the rule in order: risky-filter prompt, operation mask, required-input
    ''' checks. Each rejection sets DialogResult to None and exits before LockRule, so iRule is
    ''' untouched and the modal dialog stays open. Only after all checks pass are the e-mail alert
    ''' and the rule written.
    ''' </summary>
    Private Sub IDOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnOK.Click
        Using RALRAREXLog.Log.InfoCall()
            Dim m As Integer = 0
            Dim details As String = ""
            If AreThereAnyScaryFilters(details) Then
                If (System.Windows.Forms.MessageBox.Show(details & ControlChars.Lf & ControlChars.Lf & "Are you sure you want to continue?", "Please verify.", MessageBoxButtons.YesNo) = DialogResult.No) Then
                    Me.DialogResult = DialogResult.None
                    Exit Sub
                End If
            End If

            ' Builds the operation bitmask from the same values SetCheckBoxes decodes. CheckState
            ' is compared with Checked, so an indeterminate box adds nothing.
            If cbRead.CheckState = CheckState.Checked Then
                m = m Or 8
            End If
            If cbWrite.CheckState = CheckState.Checked Then
                m = m Or 16
            End If
            If cbCreate.CheckState = CheckState.Checked Then
                m = m Or 512
            End If
            If cbRename.CheckState = CheckState.Checked Then
                m = m Or 128
            End If
            If cbDelete.CheckState = CheckState.Checked Then
                m = m Or 256
            End If
            If cbSetSecurity.CheckState = CheckState.Checked Then
                m = m Or 32
            End If

            If cbOpenRead.CheckState = CheckState.Checked Then
                m = m Or 1
            End If
            If cbOpenWrite.CheckState = CheckState.Checked Then
                m = m Or 2
            End If
            If cbOpenDelete.CheckState = CheckState.Checked Then
                m = m Or 4
            End If

            ' Blank means empty after Trim, and the trimmed name is what gets saved.
            If (RuleName.Text.Trim.Length = 0) Then
                MessageBox.Show("Blank Rule names are not allowed.  Please try again.", Me.ProductName)
                RuleName.Focus()
                Me.DialogResult = DialogResult.None
                Exit Sub
            End If

            ' m is zero only when no operation box is checked.
            If m = 0 Then
                MessageBox.Show("At least one type of operation must be selected. Please try again.", Me.ProductName)
                cbWrite.Focus()

                Me.DialogResult = DialogResult.None
                Exit Sub
            End If

            ' User and group filters are required jointly: either list may be empty, but not both.
            If (Me.UsernameFilterViewList.viewFilters.Count = 0 And Me.GroupNameFilterViewList.viewFilters.Count = 0) Then
                MessageBox.Show("A rule must have at least one user name or group name filter. " +
                                    "Please try again.", Me.ProductName)
                Me.UsernameFilterViewList.Focus()

                Me.DialogResult = DialogResult.None
                Exit Sub
            End If

            If (Me.FilenameFilterViewList.viewFilters.Count = 0) Then
                MessageBox.Show("A rule must have at least one file name filter. " +
                                    "Please try again.", Me.ProductName)
                Me.FilenameFilterViewList.Focus()

                Me.DialogResult = DialogResult.None
                Exit Sub
            End If

            ' driveType is rebuilt from zero so that a cleared box drops its flag.
            driveType = 0
            If cbRemovable.Checked Then
                driveType = driveType Or FSI.FolderTypeEnum.Removable
            End If
            If cbFixed.Checked Then
                driveType = driveType Or FSI.FolderTypeEnum.Fixed
            End If
            If cbDVDDrives.Checked Then
                driveType = driveType Or FSI.FolderTypeEnum.CDROM
            End If
            If cbRemote.Checked Then
                driveType = driveType Or FSI.FolderTypeEnum.Remote
            End If
            If cbDriveLess.Checked Then
                driveType = driveType Or FSI.FolderTypeEnum.DriveLess
            End If
            ' The combo position is stored directly as the event type, the inverse of the
            ' SelectedIndex assignment in DefineRule_Load.
            eventType = CType(comboEventType.SelectedIndex, Int16)
            bAuditStormFilter = cbEnableAuditStormThrottle.Checked
            bAppliesToFiles = cbAppliesToFiles.Checked
            bAppliesToFolders = cbAppliesToFolders.Checked
            ' These are the same bits DefineRule_Load decodes: 1 for Servers, 2 for Endpoints.
            Dim filterLocation As Int32 = 0
            If cbServers.Checked Then
                filterLocation = filterLocation Or 1
            End If
            If cbEndpoints.Checked Then
                filterLocation = filterLocation Or 2
            End If

            'ensure system tasks getting setup 
            If (cbSendEmail.Checked) Then
                ' The e-mail alert is created or turned off before the rule is locked and
                ' rewritten.
                CreateActiveEmailAlert()
            Else
                TurnOffActiveEmailAlert()
            End If

            ' All writes to iRule below happen between LockRule and UnlockRule. Each filter kind
            ' is emptied and then refilled from the dialog's list in display order, so the saved
            ' rule holds exactly what the dialog shows.
            iRule.LockRule()
            iRule.RuleName = RuleName.Text.Trim

            iRule.EmptyUserFilters()
            Dim vf As GlobalFuncs.ViewFilter
            For Each vf In Me.UsernameFilterViewList.viewFilters
                iRule.AddUserFilter(vf.specification, vf.isInclude)
            Next

            iRule.EmptyGroupFilters()
            For Each vf In Me.GroupNameFilterViewList.viewFilters
                iRule.AddGroupFilter(vf.specification, vf.isInclude)
            Next

            ' WNetGetConnection is the Windows networking call that returns 0 for a redirected
            ' local drive such as "Z:" and writes its remote name into sb. Every filename filter
            ' whose second character is a colon is tested this way, and one success is enough to
            ' offer UNC conversion.
            Dim containsMappedDrive As Boolean = False
            For Each vf In Me.FilenameFilterViewList.viewFilters
                If vf.specification.Length > 1 AndAlso vf.specification.Chars(1) = ":"c Then
                    Dim sb As New System.Text.StringBuilder(300)
                    Dim iSize As Integer = sb.Capacity
                    Dim drive As String = vf.specification.Substring(0, 2)
                    Dim iErr As Integer = WNetGetConnection(drive, sb, 200)
                    If iErr = 0 Then
                        containsMappedDrive = True
                    End If
                End If
            Next
            Dim convertMappedDrivesToUNC As Boolean = False
            ' The user is asked once for the whole list; answering No keeps every specification as
            ' typed.
            If containsMappedDrive Then
                If MessageBox.Show("This rule seems to apply to mapped drives." + ControlChars.NewLine +
                                     "Do you want to convert it to use UNCs?",
                                     "Translate",
                                     MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                    convertMappedDrivesToUNC = True
                End If
            End If

            iRule.EmptyFilenameFilters()
            For Each vf In Me.FilenameFilterViewList.viewFilters
                If convertMappedDrivesToUNC Then
                    ' With conversion on, a mapped drive prefix is replaced by its trimmed remote
                    ' name. For example, "Z:\docs\*.txt" with Z: mapped to \\host\share becomes
                    ' "\\host\share\docs\*.txt". Forward slashes then become backslashes in every
                    ' specification longer than one character, mapped or not.
                    If vf.specification.Length > 1 Then
                        If vf.specification.Chars(1) = ":"c Then
                            Dim sb As New System.Text.StringBuilder(300)
                            Dim iSize As Integer = sb.Capacity
                            Dim drive As String = vf.specification.Substring(0, 2)
                            Dim iErr As Integer = WNetGetConnection(drive, sb, 200)
                            If iErr = 0 Then
                                'UnC mapped drive.
                                Dim filePart As String = vf.specification.Substring(2)
                                Dim unc As String = sb.ToString
                                unc = unc.Trim + filePart.Trim
                                vf.specification = unc

                            End If
                        End If

                        vf.specification = vf.specification.Replace("/"c, "\"c)
                    End If
                End If
                iRule.AddFileNameFilter(vf.specification, vf.isInclude)
            Next
            iRule.EmptyProgramNameFilters()
            For Each vf In Me.ProgramNameFilterViewList.viewFilters
                iRule.AddProgramNameFilter(vf.specification, vf.isInclude)
            Next

            iRule.EmptyMachineNameFilters()
            For Each vf In Me.MachineNameFilterViewList.viewFilters
                iRule.AddMachineNameFilter(vf.specification, vf.isInclude)
            Next

            ' add signature filters
            iRule.EmptySignatureFilters()
            ' Signature and size filters live in plain list boxes, so their items are read back
            ' directly as the filter types DefineRule_Load added.
            Dim vfWithName As GlobalFuncs.ViewFilterWithName
            For Each vfWithName In Me.lbSignatureFilters.Items
                iRule.AddSignatureFilter(vfWithName.filterName, vfWithName.specification, vfWithName.isInclude)
            Next

            ' add size filters
            iRule.EmptySizeFilters()
            Dim fsFilter As GlobalFuncs.FileSizeFilter
            For Each fsFilter In Me.lbSizeFilters.Items
                ' CLng reverses the CULng applied on load; a size above Long.MaxValue would throw
                ' OverflowException here.
                iRule.AddSizeFilter(fsFilter.m_compareType, CLng(fsFilter.m_fileSize), fsFilter.m_bIsInclude)
            Next

            'Save Bulk Operations Settings
            If (umeAlertID.Value Is DBNull.Value) Then
                iRule.AlertID = 0UL
            Else
                iRule.AlertID = System.Convert.ToUInt64(umeAlertID.Value)
            End If
            ' Rebuilds the value DefineRule_Load decodes: the not-signed box alone gives 1, the
            ' signed box alone 2, both 3, and neither 0.
            Dim digitalSignatureCheckSetting As Integer = 0
            If cbOnlyNotDigitalSignature.Checked = True Then
                digitalSignatureCheckSetting = 1
            End If
            If cbOnlyDigitalSignature.Checked = True Then
                If digitalSignatureCheckSetting = 1 Then
                    digitalSignatureCheckSetting = 3 'means Both checks set on, difficult to determine otherwise
                Else
                    digitalSignatureCheckSetting = 2
                End If
            End If
            iRule.DigitalSignatureCheck = digitalSignatureCheckSetting
            iRule.FullRenameCheck = cbBreakSafeSave.Checked
            iRule.EncryptionEnabled = cbUseEncryption.Checked
            iRule.ThresholdActive = cbThresholdActive.Checked
            iRule.ThresholdLimit = CInt(uneThresholdLimit.Value)
            iRule.ThresholdAge = CInt(uneThresholdAge.Value)

            iRule.Operations = m
            iRule.ResponseType = m_responseType
            iRule.GenerateEventType = eventType
            iRule.Comment = Me.Comment.Text
            iRule.DriveType = driveType
            iRule.IsFilteringAuditStorms = bAuditStormFilter
            iRule.IsApplyingToFiles = bAppliesToFiles
            iRule.IsApplyingToFolders = bAppliesToFolders
            iRule.RuleLocation = CULng(filterLocation)
            'Save Time Slot Filters
            Dim byteArr As Byte() = tmSlotFilters.CellsAsBytes
            Dim timeCellList As New List(Of Byte)
            For i As Integer = 0 To 42 - 1
                timeCellList.Add(byteArr(i))
            Next i
            iRule.SetTimeCells(timeCellList)
            iRule.AllowNonTypeRenames = cbAllowNonTypeRenames.Checked


            ' bRuleLogging is written back as DefineRule_Load read it; nothing in this file
            ' changes it.
            iRule.MatchLogging = bRuleLogging
            iRule.UnlockRule()
            ' Setting DialogResult to OK before Close reports a saved rule to the code that showed
            ' the dialog.
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End Using
    End Sub

    ''' <summary>
    ''' The Create, Edit and Remove helpers for user, group, program and machine filters each
    ''' forward to the matching filter list control. Those controls hold the filters that IDOK_Click
    ''' later copies into iRule.
    ''' </summary>
    Private Sub FilterCreate_UserName()

        Me.UsernameFilterViewList.AddViewFilter()

    End Sub

    Private Sub FilterEdit_UserName()

        Me.UsernameFilterViewList.EditSelected()
    End Sub


    Private Sub FilterRemove_UserName()

        Me.UsernameFilterViewList.RemoveSelected(True)
    End Sub

    Private Sub FilterCreate_Groupname()

        Me.GroupNameFilterViewList.AddViewFilter()
    End Sub

    Private Sub FilterEdit_Groupname()

        Me.GroupNameFilterViewList.EditSelected()
    End Sub

    Private Sub FilterRemove_Groupname()

        Me.GroupNameFilterViewList.RemoveSelected(True)
    End Sub

    Private Sub FilterCreate_ProgramName()
        Me.ProgramNameFilterViewList.AddViewFilter()
    End Sub

    Private Sub FilterEdit_ProgramName()

        Me.ProgramNameFilterViewList.EditSelected()
    End Sub

    Private Sub FilterRemove_ProgramName()

        Me.ProgramNameFilterViewList.RemoveSelected(True)
    End Sub
    Private Sub FilterCreate_MachineName()
        Me.MachineNameFilterViewList.AddViewFilter()
    End Sub

    Private Sub FilterEdit_MachineName()

        Me.MachineNameFilterViewList.EditSelected()
    End Sub

    Private Sub FilterRemove_MachineName()

        Me.MachineNameFilterViewList.RemoveSelected(True)
    End Sub

    ''' <summary>
    ''' Returns True when any filename filter specification contains two consecutive backslashes. VB
    ''' strings have no escape sequences, so "\\" is two characters, and a UNC path such as
    ''' \\host\share also returns True.
    ''' </summary>
    Private Function TestForDoubleSlash(ByVal vlb As GlobalFuncs.ViewListBox) As Boolean

        For Each vf As GlobalFuncs.ViewFilter In FilenameFilterViewList.viewFilters
            If vf.specification.Contains("\\") Then
                Return True
            End If
        Next
        Return False
    End Function

End Class
