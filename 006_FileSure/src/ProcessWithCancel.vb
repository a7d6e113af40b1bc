''' <summary>
''' Shows progress and a remaining-time estimate for a long job that runs on the UI thread. The
''' caller feeds status text and counts through the two setters and polls m_bCancel. Both setters
''' pump messages with Application.DoEvents at most about once per second, sharing m_lastDoEvents as
''' the throttle clock, so a Cancel click can register while the job is still running.
''' </summary>
Public Class ProcessWithCancel

    Public m_bCancel As Boolean
    Private m_lastDoEvents As Date
    Private m_start As Date
    Private m_lastCount As Integer
    Private m_totalPerSec As Single
    Private m_sampleCount As Integer

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_bCancel = False
        m_lastCount = 0
        m_lastDoEvents = New Date
        m_lastDoEvents = DateTime.Now
        m_start = New Date
        m_start = DateTime.Now
        m_totalPerSec = 0.0
        m_sampleCount = 0
    End Sub

    Public Sub SetStatusString(ByVal status As String)
        lblStatusString.Text = status
        If (DateTime.Now - m_lastDoEvents).TotalSeconds > 1 Then
            m_lastDoEvents = DateTime.Now()
            Application.DoEvents()
        End If
    End Sub

    Public Sub SetProcess(ByVal totalCount As Integer, ByVal currentCount As Integer)
        pbar.Maximum = totalCount
        pbar.Value = currentCount

        Dim span As TimeSpan = (DateTime.Now - m_lastDoEvents)
        If span.TotalSeconds > 1 Then
            Dim deltaCount As Integer = (currentCount - m_lastCount)
            m_lastCount = currentCount
            ' Rate over this interval; for example, 500 new items in 2 seconds gives 250 per
            ' second.
            Dim perSec As Single = CSng(deltaCount / span.TotalSeconds)
            m_sampleCount += 1
            m_totalPerSec += perSec
            ' Every sample counts equally in this running mean, whatever the length of its
            ' interval.
            Dim avePerSec As Single = CSng(m_totalPerSec / m_sampleCount)

            ' No time estimate is shown until 1000 items are done.
            If currentCount < 1000 Then
                lblStatusString.Text = "Calculating...."
            Else
                ' For example, 10000 total and 4000 done at 200 per second leaves 30 seconds; 150
                ' seconds would print as 2 minutes 30 seconds.
                Dim secondsLeft As Integer = CInt((totalCount - currentCount) / avePerSec)
                Dim timeSpanLeft As New TimeSpan(0, 0, secondsLeft)
                Dim strTimeLeft As String = ""
                If timeSpanLeft.TotalMinutes >= 1 Then
                    strTimeLeft = System.String.Format("{0} minutes {1} seconds", CLng(Math.Floor(timeSpanLeft.TotalMinutes)), timeSpanLeft.Seconds)
                Else
                    strTimeLeft = System.String.Format("{0} seconds", timeSpanLeft.Seconds)
                End If
                lblStatusString.Text = System.String.Format("Load will complete in {0}", strTimeLeft)
            End If
            m_lastDoEvents = DateTime.Now()
            Application.DoEvents()
        End If
    End Sub

    Private Sub bnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnCancel.Click
        ' Only raises the flag; the work stops when the caller's loop checks it.
        m_bCancel = True
    End Sub
End Class
