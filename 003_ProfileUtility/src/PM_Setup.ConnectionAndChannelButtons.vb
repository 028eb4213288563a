' Checks whether a controller at a chosen IP address answers over Modbus TCP, takes a unique
' Modbus network address, and flips the YES/NO and Used/Not Used buttons on the PM_Setup form. The
' address button and the IP list handler both pick one of MainStartup.AxMbaxp1 to AxMbaxp50 from
' the grid's row count plus one and store it in the shared ComPort field, so the channel matches
' the row about to be added. The IP list handler then passes that control and the selected address
' to CheckF4TConnection. CheckF4TConnection opens the link, reads one register and, on an accepted
' value, moves the user to the second setup tab. The button handlers change only their own text
' and colors, and for the sensor buttons the visibility of a loop combo box.
Partial Public Class PM_Setup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reports its result only on screen: a status label and picture on success, message boxes on
    ''' failure, and no return value. The address must have at least four dot-separated parts,
    ''' because parts 0 to 3 are read without a check and fewer would throw.
    ''' </summary>
    Private Sub CheckF4TConnection(ComPort As AxMBAXPLib.AxMbaxp, IPAddress1 As String)
        Dim TimeoutCnt As Integer
        Dim BoolValue As Boolean
        Dim ErrorValue As Integer
        Dim UPD As Integer
        Dim split() As String

        'Pass the IP Address of the F4T to ComPort
        split = IPAddress1.Split(".")
        ComPort.IPAddr1 = split(0)
        ComPort.IPAddr2 = split(1)
        ComPort.IPAddr3 = split(2)
        ComPort.IPAddr4 = split(3)

        'Initialize Ethernet Communications
        ComPort.ConnectTimeout = 5000
        ComPort.Connection = MBAXPLib.enumConnection.TCP_IP
        ComPort.LicenseKey("XXXX-XXXX-XXXX-XXXX-XXXX-XXXX")
        ' The first part is compared with 0 as a number, so any address whose first part is not
        ' zero, such as "192", closes the existing link first, and the check just after then
        ' reopens it with the new address.
        If split(0) <> 0 Then
            ComPort.CloseConnection()
        End If
        ' Opening only when disconnected keeps a live link from being opened twice, which matters
        ' when the first part is 0 and the close above is skipped.
        If Not (ComPort.IsConnected = True) Then
            ComPort.OpenConnection()
        End If

        'Check if the IP Address from previous can be talked to
        If ComPort.IsConnected = True Then

            '--------------------- Read Polled Limit Status Word from the PM Module----------------------------------------
            BoolValue = True: TimeoutCnt = 0

            'Offset the register address when connecting through an RUI
            If RuiCkBx.Checked Then
                ' The list index picks a register offset: index 1 adds 8500 and index 2 adds
                ' 17000, so index 2 reads 1838 + 17000 = 18838. With nothing selected (index -1),
                ' no case matches and UPD keeps its initial 0.
                Select Case OffsetLstBx.SelectedIndex
                    Case 0
                        UPD = 0
                    Case 1
                        UPD = 8500
                    Case 2
                        UPD = 17000
                End Select
            Else
                UPD = 0
            End If

            ' Request 0 is set up for one holding register at 1838 plus the offset and triggered
            ' once, and IsBusy(0) and Register(0, 0) below refer to that same request 0.
            ComPort.ReadHoldingRegisters(0, 1, (1838 + UPD), 1, MainStartup.UpdateRate0)
            ComPort.UpdateOnce(0)

            ' Busy-waits with no sleep, so the wait is bounded by MainStartup.TimeoutCount passes
            ' rather than by time. If the count reaches the limit while still busy, BoolValue
            ' turns False and the whole result block below is skipped.
            Do While ComPort.IsBusy(0) And (TimeoutCnt < MainStartup.TimeoutCount)
                TimeoutCnt = TimeoutCnt + 1
                If TimeoutCnt = MainStartup.TimeoutCount Then
                    BoolValue = False
                End If
            Loop

            If BoolValue Then 'No read timeout on holding register
                ' This register value alone decides which of the outcomes below is shown.
                ErrorValue = ComPort.Register(0, 0)
                ' A nonzero last error shows a timeout message. The status test below is then
                ' skipped.
                If ComPort.GetLastError Then
                    ComPort.GetLastError()
                    MessageBox.Show("Read Timeout")
                    BoolValue = False
                    Exit Sub
                End If

                ' Only the values 30 and 15 count as a connection, and the pass count must also be
                ' under 50000.
                If (TimeoutCnt < 50000) And ((ErrorValue = 30 Or ErrorValue = 15)) Then
                    ThumbsUpPxBx.Visible = True
                    ConnectLbl.Visible = True
                    ConnectLbl.ForeColor = Color.Green
                    ConnectLbl.Font = New Font("Arial", 16, FontStyle.Bold)
                    ConnectLbl.Text = "PM" & vbNewLine & "Connected!"
                    IPLabel.Text = IPAddress1 'display ip address as text
                    ' On success the IP list is refilled and shown, and the user is moved to tab
                    ' index 1 for sensor setup.
                    PopulateIPAddresses()
                    IPAddressLstBx.Visible = True
                    MessageBox.Show("PM or RUI Connection Sucessful!, you will know be taken to the Sensor Setup Screen.  Please make sure that all sensors being used in your application are enabled and are mapped to the appropriate sensor function")
                    SetupTab.SelectedIndex = 1
                    ComPort.IsConnected()
                    Exit Sub
                Else
                    ' Both connection indicators are hidden before the message, so a failed retry
                    ' clears an earlier success display.
                    BoolValue = False
                    ThumbsUpPxBx.Visible = False
                    ConnectLbl.Visible = False
                    ' A value of 37 gets its own message asking for another IP address, and every
                    ' other value gets the subnet message.
                    If ErrorValue = 37 Then
                        MessageBox.Show("PM discovered for this IP Address, please select a different IP Address for the PM Controller")
                    Else
                        MessageBox.Show("PM Connection Unsuccessful! Make sure your PC and the PM Controller are on the same Network Subnet Address Please read the help file Section: Getting Started.")
                    End If
                    Exit Sub
                End If
            End If
        Else
            ' Reached when OpenConnection left the control disconnected, and no register is read
            ' in this case.
            ThumbsUpPxBx.Visible = False
            ConnectLbl.Visible = False
            MessageBox.Show("Connection Unsuccessful! Make sure your PC and the F4T are on the same Network Subnet Address Please read the help file Section: Getting Started")
        End If
    End Sub


    Private Function IPEqual(IP1 As String, IP2 As String)
        ' Compares the first 3 octets of IP number
        Dim temp1()
        Dim temp2()
        Dim result As Boolean
        result = False

        temp1 = IP1.Split(".")
        temp2 = IP2.Split(".")
        If temp1(0) = temp2(0) And temp1(1) = temp2(1) And temp1(2) = temp2(2) Then
            result = True
        End If

        Return result

    End Function

    ''' <summary>
    ''' Picks the communication control for the row about to be added and asks for a Modbus network
    ''' address on the on-screen keyboard. It writes the address to NetworkAddr only if it lies in 1
    ''' to 247 and is not already in the grid's NetworkAddress column.
    ''' </summary>
    Private Sub NetworkAddrBtn_Click(sender As Object, e As EventArgs) Handles NetworkAddrBtn.Click

        Dim NextRowNumber As Short
        NextRowNumber = MainStartup.DataGridView1.RowCount + 1

        ' A row count of 0 gives case 1 and AxMbaxp1, and a row count of 4 gives AxMbaxp5. With 50
        ' or more rows no case matches and ComPort keeps whatever it held.
        Select Case MainStartup.DataGridView1.RowCount + 1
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
            Case Else

        End Select

        ' Clearing the display first makes an empty result after the dialog closes mean nothing
        ' was entered, and the handler then does nothing.
        Keyboard1.Display1.Text = ""
        Keyboard1.ShowDialog()
        If Keyboard1.Display1.Text <> "" Then
            ' Non-numeric text, such as a decimal point or letters, leaves enteredAddr at 0 and
            ' fails the range test below.
            Dim enteredAddr As Integer
            Integer.TryParse(Keyboard1.Display1.Text, enteredAddr)
            ' Accepts 1 to 247, so 0, 248 and unparsable text all get the range message.
            If enteredAddr < 248 And enteredAddr > 0 Then
                Dim nookay As Boolean = False
                For k As Integer = 0 To MainStartup.DataGridView1.Rows.Count - 1
                    ' Strips the "Slave #: " prefix and compares the number with the parsed
                    ' number. So "05" matches an existing "5".
                    Dim test = MainStartup.DataGridView1("NetworkAddress", k).Value.ToString.Replace("Slave #: ", "")
                    Dim existingAddr As Integer
                    If Integer.TryParse(test, existingAddr) AndAlso existingAddr = enteredAddr Then
                        MessageBox.Show("Duplicate Modbus network address found!  Please enter a new and unique address for the network.")
                        nookay = True
                        Exit For
                    End If
                Next
                If nookay = False Then
                    ' The text is stored as typed, so "05" keeps its leading zero even though it
                    ' was checked as 5.
                    NetworkAddr.Text = Keyboard1.Display1.Text
                End If
            Else
                MessageBox.Show("Network Address must be between 1 and 247")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Runs when an IP address is picked from the list: it selects the control for the next row and
    ''' checks the connection at that address.
    ''' </summary>
    Private Sub IPAddressLstBx_SelectedIndexChanged(sender As Object, e As EventArgs) Handles IPAddressLstBx.SelectedIndexChanged

        Dim NextRowNumber As Short

        ' ListBoxFlag gates the handler, and index -1 is skipped because SelectedIndexChanged also
        ' fires when the selection is cleared.
        If ListBoxFlag = True And IPAddressLstBx.SelectedIndex <> -1 Then

            NextRowNumber = MainStartup.DataGridView1.RowCount + 1

            ' Same mapping as in NetworkAddrBtn_Click: the next row number selects AxMbaxp1
            ' through AxMbaxp50. Past 50 there is no channel, so the message is shown and no
            ' connection is checked.
            Select Case MainStartup.DataGridView1.RowCount + 1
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
                Case Else
                    MessageBox.Show("No meter channel is available for this address.")
                    Exit Sub
            End Select

            Dim testAddr As String = ""
            ' The selected item's text is passed on unchanged, and CheckF4TConnection splits it on
            ' dots and needs four parts.
            testAddr = IPAddressLstBx.SelectedItem.ToString
            CheckF4TConnection(ComPort, testAddr)
        End If
    End Sub

    ''' <summary>
    ''' Toggles between YES and NO and shows the loop combo box only for YES. Any text other than
    ''' "NO" is treated as YES and switches to NO.
    ''' </summary>
    Private Sub SensorPresentBtn1_Click(sender As Object, e As EventArgs) Handles SensorPresentBtn1.Click
        If SensorPresentBtn1.Text = "NO" Then
            SensorPresentBtn1.ForeColor = Color.DarkGreen
            SensorPresentBtn1.BackColor = Color.Gainsboro
            SensorPresentBtn1.Text = "YES"
            LoopCmboBx1.Visible = True
        Else
            SensorPresentBtn1.ForeColor = Color.Black
            SensorPresentBtn1.BackColor = Color.Gainsboro
            SensorPresentBtn1.Text = "NO"
            LoopCmboBx1.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Same toggle as SensorPresentBtn1, acting on LoopCmboBx2.
    ''' </summary>
    Private Sub SensorPresentBtn2_Click(sender As Object, e As EventArgs) Handles SensorPresentBtn2.Click
        If SensorPresentBtn2.Text = "NO" Then
            SensorPresentBtn2.ForeColor = Color.DarkGreen
            SensorPresentBtn2.BackColor = Color.Gainsboro
            SensorPresentBtn2.Text = "YES"
            LoopCmboBx2.Visible = True
        Else
            SensorPresentBtn2.ForeColor = Color.Black
            SensorPresentBtn2.BackColor = Color.Gainsboro
            SensorPresentBtn2.Text = "NO"
            LoopCmboBx2.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' YES/NO toggle with the same colors as the sensor buttons but no linked control.
    ''' </summary>
    Private Sub LimitBtn1_Click(sender As Object, e As EventArgs) Handles LimitBtn1.Click
        If LimitBtn1.Text = "NO" Then
            LimitBtn1.ForeColor = Color.DarkGreen
            LimitBtn1.BackColor = Color.Gainsboro
            LimitBtn1.Text = "YES"
        Else
            LimitBtn1.ForeColor = Color.Black
            LimitBtn1.BackColor = Color.Gainsboro
            LimitBtn1.Text = "NO"
        End If
    End Sub

    ''' <summary>
    ''' Flips between Used and Not Used, and any text other than "Used" becomes "Used".
    ''' </summary>
    Private Sub OutButton1_Click(sender As Object, e As EventArgs) Handles OutButton1.Click
        If OutButton1.Text = "Used" Then
            OutButton1.Text = "Not Used"
        Else
            OutButton1.Text = "Used"
        End If
    End Sub

    ''' <summary>
    ''' Same Used/Not Used flip for the second output button.
    ''' </summary>
    Private Sub OutButton2_Click(sender As Object, e As EventArgs) Handles OutButton2.Click
        If OutButton2.Text = "Used" Then
            OutButton2.Text = "Not Used"
        Else
            OutButton2.Text = "Used"
        End If
    End Sub

    ''' <summary>
    ''' Same flip for the first alarm button, and the four alarm handlers differ only in the button
    ''' they change.
    ''' </summary>
    Private Sub AlarmButton1_Click(sender As Object, e As EventArgs) Handles AlarmButton1.Click
        If AlarmButton1.Text = "Used" Then
            AlarmButton1.Text = "Not Used"
        Else
            AlarmButton1.Text = "Used"
        End If
    End Sub

    Private Sub AlarmButton2_Click(sender As Object, e As EventArgs) Handles AlarmButton2.Click
        If AlarmButton2.Text = "Used" Then
            AlarmButton2.Text = "Not Used"
        Else
            AlarmButton2.Text = "Used"
        End If
    End Sub


    Private Sub AlarmButton3_Click(sender As Object, e As EventArgs) Handles AlarmButton3.Click
        If AlarmButton3.Text = "Used" Then
            AlarmButton3.Text = "Not Used"
        Else
            AlarmButton3.Text = "Used"
        End If
    End Sub


    ''' <summary>
    ''' The button text is the only state these handlers keep, so the exact strings "Used" and "Not
    ''' Used" carry the setting.
    ''' </summary>
    Private Sub AlarmButton4_Click(sender As Object, e As EventArgs) Handles AlarmButton4.Click
        If AlarmButton4.Text = "Used" Then
            AlarmButton4.Text = "Not Used"
        Else
            AlarmButton4.Text = "Used"
        End If
    End Sub

End Class
