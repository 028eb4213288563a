' Polls a temperature controller on each FastTimer tick and appends four readings for one selected
' control loop to the FastChart trend: process value, current setpoint, target setpoint and output
' percentage. It also keeps the chart's time axis and range slider in step with the growing data.
' Each tick first measures the gap since the previous tick with StopWatch1. In GraphMode 0 it then
' scrolls the X axis. Next it resolves register addresses from SetupInfoTemp and the loop combo
' box, then runs the reads on ComPort in a fixed order, charting each only when WaitFor.F4CommOK
' passes. Every exception is swallowed, so a failing step silently ends that tick or that block.
Imports System.Data.OleDb
Imports System.Resources
Imports System.Net.Mail
Imports System.Text.RegularExpressions
Imports System.Windows.Forms.DataVisualization.Charting
Imports Microsoft.Office.Interop
Imports System.Data.SqlClient
Partial Public Class Main1
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Runs once per FastTimer tick. The outer Try has an empty Catch, so any exception ends the
    ''' tick quietly. It also skips the StopWatch1 restart at the bottom, which leaves the watch
    ''' stopped, and the next tick then reports the same elapsed time again.
    ''' </summary>
    Private Sub FastTimer_Tick(sender As Object, e As EventArgs) Handles FastTimer.Tick
        Try
            ' Samples only when trending is off, or when it is on and the profile status label
            ' reads "Running". In both cases the graph must not show "Paused". When this test
            ' fails the stopwatch keeps running, so the next measured gap includes the skipped
            ' ticks.
            If ((FastChart.TrendEnableFlag = False Or (FastChart.TrendEnableFlag = True And ProfileStatusValue1.Text = "Running")) AndAlso FastChart.GraphStatLbl.Text <> "Paused") Then
                StopWatch1.Stop()
                ' Elapsed time counts from the restart at the end of the previous sampled tick, so
                ' MaxTime is the idle gap between ticks and does not include this tick's own work.
                MaxTime = StopWatch1.ElapsedMilliseconds
                ' Captures the FastChart axis maximum before the scrolling block below may move
                ' it, so Chart3Accumulator holds the value from before this tick.
                Chart3Accumulator = FastChart.Chart1.ChartAreas(0).AxisX.Maximum
                FastChart.TimeLbl.Text = MaxTime.ToString
                ' MaxTimeOld only ever grows, keeping the largest gap seen so far.
                If (MaxTime > MaxTimeOld) Then
                    MaxTimeOld = MaxTime
                End If
                Dim DateTemp As Date = Date.Now
                ' The end-time label is only refreshed in GraphMode 0. Its format is the
                ' configured date format followed by 24-hour time.
                If (FastChart.GraphMode = 0) Then
                    FastChart.MaxTimeLbl.Text = "End: " & DateTemp.ToString(DataLogSettingsTemp.DateFormat & " HH:mm:ss")
                End If
                Dim UnixSeconds As Double = DateTemp.ToOADate
                Dim InputRegAddr As Integer = 0
                Dim Loop1InputRegAddr As String = ""
                Dim SPReg As Integer = 0
                Dim SPoutputReg As Integer = 0
                Dim SPUnit As String = ""
                Dim F4NumberFormat As Integer = 0
                Dim TargetSPx As String = ""
                Dim F4TargetSPx As String = ""
                Dim PIDHeatx As String = ""
                Dim DataString As String = ""
                Dim DateValue As List(Of DateTime)
                DateValue = New List(Of DateTime)
                Dim MaxDate As DateTime = DateTime.FromOADate(Chart1.ChartAreas(0).AxisX.Maximum)
                Try
                    If (FastChart.GraphMode = 0) Then
                        ' X values are OLE Automation dates, counted in days, so this compares the
                        ' current time against the right edge of the visible window. The axis
                        ' scrolls only once the newest sample would fall past that edge.
                        If (DateTemp.ToOADate > FastChart.Chart1.ChartAreas(0).AxisX.Maximum) Then
                            Dim OldMaximum As Double = FastChart.Chart1.ChartAreas(0).AxisX.Maximum
                            FastChart.Chart1.ChartAreas(0).AxisX.Maximum = DateTemp.ToOADate
                            ' The first assignment is overwritten, so the new right edge sits 2
                            ' seconds past now. Example: old maximum 10:00:00, now 10:00:01, new
                            ' maximum 10:00:03. The minimum below then moves forward by the same 3
                            ' seconds.
                            FastChart.Chart1.ChartAreas(0).AxisX.Maximum = DateTemp.AddMilliseconds(2000).ToOADate
                            Dim TempMaxChats As Integer = 0
                            Dim SliderRange As Integer = DoubleTrackBar1.Maximum - 1
                            ' Maps the left slider value onto an 864-pixel span by integer
                            ' division. Example: Maximum 501 and ValueLeft 51 give 51*864 = 44064,
                            ' then 44064 \ 500 = 88 pixels. If Maximum is 1 the divisor is 0, and
                            ' the division throws. The empty Catch then skips the rest of this
                            ' block, including the minimum shift.
                            Dim SliderPosition As Integer = (DoubleTrackBar1.ValueLeft * 864) \ SliderRange
                            Dim LeftValue As DataPoint
                            ' Once there are more than 15 points, the left label shows the time of
                            ' day of the point at index ValueLeft. It is placed 26 pixels left of
                            ' the computed slider offset.
                            If (Chart1.Series(TempMaxChats).Points.Count > 15) Then
                                LeftValue = FastChart.Chart1.Series(TempMaxChats).Points(DoubleTrackBar1.ValueLeft)
                                FastChart.LeftValueLbl.Text = DateTime.FromOADate(LeftValue.XValue).ToString("HH:mm:ss")
                                FastChart.LeftValueLbl.Left = SliderPosition + DoubleTrackBar1.Left - 26
                            End If
                            ' Moves the minimum forward by the same amount as the maximum so
                            ' the visible span keeps its width. The two shifts must stay equal or
                            ' the window will widen or narrow on every scroll.
                            FastChart.Chart1.ChartAreas(0).AxisX.Minimum = FastChart.Chart1.ChartAreas(0).AxisX.Minimum + (FastChart.Chart1.ChartAreas(0).AxisX.Maximum - OldMaximum)
                        End If
                    End If
                Catch
                End Try
                DateValue.Add(DateTemp)

                ' Picks the register that holds the process value. With F4ChannelNumber 0 the
                ' choice depends on the F4TConfig code and the loop selected in the combo box. If
                ' no case matches, InputRegAddr stays 0 and the read below targets register 0.
                If (SetupInfoTemp.F4ChannelNumber = 0) Then
                    Select Case SetupInfoTemp.F4TConfig
                        ' Config "1" always uses ZoneTempAddr1, whatever loop is selected.
                        Case "1"
                            InputRegAddr = ZoneTempAddr1
                        Case "2"
                            ' Each loop case falls through to the first loop, at or after the
                            ' selected index, whose flag is "YES". Example: index 0 with Loop1
                            ' "NO" and Loop2 "YES" reads ZoneTempAddr2. An index beyond the loops
                            ' that exist leaves the address at 0.
                            Select Case FastChart.LoopNameCmBx.SelectedIndex
                                Case 0
                                    If (SetupInfoTemp.Loop1 = "YES") Then
                                        InputRegAddr = ZoneTempAddr1
                                    ElseIf (SetupInfoTemp.Loop2 = "YES") Then
                                        InputRegAddr = ZoneTempAddr2
                                    End If
                                Case 1
                                    If (SetupInfoTemp.Loop2 = "YES") Then
                                        InputRegAddr = ZoneTempAddr2
                                    End If
                            End Select
                        Case "3"
                            Select Case FastChart.LoopNameCmBx.SelectedIndex
                                Case 0
                                    If (SetupInfoTemp.Loop1 = "YES") Then
                                        InputRegAddr = ZoneTempAddr1
                                    ElseIf (SetupInfoTemp.Loop2 = "YES") Then
                                        InputRegAddr = ZoneTempAddr2
                                    ElseIf (SetupInfoTemp.Loop3 = "YES") Then
                                        InputRegAddr = ZoneTempAddr3
                                    End If
                                Case 1
                                    If (SetupInfoTemp.Loop2 = "YES") Then
                                        InputRegAddr = ZoneTempAddr2
                                    ElseIf (SetupInfoTemp.Loop3 = "YES") Then
                                        InputRegAddr = ZoneTempAddr3
                                    End If
                                Case 2
                                    If (SetupInfoTemp.Loop3 = "YES") Then
                                        InputRegAddr = ZoneTempAddr3
                                    End If
                            End Select
                        Case "4"
                            Select Case FastChart.LoopNameCmBx.SelectedIndex
                                Case 0
                                    If (SetupInfoTemp.Loop1 = "YES") Then
                                        InputRegAddr = ZoneTempAddr1
                                    ElseIf (SetupInfoTemp.Loop2 = "YES") Then
                                        InputRegAddr = ZoneTempAddr2
                                    ElseIf (SetupInfoTemp.Loop3 = "YES") Then
                                        InputRegAddr = ZoneTempAddr3
                                    ElseIf (SetupInfoTemp.Loop4 = "YES") Then
                                        InputRegAddr = ZoneTempAddr4
                                    End If
                                Case 1
                                    If (SetupInfoTemp.Loop2 = "YES") Then
                                        InputRegAddr = ZoneTempAddr2
                                    ElseIf (SetupInfoTemp.Loop3 = "YES") Then
                                        InputRegAddr = ZoneTempAddr3
                                    ElseIf (SetupInfoTemp.Loop4 = "YES") Then
                                        InputRegAddr = ZoneTempAddr4
                                    End If
                                Case 2
                                    If (SetupInfoTemp.Loop3 = "YES") Then
                                        InputRegAddr = ZoneTempAddr3
                                    ElseIf (SetupInfoTemp.Loop4 = "YES") Then
                                        InputRegAddr = ZoneTempAddr4
                                    End If
                                Case 3
                                    If (SetupInfoTemp.Loop4 = "YES") Then
                                        InputRegAddr = ZoneTempAddr4
                                    End If
                            End Select
                        ' Config "6" only resolves for index 0 with Loop1 enabled.
                        Case "6"
                            Select Case FastChart.LoopNameCmBx.SelectedIndex
                                Case 0
                                    If (SetupInfoTemp.Loop1 = "YES") Then
                                        InputRegAddr = ZoneTempAddr1
                                    End If
                            End Select
                        ' In configs "7", "8" and "9" the second loop reads ZoneTempAddr3, the
                        ' third ZoneTempAddr4 and the fourth ZoneTempAddr5. ZoneTempAddr2 is never
                        ' used for these codes.
                        Case "7"
                            Select Case FastChart.LoopNameCmBx.SelectedIndex
                                Case 0
                                    If (SetupInfoTemp.Loop1 = "YES") Then
                                        InputRegAddr = ZoneTempAddr1
                                    ElseIf (SetupInfoTemp.Loop2 = "YES") Then
                                        InputRegAddr = ZoneTempAddr3
                                    End If
                                Case 1
                                    If (SetupInfoTemp.Loop2 = "YES") Then
                                        InputRegAddr = ZoneTempAddr3
                                    End If
                            End Select
                        Case "8"
                            Select Case FastChart.LoopNameCmBx.SelectedIndex
                                Case 0
                                    If (SetupInfoTemp.Loop1 = "YES") Then
                                        InputRegAddr = ZoneTempAddr1
                                    ElseIf (SetupInfoTemp.Loop2 = "YES") Then
                                        InputRegAddr = ZoneTempAddr3
                                    ElseIf (SetupInfoTemp.Loop3 = "YES") Then
                                        InputRegAddr = ZoneTempAddr4
                                    End If
                                Case 1
                                    If (SetupInfoTemp.Loop2 = "YES") Then
                                        InputRegAddr = ZoneTempAddr3
                                    ElseIf (SetupInfoTemp.Loop3 = "YES") Then
                                        InputRegAddr = ZoneTempAddr4
                                    End If
                                Case 2
                                    If (SetupInfoTemp.Loop3 = "YES") Then
                                        InputRegAddr = ZoneTempAddr4
                                    End If
                            End Select
                        Case "9"
                            Select Case FastChart.LoopNameCmBx.SelectedIndex
                                Case 0
                                    If (SetupInfoTemp.Loop1 = "YES") Then
                                        InputRegAddr = ZoneTempAddr1
                                    ElseIf (SetupInfoTemp.Loop2 = "YES") Then
                                        InputRegAddr = ZoneTempAddr3
                                    ElseIf (SetupInfoTemp.Loop3 = "YES") Then
                                        InputRegAddr = ZoneTempAddr4
                                    ElseIf (SetupInfoTemp.Loop4 = "YES") Then
                                        InputRegAddr = ZoneTempAddr5
                                    End If
                                Case 1
                                    If (SetupInfoTemp.Loop2 = "YES") Then
                                        InputRegAddr = ZoneTempAddr3
                                    ElseIf (SetupInfoTemp.Loop3 = "YES") Then
                                        InputRegAddr = ZoneTempAddr4
                                    ElseIf (SetupInfoTemp.Loop4 = "YES") Then
                                        InputRegAddr = ZoneTempAddr5
                                    End If
                                Case 2
                                    If (SetupInfoTemp.Loop3 = "YES") Then
                                        InputRegAddr = ZoneTempAddr4
                                    ElseIf (SetupInfoTemp.Loop4 = "YES") Then
                                        InputRegAddr = ZoneTempAddr5
                                    End If
                                Case 3
                                    If (SetupInfoTemp.Loop4 = "YES") Then
                                        InputRegAddr = ZoneTempAddr5
                                    End If
                            End Select
                        ' In configs "A", "B" and "C" the second loop maps to ZoneTempAddr3, the
                        ' third to ZoneTempAddr5 and the fourth to ZoneTempAddr6.
                        Case "A"
                            Select Case FastChart.LoopNameCmBx.SelectedIndex
                                Case 0
                                    If (SetupInfoTemp.Loop1 = "YES") Then
                                        InputRegAddr = ZoneTempAddr1
                                    ElseIf (SetupInfoTemp.Loop2 = "YES") Then
                                        InputRegAddr = ZoneTempAddr3
                                    End If
                                Case 1
                                    If (SetupInfoTemp.Loop2 = "YES") Then
                                        InputRegAddr = ZoneTempAddr3
                                    End If

                            End Select
                        Case "B"
                            Select Case FastChart.LoopNameCmBx.SelectedIndex
                                Case 0
                                    If (SetupInfoTemp.Loop1 = "YES") Then
                                        InputRegAddr = ZoneTempAddr1
                                    ElseIf (SetupInfoTemp.Loop2 = "YES") Then
                                        InputRegAddr = ZoneTempAddr3
                                    ElseIf (SetupInfoTemp.Loop3 = "YES") Then
                                        InputRegAddr = ZoneTempAddr5
                                    End If
                                Case 1
                                    If (SetupInfoTemp.Loop2 = "YES") Then
                                        InputRegAddr = ZoneTempAddr3
                                    ElseIf (SetupInfoTemp.Loop3 = "YES") Then
                                        InputRegAddr = ZoneTempAddr5
                                    End If
                                Case 2
                                    If (SetupInfoTemp.Loop3 = "YES") Then
                                        InputRegAddr = ZoneTempAddr5
                                    End If
                            End Select
                        Case "C"
                            Select Case FastChart.LoopNameCmBx.SelectedIndex
                                Case 0
                                    If (SetupInfoTemp.Loop1 = "YES") Then
                                        InputRegAddr = ZoneTempAddr1
                                    ElseIf (SetupInfoTemp.Loop2 = "YES") Then
                                        InputRegAddr = ZoneTempAddr3
                                    ElseIf (SetupInfoTemp.Loop3 = "YES") Then
                                        InputRegAddr = ZoneTempAddr5
                                    ElseIf (SetupInfoTemp.Loop4 = "YES") Then
                                        InputRegAddr = ZoneTempAddr6
                                    End If
                                Case 1
                                    If (SetupInfoTemp.Loop2 = "YES") Then
                                        InputRegAddr = ZoneTempAddr3
                                    ElseIf (SetupInfoTemp.Loop3 = "YES") Then
                                        InputRegAddr = ZoneTempAddr5
                                    ElseIf (SetupInfoTemp.Loop4 = "YES") Then
                                        InputRegAddr = ZoneTempAddr6
                                    End If
                                Case 2
                                    If (SetupInfoTemp.Loop3 = "YES") Then
                                        InputRegAddr = ZoneTempAddr5
                                    ElseIf (SetupInfoTemp.Loop4 = "YES") Then
                                        InputRegAddr = ZoneTempAddr6
                                    End If
                                Case 3
                                    If (SetupInfoTemp.Loop4 = "YES") Then
                                        InputRegAddr = ZoneTempAddr6
                                    End If
                            End Select
                    End Select
                Else
                    ' With a nonzero F4ChannelNumber, the selected index maps straight to
                    ' ZoneTempAddr1 to ZoneTempAddr3 without checking the loop flags. Index 3 or
                    ' above leaves the address at 0.
                    Select Case FastChart.LoopNameCmBx.SelectedIndex
                        Case 0
                            InputRegAddr = ZoneTempAddr1
                        Case 1
                            InputRegAddr = ZoneTempAddr2
                        Case 2
                            InputRegAddr = ZoneTempAddr3
                    End Select
                End If

                ' Resolves the setpoint, current setpoint, output registers and display unit with
                ' the same fall-through rule as above. The Loop4 branches set no divisor and no
                ' label text, so F4NumberFormat stays 0 and the scraped strings stay empty.
                Select Case FastChart.LoopNameCmBx.SelectedIndex
                    Case 0
                        If (SetupInfoTemp.Loop1 = "YES") Then
                            TargetSPx = TargetSetpointAddr
                            SPReg = CurrentSetpointAddr
                            SPoutputReg = HeatPower1Addr
                            SPUnit = SetupInfoTemp.Unit1
                            F4NumberFormat = F4Divisor1
                            ' The regex removes every character except digits, dots and minus
                            ' signs. This turns a label such as "-12.5 °C" into "-12.5", or "75.0
                            ' %" into "75.0".
                            F4TargetSPx = Regex.Replace(SPValue1.Text, "[^\d.-]", "")
                            PIDHeatx = Regex.Replace(PIDHeatValue1.Text, "[^\d.-]", "")
                        ElseIf (SetupInfoTemp.Loop2 = "YES") Then
                            TargetSPx = TargetSetpointAddr2
                            ' With a nonzero channel number, the second loop's current setpoint is
                            ' taken from the register right after CurrentSetpointAddr rather than
                            ' from CurrentSetpointAddr2.
                            If (SetupInfoTemp.F4ChannelNumber = 0) Then
                                SPReg = CurrentSetpointAddr2
                            Else
                                SPReg = CurrentSetpointAddr + 1
                            End If
                            SPoutputReg = HeatPower2Addr
                            SPUnit = SetupInfoTemp.Unit2
                            F4NumberFormat = F4Divisor2
                            F4TargetSPx = Regex.Replace(SPValue2.Text, "[^\d.-]", "")
                            PIDHeatx = Regex.Replace(PIDHeatValue2.Text, "[^\d.-]", "")
                        ElseIf (SetupInfoTemp.Loop3 = "YES") Then
                            TargetSPx = SetPoint3Addr
                            SPReg = CurrentSP3Addr
                            SPoutputReg = HeatPower3Addr
                            SPUnit = SetupInfoTemp.Unit3
                            F4NumberFormat = F4Divisor3
                            F4TargetSPx = Regex.Replace(SPValue3.Text, "[^\d.-]", "")
                            PIDHeatx = Regex.Replace(PIDHeatValue3.Text, "[^\d.-]", "")
                        ElseIf (SetupInfoTemp.Loop4 = "YES") Then
                            TargetSPx = SetPoint4Addr
                            SPReg = CurrentSP4Addr
                            SPoutputReg = HeatPower4Addr
                            SPUnit = SetupInfoTemp.Unit4

                        End If
                    Case 1
                        If (SetupInfoTemp.Loop2 = "YES") Then
                            TargetSPx = TargetSetpointAddr2
                            If (SetupInfoTemp.F4ChannelNumber = 0) Then
                                SPReg = CurrentSetpointAddr2
                            Else
                                SPReg = CurrentSetpointAddr + 1
                            End If
                            SPoutputReg = HeatPower2Addr
                            SPUnit = SetupInfoTemp.Unit2
                            F4NumberFormat = F4Divisor2
                            F4TargetSPx = Regex.Replace(SPValue2.Text, "[^\d.-]", "")
                            PIDHeatx = Regex.Replace(PIDHeatValue2.Text, "[^\d.-]", "")
                        ElseIf (SetupInfoTemp.Loop3 = "YES") Then
                            TargetSPx = SetPoint3Addr
                            SPReg = CurrentSP3Addr
                            SPoutputReg = HeatPower3Addr
                            SPUnit = SetupInfoTemp.Unit3
                            F4NumberFormat = F4Divisor3
                            F4TargetSPx = Regex.Replace(SPValue3.Text, "[^\d.-]", "")
                            PIDHeatx = Regex.Replace(PIDHeatValue3.Text, "[^\d.-]", "")
                        ElseIf (SetupInfoTemp.Loop4 = "YES") Then
                            TargetSPx = SetPoint4Addr
                            SPReg = CurrentSP4Addr
                            SPoutputReg = HeatPower4Addr
                            SPUnit = SetupInfoTemp.Unit4
                        End If
                    Case 2
                        If (SetupInfoTemp.Loop3 = "YES") Then
                            TargetSPx = SetPoint3Addr
                            SPReg = CurrentSP3Addr
                            SPoutputReg = HeatPower3Addr
                            SPUnit = SetupInfoTemp.Unit3
                            F4NumberFormat = F4Divisor3
                            F4TargetSPx = Regex.Replace(SPValue3.Text, "[^\d.-]", "")
                            PIDHeatx = Regex.Replace(PIDHeatValue3.Text, "[^\d.-]", "")
                        ElseIf (SetupInfoTemp.Loop4 = "YES") Then
                            TargetSPx = SetPoint4Addr
                            SPReg = CurrentSP4Addr
                            SPoutputReg = HeatPower4Addr
                            SPUnit = SetupInfoTemp.Unit4
                        End If
                    Case 3
                        ' Index 3 uses the Loop4 registers without checking SetupInfoTemp.Loop4.
                        ' It uses TargetSetpointAddr4 and CurrentSetpointAddr4, not the
                        ' SetPoint4Addr and CurrentSP4Addr used in the fall-through branches.
                        TargetSPx = TargetSetpointAddr4
                        SPReg = CurrentSetpointAddr4
                        SPoutputReg = HeatPower4Addr
                        SPUnit = SetupInfoTemp.Unit4
                End Select

                'Process value
                If (SetupInfoTemp.F4ChannelNumber = 0) Then
                    ' With F4ChannelNumber 0, two registers are requested and read back as one
                    ' float through ComPort.Float. Otherwise one register is requested, and its
                    ' integer value is divided by the loop's divisor.
                    ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, InputRegAddr, 2, 1)
                Else
                    ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, InputRegAddr, 1, 1)
                End If
                ' UpdateOnce carries out the queued read. The value is charted only if
                ' WaitFor.F4CommOK then returns True. A failed read skips this series for the
                ' tick, so the four series can end up with different point counts.
                ComPort.UpdateOnce(0)


                If (WaitFor.F4CommOK(ComPort) = True) Then
                    If (SetupInfoTemp.F4ChannelNumber = 0) Then
                        DataString = String.Format("{0:0.0}", ComPort.Float(0, 0))
                    Else
                        ' Example: register value 725 with F4NumberFormat 10 gives 72.5, formatted
                        ' as "72.5".
                        DataString = String.Format("{0:0.0}", CDbl(ComPort.Register(0, 0)) / CDbl(F4NumberFormat))
                    End If
                    ' All four series use the same DateTemp as the X value, so the readings from
                    ' one tick line up vertically. The Y value is passed as the formatted string.
                    FastChart.Chart1.Series("PV").Points.AddXY(DateTemp, DataString)
                    FastChart.ZoneValue1.Text = DataString & " " & SPUnit
                End If
                If (SetupInfoTemp.F4ChannelNumber = 0) Then
                    ' Every read uses the same first argument 0, and every result is taken from
                    ' index (0,0). Each value is therefore consumed before the next
                    ' ReadHoldingRegisters and UpdateOnce pair is issued.
                    ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, SPReg, 2, 1)
                Else
                    ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, SPReg, 1, 1)
                End If
                ComPort.UpdateOnce(0)


                If (WaitFor.F4CommOK(ComPort) = True) Then
                    If (SetupInfoTemp.F4ChannelNumber = 0) Then
                        DataString = String.Format("{0:0.0}", ComPort.Float(0, 0))
                    Else
                        DataString = String.Format("{0:0.0}", CDbl(ComPort.Register(0, 0)) / CDbl(F4NumberFormat))
                    End If
                    FastChart.Chart1.Series("CurrentSP").Points.AddXY(DateTemp, DataString)
                    FastChart.CurSPValue1.Text = DataString & " " & SPUnit
                End If
                ' With F4ChannelNumber 0 the target setpoint is read from the controller.
                ' TargetSPx is a String, and it is converted to the address when passed.
                If (SetupInfoTemp.F4ChannelNumber = 0) Then
                    'Target SP
                    ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, TargetSPx, 2, 1)

                    ComPort.UpdateOnce(0)
                    If (WaitFor.F4CommOK(ComPort) = True) Then
                        DataString = String.Format("{0:0.0}", ComPort.Float(0, 0))
                        FastChart.Chart1.Series("TargetSP").Points.AddXY(DateTemp, DataString)
                        FastChart.SPValue1.Text = DataString & " " & SPUnit
                    End If
                Else
                    ' Otherwise the target setpoint is copied from the scraped SPValue label text.
                    ' It is charted without any communication check, even when the string is
                    ' empty.
                    DataString = F4TargetSPx
                    FastChart.Chart1.Series("TargetSP").Points.AddXY(DateTemp, DataString)
                    FastChart.SPValue1.Text = DataString & " " & SPUnit
                End If
                'Power Output 
                If (SetupInfoTemp.F4ChannelNumber = 0) Then
                    ' The output register is read in both modes, but its result is only used when
                    ' F4ChannelNumber is 0.
                    ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, SPoutputReg, 2, 1)
                Else
                    ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, SPoutputReg, 1, 1)
                End If
                ComPort.UpdateOnce(0)
                If (SetupInfoTemp.F4ChannelNumber = 0) Then
                    If (WaitFor.F4CommOK(ComPort) = True) Then
                        If (SetupInfoTemp.F4ChannelNumber = 0) Then
                            DataString = String.Format("{0:0.0}", ComPort.Float(0, 0))
                        Else
                            DataString = String.Format("{0:0.0}", CDbl(ComPort.Register(0, 0)))
                        End If
                        FastChart.Chart1.Series("PercentPWR").Points.AddXY(DateTemp, DataString)
                        FastChart.PIDHeatValue1.Text = DataString & " %"
                    End If
                Else
                    ' With a nonzero channel number the output percentage comes from the scraped
                    ' PIDHeatValue label text.
                    DataString = PIDHeatx
                    FastChart.Chart1.Series("PercentPWR").Points.AddXY(DateTemp, DataString)
                    FastChart.PIDHeatValue1.Text = DataString & " %"
                End If


                Try
                    ' Once series 0 has at least 501 points, the slider is shown and spans 1 to
                    ' the point count. The left thumb is placed 450 points back. Example: 600
                    ' points give Maximum 600, ValueLeft 150 and ValueRight 600. Because this runs
                    ' on every unpaused tick, the thumbs snap back to the newest 450 points each
                    ' time.
                    If (FastChart.Chart1.Series(0).Points.Count >= 501 And FastChart.GraphMode = 0 And FastChart.GraphStatLbl.Text <> "Paused") Then
                        FastChart.DoubleTrackBar1.Visible = True
                        FastChart.MaxTimeLbl.Visible = True
                        FastChart.MinTimeLbl.Visible = True
                        FastChart.LeftValueLbl.Visible = True
                        FastChart.RightValueLbl.Visible = True
                        FastChart.DoubleTrackBar1.Minimum = 1
                        FastChart.DoubleTrackBar1.Maximum = FastChart.Chart1.Series(0).Points.Count
                        FastChart.DoubleTrackBar1.ValueLeft = FastChart.Chart1.Series(0).Points.Count - 450
                        FastChart.DoubleTrackBar1.ValueRight = FastChart.Chart1.Series(0).Points.Count
                    ElseIf (FastChart.GraphMode = 0) Then
                        ' Below 501 points, once there are more than 10, the slider is reset to
                        ' cover the whole series from 1 to the current count.
                        If (FastChart.Chart1.Series(0).Points.Count > 10) Then
                            Dim TempMaxChats As Integer = 0
                            Dim SliderRange As Integer = DoubleTrackBar1.Maximum - 1
                            ' Same pixel mapping as in the scrolling block. A Maximum of 1 throws
                            ' here, and the empty Catch skips the slider reset for this tick.
                            Dim SliderPosition As Integer = (DoubleTrackBar1.ValueLeft * 864) \ SliderRange
                            Dim LeftValue As DataPoint
                            If (FastChart.Chart1.Series(TempMaxChats).Points.Count > 15) Then
                                LeftValue = FastChart.Chart1.Series(TempMaxChats).Points(DoubleTrackBar1.ValueLeft)
                                FastChart.LeftValueLbl.Text = DateTime.FromOADate(LeftValue.XValue).ToString("HH:mm:ss")
                                FastChart.LeftValueLbl.Left = SliderPosition + DoubleTrackBar1.Left - 26
                            End If


                            ' The left thumb goes to 1 before Maximum and ValueRight are set to
                            ' the point count.
                            FastChart.DoubleTrackBar1.ValueLeft = 1
                            FastChart.DoubleTrackBar1.Maximum = FastChart.Chart1.Series(0).Points.Count
                            FastChart.DoubleTrackBar1.ValueRight = FastChart.Chart1.Series(0).Points.Count
                        End If
                    End If
                Catch

                End Try


                ' Restarting here sets the start of the next tick's measured gap. An exception
                ' anywhere above skips this restart.
                StopWatch1.Reset()
                StopWatch1.Start()
            End If
        Catch ex As Exception
        End Try
    End Sub

   
End Class
