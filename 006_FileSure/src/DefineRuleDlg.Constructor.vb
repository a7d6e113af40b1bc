' Builds and tears down the rule-definition form. The constructor runs the designer setup, stores
' the service, rule and response type handed in by the caller, and prepares six filter lists
' (user, group, file, program, machine and URL), giving each its labels, edit prompt, tooltip text
' and tooltip image. One caller flag switches every group-related button and the group filter list
' on or off together. Dispose frees the designer component container before the base form does its
' own cleanup.
Imports FileSureInterface
Imports FileSureCommon
Imports TracerX
Imports SoxCommon
Imports Infragistics.Win.UltraWinPrintPreviewDialog
Imports Infragistics.Win.UltraWinGrid.ExcelExport
Imports Infragistics.Win.UltraWinGrid
Imports System.Drawing.Printing
Imports Utility
Partial Public Class DefineRuleDlg
    Inherits System.Windows.Forms.Form

    Dim bRuleLogging As Boolean = False

    Public Sub New(ByVal iService As IFileSureService, ByVal aRule As FileSureInterface.IFileSureRule, ByVal showGroupRule As Boolean, ByVal responseType As Integer)
        ' This must run first, because every later line sets properties on controls that
        ' InitializeComponent creates; moving those lines above it would touch controls that do
        ' not exist yet.
        Me.InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

        m_iService = iService
        iRule = aRule
        ' The stored flag drives the four group buttons and the group filter list below, so a
        ' False value blocks group editing while the other filter lists stay usable.
        EnableGroupRules = showGroupRule
        bnDeleteGroup.Enabled = EnableGroupRules
        bnEditGroup.Enabled = EnableGroupRules
        bnAddGroup.Enabled = EnableGroupRules
        bnShowMatchingGroupMembers.Enabled = EnableGroupRules
        GroupNameFilterViewList.Enabled = EnableGroupRules

        ' Each list gets its own first and third strings and the shared "Filter" second string,
        ' before its prompt and tooltip are assigned below.
        UsernameFilterViewList.Init("User", "Filter", "UsernameFilters")
        GroupNameFilterViewList.Init("Group", "Filter", "GroupNameFilters")
        FilenameFilterViewList.Init("File", "Filter", "FilenameFilters")
        ProgramNameFilterViewList.Init("Program", "Filter", "ProgramFilters")
        MachineNameFilterViewList.Init("Machine", "Filter", "MachineFilters")
        UrlFilterViewList.Init("Url", "Filter", "UrlFilters")

        UsernameFilterViewList.editPrompt = "Please enter user name filter:"
        ' The tooltip text is built by appending pieces: a single vbLf breaks the line, and the
        ' doubled vbLf leaves a blank line before the click hint.
        Dim usrFilterToolTip As String = "Filters are formatted as DOS-styled wildcards (? and *).  " & vbLf
        usrFilterToolTip &= "A filter of hou* will return match houdoej and houroet, etc. " & vbLf & vbLf
        usrFilterToolTip &= "Left click for a more detailed explanation."
        UsernameFilterViewList.toolTip = usrFilterToolTip
        UsernameFilterViewList.ttImage = My.Resources.usergroupWildcards

        GroupNameFilterViewList.editPrompt = "Please enter group name filter:"
        ' The group list reuses the user tooltip text and image, so changing usrFilterToolTip
        ' changes both lists.
        GroupNameFilterViewList.toolTip = usrFilterToolTip
        GroupNameFilterViewList.ttImage = My.Resources.usergroupWildcards

        Dim fileFilterToolTip As String = "Filters are formatted as DOS-styled wildcards (? and *).  " & vbLf
        fileFilterToolTip &= "A filter of gl*.xls will return match gl2003.xls and gl2004.xls, etc. " & vbLf & vbLf
        fileFilterToolTip &= "Left click for a more detailed explanation."
        FilenameFilterViewList.editPrompt = "Please enter file or folder name filter:"
        FilenameFilterViewList.toolTip = fileFilterToolTip
        FilenameFilterViewList.ttImage = My.Resources.FilenameWildcards

        Dim progFilterToolTip As String = "Filters are formatted as DOS-styled wildcards (? and *).  " & vbLf
        progFilterToolTip &= "A filter of *\Excel.exe will return match Excel.exe on any path. " & vbLf & vbLf
        progFilterToolTip &= "Left click for a more detailed explanation."
        ProgramNameFilterViewList.editPrompt = "Please enter program name filter:"
        ProgramNameFilterViewList.toolTip = progFilterToolTip
        ' The program, machine and URL lists share the FilenameWildcards image, while each gets
        ' its own example text.
        ProgramNameFilterViewList.ttImage = My.Resources.FilenameWildcards

        Dim machineFilterToolTip As String = "Filters are formatted as DOS-styled wildcards (? and *).  " & vbLf
        machineFilterToolTip &= "A filter of DORLEMEX* will return match DORLEMEXCORP and DORLEMEXFS. " & vbLf & vbLf
        machineFilterToolTip &= "Left click for a more detailed explanation."
        MachineNameFilterViewList.editPrompt = "Please enter machine name filter:"
        MachineNameFilterViewList.toolTip = machineFilterToolTip
        MachineNameFilterViewList.ttImage = My.Resources.FilenameWildcards

        Dim urlFilterToolTip As String = "Filters are formatted as DOS-styled wildcards (? and *).  " & vbLf
        urlFilterToolTip &= "A filter of *report* will return match any url containing report. " & vbLf & vbLf
        urlFilterToolTip &= "Left click for a more detailed explanation."
        UrlFilterViewList.editPrompt = "Please enter url filter:"
        UrlFilterViewList.toolTip = urlFilterToolTip
        UrlFilterViewList.ttImage = My.Resources.FilenameWildcards

        ' The response type is stored last, and nothing in this constructor reads it.
        m_responseType = responseType
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only when disposing is True; when it is False, only the
        ' base call below runs.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base Dispose runs on both paths, after the component container has been handled.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

End Class
