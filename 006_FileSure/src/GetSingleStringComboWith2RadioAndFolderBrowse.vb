''' <summary>
''' A dialog form that asks for one non-blank string in an editable combo box, with a folder browser
''' that fills the combo with a wildcard pattern. OK closes the form with DialogResult OK only when
''' the trimmed text is non-empty. Callers set toolTip and ttImage before showing the form, because
''' Load reads toolTip to decide whether the info button is visible. Hovering that button shows
''' toolTip, and clicking it opens ttImage in a picture viewer.
''' </summary>
Public Class GetSingleStringComboWith2RadioAndFolderBrowse

    ''' <summary>
    ''' Help text for the info button; if it is blank when the form loads, the button stays hidden.
    ''' </summary>
    Public toolTip As String = ""
    Public ttImage As System.Drawing.Image = Nothing

    ''' <summary>
    ''' Closes the form with OK, or keeps it open when the text is blank or whitespace.
    ''' </summary>
    Private Sub OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bnOK.Click
        ' Whitespace-only input is rejected, and the form stays open with the cursor back in the
        ' combo.
        If EditCombo.Text.Trim.Length = 0 Then
            MessageBox.Show("Blank strings are not allowed.  Please try again")
            EditCombo.Focus()
        Else
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub GetSingleStringWith2Radio_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        EditCombo.Focus()
    End Sub

    Private Sub upbInfo_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles upbInfo.MouseHover
        Dim ctl As Windows.Forms.Control = CType(sender, Windows.Forms.Control)
        ' The tooltip is rebuilt on each hover from the current toolTip value.
        Dim ttInfo As New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo(toolTip, Infragistics.Win.ToolTipImage.Info, "Tip:", Infragistics.Win.DefaultableBoolean.True)

        ttInfo.Appearance.BackColor = Color.White
        ttInfo.Appearance.BackColor2 = Color.Cornsilk
        ttInfo.Appearance.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBumpy
        ttInfo.Appearance.ForeColor = Color.Black

        Me.uttmTip.AutoPopDelay = 0
        Me.uttmTip.SetUltraToolTip(ctl, ttInfo)
        Me.uttmTip.ShowToolTip(ctl)

    End Sub

    Private Sub GetSingleStringComboWith2Radio_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        upbInfo.Visible = toolTip.Trim.Length > 0
    End Sub

    Private Sub upbInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles upbInfo.Click
        If ttImage Is Nothing Then Return
        Using vpDlg As New FileSure.ViewPictureDlg(ttImage)
            vpDlg.ShowDialog()
        End Using
    End Sub

    Private Sub bnBrowseForFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnBrowseForFolder.Click
        Dim fb As New FolderBrowserDialog
        fb.Description = "Select the folder containing the files you would like to audit."
        ' The browser opens at whatever the combo currently holds.
        fb.SelectedPath = EditCombo.Text
        If (fb.ShowDialog = Windows.Forms.DialogResult.OK) Then
            Dim selPath As String = fb.SelectedPath
            ' Adds a separator only when one is missing, so "C:\Data" becomes "C:\Data\*" and
            ' "C:\" becomes "C:\*".
            If (selPath(selPath.Length - 1) <> "\") Then
                EditCombo.Text = selPath + "\*"
            Else
                EditCombo.Text = selPath + "*"
            End If

        End If
    End Sub
End Class
