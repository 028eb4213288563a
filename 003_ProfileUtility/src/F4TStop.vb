Imports AxMBAXPLib
Imports MBAXPLib

Public Class F4TStop

    ''' <summary>
    ''' Writes the single value 148 to one register. Connection setup matches F4TStart, including
    ''' the 10000 ms timeout.
    ''' </summary>
    Public Shared Sub Profile(SetupInfoTemp As SetupInfo)

        Dim MBAX As New AxMbaxp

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
            MainStartup.LicenseFlag = True
        End If
        MBAX.ConnectTimeout = 10000
        'The command to open a connection
        If MBAX.IsConnected = False Then MBAX.OpenConnection()

        Dim B As Integer = 0
        ' CShort throws OverflowException if NetworkAddr exceeds the Short range.
        MBAX.PresetSingleRegister(0, CShort(SetupInfoTemp.NetworkAddr), 16566, MainStartup.UpdateRate0) '16518 -  F4T
        MBAX.Register(0, 0) = CShort(148)
        'The write command to update the data
        MBAX.UpdateOnce(0)
        'The Do/While Loop to pause script
        While MBAX.IsBusy(0) And B < MainStartup.TimeoutCount
            B = B + 1
            If B = MainStartup.TimeoutCount Then
                MessageBox.Show("85-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")

            End If
        End While
        ' The result is read even when the wait ended by timeout. Both 0 and 23 count as success.
        Dim result = MBAX.GetResult(0)

        If result <> 0 And result <> 23 Then
            MessageBox.Show("Cant Stop Profile")
        End If

        ' This runs on every path that reaches it. Exceptions thrown above skip it.
        MainStartup.Close()

    End Sub

End Class
