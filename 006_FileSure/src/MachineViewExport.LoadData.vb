#Region " Imports "

#Region " Imports "

Imports System.IO
Imports System.Runtime.Serialization
Imports System.Runtime.Serialization.Formatters.Binary
Imports FileSureCommon
Imports FileSureCommon.FileSureConfiguration
Imports FileSureCSharp
Imports Utility.RALRAREXLog


#End Region

#End Region

Partial Public Class MachineViewExport

#Region " Methods "

#Region " InitDefaults "

    ''' <summary>
    ''' Puts the filter controls into their starting state. The relative range is the previous 12
    ''' hours, the custom range is preset to the month ending today (start one month back at
    ''' midnight, end today at 23:59:59), and every operation checkbox is ticked. Export stays
    ''' disabled until data has been loaded.
    ''' </summary>
    Private Sub InitDefaults()
        Using Log.InfoCall()

            Me.bnApply.Enabled = True
            Me.bnExport.Enabled = False
            Me.rbPrevious.Checked = True
            ' The integer is turned into the text "12" by implicit conversion.
            Me.tbPreviousNo.Text = 12
            Me.comboPrevious.Text = "hours"
            Me.dtpEndDate.MaxDate = DateTime.Today
            Me.dtpEndDate.Value = DateTime.Today
            Me.dtpStartDate.Value = Me.dtpEndDate.MaxDate.AddMonths(-1)
            Me.dtpStartTime.Value = DateTime.Today
            Me.dtpStartDate.MaxDate = DateTime.Today
            ' Adding a day and then taking one second off gives 23:59:59 today, so the end time
            ' covers the whole final day: today 00:00:00 becomes tomorrow 00:00:00, then 23:59:59.
            Me.dtpEndTime.Value = DateTime.Today.AddDays(1).AddSeconds(-1)

            Me.ucbSetSecurity.Checked = True
            Me.ucbRead.Checked = True
            Me.ucbWrite.Checked = True
            Me.ucbDelete.Checked = True
            Me.ucbRename.Checked = True
            Me.ucbOpen.Checked = True

        End Using
    End Sub

#End Region

#Region " LoadSettings "

    ''' <summary>
    ''' Restores the last saved filter settings from a binary file in the user's application data
    ''' folder, then fills udsMachines with one row per log subfolder. If the settings file is
    ''' missing, the current control values stay as they are.
    ''' </summary>
    Private Sub LoadSettings()
        Using Log.InfoCall()

            Dim filename As String = IO.Path.Combine( _
             Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), _
             "FileSureConsole.cfg")

            If File.Exists(filename) Then
                ' The three values are read back in the exact order SaveSettings writes them: the
                ' DataFilters object, the show-counts flag, then the page size. Changing the
                ' order, or adding a value on one side only, breaks reading files written earlier.
                Dim fs As New FileStream(filename, FileMode.Open)
                Try

                    Dim formatter As New BinaryFormatter

                    ' m_dataFilters is replaced only when this first read succeeds; on a
                    ' SerializationException the previous object and the control values remain.
                    m_dataFilters = DirectCast(formatter.Deserialize(fs), DataFilters)
                    With m_dataFilters
                        ' The flag selects which half of the stored range is applied: either the
                        ' relative count and unit index, or the four custom date and time values.
                        ' The other half keeps whatever the controls already held.
                        If .m_bPreviousDateRange Then
                            rbPrevious.Checked = True
                            tbPreviousNo.Text = Convert.ToString(.m_previousNo)
                            ' The stored type is an index into comboPrevious, so the combo's item
                            ' order must stay the same between saving and loading.
                            comboPrevious.SelectedIndex = .m_previousType
                        Else
                            rbCustomRange.Checked = True
                            dtpStartDate.Value = .m_startDate
                            dtpStartTime.Value = .m_startTime
                            dtpEndDate.Value = .m_stopDate
                            dtpEndTime.Value = .m_stopTime
                        End If

                        ucbShowSuccessful.Checked = .m_bShowAllowedOperations
                        ucbShowDenied.Checked = .m_bShowDeniedOperations
                        ucbOpen.Checked = .m_bShowOpens
                        ucbRead.Checked = .m_bShowReads
                        ucbWrite.Checked = .m_bShowWrites
                        ucbRename.Checked = .m_bShowRenames
                        ucbDelete.Checked = .m_bShowDeletes
                        ucbSetSecurity.Checked = .m_bShowSecurityChanges
                        ucbShowFolders.Checked = .m_bShowFolders
                        ucbShowFiles.Checked = .m_bShowFiles
                        ucbShowCreations.Checked = .m_bShowCreations
                        ucbShowOpens.Checked = .m_bShowNonCreations

                    End With
                    ' If this read or the next one fails, the checkboxes above have already been
                    ' updated; only the later values keep their prior state.
                    ucbShowCounts.Checked = DirectCast(formatter.Deserialize(fs), Boolean)

                    Dim nPageSize = DirectCast(formatter.Deserialize(fs), Integer)
                    Me.umePageSize.Value = nPageSize

                Catch ex As SerializationException

                    ' Only a SerializationException is logged and swallowed here; any other
                    ' exception leaves the method once the Finally block has closed the stream.
                    Utility.RALRAREXLog.Error(ex)

                Finally

                    ' Closing in Finally releases the file even when a read fails, so SaveSettings
                    ' can recreate it when the form closes.
                    fs.Close()

                End Try

            End If

            ' The machine list is rebuilt from scratch on every call.
            Me.udsMachines.Rows.Clear()
            ' A blank log folder setting skips the scan and leaves the machine list empty.
            If m_logFolder.Trim.Length > 0 Then
                Dim dirs() As String = Directory.GetDirectories(m_logFolder)
                For Each dir As String In dirs
                    Dim logs() As String
                    ' A subfolder whose files cannot be listed is logged and skipped, and the scan
                    ' carries on with the others.
                    Try

                        logs = Directory.GetFiles(dir, "*.bsa")

                    Catch ex As Exception

                        Log.Error(ex)
                        Continue For

                    End Try
                    ' Subfolders with no .bsa files get no row.
                    If logs.Length > 0 Then


                        ' Because the start value is DateTime.MinValue, the first log always
                        ' replaces it, and the loop ends with the newest write time. For example,
                        ' logs written at 09:00 and 10:30 give 10:30.
                        Dim lastLogWriteTime As DateTime = DateTime.MinValue

                        For Each slog As String In logs

                            ' This call also accepts a file path and returns that file's last
                            ' write time.
                            Dim dt As DateTime = Directory.GetLastWriteTime(slog)
                            If dt > lastLogWriteTime Then
                                lastLogWriteTime = dt

                            End If

                        Next
                        Dim dataRow As Infragistics.Win.UltraWinDataSource.UltraDataRow = _
                            udsMachines.Rows.Add()
                        ' Column 0 holds only the subfolder's own name, such as "PC01" for a path
                        ' ending in PC01; column 1 holds the newest log time.
                        dataRow(0) = IO.Path.GetFileName(dir)
                        dataRow(1) = lastLogWriteTime
                    End If
                Next

            End If
        End Using
    End Sub

#End Region

#Region " SaveSettings "
    ''' <summary>
    ''' Writes the current filter state to the same settings file LoadSettings reads, replacing any
    ''' earlier copy.
    ''' </summary>
    Private Sub SaveSettings()
        Using Log.InfoCall()

            ' Called first so the serialized object carries whatever FillInDataFilters sets on it
            ' from this form.
            FillInDataFilters(m_dataFilters)
            Dim filename As String = IO.Path.Combine( _
           Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), _
           "FileSureConsole.cfg")

            ' FileMode.Create truncates an existing file, so nothing from the previous save is
            ' kept.
            Dim fs As New FileStream(filename, FileMode.Create)
            Dim formatter As New BinaryFormatter


            Try

                ' The write order must match the reads in LoadSettings: filters, then the
                ' show-counts flag, then the page size.
                formatter.Serialize(fs, m_dataFilters)
                formatter.Serialize(fs, ucbShowCounts.Checked)

                ' Stored as Integer because LoadSettings unboxes the third value with DirectCast
                ' to Integer, which needs that exact boxed type.
                Dim nPageSize = CInt(umePageSize.Value)
                formatter.Serialize(fs, nPageSize)

            Catch ex As SerializationException

                Utility.RALRAREXLog.Error(ex)

            Finally

                fs.Close()

            End Try
        End Using
    End Sub

#End Region

#Region " SetupDataSource "

    ''' <summary>
    ''' Defines the column layout of the three grid data sources. The audit and event sources are
    ''' built only the first time; later calls just empty their rows. The event-log source is
    ''' cleared and rebuilt on every call.
    ''' </summary>
    Private Sub SetupDataSource()

        Using Log.InfoCall()

            ' Add columns and relationship(s)
            uDataSource.ReadOnly = True
            uDataSource.Rows.Clear()

            ' If columns already exist, the schema is kept and only the rows cleared above are
            ' removed.
            If uDataSource.Band.Columns.Count = 0 Then

                uDataSource.Band.Columns.Clear()
                uDataSource.Band.ChildBands.Clear()

                ' The parent band holds one row per audit record. OperationContext is a child
                ' band, so each record has expandable detail rows with four text columns.
                uDataSource.Band.Columns.Add("Time", GetType(DateTime))
                uDataSource.Band.Columns.Add("Filename", GetType(String))
                uDataSource.Band.Columns.Add("User", GetType(String))
                uDataSource.Band.Columns.Add("Operation", GetType(String))
                uDataSource.Band.Columns.Add("OperationNo", GetType(Integer))

                Dim ctx As Infragistics.Win.UltraWinDataSource.UltraDataBand = uDataSource.Band.ChildBands.Add("OperationContext")
                Dim column As Infragistics.Win.UltraWinDataSource.UltraDataColumn
                column = ctx.Columns.Add("Details", GetType(String))
                column = ctx.Columns.Add("Program Used", GetType(String))

                column = ctx.Columns.Add("Computer", GetType(String))

                column = ctx.Columns.Add("DriveType", GetType(String))

                ' The grid is bound only when the schema is first created.
                uAuditGrid.DataSource = uDataSource

            End If

            Me.udsEvents.ReadOnly = True
            Me.udsEvents.Rows.Clear()

            If udsEvents.Band.Columns.Count = 0 Then

                udsEvents.Band.Columns.Clear()
                udsEvents.Band.ChildBands.Clear()

                udsEvents.Band.Columns.Add("Machine", GetType(String))
                udsEvents.Band.Columns.Add("Time", GetType(DateTime))
                udsEvents.Band.Columns.Add("Level", GetType(String))
                udsEvents.Band.Columns.Add("Details", GetType(String))

                Me.ugEvents.DataSource = udsEvents

            End If


            ' Unlike the two sources above, this schema has no existence check, so its columns are
            ' dropped and recreated on each call before the grid is rebound.
            udsEventLogData.Band.Columns.Clear()
            udsEventLogData.Band.ChildBands.Clear()
            udsEventLogData.Band.Columns.Add("Machine", GetType(String))
            udsEventLogData.Band.Columns.Add("Type", GetType(String))
            udsEventLogData.Band.Columns.Add("Time", GetType(DateTime))
            udsEventLogData.Band.Columns.Add("Source", GetType(String))
            udsEventLogData.Band.Columns.Add("Event", GetType(Integer))
            udsEventLogData.Band.Columns.Add("Details", GetType(String))
            Me.ugEventLog.DataSource = udsEventLogData
        End Using
    End Sub

#End Region

#End Region

#Region " Event Handlers "

#Region " GenerateReport_Load "

    ''' <summary>
    ''' On form load the defaults are set first and LoadSettings runs afterwards. Saved values
    ''' therefore override the defaults, and without a settings file the defaults remain.
    ''' </summary>
    Private Sub GenerateReport_Load(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles MyBase.Load
        Using Log.InfoCall()


            Me.bnExport.Enabled = False
            Me.rbPrevious.Checked = True
            Me.tbPreviousNo.Text = 12
            Me.comboPrevious.Text = "hours"
            Me.dtpEndDate.MaxDate = DateTime.Today
            Me.dtpEndDate.Value = DateTime.Today
            Me.dtpStartDate.MaxDate = DateTime.Today
            Me.dtpStartDate.Value = Me.dtpEndDate.MaxDate.AddMonths(-1)
            Me.dtpStartTime.Value = DateTime.Today
            Me.dtpEndTime.Value = DateTime.Today.AddDays(1).AddSeconds(-1)

            ' Settings are loaded before the data sources are set up, and bFormIsLoaded is set
            ' just before HandleGreyItems runs.
            LoadSettings()
            SetupDataSource()
            Me.bFormIsLoaded = True
            HandleGreyItems()

        End Using
    End Sub

#End Region

#Region " CloseButton_Click "

    ''' <summary>
    ''' Closes the SQLite connection before handing the temp file to DeleteWhenPossible, because an
    ''' open connection keeps the database file in use.
    ''' </summary>
    Private Sub CloseButton_Click(ByVal sender As System.Object, _
                                  ByVal e As System.EventArgs) Handles bnClose.Click
        Using Log.InfoCall()
            If m_conn IsNot Nothing Then
                m_conn.Close()

            End If

            If File.Exists(tempFile) Then

                Utility.DeleteWhenPossible.AddFile(tempFile)

            End If

            ' Closing the form raises Closing, which saves the settings.
            Me.Close()

        End Using
    End Sub

#End Region

#Region " LoadFromServiceOnOtherThread "

    ''' <summary>
    ''' Resolves the requested time range into m_startDateDT and m_endDateDT, builds the machine
    ''' list, and runs QueryService on a worker thread while a status window is shown. Group
    ''' membership is loaded only after that thread has finished.
    ''' </summary>
    Private Sub LoadFromServiceOnOtherThread()
        Using Log.InfoCall()

            Dim statusWindow As New StatusWnd()

            ' When the time range cannot be worked out, no query is made.
            If Not FigureOutFilterTimes(m_startDateDT, m_endDateDT) Then
                Return
            End If

            Dim list As String = ""

            ' The list is a "; "-separated string. With All computers ticked it is the local name
            ' followed by every slave machine, for example "HOST; A; B". Otherwise the local name
            ' and the chosen remote names are added as ticked, and with neither ticked the list
            ' stays empty.
            If cbAllComputers.Checked Then
                list = Environment.MachineName
                Dim machineNames As List(Of String) = EnumSlaveMachines()
                For Each machineName As String In machineNames

                    If list.Length > 0 Then
                        list = list & "; " & machineName
                    Else
                        list = machineName
                    End If
                Next
            Else
                If cbLocalComputer.Checked Then
                    list = Environment.MachineName
                End If
                If cbRemoteComputer.Checked Then
                    For Each machineName As String In m_machines
                        If list.Length > 0 Then
                            list = list & "; " & machineName
                        Else
                            list = machineName
                        End If
                    Next
                End If
            End If

            statusWindow.Show()
            statusWindow.SetStatusText("Querying service for data.  Please wait.")
            ' The list is passed as the thread's start parameter, so QueryService receives it as
            ' an Object.
            Dim queryServiceThread As New Threading.Thread(AddressOf QueryService)
            queryServiceThread.Priority = Threading.ThreadPriority.AboveNormal
            queryServiceThread.Name = "QueryService"
            queryServiceThread.Start(list)

            ' Join(0) returns at once. The loop polls every 100 ms until the worker ends, and this
            ' thread stays inside the loop until then.
            While queryServiceThread.IsAlive
                statusWindow.SetStatusText("Querying service for data.  Please wait.")
                queryServiceThread.Join(0)
                Threading.Thread.Sleep(100)

            End While
            ' Runs only after the query thread has finished; the status window is closed
            ' afterwards.
            LoadGroupMembership()
            statusWindow.Close()

        End Using
    End Sub

#End Region

#Region " ShouldRebuildTimeCheck "

    ''' <summary>
    ''' Decides from the time range alone whether the cached database must be rebuilt. It returns
    ''' true when the requested start lies before m_databaseMinTime, or when the requested stop lies
    ''' after m_databaseMaxTime and the range does not count as "latest".
    ''' </summary>
    Private Function ShouldRebuildTimeCheck() As Boolean
        Using Log.InfoCall()

            Dim startDate, stopDate As DateTime
            Dim success As Boolean = FigureOutFilterTimes(startDate, stopDate)

            Dim bLatest As Boolean
            If rbPrevious.Checked Then
                ' For a relative range, a stop within ten minutes of now counts as latest, so a
                ' stop slightly past the cached maximum does not force a rebuild. Example: with a
                ' maximum of 12:00 and a stop of 12:05 checked at 12:06, 1 minute is under 10, so
                ' there is no rebuild if the start is covered.
                bLatest = (Date.Now - stopDate).TotalMinutes < 10
            Else
                ' For a custom range, latest means the end date and time equal the ones stored in
                ' m_dataFilters.
                bLatest = (dtpEndDate.Value = m_dataFilters.m_stopDate And dtpEndTime.Value = m_dataFilters.m_stopTime)
            End If

            ' Example: with cached data from 08:00 to 12:00, a requested start of 07:00 forces a
            ' rebuild; so does a start of 09:00 with a stop of 13:00 that is not latest.
            If startDate < m_databaseMinTime Or (stopDate > m_databaseMaxTime And Not bLatest) Then
                Return True
            End If
            Return False
        End Using

    End Function

#End Region

#Region " ShouldRebuildSQLLiteFile "

    ''' <summary>
    ''' Returns true when the temp SQLite file has to be regenerated: it is missing or empty, the
    ''' time check asks for a rebuild, or the requested machine differs from the one recorded in
    ''' m_dataFilters.
    ''' </summary>
    Private Function ShouldRebuildSQLLiteFile(ByVal machineName As String) As Boolean
        Using Log.InfoCall()
            If Not File.Exists(tempFile) Then
                Return True
            End If
            Dim fileInfo As New FileInfo(tempFile)
            If fileInfo.Length = 0 Then
                Return True
            End If
            If ShouldRebuildTimeCheck() Then
                Return True
            End If

            ' An empty name stands for the local computer, so the cache can be reused only if the
            ' saved filters were for the local computer.
            If machineName.Length = 0 Then
                If Not m_dataFilters.m_bLocalComputer Then
                    Return True
                End If
                Return False ' local computer is cool
            End If
            ' A named machine cannot reuse a cache built for the local computer. Otherwise it
            ' needs the same remote name, compared after both sides are trimmed.
            If m_dataFilters.m_bLocalComputer Then
                Return True
            End If
            If machineName.Trim <> m_dataFilters.m_RemoteComputerName.Trim Then
                Return True
            End If
            Return False
        End Using
    End Function

#End Region

#Region " TempTableExists "

    ''' <summary>
    ''' sqlite_temp_master lists only the temporary tables of this connection, so the answer depends
    ''' on m_conn.
    ''' </summary>
    Private Function TempTableExists(ByVal tableName As String) As Boolean
        Using Log.InfoCall()
            Dim sqlStmt As String = "select count(*) from sqlite_temp_master where type='table' and name=@name"
            Dim cmd As New SQLite.SQLiteCommand(sqlStmt, m_conn)
            ' The name is bound as a parameter, so it is matched exactly.
            cmd.Parameters.AddWithValue("@name", tableName)
            Dim n As ULong = CULng(cmd.ExecuteScalar())
            Return (n > 0)
        End Using
    End Function

#End Region

#Region " TableExists "

    ''' <summary>
    ''' Checks sqlite_master, which lists the tables of the main database. Temporary tables such as
    ''' SubQuery do not appear there and need TempTableExists.
    ''' </summary>
    Private Function TableExists(ByVal tableName As String) As Boolean
        Using Log.InfoCall()
            Dim sqlStmt As String = "select count(*) from sqlite_master where type='table' and name=@name"
            Dim cmd As New SQLite.SQLiteCommand(sqlStmt, m_conn)
            cmd.Parameters.AddWithValue("@name", tableName)
            Dim n As ULong = CULng(cmd.ExecuteScalar())
            Return (n > 0)
        End Using
    End Function

#End Region

#Region " DropTable "

    Private Sub DropTable(ByVal tableName As String)
        Using Log.InfoCall()
            Dim sqlStmt As String = "Drop table " & tableName
            Dim cmd As New SQLite.SQLiteCommand(sqlStmt, m_conn)
            ' The value returned by ExecuteScalar is not used; the statement runs only for its
            ' effect.
            Dim n As ULong = CULng(cmd.ExecuteScalar())
        End Using
    End Sub

#End Region

#Region " BuildTempTable "

    ''' <summary>
    ''' Rebuilds the temp table SubQuery as a filtered copy of AuditRecords; export and row counting
    ''' read from SubQuery.
    ''' </summary>
    Private Sub BuildTempTable(ByVal whereStr As String)

        Using Log.InfoCall()

            ' CREATE TEMP TABLE fails if the name already exists, so any earlier copy is dropped
            ' first.
            If TempTableExists("SubQuery") Then
                DropTable("SubQuery")
            End If

            ' whereStr is appended after a space, so it must be empty or start with a full clause
            ' such as "where eventTime > 1000". An empty string copies every row.
            Dim sqlStmt As String = "Create Temp Table SubQuery as Select * from AuditRecords " & whereStr

            Dim cmd As New SQLite.SQLiteCommand(sqlStmt, m_conn)
            Dim n As ULong = CULng(cmd.ExecuteScalar())

        End Using
    End Sub

#End Region

#Region " CountRecords "

    ''' <summary>
    ''' Stores in m_noOfRecords the number of SubQuery rows that pass m_whereClause; Export_Click
    ''' and UpdateRowCountDisplay choose their path from this number.
    ''' </summary>
    Private Sub CountRecords()
        Using Log.InfoCall()

            ' m_whereClause is appended with no separating space, so it must carry its own leading
            ' space or be empty.
            Dim cmd As New SQLite.SQLiteCommand("Select count(eventTime) from SubQuery" & m_whereClause)
            cmd.Connection = m_conn

            ' The count is reset before the query, so a failure leaves 0 rather than the previous
            ' count.
            m_noOfRecords = 0
            Try
                m_noOfRecords = CLng(cmd.ExecuteScalar())

            Catch ex As Exception

                MessageBox.Show(ex.Message)

            End Try

        End Using

    End Sub

#End Region

#Region " UpdateRowCountDisplay "

    ''' <summary>
    ''' Below 500,000 records the text shows the grid rows still visible after grid filtering, not
    ''' counting group-by rows. At 500,000 or more a fixed message is shown instead.
    ''' </summary>
    Private Sub UpdateRowCountDisplay()

        Dim nRows As Integer = CInt(m_noOfRecords)

        If m_noOfRecords < 500000 Then
            nRows = uAuditGrid.Rows.GetFilteredInNonGroupByRows().Length
            ' The format groups digits, so 1234567 gives "1,234,567 records".
            AuditRecordCount.Text = Format(nRows, "###,###,###") & " records"
        Else
            AuditRecordCount.Text = "Over 500,000 records"
        End If

    End Sub

#End Region

#Region " LoadGroupMembership "

    ''' <summary>
    ''' Enables export, then loads group membership from the service while a status window is shown;
    ''' the call runs on the UI thread.
    ''' </summary>
    Private Sub LoadGroupMembership()
        Using Log.InfoCall()
            Me.bnExport.Enabled = True
            Dim StatusWnd As New StatusWnd()
            StatusWnd.Show()
            StatusWnd.SetStatusText("Loading Group Membership")
            SoxCommon.LoadGroupMembershipFromSoxService()
            Me.Cursor = Cursors.Arrow
            StatusWnd.Close()
        End Using
    End Sub

#End Region

#Region " LoadGrid "

    ''' <summary>
    ''' Reloads data from the service, then refreshes which controls are greyed out.
    ''' </summary>
    Private Sub LoadGrid()
        LoadFromServiceOnOtherThread()
        HandleGreyItems()
    End Sub

#End Region

#Region " OldRunSpecialQuery "

    ' This is the old query based on disabing columns.  Now that the database schema is 
    ' flattened this is the easy part
    Private Sub OldRunSpecialQuery()

        ' With no custom query yet, this generates a fresh report database in tempFile for the
        ' selected machines and time range, reopens m_conn on it, and sets a default query. Once a
        ' query exists, the user edits it instead. Either way, the result is bound to the audit
        ' grid.
        If String.IsNullOrEmpty(CustomQuery) Then

            Dim list As String = ""

            If cbAllComputers.Checked Then
                list = Environment.MachineName
                Dim machineNames As List(Of String) = EnumSlaveMachines()
                For Each machineName As String In machineNames
                    If list.Length > 0 Then
                        list = list & "; " & machineName
                    Else
                        list = machineName
                    End If
                Next
            Else
                If cbLocalComputer.Checked Then
                    list = Environment.MachineName
                End If
                If cbRemoteComputer.Checked Then
                    For Each machineName As String In m_machines
                        If list.Length > 0 Then
                            list = list & "; " & machineName
                        Else
                            list = machineName
                        End If
                    Next
                End If

            End If

            If Not FigureOutFilterTimes(m_startDateDT, m_endDateDT) Then
                Return
            End If

            Dim sLogPath As String = FileSureConfiguration.GetLogPath

            Dim numRecords As Int32
            Dim startTime As DateTime = DateTime.Now
            Try

                ' The service writes the report into tempFile. Any failure is logged, shown to the
                ' user, and ends the method before the connection is touched.
                numRecords = m_iFileSureService.GenerateReportAcrossMachines(m_startDateDT, m_endDateDT, tempFile, sLogPath, list)

            Catch ex As Exception
                Log.Error(ex)
                MessageBox.Show(ex.Message)
                Return
            End Try

            ' The old connection is closed before a new one is opened on the rewritten file.
            If Not m_conn Is Nothing Then

                m_conn.Close()

            End If

            m_conn = New System.Data.SQLite.SQLiteConnection("Data Source=" & tempFile)
            m_conn.Open()
            ' The default query calls GetFileName inside the SQL, so that function must be
            ' available on the connection.
            CustomQuery = "Select GetFileName(FileName), fileName from AuditRecords"

        Else

            Dim oDlg = New Generic_Dialogs.GetMultilineString("Custom query", "Enter query below:", CustomQuery)

            oDlg.ShowDialog()
            CustomQuery = oDlg.m_editText

        End If

        ' The grid's data source is replaced by this DataSet, so the band layout from
        ' SetupDataSource no longer applies to the grid.
        Dim da As New SQLite.SQLiteDataAdapter(CustomQuery, m_conn)
        Dim dt As New DataSet
        da.Fill(dt)

        Me.uAuditGrid.DataSource = dt
        Me.uAuditGrid.DataBind()

    End Sub

#End Region

#Region " RunSpecialQuery "

    ''' <summary>
    ''' Lets the user type an SQL statement, runs it against m_conn, and shows the first result
    ''' table in a dialog. Nothing happens unless the dialog returns OK.
    ''' </summary>
    Private Sub RunSpecialQuery()

        Dim oDlg = New Generic_Dialogs.GetMultilineString("Custom query", "Enter query below:", CustomQuery)
        If oDlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The edited text is kept in CustomQuery so the next call starts from it.
            CustomQuery = oDlg.m_editText

            Dim da As New SQLite.SQLiteDataAdapter(CustomQuery, m_conn)
            Dim dt As New DataSet
            Try

                da.Fill(dt)

                Dim oDlg2 = New Generic_Dialogs.ShowDataTableDlg(dt.Tables(0))
                oDlg2.ShowDialog()


            Catch ex As Exception

                ' Bad SQL and other errors are shown as a message and go no further.
                MessageBox.Show(ex.Message)

            End Try
        End If

    End Sub

#End Region

#Region " ApplyView_Click "

    Private Sub ApplyView_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles bnApply.Click
        Using Log.InfoCall()
            ' Equality means exactly Ctrl+Alt; holding Shift as well takes the normal load path.
            If System.Windows.Forms.Control.ModifierKeys = (Keys.Control Or Keys.Alt) Then

                RunSpecialQuery()


            Else
                LoadGrid()

            End If

        End Using
    End Sub

#End Region

#Region " Export_Click "

    ''' <summary>
    ''' Exports the SubQuery table to a file the user chooses; holding Ctrl+Alt instead copies the
    ''' whole temp database to the desktop.
    ''' </summary>
    Private Sub Export_Click(ByVal sender As System.Object, _
                             ByVal e As System.EventArgs) Handles bnExport.Click
        Using Log.InfoCall()
            If System.Windows.Forms.Control.ModifierKeys = (Keys.Control Or Keys.Alt) Then
                If File.Exists(tempFile) Then
                    Dim path As String = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
                    ' The copy is named after the product with a .db3 extension and placed on the
                    ' current user's desktop.
                    FileCopy(tempFile, IO.Path.Combine(path, FileSureConfiguration.ProductName & ".db3"))
                End If
                Return
            End If
            ' Create SaveFileDialog 
            Dim dlg As New SaveFileDialog

            ' Above 250,000 records Excel is left out of the filter, so Access is index 4 here but
            ' index 5 in the smaller list. Each Select Case below must follow its own list.
            If m_noOfRecords > 250000 Then

                dlg.Filter = "Comma Separated files (*.csv)|*.csv|Extended Markup Language files (*.xml)|*.xml|Hypertext Markup Language (*.htm)|*.htm|Microsoft Access (*.mdb)|*.mdb"

            Else

                dlg.Filter = "Comma Separated files (*.csv)|*.csv|Extended Markup Language files (*.xml)|*.xml|Hypertext Markup Language (*.htm)|*.htm|Microsoft Excel (*.xls)|*.xls|Microsoft Access (*.mdb)|*.mdb"

            End If

            ' FilterIndex is 1-based, so 1 selects CSV.
            dlg.FilterIndex = 1
            dlg.RestoreDirectory = True

            dlg.FileName = "FileAuditData"

            ' Display SaveFileDialog by calling ShowDialog method 
            Dim result As DialogResult = dlg.ShowDialog()

            ' Test result.
            If result = DialogResult.OK Then

                ' Large exports stream rows from a data reader straight into the file; smaller
                ' ones load everything into a DataSet first. For example, 300,000 records with
                ' Access chosen give FilterIndex 4, which is handled on the reader path.
                If m_noOfRecords > 250000 Then ' Big time export 

                    ' SQLite computes timeString by treating eventtime as Unix seconds and
                    ' converting it to local time; the column comes after all SubQuery columns.
                    Dim cmd As New SQLite.SQLiteCommand("SELECT *, datetime(eventtime, 'unixepoch', 'localtime') timeString FROM SubQuery", m_conn)
                    Dim reader As SQLite.SQLiteDataReader = cmd.ExecuteReader

                    Try

                        Select Case dlg.FilterIndex

                            Case 1 ' csv 

                                SQLLiteExport.ExportToCSV(reader, dlg.FileName)

                            Case 2 ' xml 

                                SQLLiteExport.ExportToXML(reader, dlg.FileName)

                            Case 3 ' html

                                SQLLiteExport.ExportToHTML(reader, dlg.FileName)

                            Case 4 ' access

                                ' The Access export receives the path of BlankUFAT.mdb under
                                ' GetRootPath as its third argument, the same file the smaller
                                ' path uses.
                                Dim rootPath As String = GetRootPath()
                                rootPath = IO.Path.Combine(rootPath, "BlankUFAT.mdb")
                                SQLLiteExport.ExportToAccess(reader, dlg.FileName, rootPath)

                            Case Else

                                MessageBox.Show("Unsupported Export option encountered.")

                        End Select

                    Catch ex As Exception

                        Windows.Forms.MessageBox.Show("Unable to save file:" & dlg.FileName & _
                                                      vbLf & "Details: " & ex.Message, _
                                                      "Problem Saving File")

                    End Try


                Else

                    ' The query matches the reader path, so both kinds of export produce the same
                    ' columns.
                    Dim da As New SQLite.SQLiteDataAdapter("SELECT *, datetime(eventtime, 'unixepoch', 'localtime') timeString FROM SubQuery", m_conn)
                    Dim ds As New DataSet
                    da.Fill(ds)
                    Try

                        Select Case dlg.FilterIndex
                            Case 1 ' csv 

                                Utility.DataTableExport.ExportToCSV(ds.Tables(0), dlg.FileName)

                            Case 2 ' xml 

                                Utility.DataTableExport.ExportToXML(ds.Tables(0), dlg.FileName)

                            Case 3 ' html

                                Utility.DataTableExport.ExportToHTML(ds.Tables(0), dlg.FileName)

                            Case 4 ' excel

                                Utility.DataTableExport.ExportToExcel(ds.Tables(0), _
                                                                      dlg.FileName, _
                                                                      FileSureConfiguration.ProductName)

                            Case 5 ' access

                                Dim rootPath As String = GetRootPath()
                                rootPath = IO.Path.Combine(rootPath, "BlankUFAT.mdb")
                                Utility.DataTableExport.ExportToAccess(ds.Tables(0), dlg.FileName, rootPath)

                            Case Else

                                MessageBox.Show("Unsupported Export option encountered.")

                        End Select

                    Catch ex As Exception

                        Windows.Forms.MessageBox.Show("Unable to save file:" & dlg.FileName & _
                                                      vbLf & "Details: " & ex.Message, _
                                                      "Problem Saving File")

                    End Try
                End If

            End If

        End Using
    End Sub

#End Region

#Region " GenerateReport_Closing "

    ''' <summary>
    ''' Settings are saved on every close, whichever way the form is closed.
    ''' </summary>
    Private Sub GenerateReport_Closing(ByVal sender As System.Object, _
                                       ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Using Log.InfoCall()

            SaveSettings()

        End Using
    End Sub

#End Region

#End Region

End Class
