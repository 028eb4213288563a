''' <summary>
''' Shows one polled result on a station's windows. The link's ResultOk handlers (CommOK.Values
''' and the serial round-robin in MainStartup.SerialResultOk.vb) call UpdateDisplays for every handle after
''' ProfileSerialGUI has taken the profile handles; this class takes the live process values that
''' ReadAllParameters and ChangeMain define:
'''   1, 2, 3, 113, 114, 115  zone 1 to 6 process values (ControlMain.ZonePVn, ZoneValue1..4,
'''                           Control1.PV1..4),
'''   25, 26, 109, 110        loop 1 to 4 closed-loop setpoints (SPValue1..4, Control1.ClosedLoopSP1..4),
'''   92 to 95                loop 1 to 4 working setpoints (CurSPValue1..4),
'''   29, 30, 107, 108        loop 1 to 4 heat output % (PIDHeatValue1..4, Control1.Power1..4),
'''   19, 23                  loop 1 and 2 cool output % (PIDCoolValue1..2, Control1.CoolPower1..2),
'''   122 to 157              Tune: PID blocks, cascade outer values, autotune setpoint and status,
'''   42 to 49, 50 to 55      alarm 1 to 8 setpoints (Alarm1, Alarm2), alarm 3 to 8 states (panel,
'''                           Alarm1, Alarm2),  31, 118  limit temperatures,
'''   165 to 168              Open Loop detection states,  98 to 105  Variables 5 to 12,
'''   200 to 223              Analog input values,
'''   84 to 87, 88 to 91      Static Setpoint ramp rates, ramp actions and scales (Control1),
'''   224 to 231, 164, 169 to 179, 181 to 183, 196  a D4T's monitor values (MonitorValues.ValueLbl11..64),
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
                Case 224 To 231, 164, 181 To 183, 196, 169 To 179
                    ' A D4T's monitors 1 to 24 (D4TReadMonitor's order), each a float, go to the Monitor
                    ' Values window (ValueLbl11..14 for 1 to 4, ... ValueLbl61..64 for 21 to 24).
                    If SetupInfoTemp.F4ChannelNumber = 8 Then
                        Dim Monitor As Integer = Array.IndexOf(New Integer() {224, 225, 226, 227, 228, 229, 230, 231, 164, 181, 182, 183, 196, 169, 170, 171, 172, 173, 174, 175, 176, 177, 178, 179}, EventHandle)
                        MonitorValues.Controls.Find("ValueLbl" & (Monitor \ 4 + 1) & (Monitor Mod 4 + 1), True)(0).Text = String.Format("{0:0.0}", ComPort.Float(EventHandle, 0))
                        Exit Sub
                    End If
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
                        ' The web page "/data" reads loops 1 and 2 from the station's row of WebGridView2.
                        If Zone <= 2 Then MainStartup.WebGridView2.Rows(SetupInfoTemp.F4TRowNumber).Cells("PV" & Zone).Value = Choose(Zone, ControlMain.Zone1Lbl, ControlMain.Zone2Lbl).Text & "=" & Shown
                    End If
                Case 25, 26, 109, 110
                    Dim LoopNo As Integer = If(EventHandle < 100, EventHandle - 24, EventHandle - 106)
                    Dim Shown As String = FormatValue(ComPort, EventHandle, SetupInfoTemp, ControlMain, LoopNo) & " " & UnitOf(SetupInfoTemp, LoopNo)
                    Choose(LoopNo, ControlMain.SPValue1, ControlMain.SPValue2, ControlMain.SPValue3, ControlMain.SPValue4).Text = Shown
                    Choose(LoopNo, ControlMain.SP1Value, ControlMain.SP2Value, ControlMain.SP3Value, ControlMain.SP4Value).Text = Shown
                    If Control IsNot Nothing Then Choose(LoopNo, Control.ClosedLoopSP1, Control.ClosedLoopSP2, Control.ClosedLoopSP3, Control.ClosedLoopSP4).Text = Shown
                    If LoopNo <= 2 Then MainStartup.WebGridView2.Rows(SetupInfoTemp.F4TRowNumber).Cells("SP" & LoopNo).Value = Choose(LoopNo, ControlMain.SPLbl1, ControlMain.SPLbl2).Text & "=" & Shown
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
                Case 122, 123, 124, 125
                    ' Tune: a loop's PID block of floats, from IntAddr for an F4T (integral,
                    ' derivative, dead band, heat and cool band) and from HeatPBAddr for a PM;
                    ' channels 1 to 9 lay this slot out otherwise (1 to 3 in single registers).
                    If Tune Is Nothing Or (SetupInfoTemp.F4ChannelNumber > 0 And SetupInfoTemp.F4ChannelNumber < 10) Then Exit Sub
                    Dim LoopNo As Integer = EventHandle - 121
                    Dim At() As Integer = If(SetupInfoTemp.F4ChannelNumber = 0, {0, 1, 2, 3, 5}, {2, 3, 4, 0, 1})
                    Choose(LoopNo, Tune.IntLbl1, Tune.IntLbl2, Tune.IntLbl3, Tune.IntLbl4).Text = String.Format("{0:0}", ComPort.Float(EventHandle, At(0)))
                    Choose(LoopNo, Tune.DerLbl1, Tune.DerLbl2, Tune.DerLbl3, Tune.DerLbl4).Text = String.Format("{0:0}", ComPort.Float(EventHandle, At(1)))
                    Choose(LoopNo, Tune.DeadBandLbl1, Tune.DeadBandLbl2, Tune.DeadBandLbl3, Tune.DeadBandLbl4).Text = String.Format("{0:0}", ComPort.Float(EventHandle, At(2)))
                    Choose(LoopNo, Tune.HeatPBLbl1, Tune.HeatPBLbl2, Tune.HeatPBLbl3, Tune.HeatPBLbl4).Text = String.Format("{0:0}", ComPort.Float(EventHandle, At(3)))
                    Choose(LoopNo, Tune.CoolPBLbl1, Tune.CoolPBLbl2, Tune.CoolPBLbl3, Tune.CoolPBLbl4).Text = String.Format("{0:0}", ComPort.Float(EventHandle, At(4)))
                Case 127, 131
                    ' Tune: the cascade outer loop's heat and cool band, integral and derivative.
                    If Tune Is Nothing Then Exit Sub
                    Dim Outer() As Label = If(EventHandle = 127, {Tune.OuterHeatPBLbl1, Tune.OuterCoolPBLbl1, Tune.OuterIntLbl1, Tune.OuterDerLbl1}, {Tune.OuterHeatPBLbl2, Tune.OuterCoolLbl2, Tune.OuterIntLbl2, Tune.OuterDerLbl2})
                    For i As Integer = 0 To 3
                        Outer(i).Text = String.Format("{0:0}", ComPort.Float(EventHandle, i))
                    Next
                Case 154, 157
                    ' Tune: the cascade outer dead band and range low and high.
                    If Tune Is Nothing Then Exit Sub
                    Dim Outer() As Label = If(EventHandle = 154, {Tune.OuterDBLbl1, Tune.RangeLowLbl1, Tune.RangeHighLbl1}, {Tune.OuterDBLbl2, Tune.RangeLowLbl2, Tune.RangeHighLbl2})
                    For i As Integer = 0 To 2
                        Outer(i).Text = String.Format("{0:0}", ComPort.Float(EventHandle, i))
                    Next
                Case 142, 143, 144, 145
                    ' Tune: the autotune setpoint.
                    If Tune Is Nothing Then Exit Sub
                    Choose(EventHandle - 141, Tune.AutoTuneLbl1, Tune.AutoTuneLbl2, Tune.AutoTuneLbl3, Tune.AutoTuneLbl4).Text = String.Format("{0:0}", ComPort.Float(EventHandle, 0))
                Case 150, 151, 152, 153
                    ' Tune: the autotune status word as the controller gives it.
                    If Tune Is Nothing Then Exit Sub
                    Choose(EventHandle - 149, Tune.AutoStatusValue1, Tune.AutoStatusValue2, Tune.AutoStatusValue3, Tune.AutoStatusValue4).Text = CStr(ComPort.Register(EventHandle, 0))
                Case 42 To 49
                    ' Alarms 1 to 8: the high and low setpoints (floats), in the Alarms 1-4 and
                    ' 5-8 windows; channels 1 to 3 hold them in single registers of their own.
                    If SetupInfoTemp.F4ChannelNumber > 0 And SetupInfoTemp.F4ChannelNumber < 4 Then Exit Sub
                    Dim AlarmNo As Integer = EventHandle - 41
                    Dim Window As Form = If(AlarmNo < 5, CType(Alarm1, Form), Alarm2)
                    If Window Is Nothing Then Exit Sub
                    Window.Controls.Find("HighAlarmLabel" & AlarmNo, True)(0).Text = String.Format("{0:0.0}", ComPort.Float(EventHandle, 0))
                    Window.Controls.Find("LowAlarmLabel" & AlarmNo, True)(0).Text = String.Format("{0:0.0}", ComPort.Float(EventHandle, 1))
                Case 50 To 55
                    ' Alarms 3 to 8: the state word, on the panel and in the Alarms 1-4 or 5-8 window.
                    Dim AlarmNo As Integer = EventHandle - 47
                    ShowState(ControlMain.Controls.Find("AlarmStatus" & AlarmNo, True)(0), ComPort.Register(EventHandle, 0))
                    Dim Window As Form = If(AlarmNo < 5, CType(Alarm1, Form), Alarm2)
                    If Window IsNot Nothing Then ShowState(Window.Controls.Find("AlarmStatus" & AlarmNo, True)(0), ComPort.Register(EventHandle, 0))
                Case 31, 118
                    ' Limit: the limit's temperature, on the panel and in the Limit window.
                    Dim Shown As String = FormatValue(ComPort, EventHandle, SetupInfoTemp, ControlMain, 1) & " " & UnitOf(SetupInfoTemp, 1)
                    If EventHandle = 118 Then
                        ControlMain.LimitValue2.Text = Shown
                    Else
                        ControlMain.LimitValue1.Text = Shown
                        If Limit IsNot Nothing Then Limit.LimitTemp1.Text = Shown
                    End If
                Case 165, 166, 167, 168
                    ' Open Loop: the detection state of loops 1 to 4.
                    If OpenLoop Is Nothing Then Exit Sub
                    ShowState(Choose(EventHandle - 164, OpenLoop.OpenLoopStatusLbl1, OpenLoop.OpenLoopStatusLbl2, OpenLoop.OpenLoopStatusLbl3, OpenLoop.OpenLoopStatusLbl4), ComPort.Register(EventHandle, 0))
                Case 98 To 105
                    ' Variables 5 to 12: the digital state (63 on, 62 off) and, two registers
                    ' on, the analog value.
                    If Variables Is Nothing Then Exit Sub
                    Dim VarNo As String = CStr(EventHandle - 93)
                    Dim VarBtn As Control = Variables.Controls.Find("VarBtn" & VarNo, True)(0)
                    VarBtn.Text = If(ComPort.Register(EventHandle, 0) = 63, "ON", "OFF")
                    VarBtn.ForeColor = If(VarBtn.Text = "ON", Color.ForestGreen, Color.Black)
                    Variables.Controls.Find("AnalogLbl" & VarNo, True)(0).Text = ComPort.Float(EventHandle, 1).ToString()
                Case 200 To 223
                    ' Analog: input c of slot r comes as 200 + 4 (r - 1) + (c - 1).
                    If Analog Is Nothing Then Exit Sub
                    Dim Input As Integer = EventHandle - 200
                    Analog.Controls.Find("AinValueLbl" & CStr(Input \ 4 + 1) & CStr(Input Mod 4 + 1), True)(0).Text = ComPort.Float(EventHandle, 0).ToString("F" & SetupInfoTemp.AnalogScale)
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

    ''' <summary>
    ''' Shows a controller state word on a label with the texts and colours ProfileSerialGUI uses
    ''' for alarm 1: 7 High Process, 8 Low Process, 61 Safe, 88 Start Up, 12 Blocked, 28 Error.
    ''' </summary>
    Private Shared Sub ShowState(Shown As Control, State As Integer)
        Select Case State
            Case 7, 8 : Shown.Text = If(State = 7, "High Process", "Low Process") : Shown.BackColor = Color.DarkRed : Shown.ForeColor = Color.White
            Case 61 : Shown.Text = "Safe" : Shown.BackColor = Color.ForestGreen : Shown.ForeColor = Color.White
            Case 88, 12 : Shown.Text = If(State = 88, "Start Up", "Blocked") : Shown.BackColor = Color.White : Shown.ForeColor = Color.Black
            Case 28 : Shown.Text = "Error" : Shown.BackColor = Color.Red : Shown.ForeColor = Color.White
            Case Else : Shown.Text = "Unknown" : Shown.BackColor = Color.White : Shown.ForeColor = Color.Black
        End Select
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
