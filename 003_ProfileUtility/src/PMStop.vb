' Sends a stop command to the controller over the same serial or Ethernet Modbus controls that
' PMStart uses, with the same transport choice and address parsing. A single write to register
' 4360 carries the stop value, and the routine then polls until the transaction is no longer busy
' or a poll limit is reached. MainStartup is closed afterwards.
Imports AxMBAXPLib
Imports MBAXPLib

Public Class PMStop
    Public Shared Sub Profile(SetupInfoTemp As SetupInfo) ' Sends the stop command to the controller.
        Dim ax As New AxMbaxp
        Dim StopFlag As Integer = 0
        ' An address containing "Slave" selects serial RTU; the baud is 19200 only when configured
        ' as exactly 19200, and 9600 otherwise.
        If SetupInfoTemp.IPAddress.ToString.Contains("Slave") Then
            ax = MainStartup.AxMbaxp51Serial
            If SetupInfoTemp.BaudRate = 19200 Then
                ax.BaudRate = MBAXPLib.enumBaud.B19200
            Else
                ax.BaudRate = MBAXPLib.enumBaud.B9600
            End If
            ax.ProtocolMode = MBAXPLib.enumMode.RTU
            ax.Parity = MBAXPLib.enumParity.NONE
            ax.StopBits = MBAXPLib.enumStopBits.One
            ax.DataBits = MBAXPLib.enumBits.Eight
            ax.Connection = SetupInfoTemp.ComPort
        Else
            ax = MainStartup.AxMbaxp1
            If SetupInfoTemp.IPAddress = "" Then SetupInfoTemp.IPAddress = "192.168.0.222"
            Dim IPArray() As String = SetupInfoTemp.IPAddress.ToString.Split(".")
            Try
                ax.IPAddr1 = Integer.Parse(IPArray(0))
                ax.IPAddr2 = Integer.Parse(IPArray(1))
                ax.IPAddr3 = Integer.Parse(IPArray(2))
                ax.IPAddr4 = Integer.Parse(IPArray(3))
                ax.ConnectTimeout = 5000
            Catch
                Throw
            End Try
        End If

        ' This is shared with PMStart through MainStartup.LicenseFlag, so only the first of the
        ' two routines to run applies the key.
        If MainStartup.LicenseFlag = False Then
            ax.LicenseKey("LICENSE-KEY-PLACEHOLDER")
            MainStartup.LicenseFlag = True
        End If

        'Open Connections
        ax.ConnectTimeout = 10000
        If ax.IsConnected = False Then ax.OpenConnection()

        ' The start command writes to this same register, so start and stop differ only in the
        ' value written.
        ax.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4360, MainStartup.UpdateRate0)
        ax.Register(0, 0) = 148 ' Stop profile
        ax.UpdateOnce(0)
        StopFlag = 0

        ' On the poll where StopFlag reaches TimeoutCount, the message is shown and the loop
        ' exits, whether or not the stop has finished.
        Do While ax.IsBusy(0) = True And StopFlag < MainStartup.TimeoutCount
            StopFlag = StopFlag + 1
            If StopFlag = MainStartup.TimeoutCount Then
                MessageBox.Show("85-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
            End If
        Loop

        Dim ReturnCode As Integer = 0
        Dim ExceptCode As Integer = 0

        ReturnCode = StopFlag
        ExceptCode = MainStartup.TimeoutCount

        ReturnCode = ax.GetResult(0)
        ' 0 and 23 are both accepted; any other result shows a message and still reaches the
        ' close.
        If ReturnCode = 0 Or ReturnCode = 23 Then
        Else
            MessageBox.Show("Cant Stop Profile")
        End If

        MainStartup.Close()

    End Sub

End Class
