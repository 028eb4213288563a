''' <summary>
''' Shows one polled result on a station's windows. The link's ResultOk handlers (CommOK.Values
''' and the serial round-robin in mainStartup.5.vb) call UpdateDisplays for every handle after
''' ProfileSerialGUI has taken the profile handles; this class takes the live process values that
''' ReadAllParameters and ChangeMain define:
'''   1, 2, 3, 113, 114, 115  zone 1 to 6 process values (ControlMain.ZonePVn, ZoneValue1..4,
'''                           Control1.PV1..4),
'''   25, 26, 109, 110        loop 1 to 4 closed-loop setpoints (SPValue1..4, Control1.ClosedLoopSP1..4),
'''   92 to 95                loop 1 to 4 working setpoints (CurSPValue1..4),
'''   29, 30, 107, 108        loop 1 to 4 heat output % (PIDHeatValue1..4, Control1.Power1..4),
'''   19, 23                  loop 1 and 2 cool output % (PIDCoolValue1..2, Control1.CoolPower1..2),
'''   180                     the MCT4 block, copied to ControlMain.MCT4Data for MCT4ModbusProcessor,
'''   232, 233, 234           the cycle markers: each one counts one finished pass in
'''                           SerialComsFinished, which CommOK uses to move to the next controller.
''' An F4T (channel 0) sends floats (two registers); the other controllers send one register scaled
''' by the loop's F4Divisor. MCT4 stations (channel 20) show their values through the data model
''' bindings, so only the block and the markers are handled for them.
''' </summary>
Public Class UpdateGUI

    Public Shared Sub UpdateDisplays(ComPort As AxMBAXPLib.AxMbaxp, EventHandle As Integer, SetupInfoTemp As SetupInfo, ControlMain As Main1,
                                     Control As Control1, Alarm1 As Alarm1, Alarm2 As Alarm2, Limit As Limit, Profile1 As Profile1, Tune As Tune,
                                     RowNum As Integer, SetupGraph As SetupGraph, DataLogSetup As DataLogSetup, ProfileEditor As ProfileEditor,
                                     Variables As Variables, Analog As Analog, OpenLoop As OpenLoop, ByRef SerialComsFinished As Integer)
        Try
            If EventHandle = 0 Or SetupInfoTemp Is Nothing Or ControlMain Is Nothing Then Exit Sub

            Select Case EventHandle
                Case 232, 233, 234
                    SerialComsFinished += 1
                    Exit Sub
                Case 180
                    If SetupInfoTemp.F4ChannelNumber = 20 Then
                        For i As Integer = 0 To ControlMain.MCT4Data.Length - 1
                            ControlMain.MCT4Data(i) = ComPort.Register(180, i)
                        Next
                    End If
                    Exit Sub
            End Select
            ' MCT4 values reach the panel through the data model only.
            If SetupInfoTemp.F4ChannelNumber = 20 Then Exit Sub

            Select Case EventHandle
                Case 1, 2, 3, 113, 114, 115
                    Dim Zone As Integer = If(EventHandle < 4, EventHandle, EventHandle - 109)
                    Dim Text As String = FormatValue(ComPort, EventHandle, SetupInfoTemp, ControlMain, Math.Min(Zone, 4))
                    Select Case Zone
                        Case 1 : ControlMain.ZonePV1 = Text
                        Case 2 : ControlMain.ZonePV2 = Text
                        Case 3 : ControlMain.ZonePV3 = Text
                        Case 4 : ControlMain.ZonePV4 = Text
                        Case 5 : ControlMain.ZonePV5 = Text
                        Case 6 : ControlMain.ZonePV6 = Text
                    End Select
                    If Zone <= 4 Then
                        Dim Shown As String = Text & " " & UnitOf(SetupInfoTemp, Zone)
                        Choose(Zone, ControlMain.ZoneValue1, ControlMain.ZoneValue2, ControlMain.ZoneValue3, ControlMain.ZoneValue4).Text = Shown
                        Choose(Zone, ControlMain.PVValue1, ControlMain.PVValue2, ControlMain.PVValue3, ControlMain.PVValue4).Text = Shown
                        If Control IsNot Nothing Then Choose(Zone, Control.PV1, Control.PV2, Control.PV3, Control.PV4).Text = Shown
                    End If
                Case 25, 26, 109, 110
                    Dim LoopNo As Integer = If(EventHandle < 100, EventHandle - 24, EventHandle - 106)
                    Dim Shown As String = FormatValue(ComPort, EventHandle, SetupInfoTemp, ControlMain, LoopNo) & " " & UnitOf(SetupInfoTemp, LoopNo)
                    Choose(LoopNo, ControlMain.SPValue1, ControlMain.SPValue2, ControlMain.SPValue3, ControlMain.SPValue4).Text = Shown
                    Choose(LoopNo, ControlMain.SP1Value, ControlMain.SP2Value, ControlMain.SP3Value, ControlMain.SP4Value).Text = Shown
                    If Control IsNot Nothing Then Choose(LoopNo, Control.ClosedLoopSP1, Control.ClosedLoopSP2, Control.ClosedLoopSP3, Control.ClosedLoopSP4).Text = Shown
                Case 92, 93, 94, 95
                    Dim LoopNo As Integer = EventHandle - 91
                    Choose(LoopNo, ControlMain.CurSPValue1, ControlMain.CurSPValue2, ControlMain.CurSPValue3, ControlMain.CurSPValue4).Text =
                        FormatValue(ComPort, EventHandle, SetupInfoTemp, ControlMain, LoopNo) & " " & UnitOf(SetupInfoTemp, LoopNo)
                Case 29, 30, 107, 108
                    Dim LoopNo As Integer = If(EventHandle < 100, EventHandle - 28, EventHandle - 104)
                    Dim Shown As String = FormatPercent(ComPort, EventHandle, SetupInfoTemp) & "%"
                    Choose(LoopNo, ControlMain.PIDHeatValue1, ControlMain.PIDHeatValue2, ControlMain.PIDHeatValue3, ControlMain.PIDHeatValue4).Text = Shown
                    If Control IsNot Nothing Then Choose(LoopNo, Control.Power1, Control.Power2, Control.Power3, Control.Power4).Text = Shown
                    If SetupInfoTemp.F4ChannelNumber = 0 Then
                        ' An F4T's block goes on to the cool output % (CoolPowerNAddr), its second float.
                        Dim Cool As String = String.Format("{0:0.0}", ComPort.Float(EventHandle, 1)) & "%"
                        Choose(LoopNo, ControlMain.PIDCoolValue1, ControlMain.PIDCoolValue2, ControlMain.PIDCoolValue3, ControlMain.PIDCoolValue4).Text = Cool
                        If Control IsNot Nothing Then Choose(LoopNo, Control.CoolPower1, Control.CoolPower2, Control.CoolPower3, Control.CoolPower4).Text = Cool
                    End If
                Case 19, 23
                    Dim LoopNo As Integer = If(EventHandle = 19, 1, 2)
                    Dim Shown As String = FormatPercent(ComPort, EventHandle, SetupInfoTemp) & "%"
                    Choose(LoopNo, ControlMain.PIDCoolValue1, ControlMain.PIDCoolValue2).Text = Shown
                    If Control IsNot Nothing Then Choose(LoopNo, Control.CoolPower1, Control.CoolPower2).Text = Shown
                Case 84, 85, 86, 87
                    If Control IsNot Nothing Then Choose(EventHandle - 83, Control.RampRateLbl1, Control.RampRateLbl2, Control.RampRateLbl3, Control.RampRateLbl4).Text = FormatValue(ComPort, EventHandle, SetupInfoTemp, ControlMain, EventHandle - 83)
                Case 88, 89, 90, 91
                    ' Ramp action (first register: 62, 88, 85, 13) and ramp scale (third: 39 hours,
                    ' 57 minutes) in the Static Setpoint lists, with its guard down so nothing is
                    ' written back.
                    If Control IsNot Nothing Then
                        Dim Loaded As Boolean = Control.IsLoaded
                        Control.IsLoaded = False
                        Choose(EventHandle - 87, Control.RampActionCmboBx1, Control.RampActionCmboBx2, Control.RampActionCmboBx3, Control.RampActionCmboBx4).SelectedIndex = Array.IndexOf(New Integer() {62, 88, 85, 13}, CInt(ComPort.Register(EventHandle, 0)))
                        Choose(EventHandle - 87, Control.RampScaleCmboBx1, Control.RampScaleCmboBx2, Control.RampScaleCmboBx3, Control.RampScaleCmboBx4).SelectedIndex = Array.IndexOf(New Integer() {39, 57}, CInt(ComPort.Register(EventHandle, 2)))
                        Control.IsLoaded = Loaded
                    End If
            End Select
        Catch ex As Exception
            ' A result that cannot be shown leaves the previous value on screen; the next poll
            ' tries again.
        End Try
    End Sub

    Private Shared Function UnitOf(SetupInfoTemp As SetupInfo, LoopNo As Integer) As String
        Select Case LoopNo
            Case 1 : Return Convert.ToString(SetupInfoTemp.Unit1)
            Case 2 : Return Convert.ToString(SetupInfoTemp.Unit2)
            Case 3 : Return Convert.ToString(SetupInfoTemp.Unit3)
            Case Else : Return Convert.ToString(SetupInfoTemp.Unit4)
        End Select
    End Function

    ''' <summary>
    ''' The process value or setpoint of a result with one decimal: the float for an F4T, else
    ''' the register divided by the loop's F4Divisor (a divisor of 0 counts as 1).
    ''' </summary>
    Public Shared Function FormatValue(ComPort As AxMBAXPLib.AxMbaxp, EventHandle As Integer, SetupInfoTemp As SetupInfo, ControlMain As Main1, LoopNo As Integer) As String
        If SetupInfoTemp.F4ChannelNumber = 0 Then
            Return String.Format("{0:0.0}", ComPort.Float(EventHandle, 0))
        End If
        Dim Divisor As Integer = Choose(Math.Min(LoopNo, 3), ControlMain.F4Divisor1, ControlMain.F4Divisor2, ControlMain.F4Divisor3)
        If Divisor = 0 Then Divisor = 1
        Return String.Format("{0:0.0}", CDbl(ComPort.Register(EventHandle, 0)) / Divisor)
    End Function

    Private Shared Function FormatPercent(ComPort As AxMBAXPLib.AxMbaxp, EventHandle As Integer, SetupInfoTemp As SetupInfo) As String
        If SetupInfoTemp.F4ChannelNumber = 0 Then
            Return String.Format("{0:0.0}", ComPort.Float(EventHandle, 0))
        End If
        Return String.Format("{0:0.0}", CDbl(ComPort.Register(EventHandle, 0)))
    End Function

End Class
