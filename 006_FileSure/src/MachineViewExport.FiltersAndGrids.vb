' Gathers the form's filter settings and the audit grid's filter-row entries into a DataFilters
' value, then compares it with m_dataFilters to show or clear a "filters changed" warning and to
' enable the Apply button. The audit grid is fed on demand: each UltraDataSource cell request goes
' through GetRow, which calls EnsureAvailable to keep a window of SubQuery rows from the SQLite
' connection cached in m_ds. m_startingOrderNo and m_sizeOfLoadedPage describe that window. Most
' change handlers in the form simply re-run HandleGreyItems. The rest turns event and event-log
' rows into display text and handles Excel export and print preview for the grids.
Imports System
Imports System.Data
Imports System.Data.SQLite
Imports Infragistics
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinDataSource
Imports TracerX
Imports System.IO
Imports FileSureCommon
Imports Utility

Partial Public Class MachineViewExport
    Inherits System.Windows.Forms.Form

#Region "Filtering Data and Data Response"

    ''' <summary>
    ''' Fills the caller's DataFilters in place. HandleGreyItems passes a fresh instance, so fields
    ''' skipped by the date branch keep their default values. Cell values and filter operators are
    ''' read straight from the filter row of uAuditGrid, so the result matches what the user has
    ''' typed even before it is applied.
    ''' </summary>
    Private Sub FillInDataFilters(ByRef dataFilter As DataFilters)
        Using Log.InfoCall
            With dataFilter
                .m_bPreviousDateRange = rbPrevious.Checked

                If .m_bPreviousDateRange Then
                    .m_previousNo = Convert.ToInt32(tbPreviousNo.Value)
                    ' A count of zero is stored as 1, so "previous 0" filters the same way as
                    ' "previous 1".
                    If .m_previousNo = 0 Then .m_previousNo = 1
                    ' Stores the combo position, not its text, so reordering the combo's items
                    ' changes what a saved type means.
                    .m_previousType = comboPrevious.SelectedIndex
                Else
                    .m_startDate = dtpStartDate.Value.Date
                    ' Only the time of day is taken from the time pickers, added to today's date.
                    ' For example, a picker showing 14:30 on any date yields today at 14:30. The
                    ' date part comes from the separate date picker.
                    .m_startTime = DateTime.Now.Date + dtpStartTime.Value.TimeOfDay
                    .m_stopDate = dtpEndDate.Value.Date
                    .m_stopTime = DateTime.Now.Date + dtpEndTime.Value.TimeOfDay
                End If
                .m_bShowAllowedOperations = ucbShowSuccessful.Checked
                .m_bShowDeniedOperations = ucbShowDenied.Checked
                .m_bShowOpens = ucbOpen.Checked
                .m_bShowReads = ucbRead.Checked
                .m_bShowWrites = ucbWrite.Checked
                .m_bShowRenames = ucbRename.Checked
                .m_bShowDeletes = ucbDelete.Checked
                .m_bShowSecurityChanges = ucbSetSecurity.Checked

                .m_bShowFolders = ucbShowFolders.Checked
                .m_bShowFiles = ucbShowFiles.Checked
                .m_bShowCreations = ucbShowCreations.Checked
                ' The non-creation flag is taken from ucbShowOpens, while ucbOpen drives
                ' m_bShowOpens.
                .m_bShowNonCreations = ucbShowOpens.Checked

                ' Index 0 counts as "no program filter" and is stored as an empty string. Any
                ' later entry is stored by its displayed text.
                If comboProgramFilter.SelectedIndex > 0 Then
                    .m_programFilter = comboProgramFilter.Text
                Else
                    .m_programFilter = ""
                End If

                .m_bShowFixedDrive = ucbFixedDrives.Checked
                .m_bShowCDDVDDrive = ucbCDDVDDrives.Checked
                .m_bShowRemoveableDrive = ucbRemovableDrives.Checked
                .m_bShowNetworkDrive = ucbNetworkDrives.Checked

                ' grid filters:
                .m_calculatedStartTime = m_startDateDT
                .m_calculatedEndTime = m_endDateDT
                ' Filter cells are found by position in Cells.All (1 here, 3 for the user cell
                ' below), so reordering or inserting grid columns changes which filter is read.
                Dim fileNameCell As UltraGridFilterCell = DirectCast(uAuditGrid.Rows.FilterRow.Cells.All(1), UltraGridFilterCell)

                ' Operators other than these seven leave m_fileNameFilterType at whatever value it
                ' already held.
                Select Case fileNameCell.FilterOperator
                    Case FilterComparisionOperator.Like
                        .m_fileNameFilterType = TextFilterTypes.tftLike
                    Case FilterComparisionOperator.Contains
                        .m_fileNameFilterType = TextFilterTypes.tftContains
                    Case FilterComparisionOperator.StartsWith
                        .m_fileNameFilterType = TextFilterTypes.tftStartsWith
                    Case FilterComparisionOperator.EndsWith
                        .m_fileNameFilterType = TextFilterTypes.tftEndsWith
                    Case FilterComparisionOperator.Match
                        .m_fileNameFilterType = TextFilterTypes.tftMatch
                    Case FilterComparisionOperator.Equals
                        .m_fileNameFilterType = TextFilterTypes.tftEqual
                    Case FilterComparisionOperator.NotEquals
                        .m_fileNameFilterType = TextFilterTypes.tftNotEqual
                End Select

                ' Both DBNull and Nothing become an empty filter string, so an untouched filter
                ' cell compares equal to a filter that was never set.
                If IsDBNull(fileNameCell.Value) Or fileNameCell.Value Is Nothing Then
                    .m_fileNameFilter = ""
                Else
                    .m_fileNameFilter = CStr(fileNameCell.Value)
                End If

                ' Same mapping as the file name cell, applied to the cell at position 3 for the
                ' user name filter.
                Dim UserCell As UltraGridFilterCell = DirectCast(uAuditGrid.Rows.FilterRow.Cells.All(3), UltraGridFilterCell)
                Select Case UserCell.FilterOperator
                    Case FilterComparisionOperator.Like
                        .m_userNameFilterType = TextFilterTypes.tftLike
                    Case FilterComparisionOperator.Contains
                        .m_userNameFilterType = TextFilterTypes.tftContains
                    Case FilterComparisionOperator.StartsWith
                        .m_userNameFilterType = TextFilterTypes.tftStartsWith
                    Case FilterComparisionOperator.EndsWith
                        .m_userNameFilterType = TextFilterTypes.tftEndsWith
                    Case FilterComparisionOperator.Match
                        .m_userNameFilterType = TextFilterTypes.tftMatch
                    Case FilterComparisionOperator.Equals
                        .m_userNameFilterType = TextFilterTypes.tftEqual
                    Case FilterComparisionOperator.NotEquals
                        .m_userNameFilterType = TextFilterTypes.tftNotEqual
                End Select

                If IsDBNull(UserCell.Value) Or UserCell.Value Is Nothing Then
                    .m_userNameFilter = ""
                Else
                    .m_userNameFilter = CStr(UserCell.Value)
                End If
            End With
        End Using
    End Sub

    ''' <summary>
    ''' Keeps control enablement consistent and flags when the chosen filters differ from the
    ''' applied ones. It returns at once until bFormIsLoaded is set, so change events raised while
    ''' the form is being built do nothing.
    ''' </summary>
    Private Sub HandleGreyItems()
        If bFormIsLoaded = False Then Return
        ' Custom date rage items and Previous number of days:
        tbPreviousNo.Enabled = rbPrevious.Checked
        comboPrevious.Enabled = rbPrevious.Checked
        dtpStartDate.Enabled = Not rbPrevious.Checked
        dtpStartTime.Enabled = Not rbPrevious.Checked
        dtpEndDate.Enabled = Not rbPrevious.Checked
        dtpEndTime.Enabled = Not rbPrevious.Checked
        bnSelectComputers.Enabled = cbRemoteComputer.Checked
        ucbShowCreations.Enabled = ucbOpen.Checked
        ucbShowOpens.Enabled = ucbOpen.Checked

        ' Some cross combinations of Network Options:
        cbLocalComputer.Enabled = Not cbAllComputers.Checked
        cbRemoteComputer.Enabled = Not cbAllComputers.Checked
        ' This overwrites the value set a few lines above, so the select button also requires the
        ' remote checkbox to be enabled, not just checked.
        bnSelectComputers.Enabled = (cbRemoteComputer.Checked And cbRemoteComputer.Enabled)
        ' Apply is enabled when the local box is checked, when the remote box is checked with at
        ' least one entry in m_machines, or when all computers is checked. For example, remote
        ' checked with zero machines and the other two unchecked leaves Apply disabled.
        bnApply.Enabled = (cbLocalComputer.Checked Or ((cbRemoteComputer.Checked = True And m_machines.Count > 0))) Or cbAllComputers.Checked

        Dim filtersChanged As Boolean
        Dim testFilters As New DataFilters
        FillInDataFilters(testFilters)

        ' Rebuilds the filters from the current controls and compares them with the applied set
        ' using the DataFilters = operator. Any difference turns the labels into a red prompt to
        ' click Apply.
        filtersChanged = Not (testFilters = m_dataFilters)

        If filtersChanged Then
            ' The same warning text goes to all three detail labels, and the Else branch clears
            ' all three, so they always agree.
            lblExecutionHistoryDetails.Text = "Recorded activity does not match the filters above.  Click the apply button."
            lblExecutionHistoryDetails.ForeColor = Color.DarkRed
            lblExecutionHistoryDetails2.Text = "Recorded activity does not match the filters above.  Click the apply button."
            lblExecutionHistoryDetails2.ForeColor = Color.DarkRed
            lblExecutionHistoryDetails3.Text = "Recorded activity does not match the filters above.  Click the apply button."
            lblExecutionHistoryDetails3.ForeColor = Color.DarkRed
        Else
            lblExecutionHistoryDetails.Text = ""
            lblExecutionHistoryDetails.ForeColor = Color.Black
            lblExecutionHistoryDetails2.Text = ""
            lblExecutionHistoryDetails2.ForeColor = Color.Black
            lblExecutionHistoryDetails3.Text = ""
            lblExecutionHistoryDetails3.ForeColor = Color.Black
        End If
        UpdateRowCountDisplay()

        ' The "###,###,###" format adds group separators, so 1234567 becomes "1,234,567 records".
        ' A count of zero produces no digits, leaving just " records".
        EventCount.Text = Format(udsEvents.Rows.Count, "###,###,###") + " records"
        EventLogCount.Text = Format(udsEventLogData.Rows.Count, "###,###,###") + " records"
    End Sub


#End Region

#Region "Data Cache And Query"

    ''' <summary>
    ''' Reloads the page cache only when the zero-based grid row falls outside [m_startingOrderNo,
    ''' m_startingOrderNo + m_sizeOfLoadedPage). Otherwise it does nothing, so repeated requests for
    ''' nearby rows cost no query.
    ''' </summary>
    Private Sub EnsureAvailable(ByVal row As Integer)

        If m_startingOrderNo > row Or (m_startingOrderNo + m_sizeOfLoadedPage) <= row Then
            Trace.WriteLine("Loading row: " + row.ToString)

            Dim i As Integer = 1
            ' The page size defaults to 1 when umePageSize is empty.
            If Not umePageSize.Value Is Nothing Then i = CInt(umePageSize.Value)

            ' Adjust to read some early as well??
            m_ds = New DataSet()
            ' The page starts 10% of a page before the requested row and loads 110% of a page, so
            ' scrolling back a little stays cached. Worked example: with page size 1000 and row
            ' 5000, startRowId is 4900 and loadingCount is 1100. The query reads rowId >= 4901,
            ' because rowId counts from 1 while grid rows count from 0.
            Dim startRowId As Integer = row - 0.1 * i
            ' Clamped so that rows near the top start at grid row 0 (rowId 1).
            If startRowId < 0 Then startRowId = 0

            Me.Cursor = Cursors.WaitCursor
            ' load the page:
            Dim loadingCount As Integer = i * 1.1
            Dim [select] As String = String.Format("SELECT * FROM SubQuery where rowId >= {0} limit {1};", startRowId + 1, loadingCount)

            ' Opens a transaction only if none is marked open. The Finally block ends it whenever
            ' the flag is set, so m_bInTransaction is always False when this method returns, even
            ' if Fill throws.
            If m_bInTransaction = False Then
                ' start transaction:
                Dim trans As New SQLiteCommand("Begin;", m_conn)
                trans.ExecuteScalar()
                m_bInTransaction = True
            End If

            Try
                m_da = New SQLiteDataAdapter([select], m_conn)
                m_da.Fill(m_ds)
            Finally
                If m_bInTransaction Then
                    Dim trans As New SQLiteCommand("End;", m_conn)
                    trans.ExecuteScalar()
                    m_bInTransaction = False
                End If

                ' Restored inside Finally, so a failed read does not leave the wait cursor
                ' showing.
                Me.Cursor = Cursors.Default
            End Try
            ' The window size is the number of rows actually returned, so near the end of SubQuery
            ' the cached window is shorter than loadingCount.
            m_sizeOfLoadedPage = m_ds.Tables(0).Rows.Count
            ' Grid row m_startingOrderNo corresponds to row 0 of m_ds.Tables(0). GetRow relies on
            ' this offset.
            m_startingOrderNo = startRowId
        End If
    End Sub

    ''' <summary>
    ''' Converts a zero-based grid row into an AuditRecord by making sure its page is cached, then
    ''' indexing relative to the page start. For example, with a page starting at 4900, grid row
    ''' 5000 reads Rows(100).
    ''' </summary>
    Public Function GetRow(ByVal row As Integer) As AuditRecord
        EnsureAvailable(row)
        Dim rowZero As System.Data.DataRow = m_ds.Tables(0).Rows(row - m_startingOrderNo)
        Dim i As Integer = CInt(rowZero(0))

        Return New AuditRecord(rowZero)
    End Function

    Private Sub uDataSource_InitializeRowsCollection(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinDataSource.InitializeRowsCollectionEventArgs) Handles uDataSource.InitializeRowsCollection
        ' The grid requests cells only for rows counted here, so the audit grid starts with one
        ' row until the count is changed.
        e.Rows.SetCount(1)   ' 1 row initially
    End Sub

    ''' <summary>
    ''' Supplies audit grid cells on request. CacheData = False makes the data source ask again
    ''' every time, so values always come through GetRow and the current m_bShowFullPath.
    ''' </summary>
    Private Sub uDataSource_CellDataRequested(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinDataSource.CellDataRequestedEventArgs) Handles uDataSource.CellDataRequested
        e.CacheData = False
        ' Add the calculated columns:

        If e.Row.Band.ParentBand Is Nothing Then ' top level band:
            ' Top-level rows use their own index as the SubQuery position.
            Dim record As AuditRecord = Me.GetRow(e.Row.Index)
            Select Case e.Column.Key
                Case "Time"
                    e.Data = record.m_requestTime
                Case "Filename"
                    Dim fileName As String = record.m_fileName
                    If m_bShowFullPath Then
                        e.Data = fileName
                    Else
                        e.Data = Path.GetFileName(fileName)
                    End If
                Case "User"
                    e.Data = record.m_UserName
                Case "Operation"
                    e.Data = record.FriendlyOperation
                Case "OperationNo"
                    e.Data = record.m_OpNumber
            End Select
        End If
        ' Child rows in the OperationContext band have no record of their own. They show fields of
        ' the parent row's AuditRecord, fetched by the parent's index.
        If e.Row.Band.Key = "OperationContext" Then
            Dim parentRecord As AuditRecord = Me.GetRow(e.Row.ParentRow.Index)
            If e.Column.Key = "Details" Then
                ' For operation 0 the details are a comma list of the access flags. For example,
                ' read and delete give "Read, Delete", and no flags give an empty string.
                If parentRecord.m_OpNumber = 0 Then
                    Dim details As String = ""
                    If parentRecord.m_ReadAccess Then
                        details = "Read"
                    End If

                    If parentRecord.m_WriteAccess Then
                        If details.Length = 0 Then
                            details = "Write"
                        Else
                            details = details + ", Write"
                        End If
                    End If

                    If parentRecord.m_DeleteAccess Then
                        If details.Length = 0 Then
                            details = "Delete"
                        Else
                            details = details + ", Delete"
                        End If
                    End If

                    e.Data = details
                End If

                ' Operation 6 shows m_renameTo, shortened to a file name unless full paths are on.
                ' Operation 21 below always shows it unshortened. Other operation numbers leave
                ' Details unset.
                If parentRecord.m_OpNumber = 6 Then
                    Dim renameTo As String = parentRecord.m_renameTo
                    If m_bShowFullPath Then
                        e.Data = renameTo
                    Else
                        e.Data = Path.GetFileName(renameTo)
                    End If
                End If

                If parentRecord.m_OpNumber = 21 Then
                    e.Data = parentRecord.m_renameTo
                End If
            End If

            If e.Column.Key = "Program Used" Then
                ' With no program name, the text depends on whether an accessing machine was
                ' recorded. If one was, its value is shown as the remote IP.
                If parentRecord.m_exeName.Length = 0 Then
                    If parentRecord.m_accessingMachine.Length = 0 Then
                        e.Data = "File accessed from a remote computer"
                    Else
                        e.Data = "Unknown. Remote IP: " + parentRecord.m_accessingMachine
                    End If
                ElseIf m_bShowFullPath Then
                    e.Data = parentRecord.m_exeName
                Else
                    e.Data = Path.GetFileName(parentRecord.m_exeName)
                End If
            End If
            If e.Column.Key = "Computer" Then
                e.Data = parentRecord.m_computerName
            End If

            If e.Column.Key = "DriveType" Then
                e.Data = parentRecord.m_driveType
            End If
        End If
    End Sub

#End Region

    Private Sub PreviousNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        HandleGreyItems()
    End Sub

    ''' <summary>
    ''' Like most change handlers here, this only re-runs HandleGreyItems, so enablement and the
    ''' warning follow every edit.
    ''' </summary>
    Private Sub CustomRange_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbCustomRange.CheckedChanged
        HandleGreyItems()
    End Sub

    Private Sub rbRemoteComputer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        HandleGreyItems()
    End Sub

    Private Sub rbLocalComputer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        HandleGreyItems()
    End Sub

    Private Sub cbRemoteMachines_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        HandleGreyItems()
    End Sub

    Private Sub ucbShowFolders_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ucbShowFolders.CheckedChanged
        HandleGreyItems()
    End Sub

    Private Sub ucbOnlyShowCreations_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ucbShowCreations.CheckedChanged
        HandleGreyItems()
    End Sub

    Private Sub rbThisMachine_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        HandleGreyItems()
    End Sub

    Private Sub rbRemoteMachine_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        HandleGreyItems()
    End Sub

    Private Sub cbOpRename_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        HandleGreyItems()
    End Sub

    Private Sub cbOpOpen_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        HandleGreyItems()
    End Sub

    Private Sub cbOpSecurity_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        HandleGreyItems()
    End Sub

    Private Sub cbOpRead_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        HandleGreyItems()
    End Sub

    Private Sub cbOpWrite_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        HandleGreyItems()
    End Sub

    Private Sub cbOpDelete_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        HandleGreyItems()
    End Sub

    Private Sub Previous_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbPrevious.CheckedChanged
        HandleGreyItems()
    End Sub

    Private Sub PreviousCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboPrevious.SelectedIndexChanged
        HandleGreyItems()
    End Sub

    Private Sub StartDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpStartDate.ValueChanged
        HandleGreyItems()
    End Sub

    Private Sub StartTime_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpStartTime.ValueChanged
        HandleGreyItems()
    End Sub

    Private Sub EndDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpEndDate.ValueChanged
        HandleGreyItems()
    End Sub

    Private Sub EndTime_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpEndTime.ValueChanged
        HandleGreyItems()
    End Sub

    ''' <summary>
    ''' A single handler serves both ucbOpen and ucbShowOpens, because the open checkbox also
    ''' enables the creation and non-creation options.
    ''' </summary>
    Private Sub ucbOpen_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ucbOpen.CheckedChanged, ucbShowOpens.CheckedChanged
        HandleGreyItems()
    End Sub

    Private Sub PreviousNo_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        HandleGreyItems()
    End Sub

    Private Sub ucbShowSuccessful_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ucbShowSuccessful.CheckedChanged

        HandleGreyItems()
    End Sub

    Private Sub ucbShowDenied_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ucbShowDenied.CheckedChanged

        HandleGreyItems()
    End Sub

    Private Sub ucbDelete_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ucbDelete.CheckedChanged
        HandleGreyItems()
    End Sub

    Private Sub ucbRename_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ucbRename.CheckedChanged
        HandleGreyItems()
    End Sub

    Private Sub ucbSetSecurity_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ucbSetSecurity.CheckedChanged
        HandleGreyItems()
    End Sub

    Private Sub ucbRead_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ucbRead.CheckedChanged
        HandleGreyItems()
    End Sub

    Private Sub ucbWrite_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ucbWrite.CheckedChanged
        HandleGreyItems()
    End Sub


    Private Sub comboProgramFilter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboProgramFilter.SelectedIndexChanged
        HandleGreyItems()
    End Sub

    Private Sub ucFixedDrives_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ucbFixedDrives.CheckedChanged
        HandleGreyItems()
    End Sub

    Private Sub ucbCDDVDDrives_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ucbCDDVDDrives.CheckedChanged
        HandleGreyItems()
    End Sub

    Private Sub ucbRemovableDrives_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ucbRemovableDrives.CheckedChanged
        HandleGreyItems()
    End Sub

    Private Sub ucbNetworkDrives_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ucbNetworkDrives.CheckedChanged
        HandleGreyItems()
    End Sub

    Private Sub ucbShowFiles_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ucbShowFiles.CheckedChanged
        HandleGreyItems()
    End Sub

    Private Sub ucbShowOpens_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        HandleGreyItems()
    End Sub

    ''' <summary>
    ''' Changes only how cells are displayed, not the filters. Because the audit source does not
    ''' cache cell data, Refresh makes Filename, Program Used and rename cells re-read with the new
    ''' setting.
    ''' </summary>
    Private Sub ucbShowFullPaths_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        m_bShowFullPath = ucbShowFullPaths.Checked
        uAuditGrid.Refresh()
    End Sub

    ''' <summary>
    ''' Maps grid rows to rows of dsetEvents table 0 by e.Row.Index, so the grid's row order must
    ''' match the table's order.
    ''' </summary>
    Private Sub udsEvents_CellDataRequested(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinDataSource.CellDataRequestedEventArgs) Handles udsEvents.CellDataRequested
        Dim row As DataRow = dsetEvents.Tables(0).Rows(e.Row.Index)

        Select Case e.Column.Key
            Case "Machine"
                ' A null Machine column is shown as an empty string.
                If row("Machine") Is DBNull.Value Then
                    e.Data = ""
                Else
                    e.Data = row("Machine")
                End If
            Case "Time"
                ' eventTime is read as a Long and converted with CTimeToDateTime.
                Dim eventTime As Long = row("eventTime")
                e.Data = UsefulFunctions.CTimeToDateTime(eventTime)
            Case "Level"
                ' Known category codes 0 to 4 get text. Any other code is shown as "unknown".
                Select Case CInt(row("category"))
                    Case 0
                        e.Data = "Success"
                    Case 1
                        e.Data = "Error"
                    Case 2
                        e.Data = "Warning"
                    Case 3
                        e.Data = "no no no"
                    Case 4
                        e.Data = "Information"
                    Case Else
                        e.Data = "unknown"
                End Select

            Case "Details"
                e.Data = row("eventText")
        End Select
    End Sub

    ''' <summary>
    ''' Exports uAuditGrid using the product name plus " Audit log" as the title.
    ''' </summary>
    Private Sub bnExportToExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnExportToExcel.Click
        Using Log.InfoCall
            FileSureCSharp.FileSureUtility.SaveToExcelFile(uAuditGrid, FileSureCommon.FileSureConfiguration.ProductName + " Audit log")
        End Using
    End Sub


    ''' <summary>
    ''' Both the print document and the preview dialog are added to Me.components, so they are
    ''' disposed together with the form. Cancelling the printer dialog returns before either one is
    ''' set up.
    ''' </summary>
    Private Sub bnPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnPrintPreview.Click
        Using Log.InfoCall()
            Dim printDocument As New Infragistics.Win.UltraWinGrid.UltraGridPrintDocument(Me.components)
            Dim uppdPrintPreviewDlg As New Infragistics.Win.Printing.UltraPrintPreviewDialog(Me.components)

            If pdSelectPrinter.ShowDialog <> Windows.Forms.DialogResult.OK Then Return

            printDocument.PrinterSettings = pdSelectPrinter.PrinterSettings
            printDocument.Grid = uAuditGrid

            printDocument.DefaultPageSettings.Landscape = True
            ' PageSettings margins are in hundredths of an inch, so 50 means half an inch on each
            ' side.
            printDocument.DefaultPageSettings.Margins.Left = 50
            printDocument.DefaultPageSettings.Margins.Right = 50
            uppdPrintPreviewDlg.Document = printDocument 'the UltraPrintPreviewDialog owns the printing and preview
            uppdPrintPreviewDlg.Name = "PrintPreviewDialog"
            uppdPrintPreviewDlg.PreviewSettings.Zoom = 1.0
            uppdPrintPreviewDlg.Document.DocumentName = FileSureCommon.FileSureConfiguration.ProductName + " Audit Log"
            uppdPrintPreviewDlg.Text = "text"
            uppdPrintPreviewDlg.ShowDialog(Me)
        End Using

    End Sub

    Private Sub bnExportToExcelEvents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnExportToExcelEvents.Click
        Using Log.InfoCall
            FileSureCSharp.FileSureUtility.SaveToExcelFile(ugEvents, FileSureCommon.FileSureConfiguration.ProductName + " Event log")
        End Using
    End Sub

    ''' <summary>
    ''' Same setup as the audit print preview, but for ugEvents with an " Events" document name.
    ''' </summary>
    Private Sub bnPrintEvents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnPrintEvents.Click
        Using Log.InfoCall()
            Dim printDocument As New Infragistics.Win.UltraWinGrid.UltraGridPrintDocument(Me.components)
            Dim uppdPrintPreviewDlg As New Infragistics.Win.Printing.UltraPrintPreviewDialog(Me.components)

            If pdSelectPrinter.ShowDialog <> Windows.Forms.DialogResult.OK Then Return

            printDocument.PrinterSettings = pdSelectPrinter.PrinterSettings
            printDocument.Grid = ugEvents

            printDocument.DefaultPageSettings.Landscape = True
            printDocument.DefaultPageSettings.Margins.Left = 50
            printDocument.DefaultPageSettings.Margins.Right = 50
            uppdPrintPreviewDlg.Document = printDocument 'the UltraPrintPreviewDialog owns the printing and preview
            uppdPrintPreviewDlg.Name = "PrintPreviewDialog"
            uppdPrintPreviewDlg.PreviewSettings.Zoom = 1.0
            uppdPrintPreviewDlg.Document.DocumentName = FileSureCommon.FileSureConfiguration.ProductName + " Events"
            uppdPrintPreviewDlg.Text = "text"
            uppdPrintPreviewDlg.ShowDialog(Me)
        End Using
    End Sub

    Private Sub ucbShowSpoofed_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        HandleGreyItems()
    End Sub

    Private Sub ucbShowNonSpoofed_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        HandleGreyItems()
    End Sub

    Private Sub uAuditGrid_AfterPerformAction(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.AfterUltraGridPerformActionEventArgs) Handles uAuditGrid.AfterPerformAction
        ' Grid actions such as scrolling or filtering can change the visible rows, so the count
        ' display is refreshed afterward.
        UpdateRowCountDisplay()
    End Sub

    Private Sub ucbShowCounts_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ucbShowCounts.CheckedChanged
        HandleGreyItems()
    End Sub

    Private Sub uAuditGrid_FilterCellValueChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.FilterCellValueChangedEventArgs) Handles uAuditGrid.FilterCellValueChanged
        Trace.WriteLine("Filter Cell Value Changed")
    End Sub

#Region "Event Log Footer"


    Private Sub uAuditGrid_AfterRowFilterChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.AfterRowFilterChangedEventArgs) Handles uAuditGrid.AfterRowFilterChanged
    End Sub

#End Region

    ''' <summary>
    ''' Reads rows of dsetEventLog table 0 by grid row index. Columns without a special case fall
    ''' back to the raw column with the same key, so any added grid column must match a column name
    ''' in the table.
    ''' </summary>
    Private Sub udsEventLogData_CellDataRequested(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinDataSource.CellDataRequestedEventArgs) Handles udsEventLogData.CellDataRequested
        Dim row As DataRow = dsetEventLog.Tables(0).Rows(e.Row.Index)

        Select Case e.Column.Key
            Case "Machine"
                e.Data = row("Machine")
            Case "Type"
                ' Only the six EVENTLOG_ constants get text. Any other type leaves e.Data unset.
                Select Case ColumnToInt32(row("eventType"))
                    Case EVENTLOG_SUCCESS
                        e.Data = "Success"
                    Case EVENTLOG_ERROR_TYPE
                        e.Data = "Error"
                    Case EVENTLOG_WARNING_TYPE
                        e.Data = "Warning"
                    Case EVENTLOG_INFORMATION_TYPE
                        e.Data = "Information"
                    Case EVENTLOG_AUDIT_SUCCESS
                        e.Data = "Audit Success"
                    Case EVENTLOG_AUDIT_FAILURE
                        e.Data = "Audit Failure"
                End Select
            Case "Time"
                ' Here eventTime is converted through ColumnToUInt64, while the events grid above
                ' reads it as a Long.
                e.Data = UsefulFunctions.CTimeToDateTime(ColumnToUInt64(row("eventTime")))
            Case "Source"
                e.Data = row("source")
            Case "Event"
                e.Data = ColumnToInt32(row("eventID"))
            Case "Details"
                e.Data = ColumnToString(row("eventText"))
            Case Else
                e.Data = row(e.Column.Key)
        End Select
    End Sub

    ''' <summary>
    ''' Fixes the display order of the event log columns from left to right, whatever order the data
    ''' source defines.
    ''' </summary>
    Private Sub ugEventLog_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles ugEventLog.InitializeLayout
        With e.Layout.Bands(0)
            .Columns("Machine").Header.VisiblePosition = 0
            .Columns("Type").Header.VisiblePosition = 1
            .Columns("Time").Header.VisiblePosition = 2
            .Columns("Event").Header.VisiblePosition = 3
            .Columns("Source").Header.VisiblePosition = 4
            .Columns("Details").Header.VisiblePosition = 5
        End With
    End Sub

    Private Sub ugEventLog_DoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles ugEventLog.DoubleClickRow
        Using Log.InfoCall
            If e.Row Is Nothing Then Return

            ' ListIndex is the row's position in the underlying list, not its on-screen position.
            ' It is used to index dsetEventLog table 0 for the details dialog.
            Dim row As DataRow = dsetEventLog.Tables(0).Rows(e.Row.ListIndex)
            Dim eventDetails As New FileSureCSharp.EventDetailsDlg(row)
            eventDetails.ShowDialog()
        End Using
    End Sub

    Private Sub bnExportToExcelEventLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnExportToExcelEventLog.Click
        Using Log.InfoCall()
            ' Unlike the other exports, the title here has no product name prefix.
            FileSureCSharp.FileSureUtility.SaveToExcelFile(ugEventLog, "Event Log")
        End Using
    End Sub
End Class
