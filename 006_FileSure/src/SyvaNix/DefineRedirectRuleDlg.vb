' A dialog that edits one redirect rule in place through the IFileSureRule it is given. The
' constructor sets up the four filter lists and their prompts and tooltips, and Load copies the
' rule's filters, drive types, locations, time cells, alert ID and redirect folder into the
' controls. HandleGrayItem runs after Load and after each selection or text change, and it decides
' which edit, delete and OK buttons are enabled. On OK the form is validated again and every field
' is written back to the rule between LockRule and UnlockRule. Cancelling writes nothing, because
' the rule is only touched in the OK handler.
Imports FileSure
Imports FileSureInterface
Imports SoxCommon
Imports SoxCommon.GlobalFuncs

Namespace Global.FileSure
Public Class DefineRedirectRuleDlg

    ''' <summary>
    ''' The rule being edited. Load reads from it, and only IDOK_Click writes to it.
    ''' </summary>
    Private iRule As IFileSureRule
    Private EnableGroupRules As Boolean
    ''' <summary>
    ''' A bit mask of FolderTypeEnum flags. Load reads it from the rule to set the drive checkboxes,
    ''' and IDOK_Click rebuilds it from the checkboxes.
    ''' </summary>
    Private driveType As Integer
    ''' <summary>
    ''' Holds the event type as the combo box index. Load and IDOK_Click both assume that the combo
    ''' item order matches the rule's GenerateEventType values.
    ''' </summary>
    Private eventType As Short
    Private sBody As String

    ''' <summary>
    ''' showGroupRule decides whether the group filter list and its add, edit and delete buttons
    ''' start enabled. Each init call passes the list's column titles and a key string.
    ''' </summary>
    Public Sub New(ByVal aRule As IFileSureRule, ByVal showGroupRule As Boolean)
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        iRule = aRule
        EnableGroupRules = showGroupRule
        bnDeleteGroup.Enabled = EnableGroupRules
        bnEditGroup.Enabled = EnableGroupRules
        bnAddGroup.Enabled = EnableGroupRules
        GroupNameFilterViewList.Enabled = EnableGroupRules
        UsernameFilterViewList.init("User", "Filter", "UsernameFilters")
        GroupNameFilterViewList.init("Group", "Filter", "GroupNameFilters")
        FilenameFilterViewList.init("File", "Filter", "FilenameFilters")
        ProgramNameFilterViewList.init("Program", "Filter", "ProgramFilters")


        UsernameFilterViewList.editPrompt = "Please enter user name filter:"
        ' The wildcard text built here is shared by the user and group lists. It is then rebuilt
        ' with file and program examples, so the assignments must keep this order.
        Dim s As String = "Filters are formatted as DOS-styled wildcards (? and *).  " & vbLf
        s &= "A filter of hou* will return match houdoej and houroer, etc. " & vbLf & vbLf
        s &= "Left click for a more detailed explanation."
        UsernameFilterViewList.toolTip = s
        UsernameFilterViewList.ttImage = My.Resources.usergroupWildcards
        GroupNameFilterViewList.editPrompt = "Please enter group name filter:"
        GroupNameFilterViewList.toolTip = s
        GroupNameFilterViewList.ttImage = My.Resources.usergroupWildcards
        s = "Filters are formatted as DOS-styled wildcards (? and *).  " & vbLf
        s &= "A filter of gl*.xls will return match gl2003.xls and gl2004.xls, etc. " & vbLf & vbLf
        s &= "Left click for a more detailed explanation."
        FilenameFilterViewList.editPrompt = "Please enter file or folder name filter:"
        FilenameFilterViewList.toolTip = s
        FilenameFilterViewList.ttImage = My.Resources.FilenameWildcards

        s = "Filters are formatted as DOS-styled wildcards (? and *).  " & vbLf
        s &= "A filter of *\Excel.exe will return match Excel.exe on any path. " & vbLf & vbLf
        s &= "Left click for a more detailed explanation."
        ProgramNameFilterViewList.editPrompt = "Please enter program name filter:"
        ProgramNameFilterViewList.toolTip = s
        ProgramNameFilterViewList.ttImage = My.Resources.FilenameWildcards


    End Sub

    Private Sub DefineRule_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Fills the controls from the rule and ends with HandleGrayItem so that buttons and OK
        ' reflect the loaded state.
        Dim sRuleName As String = iRule.RuleName
        RuleName.Text = sRuleName
        Dim nFilters As Integer = iRule.GetUsernameFilterCount
        Dim iFilter As Integer
        Dim sFilter As String
        Dim bInclude As Boolean
        Dim vf As ViewFilter
        ' The filters are read by index from 0 to count minus 1. bInclude is passed to each Get
        ' call, and the value it holds afterwards becomes the include flag of the ViewFilter. A
        ' count of zero leaves the list empty.
        For iFilter = 0 To nFilters - 1
            sFilter = iRule.GetUsernameFilter(iFilter, bInclude)
            vf = New ViewFilter(sFilter, bInclude)
            UsernameFilterViewList.Add(vf)
        Next

        nFilters = iRule.GetGroupnameFilterCount
        For iFilter = 0 To nFilters - 1
            sFilter = iRule.GetGroupnameFilter(iFilter, bInclude)
            vf = New ViewFilter(sFilter, bInclude)
            GroupNameFilterViewList.Add(vf)
        Next

        nFilters = iRule.GetFilenameFilterCount
        For iFilter = 0 To nFilters - 1
            sFilter = iRule.GetFilenameFilter(iFilter, bInclude)
            vf = New ViewFilter(sFilter, bInclude)
            FilenameFilterViewList.Add(vf)
        Next

        nFilters = iRule.GetProgramNameFilterCount
        For iFilter = 0 To nFilters - 1
            sFilter = iRule.GetProgramNameFilter(iFilter, bInclude)
            vf = New ViewFilter(sFilter, bInclude)
            ProgramNameFilterViewList.Add(vf)
        Next

        eventType = CShort(iRule.GenerateEventType)
        Comment.Text = iRule.Comment

        ' The show-matching buttons work only when group membership lookup is on in the global
        ' context.
        bnShowMatchingUsers.Enabled = (gFileSureContext.m_bGroupMembership)
        bnShowMatchingGroupMembers.Enabled = (gFileSureContext.m_bGroupMembership)

        ' The stored event type is used directly as the combo index, so a value of 2 selects the
        ' third item.
        comboEventType.SelectedIndex = eventType

        driveType = iRule.DriveType

        ' Each checkbox tests one flag of the mask. For example, a mask of Removable Or Remote
        ' checks only cbRemovable and cbRemote.
        cbRemovable.Checked = ((driveType And FolderTypeEnum.Removable) <> 0)
        cbFixed.Checked = ((driveType And FolderTypeEnum.Fixed) <> 0)
        cbDVDDrives.Checked = ((driveType And FolderTypeEnum.CDROM) <> 0)
        cbRemote.Checked = ((driveType And FolderTypeEnum.Remote) <> 0)

        ' RuleLocation is a two-bit mask: bit 1 means servers and bit 2 means endpoints. For
        ' example, a value of 3 checks both boxes.
        Dim iRuleLocation As Integer = CInt(iRule.RuleLocation)
        cbServers.Checked = (iRuleLocation And 1) > 0
        cbEndpoints.Checked = (iRuleLocation And 2) > 0

        tbRedirectTo.Text = iRule.RedirectTo

        ' Copies the first 42 time cells into a byte array for the time-slot control. The rule
        ' must return at least 42 cells, or Item throws.
        Dim lTime As List(Of Byte) = iRule.GetTimeCells
        Dim aTime(42) As Byte
        Dim i As Integer
        For i = 0 To 41
            aTime(i) = lTime.Item(i)
        Next
        tmSlotFilters.CellsAsBytes = aTime

        umeAlertID.Text = CStr(iRule.AlertID)

        HandleGrayItem()
    End Sub

    ''' <summary>
    ''' Edit buttons are assigned twice. The SelectedItems.Count = 1 assignments come last and win,
    ''' so edit is enabled only for a single selection, while delete is enabled for any selection.
    ''' The program-name buttons are not changed here.
    ''' </summary>
    Private Sub HandleGrayItem()
        bnEditUserName.Enabled = UsernameFilterViewList.SelectedIndex <> -1
        bnEditGroup.Enabled = GroupNameFilterViewList.SelectedIndex <> -1
        bnEditFilename.Enabled = FilenameFilterViewList.SelectedIndex <> -1
        bnDeleteUsername.Enabled = UsernameFilterViewList.SelectedIndex <> -1
        bnDeleteGroup.Enabled = GroupNameFilterViewList.SelectedIndex <> -1
        bnRemoveFilename.Enabled = FilenameFilterViewList.SelectedIndex <> -1
        bnEditUserName.Enabled = UsernameFilterViewList.SelectedItems.Count = 1
        bnEditGroup.Enabled = GroupNameFilterViewList.SelectedItems.Count = 1
        bnEditFilename.Enabled = FilenameFilterViewList.SelectedItems.Count = 1

        ' OK stays disabled until there is a rule name, a user or group filter, a file filter and a
        ' non-blank redirect folder. This runs on Load, on list selection changes and on rule name
        ' and redirect text changes.
        Dim gOKEnabled As Boolean = True
        If RuleName.Text.Trim.Length = 0 Then gOKEnabled = False
        ' If either the user list or the group list has an entry, that is enough. Only both being
        ' empty blocks OK.
        If UsernameFilterViewList.Items.Count = 0 And GroupNameFilterViewList.Items.Count = 0 Then gOKEnabled = False
        If FilenameFilterViewList.Items.Count = 0 Then gOKEnabled = False
        If tbRedirectTo.Text.Trim.Length = 0 Then gOKEnabled = False
        bnOK.Enabled = gOKEnabled
    End Sub

    Private Sub IDOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnOK.Click

        ' These checks repeat HandleGrayItem's rules against viewFilters. Setting DialogResult to
        ' None keeps the modal dialog open so the user can correct the field that gets focus. The
        ' redirect folder is not checked again here.
        If 0 = RuleName.Text.Trim.Length Then
            MessageBox.Show("Blank Rule names are not allowed.  Please try again.", Me.ProductName)
            RuleName.Focus()
            Me.DialogResult = Windows.Forms.DialogResult.None
            Return
        End If


        ' Here a group filter alone satisfies the rule, as it does in HandleGrayItem before OK is
        ' enabled.
        If UsernameFilterViewList.viewFilters.Count = 0 And GroupNameFilterViewList.viewFilters.Count = 0 Then
            MessageBox.Show("A rule must have at least one user name or group name filter. Please try again.", Me.ProductName)
            UsernameFilterViewList.Focus()
            Me.DialogResult = Windows.Forms.DialogResult.None
            Return
        End If
        If FilenameFilterViewList.viewFilters.Count = 0 Then
            MessageBox.Show("A rule must have at least one file name filter. Please try again.", Me.ProductName)
            FilenameFilterViewList.Focus()
            Me.DialogResult = Windows.Forms.DialogResult.None
            Return
        End If

        ' Rebuilds the drive mask from zero so that unchecked boxes clear their flags. For
        ' example, Fixed and Remote checked gives Fixed Or Remote.
        driveType = 0
        If cbRemovable.Checked Then driveType = driveType Or FolderTypeEnum.Removable
        If cbFixed.Checked Then driveType = driveType Or FolderTypeEnum.Fixed
        If cbDVDDrives.Checked Then driveType = driveType Or FolderTypeEnum.CDROM
        If cbRemote.Checked Then driveType = driveType Or FolderTypeEnum.Remote

        eventType = CShort(comboEventType.SelectedIndex)

        ' Uses the same encoding as Load: servers gives 1 and endpoints gives 2, so both checked
        ' gives 3.
        Dim nServerLocations As Integer = 0
        If cbServers.Checked Then nServerLocations = nServerLocations Or 1
        If cbEndpoints.Checked Then nServerLocations = nServerLocations Or 2

        Dim aFilter As ViewFilter

        ' All rule writes happen between LockRule and UnlockRule. For each filter kind the Empty
        ' call comes before the Add calls, so the rule's list is replaced by the dialog's list
        ' rather than added to.
        iRule.LockRule()
        iRule.RuleName = RuleName.Text.Trim

        iRule.EmptyUserFilters()
        For Each aFilter In UsernameFilterViewList.viewFilters
            iRule.AddUserFilter(aFilter.specification, aFilter.isInclude)
        Next


        iRule.EmptyGroupFilters()
        For Each aFilter In GroupNameFilterViewList.viewFilters
            iRule.AddGroupFilter(aFilter.specification, aFilter.isInclude)
        Next

        iRule.EmptyFilenameFilters()
        For Each aFilter In FilenameFilterViewList.viewFilters
            iRule.AddFileNameFilter(aFilter.specification, aFilter.isInclude)
        Next

        iRule.EmptyProgramNameFilters()
        For Each aFilter In ProgramNameFilterViewList.viewFilters
            iRule.AddProgramNameFilter(aFilter.specification, aFilter.isInclude)
        Next

        ' Besides the edited fields, this dialog always stores a redirect response, Operations of
        ' 7, no audit-storm filtering, and a rule that applies to files and not to folders.
        iRule.GenerateEventType = eventType
        iRule.Comment = Comment.Text
        ' The redirect folder and the rule name are stored trimmed, the same way HandleGrayItem
        ' tests them for blanks.
        iRule.RedirectTo = tbRedirectTo.Text.Trim
        iRule.ResponseType = IFSRESPONSEREDIRECT
        iRule.Operations = 7
        iRule.DriveType = driveType
        iRule.IsFilteringAuditStorms = False
        iRule.IsApplyingToFiles = True
        iRule.IsApplyingToFolders = False
        iRule.RuleLocation = CULng(nServerLocations)

        ' The loop needs at least 42 bytes from CellsAsBytes.
        Dim aTime As Byte() = tmSlotFilters.CellsAsBytes
        ' Copies exactly 42 cells back into a list, which mirrors the 42 read in Load.
        Dim lTime As List(Of Byte) = New List(Of Byte)
        Dim i As Integer
        For i = 0 To 41
            lTime.Add(aTime(i))
        Next
        iRule.SetTimeCells(lTime)
        ' An empty alert ID field gives DBNull and is stored as 0. Any other value goes through
        ' Convert.ToUInt64, which throws for negative or non-numeric input.
        If umeAlertID.Value Is DBNull.Value Then
            iRule.AlertID = 0
        Else
            iRule.AlertID = Convert.ToUInt64(umeAlertID.Value)
        End If


        iRule.UnlockRule()
        ' Sets OK explicitly before closing, so the caller can tell this path from a cancel.
        DialogResult = System.Windows.Forms.DialogResult.OK

        Me.Close()
    End Sub

    ''' <summary>
    ''' The FilterCreate, FilterEdit and FilterRemove helpers are the single place each action goes
    ''' through. Buttons, keys and double-clicks all call them. RemoveSelected is called with True
    ''' in every list.
    ''' </summary>
    Private Sub FilterCreate_UserName()
        UsernameFilterViewList.AddViewFilter()
    End Sub

    Private Sub FilterEdit_UserName()
        UsernameFilterViewList.EditSelected()
    End Sub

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

    Private Sub FilterCreate_Filename()
        ' Adds a filename filter through the list's own prompt.
        FilenameFilterViewList.AddViewFilter()

        Dim iPathDelim As Integer
        Dim sTestText As String
        For Each sListItem As String In FilenameFilterViewList.Items
            sTestText = sListItem
            Do
                iPathDelim = sTestText.IndexOfAny(".\".ToCharArray)
                If iPathDelim > -1 Then
                    sTestText = sTestText.Remove(iPathDelim, 1)
                End If
            Loop Until sTestText.IndexOfAny(".\".ToCharArray) <= -1
        Next
    End Sub

    Private Sub FilterEdit_Filename()
        FilenameFilterViewList.EditSelected()
    End Sub

    Private Sub FilterRemove_Filename()
        FilenameFilterViewList.RemoveSelected(True)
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


    ''' <summary>
    ''' Delete removes the selected filters, Insert adds one, and Enter edits only when Alt is the
    ''' sole modifier held. Alt+Shift+Enter does nothing because ModifierKeys must equal Keys.Alt
    ''' exactly.
    ''' </summary>
    Private Sub UsernameFilterViewList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles UsernameFilterViewList.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Delete Then
            FilterRemove_UserName()
        ElseIf e.KeyCode = Windows.Forms.Keys.Insert Then
            FilterCreate_UserName()
        ElseIf e.KeyCode = Windows.Forms.Keys.Enter Then
            If Windows.Forms.Control.ModifierKeys = Keys.Alt Then
                FilterEdit_UserName()
            End If
        End If
    End Sub

    Private Sub FilenameFilterList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles FilenameFilterViewList.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Delete Then
            FilterRemove_Filename()
        ElseIf e.KeyCode = Windows.Forms.Keys.Insert Then
            FilterCreate_Filename()
        ElseIf e.KeyCode = Windows.Forms.Keys.Enter Then
            If Windows.Forms.Control.ModifierKeys = Keys.Alt Then
                FilterEdit_Filename()
            End If
        End If
    End Sub


    Private Sub GroupNameFilterViewList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GroupNameFilterViewList.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Delete Then
            FilterRemove_Groupname()
        ElseIf e.KeyCode = Windows.Forms.Keys.Insert Then
            FilterCreate_Groupname()
        ElseIf e.KeyCode = Windows.Forms.Keys.Enter Then
            If Windows.Forms.Control.ModifierKeys = Keys.Alt Then
                FilterEdit_Groupname()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Passes the user filters to ShowMatching in list order. If none of them includes anything, an
    ''' include of "*" is added so that the excludes are applied to all users. For example, a single
    ''' exclude of adm* becomes exclude adm* plus include *.
    ''' </summary>
    Private Sub ShowMatchingUsers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnShowMatchingUsers.Click
        Dim sm As ShowMatching = New ShowMatching

        Dim noIncludeFilters As Boolean = True
        Dim aFilter As GlobalFuncs.ViewFilter
        For Each aFilter In UsernameFilterViewList.viewFilters
            sm.AddFilter(aFilter.specification, aFilter.isInclude)
            If (aFilter.isInclude) Then noIncludeFilters = False
        Next

        ' Runs after the loop, so the catch-all include is added only when every filter is an
        ' exclude or the list is empty.
        If noIncludeFilters Then sm.AddFilter("*", True)
        sm.bCheckUsers = True
        sm.ShowDialog()
    End Sub

    Private Sub UsernameFilterViewList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles UsernameFilterViewList.DoubleClick
        FilterEdit_UserName()
    End Sub

    Private Sub GroupNameFilterViewList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupNameFilterViewList.DoubleClick
        FilterEdit_Groupname()
    End Sub

    Private Sub FilenameFilterViewList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles FilenameFilterViewList.DoubleClick
        FilterEdit_Filename()
    End Sub

    ''' <summary>
    ''' Selection changes in the user, group and filename lists, and edits to the rule name and
    ''' redirect folder, all re-run HandleGrayItem so the buttons and OK stay current.
    ''' </summary>
    Private Sub UsernameFilterViewList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UsernameFilterViewList.SelectedIndexChanged
        HandleGrayItem()
    End Sub

    Private Sub GroupNameFilterViewList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupNameFilterViewList.SelectedIndexChanged
        HandleGrayItem()
    End Sub

    Private Sub FilenameFilterViewList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FilenameFilterViewList.SelectedIndexChanged
        HandleGrayItem()
    End Sub

    Private Sub tbRedirectTo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRedirectTo.TextChanged
        HandleGrayItem()
    End Sub

    Private Sub RuleName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RuleName.TextChanged
        HandleGrayItem()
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

    Private Sub bnAddGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnAddGroup.Click
        FilterCreate_Groupname()
    End Sub

    Private Sub EditGroupNameFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnEditGroup.Click
        FilterEdit_Groupname()
    End Sub

    Private Sub DeleteGroupNameFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnDeleteGroup.Click
        FilterRemove_Groupname()
    End Sub
    ''' <summary>
    ''' Works like the user preview, but on group filters with the same catch-all include rule. The
    ''' user filters are also passed through AddUserFilter, and bCheckUsers is False.
    ''' </summary>
    Private Sub ShowMatchingGroups_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnShowMatchingGroupMembers.Click
        Dim sm As ShowMatching = New ShowMatching
        Dim noIncludeFilters As Boolean = True
        Dim aFilter As GlobalFuncs.ViewFilter
        For Each aFilter In GroupNameFilterViewList.viewFilters
            sm.AddFilter(aFilter.specification, aFilter.isInclude)
            If (aFilter.isInclude) Then noIncludeFilters = False
        Next

        If noIncludeFilters Then sm.AddFilter("*", True)
        For Each aFilter In UsernameFilterViewList.viewFilters
            sm.AddUserFilter(aFilter)
        Next

        sm.bCheckUsers = False
        sm.ShowDialog()
    End Sub

    Private Sub bnBrowseForFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnBrowseForFolder.Click
        ' The dialog starts at the folder currently typed in, and the text box changes only when
        ' the user confirms with OK. That change triggers TextChanged and so HandleGrayItem.
        Dim folderDialog As FolderBrowserDialog = New FolderBrowserDialog
        folderDialog.Description = "Select the folder containing the files you would like to audit."
        folderDialog.SelectedPath = tbRedirectTo.Text
        If folderDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            tbRedirectTo.Text = folderDialog.SelectedPath
        End If

    End Sub

    ''' <summary>
    ''' Builds a new tooltip on every hover, attaches it to the control that raised the event, and
    ''' shows it straight away instead of waiting for the usual hover delay.
    ''' </summary>
    Private Sub upbAlertIDInfo_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles upbAlertIDInfo.MouseHover
        Dim ctl As Control
        Dim sToolTip As String
        Dim uti As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo

        sToolTip = ""
        sToolTip &= "Alerts IDs are used so e-mail alerts can be" & vbLf
        sToolTip &= "sent based on matching of certain rules." & vbLf & vbLf
        sToolTip &= "To be useful, Alert IDs should be unique."
        ctl = CType(sender, System.Windows.Forms.Control)
        uti = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo(sToolTip, Infragistics.Win.ToolTipImage.Info, "What's this?", Infragistics.Win.DefaultableBoolean.[True])
        uti.Appearance.BackColor = System.Drawing.Color.White
        uti.Appearance.BackColor2 = System.Drawing.Color.Cornsilk
        uti.Appearance.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        uti.Appearance.ForeColor = System.Drawing.Color.Black

        uttmTips.AutoPopDelay = 0
        uttmTips.SetUltraToolTip(ctl, uti)
        uttmTips.ShowToolTip(ctl)
    End Sub
End Class
End Namespace
