Imports AxMBAXPLib
Imports MBAXPLib

Public Class F4TStart

    ''' <summary>
    ''' Writes ProfileNum to one register, then 1782 to a second register, waiting on the busy loop
    ''' after each write. ProfileNum must parse as Integer and fit a Short.
    ''' </summary>
    Public Shared Sub Profile(SetupInfoTemp As SetupInfo, ProfileNum As String)

        Dim MBAX As New AxMbaxp
        Dim ADJ As Integer = 0

        ADJ = Integer.Parse(ProfileNum)
        ADJ = ADJ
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
        ' The timeout is 10000 ms here, while F4TSetStatic uses 5000.
        MBAX.ConnectTimeout = 10000
        'The command to open a connection
        If MBAX.IsConnected = False Then MBAX.OpenConnection()

        '< enable run profile command in controller >

        MBAX.PresetSingleRegister(0, CShort(SetupInfoTemp.NetworkAddr), 16558, MainStartup.UpdateRate0) '16510 - F4T
        ' CShort throws OverflowException for profile numbers above 32767 or below -32768.
        MBAX.Register(0, 0) = CShort(ADJ)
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
        Dim firstResult = MBAX.GetResult(0)
        If firstResult <> 0 And firstResult <> 23 Then
            MessageBox.Show("Cant set profile number")
            MainStartup.Close()
            Exit Sub
        End If

        ' B is reset before the second wait, so each wait has its own TimeoutCount.
        B = 0
        MBAX.PresetSingleRegister(0, CShort(SetupInfoTemp.NetworkAddr), 16562, MainStartup.UpdateRate0) '16514 -  F4T
        MBAX.Register(0, 0) = CShort(1782)
        'The write command to update the data
        MBAX.UpdateOnce(0)

        'The Do/While Loop to pause script
        While MBAX.IsBusy(0) And B < MainStartup.TimeoutCount
            B = B + 1
            If B = MainStartup.TimeoutCount Then
                MessageBox.Show("47-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
            End If
        End While
        ' Check the second write's result.
        Dim result = MBAX.GetResult(0)
        If result <> 0 And result <> 23 Then
            MessageBox.Show("Cant set to step 1")
        End If

    MainStartup.Close()

    End Sub

End Class
