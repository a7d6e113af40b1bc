' Group-name filters are edited here: wildcard patterns, each marked to include or exclude
' matching groups, held in the ViewList control. The constructor sets up ViewList's labels,
' prompt, tooltip and tooltip image. The Add and Remove buttons call into ViewList directly, while
' the Edit button, context menu and double-click go through the private EditSelected and
' RemoveSelected wrappers. On OK, a non-empty list with no include filter gets a "*" include
' filter added. AddGroupView is a separate dialog helper that keeps asking until it gets a valid
' entry or the user cancels.
Partial Public Class DefineGroupView

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        ViewList.Init("Group", "Filter", "GroupNameFilters")
        ViewList.editPrompt = "Please enter group name filter:"
        Dim strTT As String = "Filters are formatted as DOS-styled wildcards (? and *).  " & ControlChars.Lf
        strTT &= "A filter of hou* will return match houdoej and houroea, etc. " & ControlChars.Lf & ControlChars.Lf
        strTT &= "Left click for a more detailed explanation."
        ' The tooltip's last line points the user to the fuller explanation held in ttImage.
        ViewList.toolTip = strTT
        ViewList.ttImage = My.Resources.usergroupWildcards
    End Sub

    Private Sub DefineGroupView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Both arguments are in/out: they seed the dialog and get the trimmed text and include choice
    ''' only on success. Any close other than OK returns Cancel and leaves them unchanged.
    ''' </summary>
    Private Function AddGroupView(ByRef editStr As String, ByRef isIncludeView As Boolean) As DialogResult

        Dim dlg As New GetSingleStringWith2Radio()

        dlg.Text = "Add Group View"
        dlg.EditTitle.Text = "Group Specification"
        dlg.EditString.Text = editStr
        dlg.Radio1.Text = "Include matching Groups in view"
        dlg.Radio2.Text = "Exclude matching Groups in view"

        If isIncludeView Then
            dlg.Radio1.Checked = True
        Else
            dlg.Radio2.Checked = True
        End If

        dlg.EditString.Focus()

        ' The dialog is shown again after each rejected entry, so the user can correct it without
        ' losing the radio choice.
        While dlg.ShowDialog() = DialogResult.OK

            If dlg.EditString.Text.Trim().Length = 0 Then
                MessageBox.Show("Blank views can't be added.  Please try again.", ProductName)
            ElseIf ViewList.FindStringExact(dlg.EditString.Text.Trim()) <> -1 Then
                MessageBox.Show("Duplicate views are not allowed. Please try again.", ProductName)
            Else
                editStr = dlg.EditString.Text.Trim()
                isIncludeView = dlg.Radio1.Checked
                Return DialogResult.OK
            End If

        End While

        Return DialogResult.Cancel

    End Function


    Private Sub AddButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnAdd.Click
        ViewList.AddViewFilter()
    End Sub

    Private Sub EditSelected()
        ViewList.EditSelected()
    End Sub

    Private Sub RemoveSelected()
        ViewList.RemoveSelected(False)
    End Sub

    Private Sub RemoveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnRemove.Click
        RemoveSelected()
    End Sub

    Private Sub EditButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnEdit.Click
        EditSelected()
    End Sub

    Private Sub Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnOK.Click
        ' Count is used as a Boolean, so an empty list is left alone. With two exclude filters
        ' such as abc* and x?, no include exists, so "*" include is added.
        If ViewList.viewFilters.Count Then

            Dim isDefString As Boolean = True
            Dim filter As GlobalFuncs.ViewFilter
            For Each filter In ViewList.viewFilters
                If filter.isInclude Then
                    isDefString = False
                End If
            Next

            If isDefString Then
                MessageBox.Show("No include views were defined, which will result with no matches.  A default include view will be added.", Me.ProductName)
                ViewList.Add(New GlobalFuncs.ViewFilter("*", True))
            End If
        End If
    End Sub

    Private Sub ViewList_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ViewList.MouseDown
        ' The menu only opens when an item is selected, so Edit and Remove always have a target.
        If e.Button = MouseButtons.Right AndAlso ViewList.SelectedIndex > -1 Then
            ListContextMenu.Show(ViewList, New Point(e.X, e.Y))
        End If
    End Sub

    Private Sub EditMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditMenu.Click
        EditSelected()
    End Sub

    Private Sub RemoveMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveMenu.Click
        RemoveSelected()
    End Sub

    Private Sub ViewList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ViewList.DoubleClick
        EditSelected()
    End Sub
End Class
