''' <summary>
''' Shared helper for the F4T counterpart of D4TConfigure.D4TValues: it reads the controller's
''' part number for the setup edit form (F4TValues) and for the add form (InitConfig).
''' </summary>
Public Class Configure
    ''' <summary>
    ''' Reads the part number (15 registers from address 16, one character each) into
    ''' F4TPartNumLbl. Its twelfth character is the loop configuration code kept in F4TConfig,
    ''' which SetupExit2 and SaveSettings read. A failed read leaves the label empty and F4TConfig
    ''' as it was.
    ''' </summary>
    Public Shared Sub F4TValues(ByVal SetupInfoTemp As SetupInfo, ByVal ControlMain As Main1, ByVal SetupEdit As SetupEdit, ByRef ComPort As AxMBAXPLib.AxMbaxp)
        Dim Part As String = PartNumber(ComPort, SetupInfoTemp)
        If Part <> "" Then SetupEdit.F4TConfig = Part.Substring(11, 1)
        SetupEdit.F4TPartNumLbl.Text = Part
    End Sub

    ''' <summary>
    ''' The part number read through ComPort (opened when closed), or "" when the read fails.
    ''' </summary>
    Public Shared Function PartNumber(ByRef ComPort As AxMBAXPLib.AxMbaxp, ByVal SetupInfoTemp As SetupInfo) As String
        Dim Part As String = ""
        If Not ComPort.IsConnected() Then
            ComPort.OpenConnection()
        End If
        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 16, 15, MainStartup.UpdateRate0)
        ComPort.UpdateOnce(0)
        If WaitFor.F4CommOK(ComPort) = True Then
            For i = 0 To 14
                Part = Part + Chr(ComPort.Register(0, i))
            Next i
        End If
        Return Part
    End Function
End Class
