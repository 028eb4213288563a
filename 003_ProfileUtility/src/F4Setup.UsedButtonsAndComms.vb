Partial Public Class F4Setup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Event outputs, alarms and digital inputs 1 and 2 keep their state in the button text, like
    ''' DigitalInBtn3 and 4. Any text other than "Used" becomes "Used".
    ''' </summary>
    Private Sub UsedButton_Click(sender As Object, e As EventArgs) Handles OutButton1.Click, OutButton2.Click, OutButton3.Click, OutButton4.Click, OutButton5.Click, OutButton6.Click, OutButton7.Click, OutButton8.Click, AlarmButton1.Click, AlarmButton2.Click, DigitalInBtn1.Click, DigitalInBtn2.Click
        Dim Btn As Button = CType(sender, Button)
        Btn.Text = If(Btn.Text = "Used", "Not Used", "Used")
    End Sub

    ''' <summary>
    ''' Sensor present toggles between "YES" and "NO"; the loop choice shows only for a present sensor.
    ''' </summary>
    Private Sub SensorPresentBtn_Click(sender As Object, e As EventArgs) Handles SensorPresentBtn1.Click, SensorPresentBtn2.Click, SensorPresentBtn3.Click
        Dim Btn As Button = CType(sender, Button)
        Dim LoopCmboBx As ComboBox = If(Btn Is SensorPresentBtn1, LoopCmboBx1, If(Btn Is SensorPresentBtn2, LoopCmboBx2, LoopCmboBx3))
        Btn.Text = If(Btn.Text = "NO", "YES", "NO")
        Btn.ForeColor = If(Btn.Text = "YES", Color.DarkGreen, Color.Black)
        LoopCmboBx.Visible = Btn.Text = "YES"
    End Sub

    Private Sub CancelBut_Click(sender As Object, e As EventArgs) Handles CancelBut.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' An emptied name goes back to "F4 Name", which saving turns into "F4 Name N".
    ''' </summary>
    Private Sub F4NameTxtBx_Validated(sender As Object, e As EventArgs) Handles F4NameTxtBx.Validated
        If F4NameTxtBx.Text.Trim = "" Then F4NameTxtBx.Text = "F4 Name"
    End Sub

    ''' <summary>
    ''' Serial (Modbus RTU) shows the port, baud rate and network address; Ethernet shows the IP
    ''' address controls, the PC's address list only while scanning is enabled.
    ''' </summary>
    Private Sub ModbusRTUCkBx_CheckedChanged(sender As Object, e As EventArgs) Handles ModbusRTUCkBx.CheckedChanged
        Dim Serial As Boolean = ModbusRTUCkBx.Checked
        SerialTitleLbl.Visible = Serial
        PCComLbl.Visible = Serial
        PortCmboBx.Visible = Serial
        BaudRateLbl.Visible = Serial
        BaudRateCmboBx.Visible = Serial
        NetworkAddrBtn.Visible = Serial
        NetworkAddr.Visible = Serial
        IPaddressBtn.Visible = Not Serial
        IPLabel0.Visible = Not Serial
        IPLabel.Visible = Not Serial
        IPNoteLbl.Visible = Not Serial And Not ScanErrorFlag
        IpInfoLbl.Visible = Not Serial And Not ScanErrorFlag
        IPLabelGrpBx.Visible = Not Serial And Not ScanErrorFlag
        If Serial Then
            BaudRateCmboBx.SelectedItem = "9600"
            ThumbsUpPxBx.Visible = False
            ConnectLbl.Visible = False
            CommsTitle.Text = "Configure Serial Communications"
        Else
            CommsTitle.Text = "Configure Ethernet Communications"
        End If
    End Sub

    ''' <summary>
    ''' Network address from the keypad: 1 to 247 and not used by another row of the list.
    ''' </summary>
    Private Sub NetworkAddrBtn_Click(sender As Object, e As EventArgs) Handles NetworkAddrBtn.Click
        Keyboard1.Display1.Text = ""
        Keyboard1.ShowDialog()
        If Keyboard1.Display1.Text <> "" Then
            Dim addr As Integer
            Integer.TryParse(Keyboard1.Display1.Text, addr)
            If addr < 248 And addr > 0 Then
                For i As Integer = 0 To MainStartup.DataGridView1.Rows.Count - 1
                    Dim existingAddr As Integer
                    If Integer.TryParse(MainStartup.DataGridView1("NetworkAddress", i).Value.ToString().Replace("Slave #: ", ""), existingAddr) AndAlso existingAddr = addr Then
                        MessageBox.Show("Duplicate Modbus network address found!  Please enter a new and unique address for the network.")
                        Exit Sub
                    End If
                Next
                NetworkAddr.Text = Keyboard1.Display1.Text
            Else
                MessageBox.Show("Network Address must be between 1 and 247")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Controller IP address from the keypad, stored in the port's IPAddr1-4 and shown in IPLabel.
    ''' </summary>
    Private Sub IPaddressBtn_Click(sender As Object, e As EventArgs) Handles IPaddressBtn.Click
        Keyboard1.Display1.Text = ""
        Keyboard1.ShowDialog()
        If Keyboard1.Display1.Text <> "" Then
            Dim _ip As IPAddress = Nothing
            If Not IPAddress.TryParse(Keyboard1.Display1.Text, _ip) OrElse Keyboard1.Display1.Text.Split(".").Length <> 4 Then
                MsgBox("Invalid Address, Enter IP format as XXX.XXX.XXX.XXX")
            Else
                Dim splitIpAddress() = Keyboard1.Display1.Text.Split(".")
                Try
                    ComPort.IPAddr1 = splitIpAddress(0)
                    ComPort.IPAddr2 = splitIpAddress(1)
                    ComPort.IPAddr3 = splitIpAddress(2)
                    ComPort.IPAddr4 = splitIpAddress(3)
                    IPLabel.Text = Keyboard1.Display1.Text
                Catch
                    MessageBox.Show("IPAddress was entered in the wrong format XXX.XXX.XXX.XXX")
                End Try
            End If
        End If
        PopulateIPAddresses()
    End Sub

End Class
