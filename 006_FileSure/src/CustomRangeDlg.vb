Public Class CustomRangeDlg

#Region "Fields"
    ''' <summary>
    ''' The caller must set these before the form loads. The Load handler copies them into the
    ''' pickers, and the default Date is below the earliest date a DateTimePicker accepts.
    ''' </summary>
    Public m_minDate As Date
    Public m_maxDate As Date
    Public m_startTime As Date
    Public m_endTime As Date

#End Region

#Region "Event Handlers"

    Private Sub CustomRangeDlg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'set defaults
        Previous.Checked = True
        PreviousNo.Value = 12
        PreviousCombo.Text = "hours"

        ' MinDate and MaxDate are set before Value. A DateTimePicker throws if Value falls outside
        ' its limits, so m_startTime and m_endTime must lie within m_minDate..m_maxDate.
        EndDate.MinDate = m_minDate
        EndDate.MaxDate = m_maxDate
        EndDate.Value = m_endTime
        EndTime.Value = m_endTime

        StartDate.MinDate = m_minDate
        StartDate.MaxDate = m_maxDate
        StartDate.Value = m_startTime
        StartTime.Value = m_startTime
    End Sub

    ''' <summary>
    ''' Called on every change to either choice, so enabled states and OK always match the current
    ''' inputs. With Previous checked, OK stays enabled.
    ''' </summary>
    Private Sub HandleGreyItems()
        'disable OK button if things aren't valid
        Dim isValid As Boolean = True
        If CustomRange.Checked Then
            ' Takes the day from the date picker and the clock from the time picker, to whole
            ' seconds. Milliseconds are dropped.
            Dim startDateTime As Date = New Date(StartDate.Value.Year, _
            StartDate.Value.Month, StartDate.Value.Day, StartTime.Value.Hour, _
                StartTime.Value.Minute, StartTime.Value.Second)
            Dim endDateTime As Date = New Date(EndDate.Value.Year, _
            EndDate.Value.Month, EndDate.Value.Day, EndTime.Value.Hour, EndTime.Value.Minute, EndTime.Value.Second)

            ' Both bounds are inclusive, and m_minDate is compared to whole seconds, so a range
            ' may start at m_minDate or end at m_maxDate. Equal start and end (for example both
            ' 10:00:00) disables OK.
            isValid = Date.Compare(startDateTime, endDateTime) < 0
            isValid = isValid And Date.Compare(startDateTime, m_minDate.AddTicks(-(m_minDate.Ticks Mod TimeSpan.TicksPerSecond))) >= 0
            isValid = isValid And Date.Compare(endDateTime, m_maxDate) <= 0
        End If

        PreviousNo.Enabled = Previous.Checked
        PreviousCombo.Enabled = Previous.Checked

        StartDate.Enabled = CustomRange.Checked
        StartTime.Enabled = CustomRange.Checked
        EndDate.Enabled = CustomRange.Checked
        EndTime.Enabled = CustomRange.Checked

        bnOK.Enabled = isValid
    End Sub

    ''' <summary>
    ''' Checking the radio raises CheckedChanged, which runs HandleGreyItems.
    ''' </summary>
    Private Sub PreviousNo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PreviousNo.Enter
        'set radio to enabled when user starts typing in the value or the multiplier
        Previous.Checked = True
    End Sub

    Private Sub PreviousCombo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PreviousCombo.Enter
        'set radio to enabled when user starts typing in the value or the multiplier
        Previous.Checked = True
    End Sub

    Private Sub StartDate_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles StartDate.Enter
        'set radio to enabled when user interacts with date times
        CustomRange.Checked = True
    End Sub

    Private Sub StartTime_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles StartTime.Enter
        'set radio to enabled when user interacts with date times
        CustomRange.Checked = True
    End Sub

    Private Sub EndDate_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles EndDate.Enter
        'set radio to enabled when user interacts with date times
        CustomRange.Checked = True
    End Sub

    Private Sub EndTime_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles EndTime.Enter
        'set radio to enabled when user interacts with date times
        CustomRange.Checked = True
    End Sub


    Private Sub StartDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartDate.ValueChanged
        HandleGreyItems()
    End Sub

    Private Sub StartTime_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartTime.ValueChanged
        HandleGreyItems()
    End Sub

    Private Sub EndDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EndDate.ValueChanged
        HandleGreyItems()
    End Sub

    Private Sub EndTime_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EndTime.ValueChanged
        HandleGreyItems()
    End Sub

    Private Sub Previous_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Previous.CheckedChanged
        HandleGreyItems()
    End Sub

    Private Sub CustomRange_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CustomRange.CheckedChanged
        HandleGreyItems()
    End Sub

    Private Sub PreviousNo_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviousNo.ValueChanged
        HandleGreyItems()
    End Sub

    Private Sub PreviousCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviousCombo.SelectedIndexChanged
        HandleGreyItems()
    End Sub

    Private Sub bnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnOK.Click
        FigureOutFilterTimes()
    End Sub
#End Region

    ' m_startTime and m_endTime from the choice: the previous N hours/days/weeks/months/years up to
    ' now, or the custom range of the pickers.
    Private Sub FigureOutFilterTimes()
        If Previous.Checked Then
            m_endTime = DateTime.Now
            m_startTime = PreviousStartTime(m_endTime, Convert.ToInt32(PreviousNo.Value), PreviousCombo.SelectedIndex)
        Else
            m_startTime = New Date(StartDate.Value.Year, StartDate.Value.Month, StartDate.Value.Day, _
                StartTime.Value.Hour, StartTime.Value.Minute, StartTime.Value.Second)
            m_endTime = New Date(EndDate.Value.Year, EndDate.Value.Month, EndDate.Value.Day, _
                EndTime.Value.Hour, EndTime.Value.Minute, EndTime.Value.Second)
        End If
    End Sub

End Class
