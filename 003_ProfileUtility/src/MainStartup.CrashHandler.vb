' Builds and saves a crash report when an unhandled exception reaches the handler, then tells the
' user what happened. MyHandler first decides whether the fault came from the UI thread and
' settles the debug folder, falling back to the personal folder if it can't be created. It then
' prunes old daily logs and fills one StringBuilder with sections: exception chain, UI, threads,
' GC and memory, system, network, disk, screens, processes, a screenshot, a Windows minidump,
' application flags and chart counters. It appends the report to the day's log and shows a message
' box. For a non-UI fault with ExitApplication set, it ends the process. GetMemoryUsageReport
' supplies the first memory line, and the folder path must be final before the cleanup,
' screenshot, dump and log steps, which all read it.
Imports System.Threading.Thread
Imports System.Timers
Imports System.IO
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports MQTTnet
Imports MQTTnet.Client
Imports MQTTnet.Protocol
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class MainStartup
    Inherits Form


    ''' <summary>
    ''' Most report sections sit in their own Try, so a failing probe adds an "Error capturing ..."
    ''' line and the rest of the report is still built. The optional isUIThread keeps its passed
    ''' value only when no form is open; otherwise the check below overwrites it.
    ''' </summary>
    Public Sub MyHandler(sender As Object, args As ApplicationServices.UnhandledExceptionEventArgs, Optional isUIThread As Boolean = False)
        ' Get exception info
        Dim ex = args.Exception
        ' One Process object serves the threading, memory, system and dump sections, so they all
        ' describe the same process handle.
        Dim currentProcess = System.Diagnostics.Process.GetCurrentProcess()

        ' Define debug folder path
        Dim debugFolderPath As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView", "Debug Files")
        ' One log per calendar day: several crashes on the same day append to the same file, and
        ' the date part is what the cleanup loop parses back out.
        Dim errorFileName As String = $"ProcessViewCrashError_{DateTime.Now:yyyyMMdd}.log"
        Dim errorLogPath As String = Path.Combine(debugFolderPath, errorFileName)

        ' Prepare error content
        Dim errorContent As New System.Text.StringBuilder()

        ' Determine whether the exception occurred on the UI thread
        Dim uiThreadId As Integer
        Try
            If Application.OpenForms.Count > 0 Then
                Dim mainForm As Form = Application.OpenForms(0)
                ' Invoke runs the lambda on the thread that owns the first open form and returns
                ' that thread's id, which is then compared with the id of the thread running this
                ' handler.
                uiThreadId = CInt(mainForm.Invoke(Function() Threading.Thread.CurrentThread.ManagedThreadId))
                ' A thread-pool thread never counts as the UI thread, even if the ids were to
                ' match.
                isUIThread = Threading.Thread.CurrentThread.ManagedThreadId = uiThreadId AndAlso Not Threading.Thread.CurrentThread.IsThreadPoolThread
            End If
        Catch threadCheckEx As Exception
            ' Any failure in the check, such as a form whose handle is gone, counts the fault as
            ' non-UI, which sends it down the terminating branch at the end.
            isUIThread = False
        End Try

        ' Add thread info to error content
        errorContent.AppendLine($"Is UI Thread Exception: {isUIThread}")

        ' Ensure debug directory exists with error handling
        Try
            ' CreateDirectory also builds the missing "ProcessView" parent, so both levels appear
            ' in one call.
            If Not Directory.Exists(debugFolderPath) Then
                Directory.CreateDirectory(debugFolderPath)
            End If
        Catch dirEx As Exception
            ' On failure, fallback to user's personal folder
            debugFolderPath = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            ' The fallback keeps the daily file name, so the log, cleanup, screenshot and dump all
            ' move to the personal folder together. That folder is not created here.
            errorLogPath = Path.Combine(debugFolderPath, errorFileName)
            errorContent.AppendLine($"Failed to create debug folder '{debugFolderPath}': {dirEx.Message}")
            errorContent.AppendLine($"Falling back to: {debugFolderPath}")
        End Try

        ' Cleanup old files
        Try
            ' Only crash logs match this pattern. Screenshots and dumps in the same folder are
            ' never pruned here.
            Dim oldFiles = Directory.GetFiles(debugFolderPath, "ProcessViewCrashError_*.log")
            For Each oldFile In oldFiles
                Dim fileDate As DateTime
                ' Names whose suffix isn't exactly eight digits in yyyyMMdd form fail the parse
                ' and are left alone.
                If DateTime.TryParseExact(Path.GetFileNameWithoutExtension(oldFile).Replace("ProcessViewCrashError_", ""), "yyyyMMdd", Nothing, Globalization.DateTimeStyles.None, fileDate) Then
                    ' Age is measured from midnight of the file's date. At noon, a log dated 30
                    ' days earlier is 30.5 days old, so it is deleted, while one dated 29 days
                    ' earlier (29.5) stays.
                    If (DateTime.Now - fileDate).TotalDays > 30 Then
                        ' A delete or listing failure falls into the empty Catch below, so the
                        ' report goes on without cleanup.
                        File.Delete(oldFile)
                    End If
                End If
            Next
        Catch cleanupEx As Exception

        End Try

        ' Collect basic crash info
        errorContent.AppendLine("=== Crash Report ===")
        ' The timestamp uses the local clock, matching the date in the file name.
        errorContent.AppendLine(DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss"))

        ' Enhanced exception handling with full inner exception traversal
        Dim exceptionToLog = ex
        ' exceptionCount is the depth in the InnerException chain. Index 0 is the outer exception,
        ' so a wrapper with one inner exception yields Exception[0], a "---" line, then
        ' Exception[1].
        Dim exceptionCount = 0
        Do While exceptionToLog IsNot Nothing
            errorContent.AppendLine($"Exception[{exceptionCount}]: {exceptionToLog.GetType().FullName}")
            errorContent.AppendLine($"Message[{exceptionCount}]: {exceptionToLog.Message}")

            ' For the outermost exception, capture detailed stack trace
            If exceptionCount = 0 Then
                ' TargetSite can be Nothing, for example for an exception that was never thrown;
                ' the ?. then leaves the value blank.
                errorContent.AppendLine($"Target Site: {exceptionToLog.TargetSite?.ToString()}")
                ' Passing True asks for file and line info. Without symbol files, the file is
                ' blank and the line is 0. GetFrames can give Nothing (no frames), and under Mono a
                ' frame of a dynamic method has no method.
                Dim detailedTrace As New System.Diagnostics.StackTrace(exceptionToLog, True)
                errorContent.AppendLine("Detailed Stack Trace:")
                ' If() turns a Nothing result into an empty array, so the loop simply adds no
                ' frame lines.
                For Each frame In If(detailedTrace.GetFrames(), Array.Empty(Of System.Diagnostics.StackFrame)())
                    errorContent.AppendLine($"  Method: {frame.GetMethod()?.Name}, File: {frame.GetFileName()}, Line: {frame.GetFileLineNumber()}")
                Next
            Else
                ' Inner exceptions get only the runtime's stack-trace string, not per-frame
                ' detail, which keeps the report shorter for deep chains.
                errorContent.AppendLine($"Stack Trace[{exceptionCount}]: {exceptionToLog.StackTrace}")
            End If

            exceptionToLog = exceptionToLog.InnerException
            exceptionCount += 1
            If exceptionToLog IsNot Nothing Then
                errorContent.AppendLine("---") ' Separator for inner exceptions
            End If
        Loop

        ' Capture UI state
        Try
            errorContent.AppendLine("--- UI State ---")
            ' Form.ActiveForm is Nothing when no form of this application has focus, which gives
            ' "None" here and "N/A" on the next line.
            errorContent.AppendLine("Active Form: " & If(Form.ActiveForm?.Name, "None"))
            errorContent.AppendLine("Form Title: " & If(Form.ActiveForm?.Text, "N/A"))
            errorContent.AppendLine("Open Forms Count: " & Application.OpenForms.Count)
            ' Cursor.Position is in screen coordinates, so it can be matched against the
            ' screenshot taken later.
            errorContent.AppendLine($"Mouse Position: {Cursor.Position.ToString()}")
            errorContent.AppendLine("Open Forms:")
            For Each openForm As Form In Application.OpenForms
                errorContent.AppendLine($"  {openForm.Name} - Title: {openForm.Text}, Visible: {openForm.Visible}, Modal: {openForm.Modal}")
            Next
        Catch uiEx As Exception
            errorContent.AppendLine($"Error capturing UI state: {uiEx.Message}")
        End Try

        ' Capture threading info
        Try
            errorContent.AppendLine("--- Threading Info ---")
            Dim threads = currentProcess.Threads
            errorContent.AppendLine($"Total Threads: {threads.Count}")
            For Each procThread As System.Diagnostics.ProcessThread In threads
                ' StartTime and UserProcessorTime can throw for a thread that has exited or can't
                ' be queried. The first such throw ends the section, keeping only the lines
                ' already appended.
                errorContent.AppendLine($"  Thread ID: {procThread.Id}, State: {procThread.ThreadState}, Priority: {procThread.PriorityLevel}, " &
                                        $"Start Time: {procThread.StartTime}, User Time: {procThread.UserProcessorTime.TotalMilliseconds} ms")
            Next
        Catch threadEx As Exception
            errorContent.AppendLine($"Error capturing threading info: {threadEx.Message}")
        End Try

        ' Recent application events section
        Try
            errorContent.AppendLine("--- Recent Application Events ---")
            ' Only whether the shared Instance is set is recorded here; no event history is read.
            If Instance IsNot Nothing Then
                errorContent.AppendLine("Event logging not implemented in MainStartup")
            Else
                errorContent.AppendLine("MainStartup instance not available")
            End If
        Catch eventEx As Exception
            errorContent.AppendLine($"Error capturing recent events: {eventEx.Message}")
        End Try

        ' ─────────────────────────────────────────────────────────────────────────────
        '   Garbage Collection & Memory Diagnostics
        ' ─────────────────────────────────────────────────────────────────────────────
        Try
            errorContent.AppendLine("--- Garbage Collection & Memory Diagnostics ---")

            ' Current GC heap size (before any forced collection)
            errorContent.AppendLine(GetMemoryUsageReport())
            ' / always divides as Double in Visual Basic, so the byte count becomes megabytes with
            ' two decimals: 52,428,800 bytes prints as 50.00 MB.
            errorContent.AppendLine($"GC Total Memory (Before Collect): {GC.GetTotalMemory(False) / 1024 / 1024:N2} MB")

            ' Generation of the exception (helps see if in ephemeral segment or LOH)
            errorContent.AppendLine($"GC Generation of Exception Object: {If(ex IsNot Nothing, GC.GetGeneration(ex), -1)}")

            ' Suspect LOH fragmentation (common in WinForms charts / large arrays / dataviz)
            errorContent.AppendLine($"GC Max Generation: {GC.MaxGeneration}")
            ' The loop bound is inclusive: with MaxGeneration 2 it prints three lines, for
            ' generations 0, 1 and 2.
            For i As Integer = 0 To GC.MaxGeneration
                errorContent.AppendLine($"GC Collection Count (Gen {i}): {GC.CollectionCount(i)}")
            Next

            ' 1. Force a full blocking GC + finalizer run (quantifies leaks without crashing)
            GC.Collect(GC.MaxGeneration, GCCollectionMode.Forced, True)
            ' Waiting lets finalizers release what they hold before the next measurement. A
            ' finalizer that blocks will stall the crash report here.
            GC.WaitForPendingFinalizers()

            ' 2. Heap size after forced collection (shows true managed leaks)
            errorContent.AppendLine($"GC Total Memory (After Forced Collect): {GC.GetTotalMemory(True) / 1024 / 1024:N2} MB")

            ' Potential LOH fragmentation (suspected for chart-heavy areas data-viz)
            ' Look for Process Working Set (total RAM) vs. GC Total Memory discrepancy
            ' Large ratio (>20-30% unexplained) suggests Large Object Heap (LOH) fragmentation/leaks
            Dim workingSet = currentProcess.WorkingSet64
            ' GetTotalMemory(True) may collect again before returning, so gcTotal is the
            ' post-collection managed size used by every difference below.
            Dim gcTotal = GC.GetTotalMemory(True)
            errorContent.AppendLine($"Process Working Set: {workingSet / 1024 / 1024:N2} MB")
            ' This difference counts everything in RAM that isn't the managed heap. For example, a
            ' working set of 800 MB with 300 MB managed prints 500.00 MB.
            errorContent.AppendLine($"Potential LOH Fragmentation: {(workingSet - gcTotal) / 1024 / 1024:N2} MB (if high > 200 MB, suspect LOH issues)")

            ' Working set vs. private memory
            Dim pvd64 As Long = currentProcess.PrivateMemorySize64
            errorContent.AppendLine($"Process Working Set: {workingSet / 1024 / 1024:N2} MB")
            errorContent.AppendLine($"Private Memory: {pvd64 / 1024 / 1024:N2} MB")
            ' Potential LOH fragmentation (non-managed portion: Working Set minus GC Total)
            Dim potentialLOH As Long = workingSet - gcTotal
            ' The If guards against dividing by a zero working set. With the 500 of 800 MB example
            ' the ratio is 62.50%.
            Dim nonManagedRatio = If(workingSet > 0, (potentialLOH / workingSet) * 100, 0)
            errorContent.AppendLine($"Potential LOH Fragmentation (Non-Managed): {potentialLOH / 1024 / 1024:N2} MB (if > 200 MB or growing, suspect LOH/leaks)")
            errorContent.AppendLine($"Non-Managed Memory Ratio: {nonManagedRatio:N2}% of Working Set (25-50% typical, >75% high unless unmanaged-heavy)")
            ' Paged/Non-Paged context (unmanaged surge indicators)
            errorContent.AppendLine($"Paged Memory: {currentProcess.PagedMemorySize64 / 1024 / 1024:N2} MB")
            errorContent.AppendLine($"Non-Paged System Memory: {currentProcess.NonpagedSystemMemorySize64 / 1024 / 1024:N2} MB")
            ' Private Memory Discrepancy % Diff (differences between working set and private memory)
            Dim privateDiscrepancy As Long = pvd64 - workingSet
            ' Negative when the working set exceeds private bytes. Private 900 MB against an 800
            ' MB working set gives 100 MB, a ratio of 12.50%, and the "(unusual if large)" note,
            ' since the difference is above zero.
            Dim privateRatio = If(workingSet > 0, (privateDiscrepancy / workingSet) * 100, 0)
            errorContent.AppendLine($"Private Memory Discrepancy: {privateDiscrepancy / 1024 / 1024:N2} MB (Private - Working Set)")
            errorContent.AppendLine($"Private Discrepancy Ratio: {privateRatio:N2}% of Working Set{If(privateDiscrepancy > 0, " (unusual if large)", "")}")

        Catch memEx As Exception
            errorContent.AppendLine($"Error capturing GC/memory diagnostics: {memEx.Message}")
        End Try

        ' Capture system and application state
        errorContent.AppendLine("--- System Info ---")
        ' The system-info block has no Try, so a throw from any of these reads leaves MyHandler
        ' before the log file is written.
        errorContent.AppendLine($"Application Version: {Application.ProductVersion}")
        errorContent.AppendLine($"OS Version: {Environment.OSVersion.ToString()}")
        errorContent.AppendLine($"CLR Version: {Environment.Version.ToString()}")
        errorContent.AppendLine($"Machine Name: {Environment.MachineName}")
        errorContent.AppendLine($"User Name: {Environment.UserName}")
        errorContent.AppendLine("Thread ID: " & Threading.Thread.CurrentThread.ManagedThreadId)
        errorContent.AppendLine($"Thread State: {Threading.Thread.CurrentThread.ThreadState.ToString()}")
        ' ExitApplication reports whether the application will end after this event. The same flag
        ' decides the Environment.Exit call at the end.
        errorContent.AppendLine($"Is Terminating: {args.ExitApplication.ToString()}")
        ' Concatenating a Double with & prints it unformatted, in the current culture, often with
        ' many decimals, unlike the N2 lines above.
        errorContent.AppendLine("Process Memory: " & (currentProcess.WorkingSet64 / 1024 / 1024) & " MB")
        errorContent.AppendLine("CPU Time: " & currentProcess.TotalProcessorTime.TotalMilliseconds & " ms")
        errorContent.AppendLine("Handle Count: " & currentProcess.HandleCount)
        errorContent.AppendLine("GC Total Memory: " & (GC.GetTotalMemory(False) / 1024 / 1024) & " MB")
        errorContent.AppendLine("Processor Count: " & Environment.ProcessorCount)
        errorContent.AppendLine($"System Directory: {Environment.SystemDirectory}")
        errorContent.AppendLine($"Command Line: {Environment.CommandLine}")

        ' Capture loaded assemblies
        errorContent.AppendLine("Loaded Assemblies:")
        ' Each assembly's location is read in its own Try, so one failing assembly still gets a
        ' line and the loop continues.
        For Each loadedAssembly As System.Reflection.Assembly In AppDomain.CurrentDomain.GetAssemblies()
            Dim assemblyName As String = loadedAssembly.GetName().Name
            Dim assemblyVersion As String = loadedAssembly.GetName().Version.ToString()
            Dim location As String = "N/A (Dynamic Assembly)"
            Try
                ' Dynamic assemblies have no file. They keep the "N/A" text set just above.
                If Not loadedAssembly.IsDynamic Then
                    location = loadedAssembly.Location
                End If
            Catch assemblyEx As Exception
                location = $"Error retrieving location: {assemblyEx.Message}"
            End Try
            errorContent.AppendLine($"  {assemblyName} - {assemblyVersion}, Location: {location}")
        Next

        ' Capture network info (basic)
        Try
            errorContent.AppendLine("--- Network Info ---")
            ' GetHostAddresses may need name resolution, so on a broken network this step can be
            ' slow before its failure is caught.
            Dim hostName = System.Net.Dns.GetHostName()
            errorContent.AppendLine($"Host Name: {hostName}")
            Dim ipAddresses = System.Net.Dns.GetHostAddresses(hostName)
            errorContent.AppendLine("IP Addresses:")
            For Each ip As System.Net.IPAddress In ipAddresses
                errorContent.AppendLine($"  {ip.AddressFamily}: {ip}")
            Next
        Catch netEx As Exception
            errorContent.AppendLine($"Error capturing network info: {netEx.Message}")
        End Try

        ' Capture environment variables
        Try
            errorContent.AppendLine("--- Key Environment Variables ---")
            ' A variable that isn't set prints nothing after its colon.
            Dim relevantVars = New String() {"PATH", "TEMP", "windir", "USERNAME"}
            For Each var In relevantVars
                errorContent.AppendLine($"{var}: {Environment.GetEnvironmentVariable(var)}")
            Next
        Catch envEx As Exception
            errorContent.AppendLine($"Error capturing environment variables: {envEx.Message}")
        End Try

        ' Capture disk space
        Try
            errorContent.AppendLine("--- Disk Space Info ---")
            ' The drive is taken from the log path, so after a fallback it reports the drive that
            ' really holds the log, screenshot and dump files.
            Dim drive As New System.IO.DriveInfo(System.IO.Path.GetPathRoot(errorLogPath))
            errorContent.AppendLine($"Drive: {drive.Name}")
            ' Three divisions by 1024 give gigabytes: 536,870,912,000 bytes prints as 500.00 GB.
            errorContent.AppendLine($"Total Space: {drive.TotalSize / 1024 / 1024 / 1024:N2} GB")
            errorContent.AppendLine($"Free Space: {drive.AvailableFreeSpace / 1024 / 1024 / 1024:N2} GB")
        Catch diskEx As Exception
            errorContent.AppendLine($"Error capturing disk info: {diskEx.Message}")
        End Try

        ' Capture culture info
        errorContent.AppendLine($"Current Culture: {Threading.Thread.CurrentThread.CurrentCulture.ToString()}")
        errorContent.AppendLine($"Current UI Culture: {Threading.Thread.CurrentThread.CurrentUICulture.ToString()}")

        ' Capture screen resolution info
        Try
            errorContent.AppendLine("--- Screen Info ---")
            errorContent.AppendLine($"Primary Screen: {Screen.PrimaryScreen.Bounds}")
            errorContent.AppendLine($"Working Area: {Screen.PrimaryScreen.WorkingArea}")
            errorContent.AppendLine($"DPI: {Screen.PrimaryScreen.BitsPerPixel} bpp")
            errorContent.AppendLine($"Screens Count: {Screen.AllScreens.Length}")
            ' Each screen's bounds are in virtual-screen coordinates, so secondary screens can
            ' show negative offsets.
            For i As Integer = 0 To Screen.AllScreens.Length - 1
                errorContent.AppendLine($"  Screen[{i}]: {Screen.AllScreens(i).Bounds}, Primary: {Screen.AllScreens(i).Primary}")
            Next
        Catch screenEx As Exception
            errorContent.AppendLine($"Error capturing screen info: {screenEx.Message}")
        End Try

        ' Capture recent file access (basic)
        Try
            errorContent.AppendLine("--- Recent File Access ---")
            ' This lists the debug folder itself, so it shows earlier crash logs, screenshots and
            ' dumps, newest five by write time.
            Dim recentFiles As IEnumerable(Of String) = Directory.GetFiles(debugFolderPath).OrderByDescending(Function(f) New FileInfo(f).LastWriteTime).Take(5)
            For Each recentFile In recentFiles
                Dim fi As New FileInfo(recentFile)
                errorContent.AppendLine($"  {fi.Name} - {fi.LastWriteTime:HH:mm:ss}, {fi.Length / 1024} KB")
            Next
        Catch fileEx As Exception
            errorContent.AppendLine($"Error capturing recent files: {fileEx.Message}")
        End Try

        ' Capture current process list (top 10 by CPU)
        Try
            errorContent.AppendLine("--- Running Processes (Top 10 by CPU) ---")
            ' If any process refuses to report TotalProcessorTime, the sort throws and this
            ' section holds only the error line.
            Dim processes As IEnumerable(Of Process) = Process.GetProcesses().OrderByDescending(Function(p) p.TotalProcessorTime).Take(10)
            For Each proc In processes
                errorContent.AppendLine($"  {proc.ProcessName} - CPU: {proc.TotalProcessorTime.TotalMilliseconds}ms, Memory: {proc.WorkingSet64 / 1024 / 1024}MB")
            Next
        Catch procEx As Exception
            errorContent.AppendLine($"Error capturing process list: {procEx.Message}")
        End Try

        ' Capture screenshot with error handling
        Dim screenshotPath As String = ""
        Try
            ' The path is set before capture. If capture then fails, the path names a file that
            ' doesn't exist, and the File.Exists check at the end leaves it out of the message.
            screenshotPath = Path.Combine(debugFolderPath, $"CrashScreenshot_{DateTime.Now:yyyyMMdd_HHmmss}.png")
            ' Only the primary screen is captured. Its top-left is (0,0) in screen coordinates,
            ' which is why Point.Empty is the source corner.
            Using screenshot As New Bitmap(Screen.PrimaryScreen.Bounds.Width, Screen.PrimaryScreen.Bounds.Height)
                Using screenGraphics As Graphics = Graphics.FromImage(screenshot)
                    screenGraphics.CopyFromScreen(Point.Empty, Point.Empty, Screen.PrimaryScreen.Bounds.Size)
                End Using
                screenshot.Save(screenshotPath, System.Drawing.Imaging.ImageFormat.Png)
                errorContent.AppendLine($"Screenshot saved to: {screenshotPath}")
            End Using
        Catch screenshotEx As Exception
            errorContent.AppendLine($"Error capturing screenshot: {screenshotEx.Message}")
        End Try

        ' Capture full memory dump with improved error handling and proper dump file
        Dim memoryDumpPath As String = ""
        ' The dump calls are Windows DLLs (dbghelp, kernel32); elsewhere, as under Mono, no dump is made.
        If Environment.OSVersion.Platform = PlatformID.Win32NT Then
        ' The dump steps are nested in one Try, so any throw skips the remaining dump steps, is
        ' logged with its full ToString, and leaves no dump path.
        Try
            ' Set process break on termination to ensure final dump happens
            If Environment.OSVersion.Version.Major >= 6 Then
                ' Windows Vista or newer - set break on termination for more reliable dumps
                Dim breakOnTermination As Integer = 1
                ' A failure here is only logged; the dump is still attempted.
                If Not SetProcessInformation(currentProcess.Handle, PROCESS_INFORMATION_CLASS.ProcessBreakOnTermination, breakOnTermination, Marshal.SizeOf(breakOnTermination)) Then
                    errorContent.AppendLine($"Failed to set break on termination: {Marshal.GetLastWin32Error()}")
                End If
            End If

            ' Create dump file path
            memoryDumpPath = Path.Combine(debugFolderPath, $"CrashDump_{DateTime.Now:yyyyMMdd_HHmmss}.dmp")

            ' Create a dump file with full memory access
            Using dumpStream As New FileStream(memoryDumpPath, FileMode.Create)
                ' IntPtr.Zero means no exception record is passed, which MiniDumpWriteDump
                ' accepts.
                Dim exceptionPointers As IntPtr = IntPtr.Zero

                If TypeOf args.Exception Is Exception Then
                    ' Force the runtime to preserve the exception with dispatch info
                    System.Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(args.Exception)
                    ' Get the current exception pointers that MiniDumpWriteDump can use
                    exceptionPointers = Marshal.GetExceptionPointers()
                End If

                ' ThreadId names the handler's own thread. ClientPointers True says
                ' ExceptionPointers is an address inside the dumped process.
                Dim exceptionInfo As New MINIDUMP_EXCEPTION_INFORMATION() With {
                    .ThreadId = GetCurrentThreadId(), ' Get current thread ID
                    .ExceptionPointers = exceptionPointers,
                    .ClientPointers = True
                }

                ' Use a more comprehensive dump type for full info
                Dim dumpType As Integer = 54

                ' Write the dump
                If Not MiniDumpWriteDump(currentProcess.Handle, CUInt(currentProcess.Id), dumpStream.SafeFileHandle.DangerousGetHandle(), dumpType, exceptionInfo, IntPtr.Zero, IntPtr.Zero) Then
                    ' The code is printed twice, in decimal and as eight hex digits; error 5 shows
                    ' as 0x00000005.
                    Dim errorCode = Marshal.GetLastWin32Error()
                    errorContent.AppendLine($"Failed to create full memory dump. Error code: {errorCode} (0x{errorCode:X8})")

                    ' Detailed error interpretation
                    errorContent.AppendLine($"Dump error meaning: {GetDumpErrorMeaning(errorCode)}")
                Else
                    errorContent.AppendLine($"Full memory dump created at: {memoryDumpPath}")
                    ' The size is read while the stream is still open inside the Using, so it
                    ' reflects what the dump call wrote.
                    errorContent.AppendLine($"Dump size: {New FileInfo(memoryDumpPath).Length / 1024 / 1024:N2} MB")
                End If
            End Using

            ' Verify the dump file is valid and not empty
            If File.Exists(memoryDumpPath) AndAlso New FileInfo(memoryDumpPath).Length < 1024 Then
                errorContent.AppendLine("WARNING: Dump file appears too small (may be invalid)")
                File.Delete(memoryDumpPath)
                memoryDumpPath = ""
                ' Continue to fallback below
            End If

            ' If the previous attempt failed or file is too small, try the minimal dump approach
            If String.IsNullOrEmpty(memoryDumpPath) OrElse Not File.Exists(memoryDumpPath) Then
                Try
                    ' The small dump gets its own file name, so it never overwrites a full dump
                    ' that did succeed.
                    memoryDumpPath = Path.Combine(debugFolderPath, $"CrashDump_Small_{DateTime.Now:yyyyMMdd_HHmmss}.dmp")
                    Using smallDumpStream As New FileStream(memoryDumpPath, FileMode.Create)
                        ' Fallback to a simpler dump without exception pointers if the first approach fails
                        Dim exceptionInfo As New MINIDUMP_EXCEPTION_INFORMATION() With {
                            .ThreadId = 0, ' Let Windows use current thread
                            .ExceptionPointers = IntPtr.Zero, ' No exception pointers
                            .ClientPointers = False
                        }

                        ' Minimal dump type - just text info and small memory
                        Dim dumpType As Integer = 0 ' MiniDumpNormal

                        ' Exception information is still passed, but with no pointers, so the dump
                        ' carries no exception record.
                        If MiniDumpWriteDump(currentProcess.Handle, CUInt(currentProcess.Id), smallDumpStream.SafeFileHandle.DangerousGetHandle(), dumpType, exceptionInfo, IntPtr.Zero, IntPtr.Zero) Then
                            errorContent.AppendLine($"Created small memory dump at: {memoryDumpPath}")
                        Else
                            errorContent.AppendLine($"Failed to create small dump. Error: {Marshal.GetLastWin32Error()}")
                            ' Either no dump created or critical failure
                            memoryDumpPath = ""
                        End If
                    End Using
                Catch smallDumpEx As Exception
                    ' A failed small dump clears the path here and in the else branch above, so
                    ' the final message never lists it.
                    errorContent.AppendLine($"Failed to create small dump: {smallDumpEx.Message}")
                    memoryDumpPath = ""
                End Try
            End If
        Catch dumpEx As Exception
            ' ToString includes the stack trace, which Message alone (used by the other sections)
            ' would not show.
            errorContent.AppendLine($"Failed to create memory dump: {dumpEx.ToString() }")
            memoryDumpPath = ""
        End Try
        End If

        ' Capture application state
        Try
            ' Only the first three values go through Instance. The rest are unqualified, so they
            ' are read from this object's or shared members, not through Instance.
            errorContent.AppendLine("--- Application State ---")
            If Instance IsNot Nothing Then
                With Instance
                    errorContent.AppendLine($"ControlMainNum: {.ControlMainNum}")
                    errorContent.AppendLine($"ServerEnableFlag: {.ServerEnableFlag}")
                    errorContent.AppendLine($"MessageRXFlag: {.MessageRXFlag}")
                    errorContent.AppendLine($"ActiveControl1: {ActiveControl1}")
                    errorContent.AppendLine($"ComStatus: {ComStatus}")
                    errorContent.AppendLine($"PrintFlag: {PrintFlag}")
                    errorContent.AppendLine($"PDFFlag: {PDFFlag}")
                    errorContent.AppendLine($"PDFTabNumber: {PDFTabNumber}")
                    errorContent.AppendLine($"SavePDFFlag: {SavePDFFlag}")
                    errorContent.AppendLine($"TempPDFFlag: {TempPDFFlag}")
                    errorContent.AppendLine($"ViewGraphFlag: {ViewGraphFlag}")
                    errorContent.AppendLine($"ViewGraphFlag2: {ViewGraphFlag2}")
                    errorContent.AppendLine($"DataFileNameTemp: {DataFileNameTemp}")
                End With
            Else
                errorContent.AppendLine("MainStartup instance not available")
            End If
        Catch appEx As Exception
            errorContent.AppendLine($"Error capturing application state: {appEx.Message}")
        End Try

        ' Chart validation diagnostics
        Try
            errorContent.AppendLine("--- Chart Validation Diagnostics ---")
            ' Main1 and its counters live outside this file. The two log files named below are
            ' only pointed to, not written here.
            errorContent.AppendLine($"Invalid values rejected: {Main1.InvalidChartValueCount}")
            errorContent.AppendLine($"Overflow exceptions prevented: {Main1.OverflowExceptionCount}")

            ' The warnings appear only when a counter is above zero, so a clean run adds just the
            ' two count lines.
            If Main1.InvalidChartValueCount > 0 Then
                errorContent.AppendLine("⚠️ Chart validation caught bad data - see ChartValidationErrors.log")
            End If

            If Main1.OverflowExceptionCount > 0 Then
                errorContent.AppendLine("⚠️ Overflow exceptions caught - see ChartOverflowsPrevented.log")
            End If

        Catch chartDiagEx As Exception
            errorContent.AppendLine($"Error capturing chart diagnostics: {chartDiagEx.Message}")
        End Try

        ' Write error info to the debug log file (append to existing)
        Using writer As New StreamWriter(File.Open(errorLogPath, FileMode.Append))
            writer.WriteLine(errorContent.ToString())
        End Using

        ' Handle response with email support
        Dim message As String

        ' The branch uses the thread check above, not args, so a UI fault with the check failed is
        ' treated as a crash.
        If isUIThread Then
            ' UI thread exception - show helpful message and continue
            message = $"An error occurred while performing this action." & vbCrLf & vbCrLf &
                      $"The application can continue running. If this issue persists, please contact support@vendor.example with the following details:" & vbCrLf &
                      $"Error Log: {errorLogPath}" & vbCrLf & vbCrLf &
                      $"Error Message: {ex.Message}"

            ' This branch leaves args.ExitApplication untouched, so whether the application keeps
            ' running depends on the value that flag already holds.
            MessageBox.Show(message, "Operation Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            ' Don't exit the application for UI thread errors
        Else
            ' Non-UI thread (crash) - provide clear instructions for email submission
            message = $"An unexpected system error occurred. Application will be terminated." & vbCrLf & vbCrLf &
                      $"Please email the following files to support@vendor.example:" & vbCrLf &
                      $"Files location: {debugFolderPath}" & vbCrLf & vbCrLf &
                      $"Files to send:" & vbCrLf &
                      $"1. {errorFileName}" & vbCrLf

            ' File.Exists("") is False, so a cleared dump path drops item 2. The numbers are fixed
            ' text, so with no dump the user sees items 1 and 3.
            If File.Exists(memoryDumpPath) Then
                message &= $"2. {Path.GetFileName(memoryDumpPath)}" & vbCrLf
            End If

            If File.Exists(screenshotPath) Then
                message &= $"3. {Path.GetFileName(screenshotPath)}" & vbCrLf
            End If

            ' Only the outer exception's message is shown; inner exceptions are only in the log.
            message &= vbCrLf & $"Error Message: {ex.Message}"

            MessageBox.Show(message, "Application Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

            ' Force termination for non-UI thread errors
            If args.ExitApplication Then
                ' Exit code 1 ends the process at once. When ExitApplication is False, the method
                ' just returns after the dialog.
                Environment.Exit(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' One line with the managed heap, working set and private memory of this process, in MB.
    ''' </summary>
    Private Shared Function GetMemoryUsageReport() As String
        ' Shared, so it reads only process and GC state. Called before the forced collection, it
        ' shows the heap as it stood at the crash.
        Dim current = System.Diagnostics.Process.GetCurrentProcess()
        Return $"Memory Usage: Managed Heap {GC.GetTotalMemory(False) / 1024 / 1024:N2} MB, Working Set {current.WorkingSet64 / 1024 / 1024:N2} MB, Private Memory {current.PrivateMemorySize64 / 1024 / 1024:N2} MB"
    End Function

End Class
