' Checks a set of network controllers for reachability by ICMP ping and mirrors each result onto
' the application's main tab control. F4TsAsync is the entry point. It admits one scan at a time
' and links the caller's token with a 60-second limit and a shared global token. It then starts
' ProcessControllerAsync for every address in the map. Each controller task validates its input,
' checks the failure counters that act as a circuit breaker, and takes a slot in a shared
' semaphore of ten; it then pings with retries and updates the failure counters, the statistics
' and the UI, in that order. The failure and statistics dictionaries persist across scans until
' ResetFailureTracking clears them.
Partial Public Class CheckforTCP

    ' ===================================================================================
    '                           CONSTANTS AND VARIABLES
    ' ===================================================================================

    ' Network timeouts
    Private Const PingTimeout As Integer = 1500
    ''' <summary>
    ''' Retries after the first attempt, so each controller gets up to three pings. With the 1500 ms
    ''' timeout and 500 ms pauses, an unreachable controller takes about 3 × 1500 + 2 × 500 = 5500
    ''' ms.
    ''' </summary>
    Private Const MaxRetries As Integer = 2
    ''' <summary>
    ''' Pause between attempts; it is not applied after the last attempt.
    ''' </summary>
    Private Const RetryDelayMs As Integer = 500

    ' Concurrent operation limits
    Private Const MaxConcurrentPings As Integer = 10
    ''' <summary>
    ''' Shared across all scans. A controller holds one slot from before its first ping until its UI
    ''' update returns, so at most ten controllers are pinging or updating at once and the rest wait
    ''' in WaitAsync.
    ''' </summary>
    Private Shared ReadOnly PingSemaphore As New System.Threading.SemaphoreSlim(MaxConcurrentPings, MaxConcurrentPings)

    ' Operation timeout and cancellation
    Private Const OperationTimeoutMs As Integer = 60000
    ''' <summary>
    ''' Replaced at the start of a scan when absent or already cancelled, so CancelOperations aborts
    ''' only the scan that is running and the next scan starts with a fresh source.
    ''' </summary>
    Private Shared GlobalCancellationTokenSource As System.Threading.CancellationTokenSource

    ' UI update settings
    Private Const MaxUiRetries As Integer = 3
    ''' <summary>
    ''' Milliseconds between UI update attempts when the marshalled update throws
    ''' InvalidOperationException.
    ''' </summary>
    Private Const UiRetryDelayMs As Integer = 100

    ' Failure tracking
    Private Shared ReadOnly FailureCount As New Concurrent.ConcurrentDictionary(Of String, Integer)
    ''' <summary>
    ''' Time of the most recent failure per address. ShouldSkipController measures the cooldown from
    ''' this value, so each new failure restarts the cooldown window.
    ''' </summary>
    Private Shared ReadOnly LastFailureTime As New Concurrent.ConcurrentDictionary(Of String, DateTime)
    ''' <summary>
    ''' Consecutive failures needed to open the breaker; any success resets the count. Counts are
    ''' keyed by the address string as given, so the same host written two ways is tracked twice.
    ''' </summary>
    Private Const MaxFailures As Integer = 5
    Private Const FailureCooldownMinutes As Integer = 5

    ' Statistics tracking
    Private Shared ReadOnly ControllerStatistics As New Concurrent.ConcurrentDictionary(Of String, ControllerStats)

    ' Logging level
    Private Const CurrentLogLevel As LogLevel = LogLevel.Info

    ' Ensures only one scan runs at a time. If Task.Delay fires before the
    ' previous scan finishes, the new cycle is skipped to prevent socket
    ' resource contention and pile-up.
    Private Shared ScanInProgress As Integer = 0

    ' Debug display - always on to show all skips/details regardless of level
    Private Shared EnableDebugOutput As Boolean = True

    ''' <summary>
    ''' Ordered by severity; Log compares the numeric values against CurrentLogLevel.
    ''' </summary>
    Private Enum LogLevel
        Debug = 0
        Info = 1
        Warning = 2
        [Error] = 3
    End Enum

    ''' <summary>
    ''' A value type, so the update delegate in UpdateStatistics works on a copy and must return it
    ''' for the change to be stored.
    ''' </summary>
    Private Structure ControllerStats
        Public TotalPings As Integer
        Public SuccessfulPings As Integer
        Public AverageResponseTime As Double
        Public LastResponseTime As Long
        Public LastSuccessTime As DateTime
        Public ReadOnly Property SuccessRate As Double
            Get
                ' Percentage of pings that succeeded; for example, 3 successes in 4 pings gives
                ' 75. With no pings it returns 0 instead of dividing by zero.
                Return If(TotalPings > 0, (SuccessfulPings / TotalPings) * 100, 0)
            End Get
        End Property
    End Structure

    ''' <summary>
    ''' Outcome of one retry sequence. ResponseTime is the round-trip of the attempt that answered,
    ''' or 0 when offline.
    ''' </summary>
    Private Structure PingResult
        Public IsOnline As Boolean
        Public ResponseTime As Long
        Public Sub New(online As Boolean, time As Long)
            IsOnline = online
            ResponseTime = time
        End Sub
    End Structure

    ' ===================================================================================
    '                                  HELPER METHODS
    ' ===================================================================================

    Private Shared Sub UpdateFailureTracking(ipAddress As String, isOnline As Boolean)
        ' A success clears both the count and the timestamp, so the breaker needs MaxFailures
        ' consecutive failures to trip again. The reset is logged only when there was a count to
        ' clear.
        If isOnline Then
            Dim oldCount As Integer = 0
            FailureCount.TryRemove(ipAddress, oldCount)
            LastFailureTime.TryRemove(ipAddress, Nothing)
            If oldCount > 0 Then
                Log(LogLevel.Info, $"Failure count reset for {ipAddress} (was {oldCount})")
                DebugOut($"[FAILURE RESET] {ipAddress} — back online, {oldCount} failure(s) cleared")
            End If
        Else
            ' AddOrUpdate keeps the increment atomic across concurrent controller tasks: the first
            ' failure stores 1 and later ones add 1. For example, the fifth consecutive failure
            ' returns 5, which reaches MaxFailures and trips the breaker.
            Dim newCount = FailureCount.AddOrUpdate(ipAddress, 1, Function(key, oldValue) oldValue + 1)
            LastFailureTime.AddOrUpdate(ipAddress, DateTime.Now, Function(key, oldValue) DateTime.Now)
            DebugOut($"[FAILURE TRACK] {ipAddress} — failure count now {newCount}/{MaxFailures}")
            ' Uses >=, so the warning repeats for every failure beyond the limit, such as a probe
            ' after each cooldown that fails again.
            If newCount >= MaxFailures Then
                Log(LogLevel.Warning, $"Circuit breaker activated for {ipAddress} ({newCount} failures)")
                DebugOut($"[CIRCUIT BREAKER TRIPPED] {ipAddress} — {newCount} failures reached. " &
                         $"Controller will be skipped for {FailureCooldownMinutes} min")
            End If
        End If
    End Sub

    ''' <summary>
    ''' A controller with MaxFailures or more failures is skipped until FailureCooldownMinutes
    ''' have passed since its last failure; then it is pinged again.
    ''' </summary>
    Private Shared Function ShouldSkipController(ipAddress As String) As Boolean
        Dim failCount As Integer = 0
        Dim lastFailure As DateTime
        ' No entry, or fewer than MaxFailures failures, means the breaker is closed. Example: with
        ' count 5 and a last failure 3 minutes ago, 3 < 5 minutes and the controller is skipped.
        ' At 6 minutes it is pinged again, and one more failure makes the count 6 and restarts the
        ' window.
        If Not FailureCount.TryGetValue(ipAddress, failCount) OrElse failCount < MaxFailures Then Return False
        ' The two dictionaries are updated separately, so a count can briefly exist without a
        ' timestamp; that case is treated as not skipped.
        If Not LastFailureTime.TryGetValue(ipAddress, lastFailure) Then Return False
        Return DateTime.Now - lastFailure < TimeSpan.FromMinutes(FailureCooldownMinutes)
    End Function

    ''' <summary>
    ''' Keeps running totals per address. Offline results raise only TotalPings and leave response
    ''' times and LastSuccessTime unchanged.
    ''' </summary>
    Private Shared Sub UpdateStatistics(ipAddress As String, isOnline As Boolean, responseTime As Long)
        ' The first delegate builds the entry for an unseen address. The second changes the copy
        ' passed in and returns it; under contention AddOrUpdate may call it more than once.
        ControllerStatistics.AddOrUpdate(ipAddress,
            Function(key) New ControllerStats() With {
                .TotalPings = 1,
                .SuccessfulPings = If(isOnline, 1, 0),
                .AverageResponseTime = If(isOnline, responseTime, 0),
                .LastResponseTime = If(isOnline, responseTime, 0),
                .LastSuccessTime = If(isOnline, DateTime.Now, DateTime.MinValue)
            },
            Function(key, existing)
                existing.TotalPings += 1
                If isOnline Then
                    existing.SuccessfulPings += 1
                    existing.LastResponseTime = responseTime
                    existing.LastSuccessTime = DateTime.Now
                    ' Incremental mean over successful pings only. SuccessfulPings was already
                    ' raised, so the old mean is weighted by the previous count. Example: a mean
                    ' of 10 ms over 2 successes plus a new 16 ms reply gives (10 × 2 + 16) / 3 =
                    ' 12 ms.
                    existing.AverageResponseTime = ((existing.AverageResponseTime * (existing.SuccessfulPings - 1)) + responseTime) / existing.SuccessfulPings
                End If
                Return existing
            End Function)

        If EnableDebugOutput Then
            Dim s As ControllerStats = Nothing
            ' Reads the entry back for display; another task may change it in between, so the
            ' printed values are a snapshot.
            If ControllerStatistics.TryGetValue(ipAddress, s) Then
                DebugOut($"[STATS UPDATE] {ipAddress} — " &
                         $"Pings={s.TotalPings} | " &
                         $"Success={s.SuccessRate:F1}% | " &
                         $"AvgRTT={s.AverageResponseTime:F0}ms | " &
                         $"LastRTT={s.LastResponseTime}ms | " &
                         $"LastSeen={s.LastSuccessTime:HH:mm:ss}")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Must run on the UI thread; UpdateMainTabAsync invokes it there. It first reopens matching
    ''' device links when the address answers. It then finds the tab whose caption is the controller
    ''' name, with or without the Off-Line suffix, and switches that tab only when its state differs
    ''' from the result.
    ''' </summary>
    Private Shared Sub UpdateMainTabSync(ipAddress As String, controllerName As String, isOnline As Boolean)
        Try
            If MainStartup.MainTab Is Nothing Then
                Log(LogLevel.Warning, $"MainTab is null for {controllerName} ({ipAddress})")
                Return
            End If

            ' A station at this address that answers again while its link is closed after an error
            ' (MbaxpErrorHandler) gets its link opened again; its next result then enables its
            ' polling and clears its error (CommOK.Values). A station removed from the network
            ' (its SetupInfo reset to a new one, without an address) keeps its link closed.
            If isOnline Then
                ' Looks up the numbered controls AxMbaxp1 to AxMbaxp50 on NetworkTab, and the
                ' matching shared fields ComError n and SetupInfo n on MainStartup through
                ' reflection.
                For n As Integer = 1 To 50
                    Dim Link As AxMBAXPLib.AxMbaxp = TryCast(MainStartup.NetworkTab.Controls("AxMbaxp" & n), AxMBAXPLib.AxMbaxp)
                    ' A link is reopened only when all of these hold: the control exists, its
                    ' ComError flag is set, it is not connected, its setup has an address, and its
                    ' four octets joined with dots equal ipAddress exactly as written. Example:
                    ' octets 192, 168, 1, 10 match only the text 192.168.1.10.
                    If Link IsNot Nothing AndAlso CBool(GetType(MainStartup).GetField("ComError" & n).GetValue(Nothing)) AndAlso Not Link.IsConnected() AndAlso
                       GetType(MainStartup).GetField("SetupInfo" & n).GetValue(Nothing).IPAddress IsNot Nothing AndAlso
                       $"{Link.IPAddr1}.{Link.IPAddr2}.{Link.IPAddr3}.{Link.IPAddr4}" = ipAddress Then Link.OpenConnection()
                Next
            End If

            ' Starts at index 1, so the first tab is never matched; it is the tab the code
            ' switches to while refreshing.
            For i As Integer = 1 To MainStartup.MainTab.TabPages.Count - 1
                Dim page = MainStartup.MainTab.TabPages(i)
                Dim t As String = page.Text
                ' Captions are compared with the trimmed name, ignoring case. The loop exits at
                ' the first match, so when two controllers share a name only the first matching
                ' tab is updated.
                Dim n As String = controllerName.Trim()

                If t.Equals(n, StringComparison.OrdinalIgnoreCase) OrElse
                   t.Equals($"{n} Off-Line", StringComparison.OrdinalIgnoreCase) Then

                    ' Going online: the tab is enabled and renamed back to the plain name.
                    If isOnline AndAlso t.Contains("Off-Line") Then

                        ' The selected index is saved so the refresh can run from the first tab,
                        ' and the Finally restores the user's selection even when the click
                        ' throws.
                        Dim currentSelectedIndex As Integer = MainStartup.MainTab.SelectedIndex
                        page.Enabled = True
                        page.Text = n
                        MainStartup.AutoDetectFlag = True
                        MainStartup.MainTab.SelectedIndex = 0

                        Try
                            If MainStartup.RefreshBtn IsNot Nothing Then
                                ' PerformClick raises the click on this thread, so any refresh it
                                ' triggers runs before the selection is restored.
                                MainStartup.RefreshBtn.PerformClick()
                            End If
                        Catch ex As Exception
                            Log(LogLevel.Warning, $"Refresh operation failed for {controllerName}: {ex.Message}")
                        Finally
                            MainStartup.MainTab.SelectedIndex = currentSelectedIndex
                        End Try

                        Log(LogLevel.Info, $"Tab {i} updated: {controllerName} ({ipAddress}) → ONLINE")
                        DebugOut($"[UI UPDATE] Tab[{i}] '{controllerName}' ({ipAddress}) — OFFLINE → ONLINE | Tab re-enabled, RefreshBtn clicked")

                        ' Each of the two state changes also updates the shared status label. A
                        ' tab already in the reported state changes nothing.
                        UpdateStatusIndicators(ipAddress, True)
                        Exit For

                    ElseIf Not isOnline AndAlso Not t.Contains("Off-Line") Then
                        ' Going offline: the tab is disabled and its caption gets the Off-Line
                        ' suffix, which later scans read to tell its state.
                        page.Enabled = False
                        page.Text = $"{n} Off-Line"
                        Dim controllingTabIndex As Integer = MainStartup.MainTab.SelectedIndex
                        ' Selecting the first tab and then the saved index again raises the tab
                        ' control's selection change twice whenever the current tab is not the
                        ' first one.
                        MainStartup.MainTab.SelectedIndex = 0
                        MainStartup.MainTab.SelectedIndex = controllingTabIndex
                        Log(LogLevel.Info, $"Tab {i} updated: {controllerName} ({ipAddress}) → OFFLINE")
                        DebugOut($"[UI UPDATE] Tab[{i}] '{controllerName}' ({ipAddress}) — ONLINE → OFFLINE | Tab disabled")
                        UpdateStatusIndicators(ipAddress, False)
                        Exit For
                    Else
                        DebugOut($"[UI NO-CHANGE] Tab[{i}] '{controllerName}' ({ipAddress}) — state unchanged (isOnline={isOnline})")
                        Exit For
                    End If
                End If
            Next
        Catch ex As Exception
            ' Every error here, including from the reflection lookups, is logged and swallowed.
            ' UpdateMainTabAsync therefore sees the call succeed and does not retry.
            Log(LogLevel.Error, $"UpdateMainTabSync error for {controllerName} ({ipAddress}): {ex.Message}")
            DebugOut($"[UI SYNC ERROR] {controllerName} ({ipAddress}) — {ex.GetType().Name}: {ex.Message}")
        End Try
    End Sub

    ''' <summary>
    ''' Writes every controller's state to the single label ComStatusLbl1 and flag ComError1, so
    ''' they reflect whichever controller changed state last. Online sets the text to the address
    ''' and turns it green; offline turns it red but keeps the previous text.
    ''' </summary>
    Private Shared Sub UpdateStatusIndicators(ipAddress As String, isOnline As Boolean)
        Try
            If isOnline Then
                If MainStartup.ComStatusLbl1 IsNot Nothing Then
                    MainStartup.ComError1 = False
                    MainStartup.ComStatusLbl1.Text = ipAddress
                    MainStartup.ComStatusLbl1.ForeColor = Color.Green
                    Log(LogLevel.Debug, $"Status indicators updated for {ipAddress} → ONLINE")
                    DebugOut($"[STATUS INDICATOR] {ipAddress} — Label=Green, Text='{ipAddress}', ComError1=False")
                End If
            Else
                If MainStartup.ComStatusLbl1 IsNot Nothing Then
                    MainStartup.ComError1 = True
                    MainStartup.ComStatusLbl1.ForeColor = Color.Red
                    Log(LogLevel.Debug, $"Status indicators updated for {ipAddress} → OFFLINE")
                    DebugOut($"[STATUS INDICATOR] {ipAddress} — Label=Red, ComError1=True")
                End If
            End If
        Catch ex As Exception
            Log(LogLevel.Warning, $"Failed to update status indicators for {ipAddress}: {ex.Message}")
            DebugOut($"[STATUS INDICATOR ERROR] {ipAddress} — {ex.GetType().Name}: {ex.Message}")
        End Try
    End Sub

    ''' <summary>
    ''' Cancels the shared source, which is linked into the running scan's token, so pending
    ''' semaphore waits, ping waits and retry delays throw OperationCanceledException. Before the
    ''' first scan the source is Nothing and this does nothing; the next F4TsAsync call replaces a
    ''' cancelled source.
    ''' </summary>
    Public Shared Sub CancelOperations()
        Try
            GlobalCancellationTokenSource?.Cancel()
            Log(LogLevel.Info, "Cancellation requested for all ongoing operations")
            DebugOut("[CANCEL] Global cancellation token fired — all pending pings will abort")
        Catch ex As Exception
            Log(LogLevel.Error, $"Error cancelling operations: {ex.Message}")
        End Try
    End Sub

    ''' <summary>
    ''' Clears failure counts, failure times and statistics, so every breaker closes and the next
    ''' scan pings every valid address.
    ''' </summary>
    Public Shared Sub ResetFailureTracking()
        Dim oldFailureCount = FailureCount.Count
        Dim oldStatsCount = ControllerStatistics.Count
        FailureCount.Clear()
        LastFailureTime.Clear()
        ControllerStatistics.Clear()
        Log(LogLevel.Info, $"Reset tracking data: {oldFailureCount} failures, {oldStatsCount} statistics")
        DebugOut($"[RESET] All tracking cleared — {oldFailureCount} failure entries, {oldStatsCount} stats entries removed")
    End Sub

    ''' <summary>
    ''' Returns a snapshot keyed by address. Each value is an anonymous object with preformatted
    ''' text for rate and times; for example, 2 successes in 4 pings shows SuccessRate as 50.0%.
    ''' Callers can reach the members only late-bound or by reflection.
    ''' </summary>
    Public Shared Function GetControllerStatistics() As Dictionary(Of String, Object)
        Dim result As New Dictionary(Of String, Object)()
        For Each kvp In ControllerStatistics
            Dim stats = kvp.Value
            result(kvp.Key) = New With {
                .TotalPings = stats.TotalPings,
                .SuccessRate = $"{stats.SuccessRate:F1}%",
                .AverageResponseTime = $"{stats.AverageResponseTime:F0}ms",
                .LastResponseTime = $"{stats.LastResponseTime}ms",
                .LastSuccessTime = stats.LastSuccessTime
            }
        Next
        Return result
    End Function

    Private Shared Sub LogStatistics()
        If ControllerStatistics.Count > 0 Then
            Log(LogLevel.Info, "=== Controller Statistics ===")
            DebugOut("=== CONTROLLER STATISTICS (end of scan) ===")
            Dim statsList = New List(Of KeyValuePair(Of String, ControllerStats))
            For Each kvp In ControllerStatistics
                statsList.Add(kvp)
            Next
            statsList.Sort(Function(x, y) String.Compare(x.Key, y.Key))
            For Each kvp In statsList
                Dim stats = kvp.Value
                Dim fails As Integer = 0
                ' Shows the current consecutive failure count, which is 0 once the address has
                ' answered again.
                FailureCount.TryGetValue(kvp.Key, fails)
                Log(LogLevel.Info, $"{kvp.Key}: {stats.SuccessRate:F1}% success rate, {stats.AverageResponseTime:F0}ms avg RTT, {stats.TotalPings} total pings")
                DebugOut($"  {kvp.Key,-15} | " &
                         $"Success={stats.SuccessRate:F1}% | " &
                         $"AvgRTT={stats.AverageResponseTime:F0}ms | " &
                         $"Pings={stats.TotalPings} | " &
                         $"Failures={fails} | " &
                         $"LastSeen={stats.LastSuccessTime:HH:mm:ss}")
            Next
            DebugOut("============================================")
        End If
    End Sub

    ''' <summary>
    ''' Drops messages below CurrentLogLevel, which is Info, so every Debug-level call is silent.
    ''' The rest reach Debug.WriteLine only while EnableDebugOutput is set.
    ''' </summary>
    Private Shared Sub Log(level As LogLevel, message As String)
        If level < CurrentLogLevel Then Return
        Dim levelText = level.ToString().ToUpper()
        If EnableDebugOutput Then
            Debug.WriteLine($"[{DateTime.Now:yyyy-MM-dd HH:mm:ss}] {levelText}: {message}")
        End If
    End Sub

    ' Debug-only logger - appears in Output window without the [LEVEL] tag noise
    Private Shared Sub DebugOut(message As String)
        ' Not filtered by level, so these lines appear even for events whose Log call at Debug
        ' level is dropped.
        If EnableDebugOutput Then
            Debug.WriteLine($"[{DateTime.Now:HH:mm:ss.fff}] {message}")
        End If
    End Sub

    ' ===================================================================================
    '                              MAIN PUBLIC METHOD
    ' ===================================================================================

    Public Shared Async Function F4TsAsync(controllerMap As Dictionary(Of String, String),
                                   Optional cancellationToken As System.Threading.CancellationToken = Nothing) As Task

        ' Bail out immediately if a previous scan is still running.
        ' This is the primary guard against the Task.Delay timer re-entrancy bug.
        If System.Threading.Interlocked.CompareExchange(ScanInProgress, 1, 0) = 1 Then
            ' Returns without touching the flag, because the Finally that clears it belongs to the
            ' scan that is still running.
            Log(LogLevel.Warning, "Scan skipped — previous scan still in progress")
            DebugOut("[SCAN SKIPPED] Timer fired before previous scan completed — skipping this cycle")
            Return
        End If

        Try
            ' Creates the shared source on first use and recreates it after a cancel, so one
            ' CancelOperations call does not block every later scan.
            If GlobalCancellationTokenSource Is Nothing OrElse GlobalCancellationTokenSource.IsCancellationRequested Then
                GlobalCancellationTokenSource = New System.Threading.CancellationTokenSource()
            End If

            ' Links three stop signals: the caller's token, a 60-second overall limit and the
            ' shared global source. Whichever fires first cancels every controller task; a default
            ' caller token never cancels.
            Using timeoutCts As New System.Threading.CancellationTokenSource(OperationTimeoutMs)
                Using combinedCts = System.Threading.CancellationTokenSource.CreateLinkedTokenSource(
                    cancellationToken, timeoutCts.Token, GlobalCancellationTokenSource.Token)

                    Try
                        ' An empty or missing map returns here, and the outer Finally still clears
                        ' the scan flag.
                        If controllerMap Is Nothing OrElse controllerMap.Count = 0 Then
                            Log(LogLevel.Warning, "No controllers to scan")
                            Return
                        End If

                        Dim scanStartTime = DateTime.Now
                        Log(LogLevel.Info, $"Starting scan of {controllerMap.Count} controllers")
                        DebugOut($"[SCAN START] {controllerMap.Count} controllers | " &
                                 $"Timeout={OperationTimeoutMs}ms | MaxConcurrent={MaxConcurrentPings}")

                        Dim pingTasks As New List(Of Task)

                        ' All controller tasks are started before any is awaited, so they run
                        ' concurrently up to the semaphore limit. Because the map is keyed by
                        ' address, each address is pinged once per scan.
                        For Each kvp In controllerMap
                            Dim ipAddress As String = kvp.Key
                            Dim controllerName As String = kvp.Value
                            Dim controllerTask = ProcessControllerAsync(ipAddress, controllerName, combinedCts.Token)
                            pingTasks.Add(controllerTask)
                        Next

                        ' ProcessControllerAsync catches its own exceptions, including
                        ' cancellation, so WhenAll normally completes without throwing and the
                        ' statistics below are logged even after a timeout.
                        Await Task.WhenAll(pingTasks)

                        Dim scanDuration = DateTime.Now.Subtract(scanStartTime)
                        Log(LogLevel.Info, $"Completed scan of {controllerMap.Count} controllers in {scanDuration.TotalMilliseconds:F0}ms")
                        DebugOut($"[SCAN COMPLETE] {controllerMap.Count} controllers scanned in {scanDuration.TotalMilliseconds:F0}ms")

                        LogStatistics()

                    Catch ex As OperationCanceledException
                        Log(LogLevel.Warning, "Scan operation cancelled")
                        DebugOut($"[SCAN CANCELLED] Reason may be timeout ({OperationTimeoutMs}ms) or external cancel signal")
                    Catch ex As Exception
                        Log(LogLevel.Error, $"General scan error: {ex.Message}")
                        DebugOut($"[SCAN ERROR] {ex.GetType().Name}: {ex.Message}")
                    End Try
                End Using
            End Using
        Finally
            ' Always release the guard so the next timer tick can run normally.
            Threading.Interlocked.Exchange(ScanInProgress, 0)
            DebugOut("[SCAN GUARD] ScanInProgress flag cleared — ready for next timer cycle")
        End Try
    End Function

    ' ===================================================================================
    '                              HELPER ASYNC METHODS
    ' ===================================================================================

    Private Shared Async Function ProcessControllerAsync(ipAddress As String,
                                                          controllerName As String,
                                                          cancellationToken As System.Threading.CancellationToken) As Task
        ' Timing starts before validation, so the logged time includes waiting for a semaphore
        ' slot.
        Dim processStartTime = DateTime.Now
        Try
            ' Blank or unparsable input and an open breaker all report the controller offline to
            ' the UI without pinging and without changing the failure or statistics tables.
            If String.IsNullOrWhiteSpace(ipAddress) OrElse String.IsNullOrWhiteSpace(controllerName) Then
                Log(LogLevel.Warning, $"Invalid input: name='{controllerName}', ip='{ipAddress}'")
                DebugOut($"[SKIP] Invalid input — name='{controllerName}' ip='{ipAddress}'")
                Await UpdateMainTabAsync(ipAddress, controllerName, False)
                Return
            End If

            If Not System.Net.IPAddress.TryParse(ipAddress, Nothing) Then
                Log(LogLevel.Warning, $"Invalid IP address format: {ipAddress}")
                DebugOut($"[SKIP] Bad IP format — '{ipAddress}' for controller '{controllerName}'")
                Await UpdateMainTabAsync(ipAddress, controllerName, False)
                Return
            End If

            If ShouldSkipController(ipAddress) Then
                Dim failCount As Integer = 0 : FailureCount.TryGetValue(ipAddress, failCount)
                Log(LogLevel.Debug, $"Skipping {controllerName} ({ipAddress}) - circuit breaker active")
                DebugOut($"[CIRCUIT BREAKER OPEN] {controllerName} ({ipAddress}) — " &
                         $"{failCount} failures, cooldown={FailureCooldownMinutes}min")
                Await UpdateMainTabAsync(ipAddress, controllerName, False)
                Return
            End If

            DebugOut($"[PING] Acquiring semaphore for {controllerName} ({ipAddress})")
            ' WaitAsync sits inside the outer Try, so cancellation while queued is caught below;
            ' the inner Finally runs, and releases, only after a slot was taken.
            Await PingSemaphore.WaitAsync(cancellationToken)
            Try
                Dim result = Await PingControllerWithRetryAsync(ipAddress, controllerName, cancellationToken)
                DebugOut($"[PING RESULT] {controllerName} ({ipAddress}) — Online={result.IsOnline} | RTT={result.ResponseTime}ms")
                ' Failure tracking runs before statistics and the UI update, so a fifth failure
                ' trips the breaker before the tab is marked offline.
                UpdateFailureTracking(ipAddress, result.IsOnline)
                UpdateStatistics(ipAddress, result.IsOnline, result.ResponseTime)
                Await UpdateMainTabAsync(ipAddress, controllerName, result.IsOnline)
            Finally
                PingSemaphore.Release()
                DebugOut($"[PING] Semaphore released for {controllerName} ({ipAddress})")
            End Try

        Catch ex As OperationCanceledException
            Log(LogLevel.Debug, $"Operation cancelled for {controllerName} ({ipAddress})")
            DebugOut($"[CANCELLED] {controllerName} ({ipAddress})")
        Catch ex As Exception
            Log(LogLevel.Error, $"Error processing {controllerName} ({ipAddress}): {ex.Message}")
            DebugOut($"[ERROR] {controllerName} ({ipAddress}) — {ex.GetType().Name}: {ex.Message}")
            ' A controller that hit an error is shown offline; any error from that UI call is
            ' ignored.
            Try
                UpdateMainTabAsync(ipAddress, controllerName, False)
            Catch
            End Try
        Finally
            Dim totalTime = DateTime.Now.Subtract(processStartTime)
            Log(LogLevel.Debug, $"Processed {controllerName} ({ipAddress}) in {totalTime.TotalMilliseconds:F0}ms")
            DebugOut($"[TIMING] {controllerName} ({ipAddress}) total processing time = {totalTime.TotalMilliseconds:F0}ms")
        End Try
    End Function

    Private Shared Async Function PingControllerWithRetryAsync(ipAddress As String,
                                                                controllerName As String,
                                                                cancellationToken As System.Threading.CancellationToken) As Task(Of PingResult)
        ' Tracks the fastest reply, but the loop returns on the first success, so the result
        ' carries that attempt's round-trip time.
        Dim bestResponseTime As Long = Long.MaxValue

        ' Runs MaxRetries + 1 = 3 attempts. The loop moves on after a failed status, a
        ' PingException, any other non-cancellation exception, or a hard timeout.
        For attempt As Integer = 1 To MaxRetries + 1
            cancellationToken.ThrowIfCancellationRequested()

            Try
                DebugOut($"[PING ATTEMPT {attempt}/{MaxRetries + 1}] {controllerName} ({ipAddress}) | Timeout={PingTimeout}ms")

                Using pinger As New System.Net.NetworkInformation.Ping()
                    ' The OS ping races a delay of the same length. The delay also carries the
                    ' token, so cancellation ends the wait without waiting for the ping.
                    Dim pingTask = pinger.SendPingAsync(ipAddress, PingTimeout)
                    ' Race against a delay so we never block past PingTimeout
                    Dim cancellationTask = Task.Delay(PingTimeout, cancellationToken)
                    Dim completedTask = Await Task.WhenAny(pingTask, cancellationTask)

                    If completedTask Is cancellationTask Then
                        ' Throws if the delay ended because of cancellation; otherwise the delay
                        ' simply ran out first and this counts as a timeout.
                        cancellationToken.ThrowIfCancellationRequested()
                        ' Timeout fired before ping replied — move to next attempt
                        Log(LogLevel.Warning, $"{controllerName} ({ipAddress}) hard timeout after {PingTimeout}ms (attempt {attempt})")
                        DebugOut($"[PING HARD TIMEOUT] {controllerName} ({ipAddress}) — " &
                                 $"OS did not respond within {PingTimeout}ms on attempt {attempt}/{MaxRetries + 1}")
                        ' Exit Try leaves the Using, which disposes the pinger, and continues to
                        ' the retry pause.
                        Exit Try
                    End If

                    Dim reply = Await pingTask

                    ' Any status other than Success, such as TimedOut, counts as a failed attempt.
                    If reply.Status = System.Net.NetworkInformation.IPStatus.Success Then
                        bestResponseTime = Math.Min(bestResponseTime, reply.RoundtripTime)
                        Log(LogLevel.Info, $"{controllerName} ({ipAddress}) online - RTT: {reply.RoundtripTime}ms (attempt {attempt})")
                        DebugOut($"[PING SUCCESS] {controllerName} ({ipAddress}) — " &
                                 $"RTT={reply.RoundtripTime}ms on attempt {attempt}/{MaxRetries + 1} | " &
                                 $"Best so far={bestResponseTime}ms")
                        Return New PingResult(True, reply.RoundtripTime)
                    Else
                        Log(LogLevel.Warning, $"{controllerName} ({ipAddress}) ping failed - Status: {reply.Status} (attempt {attempt})")
                        DebugOut($"[PING FAIL] {controllerName} ({ipAddress}) — " &
                                 $"Status={reply.Status} on attempt {attempt}/{MaxRetries + 1}")
                    End If
                End Using

            Catch ex As System.Net.NetworkInformation.PingException
                Log(LogLevel.Warning, $"{controllerName} ({ipAddress}) ping exception: {ex.Message} (attempt {attempt})")
                DebugOut($"[PING EXCEPTION] {controllerName} ({ipAddress}) attempt {attempt} — {ex.Message}")
            Catch ex As OperationCanceledException
                ' Rethrown so the general catch below does not turn cancellation into another
                ' retry.
                Throw
            Catch ex As Exception
                Log(LogLevel.Error, $"{controllerName} ({ipAddress}) unexpected error: {ex.Message} (attempt {attempt})")
                DebugOut($"[PING UNEXPECTED ERROR] {controllerName} ({ipAddress}) attempt {attempt} — {ex.GetType().Name}: {ex.Message}")
            End Try

            ' Pauses only between attempts: after attempts 1 and 2, not after attempt 3.
            If attempt <= MaxRetries Then
                DebugOut($"[PING RETRY DELAY] {controllerName} ({ipAddress}) — waiting {RetryDelayMs}ms before attempt {attempt + 1}")
                Try
                    Await Task.Delay(RetryDelayMs, cancellationToken)
                Catch ex As OperationCanceledException
                    Throw
                End Try
            End If
        Next

        Log(LogLevel.Warning, $"{controllerName} ({ipAddress}) offline after {MaxRetries + 1} attempts")
        DebugOut($"[OFFLINE] {controllerName} ({ipAddress}) — declared OFFLINE after {MaxRetries + 1} failed attempt(s)")
        ' Offline results report 0 ms, which UpdateStatistics leaves out of the averages.
        Return New PingResult(False, 0)
    End Function

    ''' <summary>
    ''' Marshals the tab update onto the UI thread with a blocking Invoke. It contains no Await, so
    ''' the whole update, including any retry sleeps, runs on the calling thread before the returned
    ''' task completes.
    ''' </summary>
    Private Shared Async Function UpdateMainTabAsync(ipAddress As String, controllerName As String, isOnline As Boolean) As Task
        Dim success = False
        Dim attemptCount = 0

        Do While attemptCount < MaxUiRetries AndAlso Not success
            Try
                ' When MainTab is Nothing, the null-conditional yields Nothing, which is read as
                ' False; the direct call then logs the missing tab and returns.
                If MainStartup.MainTab?.InvokeRequired Then
                    MainStartup.MainTab.Invoke(Sub() UpdateMainTabSync(ipAddress, controllerName, isOnline))
                Else
                    UpdateMainTabSync(ipAddress, controllerName, isOnline)
                End If
                success = True

            Catch ex As InvalidOperationException When attemptCount < MaxUiRetries - 1
                Log(LogLevel.Warning, $"UI update failed for {controllerName} ({ipAddress}), retry {attemptCount + 1}/{MaxUiRetries}: {ex.Message}")
                DebugOut($"[UI RETRY {attemptCount + 1}/{MaxUiRetries}] {controllerName} ({ipAddress}) — {ex.Message}")
                ' Blocks the calling thread for 100 ms between attempts.
                Threading.Thread.Sleep(UiRetryDelayMs)
            Catch ex As Exception
                Log(LogLevel.Error, $"UI update error for {controllerName} ({ipAddress}): {ex.Message}")
                DebugOut($"[UI ERROR] {controllerName} ({ipAddress}) — {ex.GetType().Name}: {ex.Message}")
                Exit Do
            End Try
            attemptCount += 1
        Loop

        ' success stays False when every attempt failed or an error that is not retried ended the
        ' loop.
        If Not success Then
            Log(LogLevel.Error, $"Failed to update UI for {controllerName} ({ipAddress}) after {MaxUiRetries} attempts")
            DebugOut($"[UI FAILED] {controllerName} ({ipAddress}) — gave up after {MaxUiRetries} attempts")
        End If
    End Function

    ' ===================================================================================
    '                              CLEANUP METHOD
    ' ===================================================================================

    Public Shared Sub Cleanup()
        ' Cancels the running scan, then disposes the shared semaphore and token source; any
        ' exception during cleanup is swallowed.
        Try
            CancelOperations()
            PingSemaphore?.Dispose()
            GlobalCancellationTokenSource?.Dispose()
            Log(LogLevel.Info, "Cleanup completed")
            DebugOut("[CLEANUP] Semaphore and CancellationTokenSource disposed")
        Catch ex As Exception
        End Try
    End Sub

End Class
