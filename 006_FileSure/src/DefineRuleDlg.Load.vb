' Fills a rule-editing form from the rule object iRule, keeps the form's enabled states and
' warning text consistent, and checks for risky filter combinations. DefineRule_Load copies
' operations, the six name-filter lists, drive types, locations, time slots, signature and size
' filters, threshold settings and the e-mail alert into controls. It ends by calling
' HandleGrayItem, so the OK button and warning label match what was loaded. HandleGrayItem reads
' control state, m_responseType and iRule.IsMasterRule, and writes only Enabled, Visible and Text
' properties. AreThereAnyScaryFilters runs five checks in a fixed order and reports the first hit
' through a shared ByRef details string.
#Region " Imports "

Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinTabControl

Imports FileSureInterface
Imports FileSureCommon
Imports Utility
Imports SoxCommon
Imports TracerX
Imports Infragistics.Win.UltraWinMaskedEdit

#End Region

Partial Public Class DefineRuleDlg
    Inherits System.Windows.Forms.Form

#Region "Dim's"

#End Region

#Region "Controls"

#End Region

    ''' <summary>
    ''' Maps the rule's operations bitmask onto the nine operation checkboxes, one flag per box.
    ''' </summary>
    Private Sub SetCheckBoxes(ByVal operation As Integer)

        Using Log.InfoCall()

            ' Each box is checked when its flag's bit is set in the mask; for example, a mask
            ' holding only the Read and Write bits checks cbRead and cbWrite and clears the other
            ' seven.
            cbRead.Checked = (operation And FileSureOps.Read) > 0
            cbWrite.Checked = (operation And FileSureOps.Write) > 0
            cbRename.Checked = (operation And FileSureOps.Rename) > 0
            cbDelete.Checked = (operation And FileSureOps.Delete) > 0
            cbSetSecurity.Checked = (operation And FileSureOps.SetSecurity) > 0

            cbOpenRead.Checked = (operation And FileSureOps.OpenRead) > 0
            cbOpenWrite.Checked = (operation And FileSureOps.OpenWrite) > 0
            cbOpenDelete.Checked = (operation And FileSureOps.OpenDelete) > 0

            cbCreate.Checked = (operation And FileSureOps.Create) > 0

        End Using

    End Sub

    Private Sub DefineRule_Load(ByVal sender As System.Object, ByVal e As EventArgs) Handles MyBase.Load

        Using Log.InfoCall()

            Dim operation As Integer
            Dim filterName As String
            Dim Index As Integer
            Dim count As Integer

            Dim include As Boolean
            Dim currentRuleName As String
            Dim usernameFilter As ViewFilter
            Dim groupnameFilter As ViewFilter
            Dim filenameFilter As ViewFilter
            Dim programNameFilter As ViewFilter
            Dim machineNameFilter As ViewFilter
            Dim urlFilter As ViewFilter
            Dim i As Integer
            Dim timeCells() As Byte
            Dim location As Integer
            Dim timeU As List(Of Byte)
            Dim signatureName As String
            Dim SignFilter As ViewFilterWithName
            Dim SizeFilter As FileSizeFilter
            Dim Size As Long
            Dim shift As Integer

            'Read from the rule and fill the controls
            currentRuleName = iRule.RuleName
            RuleName.Text = currentRuleName

            'Fill the current selections 
            operation = iRule.Operations
            SetCheckBoxes(operation)

            ' Each filter list loads the same way: ask for the count, then fetch by index. A count
            ' of zero gives the range 0 To -1, so the loop body never runs. The include value left
            ' after each Get call is what the new ViewFilter records.
            count = iRule.GetUsernameFilterCount
            For Index = 0 To count - 1
                filterName = iRule.GetUsernameFilter(Index, include)
                usernameFilter = New ViewFilter(filterName, include)
                UsernameFilterViewList.Add(usernameFilter)
            Next

            count = iRule.GetGroupnameFilterCount
            For Index = 0 To count - 1
                filterName = iRule.GetGroupnameFilter(Index, include)
                groupnameFilter = New ViewFilter(filterName, include)
                GroupNameFilterViewList.Add(groupnameFilter)
            Next

            count = iRule.GetFilenameFilterCount
            For Index = 0 To count - 1
                filterName = iRule.GetFilenameFilter(Index, include)
                filenameFilter = New ViewFilter(filterName, include)
                FilenameFilterViewList.Add(filenameFilter)
            Next

            count = iRule.GetProgramNameFilterCount
            For Index = 0 To count - 1
                filterName = iRule.GetProgramNameFilter(Index, include)
                programNameFilter = New ViewFilter(filterName, include)
                ProgramNameFilterViewList.Add(programNameFilter)
            Next

            count = iRule.GetMachineNameFilterCount
            For Index = 0 To count - 1
                filterName = iRule.GetMachineNameFilter(Index, include)
                machineNameFilter = New ViewFilter(filterName, include)
                MachineNameFilterViewList.Add(machineNameFilter)
            Next

            count = iRule.GetUrlFilterCount
            For Index = 0 To count - 1
                filterName = iRule.GetUrlFilter(Index, include)
                urlFilter = New ViewFilter(filterName, include)
                UrlFilterViewList.Add(urlFilter)
            Next

            ' eventType and driveType are kept in fields. eventType is later used directly as
            ' comboEventType.SelectedIndex, so it must be a valid index into that combo.
            eventType = iRule.GenerateEventType
            driveType = iRule.DriveType
            Comment.Text = iRule.Comment

            bAuditStormFilter = iRule.IsFilteringAuditStorms
            bAppliesToFiles = iRule.IsApplyingToFiles
            bAppliesToFolders = iRule.IsApplyingToFolders
            ' The buttons that list matching users or group members are usable only when group
            ' membership data has been loaded into the shared context.
            bnShowMatchingUsers.Enabled = Not (gFileSureContext.m_dGroupMembership Is Nothing)
            bnShowMatchingGroupMembers.Enabled = Not (gFileSureContext.m_dGroupMembership Is Nothing)

            ' Hidden by default; only the Audit branch below makes it visible again.
            cbOnlyDenies.Visible = False


            'Enable or Disable the Audit and Include Responses depending whether it is
            'audit rule, deny rule, protect rule
            If m_responseType = MsgResponseType.Audit Then
                ' The three response-type blocks compare one value for equality, so at most one of
                ' them runs. Any other response type leaves the title, the OperationsBox text and
                ' the encryption box as they were.
                Me.Text = FileSureConfiguration.ProductName & " - Auditing Rule"
                OperationsBox.Text = OperationsBox.Text & "Audit"
                cbUseEncryption.Checked = False
                cbUseEncryption.Enabled = False
                cbOnlyDenies.Visible = True
            End If

            If m_responseType = MsgResponseType.Include Then
                Me.Text = FileSureConfiguration.DefendProductName & " Rule"
                OperationsBox.Text = OperationsBox.Text & "Deny"
                cbEnableAuditStormThrottle.Checked = False
                cbEnableAuditStormThrottle.Enabled = False
                cbUseEncryption.Checked = iRule.EncryptionEnabled
                cbUseEncryption.Enabled = True
            End If

            ' Protect rules lock the whole operations group instead of relabelling it. Encryption
            ' follows the rule's setting, as it does for Include.
            If m_responseType = MsgResponseType.Protect Then
                Me.Text = FileSureConfiguration.DefendProductName & " Rule"
                OperationsBox.Enabled = False
                cbEnableAuditStormThrottle.Checked = False
                cbEnableAuditStormThrottle.Enabled = False
                cbUseEncryption.Checked = iRule.EncryptionEnabled
                cbUseEncryption.Enabled = True
            End If

            comboEventType.SelectedIndex = eventType

            ' The And result is an Integer, and any nonzero value converts to True when assigned
            ' to Checked. For example, a driveType with the Fixed and Remote bits set checks only
            ' cbFixed and cbRemote.
            cbRemovable.Checked = driveType And FolderTypeEnum.Removable
            cbFixed.Checked = driveType And FolderTypeEnum.Fixed
            cbDVDDrives.Checked = driveType And FolderTypeEnum.CDROM
            cbRemote.Checked = driveType And FolderTypeEnum.Remote
            cbDriveLess.Checked = driveType And FolderTypeEnum.DriveLess

            cbEnableAuditStormThrottle.Checked = bAuditStormFilter
            cbAppliesToFiles.Checked = bAppliesToFiles
            cbAppliesToFolders.Checked = bAppliesToFolders

            ' The rule location is a bitmask with separate Servers and Endpoints bits, so both
            ' boxes can be checked at once.
            location = iRule.RuleLocation
            cbServers.Checked = (location And RuleLocation.Servers) > 0
            cbEndpoints.Checked = (location And RuleLocation.Endpoints) > 0

            cbAllowNonTypeRenames.Checked = iRule.AllowNonTypeRenames

            cbOnlyDenies.Checked = iRule.OnlyRecordDenies

            'copy the timeSlot bits for the rule
            timeU = iRule.GetTimeCells()

            ' ReDim with upper bound 42 gives 43 elements. The loop copies indices 0 to 41, so
            ' index 42 keeps its default 0. timeU must hold at least 42 items, or Item throws.
            ReDim timeCells(42)

            For i = 0 To 41
                timeCells(i) = timeU.Item(i)
            Next

            tmSlotFilters.CellsAsBytes = timeCells

            'fill the list with signature filter 
            count = iRule.GetSignatureFilterCount
            For Index = 0 To count - 1
                ' Reset before every call, so each ViewFilterWithName is built from a freshly
                ' supplied signature name.
                signatureName = ""
                filterName = iRule.GetSignatureFilter(Index, signatureName, include)
                SignFilter = New ViewFilterWithName(filterName, signatureName, include)
                lbSignatureFilters.Items.Add(SignFilter)
            Next

            'Fill the list with size filters
            count = iRule.GetSizeFilterCount
            For Index = 0 To count - 1
                ' The return value is the shift. Size and include are read back after the call and
                ' passed, with the shift, into FileSizeFilter.
                shift = iRule.GetSizeFilter(Index, Size, include)
                SizeFilter = New FileSizeFilter(Size, shift, include)
                lbSizeFilters.Items.Add(SizeFilter)
            Next

            'Handle the bulk change options
            umeAlertID.Text = iRule.AlertID
            cbThresholdActive.Checked = iRule.ThresholdActive
            uneThresholdLimit.Value = iRule.ThresholdLimit
            uneThresholdAge.Value = iRule.ThresholdAge

            cbBreakSafeSave.Checked = iRule.FullRenameCheck

            'check for only digital signed and only not digital signed checkboxes
            cbOnlyDigitalSignature.Checked = iRule.DigitalSignatureCheck = 2 Or iRule.DigitalSignatureCheck = 3
            cbOnlyNotDigitalSignature.Checked = iRule.DigitalSignatureCheck = 1 Or iRule.DigitalSignatureCheck = 3

            'check for domain only check box
            cbDomainOnly.Checked = iRule.ConnectivityCheck = 1

            bRuleLogging = iRule.MatchLogging

            ' This call must come before the test on m_emailAlert, because the e-mail boxes are
            ' filled from whatever that field holds afterwards.
            CheckForActiveEmailAlert()
            If Not m_emailAlert Is Nothing Then
                cbSendEmail.Checked = True
                tbSendTo.Text = m_emailAlert.m_emailAddresses
            Else
                cbSendEmail.Checked = False
                tbSendTo.Text = ""
            End If

            ' Runs last so that enabling and validation see every value loaded above.
            HandleGrayItem()

        End Using

    End Sub

    ''' <summary>
    ''' Recomputes which controls are usable and whether the form's current state may be accepted
    ''' with OK, setting lblWarning to explain any rejection.
    ''' </summary>
    Private Sub HandleGrayItem()

        Using Log.InfoCall

            Dim dirty, fileGiven As Boolean

            ' The group list is enabled when it has items; this line never disables a list that
            ' was already enabled.
            fileGiven = GroupNameFilterViewList.Items.Count > 0
            GroupNameFilterViewList.Enabled = fileGiven Or GroupNameFilterViewList.Enabled

            bnEditUserName.Enabled = UsernameFilterViewList.SelectedIndex <> -1
            bnEditGroup.Enabled = GroupNameFilterViewList.SelectedIndex <> -1
            bnEditFilename.Enabled = FilenameFilterViewList.SelectedIndex <> -1
            bnEditSignature.Enabled = lbSignatureFilters.SelectedIndex <> -1

            bnDeleteUsername.Enabled = UsernameFilterViewList.SelectedIndex <> -1
            bnDeleteGroup.Enabled = GroupNameFilterViewList.SelectedIndex <> -1
            bnRemoveFilename.Enabled = FilenameFilterViewList.SelectedIndex <> -1
            bnRemoveSignature.Enabled = lbSignatureFilters.SelectedIndex <> -1

            ' cbCreate is not part of this test, so "Deselect All" appears once the other eight
            ' operation boxes are all checked.
            If cbSetSecurity.Checked And cbOpenDelete.Checked And cbOpenWrite.Checked And cbOpenRead.Checked And _
                cbDelete.Checked And cbRename.Checked And cbWrite.Checked And cbRead.Checked Then
                bnSelectAll.Text = "Deselect All"
            Else
                bnSelectAll.Text = "Select All"
            End If

            ContentOperationsGroupBox.Visible = m_responseType = MsgResponseType.Audit

            ' Rename options apply only to non-audit rules whose rename operation is checked.
            cbAllowNonTypeRenames.Enabled = Not (m_responseType = MsgResponseType.Audit) _
                                             And cbRename.Checked
            cbBreakSafeSave.Enabled = Not (m_responseType = MsgResponseType.Audit) _
                                             And cbRename.Checked

            cbRename.Enabled = True
            ' Delete, Read and Write can be toggled only for audit rules; Rename is always
            ' editable.
            cbDelete.Enabled = m_responseType = MsgResponseType.Audit
            cbRead.Enabled = m_responseType = MsgResponseType.Audit
            cbWrite.Enabled = m_responseType = MsgResponseType.Audit

            upbRenameInfo.Visible = Not m_responseType = MsgResponseType.Audit

            bnEditUserName.Enabled = UsernameFilterViewList.SelectedItems.Count = 1
            bnEditGroup.Enabled = GroupNameFilterViewList.SelectedItems.Count = 1
            bnEditFilename.Enabled = FilenameFilterViewList.SelectedItems.Count = 1

            ' Here True means the form is acceptable. Each failed check sets it False and
            ' overwrites lblWarning.Text, so when several checks fail, the last failing one's
            ' message is shown; for example, a blank e-mail address hides a missing drive-type
            ' message.
            dirty = True

            If Not (cbAppliesToFiles.Checked Or cbAppliesToFolders.Checked) Then
                dirty = False
                lblWarning.Text = "Select either 'Files' or 'Folders' in the 'Rules Applies to' section."
            End If

            If Not (cbServers.Checked Or cbEndpoints.Checked) Then
                dirty = False
                lblWarning.Text = "Select either 'Servers' or 'Workstations' in the 'Rules Applies to' section."
            End If

            If Not (cbDVDDrives.Checked Or cbFixed.Checked Or cbRemote.Checked Or _
                    cbRemovable.Checked Or cbDriveLess.Checked) Then

                dirty = False
                lblWarning.Text = "Select a drive type in the 'Rules Applies to' section."

            End If

            If cbSendEmail.Checked And String.IsNullOrEmpty(tbSendTo.Text.Trim()) Then
                dirty = False
                lblWarning.Text = "The 'Send to' e-mail address is blank."
            End If

            ' A master rule always has OK disabled and no warning, whatever the checks above
            ' found.
            If iRule.IsMasterRule Then
                dirty = False
                lblWarning.Visible = False
            Else
                lblWarning.Visible = Not dirty
            End If

            bnOK.Enabled = dirty

            ' The threshold and e-mail group boxes follow their enabling checkboxes.
            ugbBulkOperations.Enabled = cbThresholdActive.Checked

            ugbEmail.Enabled = cbSendEmail.Checked

        End Using

    End Sub

#Region "Scary Filters"

    ''' <summary>
    ''' Flags only audit rules that cover fixed drives and files and have an include filename filter
    ''' whose specification is exactly "*".
    ''' </summary>
    Private Function AnyAuditEveryThingFilters(ByRef details As String) As Boolean

        Using Log.InfoCall

            If m_responseType = MsgResponseType.Audit Then

                ' Are we Auditing every file, not recommended
                If cbFixed.Checked AndAlso cbAppliesToFiles.Checked Then
                    For Each view As ViewFilter In FilenameFilterViewList.viewFilters
                        If view.isInclude And view.specification = "*" Then
                            details = "It is not recommended to record all the files on a fixed drive."
                            Return True
                        End If
                    Next
                End If

            End If

            Return False

        End Using

    End Function

    ''' <summary>
    ''' Flags non-audit rules with no include filename filter. An empty list also counts, because
    ''' onlyExcludes stays True when the loop never runs.
    ''' </summary>
    Private Function CheckForOnlyExcludeFileFilters(ByRef details As String) As Boolean

        Using Log.InfoCall

            If m_responseType = MsgResponseType.Audit Then Return False

            Dim vFilterList As ViewFilter
            Dim onlyExcludes As Boolean

            onlyExcludes = True

            For Each vFilterList In FilenameFilterViewList.viewFilters
                If vFilterList.isInclude Then
                    onlyExcludes = False
                End If
            Next

            If onlyExcludes Then
                details = "This rule will block access to all files except those listed."
                Return True
            End If

            Return False

        End Using

    End Function

    ''' <summary>
    ''' Flags non-audit server rules. Either signature-only box counts as an include. Otherwise
    ''' filters are scanned in list order, with "REMOTE ACCESS" matched case-insensitively after
    ''' ToUpper. An exclude "REMOTE ACCESS" returns False at once, even after earlier includes; for
    ''' example, [include notepad.exe, exclude remote access] returns False.
    ''' </summary>
    Private Function CheckForProgramFilterOnServer(ByRef details As String) As Boolean

        Using Log.InfoCall

            If m_responseType = MsgResponseType.Audit Then Return False

            If cbServers.Checked Then
                Dim vFilterList As ViewFilter
                Dim includes As Boolean
                Dim spec As String

                includes = False
                If cbOnlyDigitalSignature.Checked Or cbOnlyNotDigitalSignature.Checked Then
                    includes = True
                Else
                    For Each vFilterList In ProgramNameFilterViewList.viewFilters
                        spec = vFilterList.specification.ToUpper

                        If vFilterList.isInclude And spec = "REMOTE ACCESS" Then
                            details = "This rule will block access to all listed files from remote access."
                            Return True
                        ElseIf Not vFilterList.isInclude And spec = "REMOTE ACCESS" Then
                            Return False
                        ElseIf vFilterList.isInclude Then
                            includes = True
                        End If
                    Next
                End If
                If includes Then
                    details = "This rule will block access to all listed files from remote access."
                    Return True
                End If
            End If


            Return False

        End Using

    End Function

    ''' <summary>
    ''' Skipped for audit rules and when the service ignores SYSTEM. Otherwise it reports the first
    ''' include username filter that matches a special account not already matched by an exclude
    ''' filter.
    ''' </summary>
    Private Function CheckForLocalSystemUser(ByRef details As String) As Boolean

        Using Log.InfoCall

            If m_responseType = MsgResponseType.Audit Then Return False

            If m_iService.IgnoreSystem Then Return False

            ' LOCAL SERVICE and SYSTEM are special user we must never deny.
            Dim specialusers As New List(Of String)
            specialusers.Add("NT AUTHORITY\LOCAL SERVICE")
            specialusers.Add("NT AUTHORITY\SYSTEM")

            ' Remove the ones they excluded.
            Dim excludedspecialusers As New List(Of String)
            ' Matches are collected into a separate list and removed afterwards, because removing
            ' from specialusers while a For Each is enumerating it would throw
            ' InvalidOperationException. If two exclude filters match the same name, the second
            ' Remove finds nothing and simply returns False.
            For Each uf As ViewFilter In UsernameFilterViewList.viewFilters
                If Not uf.isInclude Then
                    For Each su As String In specialusers
                        If PassesFilter(su, uf.specification, False) Then
                            excludedspecialusers.Add(su)
                        End If
                    Next
                End If
            Next
            For Each esu As String In excludedspecialusers
                specialusers.Remove(esu)
            Next

            ' Is there a user filter that would get important users
            For Each uf As ViewFilter In UsernameFilterViewList.viewFilters
                If uf.isInclude Then
                    For Each su As String In specialusers
                        If PassesFilter(su, uf.specification, False) Then
                            ' The message names the matching filter and account, followed by a
                            ' blank line (two vbLf characters) and the crash warning.
                            details = String.Format("User filter : ""{0}"" would block the user: ""{1}""", _
                                                    uf.specification, su) & vbLf & vbLf & _
                                      "Using this filter COULD crash Windows."
                            Return True
                        End If
                    Next
                End If
            Next

            Return False

        End Using

    End Function

    ''' <summary>
    ''' Returns True only when at least one size filter exists and remote drives are selected.
    ''' </summary>
    Private Function CheckForSizeFilterOnWorkstations(ByRef details As String) As Boolean

        Using Log.InfoCall()

            If lbSizeFilters.Items.Count = 0 Then Return False

            If cbRemote.Checked Then
                details = "File size filters won't work with network drives"
                Return True
            End If

            Return False

        End Using

    End Function

    ''' <summary>
    ''' Checks run in this order and the first True wins, so details holds only that check's
    ''' message. Each check assigns details only when it returns True, so on False the caller's
    ''' string is left unchanged.
    ''' </summary>
    Private Function AreThereAnyScaryFilters(ByRef details As String) As Boolean

        Using Log.InfoCall()

            If AnyAuditEveryThingFilters(details) Then Return True
            If CheckForOnlyExcludeFileFilters(details) Then Return True
            If CheckForProgramFilterOnServer(details) Then Return True
            If CheckForLocalSystemUser(details) Then Return True
            If CheckForSizeFilterOnWorkstations(details) Then Return True

            Return False

        End Using

    End Function

#End Region

End Class
