' Event handlers of a setup form that gather communication settings for the next controller row in
' MainStartup's grid: an Ethernet IP address, or a serial COM port, baud rate and Modbus slave
' address. The button handlers pick the Modbus control, and in one case the SetupInfo object,
' whose number matches that row, and store them in the shared ComPort and SetupInfoTemp fields.
' They then prompt through the Keyboard1 dialog and validate what was typed. A valid IP entry is
' written onto the control as four octets and passed to CheckF4TConnection, which routes to serial
' or Ethernet handling based on the RTU checkbox. The serial path builds its settings from the
' combo boxes and mirrors them onto SetupInfo, and every step logs through WriteToLog, whose own
' failures are swallowed.
Imports System.Net
Imports System.Net.Sockets
Imports System.Net.NetworkInformation
Imports System.IO
Imports System.ComponentModel
Imports Microsoft.Office.Interop.Excel
Imports Microsoft.VisualBasic.FileIO

Partial Public Class MCT4Setup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Picks the Modbus control for the next grid row, prompts for an IP address and stores its
    ''' four dotted parts on that control and in IPLabel. Unlike IPaddressBtn_Click it does not
    ''' choose a SetupInfo, update TempIPAddress or run a connection check.
    ''' </summary>
    Private Sub Button1_Click_6(sender As Object, e As EventArgs)

        Dim z As Short
        z = MainStartup.DataGridView1.RowCount + 1
        'MCT4 ComPort
        Select Case CShort(MainStartup.DataGridView1.RowCount + 1)
            Case 1
                ComPort = MainStartup.AxMbaxp1
            Case 2
                ComPort = MainStartup.AxMbaxp2
            Case 3
                ComPort = MainStartup.AxMbaxp3
            Case 4
                ComPort = MainStartup.AxMbaxp4
            Case 5
                ComPort = MainStartup.AxMbaxp5
            Case 6
                ComPort = MainStartup.AxMbaxp6
            Case 7
                ComPort = MainStartup.AxMbaxp7
            Case 8
                ComPort = MainStartup.AxMbaxp8
            Case 9
                ComPort = MainStartup.AxMbaxp9
            Case 10
                ComPort = MainStartup.AxMbaxp10
            Case 11
                ComPort = MainStartup.AxMbaxp11
            Case 12
                ComPort = MainStartup.AxMbaxp12
            Case 13
                ComPort = MainStartup.AxMbaxp13
            Case 14
                ComPort = MainStartup.AxMbaxp14
            Case 15
                ComPort = MainStartup.AxMbaxp15
            Case 16
                ComPort = MainStartup.AxMbaxp16
            Case 17
                ComPort = MainStartup.AxMbaxp17
            Case 18
                ComPort = MainStartup.AxMbaxp18
            Case 19
                ComPort = MainStartup.AxMbaxp19
            Case 20
                ComPort = MainStartup.AxMbaxp20
            Case 21
                ComPort = MainStartup.AxMbaxp21
            Case 22
                ComPort = MainStartup.AxMbaxp22
            Case 23
                ComPort = MainStartup.AxMbaxp23
            Case 24
                ComPort = MainStartup.AxMbaxp24
            Case 25
                ComPort = MainStartup.AxMbaxp25
            Case 26
                ComPort = MainStartup.AxMbaxp26
            Case 27
                ComPort = MainStartup.AxMbaxp27
            Case 28
                ComPort = MainStartup.AxMbaxp28
            Case 29
                ComPort = MainStartup.AxMbaxp29
            Case 30
                ComPort = MainStartup.AxMbaxp30
            Case 31
                ComPort = MainStartup.AxMbaxp31
            Case 32
                ComPort = MainStartup.AxMbaxp32
            Case 33
                ComPort = MainStartup.AxMbaxp33
            Case 34
                ComPort = MainStartup.AxMbaxp34
            Case 35
                ComPort = MainStartup.AxMbaxp35
            Case 36
                ComPort = MainStartup.AxMbaxp36
            Case 37
                ComPort = MainStartup.AxMbaxp37
            Case 38
                ComPort = MainStartup.AxMbaxp38
            Case 39
                ComPort = MainStartup.AxMbaxp39
            Case 40
                ComPort = MainStartup.AxMbaxp40
            Case 41
                ComPort = MainStartup.AxMbaxp41
            Case 42
                ComPort = MainStartup.AxMbaxp42
            Case 43
                ComPort = MainStartup.AxMbaxp43
            Case 44
                ComPort = MainStartup.AxMbaxp44
            Case 45
                ComPort = MainStartup.AxMbaxp45
            Case 46
                ComPort = MainStartup.AxMbaxp46
            Case 47
                ComPort = MainStartup.AxMbaxp47
            Case 48
                ComPort = MainStartup.AxMbaxp48
            Case 49
                ComPort = MainStartup.AxMbaxp49
            Case 50
                ComPort = MainStartup.AxMbaxp50
        End Select

        ' Display1 is cleared before the dialog opens, so empty text afterwards means nothing was
        ' entered and the handler does nothing.
        Keyboard1.Display1.Text = ""
        Keyboard1.ShowDialog()

        If Keyboard1.Display1.Text <> "" Then
            'Parse Display1.Text and validate IP address
            Dim validatedIP As IPAddress = Nothing
            ' IPAddress.TryParse also accepts shorthand and IPv6 text. For example "10.1" parses
            ' but splits into only two parts, so the part count check below is what enforces the
            ' dotted-quad form.
            If Not IPAddress.TryParse(Keyboard1.Display1.Text, validatedIP) Then
                MsgBox("Invalid Address, Enter IP format as XXX.XXX.XXX.XXX")
                Exit Sub
            End If

            'If the address is valid, assign it to the IP address parts
            Dim IPParts() As String = Keyboard1.Display1.Text.Split("."c)
            Try
                If IPParts.Length <> 4 Then Throw New FormatException()

                ComPort.IPAddr1 = IPParts(0)

                ComPort.IPAddr2 = IPParts(1)

                ComPort.IPAddr3 = IPParts(2)

                ComPort.IPAddr4 = IPParts(3)

                IPLabel.Text = Keyboard1.Display1.Text
            Catch
                MessageBox.Show("IPAddress was entered in the wrong format XXX.XXX.XXX.XXX")
            End Try

        End If
    End Sub
    ''' <summary>
    ''' Disposes each BackgroundWorker in the workers collection when the form closes.
    ''' </summary>
    Private Sub Setup_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        'Cleanup
        For Each worker As BackgroundWorker In workers
            worker.Dispose()
        Next
    End Sub
    ''' <summary>
    ''' Validated runs after focus has already left the box and cannot cancel. Both checks here only
    ''' warn, and the typed name stays as it is. An empty name gets the first warning and still goes
    ''' on to the duplicate scan.
    ''' </summary>
    Private Sub NameTxtBx_Validated(sender As Object, e As EventArgs) Handles NameTxtBx.Validated
        If NameTxtBx.Text = "" Then
            MessageBox.Show("MCT4 Name Field is Empty!  Please Enter a Unique Name for this MCT4")
        End If
        ' This holds the last row index, so for an empty grid the loop runs from 0 to -1 and never
        ' executes.
        Dim RowCount As Short = MainStartup.DataGridView1.Rows.Count - 1

        For I As Integer = 0 To RowCount

            ' The name is compared against the F4tName cell of every row, and the first match
            ' warns once and leaves.
            If NameTxtBx.Text = MainStartup.DataGridView1.Rows(I).Cells("F4tName").Value Then
                MessageBox.Show("MCT4 Name Already Exists!  Please Enter a Unique Name for this MCT4")
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' Chooses the Modbus control and SetupInfo pair for the row being added and prompts for its IP
    ''' address. A valid dotted-quad entry is stored, the PC's address list is refreshed and the
    ''' connection is tested through CheckF4TConnection.
    ''' </summary>
    Private Sub IPaddressBtn_Click(sender As Object, e As EventArgs) Handles IPaddressBtn.Click
        Try
            Dim RowCount As Short = MainStartup.DataGridView1.RowCount
            Dim z As Short
            ' A first row with an empty name is treated as a placeholder that the new controller
            ' takes over. With one unnamed row z is 1; with one named row z is 2. On a grid with
            ' no rows, Rows(0) throws, and the outer Catch reports it as a communication error.
            If MainStartup.DataGridView1.Rows(0).Cells("F4tName").Value = "" Then
                z = MainStartup.DataGridView1.RowCount
            Else
                z = MainStartup.DataGridView1.RowCount + 1
            End If

            'MCT4 ComPort
            Select Case z
                Case 1
                    ComPort = MainStartup.AxMbaxp1
                    SetupInfoTemp = MainStartup.SetupInfo1
                Case 2
                    ComPort = MainStartup.AxMbaxp2
                    SetupInfoTemp = MainStartup.SetupInfo2
                Case 3
                    ComPort = MainStartup.AxMbaxp3
                    SetupInfoTemp = MainStartup.SetupInfo3
                Case 4
                    ComPort = MainStartup.AxMbaxp4
                    SetupInfoTemp = MainStartup.SetupInfo4
                Case 5
                    ComPort = MainStartup.AxMbaxp5
                    SetupInfoTemp = MainStartup.SetupInfo5
                Case 6
                    ComPort = MainStartup.AxMbaxp6
                    SetupInfoTemp = MainStartup.SetupInfo6
                Case 7
                    ComPort = MainStartup.AxMbaxp7
                    SetupInfoTemp = MainStartup.SetupInfo7
                Case 8
                    ComPort = MainStartup.AxMbaxp8
                    SetupInfoTemp = MainStartup.SetupInfo8
                Case 9
                    ComPort = MainStartup.AxMbaxp9
                    SetupInfoTemp = MainStartup.SetupInfo9
                Case 10
                    ComPort = MainStartup.AxMbaxp10
                    SetupInfoTemp = MainStartup.SetupInfo10
                Case 11
                    ComPort = MainStartup.AxMbaxp11
                    SetupInfoTemp = MainStartup.SetupInfo11
                Case 12
                    ComPort = MainStartup.AxMbaxp12
                    SetupInfoTemp = MainStartup.SetupInfo12
                Case 13
                    ComPort = MainStartup.AxMbaxp13
                    SetupInfoTemp = MainStartup.SetupInfo13
                Case 14
                    ComPort = MainStartup.AxMbaxp14
                    SetupInfoTemp = MainStartup.SetupInfo14
                Case 15
                    ComPort = MainStartup.AxMbaxp15
                    SetupInfoTemp = MainStartup.SetupInfo15
                Case 16
                    ComPort = MainStartup.AxMbaxp16
                    SetupInfoTemp = MainStartup.SetupInfo16
                Case 17
                    ComPort = MainStartup.AxMbaxp17
                    SetupInfoTemp = MainStartup.SetupInfo17
                Case 18
                    ComPort = MainStartup.AxMbaxp18
                    SetupInfoTemp = MainStartup.SetupInfo18
                Case 19
                    ComPort = MainStartup.AxMbaxp19
                    SetupInfoTemp = MainStartup.SetupInfo19
                Case 20
                    ComPort = MainStartup.AxMbaxp20
                    SetupInfoTemp = MainStartup.SetupInfo20
                Case 21
                    ComPort = MainStartup.AxMbaxp21
                    SetupInfoTemp = MainStartup.SetupInfo21
                Case 22
                    ComPort = MainStartup.AxMbaxp22
                    SetupInfoTemp = MainStartup.SetupInfo22
                Case 23
                    ComPort = MainStartup.AxMbaxp23
                    SetupInfoTemp = MainStartup.SetupInfo23
                Case 24
                    ComPort = MainStartup.AxMbaxp24
                    SetupInfoTemp = MainStartup.SetupInfo24
                Case 25
                    ComPort = MainStartup.AxMbaxp25
                    SetupInfoTemp = MainStartup.SetupInfo25
                Case 26
                    ComPort = MainStartup.AxMbaxp26
                    SetupInfoTemp = MainStartup.SetupInfo26
                Case 27
                    ComPort = MainStartup.AxMbaxp27
                    SetupInfoTemp = MainStartup.SetupInfo27
                Case 28
                    ComPort = MainStartup.AxMbaxp28
                    SetupInfoTemp = MainStartup.SetupInfo28
                Case 29
                    ComPort = MainStartup.AxMbaxp29
                    SetupInfoTemp = MainStartup.SetupInfo29
                Case 30
                    ComPort = MainStartup.AxMbaxp30
                    SetupInfoTemp = MainStartup.SetupInfo30
                Case 31
                    ComPort = MainStartup.AxMbaxp31
                    SetupInfoTemp = MainStartup.SetupInfo31
                Case 32
                    ComPort = MainStartup.AxMbaxp32
                    SetupInfoTemp = MainStartup.SetupInfo32
                Case 33
                    ComPort = MainStartup.AxMbaxp33
                    SetupInfoTemp = MainStartup.SetupInfo33
                Case 34
                    ComPort = MainStartup.AxMbaxp34
                    SetupInfoTemp = MainStartup.SetupInfo34
                Case 35
                    ComPort = MainStartup.AxMbaxp35
                    SetupInfoTemp = MainStartup.SetupInfo35
                Case 36
                    ComPort = MainStartup.AxMbaxp36
                    SetupInfoTemp = MainStartup.SetupInfo36
                Case 37
                    ComPort = MainStartup.AxMbaxp37
                    SetupInfoTemp = MainStartup.SetupInfo37
                Case 38
                    ComPort = MainStartup.AxMbaxp38
                    SetupInfoTemp = MainStartup.SetupInfo38
                Case 39
                    ComPort = MainStartup.AxMbaxp39
                    SetupInfoTemp = MainStartup.SetupInfo39
                Case 40
                    ComPort = MainStartup.AxMbaxp40
                    SetupInfoTemp = MainStartup.SetupInfo40
                Case 41
                    ComPort = MainStartup.AxMbaxp41
                    SetupInfoTemp = MainStartup.SetupInfo41
                Case 42
                    ComPort = MainStartup.AxMbaxp42
                    SetupInfoTemp = MainStartup.SetupInfo42
                Case 43
                    ComPort = MainStartup.AxMbaxp43
                    SetupInfoTemp = MainStartup.SetupInfo43
                Case 44
                    ComPort = MainStartup.AxMbaxp44
                    SetupInfoTemp = MainStartup.SetupInfo44
                Case 45
                    ComPort = MainStartup.AxMbaxp45
                    SetupInfoTemp = MainStartup.SetupInfo45
                Case 46
                    ComPort = MainStartup.AxMbaxp46
                    SetupInfoTemp = MainStartup.SetupInfo46
                Case 47
                    ComPort = MainStartup.AxMbaxp47
                    SetupInfoTemp = MainStartup.SetupInfo47
                Case 48
                    ComPort = MainStartup.AxMbaxp48
                    SetupInfoTemp = MainStartup.SetupInfo48
                Case 49
                    ComPort = MainStartup.AxMbaxp49
                    SetupInfoTemp = MainStartup.SetupInfo49
                Case 50
                    ComPort = MainStartup.AxMbaxp50
                    SetupInfoTemp = MainStartup.SetupInfo50
            End Select

            Keyboard1.Display1.Text = ""
            Keyboard1.ShowDialog()

            If Keyboard1.Display1.Text <> "" Then
                'Parse Display1.Text and validate IP address
                Dim validatedIP As IPAddress = Nothing
                ' An invalid address shows a message but does not exit, so control still reaches
                ' the address list refresh after this block.
                If Not IPAddress.TryParse(Keyboard1.Display1.Text, validatedIP) Then
                    MsgBox("Invalid Address, Enter IP format as XXX.XXX.XXX.XXX")
                Else
                    'If the address is valid, assign it to the IP address parts
                    Dim IPParts() As String = Keyboard1.Display1.Text.Split("."c)
                    ' An address without exactly four dotted parts is rejected before any octet is
                    ' written, so the label, TempIPAddress and the connection check are not reached.
                    Try
                        If IPParts.Length <> 4 Then Throw New FormatException()

                        ComPort.IPAddr1 = IPParts(0)

                        ComPort.IPAddr2 = IPParts(1)

                        ComPort.IPAddr3 = IPParts(2)

                        ComPort.IPAddr4 = IPParts(3)

                        IPLabel.Text = Keyboard1.Display1.Text

                        ' The accepted address is also published on MainStartup so other code
                        ' there can read it.
                        MainStartup.TempIPAddress = Keyboard1.Display1.Text
                        If Not ScanErrorFlag Then

                            PopulateIPAddresses()
                        End If
                        ' The label is headed with this PC's name over the list of local IP
                        ' addresses that PopulateIPAddresses fills.
                        Dim computerName As String = My.Computer.Name
                        IPNoteLblF.Text = computerName & vbCrLf & "List of IP Addresses" & vbCrLf & "on this PC:"
                        ' Every exception raised inside this Try lands in the bare Catch below,
                        ' which always shows the format message whatever the cause.
                        ' CheckF4TConnection catches its own errors, so its failures are not
                        ' reported that way.
                        CheckF4TConnection(ComPort, Keyboard1.Display1.Text, SetupInfoTemp)

                    Catch
                        MessageBox.Show("IPAddress was entered in the wrong format XXX.XXX.XXX.XXX")
                    End Try
                End If

            End If

            ' This refresh runs whether or not an address was entered, including when the dialog
            ' was closed empty.
            If Not ScanErrorFlag Then

                PopulateIPAddresses()
            End If


        Catch ex As Exception
            ' Reports anything that escapes the inner handling, such as the Rows(0) lookup on an
            ' empty grid, then leaves the handler.
            MessageBox.Show("Communication Error: " & ex.Message)
            Return
        End Try
    End Sub

    ''' <summary>
    ''' Prompts for the controller's Modbus slave address and accepts only 1 to 247. It rejects a
    ''' value already used in the grid's NetworkAddress column and otherwise copies the typed text
    ''' into NetworkAddr.
    ''' </summary>
    Private Sub NetworkAddrBtn_Click(sender As Object, e As EventArgs) Handles NetworkAddrBtn.Click
        Dim z As Short
        z = MainStartup.DataGridView1.RowCount + 1
        'MCT4 Modbus Address
        z = MainStartup.DataGridView1.RowCount + 1

        Keyboard1.Display1.Text = ""
        Keyboard1.ShowDialog()

        If Keyboard1.Display1.Text <> "" Then
            'Validate network address (must be 1-247 for Modbus)
            Dim NetworkAddress As Integer
            ' The TryParse result is ignored. Text that is not an integer, such as "abc" or
            ' "12.5", leaves NetworkAddress at 0, which fails the range test and shows the range
            ' message.
            Integer.TryParse(Keyboard1.Display1.Text, NetworkAddress)
            If NetworkAddress < 248 And NetworkAddress > 0 Then

                'Check for duplicate network address
                Dim Flag = False
                ' The scan stops at the first duplicate, so at most one warning appears per entry.
                For x As Integer = 0 To MainStartup.DataGridView1.Rows.Count - 1
                    ' The grid shows addresses as "Slave #: n", so the prefix is stripped before
                    ' comparing as a number, so "05" matches a stored "5".
                    Dim existingAddr As Integer
                    If Integer.TryParse(MainStartup.DataGridView1.Item("NetworkAddress", x).Value.ToString().Replace("Slave #: ", ""), existingAddr) AndAlso
                        existingAddr = NetworkAddress Then
                        MessageBox.Show(
                            "Duplicate Modbus network address found!  Please enter a new and unique address for the network.")
                        Flag = True
                        Exit For
                    End If
                Next

                ' NetworkAddr receives the text exactly as typed, for example "05", and
                ' ConfigureModbusRTUSettings converts it to a number later with Convert.ToInt16.
                If Not Flag Then
                    'If the address is unique and valid, assign it to the network address form
                    NetworkAddr.Text = Keyboard1.Display1.Text
                End If
            Else
                MessageBox.Show("Network Address must be between 1 and 247")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Switches the communications panel between serial and Ethernet. Checking the box shows the
    ''' COM port, baud rate and slave address controls and hides every IP-related control. Clearing
    ''' it shows the IP controls again, and whether the local address list is shown depends on
    ''' ScanErrorFlag.
    ''' </summary>
    Private Sub ModbusRTUCkBx_CheckedChanged(sender As Object, e As EventArgs) Handles ModbusRTUCkBx.CheckedChanged
        If ModbusRTUCkBx.Checked Then
            SerialBtn.Visible = True
            SerialTitleLbl.Visible = True
            PCComLbl.Visible = True
            PortCmboBx.Visible = True
            BaudRateLbl.Visible = True
            ' Baud rate is reset to 9600 each time serial mode is turned on, replacing any earlier
            ' choice in the box.
            BaudRateCmboBx.SelectedItem = "9600"
            BaudRateCmboBx.Visible = True
            NetworkAddrBtn.Visible = True
            PCComLbl.Visible = True
            NetworkAddr.Visible = True
            IPNoteLblF.Visible = False
            IpInfoLbl.Visible = False
            IPLabel0.Visible = False
            IPLabelGrpBx.Visible = False
            IPLabel.Visible = False
            InfoLbl.Visible = False
            IPaddressBtn.Visible = False
            F4TInfoLbl.Visible = False
            OrLbl.Visible = False
            ThumbsUpPxBx.Visible = False
            ConnectLbl.Visible = False
            CommsTitle.Text = "Configure Serial Communications"
            IPAddrLbl.Visible = False
        Else
            SerialBtn.Visible = False
            IPAddrLbl.Visible = True
            SerialTitleLbl.Visible = False
            PCComLbl.Visible = False
            PortCmboBx.Visible = False
            BaudRateLbl.Visible = False
            BaudRateCmboBx.Visible = False
            NetworkAddrBtn.Visible = False
            PCComLbl.Visible = False
            NetworkAddr.Visible = False
            IPaddressBtn.Visible = True
            IPLabel0.Visible = True
            IPLabel.Visible = True
            F4TInfoLbl.Visible = True
            ' After a scan error the local address list and its labels stay hidden, while the IP
            ' entry button and labels set just above remain visible.
            If Not ScanErrorFlag Then

                IPNoteLblF.Visible = True
                IpInfoLbl.Visible = True
                IPLabel0.Visible = True
                IPLabelGrpBx.Visible = True
                IPLabel.Visible = True
                InfoLbl.Visible = True
                IPaddressBtn.Visible = True
                OrLbl.Visible = True
            Else
                IPNoteLblF.Visible = False
                IPLabelGrpBx.Visible = False
                IpInfoLbl.Visible = False
                OrLbl.Visible = False
            End If
            CommsTitle.Text = "Configure Ethernet Communications"
        End If
    End Sub
    ''' <summary>
    ''' Appends one timestamped line to Communication.log, creating the folder first if it does not
    ''' exist. Any exception, such as missing write access, is swallowed so that logging never
    ''' interrupts the connection code that calls it.
    ''' </summary>
    Private Sub WriteToLog(message As String)
        Try
            Dim logPath As String = "C:\ProgramData\ProcessView\Debug Files"
            If Not Directory.Exists(logPath) Then
                Directory.CreateDirectory(logPath)
            End If

            Dim logFile As String = Path.Combine(logPath, "Communication.log")
            ' The timestamp is year-month-day with 24-hour time to milliseconds, and each entry
            ' ends with the platform newline so it forms its own line.
            Dim logMessage As String = $"{DateTime.Now:yyyy-MM-dd HH:mm:ss.fff} - {message}{Environment.NewLine}"

            ' AppendAllText creates the file on first use and opens and closes it on every call.
            File.AppendAllText(logFile, logMessage)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Routes the connection test by the RTU checkbox; the typed IP address is passed on only on
    ''' the Ethernet path. Failures that escape either path go to HandleConnectionError with -1.
    ''' </summary>
    Private Sub CheckF4TConnection(ComPort As AxMBAXPLib.AxMbaxp, IPAddress1 As String, SetupInfoTemp As SetupInfo)
        Try
            WriteToLog("Starting F4T connection check...")

            If ModbusRTUCkBx.Checked Then
                HandleModbusRTUConnection(ComPort, SetupInfoTemp)
            Else
                HandleEthernetConnection(ComPort, IPAddress1, SetupInfoTemp)
            End If

        Catch ex As Exception
            HandleConnectionError(ex, "Main connection check failed", -1)
        End Try
    End Sub

    ''' <summary>
    ''' Sends a single ICMP echo and returns True only when the reply status is Success, logging the
    ''' status and round-trip time. Ping.Send blocks the calling thread until a reply arrives or
    ''' Ping's default timeout expires. Exceptions, such as an unresolvable host, are logged and
    ''' return False.
    ''' </summary>
    Private Function PingDevice(ipAddress As String) As Boolean
        WriteToLog("=== Starting Ping Test ===")
        WriteToLog($"Attempting to ping IP: {ipAddress}")

        Try
            ' Using disposes the Ping object on both Return paths as well as on an exception.
            Using ping As New Ping()
            Dim reply As PingReply = ping.Send(ipAddress)
            WriteToLog($"Ping Status: {reply.Status}")
            WriteToLog($"Round Trip Time: {reply.RoundtripTime} ms")

            If reply.Status = IPStatus.Success Then
                WriteToLog("Ping successful")
                Return True
            Else
                WriteToLog($"Ping failed with status: {reply.Status}")
                Return False
            End If
            End Using

        Catch ex As Exception
            WriteToLog($"Ping error: {ex.Message}")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Requires a slave address, configures and opens the serial connection only if the control is
    ''' not already connected, and then hands off to HandleSuccessfulConnection. Any exception,
    ''' including those rethrown by ConfigureModbusRTUSettings, is passed to HandleConnectionError.
    ''' </summary>
    Private Sub HandleModbusRTUConnection(ComPort As AxMBAXPLib.AxMbaxp, SetupInfoTemp As SetupInfo)
        Try
            WriteToLog("Initiating Modbus RTU connection...")

            ' This check ensures Convert.ToInt16 in ConfigureModbusRTUSettings never receives
            ' empty text.
            If String.IsNullOrEmpty(NetworkAddr.Text) Then
                MessageBox.Show("Please enter a valid network Modbus Address for the network for this Controller")
                WriteToLog("Error: No network address provided")
                Exit Sub
            End If

            ' When the control is already connected, nothing is reapplied. A newly chosen port or
            ' baud rate only takes effect after the connection has been closed.
            If Not ComPort.IsConnected() Then
                Dim settings = ConfigureModbusRTUSettings(SetupInfoTemp)
                ApplyModbusRTUSettings(ComPort, settings)

                ' A failed open is only logged here, and HandleSuccessfulConnection is skipped.
                If Not OpenModbusConnection(ComPort) Then
                    WriteToLog("Failed to open Modbus RTU connection")
                    Exit Sub
                End If
            End If

            HandleSuccessfulConnection(ComPort, SetupInfoTemp, "Serial Port")

        Catch ex As Exception
            HandleConnectionError(ex, "Modbus RTU connection failed", -1)
        End Try
    End Sub

    ''' <summary>
    ''' Builds ConnectionSettings from the NetworkAddr text and the two combo boxes, and as a side
    ''' effect writes the COM port number and actual baud rate onto SetupInfoTemp. Any error is
    ''' logged and rethrown wrapped, with the original kept as InnerException for the caller's
    ''' handler.
    ''' </summary>
    Private Function ConfigureModbusRTUSettings(SetupInfoTemp As SetupInfo) As ConnectionSettings
        Dim settings As New ConnectionSettings()

        WriteToLog("Configuring Modbus RTU settings...")

        ' Configure network address
        Try
            settings.NetworkAddress = Convert.ToInt16(NetworkAddr.Text)
            WriteToLog($"Network Address set to: {settings.NetworkAddress}")

            ' Configure COM port
            Dim portNumber As Integer
            ' The port number is taken from the text after "COM", compared case-insensitively.
            ' "COM3" gives 3 and "com12" gives 12. A name like "USB0", or no selection at all,
            ' throws.
            If PortCmboBx.SelectedIndex >= 0 Then
                Dim portName = PortCmboBx.SelectedItem.ToString()
                If portName.StartsWith("COM", StringComparison.OrdinalIgnoreCase) AndAlso
                   Integer.TryParse(portName.Substring(3), portNumber) Then
                    settings.ComPortNumber = portNumber
                    SetupInfoTemp.ComPort = portNumber
                    WriteToLog($"COM Port set to: {portName} (number: {portNumber})")
                Else
                    Throw New Exception($"Invalid COM port format: {portName}")
                End If
            Else
                Throw New Exception("No COM port selected")
            End If

            ' Configure baud rate
            Select Case BaudRateCmboBx.SelectedIndex
                Case 0 ' 38400
                    settings.BaudRate = 8
                    SetupInfoTemp.BaudRate = 38400
                Case 1 ' 19200
                    settings.BaudRate = 7
                    SetupInfoTemp.BaudRate = 19200
                Case Else ' default to 9600
                    settings.BaudRate = 5
                    SetupInfoTemp.BaudRate = 9600
            End Select
            WriteToLog($"Configured baud rate: {SetupInfoTemp.BaudRate}")

            Return settings

        Catch ex As Exception
            WriteToLog($"Error configuring Modbus RTU settings: {ex.Message}")
            Throw New Exception("Failed to configure Modbus RTU settings", ex)
        End Try
    End Function

End Class
