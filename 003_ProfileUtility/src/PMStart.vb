' Starts a stored profile on the controller over Modbus, using one of the two connection controls
' held on MainStartup. If the address text contains "Slave", the serial RTU control is used; any
' other text is read as a dotted IPv4 address for the Ethernet control. The profile number goes to
' register 4340 and must be confirmed by WaitFor.F4CommOK before the start command goes to
' register 4360. MainStartup is closed on both normal exits.
Imports AxMBAXPLib
Imports MBAXPLib

Public Class PMStart
    Public Shared Sub Profile(SetupInfoTemp As SetupInfo, ProfileNum As String) ' Performs the tool- specific startup sequence for Profile Master.
        Dim ax As New AxMbaxp
        Dim ProfileNumB As Integer = 0
        Dim StartFlag As Integer = 0
        Dim Profile4x As Integer = 0
        ' Integer.Parse throws on a non-numeric profile number, and this happens before any port
        ' or socket is touched.
        ProfileNumB = Integer.Parse(ProfileNum)
        ProfileNumB = CInt(ProfileNumB)
        If SetupInfoTemp.IPAddress.ToString.Contains("Slave") Then
            ax = MainStartup.AxMbaxp51Serial
            ' Only 19200 selects the faster rate; any other configured baud, including 0, falls
            ' back to 9600.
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
            ' An empty address is replaced by a fixed default, and that default is assigned back
            ' to SetupInfoTemp.IPAddress.
            If SetupInfoTemp.IPAddress = "" Then SetupInfoTemp.IPAddress = "192.168.0.222"
            Dim IPArray() As String = SetupInfoTemp.IPAddress.ToString.Split(".")
            ' A bad or missing part is passed on to the caller before any connection is opened.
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

        ' LicenseFlag is shared on MainStartup, so the key is applied once per run, by whichever
        ' of this routine or PMStop runs first.
        If MainStartup.LicenseFlag = False Then
            ax.LicenseKey("LICENSE-KEY-PLACEHOLDER")
            MainStartup.LicenseFlag = True
        End If

        'Open Connections
        ax.ConnectTimeout = 10000
        If ax.IsConnected = False Then ax.OpenConnection()
        Profile4x = 0
        ' Only profile numbers 1 to 4 are passed through; any other number, for example 7, leaves
        ' Profile4x at 0, and 0 is what gets written.
        Select Case ProfileNumB
            Case 1
                Profile4x = 1
            Case 2
                Profile4x = 2
            Case 3
                Profile4x = 3
            Case 4
                Profile4x = 4
        End Select
        StartFlag = 0

        ax.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4340, MainStartup.UpdateRate0)
        ax.Register(0, 0) = Profile4x
        ax.UpdateOnce(0)
        ' If the write of the profile number is not confirmed, the start command is never sent.
        If WaitFor.F4CommOK(ax) = False Then
            MessageBox.Show("Cant set profile number")
            MainStartup.Close()
            Exit Sub
        End If
        ax.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4360, MainStartup.UpdateRate0) 'F4-STRT
        ax.Register(0, 0) = 77 ' Start Step 1
        ax.UpdateOnce(0)

        ' Counts polls while the transaction is busy; with a TimeoutCount of 1000, the message
        ' appears on the 1000th poll and the loop then ends even if the transaction is still busy.
        Do While ax.IsBusy(0) = True And StartFlag < MainStartup.TimeoutCount
            StartFlag = StartFlag + 1
            If StartFlag = MainStartup.TimeoutCount Then
                MessageBox.Show("49-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
            End If
        Loop

        Dim ReturnCode As Integer = 0
        Dim ExceptCode As Integer = 0

        ReturnCode = StartFlag
        ExceptCode = MainStartup.TimeoutCount

        ReturnCode = ax.GetResult(0)
        ' Results 0 and 23 both count as success; any other result only shows a message and does
        ' not skip the close below.
        If ReturnCode = 0 Or ReturnCode = 23 Then
        Else
            MessageBox.Show("Cant set to step 1")
        End If

        MainStartup.Close()

    End Sub

End Class
