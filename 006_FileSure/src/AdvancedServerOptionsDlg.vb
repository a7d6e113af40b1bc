' A settings dialog that checks the file filter text as it changes and greys controls to match. It
' also shows styled tooltips when the mouse rests on info icons, a wildcard help picture on click,
' and a drive check list. The key filter and HandleGreyItems work as a pair: KeyPress stops spaces
' and colons from being typed, and HandleGreyItems disables OK if the text still contains one.
' HandleGreyItems is rerun after each filter edit and each preload checkbox change, so the enabled
' state always follows the current form values.
Imports Utility

Public Class AdvancedServerOptionsDlg

#Region "Functions"

    ''' <summary>
    ''' Recomputes enabled states from scratch using only the current text and checkbox, so it can
    ''' be called any number of times in any order.
    ''' </summary>
    Private Sub HandleGreyItems()

        Dim bEnable As Boolean

        bEnable = True

        ' Trim runs first, so only inner spaces count. For example, " *.xls " keeps OK enabled,
        ' but "*.xls *.doc" disables it. This catches text that did not come through KeyPress,
        ' such as pasted text.
        If tbFileFilters.Text.Trim.IndexOf(" ") > -1 Then
            bEnable = False
        End If

        ' A colon anywhere, as in "c:*.xls", also disables OK.
        If tbFileFilters.Text.Trim.IndexOf(":") > -1 Then
            bEnable = False
        End If

        ' OK is enabled only when neither test above found a problem.
        bnOK.Enabled = bEnable

        ' Handle summary preloading enable days.
        lblPreloadSummaryDays.Enabled = cbEnableSummaryPreloading.Checked
        ' The days label and editor are usable only while preloading is checked.
        umePreloadDays.Enabled = cbEnableSummaryPreloading.Checked

    End Sub

#End Region

#Region "Event handlers"

    ' Do not allow spaces or colons in the file filters.
    Private Sub tbExtensions_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbFileFilters.KeyPress
        ' Marking the key as handled drops the character before the text box sees it. Other keys,
        ' including Backspace, pass through.
        If e.KeyChar = " " Or e.KeyChar = ":" Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Also fires when the text is set in code, so the OK state is kept in step either way.
    ''' </summary>
    Private Sub tbFilters_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbFileFilters.TextChanged
        HandleGreyItems()
    End Sub

    Private Sub upbServerInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles upbServerInfo.Click

        ' Shows a picture stored in the resources in a modal dialog. A form shown with ShowDialog
        ' is not disposed when it closes, so it is disposed explicitly after it returns.
        Dim dlg As New FileSure.ViewPictureDlg(My.Resources.FilenameWildcards)
        dlg.ShowDialog()
        dlg.Dispose()

    End Sub

    ''' <summary>
    ''' Every hover handler follows the same steps: build the text, cast the sender to a Control,
    ''' attach a styled tip to it and show it at once. The cast assumes the handler is wired only to
    ''' controls.
    ''' </summary>
    Private Sub upbServerInfo_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles upbServerInfo.MouseHover

        Dim sToolTip As String
        Dim ctrl As Control
        Dim ttInfo As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo

        ' vbLf splits the tip into lines. The example shows that * matches any run of characters,
        ' so gl*.xls matches both gl2003.xls and gl2004.xls.
        sToolTip = "This filter is referring to DOS-styled wildcards (? and *).  " & vbLf
        sToolTip &= "A filter of gl*.xls will return match gl2003.xls and gl2004.xls, etc. " & vbLf & vbLf
        sToolTip &= "Left click for a more detailed explanation."

        ctrl = CType(sender, Control)
        ' Builds the tip from the text, the info icon and the "What's this?" title.
        ttInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo(sToolTip, Infragistics.Win.ToolTipImage.Info, "What's this?", Infragistics.Win.DefaultableBoolean.True)

        ' White-to-cornsilk vertical gradient with black text. The other hover handlers use the
        ' same appearance.
        ttInfo.Appearance.BackColor = Color.White
        ttInfo.Appearance.BackColor2 = Color.Cornsilk
        ttInfo.Appearance.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        ttInfo.Appearance.ForeColor = Color.Black

        ' This is set on the shared tooltip manager before each show, so every tip uses the same
        ' value.
        uttmTips.AutoPopDelay = 0
        ' Attaches this tip to the hovered control, replacing any tip set on an earlier hover, and
        ' then shows it immediately.
        uttmTips.SetUltraToolTip(ctrl, ttInfo)
        uttmTips.ShowToolTip(ctrl)

    End Sub

    ''' <summary>
    ''' Explains the summary preloading checkbox, using the same tip steps as above.
    ''' </summary>
    Private Sub upbPreloadSummary_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles upbPreloadSummary.MouseHover

        Dim sToolTip As String
        Dim ctrl As Control
        Dim ttInfo As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo

        sToolTip = ""
        sToolTip &= "Summary Preloading is used to build a temporary database, that " & vbLf
        sToolTip &= "summary processing will use, at service startup. This temporary " & vbLf
        sToolTip &= "database will be used for forensics query and reporting, if possible."

        ctrl = CType(sender, Control)

        ttInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo(sToolTip, Infragistics.Win.ToolTipImage.Info, "What's this?", Infragistics.Win.DefaultableBoolean.True)

        ttInfo.Appearance.BackColor = Color.White
        ttInfo.Appearance.BackColor2 = Color.Cornsilk
        ttInfo.Appearance.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        ttInfo.Appearance.ForeColor = Color.Black

        uttmTips.AutoPopDelay = 0
        uttmTips.SetUltraToolTip(ctrl, ttInfo)
        uttmTips.ShowToolTip(ctrl)

    End Sub

    ''' <summary>
    ''' Explains the persist summary option: unchecking it means the summary database is deleted at
    ''' service startup.
    ''' </summary>
    Private Sub upbPersistSummary_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles upbPersistSummary.MouseHover

        Dim sToolTip As String
        Dim ctrl As Control
        Dim ttInfo As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo

        sToolTip = "The Summary Database will save the summary database across" & vbLf
        sToolTip &= "service starts and stops.  Unchecking this option will result in the" & vbLf
        sToolTip &= "summary database being deleted at service startup."

        ctrl = CType(sender, Control)

        ttInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo(sToolTip, Infragistics.Win.ToolTipImage.Info, "What's this?", Infragistics.Win.DefaultableBoolean.True)

        ttInfo.Appearance.BackColor = Color.White
        ttInfo.Appearance.BackColor2 = Color.Cornsilk
        ttInfo.Appearance.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        ttInfo.Appearance.ForeColor = Color.Black

        uttmTips.AutoPopDelay = 0
        uttmTips.SetUltraToolTip(ctrl, ttInfo)
        uttmTips.ShowToolTip(ctrl)

    End Sub

    ''' <summary>
    ''' Explains the compression level range from 0, no compression, to 9, the smallest and slowest.
    ''' </summary>
    Private Sub upbCompressionLevel_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles upbCompressionLevel.MouseHover

        Dim sToolTip As String
        Dim ctrl As Control
        Dim ttInfo As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo

        sToolTip = ""
        sToolTip &= "How tight should the datastore be compressed?  Level 9 is the " & vbLf
        sToolTip &= "highest and takes the most processing and time but results in " & vbLf
        sToolTip &= "the smallest datastore.  Level 0 has no compression at all and " & vbLf
        sToolTip &= "results in the largest datastores  but is processed the fastest."

        ctrl = CType(sender, Control)

        ttInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo(sToolTip, Infragistics.Win.ToolTipImage.Info, "What's this?", Infragistics.Win.DefaultableBoolean.True)

        ttInfo.Appearance.BackColor = Color.White
        ttInfo.Appearance.BackColor2 = Color.Cornsilk
        ttInfo.Appearance.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        ttInfo.Appearance.ForeColor = Color.Black

        uttmTips.AutoPopDelay = 0
        uttmTips.SetUltraToolTip(ctrl, ttInfo)
        uttmTips.ShowToolTip(ctrl)

    End Sub
    ''' <summary>
    ''' Explains the sleep that is taken on each compression or decompression pass.
    ''' </summary>
    Private Sub upbCompressionSleep_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles upbCompressionSleep.MouseHover

        Dim sToolTip As String
        Dim ctrl As Control
        Dim ttInfo As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo

        sToolTip = ""
        sToolTip &= "Background compression delay is used to ensure that other application" & vbLf
        sToolTip &= "have ample processor cycles during audit log consolidation passes." & vbLf
        sToolTip &= "This delay forces the consolidation cycle to sleep on every " & vbLf
        sToolTip &= "compression/decompression pass."

        ctrl = CType(sender, Control)

        ttInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo(sToolTip, Infragistics.Win.ToolTipImage.Info, "What's this?", Infragistics.Win.DefaultableBoolean.True)

        ttInfo.Appearance.BackColor = Color.White
        ttInfo.Appearance.BackColor2 = Color.Cornsilk
        ttInfo.Appearance.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        ttInfo.Appearance.ForeColor = Color.Black

        uttmTips.AutoPopDelay = 0
        uttmTips.SetUltraToolTip(ctrl, ttInfo)
        uttmTips.ShowToolTip(ctrl)

    End Sub

    ''' <summary>
    ''' Reruns the shared routine, which updates the preload controls and also rechecks the filter
    ''' text.
    ''' </summary>
    Private Sub cbEnableSummaryPreloading_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbEnableSummaryPreloading.CheckedChanged

        HandleGreyItems()

    End Sub

    ''' <summary>
    ''' Wildcard help for process filters, where *\Excel.exe matches a process named Excel.exe in
    ''' any folder.
    ''' </summary>
    Private Sub upbProcessFilters_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles upbProcessFilters.MouseHover

        Dim sToolTip As String
        Dim ctrl As Control
        Dim ttInfo As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo

        sToolTip = "This filter is referring to DOS-styled wildcards (? and *).  " & vbLf
        sToolTip &= "A filter of *\Excel.exe will filter all activity associated with" & vbLf
        sToolTip &= "any process named Excel.exe." & vbLf

        ctrl = CType(sender, Control)
        ttInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo(sToolTip, Infragistics.Win.ToolTipImage.Info, "What's this?", Infragistics.Win.DefaultableBoolean.True)

        ttInfo.Appearance.BackColor = Color.White
        ttInfo.Appearance.BackColor2 = Color.Cornsilk
        ttInfo.Appearance.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        ttInfo.Appearance.ForeColor = Color.Black

        uttmTips.AutoPopDelay = 0
        uttmTips.SetUltraToolTip(ctrl, ttInfo)
        uttmTips.ShowToolTip(ctrl)

    End Sub

    ''' <summary>
    ''' Lists every drive returned by GetLocalDriveDeviceStrs as one check list entry and shows the
    ''' list modally.
    ''' </summary>
    Private Sub bnDriveFilters_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnDriveFilters.Click

        Dim dlg As Dialogs.CheckListDlg
        Dim alDisplay As New List(Of String)
        Dim d As DriveInfoWithDosDevice

        ' Fill with drives.
        For Each d In UsefulFunctions.GetLocalDriveDeviceStrs
            ' Each entry is the drive name followed by its device string in parentheses.
            alDisplay.Add(String.Format("{0} ({1})", d.DI.Name, d.DeviceStr))
        Next

        ' The second argument is an empty list.
        dlg = New Dialogs.CheckListDlg(alDisplay, New List(Of String))


        ' Let the user select.
        If (dlg.ShowDialog() = Windows.Forms.DialogResult.OK) Then
        End If
        ' Disposed however the dialog was closed.
        dlg.Dispose()

    End Sub

#End Region
 
End Class
