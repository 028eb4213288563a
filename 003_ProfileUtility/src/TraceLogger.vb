' Appends readable debug blocks about chart data to a single log file: individual data points with
' NaN, infinity and size checks, validation outcomes, and the last few points of every series on a
' chart. The three tracing methods share one lock and the EnableTracing switch, build each block
' in a StringBuilder, then create the folder if needed and append the block in one write. Any
' exception is swallowed, so tracing does not interrupt the caller. ClearTraceLog deletes the
' file, and the next write starts a new one.
Imports System.IO
Imports System.Text
Public Module TraceLogger

    ''' <summary>
    ''' Fixed absolute path; its folder is created before every append, so no setup call is needed
    ''' before the first trace.
    ''' </summary>
    Private ReadOnly logPath As String = "C:\ProgramData\ProcessView\Debug Files\ChartDataTrace.log"
    ''' <summary>
    ''' Shared by all three tracing methods so that, within this process, one block is written
    ''' completely before another begins and blocks do not interleave.
    ''' </summary>
    Private logLock As New Object()
    ''' <summary>
    ''' Checked at the start of each tracing method; setting it to False makes them return at once,
    ''' but ClearTraceLog does not check it.
    ''' </summary>
    Public EnableTracing As Boolean = True

    ' Traces chart-related data values for debugging
    Public Sub TraceDataPoint(source As String, seriesName As String,
                             xValue As Object, yValue As Object,
                             stackTrace As String)
        If Not EnableTracing Then Return

        Try
            SyncLock logLock
                Dim sb As New StringBuilder()
                sb.AppendLine($"=== {DateTime.Now:yyyy-MM-dd HH:mm:ss.fff} ===")
                sb.AppendLine($"Source: {source}")
                sb.AppendLine($"Series: {seriesName}")

                If xValue IsNot Nothing Then
                    sb.AppendLine($"X Value: {xValue} (Type: {xValue.GetType().Name})")
                Else
                    sb.AppendLine($"X Value: null")
                End If

                If yValue IsNot Nothing Then
                    sb.AppendLine($"Y Value: {yValue} (Type: {yValue.GetType().Name})")

                    ' Try to parse as double to check for issues
                    Dim yDouble As Double
                    ' Parses the text form using the current culture, so a value whose text
                    ' TryParse rejects is reported as a parse failure rather than as a number.
                    If Double.TryParse(yValue.ToString(), yDouble) Then
                        sb.AppendLine($"Y as Double: {yDouble}")
                        sb.AppendLine($"  IsNaN: {Double.IsNaN(yDouble)}")
                        sb.AppendLine($"  IsInfinity: {Double.IsInfinity(yDouble)}")
                        sb.AppendLine($"  Abs: {Math.Abs(yDouble)}")

                        ' The checks run in the order NaN, infinity, then size, so at most one
                        ' warning is written; the size test is strict, so 1000000 gets no warning
                        ' while 1000000.5 or -2000000 is flagged as extreme.
                        If Double.IsNaN(yDouble) Then
                            sb.AppendLine("  *** WARNING: NaN DETECTED ***")
                        ElseIf Double.IsInfinity(yDouble) Then
                            sb.AppendLine("  *** WARNING: INFINITY DETECTED ***")
                        ElseIf Math.Abs(yDouble) > 1000000 Then
                            sb.AppendLine("  *** WARNING: EXTREME VALUE DETECTED ***")
                        End If
                    Else
                        sb.AppendLine($"  *** PARSE FAILED: Cannot convert '{yValue}' to Double ***")
                    End If
                Else
                    sb.AppendLine($"Y Value: null")
                End If

                ' Add first few lines of stack trace
                If Not String.IsNullOrEmpty(stackTrace) Then
                    sb.AppendLine("Call Stack:")
                    ' Splitting on both CRLF and LF handles either line ending, and dropping empty
                    ' entries means a trace made only of newlines gives an empty array.
                    Dim lines() As String = stackTrace.Split(New String() {vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
                    ' Writes at most five lines (indices 0 to 4); with 3 lines the upper bound is
                    ' 2, and with an empty array it is -1, so nothing is written under the
                    ' heading.
                    For i As Integer = 0 To Math.Min(4, lines.Length - 1)
                        sb.AppendLine($"  {lines(i)}")
                    Next
                End If

                sb.AppendLine()

                ' Write to file
                Directory.CreateDirectory(Path.GetDirectoryName(logPath))
                File.AppendAllText(logPath, sb.ToString())
            End SyncLock
        Catch ex As Exception
            ' Silently fail to avoid disrupting the application
        End Try
    End Sub

    ' Traces validation results when values are modified
    Public Sub TraceValidation(seriesName As String, rawValue As Object,
                              validatedValue As Double, wasModified As Boolean,
                              reason As String)
        If Not EnableTracing Then Return

        Try
            SyncLock logLock
                Dim sb As New StringBuilder()
                sb.AppendLine($"=== VALIDATION: {DateTime.Now:yyyy-MM-dd HH:mm:ss.fff} ===")
                sb.AppendLine($"Series: {seriesName}")
                sb.AppendLine($"Raw Value: {rawValue}")
                sb.AppendLine($"Validated Value: {validatedValue}")
                sb.AppendLine($"Was Modified: {wasModified}")

                ' The reason is logged only for modified values; for unmodified ones it is ignored
                ' even if supplied.
                If wasModified Then
                    sb.AppendLine($"Reason: {reason}")
                End If

                sb.AppendLine()

                Directory.CreateDirectory(Path.GetDirectoryName(logPath))
                File.AppendAllText(logPath, sb.ToString())
            End SyncLock
        Catch ex As Exception
            ' Silently fail
        End Try
    End Sub

    ' Clears the log file (useful for starting fresh)
    Public Sub ClearTraceLog()
        Try
            If File.Exists(logPath) Then
                File.Delete(logPath)
            End If
        Catch ex As Exception
            ' Silently fail
        End Try
    End Sub

    ' Traces the current chart state for debugging
    Public Sub TraceChartState(chart As System.Windows.Forms.DataVisualization.Charting.Chart, context As String)
        If Not EnableTracing Then Return

        Try
            SyncLock logLock
                Dim sb As New StringBuilder()
                sb.AppendLine($"=== CHART STATE: {context} - {DateTime.Now:yyyy-MM-dd HH:mm:ss.fff} ===")

                ' A null chart, or one with no series, still produces the header and a blank line,
                ' so each call leaves an entry in the log.
                If chart IsNot Nothing AndAlso chart.Series.Count > 0 Then
                    For Each series In chart.Series
                        sb.AppendLine($"Series: {series.Name}")
                        sb.AppendLine($"  Enabled: {series.Enabled}")
                        sb.AppendLine($"  Points: {series.Points.Count}")

                        If series.Points.Count > 0 Then
                            ' Show last few points
                            Dim pointsToShow = Math.Min(3, series.Points.Count)
                            sb.AppendLine($"  Last {pointsToShow} points:")
                            ' With 10 points, pointsToShow is 3 and startIdx is 7, so indices 7 to
                            ' 9 are logged; with 2 points, pointsToShow is 2 and startIdx is 0.
                            Dim startIdx = series.Points.Count - pointsToShow

                            For i As Integer = startIdx To series.Points.Count - 1
                                ' Only the first Y value of each point is checked, using the same
                                ' NaN, infinity and size tests as TraceDataPoint.
                                Dim yVal = series.Points(i).YValues(0)
                                Dim yStr As String = ""

                                If Double.IsNaN(yVal) Then
                                    yStr = " *** NaN ***"
                                ElseIf Double.IsInfinity(yVal) Then
                                    yStr = " *** Infinity ***"
                                ElseIf Math.Abs(yVal) > 1000000 Then
                                    yStr = " *** Extreme ***"
                                End If

                                sb.AppendLine($"    [{i}] Y={yVal}{yStr}")
                            Next
                        End If
                    Next
                End If

                sb.AppendLine()

                Directory.CreateDirectory(Path.GetDirectoryName(logPath))
                File.AppendAllText(logPath, sb.ToString())
            End SyncLock
        Catch ex As Exception
            ' Silently fail
        End Try
    End Sub

End Module
