Partial Public Class MainStartup
    Inherits System.Windows.Forms.Form

    Friend WithEvents AddNewMCT4OnlineMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RepairExistingDataFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private _controllerExists As Boolean()

    Default Public Property ControllerExists(index As Integer) As Boolean
        Get
            ' Index is not checked here; an index outside the array throws.
            Return _controllerExists(index)
        End Get
        Set(value As Boolean)
            _controllerExists(index) = value
        End Set
    End Property

    ''' <summary>
    ''' Log an event to the recent events list (thread-safe)
    ''' </summary>
    Private Shared Sub LogEvent(eventDesc As String)
        Try
            ' Both methods lock this same list, so a snapshot never sees an add or trim half done.
            SyncLock RecentEvents
                Dim timestamp As String = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss.fff")
                RecentEvents.Add($"{timestamp}: {eventDesc}")
                ' Keep only last 50 events to avoid memory issues
                If RecentEvents.Count > 50 Then
                    ' Adds go to the end, so index 0 is the oldest entry; one removal per add
                    ' keeps the list at 50 entries at most.
                    RecentEvents.RemoveAt(0)
                End If
            End SyncLock
        Catch ex As Exception
            ' Silently handle logging errors
        End Try
    End Sub

    ''' <summary>
    ''' Get a snapshot of recent events
    ''' </summary>
    Private Shared Function GetRecentEventsSnapshot() As String
        Try
            SyncLock RecentEvents
                ' With no events logged, this returns an empty string.
                Return String.Join(Environment.NewLine, RecentEvents)
            End SyncLock
        Catch ex As Exception
            Return $"Error retrieving events: {ex.Message}"
        End Try
    End Function

End Class
