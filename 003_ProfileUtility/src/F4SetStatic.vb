''' <summary>
''' Writes a single setpoint value to a controller over Modbus RTU through the shared AxMbaxp serial
''' control held by MainStartup. It configures the port from SetupInfoTemp (19200 baud or else 9600,
''' eight data bits, no parity, one stop bit) and opens it if needed. It then reads one holding
''' register to learn the decimal placement, scales SSValue by the matching power of ten and presets
''' a single register with the result. Both transfers use slot 0 and wait by polling IsBusy up to
''' MainStartup.TimeoutCount times, and MainStartup.Close() runs on both exit paths.
''' </summary>
Public Class F4SetStatic
    Public Shared Sub Setpoint(SetupInfoTemp As SetupInfo, LoopNum As String, SSValue As String)
        Dim i As Integer
        Dim Sub1 As Integer
        Dim Reg1 As Short
        Dim DecimalSep As Short
        Dim Divisor As Short
        Dim Decimal1 As Double = 0
        ' Double.Parse throws FormatException on non-numeric input before any port work is done.
        Decimal1 = Double.Parse(SSValue)
        Dim SPsent As Short

        Dim Sub0 As Integer
        Dim Line0 As Integer
        Dim SetpointOK As Boolean
        Dim AxMbaxpIn As New AxMBAXPLib.AxMbaxp

        ' The New control created above is replaced here, so every setting below applies to the
        ' shared MainStartup control.
        AxMbaxpIn = MainStartup.AxMbaxp51Serial
        If SetupInfoTemp.BaudRate = 19200 Then
            AxMbaxpIn.BaudRate = MBAXPLib.enumBaud.B19200
        Else
            AxMbaxpIn.BaudRate = MBAXPLib.enumBaud.B9600
        End If
        AxMbaxpIn.ProtocolMode = MBAXPLib.enumMode.RTU
        AxMbaxpIn.Parity = MBAXPLib.enumParity.NONE
        AxMbaxpIn.StopBits = MBAXPLib.enumStopBits.One
        AxMbaxpIn.DataBits = MBAXPLib.enumBits.Eight
        AxMbaxpIn.Connection = SetupInfoTemp.ComPort

        'if the license key has not been entered yet then change it
        If MainStartup.LicenseFlag = False Then
            AxMbaxpIn.LicenseKey("YOUR-MBAXP-LICENSE-KEY")
            MainStartup.LicenseFlag = True
        End If
        AxMbaxpIn.ConnectTimeout = 5000

        If AxMbaxpIn.IsConnected = False Then
            AxMbaxpIn.OpenConnection()
        End If

        ' Only "1" and "2" are handled: loop 1 reads register 606 and writes register 300, loop 2
        ' reads 616 and writes 319, and any other LoopNum leaves both at 0.
        Select Case LoopNum
            Case "1"
                Sub0 = 606
                Line0 = 300
            Case "2"
                Sub0 = 616
                Line0 = 319
        End Select

        'read register to get decimal separator
        AxMbaxpIn.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, Sub0, 1, MainStartup.UpdateRate0)
        AxMbaxpIn.UpdateOnce(0)
        ' The wait is a bounded spin with no sleep, and SetpointOK turns False only when the
        ' counter reaches TimeoutCount.
        i = 0
        SetpointOK = True
        Do While AxMbaxpIn.IsBusy(0) = True And i < MainStartup.TimeoutCount
            i = i + 1
            If i = MainStartup.TimeoutCount Then
                SetpointOK = False
            End If
        Loop

        If SetpointOK = True Then
            DecimalSep = AxMbaxpIn.Register(0, 0)
        End If

        ' A read error or timeout is reported and the setpoint is not written.
        If SetpointOK = False Or AxMbaxpIn.GetResult(0) <> 0 Then
            MessageBox.Show("Communication Error While Reading Divisor, Error:" & AxMbaxpIn.GetResult(0).ToString)
            MainStartup.Close()
            Exit Sub
        End If

        ' For example, a register value of 1 gives Divisor 10, so SSValue "25.5" is sent as 255,
        ' and a value of 2 with "1.5" sends 150.
        Select Case DecimalSep
                Case 0
                    Divisor = 1
                Case 1
                    Divisor = 10
                Case 2
                    Divisor = 100
                Case 3
                    Divisor = 1000
            End Select

            ' Short times Double yields a Double that is narrowed back to Short with rounding, so
            ' the scaled value must fit in -32768 to 32767.
            SPsent = Divisor * Decimal1
            ' The preset is queued in slot 0, and its value is placed in Register(0, 0) before
            ' UpdateOnce triggers the write.
            AxMbaxpIn.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, Line0, MainStartup.UpdateRate0)
            AxMbaxpIn.Register(0, 0) = SPsent
            AxMbaxpIn.UpdateOnce(0)

            i = 0
            ' On timeout this loop shows a message but still falls through to the result check
            ' below.
            Do While AxMbaxpIn.IsBusy(0) = True And i < MainStartup.TimeoutCount
                i = i + 1
                If i = MainStartup.TimeoutCount Then
                    MessageBox.Show("85-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                End If
            Loop

        ' A result of 23 is not reported as an error here.
        If AxMbaxpIn.GetResult(0) <> 0 And AxMbaxpIn.GetResult(0) <> 23 Then
            MessageBox.Show("Communication Error While Sending Setpoint, Error:" & AxMbaxpIn.GetResult(0).ToString)
        End If

        'changed this to Close() because it was crashing sometimes inexplicably with this error: "TypeError: Value cannot be null. Parameter name: port" and unhandled exception
        MainStartup.Close()
    End Sub
End Class
