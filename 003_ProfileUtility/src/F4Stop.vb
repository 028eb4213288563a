''' <summary>
''' Sends a single fixed register write to a device over the shared serial connection and then calls
''' MainStartup.Close. Profile configures the port from the setup info and registers the license
''' only once per run, using a shared flag. It opens the connection only if needed, queues the write
''' in slot 0 and polls until the write finishes or the poll limit is reached.
''' </summary>
Public Class F4Stop
    Public Shared Sub Profile(ByVal SetupInfoTemp As SetupInfo)
        Dim Axp1 As New AxMBAXPLib.AxMbaxp
        Axp1 = MainStartup.AxMbaxp51Serial
        ' Any baud rate other than 19200 falls back to 9600.
        If (SetupInfoTemp.BaudRate = 19200) = True Then Axp1.BaudRate = MBAXPLib.enumBaud.B19200 Else Axp1.BaudRate = MBAXPLib.enumBaud.B9600
        Axp1.ProtocolMode = MBAXPLib.enumMode.RTU
        Axp1.Parity = MBAXPLib.enumParity.NONE
        Axp1.StopBits = MBAXPLib.enumStopBits.One
        Axp1.DataBits = MBAXPLib.enumBits.Eight
        Axp1.Connection = SetupInfoTemp.ComPort
        If (MainStartup.LicenseFlag = False) Then
            Axp1.LicenseKey("XXXX-XXXX-XXXX-XXXX-XXXX-XXXX")
            MainStartup.LicenseFlag = True
        End If
        Axp1.ConnectTimeout = 10000
        If (Axp1.IsConnected = False) Then
            Axp1.OpenConnection()
        End If
        Axp1.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 1217, MainStartup.UpdateRate0)
        Axp1.Register(0, 0) = 1
        Axp1.UpdateOnce(0)
        Dim Counter As Int32 = 0
        ' The poll counts loop iterations rather than elapsed time, so the wait depends on loop
        ' speed. Reaching TimeoutCount shows the timeout message once and ends the loop, which
        ' skips the result check below.
        Do While Axp1.IsBusy(0) And (Counter < MainStartup.TimeoutCount)
            Counter += 1
            If Counter = MainStartup.TimeoutCount Then
                MessageBox.Show("Timeout Error while sending profile stop command")
            End If
        Loop
        If Counter < MainStartup.TimeoutCount Then
            Dim result As Int16 = 0
            result = Axp1.GetResult(0)
            If result <> 0 And result <> 23 Then
                MessageBox.Show("Error " & result.ToString() & " while sending profile stop command")
            End If
        End If
        MainStartup.Close()
    End Sub
End Class
