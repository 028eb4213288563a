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

    Private Shared _instance As MainStartup
    Private ReadOnly LogBuffers As New Dictionary(Of String, List(Of String))
    Private ReadOnly InMemoryLog As New List(Of String)
    Friend FloatingWindows As New List(Of FloatingForm)

    Public Sub New()
        InitializeComponent()
        ' The first window built is the main form; the crash handler's later copy does not replace it.
        If _instance Is Nothing Then _instance = Me
    End Sub

    ''' <summary>
    ''' The running main window, used by the helpers that log and read its grids.
    ''' </summary>
    Public Shared ReadOnly Property Instance As MainStartup
        Get
            Return _instance
        End Get
    End Property

    ''' <summary>
    ''' Each slot's setup carries its own slot number, which Formatch uses to name its settings file.
    ''' </summary>
    Private Shared Sub InitializeSetupInfoPorts()
        For n As Integer = 1 To 50
            CType(GetType(MainStartup).GetField("SetupInfo" & n).GetValue(Nothing), SetupInfo).ComPortNumber = n
        Next
    End Sub

    ''' <summary>
    ''' The communication log of all Modbus channels is kept in the Public Documents folder.
    ''' </summary>
    Private Shared Sub InitializePublicDocumentsPath()
        ComFilePath = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonDocuments), "ProcessView Communications Log.txt")
    End Sub

    Private Shared Sub InitializeDebugDirectory()
        IO.Directory.CreateDirectory(IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Debug Files"))
    End Sub

    ''' <summary>
    ''' Holds a log line for one Modbus channel until FlushLogBuffer writes that channel's lines.
    ''' </summary>
    Public Sub BufferLogMessage(message As String, instanceName As String, source As String)
        SyncLock LogBuffers
            If Not LogBuffers.ContainsKey(instanceName) Then LogBuffers(instanceName) = New List(Of String)
            LogBuffers(instanceName).Add($"{source}: {message}")
        End SyncLock
    End Sub

    Public Sub FlushLogBuffer(filePath As String, instanceName As String)
        Dim lines As List(Of String) = Nothing
        SyncLock LogBuffers
            If LogBuffers.TryGetValue(instanceName, lines) Then LogBuffers.Remove(instanceName)
        End SyncLock
        If lines Is Nothing OrElse String.IsNullOrEmpty(filePath) Then Exit Sub
        Try
            IO.File.AppendAllLines(filePath, lines)
        Catch ex As Exception
            ' Silently handle logging errors
        End Try
    End Sub

    Public Sub AddToInMemoryLog(message As String)
        SyncLock InMemoryLog
            InMemoryLog.Add(message)
        End SyncLock
    End Sub

    ''' <summary>
    ''' Writes every channel's buffered lines and the in-memory log to the communication log.
    ''' </summary>
    Public Sub DumpInMemoryLog()
        Dim names As List(Of String)
        SyncLock LogBuffers
            names = LogBuffers.Keys.ToList()
        End SyncLock
        For Each name As String In names
            FlushLogBuffer(ComFilePath, name)
        Next
        SyncLock InMemoryLog
            Try
                IO.File.AppendAllLines(ComFilePath, InMemoryLog)
            Catch ex As Exception
                ' Silently handle logging errors
            End Try
            InMemoryLog.Clear()
        End SyncLock
    End Sub

    Public Sub LogFileOperation(filePath As String, operation As String, success As Boolean, message As String)
        LogEvent($"{operation} {filePath}: {If(success, "OK", "Failed")} {message}")
    End Sub

    Public Sub RemoveFloatingWindow(window As FloatingForm)
        FloatingWindows.Remove(window)
    End Sub
End Class
