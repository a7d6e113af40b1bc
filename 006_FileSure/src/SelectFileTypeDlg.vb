' Lets the user pick file types from a grid built from the registered file types, preselecting
' rows that match a semicolon-separated extension string passed to the constructor. The load
' handler groups the enumerated entries into a two-column table, binds it to the grid, then
' selects the matching rows. Clicking OK copies the Extension cell of each selected row into a
' list, which SelectedExtensions returns to the caller.
Imports TracerX
Imports Utility

Public Class SelectFileTypeDlg
    ''' <summary>
    ''' Filled only by the OK handler, and each entry is a whole Extension cell, which may hold
    ''' several values joined by "; ".
    ''' </summary>
    Private m_selectedList As List(Of String) = New List(Of String)
    Private m_defaultExts As String

    Public Sub New(ByVal exts As String)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_defaultExts = exts
    End Sub

    Private Sub SelectFileTypeDlg_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dic As New Dictionary(Of String, String)

        Dim colExt As System.Data.DataColumn

        Dim dtTypes As System.Data.DataTable

        Dim list As List(Of ThreeStrings) = Utility.UsefulFunctions.EnumRegisteredFileTypes()

        For Each typeInfo As ThreeStrings In list
            ' Entries that share the same m_str2 collapse into one row, so m_str1 values "a" and
            ' then "b" produce the Extension text "a; b".
            If dic.ContainsKey(typeInfo.m_str2) Then
                dic.Item(typeInfo.m_str2) = dic.Item(typeInfo.m_str2) + "; " + typeInfo.m_str1
            Else
                dic.Item(typeInfo.m_str2) = typeInfo.m_str1
            End If
        Next

        ' create a table to hold the file types
        dtTypes = New System.Data.DataTable("Types")

        colExt = New System.Data.DataColumn("Description", GetType(System.String))
        dtTypes.Columns.Add(colExt)

        colExt = New System.Data.DataColumn("Extension", GetType(System.String))
        dtTypes.Columns.Add(colExt)

        For Each kvp As KeyValuePair(Of String, String) In dic
            Dim newRow As System.Data.DataRow = dtTypes.NewRow()

            newRow("Description") = kvp.Key
            newRow("Extension") = kvp.Value
            dtTypes.Rows.Add(newRow)
        Next

        Me.ugTypes.DataSource = dtTypes

        'Select the rows of the default extensions
        Dim selectedExts() As String = m_defaultExts.Split(CChar(";"))

        For Each row As Infragistics.Win.UltraWinGrid.UltraGridRow In Me.ugTypes.Rows
            Dim ext As String = CStr(row.Cells("Extension").Value)
            ' Splitting on ";" leaves a leading space after each "; " join, and the Trim below
            ' removes it so the match still works.
            Dim extParts() As String = ext.Split(CChar(";"))
            Dim matched As Boolean = False

            For Each selExt As String In selectedExts
                ' A row is preselected when any extension in its Extension cell equals one
                ' trimmed, case-insensitive entry.
                For Each part As String In extParts
                    If part.ToLower.Trim = selExt.ToLower.Trim Then
                        matched = True
                        Exit For
                    End If
                Next
                If matched Then
                    Me.ugTypes.Selected.Rows.Add(row)
                    Exit For
                End If
            Next
        Next
    End Sub

    Private Sub bnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnOK.Click
        Dim ext As String

        ' Reads the grid's current selection, which includes the rows preselected at load, so
        ' pressing OK without changes returns the rows matching the defaults.
        For Each row As Infragistics.Win.UltraWinGrid.UltraGridRow In Me.ugTypes.Selected.Rows
            ext = CStr(row.Cells("Extension").Value)
            m_selectedList.Add(ext)
        Next
    End Sub

    Public Function SelectedExtensions() As List(Of String)
        Return m_selectedList
    End Function


End Class
