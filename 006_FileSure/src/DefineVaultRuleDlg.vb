' A Windows Forms dialog for defining a vault rule. The constructor stores the service and the
' rule passed in, which may be Nothing for a new rule. It then enables or disables the group
' controls, sets up five wildcard filter lists with prompts, tool tips and help images, and
' records the response type. Dispose releases the designer component container before handing off
' to the base form.
Imports FileSureCommon

Partial Public Class DefineVaultRuleDlg
    Inherits System.Windows.Forms.Form

    Dim m_iService As FileSureInterface.IFileSureService
    Dim iRule As FileSureInterface.IFileSureRule
    ''' <summary>
    ''' Copied from showGroupRule in the constructor; it sets the Enabled state of the three group
    ''' buttons, the show-members button and the group filter list.
    ''' </summary>
    Dim EnableGroupRules As Boolean
    ''' <summary>
    ''' Set at the very end of the constructor from the responseType argument.
    ''' </summary>
    Dim m_responseType As Integer
    Dim bRuleLogging As Boolean = False    ' TRUE means that the user has permissions to alter rule logging
    ''' <summary>
    ''' Starts as Nothing, so any code reading it must allow for that.
    ''' </summary>
    Dim m_summaryConfig As SummaryConfig = Nothing
    Dim m_emailAlert As EmailAlert = Nothing

    ''' <summary>
    ''' Declared without WithEvents, unlike the other controls, so their events cannot be wired with
    ''' Handles clauses.
    ''' </summary>
    Friend ProgramNameFilterViewList As SoxCommon.SoxViewListBox
    Friend MachineNameFilterViewList As SoxCommon.SoxViewListBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RuleName As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Comment As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents UsernameFilterViewList As SoxCommon.SoxViewListBox
    Friend WithEvents FilenameFilterViewList As SoxCommon.FileViewListBox
    Friend WithEvents OperationsBox As System.Windows.Forms.GroupBox
    Friend WithEvents ContentOperationsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents cbOpenRead As System.Windows.Forms.CheckBox
    Friend WithEvents cbSetSecurity As System.Windows.Forms.CheckBox
    Friend WithEvents cbOpenDelete As System.Windows.Forms.CheckBox
    Friend WithEvents cbOpenWrite As System.Windows.Forms.CheckBox
    Friend WithEvents cbDelete As System.Windows.Forms.CheckBox
    Friend WithEvents cbRename As System.Windows.Forms.CheckBox
    Friend WithEvents cbWrite As System.Windows.Forms.CheckBox
    Friend WithEvents cbRead As System.Windows.Forms.CheckBox
    Friend WithEvents bnDeleteGroup As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnEditGroup As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bnAddGroup As Infragistics.Win.Misc.UltraButton

    Public Sub New(ByVal iService As FileSureInterface.IFileSureService, ByVal aRule As FileSureInterface.IFileSureRule, ByVal showGroupRule As Boolean, ByVal responseType As Integer)
        ' The object returned by InfoCall is disposed at End Using, so that logging scope covers
        ' the whole constructor body.
        Using Utility.RALRAREXLog.Log.InfoCall()
            'Hook in control (set size and orientation of dialog
            InitializeComponent()

            m_iService = iService
            iRule = aRule           ' iRule may be nothing if we are creating a new rule
            EnableGroupRules = showGroupRule
            ' Passing False for showGroupRule greys out every group-related control together, so
            ' group name filters cannot be edited in that mode.
            bnDeleteGroup.Enabled = EnableGroupRules
            bnEditGroup.Enabled = EnableGroupRules
            bnAddGroup.Enabled = EnableGroupRules
            bnShowMatchingGroupMembers.Enabled = EnableGroupRules
            Me.GroupNameFilterViewList.Enabled = EnableGroupRules

            ' Each list gets a label word, the shared word Filter and its own third name before
            ' its prompt and tool tip are set below.
            UsernameFilterViewList.Init("User", "Filter", "UsernameFilters")
            GroupNameFilterViewList.Init("Group", "Filter", "GroupNameFilters")
            FilenameFilterViewList.Init("File", "Filter", "FilenameFilters")
            ProgramNameFilterViewList.Init("Program", "Filter", "ProgramFilters")
            MachineNameFilterViewList.Init("Machine", "Filter", "MachineFilters")

            ' One string is reused for every list. The user list's text is reused unchanged for
            ' the group list, then replaced by plain assignment before each later list's text is
            ' appended.
            Dim toolTip As String

            ' set the tool tip for the username filter view list
            UsernameFilterViewList.editPrompt = "Please enter user name filter:"
            ' vbLf breaks the tip into lines, and the doubled vbLf leaves a blank line before the
            ' closing hint.
            toolTip = "Filters are formatted as DOS-styled wildcards (? and *).  " & vbLf
            toolTip += "A filter of hou* will return match houdoej and housmithb, etc. " & vbLf & vbLf
            toolTip += "Left click for a more detailed explanation."
            UsernameFilterViewList.toolTip = toolTip
            ' The user and group lists share usergroupWildcards, while the file, program and
            ' machine lists share FilenameWildcards.
            UsernameFilterViewList.ttImage = My.Resources.usergroupWildcards

            ' set the tool tip for the group name filter view list
            GroupNameFilterViewList.editPrompt = "Please enter group name filter:"
            ' No reassignment happens before this point, so the group list shows exactly the user
            ' list's tip.
            GroupNameFilterViewList.toolTip = toolTip
            GroupNameFilterViewList.ttImage = My.Resources.usergroupWildcards

            ' set the tool tip for the filename filter view list
            toolTip = "Filters are formatted as DOS-styled wildcards (? and *).  " & vbLf
            toolTip += "A filter of gl*.xls will return match gl2003.xls and gl2004.xls, etc. " & vbLf & vbLf
            toolTip += "Left click for a more detailed explanation."
            FilenameFilterViewList.editPrompt = "Please enter file or folder name filter:"
            FilenameFilterViewList.toolTip = toolTip
            FilenameFilterViewList.ttImage = My.Resources.FilenameWildcards

            ' set the tool tip for the program filter view list
            toolTip = "Filters are formatted as DOS-styled wildcards (? and *).  " & vbLf
            toolTip += "A filter of *\Excel.exe will return match Excel.exe on any path. " & vbLf & vbLf
            toolTip += "Left click for a more detailed explanation."
            ProgramNameFilterViewList.editPrompt = "Please enter program name filter:"
            ProgramNameFilterViewList.toolTip = toolTip
            ProgramNameFilterViewList.ttImage = My.Resources.FilenameWildcards

            ' set the tool tip for the machine filter view list
            toolTip = "Filters are formatted as DOS-styled wildcards (? and *).  " & vbLf
            toolTip += "A filter of DORLEMEX* will return match DORLEMEXCORP and DORLEMEXFS. " & vbLf & vbLf
            toolTip += "Left click for a more detailed explanation."
            MachineNameFilterViewList.editPrompt = "Please enter machine name filter:"
            MachineNameFilterViewList.toolTip = toolTip
            MachineNameFilterViewList.ttImage = My.Resources.FilenameWildcards

            ' This is the only step after the filter setup, so the stored type is not read
            ' anywhere during construction.
            m_responseType = responseType

        End Using
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose (disposing True) and only if the
        ' container exists. On the finalizer path, only the base cleanup runs.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths so the underlying form is always disposed.
        MyBase.Dispose(disposing)
    End Sub

End Class
