Imports System.Data.SQLite
Imports FileSureCommon

Partial Public Class MachineViewExport

#Region " FigureOutFilterTimes "

    ' The range the filters ask for: the previous N hours/days/weeks/months/years up to now, or the
    ' custom range of the date and time pickers. False when the range is empty.
    Private Function FigureOutFilterTimes(ByRef startTime As DateTime, ByRef endTime As DateTime) As Boolean
        Using Log.InfoCall()
            If rbPrevious.Checked Then
                endTime = DateTime.Now
                startTime = PreviousStartTime(endTime, Convert.ToInt32(tbPreviousNo.Value), comboPrevious.SelectedIndex)
            Else
                ' The day comes from the date picker and the hour from the time picker, so a start
                ' time picker at 14:30 gives 14:30 on the day the start date picker holds.
                startTime = dtpStartDate.Value.Date + dtpStartTime.Value.TimeOfDay
                endTime = dtpEndDate.Value.Date + dtpEndTime.Value.TimeOfDay
            End If
            ' Equal times count as an empty range, yet both ByRef values have still been set.
            Return startTime < endTime
        End Using
    End Function

#End Region

#Region " QueryService "

    ' Thread body of LoadFromServiceOnOtherThread: the service writes the machines' records of the
    ' range into tempFile, SubQuery takes those that pass the filters, and the grids are given their
    ' row counts on the UI thread.
    Private Sub QueryService(ByVal machineList As Object)
        Using Log.InfoCall()
            Try
                ' A failed report is only logged, and the code goes on to open whatever tempFile
                ' holds; the TableExists checks below cope with tables that are absent.
                m_iFileSureService.GenerateReportAcrossMachines(m_startDateDT, m_endDateDT, tempFile, FileSureConfiguration.GetLogPath, CStr(machineList))
            Catch ex As Exception
                Log.Error(ex)
            End Try

            ' The connection to the previous report is closed before it is replaced, so only one
            ' stays open.
            If m_conn IsNot Nothing Then
                m_conn.Close()
            End If
            m_conn = New SQLiteConnection("Data Source=" & tempFile)
            m_conn.Open()
            ' Paging state starts over, so reading begins at the first record of the new file.
            m_startingOrderNo = 0
            m_sizeOfLoadedPage = 0
            m_databaseMinTime = m_startDateDT
            m_databaseMaxTime = m_endDateDT

            Dim filters As New DataFilters
            FillInDataFilters(filters)
            m_whereClause = ""
            ' Both bounds are turned into Unix seconds for the eventTime comparison, and the
            ' filter conditions are joined after a fixed "and".
            Dim whereStr As String = String.Format("where eventTime >= {0} and eventTime <= {1} and {2}", _
                New DateTimeOffset(m_startDateDT).ToUnixTimeSeconds(), New DateTimeOffset(m_endDateDT).ToUnixTimeSeconds(), _
                filters.BuildWhereClauseWithoutWhereKeyword())
            If TableExists("AuditRecords") Then
                BuildTempTable(whereStr)
                CountRecords()
            Else
                ' With no AuditRecords table the audit grid gets zero rows.
                m_noOfRecords = 0
            End If

            dsetEvents = New DataSet
            dsetEventLog = New DataSet
            If TableExists("SystemEvents") Then
                Call New SQLiteDataAdapter("select * from SystemEvents", m_conn).Fill(dsetEvents)
            Else
                ' An empty table is added so that Tables(0) exists when the row count is read on
                ' the UI thread.
                dsetEvents.Tables.Add()
            End If
            If TableExists("EventLog") Then
                Call New SQLiteDataAdapter("select * from EventLog", m_conn).Fill(dsetEventLog)
            Else
                dsetEventLog.Tables.Add()
            End If
            m_dataFilters = filters

            ' BeginInvoke queues the count updates on the UI thread without waiting, and it runs
            ' only after both data sets are filled.
            BeginInvoke(New MethodInvoker(Sub()
                                              uDataSource.Rows.SetCount(CInt(m_noOfRecords))
                                              udsEvents.Rows.SetCount(dsetEvents.Tables(0).Rows.Count)
                                              udsEventLogData.Rows.SetCount(dsetEventLog.Tables(0).Rows.Count)
                                              HandleGreyItems()
                                          End Sub))
        End Using
    End Sub

#End Region

End Class
