' Samples system memory, CPU and this process's memory, threads, handles and GC counts on a timer,
' and shows them as coloured labels, progress bars, a health banner and a written assessment. Load
' fills in the fixed OS and memory totals, creates the Private Bytes counter, registers tooltips
' and shows the warmup banner, and only then enables the timer. Every tick refreshes the raw
' figures. For the first four ticks it stops after showing warmup progress. On the fifth it
' records a baseline of Private Bytes, threads and handles, and all later drift scoring compares
' against that baseline. ScoreThreshold is the rule that both ColorLabel and UpdateHealthBanner
' use to map a value to Good, Warning or Critical, and the return button stops the timer and
' disposes the counters before closing.
Imports System.Text

Public Class PCDiagnostics

    ''' <summary>
    ''' The "_Total" instance combines all processors, so the value is overall load rather than one
    ''' core. As a rate counter, its first NextValue reads 0, so the first tick shows 0 % CPU.
    ''' </summary>
    Private pcCPU As New System.Diagnostics.PerformanceCounter("Processor",
                                            "% Processor Time", "_Total")

    ''' <summary>
    ''' Read once when the form is constructed, and used in Load as the instance name of the Process
    ''' counter.
    ''' </summary>
    Private ReadOnly _processName As String =
        System.Diagnostics.Process.GetCurrentProcess().ProcessName

    ''' <summary>
    ''' Unassigned until Load, and left Nothing if the counter cannot be created; every use in the
    ''' tick checks for Nothing first.
    ''' </summary>
    Private pcPrivateBytes As System.Diagnostics.PerformanceCounter

    ' ---- Warmup & session state ----
    Private Const WARMUP_TICKS As Integer = 5
    ''' <summary>
    ''' Incremented at the start of every tick, warmup ticks included, and compared with
    ''' WARMUP_TICKS to decide when the baseline is taken.
    ''' </summary>
    Private _tickCount As Integer = 0
    ''' <summary>
    ''' Nothing sets this back to False, so the baseline is captured once per form instance.
    ''' </summary>
    Private _baselineCaptured As Boolean = False
    ''' <summary>
    ''' This and the two baseline fields below are copied from the tick on which _tickCount first
    ''' reaches WARMUP_TICKS; every later delta is the current value minus these.
    ''' </summary>
    Private _baselinePrivateMB As Double = 0
    Private _baselineThreads As Integer = 0
    Private _baselineHandles As Integer = 0
    ''' <summary>
    ''' Stays MinValue until the baseline is captured; the narrative reports the minutes elapsed
    ''' since this moment.
    ''' </summary>
    Private _baselineCaptureTime As DateTime = DateTime.MinValue
    Private _peakPrivateMB As Double = 0
    ''' <summary>
    ''' Starts at MaxValue so the first post-baseline sample always replaces it; peak and minimum
    ''' cover only samples from the baseline tick onwards.
    ''' </summary>
    Private _minPrivateMB As Double = Double.MaxValue
    ''' <summary>
    ''' Highest managed heap seen on any tick, warmup included; the heap progress bar is scaled
    ''' against it.
    ''' </summary>
    Private _managedHeapPeakMB As Double = 0

    ' ---- GC generation tracking ----
    ' Capture baseline at form open so elapsed collections are measured from load
    Private _baseGen0 As Integer = -1
    ''' <summary>
    ''' A value of -1 means not yet captured. Only _baseGen0 is tested for it, so all three must be
    ''' set together, as the first tick does.
    ''' </summary>
    Private _baseGen1 As Integer = -1
    Private _baseGen2FormOpen As Integer = -1

    ' Rate tracking: Gen 2 delta sampled over a rolling 60-second window
    Private _gen2AtLastRateCheck As Integer = 0
    ''' <summary>
    ''' MinValue means no rate window has started yet. The first tick opens one, and the rate stays
    ''' 0 until 60 seconds have passed.
    ''' </summary>
    Private _lastRateCheckTime As DateTime = DateTime.MinValue
    ''' <summary>
    ''' Holds the last computed rate unchanged between window closes, so it moves about once a
    ''' minute rather than on every tick.
    ''' </summary>
    Private _gen2RatePerMin As Double = 0

    ' ---- Alert thresholds ----
    ' Physical / Virtual RAM: alert on % USED (not % free)
    ' 75 % used ≈ 25 % free — system warning level
    ' 90 % used ≈ 10 % free — critical, expect heavy disk paging
    Private Const PHYS_WARN As Double = 75   ' % used
    ''' <summary>
    ''' ScoreThreshold compares with &gt;=, so exactly 75 % used already counts as Warning and
    ''' exactly 90 % as Critical.
    ''' </summary>
    Private Const PHYS_CRIT As Double = 90   ' % used
    Private Const CPU_WARN As Double = 70   ' % across all cores
    Private Const CPU_CRIT As Double = 90
    ' Private Bytes alert fires on GROWTH above baseline — not absolute value.
    Private Const PB_DELTA_WARN As Double = 75    ' MB above baseline
    ''' <summary>
    ''' Example: with a 300 MB baseline, 390 MB now gives +90, which is Warning; 510 MB gives +210,
    ''' which is Critical.
    ''' </summary>
    Private Const PB_DELTA_CRIT As Double = 200   ' MB above baseline (strong leak signal)
    ' Threads / handles: alert on growth ABOVE baseline
    Private Const THREAD_DELTA_WARN As Integer = 15
    ''' <summary>
    ''' Example: with a baseline of 40 threads, 55 now gives a delta of 15. That is already Warning
    ''' because the comparison is inclusive.
    ''' </summary>
    Private Const THREAD_DELTA_CRIT As Integer = 30
    Private Const HANDLE_DELTA_WARN As Integer = 300
    ''' <summary>
    ''' A handle delta of 299 is still Good, 300 to 699 is Warning, and 700 or more is Critical.
    ''' </summary>
    Private Const HANDLE_DELTA_CRIT As Integer = 700
    ' GC Gen 2: alert on collection RATE (per minute), not raw count
    Private Const GEN2_RATE_WARN As Double = 3.0    ' collections/min
    ''' <summary>
    ''' A computed rate of 3.0 is Warning and 8.0 is Critical, because both limits are inclusive.
    ''' </summary>
    Private Const GEN2_RATE_CRIT As Double = 8.0    ' collections/min

    ' ---- Health banner levels ----
    Private Enum HealthLevel
        ''' <summary>
        ''' UpdateHealthBanner takes the Max of these levels and the narrative compares them with
        ''' &gt;=, so the numeric order Good &lt; Warning &lt; Critical must be kept.
        ''' </summary>
        Good = 0
        Warning = 1
        Critical = 2
    End Enum

    Private rs As New Resize

    ''' <summary>
    ''' The tick handler is attached here instead of through Handles. The timer only starts once
    ''' Load enables it, so no tick runs before the counters and labels are prepared.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        AddHandler PCSystemTimer.Tick, AddressOf PCSystemTimer_Tick
    End Sub

    ' ----------------------------------------------------------------
    '  FORM LOAD
    ' ----------------------------------------------------------------
    Private Sub PCDiagnostics_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' 0.95367431640625 is exactly 1,000,000/1,048,576, so together with cvNetMem a byte count
        ' is divided by 1,048,576. Example: 17,179,869,184 bytes × 0.95367431640625 × 0.000001 =
        ' 16,384, which FormatMB shows as 16.00 GB.
        Dim cvSysMem As Double = 0.95367431640625
        Const cvNetMem As Double = 0.000001

        ' ---- Static OS info (set once, never changes) ----
        OpSysLbl.Text = My.Computer.Info.OSFullName
        OpSysPlatLbl.Text = My.Computer.Info.OSPlatform
        OSVersionLbl.Text = My.Computer.Info.OSVersion
        ProcessorCntLbl.Text = $"{Environment.ProcessorCount} logical processor(s)"

        ' ---- Physical / virtual memory totals ----
        Dim totalPhys As Double = (My.Computer.Info.TotalPhysicalMemory * cvSysMem) * cvNetMem
        ' The raw byte count is multiplied by both factors to get MB before FormatMB decides
        ' between MB and GB.
        TotalPhLbl.Text = FormatMB(totalPhys)

        Dim totalVirt As Double = (My.Computer.Info.TotalVirtualMemory * cvSysMem) * cvNetMem
        TotVirtLbl.Text = FormatMB(totalVirt)

        ' ---- Initialise the Private Bytes performance counter ----
        Try
            ' Uses the process name read at construction as the counter instance; any exception
            ' while opening the category or instance falls into the catch.
            pcPrivateBytes = New System.Diagnostics.PerformanceCounter(
                                                    "Process",
                                                    "Private Bytes",
                                                    _processName)
        Catch ex As Exception
            pcPrivateBytes = Nothing
            ' The tick skips updating this label and its bar while the counter is Nothing, so this
            ' text stays on screen.
            PrivateBytesLbl.Text = "Counter unavailable"
        End Try

        ' ---- Register tooltips on every explanation label ----
        RegisterToolTips()

        ' ---- Initial warmup banner ----
        SetWarmupBanner(0)

        ' ---- Start the sampling timer ----
        PCSystemTimer.Enabled = True

    End Sub

    ' ----------------------------------------------------------------
    '  TIMER TICK (every 3 s)
    ' ----------------------------------------------------------------
    Private Sub PCSystemTimer_Tick(sender As Object, e As EventArgs)
        Const cvMB As Double = 0.95367431640625 * 0.000001   ' same byte-to-MB conversion as Load
        ' Counted before any early return, so warmup ticks advance toward WARMUP_TICKS.
        _tickCount += 1
        ' A fresh Process object each tick supplies the working set, peak working set, threads,
        ' handles and start time shown below.
        Dim proc As System.Diagnostics.Process = System.Diagnostics.Process.GetCurrentProcess()

        ' ---- System memory ----
        Dim totalPhys As Double = My.Computer.Info.TotalPhysicalMemory * cvMB
        Dim availPhys As Double = My.Computer.Info.AvailablePhysicalMemory * cvMB
        ' The totalPhys > 0 guard avoids dividing by zero; in that case free % reads 0.
        Dim physFreePct As Double = If(totalPhys > 0, availPhys / totalPhys * 100, 0)
        PhyMemLbl.Text = FormatMB(availPhys)
        PerPhyLbl.Text = $"{physFreePct:N1} %"
        ' Free % is scored with the thresholds turned into free terms (100 - 75 = 25 and 100 - 90
        ' = 10), and higherIsBad False makes low values bad. For example, 20 % free is Warning and
        ' 8 % free is Critical.
        ColorLabel(PerPhyLbl, physFreePct, 100 - PHYS_WARN, 100 - PHYS_CRIT, higherIsBad:=False)
        ' The bar shows used memory. Example: 37.4 % free gives CInt(62.6) = 63.
        SetProgressBar(PhysMemBar, CInt(100 - physFreePct))
        Dim totalVirt As Double = My.Computer.Info.TotalVirtualMemory * cvMB
        Dim availVirt As Double = My.Computer.Info.AvailableVirtualMemory * cvMB
        Dim virtFreePct As Double = If(totalVirt > 0, availVirt / totalVirt * 100, 0)
        VirtMemLbl.Text = FormatMB(availVirt)
        PerVirtMemLbl.Text = $"{virtFreePct:N1} %"
        ' Virtual memory is shown and drawn on a bar but is never coloured or scored for the
        ' banner.
        SetProgressBar(VirtMemBar, CInt(100 - virtFreePct))

        ' ---- CPU ----
        Dim cpuPct As Double = pcCPU.NextValue()
        CPUPercentLbl.Text = $"{cpuPct:N1} %"
        ColorLabel(CPUPercentLbl, cpuPct, CPU_WARN, CPU_CRIT)
        ' CInt rounds to the nearest whole number, and SetProgressBar clamps anything outside
        ' 0–100.
        SetProgressBar(CPUBar, CInt(cpuPct))

        ' ---- This process ----
        Dim privateMB As Double = If(pcPrivateBytes IsNot Nothing, pcPrivateBytes.NextValue() * cvMB, 0)
        If pcPrivateBytes IsNot Nothing Then
            PrivateBytesLbl.Text = FormatMB(privateMB)
            ' The bar shows this process's private memory as a share of physical RAM. Example: 512
            ' MB of 16,384 MB gives 3.
            SetProgressBar(PrivBytesBar, CInt(If(totalPhys > 0, privateMB / totalPhys * 100, 0)))
        End If
        WorkingSetLbl.Text = FormatMB(proc.WorkingSet64 * cvMB)
        PeakWSLbl.Text = FormatMB(proc.PeakWorkingSet64 * cvMB)
        ' Passing False reads the current heap estimate without forcing a collection, so sampling
        ' does not itself add GC counts.
        Dim heapMB As Double = GC.GetTotalMemory(False) * cvMB
        _managedHeapPeakMB = Math.Max(_managedHeapPeakMB, heapMB)
        ManagedHeapLbl.Text = FormatMB(heapMB)
        ' The bar is relative to the highest heap seen, not to RAM. Example: 40 MB with an 80 MB
        ' peak shows 50, and the bar is full whenever the heap sets a new peak.
        SetProgressBar(ManagedHeapBar, CInt(If(_managedHeapPeakMB > 0, heapMB / _managedHeapPeakMB * 100, 0)))
        Dim threads As Integer = proc.Threads.Count
        Dim handleCount As Integer = proc.HandleCount
        ThreadCntLbl.Text = threads.ToString()
        HandleCnt.Text = handleCount.ToString()
        ' The backslashes escape the literal separators in the custom TimeSpan format, giving text
        ' such as 0.01:05:09.
        UptimeLbl.Text = (DateTime.Now - proc.StartTime).ToString("d\.hh\:mm\:ss")

        ' ---- GC collections since the form opened, and the Gen 2 rate per 60-s window ----
        Dim gen2 As Integer = GC.CollectionCount(2)
        ' Runs only on the first tick, so the GC counts displayed are collections since that tick.
        If _baseGen0 = -1 Then
            _baseGen0 = GC.CollectionCount(0) : _baseGen1 = GC.CollectionCount(1) : _baseGen2FormOpen = gen2
        End If
        GCGen0Lbl.Text = (GC.CollectionCount(0) - _baseGen0).ToString()
        GCGen1Lbl.Text = (GC.CollectionCount(1) - _baseGen1).ToString()
        GCGen2Lbl.Text = (gen2 - _baseGen2FormOpen).ToString()
        ' The first tick opens the window. After that, the rate is recomputed only once at least
        ' 60 seconds have passed since the last check.
        If _lastRateCheckTime = DateTime.MinValue Then
            _lastRateCheckTime = DateTime.Now : _gen2AtLastRateCheck = gen2
        ElseIf (DateTime.Now - _lastRateCheckTime).TotalSeconds >= 60 Then
            ' Divides by the actual elapsed minutes, because ticks rarely land exactly on 60
            ' seconds. Example: 4 Gen 2 collections over 63 s (1.05 min) gives about 3.81 per
            ' minute, which is Warning.
            _gen2RatePerMin = (gen2 - _gen2AtLastRateCheck) / (DateTime.Now - _lastRateCheckTime).TotalMinutes
            _lastRateCheckTime = DateTime.Now : _gen2AtLastRateCheck = gen2
        End If
        ' The label is coloured during warmup too, but it stays green there because the rate is 0
        ' until the first window closes.
        ColorLabel(GCGen2Lbl, _gen2RatePerMin, GEN2_RATE_WARN, GEN2_RATE_CRIT)

        ' ---- Warmup, then baseline, then drift scoring ----
        If Not _baselineCaptured Then
            ' Ticks 1 to 4 return here. On tick 5 execution falls through and captures the
            ' baseline from that same tick's values, so all three deltas are 0 on that tick. Only
            ' RAM, CPU or the Gen 2 rate can then push the first banner above Healthy.
            If _tickCount < WARMUP_TICKS Then
                SetWarmupBanner(_tickCount)
                Return
            End If
            _baselinePrivateMB = privateMB
            _baselineThreads = threads
            _baselineHandles = handleCount
            _baselineCaptureTime = DateTime.Now
            _baselineCaptured = True
        End If
        ' Peak and minimum Private Bytes are tracked only from the baseline tick onward.
        _peakPrivateMB = Math.Max(_peakPrivateMB, privateMB)
        _minPrivateMB = Math.Min(_minPrivateMB, privateMB)
        MaxPrivateLbl.Text = FormatMB(_peakPrivateMB)
        MinPrivateLbl.Text = FormatMB(_minPrivateMB)
        ' This goes negative when memory falls below baseline. ScoreThreshold treats any negative
        ' value as Good.
        Dim pbDeltaMB As Double = privateMB - _baselinePrivateMB
        DiffPrivateLbl.Text = FormatMB(pbDeltaMB)
        ColorLabel(DiffPrivateLbl, pbDeltaMB, PB_DELTA_WARN, PB_DELTA_CRIT)
        ' Threads and handles are coloured by their growth over baseline, while the labels still
        ' show the absolute counts.
        ColorLabel(ThreadCntLbl, threads - _baselineThreads, THREAD_DELTA_WARN, THREAD_DELTA_CRIT)
        ColorLabel(HandleCnt, handleCount - _baselineHandles, HANDLE_DELTA_WARN, HANDLE_DELTA_CRIT)

        ' Physical RAM is passed as % used (100 minus free) so that higher means worse, like every
        ' other input here.
        UpdateHealthBanner(100 - physFreePct, cpuPct, pbDeltaMB, threads - _baselineThreads,
                           handleCount - _baselineHandles, _gen2RatePerMin)
    End Sub

    ' ----------------------------------------------------------------
    '  WARMUP BANNER
    ' ----------------------------------------------------------------
    ''' <summary>
    ''' Displays a "collecting baseline" status in the health banner and
    ''' diagnostic narrative during the warmup phase before a baseline
    ''' has been captured.  <paramref name="ticksSoFar"/> = how many timer
    ''' ticks have been counted so far (0–WARMUP_TICKS).
    ''' </summary>
    Private Sub SetWarmupBanner(Optional ticksSoFar As Integer = 0)
        Dim remaining As Integer = WARMUP_TICKS - ticksSoFar
        ' Example: after tick 2, remaining is 3 and secondsLeft is 9. Max keeps the value from
        ' going negative. The 3-second factor is a literal and does not read the timer interval.
        Dim secondsLeft As Integer = Math.Max(0, remaining * 3)   ' timer fires every 3 s

        ' The child labels are made transparent so the panel colour shows behind them;
        ' UpdateHealthBanner later replaces this colour.
        HealthPanel.BackColor = Color.FromArgb(52, 73, 94)   ' slate blue/grey
        HealthDotLbl.Text = "..."
        HealthDotLbl.BackColor = Color.Transparent
        HealthTitleLbl.BackColor = Color.Transparent
        HealthStatusLbl.BackColor = Color.Transparent
        HealthMsgLbl.BackColor = Color.Transparent
        HealthStatusLbl.Text = "ESTABLISHING BASELINE"
        ' Only the call from Load passes 0. Its "~15 s" text is a literal equal to WARMUP_TICKS ×
        ' 3 and will not follow changes to the constant.
        HealthMsgLbl.Text = If(ticksSoFar = 0,
            "Sampling the application at startup — baseline captures in ~15 s. No alerts will fire during this period.",
            $"Sampling in progress — baseline captures in ~{secondsLeft} s.")

        ' DimGray marks the narrative as provisional; the first scored tick sets a colour matched
        ' to the health level.
        DiagMsgLbl.ForeColor = Color.DimGray
        DiagMsgLbl.Text =
            "Baseline not yet captured." & Environment.NewLine & Environment.NewLine &
            "The form is collecting initial samples to determine what normal looks like for this session before any alerts can be raised." & Environment.NewLine & Environment.NewLine &
            "This prevents false alarms from startup-phase memory growth, JIT compilation, and initial data loading — all of which are expected behaviour, not problems." & Environment.NewLine & Environment.NewLine &
            $"Baseline will be ready in approximately {secondsLeft} seconds." & Environment.NewLine & Environment.NewLine &
            "Once captured, alerts will only trigger when a metric drifts significantly above the baseline value, not because it happens to be a large number."

    End Sub

    ' ----------------------------------------------------------------
    '  HEALTH BANNER
    ' ----------------------------------------------------------------
    Private Sub UpdateHealthBanner(physUsedPct As Double,
                         cpuPct As Double,
                         pbDeltaMB As Double, threadDelta As Integer,
                         handleDelta As Integer, gen2RatePerMin As Double)

        ' physUsedPct: % of physical RAM IN USE (not free) — lower is healthier
        Dim physLevel As HealthLevel = ScoreThreshold(physUsedPct, PHYS_WARN, PHYS_CRIT)
        ' Every metric is scored with the same inclusive rule. Only physical RAM and CPU are
        ' absolute values; the rest are baseline deltas or the Gen 2 rate.
        Dim cpuLevel As HealthLevel = ScoreThreshold(cpuPct, CPU_WARN, CPU_CRIT)
        Dim pbLevel As HealthLevel = ScoreThreshold(pbDeltaMB, PB_DELTA_WARN, PB_DELTA_CRIT)
        Dim threadLevel As HealthLevel = ScoreThreshold(threadDelta, THREAD_DELTA_WARN, THREAD_DELTA_CRIT)
        Dim handleLevel As HealthLevel = ScoreThreshold(handleDelta, HANDLE_DELTA_WARN, HANDLE_DELTA_CRIT)
        Dim gen2Level As HealthLevel = ScoreThreshold(gen2RatePerMin, GEN2_RATE_WARN, GEN2_RATE_CRIT)

        ' The worst level wins, so a single Critical among five Goods makes the whole banner
        ' Critical.
        Dim overall As HealthLevel = {physLevel, cpuLevel, pbLevel,
                                      threadLevel, handleLevel, gen2Level}.Max()

        ' DiagMsgLbl.ForeColor is always matched to the overall health level so
        ' every writer path (warmup, warning, critical, good) gets a consistent color.
        Select Case overall
            Case HealthLevel.Good
                HealthPanel.BackColor = Color.FromArgb(39, 174, 96)
                HealthStatusLbl.Text = "HEALTHY"
                HealthMsgLbl.Text = "All metrics stable — no significant drift from baseline."
                HealthDotLbl.Text = "●"
                DiagMsgLbl.ForeColor = Color.FromArgb(30, 130, 76)   ' dark green
            Case HealthLevel.Warning
                HealthPanel.BackColor = Color.FromArgb(211, 137, 0)
                HealthStatusLbl.Text = "WARNING"
                HealthMsgLbl.Text = "One or more metrics have drifted above baseline — see assessment below."
                HealthDotLbl.Text = "▲"
                DiagMsgLbl.ForeColor = Color.FromArgb(153, 85, 0)   ' dark amber
            Case HealthLevel.Critical
                HealthPanel.BackColor = Color.FromArgb(192, 57, 43)
                HealthStatusLbl.Text = "CRITICAL"
                HealthMsgLbl.Text = "A critical threshold has been crossed — investigate immediately."
                HealthDotLbl.Text = "✖"
                DiagMsgLbl.ForeColor = Color.FromArgb(150, 30, 20)  ' dark red
        End Select

        ' Reapplied after every update so the panel colour chosen above shows behind the labels.
        HealthDotLbl.BackColor = Color.Transparent
        HealthTitleLbl.BackColor = Color.Transparent
        HealthStatusLbl.BackColor = Color.Transparent
        HealthMsgLbl.BackColor = Color.Transparent

        ' ---- Narrative breakdown — two branches ----
        Dim sb As New StringBuilder()
        ' CInt rounds the elapsed minutes to the nearest whole number.
        Dim minSinceBase As Integer = CInt((DateTime.Now - _baselineCaptureTime).TotalMinutes)

        ' Branch A: session healthy — confidently reassure non-developers.
        ' Tell them what was checked, what normal looks like, and what would
        ' trigger an alert so they trust the all-clear.
        If CInt(overall) = CInt(HealthLevel.Good) Then

            sb.AppendLine("All monitored metrics are stable.")
            sb.AppendLine()
            sb.AppendLine($"  Baseline captured {minSinceBase} min ago  ({_baselineCaptureTime:HH:mm:ss})")
            sb.AppendLine()
            sb.AppendLine($"  Private Bytes baseline : {FormatMB(_baselinePrivateMB)}")
            sb.AppendLine($"  Growth above baseline  : +{FormatMB(pbDeltaMB)}  " &
                              $"(warn > +{PB_DELTA_WARN} MB, critical > +{PB_DELTA_CRIT} MB)")
            sb.AppendLine()
            ' The current count is rebuilt as baseline plus delta. The format "+#;-#;0" shows 5 as
            ' +5, -3 as -3 and 0 as 0.
            sb.AppendLine($"  Threads : {_baselineThreads + threadDelta}  " &
                              $"(baseline {_baselineThreads}, delta {threadDelta:+#;-#;0},  " &
                              $"warn if delta > +{THREAD_DELTA_WARN})")
            sb.AppendLine($"  Handles : {_baselineHandles + handleDelta}  " &
                              $"(baseline {_baselineHandles}, delta {handleDelta:+#;-#;0},  " &
                              $"warn if delta > +{HANDLE_DELTA_WARN})")
            sb.AppendLine()
            sb.AppendLine($"  Gen 2 GC rate : {_gen2RatePerMin:N1} /min  " &
                              $"(warn > {GEN2_RATE_WARN}/min, critical > {GEN2_RATE_CRIT}/min)")
            sb.AppendLine($"  CPU          : {cpuPct:N1} %   Physical RAM used : {physUsedPct:N1} %")
            sb.AppendLine()
            sb.AppendLine("  Alerts only fire when a metric drifts meaningfully above its baseline.")
            sb.AppendLine("  High absolute values present at startup are not flagged as problems.")
            ' TrimEnd removes the trailing newline left by the last AppendLine.
            DiagMsgLbl.Text = sb.ToString().TrimEnd()
            Return
        End If

        ' Branch B: warning/critical — lead with what drifted relative to baseline,
        ' then explain each flag with cause and corrective action.
        sb.AppendLine("One or more metrics have drifted above their baseline " &
                      $"(captured {minSinceBase} min ago " &
                      $"at {_baselineCaptureTime:HH:mm:ss}):")
        sb.AppendLine()

        ' ---- Physical RAM ----
        If physLevel >= HealthLevel.Warning Then
            Dim severity = If(physLevel = HealthLevel.Critical, "CRITICAL", "WARNING")
            sb.AppendLine($"{severity}  Physical RAM: {physUsedPct:N1} % used  " &
                          $"(warn >{PHYS_WARN} %, critical >{PHYS_CRIT} %)")
            sb.AppendLine("  This is a system-wide threshold, not application-specific.")
            If physLevel = HealthLevel.Critical Then
                sb.AppendLine("  Windows will begin aggressive paging, causing severe slowdowns and possible crashes.")
                sb.AppendLine("  Close other applications. In Task Manager -> Details, sort by Working Set.")
            Else
                sb.AppendLine("  RAM is elevated. Monitor for growth or close unused applications.")
            End If
            sb.AppendLine()
        End If

        ' ---- CPU ----
        If cpuLevel >= HealthLevel.Warning Then
            Dim severity = If(cpuLevel = HealthLevel.Critical, "CRITICAL", "WARNING")
            sb.AppendLine($"{severity}  CPU: {cpuPct:N1} %  (warn >{CPU_WARN} %, critical >{CPU_CRIT} %)")
            If cpuLevel = HealthLevel.Critical Then
                sb.AppendLine("  CPU is saturated. UI will feel unresponsive; timer ticks may be delayed.")
                sb.AppendLine("  Use VS Diagnostic Tools -> CPU Usage to find the hot method.")
                sb.AppendLine("  Common causes: tight loops, heavy LINQ on the UI thread, runaway timer callbacks.")
            Else
                sb.AppendLine("  CPU is elevated. If sustained, profile with VS Diagnostic Tools.")
            End If
            sb.AppendLine()
        End If

        ' ---- Private Bytes (memory growth above baseline) ----
        If pbLevel >= HealthLevel.Warning Then
            Dim severity = If(pbLevel = HealthLevel.Critical, "CRITICAL", "WARNING")
            ' Baseline plus delta equals the privateMB value the tick passed in.
            Dim currentMB As Double = _baselinePrivateMB + pbDeltaMB
            sb.AppendLine($"{severity}  Private Bytes growth above baseline: +{FormatMB(pbDeltaMB)}")
            sb.AppendLine($"  Baseline: {FormatMB(_baselinePrivateMB)}   Current: {FormatMB(currentMB)}")
            sb.AppendLine($"  (warn > +{PB_DELTA_WARN} MB, critical > +{PB_DELTA_CRIT} MB above baseline)")
            If pbLevel = HealthLevel.Critical Then
                sb.AppendLine("  This strongly suggests a memory leak in this session.")
                sb.AppendLine("  Use VS Performance Profiler -> Memory Usage: take a snapshot now,")
                sb.AppendLine("  exercise the app, take another, then compare to find accumulating types.")
                sb.AppendLine("  Common causes: event handlers not unsubscribed (+=), static collections")
                sb.AppendLine("  growing without bound, Bitmaps/Graphics not Disposed, open Streams held.")
                sb.AppendLine("  If Gen 2 rate is also elevated, the two together confirm a managed leak.")
            Else
                sb.AppendLine("  Growth is notable. Monitor over the next 15-30 minutes.")
                sb.AppendLine("  If the trend continues rising a slow leak is likely.")
            End If
            sb.AppendLine()
        End If

        ' ---- Thread count delta ----
        If threadLevel >= HealthLevel.Warning Then
            Dim severity = If(threadLevel = HealthLevel.Critical, "CRITICAL", "WARNING")
            sb.AppendLine($"{severity}  Thread count: {_baselineThreads + threadDelta}  " &
                          $"(baseline: {_baselineThreads}, delta: +{threadDelta})")
            sb.AppendLine($"  (warn if delta > +{THREAD_DELTA_WARN}, critical if delta > +{THREAD_DELTA_CRIT})")
            If threadLevel = HealthLevel.Critical Then
                sb.AppendLine("  Threads are being created faster than they finish — likely a thread leak.")
                sb.AppendLine("  Check for fire-and-forget Task.Run inside loops, BackgroundWorker instances")
                sb.AppendLine("  spawned without checking IsBusy, or timers overlapping their own callbacks.")
                sb.AppendLine("  Use VS Debug -> Windows -> Threads to inspect call stacks of all live threads.")
            Else
                sb.AppendLine("  Thread count has grown above baseline. Verify no background operations are")
                sb.AppendLine("  being started repeatedly (e.g. on button click or timer) without completing.")
            End If
            sb.AppendLine()
        End If

        ' ---- Handle count delta ----
        If handleLevel >= HealthLevel.Warning Then
            Dim severity = If(handleLevel = HealthLevel.Critical, "CRITICAL", "WARNING")
            sb.AppendLine($"{severity}  Open handles: {_baselineHandles + handleDelta}  " &
                          $"(baseline: {_baselineHandles}, delta: +{handleDelta})")
            sb.AppendLine($"  (warn if delta > +{HANDLE_DELTA_WARN}, critical if delta > +{HANDLE_DELTA_CRIT})")
            If handleLevel = HealthLevel.Critical Then
                sb.AppendLine("  OS resources (files, registry keys, GDI objects) are being acquired")
                sb.AppendLine("  without being released — a non-memory resource leak.")
                sb.AppendLine("  Use Sysinternals Process Explorer -> Properties -> Handles to identify types.")
                sb.AppendLine("  Ensure all IDisposable objects (FileStream, Image, Bitmap, SqlConnection)")
                sb.AppendLine("  are wrapped in Using blocks or have Dispose() called explicitly.")
            Else
                sb.AppendLine("  Handle count has grown above baseline. Audit IDisposable usage in recent code.")
            End If
            sb.AppendLine()
        End If

        ' ---- GC Gen 2 rate ----
        If gen2Level >= HealthLevel.Warning Then
            Dim severity = If(gen2Level = HealthLevel.Critical, "CRITICAL", "WARNING")
            ' Reads the field, which holds the same value the tick passed as gen2RatePerMin.
            sb.AppendLine($"{severity}  Gen 2 GC rate: {_gen2RatePerMin:N1} collections/minute")
            sb.AppendLine($"  (warn > {GEN2_RATE_WARN}/min, critical > {GEN2_RATE_CRIT}/min, measured over 60-s window)")
            If gen2Level = HealthLevel.Critical Then
                sb.AppendLine("  Frequent Gen 2 collections mean severe managed heap pressure.")
                sb.AppendLine("  Each Gen 2 is a full stop-the-world collection — the UI will stutter visibly.")
                sb.AppendLine("  Use VS Memory Usage profiler: look for types with very high instance counts")
                sb.AppendLine("  or objects surviving long enough to reach Gen 2 (typically >85 KB or long-lived).")
                sb.AppendLine("  Is Private Bytes also elevated? Both together confirm a managed memory leak.")
            Else
                sb.AppendLine("  Gen 2 rate is elevated. Monitor for 10 more minutes.")
                sb.AppendLine("  If rising, look for large allocations (arrays, bitmaps) or long-lived references")
                sb.AppendLine("  preventing short-lived objects from being collected.")
            End If
            sb.AppendLine()
        End If

        ' Written only after all flagged sections are appended, replacing whatever the previous
        ' tick showed.
        DiagMsgLbl.Text = sb.ToString().TrimEnd()

    End Sub

    ' ---- Threshold scoring helper ----
    Private Shared Function ScoreThreshold(value As Double,
                                            warnThreshold As Double,
                                            critThreshold As Double) As HealthLevel
        ' Critical is tested first, so a value at or above both limits is Critical. Example: 80
        ' with limits 75 and 90 gives Warning. The order assumes warnThreshold is no larger than
        ' critThreshold.
        If value >= critThreshold Then Return HealthLevel.Critical
        If value >= warnThreshold Then Return HealthLevel.Warning
        Return HealthLevel.Good
    End Function

    ' Sets a ProgressBar value, clamped so values outside 0-100 never throw.
    Private Shared Sub SetProgressBar(bar As ProgressBar, value As Integer)
        ' Example: -5 becomes 0 and 130 becomes 100, since ProgressBar.Value throws when given a
        ' value outside its range.
        bar.Value = Math.Max(0, Math.Min(100, value))
    End Sub

    ' ---- Helper: apply a color to a value label based on threshold ----
    Private Shared Sub ColorLabel(lbl As Label,
                                   value As Double,
                                   warnThreshold As Double,
                                   critThreshold As Double,
                                   Optional higherIsBad As Boolean = True)
        Dim level As HealthLevel
        ' The default path counts high values as bad and uses ScoreThreshold. Free-percentage
        ' callers pass False to reverse the comparison.
        If higherIsBad Then
            level = ScoreThreshold(value, warnThreshold, critThreshold)
        Else
            ' higher is good (e.g. free RAM %)
            If value <= critThreshold Then
                level = HealthLevel.Critical
            ElseIf value <= warnThreshold Then
                level = HealthLevel.Warning
            Else
                level = HealthLevel.Good
            End If
        End If
        Select Case level
            Case HealthLevel.Good
                ' The Good and Critical colours here match those used for the narrative and the
                ' banner, so a label and the banner agree in colour.
                lbl.ForeColor = Color.FromArgb(30, 130, 76)   ' green
            Case HealthLevel.Warning
                lbl.ForeColor = Color.FromArgb(180, 100, 0) ' amber
            Case HealthLevel.Critical
                lbl.ForeColor = Color.FromArgb(192, 57, 43) ' red
        End Select
    End Sub

    ' ---- Helper: format a MB value as GB if ≥ 1024, else MB ----
    Private Shared Function FormatMB(valueMB As Double) As String
        ' Example: 1536 becomes "1.50 GB". Negative deltas always stay in MB, for example -12.5
        ' becomes "-12.50 MB".
        If valueMB >= 1024 Then
            Return $"{(valueMB / 1024):N2} GB"
        Else
            Return $"{valueMB:N2} MB"
        End If
    End Function

    ' ----------------------------------------------------------------
    '  TOOLTIP REGISTRATION
    ' ----------------------------------------------------------------
    Private Sub RegisterToolTips()
        ' System Memory
        DiagToolTip.SetToolTip(TotalPhLbl,
            "Total physical RAM installed in this machine.")
        ' The tooltip texts are built once, at Load. The thread, handle and Gen 2 texts read their
        ' numbers from the constants, but the "Below 25%" text on PerPhyLbl is a literal and must
        ' be edited by hand if PHYS_WARN changes.
        DiagToolTip.SetToolTip(PhyMemLbl,
            "Physical RAM currently not in use by any process.")
        DiagToolTip.SetToolTip(PerPhyLbl,
            "% of physical RAM that is free. Below 25% is concerning.")
        DiagToolTip.SetToolTip(TotVirtLbl,
            "Total virtual address space available to the OS.")
        DiagToolTip.SetToolTip(VirtMemLbl,
            "Virtual memory not currently committed.")
        DiagToolTip.SetToolTip(PerVirtMemLbl,
            "% of virtual memory that is free.")

        ' CPU
        DiagToolTip.SetToolTip(CPUPercentLbl,
            "Overall CPU load across all cores, sampled every 3 seconds.")

        ' Memory & Stability
        DiagToolTip.SetToolTip(PrivateBytesLbl,
            "Private Bytes: memory reserved by this process that cannot be shared. " &
            "Primary leak indicator.")
        DiagToolTip.SetToolTip(MaxPrivateLbl,
            "Highest Private Bytes since baseline was captured.")
        DiagToolTip.SetToolTip(MinPrivateLbl,
            "Lowest Private Bytes since baseline was captured.")
        DiagToolTip.SetToolTip(DiffPrivateLbl,
            "Growth in Private Bytes ABOVE the captured baseline value." & Environment.NewLine &
            "Startup-phase growth is excluded — only post-baseline drift is measured.")
        DiagToolTip.SetToolTip(WorkingSetLbl,
            "Physical RAM pages currently mapped to this process.")
        DiagToolTip.SetToolTip(PeakWSLbl,
            "Highest Working Set since process started.")
        DiagToolTip.SetToolTip(ManagedHeapLbl,
            "Bytes allocated on the .NET managed heap. Rising trend = managed memory growth.")
        DiagToolTip.SetToolTip(ThreadCntLbl,
            "Thread count. Alert fires only if count grows by " &
            $"{THREAD_DELTA_WARN}+ threads above the baseline — " &
            "the absolute count at startup is not judged.")
        DiagToolTip.SetToolTip(HandleCnt,
            "OS handles held by this process. Alert fires only if count grows by " &
            $"{HANDLE_DELTA_WARN}+ above the baseline value.")
        DiagToolTip.SetToolTip(GCGen0Lbl,
            "Gen 0 GC collections since this form opened. Cheap and frequent — not a concern.")
        DiagToolTip.SetToolTip(GCGen1Lbl,
            "Gen 1 GC collections since this form opened.")
        DiagToolTip.SetToolTip(GCGen2Lbl,
            "Gen 2 GC collections since this form opened." & Environment.NewLine &
            $"Alert fires when RATE exceeds {GEN2_RATE_WARN}/min (warn) or {GEN2_RATE_CRIT}/min (critical)" &
            Environment.NewLine & "measured over a rolling 60-second window.")

        ' OS Info
        DiagToolTip.SetToolTip(UptimeLbl,
            "How long this process has been running.")
        DiagToolTip.SetToolTip(ProcessorCntLbl,
            "Number of logical CPU cores.")
    End Sub

    ''' <summary>
    ''' Stops sampling, releases both performance counters and closes the form, in that order.
    ''' </summary>
    Private Sub ReturnBtn_Click(sender As Object, e As EventArgs) Handles ReturnBtn.Click

        ' Disable the timer before disposing the counters so there is
        ' no window in which a tick fires against a disposed PerformanceCounter.
        PCSystemTimer.Enabled = False
        If pcPrivateBytes IsNot Nothing Then pcPrivateBytes.Dispose()
        If pcCPU IsNot Nothing Then pcCPU.Dispose()

        Me.Close()

    End Sub

End Class
