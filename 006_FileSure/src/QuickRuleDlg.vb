' A dialog that rewrites a file-audit rule handed to its constructor. It shows the rule's name and
' lets the user pick a filename criterion (type, ending, starting or wildcard) and a location (a
' folder or anywhere). Every radio-button and text change goes through HandleGreyItems, which
' enables only the inputs for checked choices and allows OK only when each enabled field has text.
' On OK the rule is locked, its filters are cleared and rebuilt from the choices, fixed properties
' are set, and the rule is unlocked in a Finally block. Helper buttons open a file-type selector,
' a folder browser and a wildcard help picture, and hover icons show tooltips.
Imports Utility.RALRAREXLog

Public Class QuickRuleDlg
    ''' <summary>
    ''' The caller's rule object. bnOK_Click writes to it directly, so the dialog's result is the
    ''' changed rule rather than a returned value.
    ''' </summary>
    Private rule As FileSureInterface.IFileSureRule
    Public Sub New(ByVal aRule As FileSureInterface.IFileSureRule)
        InitializeComponent()
        ' InitializeComponent runs first so the controls exist before any handler can touch them.
        rule = aRule
    End Sub

    ''' <summary>
    ''' Load fills only the name field from the rule; every other control keeps its designer state.
    ''' </summary>
    Private Sub QuickRuleDlg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Using Log.InfoCall
            Dim name As String = rule.RuleName
            uteRuleName.Text = name
        End Using   ' Info call
    End Sub
    ''' <summary>
    ''' rbAnywhere has no input of its own, so choosing it leaves only the rule name and the
    ''' filename field to be checked for text.
    ''' </summary>
    Private Sub HandleGreyItems()
        bnSelectType.Enabled = rbType.Checked
        uteEnding.Enabled = rbEnding.Checked
        uteStarting.Enabled = rbStarting.Checked
        uteWildcard.Enabled = rbWildcard.Checked
        uteFolder.Enabled = rbFolder.Checked
        bnBrowseForFolder.Enabled = rbFolder.Checked

        ' Check to see if the user can click ok
        Dim hasText As Boolean = uteRuleName.Text.Trim.Length > 0
        ' hasText starts from the rule name, and each later test runs only while it is still true.
        ' For example, name "Payroll" with rbEnding checked and a blank ending gives False, which
        ' disables OK.
        If hasText And bnSelectType.Enabled Then
            hasText = uteType.Text.Trim.Length > 0
        End If
        If hasText And uteEnding.Enabled Then
            hasText = uteEnding.Text.Trim.Length > 0
        End If
        If hasText And uteStarting.Enabled Then
            hasText = uteStarting.Text.Trim.Length > 0
        End If
        If hasText And uteWildcard.Enabled Then
            hasText = uteWildcard.Text.Trim.Length > 0
        End If
        If hasText And uteFolder.Enabled Then
            hasText = uteFolder.Text.Trim.Length > 0
        End If
        bnOK.Enabled = hasText
    End Sub

    ''' <summary>
    ''' Every radio and text handler only recomputes the enabled state. Running HandleGreyItems more
    ''' than once for a single click does no harm because it only sets flags.
    ''' </summary>
    Private Sub rbType_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbType.CheckedChanged
        HandleGreyItems()
    End Sub

    Private Sub rbEnding_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbEnding.CheckedChanged
        HandleGreyItems()
    End Sub

    Private Sub rbStarting_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbStarting.CheckedChanged
        HandleGreyItems()
    End Sub

    Private Sub rbWildcard_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbWildcard.CheckedChanged
        HandleGreyItems()
    End Sub

    Private Sub rbAnywhere_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbAnywhere.CheckedChanged
        HandleGreyItems()
    End Sub

    Private Sub rbFolder_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbFolder.CheckedChanged
        HandleGreyItems()
    End Sub

    Private Sub uteFolder_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uteFolder.ValueChanged
        HandleGreyItems()
    End Sub

    Private Sub uteType_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uteType.ValueChanged
        HandleGreyItems()
    End Sub

    Private Sub uteEnding_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uteEnding.ValueChanged
        HandleGreyItems()
    End Sub

    Private Sub uteStarting_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uteStarting.ValueChanged
        HandleGreyItems()
    End Sub

    Private Sub uteWildcard_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uteWildcard.ValueChanged
        HandleGreyItems()
    End Sub

    Private Sub uteRuleName_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uteRuleName.ValueChanged
        HandleGreyItems()
    End Sub

    ''' <summary>
    ''' The current type text is passed in as the starting selection. On OK the chosen extensions
    ''' are joined with "; ", for example .doc and .xls become ".doc; .xls". That is the separator
    ''' bnOK_Click splits on.
    ''' </summary>
    Private Sub bnSelectType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnSelectType.Click
        Using Log.InfoCall
            Using selector As New SelectFileTypeDlg(uteType.Text.Trim)
                If selector.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Dim selected As List(Of String) = selector.SelectedExtensions
                    Dim value As String = ""
                    For Each ext As String In selected
                        If value.Length > 0 Then
                            value = value & "; " & ext
                        Else
                            value = ext
                        End If
                    Next
                    uteType.Text = value
                End If
            End Using
            ' Runs even when the selector is cancelled, so OK reflects whatever the type field now
            ' holds.
            HandleGreyItems()
        End Using ' Info call
    End Sub

    Private Sub bnBrowseForFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnBrowseForFolder.Click
        Using Log.InfoCall
            Dim folderDlg As New FolderBrowserDialog
            folderDlg.Description = "Select the folder containing the files you would like to audit."
            ' Seeds the browser with the typed path so it opens there.
            folderDlg.SelectedPath = uteFolder.Text

            If folderDlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                uteFolder.Text = folderDlg.SelectedPath
            End If
            HandleGreyItems()
        End Using ' Info call
    End Sub

    Private Sub bnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnOK.Click
        Using Log.InfoCall
            ' The lock is released in the Finally block, so an exception while the filters are
            ' rebuilt still unlocks the rule.
            rule.LockRule()
            Try
                rule.RuleName = uteRuleName.Text.Trim

                ' Clearing before adding means clicking OK again rebuilds the filters instead of
                ' piling up duplicates.
                rule.EmptyUserFilters()
                rule.EmptyGroupFilters()
                rule.EmptyFilenameFilters()
                rule.AddUserFilter("*", True)     ' Monitor everyone

                ' Name
                Dim nameString As String = ""
                Dim pathString As String = ""

                ' Set the filename
                If rbType.Checked Then  ' Overwrite name to expected
                    nameString = uteType.Text.Trim
                    pathString = "*{0}"
                End If
                ' FilesEnding With
                If rbEnding.Checked Then
                    nameString = uteEnding.Text.Trim
                    pathString = "*{0}.*"
                End If
                ' Files starting With
                If rbStarting.Checked Then
                    nameString = uteStarting.Text.Trim
                    pathString = "\{0}*.*"
                End If
                ' Wildcard
                If rbWildcard.Checked Then
                    nameString = uteWildcard.Text.Trim
                    pathString = "\{0}"
                End If

                ' Get the filepath
                Dim locationString As String = ""
                ' Sub folder
                If rbFolder.Checked Then
                    locationString = uteFolder.Text.Trim
                End If
                ' Anywhere on the server
                If rbAnywhere.Checked Then
                    locationString = "*"
                End If
                ' normalize the locationstring
                If locationString.Substring(locationString.Length - 1) <> "\" Then
                    locationString = locationString & "\"
                End If

                ' Each semicolon-separated piece becomes its own filter. Only the type option
                ' skips empty pieces, so an ending of "GL;" yields both *GL.* and *.* filters.
                Dim nameArray() As String = nameString.Split(";"c)
                For Each ext As String In nameArray
                    ext = ext.Trim
                    If rbType.Checked Then
                        If ext.Length = 0 Then Continue For
                        ' Types need to end with a dot
                        If ext.Substring(0, 1) <> "." Then
                            ext = "." & ext
                        End If
                    End If
                    ' Put it together
                    Dim fileString As String = locationString & String.Format(pathString, ext)
                    ' Remove duplicates
                    Do While fileString.IndexOf("\\") > 0
                        fileString = fileString.Replace("\\", "\")
                    Loop
                    rule.AddFileNameFilter(fileString, True)
                Next

                ' Set all of the other properites
                rule.Operations = 935       ' all but list folder/read data, read attributes, write attributes, read extended attributes and write extended attributes
                rule.ResponseType = 1       ' email to admin
                rule.IsFilteringAuditStorms = True
                rule.IsApplyingToFiles = True
                ' The rule is set to apply to files but not to folders.
                rule.IsApplyingToFolders = False

            Finally
                rule.UnlockRule()
            End Try
        End Using ' Info call
    End Sub

    ''' <summary>
    ''' Each hover builds a fresh tooltip and attaches it to the control that raised the event,
    ''' which is taken from sender.
    ''' </summary>
    Private Sub upbEnding_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles upbEnding.MouseHover
        Dim text As String = "This filter is referring to the characters in the actual filename.  " & vbLf
        text &= "A filter designating files ending with GL will return 2004GL.doc " & vbLf
        text &= "and 2005GL.xls, etc."
        Dim info As New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo(text, Infragistics.Win.ToolTipImage.Info, "What's this?", Infragistics.Win.DefaultableBoolean.True)
        info.Appearance.BackColor = Color.White
        info.Appearance.BackColor2 = Color.Cornsilk
        info.Appearance.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop
        info.Appearance.ForeColor = Color.Black

        Dim temp As Control = CType(sender, Control)
        ' Zero is passed to the tooltip manager's auto-pop delay before the tip is shown.
        uttmTips.AutoPopDelay = 0
        uttmTips.SetUltraToolTip(temp, info)
        uttmTips.ShowToolTip(temp)
    End Sub

    ''' <summary>
    ''' Same tooltip setup as the ending icon, with text about filename prefixes.
    ''' </summary>
    Private Sub upbStarting_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles upbStarting.MouseHover
        Dim text As String = "This filter is referring to the characters in the actual filename.  " & vbLf
        text &= "A filter designating files starting with MAN will return " & vbLf
        text &= "Management.doc and Manhours.ppt, etc."
        Dim info As New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo(text, Infragistics.Win.ToolTipImage.Info, "What's this?", Infragistics.Win.DefaultableBoolean.True)
        info.Appearance.BackColor = Color.White
        info.Appearance.BackColor2 = Color.Cornsilk
        info.Appearance.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop
        info.Appearance.ForeColor = Color.Black

        Dim temp As Control = CType(sender, Control)
        uttmTips.AutoPopDelay = 0
        uttmTips.SetUltraToolTip(temp, info)
        uttmTips.ShowToolTip(temp)
    End Sub

    ''' <summary>
    ''' The text tells the user that a left click opens the picture shown by upnWildcard_Click.
    ''' </summary>
    Private Sub upnWildcard_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles upnWildcard.MouseHover
        Dim text As String = "This filter is referring to DOS-styled wildcards (? and *).  " & vbLf
        text &= "A filter of gl*.xls will return match gl2003.xls and gl2004.xls, etc. " & vbLf & vbLf
        text &= "Left click for a more detailed explanation."
        Dim info As New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo(text, Infragistics.Win.ToolTipImage.Info, "What's this?", Infragistics.Win.DefaultableBoolean.True)
        info.Appearance.BackColor = Color.White
        info.Appearance.BackColor2 = Color.Cornsilk
        info.Appearance.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop
        info.Appearance.ForeColor = Color.Black

        Dim temp As Control = CType(sender, Control)
        uttmTips.AutoPopDelay = 0
        uttmTips.SetUltraToolTip(temp, info)
        uttmTips.ShowToolTip(temp)
    End Sub

    ''' <summary>
    ''' Shows the wildcard help image modally and disposes the dialog once it closes.
    ''' </summary>
    Private Sub upnWildcard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles upnWildcard.Click
        Using Log.InfoCall

            Dim dlg As New ViewPictureDlg(My.Resources.FilenameWildcards)
            dlg.ShowDialog()
            dlg.Dispose()

        End Using   ' Info call
    End Sub

End Class
