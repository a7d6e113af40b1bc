' Edits a list of file name filters as text, one "Include: spec" or "Exclude: spec" a line, the
' way the filter lists show them. A line without either prefix is an include.
Public Class EditFilterListDlg
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The caller's list until OK is clicked, then a new list parsed from the text; the passed-in
    ''' list is never changed, so read m_filters back after an OK result.
    ''' </summary>
    Public m_filters As List(Of GlobalFuncs.ViewFilter)
    Friend WithEvents tbFilters As System.Windows.Forms.TextBox
    Friend WithEvents bnOK As System.Windows.Forms.Button
    Friend WithEvents bnCancel As System.Windows.Forms.Button

    ''' <summary>
    ''' Lays out the controls in code, then fills the text box with one line per filter, in list
    ''' order.
    ''' </summary>
    Sub New(ByVal filters As List(Of GlobalFuncs.ViewFilter))
        m_filters = filters

        tbFilters = New System.Windows.Forms.TextBox
        tbFilters.Multiline = True
        tbFilters.ScrollBars = ScrollBars.Both
        tbFilters.WordWrap = False
        tbFilters.SetBounds(8, 8, 464, 300)
        tbFilters.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        bnOK = New System.Windows.Forms.Button
        bnOK.SetBounds(316, 316, 75, 23)
        bnOK.Text = "OK"
        bnOK.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        bnCancel = New System.Windows.Forms.Button
        bnCancel.SetBounds(397, 316, 75, 23)
        bnCancel.Text = "Cancel"
        bnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        bnCancel.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        ' Only Cancel carries a DialogResult; OK closes a dialog shown with ShowDialog by setting
        ' Me.DialogResult in its click handler.
        Me.Controls.AddRange(New Control() {tbFilters, bnOK, bnCancel})
        Me.CancelButton = bnCancel
        Me.ClientSize = New System.Drawing.Size(480, 347)
        Me.Text = "Edit file filters"
        Me.StartPosition = FormStartPosition.CenterParent

        Dim lines As New List(Of String)
        For Each vf As GlobalFuncs.ViewFilter In filters
            lines.Add(If(vf.isInclude, "Include: ", "Exclude: ") & vf.specification)
        Next
        ' Two filters give two lines, such as "Include: *.txt" followed by "Exclude: *.tmp".
        tbFilters.Text = String.Join(Environment.NewLine, lines.ToArray())
    End Sub

    Private Sub bnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnOK.Click
        m_filters = New List(Of GlobalFuncs.ViewFilter)
        For Each line As String In tbFilters.Lines
            Dim spec As String = line.Trim()
            Dim bInclude As Boolean = True
            ' Both prefixes are 8 characters long, so Substring(8) drops exactly the prefix;
            ' matching ignores case, so "exclude:*.log" becomes an exclude of "*.log".
            If spec.StartsWith("Exclude:", StringComparison.OrdinalIgnoreCase) Then
                bInclude = False
                spec = spec.Substring(8).Trim()
            ElseIf spec.StartsWith("Include:", StringComparison.OrdinalIgnoreCase) Then
                spec = spec.Substring(8).Trim()
            End If
            ' Blank lines, and lines holding only a prefix, are dropped rather than added as empty
            ' specifications.
            If spec.Length > 0 Then
                m_filters.Add(New GlobalFuncs.ViewFilter(spec, bInclude))
            End If
        Next
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
End Class
