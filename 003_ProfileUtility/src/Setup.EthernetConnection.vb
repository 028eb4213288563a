' Connects the setup form to a networked Modbus device over Ethernet and updates the form to match
' the outcome. HandleEthernetConnection runs a fixed sequence of checks: address format, local
' subnet, TCP port 502, a multi-size ping and a plain ping. It then configures and opens the
' AxMbaxp control and hands off to HandleSuccessfulConnection. The success and failure paths share
' the same form state: the tab control, the status label and picture box, and the scan timer.
' Success adds and enables tabs and stops the timer, while HandleConnectionError resets the
' indicators and shows a guidance message.
Imports System.Data.OleDb
Imports System.Data.SqlTypes
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.IO.StreamWriter
Imports System.Security.Cryptography
Imports System.Reflection.Emit
Imports System.Threading
Imports System.Net.NetworkInformation
Imports System.Net
Imports System.Net.Sockets

Partial Public Class Setup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The steps run in order, and a blocking failure returns early after a message box. Only the
    ''' format, port, plain ping and open steps can abort. The subnet check only logs, and the
    ''' extended ping only warns. An exception thrown anywhere, including the wrapped one from
    ''' ConfigureEthernetSettings, lands in the catch below. That catch logs the type and inner
    ''' message, then resets the UI through HandleConnectionError.
    ''' </summary>
    Private Sub HandleEthernetConnection(ByVal ComPort As AxMBAXPLib.AxMbaxp,
                                    ByVal IPAddress1 As String,
                                    ByVal SetupInfoTemp As SetupInfo)
        Try
            WriteToLog("=== Starting Ethernet Connection Process ===")
            WriteToLog($"Attempting connection to IP: {IPAddress1}")
            WriteToLog($"Current connection state: {If(ComPort.IsConnected(), "Connected", "Disconnected")}")

            ' Validate IP Address format
            If Not ValidateIPAddress(IPAddress1) Then
                WriteToLog($"Invalid IP address format: {IPAddress1}")
                MessageBox.Show("Invalid IP address format. Please enter a valid IP address (e.g., 192.168.1.100)",
                        "IP Address Error")
                Return
            End If

            ' Check if the device is on a local subnet
            If Not CheckNetworkInterface(IPAddress1) Then
                ' Being off the local subnet is only logged, so the sequence still goes on to the
                ' port check.
                WriteToLog("Device is not on the same subnet")
            End If

            ' Check Modbus TCP Port
            If Not ValidateModbusPort(IPAddress1, 502) Then
                WriteToLog("Modbus TCP port is not accessible")
                MessageBox.Show("Unable to connect to the Modbus TCP port. Please check if the device is configured correctly.",
                        "Port Error")
                Return
            End If

            ' A failed quality test shows a warning but does not return, so the sequence continues
            ' to the plain ping.
            If Not ExtendedPingTest(IPAddress1) Then
                WriteToLog("Extended connectivity test failed")
                MessageBox.Show("Connection quality test failed. The network connection may be unstable.",
                "Connection Quality Error")
            End If

            ' Existing ping test
            If Not PingDevice(IPAddress1) Then
                WriteToLog("Device did not respond to ping")
                MessageBox.Show("Unable to reach the device. Please check if the device is connected and the IP address is correct.",
                        "Connection Error")
                Return
            End If

            ' Configure Ethernet Settings
            WriteToLog("Configuring Ethernet settings...")
            ' A malformed octet makes this throw rather than return, so control jumps to the outer
            ' catch.
            ConfigureEthernetSettings(ComPort, IPAddress1)

            ' Attempt connection
            If Not OpenEthernetConnection(ComPort) Then
                WriteToLog("Failed to open Ethernet connection")
                Return
            End If

            ' Connection successful - update UI
            WriteToLog("Connection process completed successfully")
            ' UpdateIPAddressDisplay runs after HandleSuccessfulConnection, and only when
            ' the result check there reported success.
            HandleSuccessfulConnection(ComPort, SetupInfoTemp, "Ethernet Port")
            If ComPort.GetResult(0) = 0 Then UpdateIPAddressDisplay(IPAddress1)

        Catch ex As Exception
            WriteToLog("=== Ethernet Connection Error ===")
            WriteToLog($"Error Type: {ex.GetType().FullName}")
            WriteToLog($"Error Message: {ex.Message}")
            If ex.InnerException IsNot Nothing Then
                WriteToLog($"Inner Exception: {ex.InnerException.Message}")
            End If
            ' No error number is passed, so the message box shows no code.
            HandleConnectionError(ex, "Ethernet connection failed")
        End Try
    End Sub
    ''' <summary>
    ''' Sends one echo at each of three payload sizes, with DontFragment set and a 1000 ms timeout,
    ''' and counts the successes. With three probes the rate can only be 0, 33.3, 66.7 or 100. The
    ''' 75% threshold therefore requires all three to succeed: 2 of 3 gives 66.67 and returns False.
    ''' Any exception, such as a name that cannot be resolved, also returns False.
    ''' </summary>
    Private Function ExtendedPingTest(ByVal ipAddress As String) As Boolean
        WriteToLog("=== Starting Extended Ping Test ===")
        Try
            Using pingSender As New Ping()
                Dim options As New PingOptions()
                options.DontFragment = True

                ' Try different payload sizes
                Dim sizes() As Integer = {32, 256, 1024}
                Dim successfulPings As Integer = 0

                For Each size As Integer In sizes
                    WriteToLog($"Testing with packet size: {size} bytes")
                    ' A VB array declaration takes the upper index, so size - 1 gives exactly size
                    ' bytes. For example, 32 gives indices 0 to 31.
                    Dim buffer1(size - 1) As Byte

                    Dim reply = pingSender.Send(ipAddress, 1000, buffer1, options)
                    WriteToLog($"Size {size} Result: {reply.Status}")
                    WriteToLog($"Round Trip Time: {reply.RoundtripTime}ms")

                    If reply.Status = IPStatus.Success Then
                        successfulPings += 1
                    End If
                Next

                ' In VB the / operator is floating-point division, so 2 / 3 is 0.666… rather than
                ' 0, and the percentage keeps its fraction.
                Dim successRate = (successfulPings / sizes.Length) * 100
                WriteToLog($"Ping test success rate: {successRate}%")

                Return successRate >= 75  ' Consider connection good if at least 75% of pings succeed
            End Using
        Catch ex As Exception
            WriteToLog($"Extended ping test error: {ex.Message}")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Splits the dotted address and writes each part into IPAddr1 to IPAddr4 through CShort. Fewer
    ''' than four parts, or a part that is not numeric, throws. The catch logs that error, wraps it
    ''' and rethrows it, so the caller's catch decides the outcome. The 5-second timeout set here is
    ''' later replaced by the 10-second value in OpenEthernetConnection before the connection opens.
    ''' </summary>
    Private Sub ConfigureEthernetSettings(ByVal ComPort As AxMBAXPLib.AxMbaxp, ByVal IPAddress1 As String)
        Try
            ComPort.LicenseKey("XXXX-XXXX-XXXX-XXXX-XXXX-XXXX")
            WriteToLog("License key set successfully")
            Dim ipParts() As String = IPAddress1.Split("."c)
            ComPort.IPAddr1 = CShort(ipParts(0))
            ComPort.IPAddr2 = CShort(ipParts(1))
            ComPort.IPAddr3 = CShort(ipParts(2))
            ComPort.IPAddr4 = CShort(ipParts(3))
            ComPort.ConnectTimeout = 5000  ' 5 second timeout
            ComPort.Connection = MBAXPLib.enumConnection.TCP_IP  ' Activates Ethernet Port to Com 0
            WriteToLog($"Ethernet settings configured for IP: {IPAddress1}")
        Catch ex As Exception
            WriteToLog($"Error configuring Ethernet settings: {ex.Message}")
            Throw New Exception("Failed to configure Ethernet settings", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the control without the close-first, timeout or license steps that
    ''' OpenEthernetConnection performs. Success is judged by IsConnected, not by the value
    ''' OpenConnection returns.
    ''' </summary>
    Private Function OpenModbusConnection(ByVal ComPort As AxMBAXPLib.AxMbaxp) As Boolean
        Try
            WriteToLog("Opening Modbus connection...")
            ComPort.OpenConnection()
            Return ComPort.IsConnected()
        Catch ex As Exception
            HandleConnectionError(ex, "Failed to open Modbus connection")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' If the control is already connected, it is closed first and the code waits one second before
    ''' reopening. An error while closing is only logged, so the reopen still happens. The timeout
    ''' and license are applied again right before opening. A SocketException is caught separately
    ''' so that its error codes appear in both the log and the message passed on.
    ''' </summary>
    Private Function OpenEthernetConnection(ByVal ComPort As AxMBAXPLib.AxMbaxp) As Boolean
        Try
            WriteToLog("Opening Ethernet connection...")

            If ComPort.IsConnected() Then
                WriteToLog("Existing connection found. Closing before reopening...")
                Try
                    ComPort.CloseConnection()
                    Thread.Sleep(1000)  ' Wait for socket cleanup
                Catch ex As Exception
                    WriteToLog($"Warning: Error while closing existing connection: {ex.Message}")
                End Try
            End If

            ' Set connection parameters
            ComPort.ConnectTimeout = 10000  ' Increase timeout to 10 seconds
            WriteToLog($"Set connection timeout to: {ComPort.ConnectTimeout}ms")
            ComPort.LicenseKey("XXXX-XXXX-XXXX-XXXX-XXXX-XXXX")

            ' The return value is only logged. Whether the open worked is decided by IsConnected
            ' just below.
            Dim result As Integer = CInt(ComPort.OpenConnection())
            WriteToLog($"OpenConnection returned value: {result}")

            If ComPort.IsConnected() Then
                WriteToLog("Connection verified as open")
                Return True
            Else
                WriteToLog("Connection failed - IsConnected returned False")
                Return False
            End If

        Catch ex As SocketException
            WriteToLog($"SocketException occurred: {ex.Message}")
            WriteToLog($"Error Code: {ex.ErrorCode}")
            WriteToLog($"Socket Error Code: {CInt(ex.SocketErrorCode)}")
            HandleConnectionError(ex, $"Network error occurred. Error Code: {ex.ErrorCode}")
            Return False

        Catch ex As Exception
            WriteToLog($"Unexpected error during connection: {ex.GetType().Name}")
            WriteToLog($"Error details: {ex.Message}")
            If ex.InnerException IsNot Nothing Then
                WriteToLog($"Inner exception: {ex.InnerException.Message}")
            End If
            HandleConnectionError(ex, "Failed to open Ethernet connection")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns True only when GetResult(0) is 0. That is the same zero-means-success test used by
    ''' ShowSuccessMessage and by the caller before UpdateIPAddressDisplay. GetLastError is read for
    ''' the log only and does not affect the result.
    ''' </summary>
    Private Function VerifyModbusCommunication(ByVal ComPort As AxMBAXPLib.AxMbaxp) As Boolean
        Try
            WriteToLog("Verifying Modbus communication...")
            WriteToLog($"Connection state: {If(ComPort.IsConnected(), "Connected", "Disconnected")}")

            Dim testRead As Integer = ComPort.GetResult(0)
            WriteToLog($"Test register read result: {testRead}")

            Dim lastError As Integer = ComPort.GetLastError()
            WriteToLog($"Last error code: {lastError}")

            Return (testRead = 0)
        Catch ex As Exception
            WriteToLog($"Modbus communication verification failed: {ex.Message}")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' The order matters. Indicators, tabs and the scan timer change first, then ShowSuccessMessage
    ''' checks GetResult(0) again. If that check fails, it disables the tabs and resets the
    ''' indicators through HandleConnectionError. The save branch runs only when connectionType
    ''' exactly matches "Serial Port". The Ethernet path passes "Ethernet Port", so it never saves
    ''' here.
    ''' </summary>
    Private Sub HandleSuccessfulConnection(ByVal ComPort As AxMBAXPLib.AxMbaxp,
                                      ByVal SetupInfoTemp As SetupInfo,
                                      ByVal connectionType As String)
        WriteToLog($"Connection successful via {connectionType}")

        ' Update UI elements
        UpdateUIForSuccessfulConnection(connectionType)

        ' Enable setup tabs
        EnableSetupTabs()

        ' Disable F4T scanning
        DisableScanning()

        ' Save setup info if serial port connection
        If connectionType = "Serial Port" Then
            StoreSetupInfo.SaveValues(SetupInfoTemp, CInt(SetupInfoTemp.F4tNumber))
        End If

        ' Show success message
        ShowSuccessMessage(ComPort)
    End Sub
    ''' <summary>
    ''' The label text spans two lines, for example "Ethernet Port" followed by "Opened!".
    ''' </summary>
    Private Sub UpdateUIForSuccessfulConnection(ByVal connectionType As String)
        WriteToLog("Updating UI elements for successful connection...")
        ThumbsUpPxBx.Visible = True
        ConnectLbl.Visible = True
        ConnectLbl.ForeColor = Color.Green
        ConnectLbl.Font = New Font("Arial", 16, FontStyle.Bold)
        ConnectLbl.Text = $"{connectionType}{vbCrLf}Opened!"
        ExitButton.Visible = True
    End Sub
    ''' <summary>
    ''' The four pages are added only when the control holds exactly one page, so a repeated success
    ''' does not add duplicates. Every page is then enabled and index 1 is selected. When the pages
    ''' were added here, index 1 is ConfigPage.
    ''' </summary>
    Private Sub EnableSetupTabs()
        WriteToLog("Enabling setup tabs...")
        If SetupTab.TabPages.Count = 1 Then
            SetupTab.TabPages.Add(ConfigPage)
            SetupTab.TabPages.Add(AnalogInPage)
            SetupTab.TabPages.Add(EventsPage)
            SetupTab.TabPages.Add(VariablesPage)
        End If

        For i As Integer = 0 To SetupTab.TabPages.Count - 1
            SetupTab.TabPages(i).Enabled = True
        Next
        SetupTab.SelectedIndex = 1
    End Sub
    ''' <summary>
    ''' ResetUIForFailedConnection also clears this timer, so the timer ends disabled on both
    ''' outcomes.
    ''' </summary>
    Private Sub DisableScanning()
        WriteToLog("Disabling F4T scanning...")
        F4TScanTimer.Enabled = False
    End Sub
    ''' <summary>
    ''' Any result code other than 0 counts as failure. The loop starts at 1, so the first page
    ''' stays enabled while the later pages are disabled.
    ''' </summary>
    Private Sub ShowSuccessMessage(ByVal ComPort As AxMBAXPLib.AxMbaxp)
        Dim resultCode = ComPort.GetResult(0)
        If resultCode = 0 Then
            MessageBox.Show("Connection Successful!, you will now be switched to the Configuration Setup Screen." &
                      "Please make sure that all the Control Loops are setup to match your system. If you know" &
                      " your oven/chamber Manufacturer then select it from the list for quick setup.",
                      "Connection Success")
            WriteToLog("Success message displayed to user")
        Else
            ' This runs after the tabs were enabled. The reset returns to the first tab and
            ' hides the success indicators, and the added tabs stay but are disabled.
            For i As Integer = 1 To SetupTab.TabPages.Count - 1
                SetupTab.TabPages(i).Enabled = False
            Next
            ' Nothing is passed as the exception, so only the message and resultCode are logged.
            ' The code is also appended to the message box text.
            HandleConnectionError(Nothing, "Connection verification failed", resultCode)
        End If
    End Sub
    ''' <summary>
    ''' A value of -1 for errorNumber means no code: it is neither logged nor shown. Every call ends
    ''' by resetting the UI and showing the generic guidance message. This happens even when the
    ''' failure came from a display update after a good connection.
    ''' </summary>
    Private Sub HandleConnectionError(ByVal ex As Exception,
                            ByVal message As String,
                            Optional ByVal errorNumber As Integer = -1)
        WriteToLog($"Error: {message}")

        If ex IsNot Nothing Then
            WriteToLog($"Exception type: {ex.GetType().Name}")
            WriteToLog($"Exception details: {ex.Message}")
            WriteToLog($"Stack trace: {ex.StackTrace}")

            ' Add specific SocketException logging
            If TypeOf ex Is SocketException Then
                Dim socketEx = DirectCast(ex, SocketException)
                WriteToLog($"Socket Error Code: {socketEx.SocketErrorCode}")
                WriteToLog($"Socket Native Error Code: {socketEx.NativeErrorCode}")
            End If
        End If

        If errorNumber <> -1 Then
            WriteToLog($"Error code: {errorNumber}")
        End If

        ResetUIForFailedConnection()
        ShowErrorMessage(errorNumber)
    End Sub
    ''' <summary>
    ''' Only the tab selection, the scan timer and the two success indicators are reset. ExitButton
    ''' visibility and the tabs' enabled state are left as they were.
    ''' </summary>
    Private Sub ResetUIForFailedConnection()
        WriteToLog("Resetting UI for failed connection...")
        SetupTab.SelectedIndex = 0
        F4TScanTimer.Enabled = False
        ThumbsUpPxBx.Visible = False
        ConnectLbl.Visible = False
    End Sub
    Private Sub ShowErrorMessage(ByVal errorNumber As Integer)
        ' The code follows the text directly with a leading space. For example, errorNumber 5 ends
        ' the message with "Section: Getting Started Error Code: 5".
        Dim message As String = "Connection Unsuccessful!" & vbCrLf &
                          "Make sure your PC and the F4T are on the same Network Subnet Address. " &
                          "Make sure that the Modbus TCP Enable is set to Yes and Modbus Word Order is set " &
                          "to Low High under the Settings\Network\Ethernet Menu. Please read the help file" &
                          " Section: Getting Started" &
                          If(errorNumber <> -1, $" Error Code: {errorNumber}", "")

        MessageBox.Show(message)
        WriteToLog($"Error message displayed to user: {message}")
    End Sub
    Private Sub UpdateIPAddressDisplay(ByVal ipAddress As String)
        WriteToLog($"Updating IP address display with: {ipAddress}")
        Try
            IPLabel.Text = ipAddress
            IPAddrLbl.Visible = True
            IPAddrLbl.Text = "Found IP Address: " & ipAddress

            If IPAddressLstBx.Items.Count > 0 Then
                Dim selectedIndex As Integer = IPAddressLstBx.SelectedIndex
                If selectedIndex = -1 Then
                    ' Look up the entry for this address without changing the selection.
                    For i As Integer = 0 To IPAddressLstBx.Items.Count - 1
                        Dim itemText As String = IPAddressLstBx.Items(i).ToString()
                        If itemText = ipAddress OrElse itemText.StartsWith(ipAddress & " ") Then
                            selectedIndex = i
                            Exit For
                        End If
                    Next
                End If
                If selectedIndex <> -1 Then UpdateDeviceName(selectedIndex)
            End If
        Catch ex As Exception
            WriteToLog($"Error updating IP address display: {ex.Message}")
            HandleConnectionError(ex, "Failed to update IP address display")
        End Try
    End Sub
    Private Sub UpdateDeviceName(ByVal selectedIndex As Integer)
        Try
            Dim selectedItem As String = IPAddressLstBx.Items(selectedIndex).ToString()
            Dim nameStartIndex As Integer = selectedItem.IndexOf(" ")
            If nameStartIndex <> -1 Then
                Dim deviceName As String = selectedItem.Substring(nameStartIndex + 1).Replace(vbNullChar, "")
                NameTxtBx.Text = deviceName
            Else
                NameTxtBx.Text = "F4T Name"
            End If
            WriteToLog($"Updated device name to: {NameTxtBx.Text}")
        Catch ex As Exception
            WriteToLog($"Error updating device name: {ex.Message}")
            NameTxtBx.Text = "F4T Name"
        End Try
    End Sub
    ''' <summary>
    ''' BeginConnect starts the attempt, and the wait handle allows 2 seconds. If the wait
    ''' completes, EndConnect throws for a refused or failed connect, and the catch turns that into
    ''' False. On a timeout, the Using block disposes the client, which drops the pending attempt.
    ''' </summary>
    Private Function ValidateModbusPort(ByVal ipAddress As String, ByVal port As Integer) As Boolean
        Try
            WriteToLog($"=== Checking TCP Port {port} ===")
            Using client As New Net.Sockets.TcpClient()
                Dim result As IAsyncResult = client.BeginConnect(ipAddress, port, Nothing, Nothing)
                Dim success As Boolean = result.AsyncWaitHandle.WaitOne(TimeSpan.FromSeconds(2))
                If success Then
                    client.EndConnect(result)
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
    ''' Only interfaces that are Up and only IPv4 addresses are checked, and the first matching
    ''' subnet returns True. IPAddress.Parse runs inside the loop, so a target that cannot be parsed
    ''' throws there and the catch returns False.
    ''' </summary>
    Private Function CheckNetworkInterface(ByVal targetIP As String) As Boolean
        Try
            WriteToLog("=== Checking Network Interfaces ===")

            ' Get all network interfaces
            Dim interfaces As NetworkInterface() = NetworkInterface.GetAllNetworkInterfaces()

            For Each netInterface As NetworkInterface In interfaces
                If netInterface.OperationalStatus = OperationalStatus.Up Then
                    Dim ipProps As IPInterfaceProperties = netInterface.GetIPProperties()

                    For Each unicastAddr As UnicastIPAddressInformation In ipProps.UnicastAddresses
                        If unicastAddr.Address.AddressFamily = Sockets.AddressFamily.InterNetwork Then
                            WriteToLog($"Interface: {netInterface.Name}")
                            WriteToLog($"IP: {unicastAddr.Address}")
                            WriteToLog($"Subnet: {unicastAddr.IPv4Mask}")

                            ' Check if target IP is in same subnet
                            If IsInSameSubnet(unicastAddr.Address,
                                            IPAddress.Parse(targetIP),
                                            unicastAddr.IPv4Mask) Then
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
    Private Function IsInSameSubnet(ByVal ip1 As IPAddress,
                               ByVal ip2 As IPAddress,
                               ByVal mask As IPAddress) As Boolean
        Dim ip1Bytes As Byte() = ip1.GetAddressBytes()
        Dim ip2Bytes As Byte() = ip2.GetAddressBytes()
        Dim maskBytes As Byte() = mask.GetAddressBytes()

        For i As Integer = 0 To 3
            If (ip1Bytes(i) And maskBytes(i)) <> (ip2Bytes(i) And maskBytes(i)) Then
                Return False
            End If
        Next

        Return True
    End Function
    Private Function IPEqual(ByVal IP1 As String, ByVal IP2 As String)
        Dim IPPart1()
        Dim IPPart2()
        Dim Flag As Boolean = False
        IPPart1 = IP1.Split(".")
        IPPart2 = IP2.Split(".")
        If IPPart1(0) = IPPart2(0) And IPPart1(1) = IPPart2(1) And IPPart1(2) = IPPart2(2) Then Flag = True
        Return Flag
    End Function
    ''' <summary>
    ''' Acts only when ListBoxFlag is set and an item is selected. Everything from the first space
    ''' onward is cut off to leave the address. The address is compared with the NetworkAddress
    ''' column of the startup form's grid. A match shows a warning and stops. Otherwise the
    ''' connection check runs with this form's ComPort and SetupInfoTemp.
    ''' </summary>
    Private Sub IPAddressLstBx_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IPAddressLstBx.SelectedIndexChanged
        If ListBoxFlag And IPAddressLstBx.SelectedIndex <> -1 Then
            Dim Spot As Integer
            Dim IPAddress1 As String = ""
            IPAddress1 = IPAddressLstBx.SelectedItem.ToString
            Spot = IPAddress1.IndexOf(" ")
            If Spot <> -1 Then IPAddress1 = IPAddress1.Substring(0, Spot)
            Dim Doubled As Boolean = False
            For i = 0 To My.Forms.MainStartup.DataGridView1.Rows.Count - 1
                If IPAddress1 = My.Forms.MainStartup.DataGridView1.Rows(i).Cells("NetworkAddress").Value.ToString Then
                    MessageBox.Show("Duplicate IP Address Selected that is already installed!  Select a different one!")
                    Doubled = True
                    Exit For
                End If
            Next
            If Doubled = False Then CheckF4TConnection(ComPort, IPAddress1, SetupInfoTemp)
        End If
    End Sub
End Class
