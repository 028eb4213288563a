''' <summary>
''' Counts down a soak time for one part and keeps separate totals of run, elapsed and paused time
''' for display. The caller drives it by passing the seconds since the last tick to UpdateTimer.
''' PauseTimer and ResumeTimer stop the countdown and measure each pause by the wall clock, while
''' TrackPauseTime lets ticks during a pause still count as elapsed. TimerCompleted is raised from
''' UpdateTimer when the countdown reaches zero, and the display members read the whole-second
''' RemainingSeconds.
''' </summary>
Public Class PartTimer
    ' Properties backing fields
    Private _PartNumber As String
    Private _JobNumber As String
    Private _SerialNumber As String
    Private _OpID As String
    Private _TotalSeconds As Integer
    Private _RemainingSeconds As Integer
    Private _StartTime As DateTime
    Private _IsPaused As Boolean = False
    'Internal timing variables
    Private remainingTime As Double
    Private actualRunTimeSeconds As Double
    Private totalElapsedTimeSeconds As Double
    ''' <summary>
    ''' ResumeTimer adds up the wall-clock seconds of finished pauses here, separately from the
    ''' tick-based gap that GetPauseTime reports.
    ''' </summary>
    Private totalPausedSeconds As Double = 0
    Private pauseStartTime As DateTime
    'Public properties
    Public Property PartNumber() As String
        Get
            Return _PartNumber
        End Get
        Set(ByVal value As String)
            _PartNumber = value
        End Set
    End Property
    Public Property JobNumber() As String
        Get
            Return _JobNumber
        End Get
        Set(ByVal value As String)
            _JobNumber = value
        End Set
    End Property
    Public Property SerialNumber() As String
        Get
            Return _SerialNumber
        End Get
        Set(ByVal value As String)
            _SerialNumber = value
        End Set
    End Property
    Public Property OpID() As String
        Get
            Return _OpID
        End Get
        Set(ByVal value As String)
            _OpID = value
        End Set
    End Property
    ' Backward compatibility property
    Public Property SerNumber() As String
        Get
            Return SerialNumber
        End Get
        Set(ByVal value As String)
            SerialNumber = value
        End Set
    End Property
    Public Property TotalSeconds() As Integer
        Get
            Return _TotalSeconds
        End Get
        Set(ByVal value As Integer)
            _TotalSeconds = value
        End Set
    End Property
    Public Property RemainingSeconds() As Integer
        Get
            Return _RemainingSeconds
        End Get
        Set(ByVal value As Integer)
            _RemainingSeconds = value
        End Set
    End Property
    Public Property StartTime() As DateTime
        Get
            Return _StartTime
        End Get
        Set(ByVal value As DateTime)
            _StartTime = value
        End Set
    End Property
    Public Property IsPaused() As Boolean
        Get
            Return _IsPaused
        End Get
        Set(ByVal value As Boolean)
            _IsPaused = value
        End Set
    End Property
    ' Event for when timer completes
    Public Event TimerCompleted As EventHandler
    ' Calculated properties for display
    Public ReadOnly Property EstimatedEndTime() As DateTime
        Get
            ' Setting RemainingSeconds from outside moves this estimate, and a value of zero or
            ' below returns the current time.
            If RemainingSeconds <= 0 Then
                Return DateTime.Now
            End If
            Return DateTime.Now.AddSeconds(RemainingSeconds)
        End Get
    End Property
    ' Constructor
    Public Sub New(ByVal partNumber As String, ByVal oPID As String, ByVal soakTimeMinutes As Double, Optional ByVal jobNumber As String = "", Optional ByVal serialNumber As String = "")
        Me.PartNumber = partNumber
        Me.OpID = oPID
        Me.JobNumber = jobNumber
        Me.SerialNumber = serialNumber
        ' CInt rounds to the nearest whole second, so 1.5 minutes gives 90 and 0.0125 minutes
        ' (0.75 s) gives 1.
        Me.TotalSeconds = CInt(soakTimeMinutes * 60)
        Me.RemainingSeconds = Me.TotalSeconds
        Me.remainingTime = Me.TotalSeconds  ' Remaining time in seconds (for countdown)
        Me.StartTime = DateTime.Now
        ' Initialize timing variables
        Me.actualRunTimeSeconds = 0
        Me.totalElapsedTimeSeconds = 0
        Me.IsPaused = False
    End Sub
    ' Method to update the timer
    Public Sub UpdateTimer(ByVal elapsedSeconds As Double)
        ' Nothing is counted here while paused; the caller can pass those ticks to TrackPauseTime
        ' instead.
        If Not Me.IsPaused Then
            ' Track total elapsed time
            Me.totalElapsedTimeSeconds += elapsedSeconds
            ' When the countdown starts at zero or has already finished, only total elapsed time
            ' grows, so TimerCompleted fires at most once and never for a zero soak time.
            If Me.remainingTime > 0 Then
                Me.remainingTime -= elapsedSeconds
                ' The full tick is added even when it overshoots zero, so run time can exceed
                ' TotalSeconds by part of the last tick.
                Me.actualRunTimeSeconds += elapsedSeconds
                If Me.remainingTime <= 0 Then
                    Me.remainingTime = 0
                    Me.RemainingSeconds = 0
                    OnTimerCompleted()
                    Return
                End If
                ' Ceiling keeps a partial second on display: 90 remaining minus a 0.4 s tick
                ' leaves 89.6, shown as 90.
                Me.RemainingSeconds = CInt(Math.Ceiling(Me.remainingTime))
            End If
        End If
    End Sub
    ' Method to pause the timer
    Public Sub PauseTimer()
        If Not Me.IsPaused Then
            Me.IsPaused = True
            Me.pauseStartTime = DateTime.Now
        End If
    End Sub
    ' Method to resume the timer
    Public Sub ResumeTimer()
        If Me.IsPaused Then
            Me.IsPaused = False
            Dim pauseDuration As Double = (DateTime.Now - Me.pauseStartTime).TotalSeconds
            Me.totalPausedSeconds += pauseDuration
        End If
    End Sub
    ' Method to get total paused seconds
    Public Function GetTotalPausedSeconds() As Double
            Dim result As Double = Me.totalPausedSeconds
        ' A pause still in progress is counted up to now, so repeated calls during one pause
        ' return growing values.
        If Me.IsPaused Then
            result += (DateTime.Now - Me.pauseStartTime).TotalSeconds
        End If
        Return result
    End Function
    ' Method to track pause time
    Public Sub TrackPauseTime(ByVal elapsedSeconds As Double)
        Me.totalElapsedTimeSeconds += elapsedSeconds
    End Sub
    ' Method to get actual run time as TimeSpan
    Public Function GetActualRunTime() As TimeSpan
        Return TimeSpan.FromSeconds(CInt(Me.actualRunTimeSeconds))
    End Function
    ' Method to get total elapsed time
    Public Function GetTotalElapsedTime() As TimeSpan
        Return TimeSpan.FromSeconds(CInt(Me.totalElapsedTimeSeconds))
    End Function
    ' Method to get pause time
    Public Function GetPauseTime() As TimeSpan
        ' Elapsed minus run time holds the ticks passed to TrackPauseTime plus the ticks after the
        ' countdown ended, not the clock-measured pause total.
        Return TimeSpan.FromSeconds(Me.totalElapsedTimeSeconds - Me.actualRunTimeSeconds)
    End Function
    ' Raises the TimerCompleted event
    Protected Overridable Sub OnTimerCompleted()
        RaiseEvent TimerCompleted(Me, EventArgs.Empty)
    End Sub
    ' Format time remaining for display
    Public Function GetFormattedTimeRemaining() As String
        ' 3725 seconds gives 1h 2m 5s, 65 gives 1m 5s and 5 gives 5s; 3605 keeps the zero minutes
        ' as 1h 0m 5s.
        Dim hours As Integer = RemainingSeconds \ 3600
        Dim minutes As Integer = (RemainingSeconds Mod 3600) \ 60
        Dim seconds As Integer = RemainingSeconds Mod 60
        Dim result As String = ""
        If hours > 0 Then
            result &= hours.ToString & "h "
        End If
        If minutes > 0 OrElse hours > 0 Then
            result &= minutes.ToString & "m "
        End If
        result &= seconds.ToString & "s"
        Return result.Trim()
    End Function
    ' Get formatted actual run time
    Public Function GetFormattedActualRunTime() As String
        Dim runTime As TimeSpan = GetActualRunTime()
        ' Taking the floor of TotalHours lets the hours go past 24, so 90000 seconds shows as
        ' 25:00:00.
        Return String.Format("{0:D2}:{1:D2}:{2:D2}", CInt(Math.Floor(runTime.TotalHours)), runTime.Minutes, runTime.Seconds)
    End Function
    ' Get formatted total elapsed time
    Public Function GetFormattedTotalElapsedTime() As String
        Dim elapsed As TimeSpan = GetTotalElapsedTime()
        Return String.Format("{0:D2}:{1:D2}:{2:D2}", CInt(Math.Floor(elapsed.TotalHours)), elapsed.Minutes, elapsed.Seconds)
    End Function
    ' Progress percentage
    Public Function GetProgressPercentage() As Integer
        If TotalSeconds = 0 Then Return 100
        ' With 90 total and 45 remaining this returns 50.
        Return CInt(((TotalSeconds - RemainingSeconds) / TotalSeconds) * 100)
    End Function
    ' Compatibility property for EndTime used in existing code
    Public ReadOnly Property EndTime() As DateTime?
        Get
            ' Nothing is returned until the countdown reaches zero; after that it is the start
            ' time plus the whole-second tick total, which includes tracked pauses and later
            ' ticks.
            Return If(RemainingSeconds <= 0, StartTime.Add(GetTotalElapsedTime()), CType(Nothing, DateTime?))
        End Get
    End Property
End Class
