''' <summary>
''' Sets and starts a profile on a Modbus device through the shared serial control, in three writes:
''' the parsed profile number goes to register 4000 and is read back, then 1 goes to register 4001
''' and 5 to register 4002. Each write is queued on slot 0, sent with UpdateOnce, and waited on by
''' spinning on IsBusy for up to MainStartup.TimeoutCount passes. Result codes 0 and 23 count as
''' success. Any other code on the first two writes, or a timeout on the first, closes MainStartup
''' early, and runs that reach the end close it as well.
''' </summary>
Public Class F4Start
    Public Shared Sub Profile(ByVal SetupInfoTemp As SetupInfo, ByVal ProfileNum As String)
        Dim LocalControlLoop As New AxMBAXPLib.AxMbaxp()
        Dim F4Temp As Integer = 0
        F4Temp = Int32.Parse(ProfileNum)
        Dim ModbusErr As Integer = 0
        ' ModbusErr is still 0 at this point, so F4Temp keeps the parsed number.
        F4Temp += ModbusErr
        ' Uses the control shared through MainStartup, so the open port and the license flag carry
        ' over between calls.
        LocalControlLoop = MainStartup.AxMbaxp51Serial
        ' Any other rate falls back to 9600; for example, 38400 becomes 9600.
        If SetupInfoTemp.BaudRate = 19200 Then
            LocalControlLoop.BaudRate = MBAXPLib.enumBaud.B19200
        Else
            LocalControlLoop.BaudRate = MBAXPLib.enumBaud.B9600
        End If
        LocalControlLoop.ProtocolMode = MBAXPLib.enumMode.RTU
        LocalControlLoop.Parity = CType(0, MBAXPLib.enumParity)
        LocalControlLoop.StopBits = MBAXPLib.enumStopBits.One
        LocalControlLoop.DataBits = MBAXPLib.enumBits.Eight
        LocalControlLoop.Connection = CType(SetupInfoTemp.ComPort, MBAXPLib.enumConnection)
        ' The flag makes the license get applied only once for the whole run of the program.
        If (MainStartup.LicenseFlag = False) Then
            LocalControlLoop.LicenseKey("XXXX-XXXX-XXXX-XXXX-XXXX-XXXX")
            MainStartup.LicenseFlag = True
        End If
        LocalControlLoop.ConnectTimeout = CType(10000, Short)
        ' Opens the port only when it is not already connected, so a second call reuses the
        ' existing connection.
        If (LocalControlLoop.IsConnected() = False) Then
            LocalControlLoop.OpenConnection()
        End If
        Dim TimeOutTemp As Integer = 0
        ' The preset only queues the request on slot 0. The value goes in through Register(0, 0),
        ' and UpdateOnce sends it.
        LocalControlLoop.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4000, CType(MainStartup.UpdateRate0, Integer))
        LocalControlLoop.Register(0, 0) = CType(F4Temp, Short)
        LocalControlLoop.UpdateOnce(0)
        TimeOutTemp = 0
        ' The counter counts loop passes, not time. With TimeoutCount at 1000, the message shows
        ' on pass 1000 and the loop ends.
        While LocalControlLoop.IsBusy(0) And (TimeOutTemp < MainStartup.TimeoutCount)
            TimeOutTemp += 1
            If TimeOutTemp = MainStartup.TimeoutCount Then
                MessageBox.Show("46-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
            End If
        End While
        If TimeOutTemp < MainStartup.TimeoutCount Then ' if commerror, wouldnt want to clear the commerror code if function performed correctly
            ModbusErr = LocalControlLoop.GetResult(0)
            If (ModbusErr <> 0) And (ModbusErr <> 23) Then
                MessageBox.Show("Cant set profile number")
                MainStartup.Close()
                Exit Sub
            End If
        Else
            ' On a timeout the result is not read, and the message shown inside the loop is the
            ' only notice.
            MainStartup.Close()
            Exit Sub
        End If
        Dim TimeOutNow As Long = TimeOutTemp

        'Read new F4 value
        LocalControlLoop.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 4000, 1, CType(MainStartup.UpdateRate0, Integer))
        LocalControlLoop.UpdateOnce(0)
        ' The register is read only after WaitFor.F4CommOK reports success for the read.
        If WaitFor.F4CommOK(LocalControlLoop) = True Then
            Dim Response1 As Integer = LocalControlLoop.Register(0, 0)
        End If
        LocalControlLoop.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4001, CType(MainStartup.UpdateRate0, Integer))
        LocalControlLoop.Register(0, 0) = CType(1, Short)
        LocalControlLoop.UpdateOnce(0)
        TimeOutTemp = 0
        While LocalControlLoop.IsBusy(0) And (TimeOutTemp < MainStartup.TimeoutCount)
            TimeOutTemp += 1
            If TimeOutTemp = MainStartup.TimeoutCount Then
                MessageBox.Show("47-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
            End If
        End While
        Dim TimeOutNow1 As Long = TimeOutTemp

        ' Unlike the first write, a timeout here does not end the run, and the write to 4002 still
        ' follows.
        If TimeOutTemp < MainStartup.TimeoutCount Then ' if commerror, wouldnt want to clear the commerror code if function performed correctly
            ModbusErr = LocalControlLoop.GetResult(0)
            If (ModbusErr <> 0) And (ModbusErr <> 23) Then
                MessageBox.Show("Cant start profile")
                MainStartup.Close()
                Exit Sub
            End If
        End If
        LocalControlLoop.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4002, CType(MainStartup.UpdateRate0, Integer))
        LocalControlLoop.Register(0, 0) = CType(5, Short)
        LocalControlLoop.UpdateOnce(0)
        TimeOutTemp = 0
        While LocalControlLoop.IsBusy(0) And (TimeOutTemp < MainStartup.TimeoutCount)
            TimeOutTemp += 1
            If TimeOutTemp = MainStartup.TimeoutCount Then
                MessageBox.Show("19-Communications Error, Please check serial port settings, Ethernet IP Address and or restart PC")
            End If
        End While
        Dim TimeOutNow2 As Long = TimeOutTemp
        If TimeOutTemp < MainStartup.TimeoutCount Then ' if commerror, wouldnt want to clear the commerror code if function performed correctly
            Dim SuccessOrFail As Integer = LocalControlLoop.GetResult(0)
            ' This failure only shows a message, since the close below runs either way.
            If (SuccessOrFail <> 0) And (SuccessOrFail <> 23) Then
                MessageBox.Show("Cant set to step 1")
            End If
        End If
        MainStartup.Close()
    End Sub
End Class
