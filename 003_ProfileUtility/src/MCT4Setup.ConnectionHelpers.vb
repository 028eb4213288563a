' Connects an AxMbaxp Modbus control to a device, either as serial RTU from ConnectionSettings or
' as Modbus TCP to an IP address, and drives the form's UI through success or failure. For
' Ethernet, HandleEthernetConnection runs a chain of checks (address format, subnet, TCP port 502,
' two ping tests), then sets the control's IP fields and opens the connection; an IsConnected
' result decides success. Success goes through HandleSuccessfulConnection, which updates labels,
' adds and enables setup tabs, and confirms with GetResult(0). Failure goes through
' HandleConnectionError, which logs, resets the UI and shows a message. Throughout, errCode -1
' means no code.
Imports System.IO
Imports System.IO.Ports
Imports Profile.Utility.GlobalStuff
Imports System.Configuration
Imports System.Security
Partial Public Class MCT4Setup
    Inherits System.Windows.Forms.Form

    ' Variables

    Private Sub ApplyModbusRTUSettings(ComPort As AxMBAXPLib.AxMbaxp, settings As ConnectionSettings)
        ' Only assigns properties on the control; it neither opens the port nor checks the values
        ' it copies.
        WriteToLog("Applying Modbus RTU settings to COM port...")

        ComPort.BaudRate = settings.BaudRate
        ComPort.ProtocolMode = settings.ProtocolMode
        ComPort.Parity = settings.Parity
        ComPort.StopBits = settings.StopBits
        ComPort.DataBits = settings.DataBits
        ComPort.Connection = settings.ComPortNumber
        ' PollDelay is narrowed with CShort, so a value above 32767 raises an OverflowException,
        ' which this method does not catch.
        ComPort.DelayBetweenPoll = CShort(MainStartup.PollDelay)
        ComPort.LicenseKey("XXXX-XXXX-XXXX-XXXX-XXXX-XXXX")
    End Sub

    ''' <summary>
    ''' Stops at the first hard failure. The format, port and ping failures show their own message
    ''' box and return without calling HandleConnectionError, so the UI is not reset on those paths.
    ''' Steps 2 and 4 only advise: a different subnet is logged, and a failed extended ping shows a
    ''' warning before the process continues.
    ''' </summary>
    Private Sub HandleEthernetConnection(ComPort As AxMBAXPLib.AxMbaxp, IPAddress1 As String, SetupInfoTemp As SetupInfo)
        Try
            WriteToLog("=== Starting Ethernet Connection Process ===")
            WriteToLog($"Attempting connection to IP: {IPAddress1}")
            WriteToLog($"Current connection state: {If(ComPort.IsConnected(), "Connected", "Disconnected")}")

            ' 1. Validate IP format
            If Not ValidateIPAddress(IPAddress1) Then
                WriteToLog($"Invalid IP address format: {IPAddress1}")
                MessageBox.Show("Invalid IP address format. Please enter a valid IP address (e.g., 192.168.1.100)",
                          "IP Address Error")
                Return
            End If

            ' 2. Check network interface
            If Not CheckNetworkInterface(IPAddress1) Then
                WriteToLog("Device is not on the same subnet")
            End If

            ' 3. Check if port is available
            If Not ValidateModbusPort(IPAddress1, 502) Then
                WriteToLog("Modbus TCP port is not accessible")
                MessageBox.Show("Unable to connect to the Modbus TCP port. Please check if the device is configured correctly.",
                          "Port Error")
                Return
            End If

            ' 4. Try extended ping test
            If Not ExtendedPingTest(IPAddress1) Then
                WriteToLog("Extended connectivity test failed")
                MessageBox.Show("Connection quality test failed. The network connection may be unstable.",
                          "Connection Quality Error")
            End If

            ' 5. Original ping test
            If Not PingDevice(IPAddress1) Then
                WriteToLog("Device did not respond to ping")
                MessageBox.Show("Unable to reach the device. Please check if the device is connected and the IP address is correct.",
                          "Connection Error")
                Return
            End If

            ' 6. Configure Ethernet settings
            WriteToLog("Configuring Ethernet settings...")
            ' An exception from ConfigureEthernetSettings, such as a non-numeric octet, is
            ' rethrown wrapped and lands in the Catch below.
            ConfigureEthernetSettings(ComPort, IPAddress1)

            ' 7. Try to open connection
            If Not OpenEthernetConnection(ComPort) Then
                WriteToLog("Failed to open Ethernet connection")
                Return
            End If

            WriteToLog("Connection process completed successfully")
            ' Passing "Ethernet Port" means HandleSuccessfulConnection skips SaveValues, which
            ' runs only for "Serial Port".
            HandleSuccessfulConnection(ComPort, SetupInfoTemp, "Ethernet Port")
            ' The success dialog shown by ShowSuccessMessage is modal, so the IP labels update
            ' only after the user dismisses it.
            UpdateIPAddressDisplay(IPAddress1)

        Catch ex As Exception
            WriteToLog("=== Ethernet Connection Error ===")
            WriteToLog($"Error Type: {ex.GetType().FullName}")
            WriteToLog($"Error Message: {ex.Message}")
            If ex.InnerException IsNot Nothing Then
                WriteToLog($"Inner Exception: {ex.InnerException.Message}")
            End If
            ' Resets the UI and shows the generic failure message; -1 keeps any error code out of
            ' that message.
            HandleConnectionError(ex, "Ethernet connection failed", -1)
        End Try
    End Sub

    Private Sub ConfigureEthernetSettings(ComPort As AxMBAXPLib.AxMbaxp, IPAddress1 As String)
        Try
            ' First set the license key
            ComPort.LicenseKey("XXXX-XXXX-XXXX-XXXX-XXXX-XXXX")
            WriteToLog("License key set successfully")

            ' Then set IP address components
            Dim IPAddressParts() As String = IPAddress1.Split(New Char() {"."c})
            ComPort.IPAddr1 = CShort(IPAddressParts(0))
            ComPort.IPAddr2 = CShort(IPAddressParts(1))
            ComPort.IPAddr3 = CShort(IPAddressParts(2))
            ComPort.IPAddr4 = CShort(IPAddressParts(3))

            ' Set timeout and connection type for Ethernet
            ComPort.ConnectTimeout = 5000
            ComPort.Connection = 0  ' 0 for Ethernet

            WriteToLog($"Ethernet settings configured for IP: {IPAddress1}")

        Catch ex As Exception
            WriteToLog($"Error configuring Ethernet settings: {ex.Message}")
            ' Wrapping keeps the original error as InnerException, which HandleEthernetConnection
            ' logs.
            Throw New Exception("Failed to configure Ethernet settings", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Sends three pings of increasing size with DontFragment set, each with a 1000 ms timeout, and
    ''' counts the successes. With three sizes, 2 of 3 gives 66.7 percent, which is below the 75
    ''' threshold, so True needs all three to succeed. With DontFragment, the 1024-byte payload
    ''' fails if the path cannot carry it unfragmented.
    ''' </summary>
    Private Function ExtendedPingTest(ipAddress As String) As Boolean
        WriteToLog("=== Starting Extended Ping Test ===")
        Try
            Using ping As New System.Net.NetworkInformation.Ping()
                Dim opt As New System.Net.NetworkInformation.PingOptions()
                opt.DontFragment = True

                ' Test with different packet sizes
                Dim testSizes() As Integer = {32, 256, 1024}
                Dim successCount As Integer = 0

                For Each size As Integer In testSizes
                    WriteToLog($"Testing with packet size: {size} bytes")
                    ' VB array bounds are inclusive, so data(size - 1) holds exactly size zero
                    ' bytes.
                    Dim data(size - 1) As Byte
                    Dim reply = ping.Send(ipAddress, 1000, data, opt)

                    WriteToLog($"Size {size} Result: {reply.Status}")
                    WriteToLog($"Round Trip Time: {reply.RoundtripTime}ms")

                    If reply.Status = System.Net.NetworkInformation.IPStatus.Success Then
                        successCount += 1
                    End If
                Next

                ' Calculate success rate
                Dim successRate = (successCount / testSizes.Length) * 100
                WriteToLog($"Ping test success rate: {successRate}%")

                Return successRate >= 75 ' Return true if at least 75% of pings succeeded
            End Using
        Catch ex As Exception
            WriteToLog($"Extended ping test error: {ex.Message}")
            ' Send throws rather than returning a status for some inputs, such as an unresolvable
            ' address; that is also counted as failure.
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Success is judged by IsConnected after the call, not by what OpenConnection returns. An
    ''' exception goes to HandleConnectionError, which also resets the UI.
    ''' </summary>
    Private Function OpenModbusConnection(ComPort As AxMBAXPLib.AxMbaxp) As Boolean
        Try
            WriteToLog("Opening Modbus connection...")
            ComPort.OpenConnection()
            Return ComPort.IsConnected()
        Catch ex As Exception
            HandleConnectionError(ex, "Failed to open Modbus connection", -1)
            Return False
        End Try
    End Function

    Private Function OpenEthernetConnection(ComPort As AxMBAXPLib.AxMbaxp) As Boolean
        Try
            WriteToLog("Opening Ethernet connection...")

            ' Close any existing connection first
            If ComPort.IsConnected() Then
                WriteToLog("Existing connection found. Closing before reopening...")
                Try
                    ComPort.CloseConnection()
                    System.Threading.Thread.Sleep(1000)
                Catch closeEx As Exception
                    WriteToLog($"Warning: Error while closing existing connection: {closeEx.Message}")
                End Try
            End If

            ' Overrides the 5000 ms set in ConfigureEthernetSettings.
            ComPort.ConnectTimeout = 10000
            WriteToLog($"Set connection timeout to: {ComPort.ConnectTimeout}ms")

            ' The return value is only logged; the IsConnected check below decides the outcome.
            Dim result As Integer = CInt(ComPort.OpenConnection())
            WriteToLog($"OpenConnection returned value: {result}")

            If ComPort.IsConnected() Then
                WriteToLog("Connection verified as open")
                Return True
            End If

            WriteToLog("Connection failed - IsConnected returned False")
            Return False

        Catch sockEx As System.Net.Sockets.SocketException
            WriteToLog($"SocketException occurred: {sockEx.Message}")
            WriteToLog($"Error Code: {sockEx.ErrorCode}")
            WriteToLog($"Socket Error Code: {CInt(sockEx.SocketErrorCode)}")
            HandleConnectionError(sockEx, $"Network error occurred. Error Code: {sockEx.ErrorCode}", -1)
            Return False
        Catch ex As Exception
            WriteToLog($"Unexpected error during connection: {ex.GetType().Name}")
            WriteToLog($"Error details: {ex.Message}")
            If ex.InnerException IsNot Nothing Then
                WriteToLog($"Inner exception: {ex.InnerException.Message}")
            End If
            HandleConnectionError(ex, "Failed to open Ethernet connection", -1)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' A GetResult(0) of 0 counts as working communication. The last error code is logged but does
    ''' not affect the result, and an exception returns False without touching the UI.
    ''' </summary>
    Private Function VerifyModbusCommunication(ComPort As AxMBAXPLib.AxMbaxp) As Boolean
        Try
            WriteToLog("Verifying Modbus communication...")
            WriteToLog($"Connection state: {If(ComPort.IsConnected(), "Connected", "Disconnected")}")

            Dim testResult As Integer = ComPort.GetResult(0)
            WriteToLog($"Test register read result: {testResult}")

            Dim lastError As Integer = ComPort.GetLastError()
            WriteToLog($"Last error code: {lastError}")

            Return testResult = 0
        Catch ex As Exception
            WriteToLog($"Modbus communication verification failed: {ex.Message}")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The order matters: the UI and tabs are updated before ShowSuccessMessage, which can still
    ''' call HandleConnectionError if GetResult(0) is nonzero.
    ''' </summary>
    Private Sub HandleSuccessfulConnection(ComPort As AxMBAXPLib.AxMbaxp, SetupInfoTemp As SetupInfo, connectionType As String)
        WriteToLog($"Connection successful via {connectionType}")

        ' Update UI for successful connection
        UpdateUIForSuccessfulConnection(connectionType)

        ' Enable setup tabs
        EnableSetupTabs()

        ' Save connection info if needed
        If connectionType = "Serial Port" Then
            ' Only the serial path saves SetupInfoTemp, keyed by its F4tNumber.
            StoreSetupInfo.SaveValues(SetupInfoTemp, SetupInfoTemp.F4tNumber)
        End If

        ' Show success message
        ShowSuccessMessage(ComPort)
    End Sub

    Private Sub UpdateUIForSuccessfulConnection(connectionType As String)
        WriteToLog("Updating UI elements for successful connection...")

        ThumbsUpPxBx.Visible = True
        ConnectLbl.Visible = True
        ConnectLbl.ForeColor = Color.Green
        ConnectLbl.Font = New Font("Arial", 16, FontStyle.Bold)
        ' Chr(13) & Chr(10) puts "Opened!" on a second line under the connection type.
        ConnectLbl.Text = $"{connectionType}{Chr(13) & Chr(10)}Opened!"
        ExitButton.Visible = True
    End Sub

    Private Sub EnableSetupTabs()
        WriteToLog("Enabling setup tabs...")

        ' A count of 1 means only the first page is present, so the three pages are added once.
        ' Later calls, or any other count such as 0 or 2, skip the Add and only enable the
        ' existing pages.
        If AlarmTab.TabPages.Count = 1 Then
            AlarmTab.TabPages.Add(ConfigPage)
            AlarmTab.TabPages.Add(EventsPage)
            AlarmTab.TabPages.Add(AlarmPage)
        End If

        For i As Integer = 0 To AlarmTab.TabPages.Count - 1
            AlarmTab.TabPages(i).Enabled = True
        Next

        ' Index 1 is ConfigPage when the pages were added in the order above.
        AlarmTab.SelectedIndex = 1
    End Sub

    Private Sub ShowSuccessMessage(ComPort As AxMBAXPLib.AxMbaxp)
        ' GetResult(0) is read again as a final check. A nonzero value goes to
        ' HandleConnectionError with that code, which hides ThumbsUpPxBx and ConnectLbl and
        ' selects tab 0. The added tabs stay enabled and ExitButton stays visible.
        Dim result As Integer = ComPort.GetResult(0)

        If result = 0 Then
            MessageBox.Show("Connection Successful!, you will now be switched to the Configuration Setup Screen.Please make sure that all the Control Loops are setup to match your system. If you know your oven/chamber Manufacturer then select it from the list for quick setup.",
                       "Connection Success")
            WriteToLog("Success message displayed to user")
        Else
            HandleConnectionError(Nothing, "Connection verification failed", result)
        End If
    End Sub

    ''' <summary>
    ''' -1 means no code, so it is neither logged nor shown. ex may be Nothing, as when called from
    ''' ShowSuccessMessage, and then only the message and code are logged. Each call ends by
    ''' resetting the UI and showing the error dialog.
    ''' </summary>
    Private Sub HandleConnectionError(ex As Exception, message As String, Optional errCode As Integer = -1)
        WriteToLog($"Error: {message}")

        If ex IsNot Nothing Then
            WriteToLog($"Exception type: {ex.GetType().Name}")
            WriteToLog($"Exception details: {ex.Message}")
            WriteToLog($"Stack trace: {ex.StackTrace}")

            ' Log additional details for specific exception types
            If TypeOf ex Is System.Net.Sockets.SocketException Then
                Dim socketEx = DirectCast(ex, System.Net.Sockets.SocketException)
                WriteToLog($"Socket Error Code: {socketEx.SocketErrorCode}")
                WriteToLog($"Socket Native Error Code: {socketEx.NativeErrorCode}")
            End If
        End If

        If errCode <> -1 Then
            WriteToLog($"Error code: {errCode}")
        End If

        ResetUIForFailedConnection()
        ShowErrorMessage(errCode)
    End Sub

    Private Sub ResetUIForFailedConnection()
        WriteToLog("Resetting UI for failed connection...")

        AlarmTab.SelectedIndex = 0
        ThumbsUpPxBx.Visible = False
        ConnectLbl.Visible = False
    End Sub

    Private Sub ShowErrorMessage(errCode As Integer)
        ' The code suffix is added only when errCode is not -1; for example, 5 appends " Error
        ' Code: 5" to the end.
        Dim errMsg = "Connection Unsuccessful!" & vbCrLf &
                "Make sure your PC and the F4T are on the same Network Subnet Address. " &
                "Make sure that the Modbus TCP Enable is set to Yes and Modbus Word Order is set to Low High " &
                "under the Settings\Network\Ethernet Menu. " &
                "Please read the help file Section: Getting Started" &
                If(errCode <> -1, $" Error Code: {errCode}", "")

        MessageBox.Show(errMsg)
        WriteToLog($"Error message displayed to user: {errMsg}")
    End Sub

    ''' <summary>
    ''' A failure here goes to HandleConnectionError with the default -1, so it resets the UI and
    ''' shows the connection failure message even though the connection itself opened.
    ''' </summary>
    Private Sub UpdateIPAddressDisplay(ipAddress As String)
        WriteToLog($"Updating IP address display with: {ipAddress}")
        Try
            IPLabel.Text = ipAddress
            IPAddrLbl.Visible = True
            IPAddrLbl.Text = "Found IP Address: " & ipAddress
            NameTxtBx.Text = "MCT4 Name"
        Catch ex As Exception
            WriteToLog($"Error updating IP address display: {ex.Message}")
            HandleConnectionError(ex, "Failed to update IP address display")
        End Try
    End Sub

    Private Function ValidateModbusPort(ipAddress As String, port As Integer) As Boolean
        Try
            WriteToLog($"=== Checking TCP Port {port} ===")

            Using tcpClient As New System.Net.Sockets.TcpClient()
                ' Try to connect with short timeout
                Dim result = tcpClient.BeginConnect(ipAddress, port, Nothing, Nothing)
                Dim success = result.AsyncWaitHandle.WaitOne(TimeSpan.FromSeconds(2))

                If success Then
                    ' EndConnect throws if the device refused the connection, so a refusal lands
                    ' in the Catch and returns False.
                    tcpClient.EndConnect(result)
                    WriteToLog($"Port {port} is open and accessible")
                    Return True
                Else
                    WriteToLog($"Port {port} is not accessible (timeout)")
                    Return False
                End If
            End Using
        Catch ex As Exception
            WriteToLog($"Port check error: {ex.Message}")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Looks only at interfaces that are Up and only at their IPv4 addresses, and returns True at
    ''' the first local address whose subnet contains targetIP. An unparseable targetIP makes
    ''' IPAddress.Parse throw, which is caught and returned as False.
    ''' </summary>
    Private Function CheckNetworkInterface(targetIP As String) As Boolean
        Try
            WriteToLog("=== Checking Network Interfaces ===")

            Dim interfaces = System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()

            For Each networkInterface In interfaces
                If networkInterface.OperationalStatus = Net.NetworkInformation.OperationalStatus.Up Then
                    Dim ipProps = networkInterface.GetIPProperties()

                    For Each unicastAddress In ipProps.UnicastAddresses
                        If unicastAddress.Address.AddressFamily = Net.Sockets.AddressFamily.InterNetwork Then
                            WriteToLog($"Interface: {networkInterface.Name}")
                            WriteToLog($"IP: {unicastAddress.Address}")
                            WriteToLog($"Subnet: {unicastAddress.IPv4Mask}")

                            ' Check if target IP is in same subnet
                            If IsInSameSubnet(unicastAddress.Address, Net.IPAddress.Parse(targetIP), unicastAddress.IPv4Mask) Then
                                WriteToLog("Target IP is in the same subnet")
                                Return True
                            End If
                        End If
                    Next
                End If
            Next

            WriteToLog("Target IP is not in any local subnet")
            Return False

        Catch ex As Exception
            WriteToLog($"Network interface check error: {ex.Message}")
            Return False
        End Try
    End Function

    Private Function IsInSameSubnet(ip1 As Net.IPAddress, ip2 As Net.IPAddress, mask As Net.IPAddress) As Boolean
        Dim ip1Bytes = ip1.GetAddressBytes()
        Dim ip2Bytes = ip2.GetAddressBytes()
        Dim maskBytes = mask.GetAddressBytes()

        For i As Integer = 0 To 3
            If (ip1Bytes(i) And maskBytes(i)) <> (ip2Bytes(i) And maskBytes(i)) Then
                Return False
            End If
        Next

        Return True
    End Function

    Private Function IPEqual(ByVal IP1 As String, ByVal IP2 As String)
        Dim ip1SectionInt() As Object
        Dim ip2SectionInt() As Object
        Dim Equal As Boolean = False
        ip1SectionInt = IP1.Split(New Char() {"."c})
        ip2SectionInt = IP2.Split(New Char() {"."c})
        ' And does not short-circuit, so all three part comparisons run even when the first one
        ' differs.
        If ip1SectionInt(0) = ip2SectionInt(0) And ip1SectionInt(1) = ip2SectionInt(1) And ip1SectionInt(2) = ip2SectionInt(2) Then Equal = True

        Return Equal
    End Function

End Class
