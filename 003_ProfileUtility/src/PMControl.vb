' Sends one mode value to a Modbus device through an AxMBAXP control, writing to a setpoint
' register chosen by loop number. It takes the shared serial or Ethernet control from MainStartup,
' depending on whether the address text contains "Slave", then sets it up and connects only if it
' is not already connected. After a single write it polls the busy flag a bounded number of times
' and reports failures by message box instead of returning them.
Imports System.IO.Ports
Imports Microsoft.Office.Interop.Excel
Imports AxMBAXPLib
Public Class PMControl
    Public Shared Sub Mode(ByVal SetupInfoTemp As SetupInfo, ByVal LoopNum As String, ByVal CMValue As String)

        Dim j As Integer
        Dim ModeReg As Short
        Dim SetpointReg As Integer
        Dim AxMbaxp As New AxMBAXP
        Dim PartsStr() As String
        If SetupInfoTemp.IPAddress.ToString().Contains("Slave") Then
            AxMbaxp = MainStartup.AxMbaxp51Serial
            ' Any baud rate other than 19200 takes the second code, so only two settings are
            ' possible.
            If SetupInfoTemp.BaudRate = 19200 Then
                AxMbaxp.BaudRate = 7
            Else
                AxMbaxp.BaudRate = 5
            End If
            AxMbaxp.ProtocolMode = 0 'rtu
            AxMbaxp.Parity = 0 'none
            AxMbaxp.StopBits = 0
            AxMbaxp.DataBits = 1
            AxMbaxp.Connection = SetupInfoTemp.ComPort
        Else
            AxMbaxp = MainStartup.AxMbaxp1
            If SetupInfoTemp.IPAddress = "" Then
                SetupInfoTemp.IPAddress = "192.168.0.222"

            End If
            PartsStr = SetupInfoTemp.IPAddress.ToString.Split(".")
            ' A non-numeric part or fewer than four parts is passed on to the caller before any
            ' connection is opened.
            Try
                AxMbaxp.IPAddr1 = Integer.Parse(PartsStr(0))
                AxMbaxp.IPAddr2 = Integer.Parse(PartsStr(1))
                AxMbaxp.IPAddr3 = Integer.Parse(PartsStr(2))
                AxMbaxp.IPAddr4 = Integer.Parse(PartsStr(3))
                AxMbaxp.ConnectTimeout = 5000
            Catch
                Throw
            End Try
        End If
        ' The shared flag means the key is applied only on the first call in the process.
        If MainStartup.LicenseFlag = False Then
            AxMbaxp.LicenseKey("XXXX-XXXX-XXXX-XXXX-XXXX-XXXX")
            MainStartup.LicenseFlag = True
        End If

        AxMbaxp.ConnectTimeout = 5000

        If (AxMbaxp.IsConnected() = False) Then
            AxMbaxp.OpenConnection()
        End If

        ' A command or loop value outside the listed cases leaves that variable at zero, and the
        ' write still goes ahead.
        Select Case CMValue
            Case "0" 'open
                ModeReg = 62
            Case "1" 'close
                ModeReg = 10
            Case "2" 'stop
                ModeReg = 54

        End Select
        Select Case LoopNum
            Case "1"
                SetpointReg = 2360
            Case "2"
                SetpointReg = 2430
        End Select

        AxMbaxp.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, SetpointReg, MainStartup.UpdateRate0)
        AxMbaxp.Register(0, 0) = ModeReg
        AxMbaxp.UpdateOnce(0)
        j = 0
        ' The loop spins without waiting, so the time it allows depends on how fast IsBusy
        ' returns. The result below is read even after the limit is reached.
        While AxMbaxp.IsBusy(0) And j < MainStartup.TimeoutCount
            j += 1
            If j = MainStartup.TimeoutCount Then
                MessageBox.Show("85-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
            End If
        End While
        If AxMbaxp.GetResult(0) <> 0 And AxMbaxp.GetResult(0) <> 23 Then

            MessageBox.Show("Communication Error While Sending Setpoint, Error:" & AxMbaxp.GetResult(0).ToString)


        End If
        MainStartup.Close()
    End Sub

End Class
