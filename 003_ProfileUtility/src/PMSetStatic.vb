''' <summary>
''' Writes one floating-point setpoint to a device over Modbus through a shared ActiveX control held
''' by MainStartup. If the address text contains "Slave", it uses the serial control in RTU mode;
''' otherwise it uses the Ethernet control, addressed by the dotted IP. It configures that control,
''' applies the license once per run through MainStartup.LicenseFlag and opens the link if it is
''' closed. It then queues a two-register write for the chosen loop, polls until the write finishes
''' or a count runs out, reports failures and calls MainStartup.Close.
''' </summary>
Public Class PMSetStatic
    Public Shared Sub Setpoint(ByVal SetupInfoTemp As SetupInfo, ByVal LoopNum As String, ByVal SSValue As String)
        Dim AxMbaxp1 As New AxMBAXPLib.AxMbaxp

        Dim RegisterNum As Integer

        Dim SSVALUE1 As Double = 0


        '**********************************************
        '   the loop number 1 and 2 is different

        SSVALUE1 = Single.Parse(SSValue)
        '******************************************************************
        ' Send the Setpoint to the PM
        '******************************************************************

        If SetupInfoTemp.IPAddress.ToString.Contains("Slave") Then
            AxMbaxp1 = MainStartup.AxMbaxp51Serial
            ' Any baud rate other than 19200 falls back to 9600.
            If SetupInfoTemp.BaudRate = 19200 Then
                AxMbaxp1.BaudRate = MBAXPLib.enumBaud.B19200
            Else
                AxMbaxp1.BaudRate = MBAXPLib.enumBaud.B9600
            End If

            AxMbaxp1.ProtocolMode = MBAXPLib.enumMode.RTU
            AxMbaxp1.Parity = MBAXPLib.enumParity.NONE
            AxMbaxp1.StopBits = MBAXPLib.enumStopBits.One
            AxMbaxp1.DataBits = MBAXPLib.enumBits.Eight

            AxMbaxp1.Connection = SetupInfoTemp.ComPort
        Else
            AxMbaxp1 = MainStartup.AxMbaxp1
            If SetupInfoTemp.IPAddress = "" Then
                ' The default is written back into SetupInfoTemp, so the caller's object keeps it.
                SetupInfoTemp.IPAddress = "192.168.0.222"
            End If
            Dim values As String() = SetupInfoTemp.IPAddress.ToString().Split(New Char() {"."c})
            Dim j As Integer
            For j = 0 To values.Length - 1
                Console.WriteLine(values(j))
            Next


            Try
                ' An address with fewer than four parts or a non-numeric part throws here, and the
                ' exception is rethrown to the caller.
                AxMbaxp1.IPAddr1 = CShort(Integer.Parse(values(0)))
                AxMbaxp1.IPAddr2 = CShort(Integer.Parse(values(1)))
                AxMbaxp1.IPAddr3 = CShort(Integer.Parse(values(2)))
                AxMbaxp1.IPAddr4 = CShort(Integer.Parse(values(3)))
                AxMbaxp1.ConnectTimeout = 5000
            Catch
                Throw
            End Try

        End If
        If MainStartup.LicenseFlag = False Then
            AxMbaxp1.LicenseKey("XXXX-XXXX-XXXX-XXXX-XXXX-XXXX")
            MainStartup.LicenseFlag = True
        End If

        AxMbaxp1.ConnectTimeout = 5000
        If AxMbaxp1.IsConnected = False Then
            AxMbaxp1.OpenConnection()
        End If

        ' A LoopNum other than "1" or "2" leaves RegisterNum at 0.
        Select Case LoopNum
            Case "1"
                RegisterNum = 2640
            Case "2"
                RegisterNum = 2720
        End Select

        ' Two 16-bit registers carry one 32-bit float, staged in slot 0.
        AxMbaxp1.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, RegisterNum, 2, MainStartup.UpdateRate0)
        AxMbaxp1.Float(0, 0) = SSVALUE1
        AxMbaxp1.UpdateOnce(0)
        Dim TempCount As Integer = 0
        ' This counts loop passes with no delay, so the timeout is a pass count rather than a span
        ' of time.
        Do While AxMbaxp1.IsBusy(0) And TempCount < MainStartup.TimeoutCount
            TempCount = TempCount + 1
            If TempCount = MainStartup.TimeoutCount Then
                MessageBox.Show("85-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
            End If
        Loop

        ' Results 0 and 23 are both accepted without a message.
        If AxMbaxp1.GetResult(0) <> 0 And AxMbaxp1.GetResult(0) <> 23 Then
            MessageBox.Show("Communication Error While Sending Setpoint, Error:" & AxMbaxp1.GetResult(0).ToString)
        End If
        MainStartup.Close()

    End Sub


End Class
