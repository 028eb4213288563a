Imports AxMBAXPLib
Imports MBAXPLib

Public Class F4TSetStatic

    ''' <summary>
    ''' SSValue must parse as Single, or FormatException is thrown before any communication. The
    ''' parse uses the current culture.
    ''' </summary>
    Public Shared Sub Setpoint(SetupInfoTemp As SetupInfo, LoopNum As String, SSValue As String)
        Dim ControlLoop As Integer
        Dim MBAX As New AxMbaxp
        Dim ADJ As Double = 0.0

        '<set the adjusted set point>
        ADJ = Single.Parse(SSValue)

        'Select a path
        If SetupInfoTemp.IPAddress.ToString.Contains("Slave") = True Then
            MBAX = MainStartup.AxMbaxp51Serial
            'Setup the communications parameters
            If SetupInfoTemp.BaudRate = 19200 Then MBAX.BaudRate = 7 Else MBAX.BaudRate = 5
            MBAX.ProtocolMode = CType(0, enumMode)
            MBAX.Parity = CType(0, enumParity)
            MBAX.StopBits = CType(0, enumStopBits)
            MBAX.DataBits = CType(1, enumBits)
            MBAX.Connection = CType(SetupInfoTemp.ComPort, enumConnection)
        Else
            MBAX = MainStartup.AxMbaxp1
            If SetupInfoTemp.IPAddress = "" Then
                SetupInfoTemp.IPAddress = "192.168.0.222"
            End If
            'Setup the communications parameters
            Dim theadd() As String = (SetupInfoTemp.IPAddress.ToString.Split("."c))
            ' Parse errors are rethrown, so a malformed address stops before any connection is
            ' opened.
            Try
                'Setting the static IP address
                MBAX.IPAddr1 = CShort(Integer.Parse(theadd(0)))
                MBAX.IPAddr2 = CShort(Integer.Parse(theadd(1)))
                MBAX.IPAddr3 = CShort(Integer.Parse(theadd(2)))
                MBAX.IPAddr4 = CShort(Integer.Parse(theadd(3)))
                MBAX.ConnectTimeout = 5000
            Catch
                Throw
            End Try
        End If

        '<The Serial Number of MBAX Driver>
        If MainStartup.LicenseFlag = False Then
            'The license Key for the serial number
            MBAX.LicenseKey("XXXX-XXXX-XXXX-XXXX-XXXX-XXXX")
            ' This flag is shared with F4TStart and F4TStop. The key is sent once per run, only to
            ' the control the first call picked.
            MainStartup.LicenseFlag = True
        End If
        MBAX.ConnectTimeout = 5000
        'The command to open a connection
        If MBAX.IsConnected = False Then MBAX.OpenConnection()


        ' The loops are 160 registers apart. Any LoopNum outside "1" to "4" leaves ControlLoop at
        ' 0, and the write still goes out.
        Select Case LoopNum
            Case "1"
                ControlLoop = 2782
            Case "2"
                ControlLoop = 2942
            Case "3"
                ControlLoop = 3102
            Case "4"
                ControlLoop = 3262
        End Select

        '<to send a write command for the set point and informing user if a problem>
        MBAX.PresetMultipleRegisters(0, CShort(SetupInfoTemp.NetworkAddr), ControlLoop, 2, MainStartup.UpdateRate0)
        MBAX.Float(0, 0) = CSng(ADJ)
        'The write command to update the data
        MBAX.UpdateOnce(0)
        Dim B As Integer = 0
        'The Do/While Loop to pause script
        While MBAX.IsBusy(0) And B < MainStartup.TimeoutCount
            B = B + 1
            If B = MainStartup.TimeoutCount Then
                MessageBox.Show("85-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
            End If
        End While
        ' Both 0 and 23 are treated as success.
        If MBAX.GetResult(0) <> 0 And MBAX.GetResult(0) <> 23 Then

            MessageBox.Show("Communication Error While Sending Setpoint, Error:" & MBAX.GetResult(0).ToString)
        End If

        MainStartup.Close()

    End Sub

End Class
