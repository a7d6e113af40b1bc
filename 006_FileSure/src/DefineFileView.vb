''' <summary>
''' Provides a form for editing a list of file or folder name filters held by ViewList. The
''' constructor sets up the list's edit prompt, tooltip and tooltip image. The Add, Edit and Remove
''' buttons, the context menu and double-click all hand off to ViewList's own methods. On OK, a
''' non-empty list with no include filter gets a default include filter appended.
''' </summary>
Public Class DefineFileView

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ViewList.Init("File", "Filter", "FilenameFilters")

        Dim toolTip As String = "Filters are formatted as DOS-styled wildcards (? and *).  " + vbLf
        toolTip += "A filter of gl*.xls will return match gl2003.xls and gl2004.xls, etc. " + vbLf + vbLf
        toolTip += "Left click for a more detailed explanation."


        ViewList.editPrompt = "Please enter file or folder name filter:"
        ViewList.toolTip = toolTip
        ViewList.ttImage = My.Resources.FilenameWildcards

    End Sub

    Private Sub DefineFileView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

   
    Private Sub AddButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnAdd.Click
        ViewList.AddViewFilter()
    End Sub

    Private Sub EditSelected()
        ViewList.EditSelected()

    End Sub
    Private Sub RemoveSelected()
        ViewList.RemoveSelected(False)
    End Sub

    Private Sub RemoveButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bnRemove.Click
        RemoveSelected()
    End Sub

    Private Sub EditButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnEdit.Click
        EditSelected()
    End Sub

    Private Sub Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnOK.Click
        ' An empty list skips the check entirely, so no default filter is added when nothing was
        ' defined.
        If ViewList.viewFilters.Count <> 0 Then
            'no matter what's in the list, but at least one view must
            'be an include otherwise there won't be any matches through the view
            Dim hasIncludeView As Boolean = True
            ' The flag starts True and is cleared by any filter with isInclude set, so it stays
            ' True only when every filter is an exclude. For example, {*.tmp exclude, *.bak
            ' exclude} leaves it True.
            For Each view As GlobalFuncs.ViewFilter In ViewList.viewFilters
                If view.isInclude Then
                    hasIncludeView = False
                End If
            Next
            ' In that case a "*" include filter, which matches any name, is appended after the
            ' warning so the filters still yield matches.
            If hasIncludeView Then
                MessageBox.Show("No include views were defined, which will result with no matches.  A default include view will be added.", ProductName)
                ViewList.Add(New GlobalFuncs.ViewFilter("*", True)) 'add a default include view
            End If
        End If

    End Sub

    Private Sub ViewList_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ViewList.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' The menu opens only when an item is selected, since its Edit and Remove entries act
            ' on the selection.
            If ViewList.SelectedIndex > -1 Then
                ListContextMenu.Show(ViewList, New Point(e.X, e.Y))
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
