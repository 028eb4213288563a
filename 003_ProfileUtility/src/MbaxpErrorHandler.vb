' Turns a Modbus control's result-error event into buffered log lines, a status-label update, an
' optional connection close and an updated com-error flag. The event first passes through filters:
' a channel-20 handle filter, a check that the control is named AxMbaxp1 to AxMbaxp15, and skips
' for handle 0 or Acknowledge errors. Surviving codes are mapped to text, and some of them close
' the connection after a delay. All output goes through MainStartup's per-control log buffer,
' which is flushed to that control's com file.
Imports AxMBAXPLib

Public Class MbaxpErrorHandler
    ''' <summary>
    ''' Once acknowledgeErrorCount reaches this value, every further Acknowledge error also logs a
    ''' polling-interval warning until an actionable error resets the count.
    ''' </summary>
    Private Const maxAcknowledgeErrors As Integer = 5
    ''' <summary>
    ''' Shared by every control that reports through this handler, so Acknowledge errors from
    ''' different controls add to one count.
    ''' </summary>
    Private Shared acknowledgeErrorCount As Integer = 0

    ''' <summary>
    ''' Returns the flag the caller should keep as its new com-error state. It is the incoming
    ''' comError unchanged on every early return, and True once a nonzero code reaches
    ''' classification.
    ''' </summary>
    Public Shared Async Function HandleMbaxpResultError(ByVal e As AxMBAXPLib._DMbaxpEvents_ResultErrorEvent,
        ByVal axMbaxp As AxMBAXPLib.AxMbaxp, ByVal comError As Boolean, ByVal comStatusLabel As ToolStripStatusLabel,
        ByVal comFilePath As String, ByVal setupInfo As SetupInfo) As Task(Of Boolean)
        Dim returncomError As Boolean = comError
        Dim errorMessage As String = ""
        Dim formattedTimeStamp As Date = Date.Now
        Dim instanceName As String

        Try

            ' Handle special case for F4ChannelNumber 20
            If setupInfo.F4ChannelNumber = 20 AndAlso (Not (e.handle = 180) Or (e.handle = 0)) Then
                Return returncomError
            End If

            ' Determine instanceName
            If axMbaxp.IPAddr4 = 0 Then
                Try
                    ' ComPort is read by reflection. If setupInfo has no such property,
                    ' GetProperty returns Nothing and GetValue throws, which lands in the Catch
                    ' and gives "Unknown_COM".
                    Dim comPort As Integer = CInt(setupInfo.GetType().GetProperty("ComPort").GetValue(setupInfo))
                    instanceName = $"COM{comPort}"
                Catch ex As Exception
                    instanceName = "Unknown_COM"
                    errorMessage = $"{formattedTimeStamp} {instanceName} AxMbaxp_ResultError: Failed to get ComPort from setupInfo: {ex.Message}"
                    MainStartup.Instance.BufferLogMessage(errorMessage, axMbaxp.Name, "MbaxpErrorHandler")
                End Try
            Else
                instanceName = $"{axMbaxp.IPAddr1.ToString()}.{axMbaxp.IPAddr2.ToString()}.{axMbaxp.IPAddr3.ToString()}.{axMbaxp.IPAddr4.ToString()}"
            End If

            ' Validate AxMbaxp name (expected AxMbaxp1 to AxMbaxp15)
            If Not (axMbaxp.Name Like "AxMbaxp[1-9]" OrElse axMbaxp.Name Like "AxMbaxp1[0-5]") Then
                errorMessage = $"{formattedTimeStamp} {instanceName} AxMbaxp_ResultError: Invalid AxMbaxp name: {axMbaxp.Name}. Expected AxMbaxp1 to AxMbaxp15."
                MainStartup.Instance.BufferLogMessage(errorMessage, axMbaxp.Name, "MbaxpErrorHandler")
                MainStartup.Instance.FlushLogBuffer(comFilePath, axMbaxp.Name)
                Return returncomError
            End If

            ' Get comFilePath dynamically from ComFilePaths
            If MainStartup.ComFilePaths.ContainsKey(axMbaxp.Name) Then
                ' Overrides only the local copy, since the parameter is ByVal. Every later flush
                ' uses this per-control path when one is registered.
                comFilePath = MainStartup.ComFilePaths(axMbaxp.Name)
            End If

            ' Skip Acknowledge errors (error=4) or unexpected errors (handle=0)
            If e.handle = 0 OrElse e.error = 4 Then
                If e.error = 4 Then
                    acknowledgeErrorCount += 1
                    errorMessage = $"{formattedTimeStamp} {instanceName} AxMbaxp_ResultError: Skipping error (handle={e.handle}, error={e.error}), Count={acknowledgeErrorCount}"
                    MainStartup.Instance.BufferLogMessage(errorMessage, axMbaxp.Name, "MbaxpErrorHandler")
                    ' Example: with a count of 4, a fifth consecutive error 4 makes the count 5
                    ' and adds the warning, and a sixth adds it again.
                    If acknowledgeErrorCount >= maxAcknowledgeErrors Then
                        errorMessage = $"{formattedTimeStamp} {instanceName} AxMbaxp_ResultError: Excessive Acknowledge errors detected, consider increasing polling interval"
                        MainStartup.Instance.BufferLogMessage(errorMessage, axMbaxp.Name, "MbaxpErrorHandler")
                    End If
                Else
                    errorMessage = $"{formattedTimeStamp} {instanceName} AxMbaxp_ResultError: Skipping error (handle={e.handle}, error={e.error})"
                    MainStartup.Instance.BufferLogMessage(errorMessage, axMbaxp.Name, "MbaxpErrorHandler")
                End If
                MainStartup.Instance.FlushLogBuffer(comFilePath, axMbaxp.Name)
                Return returncomError
            End If

            ' Log actionable error
            acknowledgeErrorCount = 0
            errorMessage = $"{formattedTimeStamp} {instanceName} AxMbaxp_ResultError: Handle={e.handle}, ErrorCode={e.error}, ComError={comError}"
            MainStartup.Instance.BufferLogMessage(errorMessage, axMbaxp.Name, "MbaxpErrorHandler")

            ' Determine the error message based on the error code
            Dim errorText As String = ""
            Dim commError As Boolean = False

            ' Update ComStatusLbl to Red only if ComError is False
            If Not comError Then
                comStatusLabel.Text = $"{instanceName} Error"
                comStatusLabel.ForeColor = Drawing.Color.Red
                errorMessage = $"{formattedTimeStamp} {instanceName} AxMbaxp_ResultError: Updated ComStatusLbl to '{comStatusLabel.Text}'"
                MainStartup.Instance.BufferLogMessage(errorMessage, axMbaxp.Name, "MbaxpErrorHandler")
            End If

            ' Codes 3, 10, 14, 31 and 41 set commError and lead to a connection close. The other
            ' known codes are only logged and flagged. Code 0 returns at once without flushing the
            ' buffer.
            Select Case e.error
                Case 0
                    errorText = "No Error"
                    Return returncomError
                Case 1
                    errorText = "Illegal Function"
                Case 2
                    errorText = "Illegal Data Address"
                Case 3
                    errorText = "Slave Device Failure"
                    commError = True
                Case 4
                    errorText = "Acknowledge (should be filtered)"
                Case 5
                    errorText = "Slave Device Busy"
                Case 6
                    errorText = "Negative Acknowledge"
                Case &HA '10 - serial timeout
                    errorText = "Timeout"
                    commError = True
                Case &HB '11 - bad crc
                    errorText = "CRC Error"
                Case &HC '12 over multitcp serial does not return proper ID
                    errorText = "Not the expected response received"
                Case &HD '13 - serial byte missing
                    errorText = "Expected amount of bytes not received"
                Case &HE '14
                    errorText = "Write Error"
                    commError = True
                Case &HF '15
                    errorText = "Read Error"
                Case &H17 '23
                    errorText = "Data Not Initialized"
                Case &H1F '31 local
                    errorText = "TCP/IP Connection Failed"
                    commError = True
                Case &H20 '32
                    errorText = "TCP/IP IP Address Error (0-256 range)"
                Case &H21 '33
                    errorText = "TCP/IP IP Address Error when opening port"
                Case &H22 '34
                    errorText = "TCP/IP Connection Timeout when opening port"
                Case &H29 '41
                    errorText = "Connection Error"
                    commError = True
                Case &H2A '42
                    errorText = "Baud Rate Error"
                Case &H2F '47
                    errorText = "Comm Port could not be opened"
                Case &H30
                    errorText = "TCP/IP Connection Already Open"
                Case Else
                    errorText = $"Unknown Error Code: {e.error}"
            End Select

            ' Log the detailed error message
            errorMessage = $"{formattedTimeStamp} {instanceName} {errorText}"
            MainStartup.Instance.BufferLogMessage(errorMessage, axMbaxp.Name, "MbaxpErrorHandler")

            If commError Then
                errorMessage = $"{formattedTimeStamp} {instanceName} AxMbaxp_ResultError: Closing connection due to error {e.error}"
                MainStartup.Instance.BufferLogMessage(errorMessage, axMbaxp.Name, "MbaxpErrorHandler")
            End If

            ' Close connection for specific communication errors with delay
            If commError Then
                Try
                    ' The Await hands control back to the event's caller, and the close runs half
                    ' a second later. The caller's Task finishes only after the close attempt.
                    Await Task.Delay(500)
                    axMbaxp.CloseConnection()
                    errorMessage = $"{formattedTimeStamp} AxMbaxp_ResultError: Connection closed for {instanceName}"
                    MainStartup.Instance.BufferLogMessage(errorMessage, axMbaxp.Name, "MbaxpErrorHandler")
                Catch ex As Exception
                    errorMessage = $"{formattedTimeStamp} {instanceName} AxMbaxp_ResultError: Failed to close connection: {ex.Message}"
                    MainStartup.Instance.BufferLogMessage(errorMessage, axMbaxp.Name, "MbaxpErrorHandler")
                End Try
            End If

            ' Log to defined comFile (appropriate to axMbaxp)
            If e.error <> 0 Then
                ' The message built after the flush stays in the buffer until the next flush for
                ' this control.
                MainStartup.Instance.FlushLogBuffer(comFilePath, axMbaxp.Name)
                errorMessage = $"{formattedTimeStamp} {instanceName} AxMbaxp_ResultError: Logged to {comFilePath}: {errorText}"
                MainStartup.Instance.BufferLogMessage(errorMessage, axMbaxp.Name, "MbaxpErrorHandler")
            End If

            ' Set the ComError to True
            If e.error <> 0 Then
                returncomError = True
                errorMessage = $"{formattedTimeStamp} {instanceName} AxMbaxp_ResultError: Set ComError = True"
                MainStartup.Instance.BufferLogMessage(errorMessage, axMbaxp.Name, "MbaxpErrorHandler")
                ' Port 502 is the standard Modbus TCP port. Only TCP controls on that port start a
                ' recheck of the saved IPs, and the handler does not await that call.
                If axMbaxp.TCPIPPort = 502 Then
                    ' Call F4TsAsync with the saved IPs
                    CheckforTCP.F4TsAsync(MainStartup.SavedIPs, Nothing)
                End If
            End If

            Return returncomError
        Catch ex As Exception
            ' This catch covers everything from the channel filter onward. It logs, adds detail
            ' for COM exceptions, flushes, and returns whatever flag value had been reached. That
            ' value is True if the exception came after the flag was set.
            errorMessage = $"AxMbaxp_ResultError: General error: {ex.Message}"
            MainStartup.Instance.BufferLogMessage(errorMessage, axMbaxp.Name, "MbaxpErrorHandler")
            If TypeOf ex Is System.Runtime.InteropServices.COMException Then
                Dim comEx As System.Runtime.InteropServices.COMException = DirectCast(ex, System.Runtime.InteropServices.COMException)
                ' The X8 format prints the HRESULT as eight hex digits, so the negative Integer
                ' error code shows in its usual 0x8007... form.
                errorMessage = $"COM Exception ErrorCode: 0x{comEx.ErrorCode:X8}"
                MainStartup.Instance.BufferLogMessage(errorMessage, axMbaxp.Name, "MbaxpErrorHandler")
                ' These two HRESULTs get an extra marker line so they are easy to find in the com
                ' file.
                If comEx.ErrorCode = &H800706BA Then
                    errorMessage = "*** RPC_S_SERVER_UNAVAILABLE detected ***"
                    MainStartup.Instance.BufferLogMessage(errorMessage, axMbaxp.Name, "MbaxpErrorHandler")
                ElseIf comEx.ErrorCode = &H8007029C Then
                    errorMessage = "*** Matches OLE assertion failure (ERROR_NOT_ENOUGH_MEMORY) ***"
                    MainStartup.Instance.BufferLogMessage(errorMessage, axMbaxp.Name, "MbaxpErrorHandler")
                End If
            End If
            ' Flush log for general errors
            MainStartup.Instance.FlushLogBuffer(comFilePath, axMbaxp.Name)
            Return returncomError
        End Try

    End Function
End Class
