''' <summary>
''' Writes a control-mode value for one of four loops to a device, then calls MainStartup.Close. The
''' device is reached over either the shared serial link or the shared Ethernet link. Mode picks the
''' link, sets up the port or address, and registers the license only once per run. It then maps
''' CMValue and LoopNum to a register value and address, and makes a single write in slot 0 that is
''' polled until done.
''' </summary>
Public Class F4TControl
    Public Shared Sub Mode(ByVal SetupInfoTemp As SetupInfo, ByVal LoopNum As String, ByVal CMValue As String)
        Dim Axp1 As New AxMBAXPLib.AxMbaxp
        Dim Counter As Int32
        Dim LoopNumInt As Integer
        Dim LoopSettings As Int16
        ' Address text containing "Slave" selects the serial link. Any other text is treated as a
        ' dotted IP address.
        If SetupInfoTemp.IPAddress.ToString.Contains("Slave") = True Then
            Axp1 = MainStartup.AxMbaxp51Serial
            If (SetupInfoTemp.BaudRate = 19200) = True Then Axp1.BaudRate = MBAXPLib.enumBaud.B19200 Else Axp1.BaudRate = MBAXPLib.enumBaud.B9600
            Axp1.ProtocolMode = MBAXPLib.enumMode.RTU
            Axp1.Parity = MBAXPLib.enumParity.NONE
            Axp1.StopBits = MBAXPLib.enumStopBits.One
            Axp1.DataBits = MBAXPLib.enumBits.Eight
            Axp1.Connection = SetupInfoTemp.ComPort
        Else
            Axp1 = MainStartup.AxMbaxp1
            ' An empty address falls back to a fixed default before it is split.
            If SetupInfoTemp.IPAddress = "" Then SetupInfoTemp.IPAddress = "192.168.0.222"
            ' A parse failure or fewer than four parts is reported and the mode is not
            ' sent.
            Dim IPAddressOctet() As String = SetupInfoTemp.IPAddress.ToString.Split(".")
            Try
                Axp1.IPAddr1 = Short.Parse(IPAddressOctet(0))
                Axp1.IPAddr2 = Short.Parse(IPAddressOctet(1))
                Axp1.IPAddr3 = Short.Parse(IPAddressOctet(2))
                Axp1.IPAddr4 = Short.Parse(IPAddressOctet(3))
                Axp1.ConnectTimeout = 5000
            Catch
                MessageBox.Show("Invalid Ethernet IP Address: " & SetupInfoTemp.IPAddress.ToString)
                MainStartup.Close()
                Exit Sub
            End Try
        End If
        If (MainStartup.LicenseFlag = False) Then
            Axp1.LicenseKey("XXXX-XXXX-XXXX-XXXX-XXXX-XXXX")
            MainStartup.LicenseFlag = True
        End If
        Axp1.ConnectTimeout = 5000
        If (Axp1.IsConnected = False) Then
            Axp1.OpenConnection()
        End If
        ' CMValue "0", "1" or "2" selects the value written. Any other text leaves LoopSettings at
        ' 0.
        Select Case CMValue
            Case "0"
                LoopSettings = 62
            Case "1"
                LoopSettings = 10
            Case "2"
                LoopSettings = 54
        End Select
        ' Loop numbers 1 to 4 map to register addresses spaced 160 apart, so loop 3 is 2730 + 2 ×
        ' 160 = 3050. Any other text leaves the address at 0.
        Select Case LoopNum
            Case "1"
                LoopNumInt = 2730
            Case "2"
                LoopNumInt = 2890
            Case "3"
                LoopNumInt = 3050
            Case "4"
                LoopNumInt = 3210
        End Select
        Axp1.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, LoopNumInt, MainStartup.UpdateRate0)
        Axp1.Register(0, 0) = LoopSettings
        Axp1.UpdateOnce(0)
        Counter = 0
        ' The poll count, not elapsed time, bounds the wait. Reaching TimeoutCount shows the
        ' communications message once.
        Do While Axp1.IsBusy(0) And (Counter < MainStartup.TimeoutCount)
            Counter += 1
            If Counter = MainStartup.TimeoutCount Then
                MessageBox.Show("85-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
            End If
        Loop
        ' Result codes 0 and 23 are both accepted without a message.
        If Not ((Axp1.GetResult(0) = 0) Or (Axp1.GetResult(0) = 23)) Then
            MessageBox.Show("Communication Error While Sending Setpoint, Error:" & Axp1.GetResult(0).ToString)
        End If
        MainStartup.Close()
    End Sub

End Class
