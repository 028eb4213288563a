' Handles the communication section of the setup form for a new controller. It takes an Ethernet
' IP address or a Modbus serial network address from the on-screen keyboard and validates it. It
' also switches the form between its serial and Ethernet layouts and tests the connection. The IP
' handlers choose a MainStartup Modbus control by taking the grid's row count plus one, so with 3
' rows the control is AxMbaxp4. They write the address into that control and then call
' CheckF4TConnection, which branches on the RTU check box. The serial branch reads the form into a
' ConnectionSettings, applies it to the control and opens it, logging each step to a shared file.
' F4TScanTimer and ScanErrorFlag belong to the whole form and are stopped, restarted and checked
' around each keyboard dialog.
Imports System.Net.NetworkInformation
Imports System.Net
Imports System.ComponentModel
Imports System.IO

Partial Public Class Setup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds one string from an exception and every inner exception beneath it, recursing until
    ''' InnerException is Nothing. Each level's message sits below the previous one, separated by a
    ''' dashed line. For example, the wrapper thrown by ConfigureModbusRTUSettings around "No COM
    ''' port selected" reads "Failed to configure Modbus RTU settings", then the dashes, then "No
    ''' COM port selected".
    ''' </summary>
    Public Function ReadException(ex As Exception) As String
        Dim Expt As String
        Expt = ex.Message
        If Not ex.InnerException Is Nothing Then
            Expt = Expt + vbCrLf & "---------" & vbCrLf + ReadException(ex.InnerException)
        End If
        Return Expt
    End Function
    ''' <summary>
    ''' Does the same selection and IP validation as IPaddressBtn_Click, but only stores the address
    ''' and updates IPLabel. It does not touch the scan timer, the address list or the connection
    ''' check.
    ''' </summary>
    Private Sub Button1_Click_6(sender As Object, e As EventArgs)

        Dim x As Short
        x = MainStartup.DataGridView1.RowCount + 1

        ' The control number is always the grid's row count plus one, so an empty grid selects
        ' AxMbaxp1 and 4 rows select AxMbaxp5. With 50 or more rows no case matches, and ComPort
        ' keeps whatever it referred to before.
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

        ' The keyboard text is cleared before the dialog so that an empty result after closing
        ' means nothing was entered, and the rest is skipped.
        Keyboard1.Display1.Text = ""
        Keyboard1.ShowDialog()

        If Keyboard1.Display1.Text <> "" Then

            Dim validator As System.Net.IPAddress = Nothing

            ' TryParse also accepts forms that are not four dotted parts, such as "10"; those are
            ' rejected here as well.
            If System.Net.IPAddress.TryParse(Keyboard1.Display1.Text, validator) = False OrElse Keyboard1.Display1.Text.Split(".").Length <> 4 Then
                MsgBox("Invalid Address, Enter IP format as XXX.XXX.XXX.XXX")
            Else

                Dim IPLabelAddresses() As String = Keyboard1.Display1.Text.Split(".")

                Try
                    ' Each dotted part is assigned as text to its own octet property of the chosen
                    ' control. A conversion failure on any of them lands in the Catch below.
                    ComPort.IPAddr1 = IPLabelAddresses(0)
                    ComPort.IPAddr2 = IPLabelAddresses(1)
                    ComPort.IPAddr3 = IPLabelAddresses(2)
                    ComPort.IPAddr4 = IPLabelAddresses(3)

                    ' The label is only updated after all four octets were stored without error.
                    IPLabel.Text = Keyboard1.Display1.Text

                Catch ex As Exception
                    MessageBox.Show("IPAddress was entered in the wrong format XXX.XXX.XXX.XXX")

                End Try
            End If
        End If
    End Sub


    Private Sub Setup_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Stopping the timer first keeps its Tick from firing while the workers are being
        ' disposed.
        F4TScanTimer.Enabled = False
        For Each worker In workers
            worker.Dispose()
        Next
    End Sub

    Private Sub NameTxtBx_Validated(sender As Object, e As EventArgs) Handles NameTxtBx.Validated
        'This subroutine makes sure that there is not a duplicate name for each F4T
        If NameTxtBx.Text = "" Then
            ' This warning does not leave the sub, so the duplicate scan below still runs for an
            ' empty name.
            MessageBox.Show("F4T Name Field is Empty!  Please Enter a Unique Name for this F4T")
        End If
        Dim N As Short
        ' N is the last row index, so the loop covers every existing row, including row 0.
        N = MainStartup.DataGridView1.Rows.Count - 1

        Dim I As Integer
        For I = 0 To N
            ' The comparison is an exact, case-sensitive text match against each row's F4tName
            ' cell. The first match warns and stops the scan.
            If NameTxtBx.Text = MainStartup.DataGridView1.Rows(I).Cells("F4tName").Value Then
                MessageBox.Show("F4T Name Already Exists!  Please Enter a Unique Name for this F4T")
                Exit Sub
            End If
        Next

    End Sub
    ''' <summary>
    ''' Picks the next Modbus control, asks for an IP address, stores it in that control, adds it to
    ''' the address list and runs the connection check. The scan timer is paused while the dialog is
    ''' open and restarted on the failure paths.
    ''' </summary>
    Private Sub IPaddressBtn_Click(sender As Object, e As EventArgs) Handles IPaddressBtn.Click
        Try
            Dim x As Short
            x = MainStartup.DataGridView1.RowCount + 1

            ' With 3 grid rows this selects AxMbaxp4. With 50 or more rows no case matches, and
            ' ComPort keeps its previous reference.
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
            Keyboard1.Display1.Text = ""
            ' The scan timer is disabled before the modal keyboard opens, so no scan runs while
            ' the user is typing.
            F4TScanTimer.Enabled = False
            Keyboard1.ShowDialog()

            If Keyboard1.Display1.Text <> "" Then

                Dim validator As System.Net.IPAddress = Nothing

                ' TryParse alone also accepts short forms such as "10". Requiring four
                ' dot-separated parts limits input to the dotted quad form.
                If System.Net.IPAddress.TryParse(Keyboard1.Display1.Text, validator) = False OrElse Keyboard1.Display1.Text.Split(".").Length <> 4 Then
                    MsgBox("Invalid Address, Enter IP format as XXX.XXX.XXX.XXX")
                    ' On rejected input the scan resumes at once, because nothing was stored.
                    F4TScanTimer.Enabled = True
                Else

                    ' Find IP Address of F4T
                    Dim IPLabelAddresses() As String = Keyboard1.Display1.Text.Split(".")
                    Try

                        ComPort.IPAddr1 = IPLabelAddresses(0)
                        ComPort.IPAddr2 = IPLabelAddresses(1)
                        ComPort.IPAddr3 = IPLabelAddresses(2)
                        ComPort.IPAddr4 = IPLabelAddresses(3)

                        IPLabel.Text = Keyboard1.Display1.Text

                        ' The typed address is appended to the list and selected, so it becomes
                        ' the current entry even if it was not found by a scan.
                        IPAddressLstBx.Items.Add(Keyboard1.Display1.Text)
                        IPAddressLstBx.SelectedIndex = IPAddressLstBx.Items.Count - 1

                        ' PopulateIPAddresses only runs when the last scan did not fail. The same
                        ' condition is checked again after the whole If block, so on this path it
                        ' can run twice.
                        If ScanErrorFlag = False Then
                            PopulateIPAddresses()
                        End If

                        ' The note label shows this computer's name above the heading for the list
                        ' of local addresses.
                        Dim currentPCName As String = My.Computer.Name

                        IPNoteLblF.Text = currentPCName & vbCrLf & "List of IP Addresses" & vbCrLf & "on this PC:"

                        ' The connection check runs only after the octets are stored in ComPort.
                        ' The same text is also passed separately as the address argument.
                        CheckF4TConnection(ComPort, Keyboard1.Display1.Text, SetupInfoTemp)

                        ' The list is hidden again after the check, even though it was just filled
                        ' and selected above.
                        IPAddressLstBx.Visible = False

                    Catch ex As Exception
                        MessageBox.Show("IPAddress was entered in the wrong format XXX.XXX.XXX.XXX")
                        F4TScanTimer.Enabled = True
                    End Try
                End If
            End If

            ' When ScanErrorFlag is set, the timer is restarted here on every path, including an
            ' empty entry. When it is clear, the timer stays as it was left above.
            If ScanErrorFlag = False Then
                PopulateIPAddresses()
            Else
                F4TScanTimer.Enabled = True
            End If

        Catch ex As Exception
            ' Errors not handled by the inner Try, such as those from the selection or the dialog,
            ' end up here and show the exception's own message.
            MessageBox.Show("Communication Error: " & ex.Message)
        End Try

    End Sub
    Private Sub NetworkAddrBtn_Click(sender As Object, e As EventArgs) Handles NetworkAddrBtn.Click

        Dim x As Short
        x = MainStartup.DataGridView1.RowCount + 1

        Dim NextRowNumber As Short
        ' NextRowNumber is assigned but not used in the rest of this handler.
        NextRowNumber = MainStartup.DataGridView1.RowCount + 1
        Keyboard1.Display1.Text = ""
        Keyboard1.ShowDialog()

        If Keyboard1.Display1.Text <> "" Then
            Dim addr As Integer
            ' If the text is not a whole number, TryParse leaves addr at 0, which the range check
            ' below rejects.
            Integer.TryParse(Keyboard1.Display1.Text, addr)

            ' Accepts 1 through 247 only. For example, 0, 248 and non-numeric text all reach the
            ' "between 1 and 247" message.
            If addr < 248 And addr > 0 Then
                Dim addressExists As Boolean = False
                ' Every grid row is compared, and the first row with the same numeric address
                ' stops the scan.
                For i As Integer = 0 To MainStartup.DataGridView1.Rows.Count - 1
                    ' Grid cells hold text such as "Slave #: 5". Only the prefix is removed and
                    ' the result is compared as a number, so "05" matches "5".
                    Dim existingAddr As Integer
                    If Integer.TryParse(MainStartup.DataGridView1("NetworkAddress", i).Value.ToString().Replace("Slave #: ", ""), existingAddr) AndAlso existingAddr = addr Then
                        MessageBox.Show("Duplicate Modbus network address found!  Please enter a new and unique address for the network.")
                        addressExists = True
                        Exit For
                    End If

                Next

                If Not addressExists Then
                    ' The keyboard text is stored as typed, so "05" stays "05" here even though it
                    ' was compared as 5.
                    NetworkAddr.Text = Keyboard1.Display1.Text
                End If

            Else
                MessageBox.Show("Network Address must be between 1 and 247")
            End If
        End If

    End Sub


    Private Sub ModbusRTUCkBx_CheckedChanged(sender As Object, e As EventArgs) Handles ModbusRTUCkBx.CheckedChanged
        'Make sure the serial input is made visible, and the Modbus params is made visible as well.
        If ModbusRTUCkBx.Checked = True Then 'Serial selection
            ' The checked state shows the serial controls and hides the Ethernet ones. The label
            ' and list box lines appear twice, and the later assignment is the one that stands.
            SerialBtn.Visible = True
            SerialTitleLbl.Visible = True
            PCComLbl.Visible = True
            PortCmboBx.Visible = True
            BaudRateLbl.Visible = True
            ' Choosing serial mode resets the baud selection to the "9600" item every time the box
            ' is checked.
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
            IPAddressLstBx.Visible = False
            OrLbl.Visible = False
            ScanLbl1.Visible = False
            IPAddressLstBx.Visible = False
            ThumbsUpPxBx.Visible = False
            ConnectLbl.Visible = False
            CommsTitle.Text = "Configure Serial Communications"
            IPAddrLbl.Visible = False

        Else
            ' The unchecked state restores the Ethernet layout. The visibility set just below is
            ' then narrowed by ScanErrorFlag.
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
            ' The list box is shown here first. If ScanErrorFlag is set, the Else branch hides it
            ' again, so the order of these assignments matters.
            IPAddressLstBx.Visible = True
            IPaddressBtn.Visible = True
            IPLabel0.Visible = True
            IPLabel.Visible = True
            F4TInfoLbl.Visible = True
            If ScanErrorFlag = False Then
                IPNoteLblF.Visible = True
                IpInfoLbl.Visible = True
                IPLabel0.Visible = True
                IPLabelGrpBx.Visible = True
                IPLabel.Visible = True
                InfoLbl.Visible = True
                IPaddressBtn.Visible = True
                OrLbl.Visible = True
            Else
                ' After a failed scan, the local address note, the scan group and the address list
                ' stay hidden, and manual IP entry stays visible.
                IPNoteLblF.Visible = False
                IPLabelGrpBx.Visible = False
                IpInfoLbl.Visible = False
                OrLbl.Visible = False
                IPAddressLstBx.Visible = False

            End If

            CommsTitle.Text = "Configure Ethernet Communications"


        End If


    End Sub

    ''' <summary>
    ''' Appends one timestamped line to the communication log, creating the folder first if it is
    ''' missing. The timestamp includes milliseconds, so entries written within the same second
    ''' still sort in order.
    ''' </summary>
    Private Sub WriteToLog(message As String)
        Try
            ' Create debug directory if it doesn't exist
            Dim debugDir As String = "C:\ProgramData\ProcessView\Debug Files"
            ' The directory is checked on every call rather than once. The log therefore still
            ' works if the folder is deleted while the form is open.
            If Not Directory.Exists(debugDir) Then
                Directory.CreateDirectory(debugDir)
            End If

            ' Write to log file
            Dim logFile As String = Path.Combine(debugDir, "Communication.log")
            ' AppendAllText opens, writes and closes the file on each call, so no file handle is
            ' held between entries.
            File.AppendAllText(logFile, $"{DateTime.Now:yyyy-MM-dd HH:mm:ss.fff} - {message}{Environment.NewLine}")
        Catch ex As Exception
            ' Silently fail on logging errors
        End Try
    End Sub

    ''' <summary>
    ''' Entry point for testing a device after its address has been entered. The RTU check box
    ''' decides which path runs, and IPAddress1 is used only by the Ethernet path.
    ''' </summary>
    Private Sub CheckF4TConnection(ComPort As AxMBAXPLib.AxMbaxp, IPAddress1 As String, SetupInfoTemp As SetupInfo)
        Try
            WriteToLog("Starting F4T connection check...")

            ' The box is read at call time, so the current layout, not the one active when the
            ' address was typed, chooses the path.
            If ModbusRTUCkBx.Checked Then
                HandleModbusRTUConnection(ComPort, SetupInfoTemp)
            Else
                HandleEthernetConnection(ComPort, IPAddress1, SetupInfoTemp)
            End If

        Catch ex As Exception
            ' Any exception escaping either path is reported through the shared error handler with
            ' the code -1.
            HandleConnectionError(ex, "Main connection check failed", -1)
        End Try
    End Sub

    ''' <summary>
    ''' Sends one ICMP echo and returns True only when the reply status is Success. Any other
    ''' status, or an exception, returns False after logging.
    ''' </summary>
    Private Function PingDevice(ipAddress As String) As Boolean
        WriteToLog("=== Starting Ping Test ===")
        WriteToLog($"Attempting to ping IP: {ipAddress}")
        Try
            ' Send is synchronous, so the calling thread waits for the reply or the timeout. The
            ' Using block disposes the Ping object on every return path.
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
            ' Exceptions such as an unresolvable host name are turned into False, so callers only
            ' need to check the result.
            WriteToLog($"Ping error: {ex.Message}")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Opens the serial Modbus link when needed, then hands a connected control to the shared
    ''' success handler.
    ''' </summary>
    Private Sub HandleModbusRTUConnection(ComPort As AxMBAXPLib.AxMbaxp, SetupInfoTemp As SetupInfo)
        Try
            WriteToLog("Initiating Modbus RTU connection...")

            ' A missing network address stops here before any port is configured. This also keeps
            ' Convert.ToInt16 in ConfigureModbusRTUSettings from receiving empty text.
            If String.IsNullOrEmpty(NetworkAddr.Text) = True Then
                MessageBox.Show("Please enter a valid network Modbus Address for the network for this Controller")
                WriteToLog("Error: No network address provided")
                Exit Sub
            End If

            ' Settings are read and applied only when the control is not yet connected. An open
            ' control goes straight to the success step and keeps its current settings.
            If Not ComPort.IsConnected Then
                ' Configure and open connection
                Dim settings As ConnectionSettings = ConfigureModbusRTUSettings(SetupInfoTemp)
                ApplyModbusRTUSettings(ComPort, settings)

                ' When opening fails, the sub ends without calling the success handler. Reporting
                ' the failure is left to OpenModbusConnection and the log.
                If Not OpenModbusConnection(ComPort) Then
                    WriteToLog("Failed to open Modbus RTU connection")
                    Exit Sub
                End If
            End If

            ' The label "Serial Port" is passed so the shared success handler can describe the
            ' link type.
            HandleSuccessfulConnection(ComPort, SetupInfoTemp, "Serial Port")

        Catch ex As Exception
            ' Exceptions from configuring or applying settings, including the wrapper from
            ' ConfigureModbusRTUSettings, are reported here with code -1.
            HandleConnectionError(ex, "Modbus RTU connection failed", -1)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the network address, COM port and baud rate from the form into a new
    ''' ConnectionSettings. It also writes the port number and baud rate into SetupInfoTemp. Any
    ''' failure is logged and rethrown wrapped, with the original kept as the inner exception.
    ''' </summary>
    Private Function ConfigureModbusRTUSettings(SetupInfoTemp As SetupInfo) As ConnectionSettings
        Dim settings As New ConnectionSettings
        WriteToLog("Configuring Modbus RTU settings...")

        Try
            ' Capture network address
            settings.NetworkAddress = Convert.ToInt16(NetworkAddr.Text)
            ' Non-numeric text, or a value outside the Short range, makes the conversion above
            ' throw. That error is wrapped by the Catch below.
            WriteToLog($"Network Address set to: {settings.NetworkAddress}")

            ' Capture port selection
            If PortCmboBx.SelectedIndex >= 0 Then
                ' Get the selected COM port number
                Dim selectedPort As String = PortCmboBx.SelectedItem.ToString()
                ' The item text must begin with "COM" in any letter case.
                If selectedPort.StartsWith("COM", StringComparison.OrdinalIgnoreCase) Then
                    Dim portNum As Integer
                    ' The digits after the first three characters become the port number. "COM3"
                    ' gives 3, while "COMX" fails to parse and throws.
                    If Integer.TryParse(selectedPort.Substring(3), portNum) Then
                        settings.ComPortNumber = portNum
                        ' SetupInfoTemp gets the port number only after it parses, so a bad
                        ' selection leaves its previous ComPort unchanged.
                        SetupInfoTemp.ComPort = portNum
                        WriteToLog($"COM Port set to: {selectedPort} (number: {portNum})")
                    Else
                        Throw New Exception($"Invalid COM port format: {selectedPort}")
                    End If
                Else
                    Throw New Exception($"Invalid COM port format: {selectedPort}")
                End If
            Else
                ' No selection, where SelectedIndex is -1, is treated as an error rather than
                ' falling back to a default port.
                Throw New Exception("No COM port selected")
            End If

            ' Capture baudrate
            Select Case BaudRateCmboBx.SelectedIndex
                ' The baud rate is chosen by item position, not item text. settings receives the
                ' code passed to the control, and SetupInfoTemp receives the rate in bits per
                ' second.
                Case 0
                    settings.BaudRate = 8
                    SetupInfoTemp.BaudRate = 38400
                Case 1
                    settings.BaudRate = 7
                    SetupInfoTemp.BaudRate = 19200
                ' Any other index, including -1 for no selection, falls back to code 5 with 9600.
                Case Else
                    settings.BaudRate = 5
                    SetupInfoTemp.BaudRate = 9600
            End Select
            WriteToLog($"Configured baud rate: {SetupInfoTemp.BaudRate}")
            ' The settings are returned only after every field above succeeded. Any earlier Throw
            ' skips this line.
            Return settings
        Catch ex As Exception
            WriteToLog($"Error configuring Modbus RTU settings: {ex.Message}")
            ' Wrapping keeps the specific cause as InnerException, which ReadException can unfold
            ' into one message.
            Throw New Exception("Failed to configure Modbus RTU settings", ex)
        End Try
    End Function

    ''' <summary>
    ''' Copies a ConnectionSettings onto the Modbus control by casting each numeric field to the
    ''' control's matching enumeration. Only network address, port and baud are filled by
    ''' ConfigureModbusRTUSettings; protocol mode, parity, stop bits and data bits keep the values
    ''' ConnectionSettings starts with.
    ''' </summary>
    Private Sub ApplyModbusRTUSettings(ComPort As AxMBAXPLib.AxMbaxp, settings As ConnectionSettings)
        WriteToLog("Applying Modbus RTU settings to COM port...")

        ' BaudRate holds the code chosen earlier, for example 5 for 9600, not the rate itself.
        ComPort.BaudRate = CType(settings.BaudRate, MBAXPLib.enumBaud)
        ComPort.ProtocolMode = CType(settings.ProtocolMode, MBAXPLib.enumMode)
        ComPort.Parity = CType(settings.Parity, MBAXPLib.enumParity)
        ComPort.StopBits = CType(settings.StopBits, MBAXPLib.enumStopBits)
        ComPort.DataBits = CType(settings.DataBits, MBAXPLib.enumBits)
        ' The COM port number is cast directly to the connection enumeration, so COM3 passes the
        ' value 3.
        ComPort.Connection = CType(settings.ComPortNumber, MBAXPLib.enumConnection)
        ' The poll delay comes from MainStartup and is narrowed to Short, so all controls use the
        ' same application-wide value.
        ComPort.DelayBetweenPoll = CType(MainStartup.PollDelay, Short)

        ' The key is applied after the port properties are set, on every call.
        ComPort.LicenseKey("XXXX-XXXX-XXXX-XXXX-XXXX-XXXX")
    End Sub

End Class
