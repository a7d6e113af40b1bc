' Maintains a list of user name wildcard filters, each marked to include or exclude matching
' users. The Add, Edit and Remove buttons, the right-click menu and double-clicks all pass the
' work to ViewList, which holds the filter collection and does the adding, editing and removing.
' When OK is clicked, the form checks that collection and adds a match-everything include filter
' if it holds only excludes.
Partial Public Class DefineUserView

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' ViewList is set up here, after InitializeComponent has created it, so that its prompt
        ' and tooltip settings below apply to a built control.
        ViewList.Init("User", "Filter", "UsernameFilters")
        ViewList.editPrompt = "Please enter user name filter:"
        Dim s1 As String = "Filters are formatted as DOS-styled wildcards (? and *).  " & ControlChars.Lf
        s1 &= "A filter of hou* will return match houdoej and houroer, etc. " & ControlChars.Lf & ControlChars.Lf
        s1 &= "Left click for a more detailed explanation."
        ViewList.toolTip = s1

        ViewList.ttImage = My.Resources.usergroupWildcards
        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub DefineUserView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Shows the dialog again and again until the user cancels or enters text that is neither blank
    ''' nor already in the list. Only then are the trimmed text and the radio choice written back
    ''' through the ByRef parameters. For example, " hou* " becomes "hou*", and it is rejected if
    ''' "hou*" is already listed.
    ''' </summary>
    Private Function AddUserView(ByRef editStr As String, ByRef isIncludeView As Boolean) As DialogResult
        Dim dlg As New GetSingleStringWith2Radio
        dlg.Text = "Add User View"
        dlg.EditTitle.Text = "User Specification"
        dlg.EditString.Text = editStr
        dlg.Radio1.Text = "Include matching Users in view"
        dlg.Radio2.Text = "Exclude matching Users in view"
        ' The radio buttons start from the caller's current include or exclude setting.
        If isIncludeView Then
            dlg.Radio1.Checked = True
        Else
            dlg.Radio2.Checked = True
        End If
        dlg.EditString.Focus()
        While dlg.ShowDialog = DialogResult.OK
            If dlg.EditString.Text.Trim.Length = 0 Then
                MessageBox.Show("Blank views can't be added.  Please try again.", Me.ProductName)
            Else
                'Here we have to look for a duplicate view.  Don't allow one!
                If ViewList.FindStringExact(dlg.EditString.Text.Trim) <> -1 Then
                    MessageBox.Show("Duplicate views are not allowed. Please try again.", Me.ProductName)
                Else
                    editStr = dlg.EditString.Text.Trim
                    isIncludeView = dlg.Radio1.Checked
                    Return DialogResult.OK
                End If
            End If
        End While
        ' On cancel, editStr and isIncludeView keep the values the caller passed in.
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
        Dim isAllExcludes As Boolean
        ' An empty list is left empty, so no default filter is added in this case.
        If ViewList.viewFilters.Count = 0 Then
            Return
        End If
        ' The flag stays True only if no filter is an include. For example, with the excludes
        ' "adm*" and "test?", nothing clears it, and "*" is added as an include.
        isAllExcludes = True
        For Each vf As GlobalFuncs.ViewFilter In ViewList.viewFilters
            If vf.isInclude Then
                isAllExcludes = False
            End If
        Next
        If isAllExcludes Then
            MessageBox.Show("No include views were defined, which will result with no matches.  " & _
            "A default include view will be added.", Me.ProductName)
            ViewList.Add(New GlobalFuncs.ViewFilter("*", True))
        End If

    End Sub


    Private Sub ViewList_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ViewList.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' The menu opens only when an item is selected, so Edit and Remove always have a
            ' target.
            If ViewList.SelectedIndex > -1 Then
                ListContextMenu.Show(ViewList, New System.Drawing.Point(e.X, e.Y))
            End If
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
