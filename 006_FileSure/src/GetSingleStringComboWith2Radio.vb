''' <summary>
''' A dialog form that asks the user for one non-blank string in an editable combo box. The OK
''' handler sets DialogResult to OK only when the trimmed text is non-empty; otherwise it warns and
''' puts the cursor back in the combo. Callers set toolTip and ttImage before showing the form,
''' because Load reads toolTip to decide whether the info button appears. Hovering that button shows
''' toolTip, and clicking it opens ttImage in a picture viewer.
''' </summary>
Public Class GetSingleStringComboWith2Radio

    ''' <summary>
    ''' Help text for the info button; an empty or whitespace-only value hides the button at Load.
    ''' </summary>
    Public toolTip As String = ""
    Public ttImage As System.Drawing.Image = Nothing

    ''' <summary>
    ''' Closes the form with OK, or keeps it open when the text is empty or only spaces.
    ''' </summary>
    Private Sub OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bnOK.Click
        ' Trimming makes an input such as "   " count as blank, and DialogResult is left unset, so
        ' the form stays open.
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
        ' The tooltip is rebuilt on every hover, so the current value of toolTip is always shown.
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
        ' With no image assigned, clicking the info button does nothing.
        If ttImage Is Nothing Then Return
        Using vpDlg As New FileSure.ViewPictureDlg(ttImage)
            vpDlg.ShowDialog()
        End Using
    End Sub
End Class
