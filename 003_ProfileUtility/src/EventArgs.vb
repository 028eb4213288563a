''' <summary>
''' Bundles the timer details handed to subscribers when a timer finishes (TimerCompletedEventArgs)
''' or starts (TimerStartedEventArgs). Both derive from EventArgs, so they fit the standard sender/e
''' event pattern, and each is filled entirely through its constructor.
''' </summary>
Public Class TimerCompletedEventArgs
    Inherits EventArgs

    ' Properties to hold the timer information
    Public Property PartNumber As String
    Public Property JobNumber As String
    Public Property SerialNumber As String
    Public Property OpID As String
    Public Property TimerStatus As String
    Public Property TargetDuration As TimeSpan
    Public Property ActualRunTime As TimeSpan
    Public Property TotalElapsedTime As TimeSpan
    Public Property StartTime As DateTime
    Public Property EndTime As DateTime

    ' Constructor to initialize all fields
    Public Sub New(partNumber As String, jobNumber As String, serialNumber As String, opID As String, timerStatus As String, targetDuration As TimeSpan, actualRunTime As TimeSpan, totalElapsedTime As TimeSpan, startTime As DateTime, endTime As DateTime)
        ' Me. is required because VB names are case-insensitive, so each parameter hides the
        ' property of the same name; without it the parameter would be assigned to itself and the
        ' property would stay unset.
        Me.PartNumber = partNumber
        Me.JobNumber = jobNumber
        Me.SerialNumber = serialNumber
        Me.OpID = opID
        Me.TimerStatus = timerStatus
        Me.TargetDuration = targetDuration
        Me.ActualRunTime = actualRunTime
        Me.TotalElapsedTime = totalElapsedTime
        Me.StartTime = startTime
        Me.EndTime = endTime
    End Sub

End Class

Public Class TimerStartedEventArgs
    Inherits EventArgs

    ' Properties to hold the timer information
    Public Property PartNumber As String
    Public Property JobNumber As String
    Public Property SerialNumber As String
    Public Property OpID As String
    Public Property TargetDuration As TimeSpan
    ''' <summary>
    ''' Date is the VB keyword for DateTime, so StartTime has the same type here as in
    ''' TimerCompletedEventArgs.
    ''' </summary>
    Public Property StartTime As Date

    Public Sub New(partNumber As String, jobNumber As String,
                   serialNumber As String, oPID As String,
                   targetDuration As TimeSpan, startTime As Date)
        Me.PartNumber = partNumber
        Me.JobNumber = jobNumber
        Me.SerialNumber = serialNumber
        ' The parameter is spelled oPID, but case-insensitivity makes it match OpID, which is why
        ' Me. is needed here too.
        Me.OpID = oPID
        Me.TargetDuration = targetDuration
        Me.StartTime = startTime
    End Sub

End Class
