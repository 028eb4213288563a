' Reacts to property-change notifications from the Modbus processor's data model and turns each
' changed value into display text. That text goes to this control's labels, to the Limit panel,
' and to the row at SetupInfoTemp.F4TRowNumber in MainStartup's DataGridView1 and WebGridView2.
' The handler ignores the new value carried by the event and reads the current value back from
' modbusProcessor.DataModel, so only the property name steers it. SetupInfoTemp settings decide
' decimal places, which loop feeds the limit display, and which time captions are shown. A
' separate helper pushes a block of register values through ComPort and reports whether the
' follow-up communication check passed.
Imports System.IO.Ports
Imports Nancy
Imports System.Drawing.Printing
Imports System.Drawing
Imports System.Data.SqlClient
Imports MQTTnet
Imports MQTTnet.Client
Imports System.ComponentModel
Imports System.Windows.Forms

Partial Public Class Main1
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Runs on every data-model property change and updates only the outputs tied to that property
    ''' name. Names with no matching Case, and the empty Cases further down, change nothing.
    ''' </summary>
    Private Sub OnDataModelPropertyChanged(sender As Object, e As PropertyChangedEventArgs) 
        ' The unit suffix of zone 1 is worked out before the Select so the loop 3 limit branch can
        ' append it. If the text has no space, LastIndexOf gives -1 and Substring(0) returns the
        ' whole string.
        Dim value As String = modbusProcessor.DataModel.ZonePV1Formatted
        Dim index As Integer = value.LastIndexOf(" ")
        Dim temp1 As String = value.Substring(index + 1) ' '' PV1 

        ' InputScale 0 to 3 picks F0 to F3. Any other value leaves an empty format string, which
        ' Double.ToString treats as general formatting.
        Dim NumFormat As String = ""
        Select Case SetupInfoTemp.InputScale
            Case 0
                NumFormat = "F0"
            Case 1
                NumFormat = "F1"
            Case 2
                NumFormat = "F2"
            Case 3
                NumFormat = "F3"
        End Select
        Select Case e.PropertyName
            ' The formatted PV is "number unit", so the text before the last space is the number.
            ' For example, "72.456 F" with InputScale 1 gives index 6, parses "72.456" and yields
            ' "72.5". Text that does not parse is kept as is.
            Case "Loop1ProcessVariable", "ZonePV1Formatted"

                ' Zone PV
                value = modbusProcessor.DataModel.ZonePV1Formatted
                index = value.LastIndexOf(" ")
                Dim temp As Double
                Dim temp2 As Double
                ' Index 0 (a leading space) and -1 (no space) both fall to the whole-string
                ' branch.
                If index > 0 Then
                    If Double.TryParse(value.Substring(0, index), temp) Then

                        ZonePV1 = temp.ToString(NumFormat)
                    Else
                        ZonePV1 = value.Substring(0, index)
                    End If
                Else
                    If Double.TryParse(value, temp2) Then
                        ZonePV1 = temp2.ToString(NumFormat)
                    Else
                        ZonePV1 = value
                    End If
                End If

                ' The grid cell is built from the label and value controls' current text, not from
                ' the local value just parsed.
                MainStartup.WebGridView2.Rows(SetupInfoTemp.F4TRowNumber).Cells("PV1").Value = Zone1Lbl.Text & "=" & ZoneValue1.Text

            Case "Loop2ProcessVariable", "ZonePV2Formatted"

                ' Zone PV
                value = modbusProcessor.DataModel.ZonePV2Formatted
                index = value.LastIndexOf(" ")
                Dim temp3 As Double
                Dim temp4 As Double
                If index > 0 Then
                    If Double.TryParse(value.Substring(0, index), temp3) Then
                        ZonePV2 = temp3.ToString(NumFormat)
                    Else
                        ZonePV2 = value.Substring(0, index)
                    End If
                Else
                    If Double.TryParse(value, temp4) Then
                        ZonePV2 = temp4.ToString(NumFormat)
                    Else
                        ZonePV2 = value
                    End If
                End If

                MainStartup.WebGridView2.Rows(SetupInfoTemp.F4TRowNumber).Cells("PV2").Value = Zone2Lbl.Text & "=" & ZoneValue2.Text

                ' In limit mode with MCT4Config 0, loop 2 feeds the limit display. The number is
                ' reduced by 1999 and then rounded to InputScale decimals. For example, "2071.0"
                ' with scale 1 becomes 72 and is shown as "72.0".
                If SetupInfoTemp.MCTLimit = True And SetupInfoTemp.MCT4Config = 0 Then

                    Dim tempString As String
                    If SetupInfoTemp.InputScale = 0 Then
                        ' CDbl needs ZonePV2 to hold numeric text. If the unparsed-text branch
                        ' above kept non-numeric text, the conversion throws.
                        ZonePV2 = CStr(CDbl(ZonePV2) - 1999)
                        ' Unlike loop 3 below, the loop 2 value is not divided by a power of ten,
                        ' because NumFormat has already placed its decimals.
                        tempString = Math.Round(Decimal.Parse(ZonePV2), 0).ToString("F0")
                        Limit.LimitTemp1.Text = tempString
                        LimitValue1.Text = tempString
                    ElseIf SetupInfoTemp.InputScale = 1 Then
                        ZonePV2 = CStr(CDbl(ZonePV2) - 1999)
                        tempString = Math.Round(Decimal.Parse(ZonePV2), 1).ToString("F1")
                        Limit.LimitTemp1.Text = tempString
                        LimitValue1.Text = tempString
                    ElseIf SetupInfoTemp.InputScale = 2 Then
                        ZonePV2 = CStr(CDbl(ZonePV2) - 1999)
                        tempString = Math.Round(Decimal.Parse(ZonePV2), 2).ToString("F2")
                        Limit.LimitTemp1.Text = tempString
                        LimitValue1.Text = tempString
                    ElseIf SetupInfoTemp.InputScale = 3 Then
                        ZonePV2 = CStr(CDbl(ZonePV2) - 1999)
                        tempString = Math.Round(Decimal.Parse(ZonePV2), 3).ToString("F3")
                        Limit.LimitTemp1.Text = tempString
                        LimitValue1.Text = tempString
                    End If
                Else 'Just the normal messaging here
                    Limit.LimitTemp1.Text = ZonePV2
                    LimitValue1.Text = ZonePV2
                End If

            ' Loop 3 skips NumFormat and keeps the raw text before the last space. Any scaling
            ' happens only in the limit branch.
            Case "Loop3ProcessVariable", "ZonePV3Formatted"
                ' Zone PV
                value = modbusProcessor.DataModel.ZonePV3Formatted
                index = value.LastIndexOf(" ")
                Dim tempStr As String = value.Substring(index + 1) 'PV1
                If index > 0 Then
                    ZonePV3 = value.Substring(0, index)
                Else
                    ZonePV3 = value
                End If
                ' For MCT4Config 1 or 2 the raw reading is offset by 19999 and divided by 10 to
                ' the power of InputScale. For example, 20719 with scale 1 gives 720, then 72.0,
                ' shown as "72.0" followed by zone 1's unit suffix.
                If SetupInfoTemp.MCTLimit = True And (SetupInfoTemp.MCT4Config = 1 Or SetupInfoTemp.MCT4Config = 2) Then 'Since these two limit controllers are in loop #3 on the MCT-4

                    Dim tempString As String
                    If SetupInfoTemp.InputScale = 0 Then
                        ZonePV3 = CStr(CDbl(ZonePV3) - 19999)
                        tempString = Math.Round(CDec(ZonePV3), 0).ToString("F0")
                        ' The unit comes from temp1, the zone 1 suffix, not from the zone 3 text.
                        ' This matches Loop3InputUnits below, which stores loop 1 units in limit
                        ' mode.
                        Limit.LimitTemp1.Text = tempString & " " & temp1
                        LimitValue1.Text = tempString & " " & temp1
                    ElseIf SetupInfoTemp.InputScale = 1 Then
                        ZonePV3 = CStr(CDbl(ZonePV3) - 19999)
                        tempString = Math.Round(CDec(CDbl(ZonePV3) / 10), 1).ToString("F1")
                        Limit.LimitTemp1.Text = tempString & " " & temp1
                        LimitValue1.Text = tempString & " " & temp1
                    ElseIf SetupInfoTemp.InputScale = 2 Then
                        ZonePV3 = CStr(CDbl(ZonePV3) - 19999)
                        tempString = Math.Round(CDec(CDbl(ZonePV3) / 100), 2).ToString("F2")
                        Limit.LimitTemp1.Text = tempString & " " & temp1
                        LimitValue1.Text = tempString & " " & temp1
                    ElseIf SetupInfoTemp.InputScale = 3 Then
                        ZonePV3 = CStr(CDbl(ZonePV3) - 19999)
                        tempString = Math.Round(CDec(CDbl(ZonePV3) / 1000), 3).ToString("F3")
                        Limit.LimitTemp1.Text = tempString & " " & temp1
                        LimitValue1.Text = tempString & " " & temp1
                    End If
                Else 'Just the normal messaging here
                    ' Without limit mode the labels show the complete formatted value, including
                    ' its unit.
                    Limit.LimitTemp1.Text = value
                    LimitValue1.Text = value
                End If

            Case "ProgramName"
                ' The combo box is only ever used at index 0. That entry is replaced when present
                ' and added when the list is empty, then selected so the current program name is
                ' displayed.
                If ProfileCmBx.Items.Count > 0 Then           ' 5.0.8.1 made it 0 solves exception problem on startup, can always change later if doesn't display correctly
                    ProfileCmBx.Items.Item(0) = modbusProcessor.DataModel.ProgramName
                    ProfileCmBx.SelectedIndex = 0
                Else
                    ProfileCmBx.Items.Add(modbusProcessor.DataModel.ProgramName)
                    ProfileCmBx.SelectedIndex = 0
                End If


                ' The grid write is guarded only by the grid having at least one row. F4TRowNumber
                ' is assumed to index a row that exists.
                If MainStartup.DataGridView1.Rows.Count > 0 Then

                    MainStartup.DataGridView1.Rows(SetupInfoTemp.F4TRowNumber).Cells("ActiveProfile").Value = modbusProcessor.DataModel.ProgramName

                End If

            Case "CyclesRemaining"
                If MainStartup.DataGridView1.Rows.Count > 0 Then
                    ' The jump label appears only while more than one cycle remains. A count of 1
                    ' or 0 hides it.
                    If modbusProcessor.DataModel.CyclesRemaining > 1 Then
                        JumpLbl.Visible = True
                        JumpLbl.Text = "Jump Cycles" & vbCrLf & "Left: " & modbusProcessor.DataModel.CyclesRemaining.ToString
                    Else
                        JumpLbl.Visible = False
                    End If
                End If

            Case "CurrentStep"
                If MainStartup.DataGridView1.Rows.Count > 0 Then
                    MainStartup.DataGridView1.Rows(SetupInfoTemp.F4TRowNumber).Cells("StepNumber").Value = modbusProcessor.DataModel.CurrentStep

                End If

            Case "TimeRemaining"
                If MainStartup.DataGridView1.Rows.Count > 0 Then
                    ' TotalTime always shows "NA"; the model's time-remaining value is not read.
                    MainStartup.DataGridView1.Rows(SetupInfoTemp.F4TRowNumber).Cells("TotalTime").Value = "NA"


                End If
            Case "StepTimeRemaining"
                If MainStartup.DataGridView1.Rows.Count > 0 Then
                    MainStartup.DataGridView1.Rows(SetupInfoTemp.F4TRowNumber).Cells("StepTime").Value = modbusProcessor.DataModel.StepTimeRemaining

                End If

            Case "ProgramStatus"
                If MainStartup.DataGridView1.Rows.Count > 0 Then
                    ' Only Completed, Paused and Running recolor the status label. Any other
                    ' status leaves the previous color, and only Running also sets the label text.
                    MainStartup.DataGridView1.Rows(SetupInfoTemp.F4TRowNumber).Cells("ProfileStatus").Value = modbusProcessor.DataModel.ProgramStatus
                    If modbusProcessor.DataModel.ProgramStatus = "Completed" Then
                        ProfileStatusValue1.BackColor = Color.White
                    End If
                    If modbusProcessor.DataModel.ProgramStatus = "Paused" Then
                        ProfileStatusValue1.BackColor = Color.Yellow
                    End If
                    If modbusProcessor.DataModel.ProgramStatus = "Running" Then
                        ProfileStatusValue1.BackColor = Color.Lime
                        ProfileStatusValue1.Text = "Running"
                    End If

                End If

            Case "ProgramOperationalStatus"
                If MainStartup.DataGridView1.Rows.Count > 0 Then
                    ' The operational status (for example Ramp or Soak) is written to the
                    ' CurrentStep column, while the step number itself goes to StepNumber.
                    MainStartup.DataGridView1.Rows(SetupInfoTemp.F4TRowNumber).Cells("CurrentStep").Value = modbusProcessor.DataModel.ProgramOperationalStatus

                    If modbusProcessor.DataModel.ProgramOperationalStatus = "Ramp" Then
                        ' Ramp captions follow MCT4RampUnit 0 to 3, and Soak captions follow
                        ' MCT4DwellUnit 0 to 1. Unlisted unit codes, or any other status, leave
                        ' TimeLbl unchanged.
                        If SetupInfoTemp.MCT4RampUnit = 0 Then  '5.0.3.2 modified time lbl
                            TimeLbl.Text = "HH:MM"
                        ElseIf SetupInfoTemp.MCT4RampUnit = 1 Then
                            TimeLbl.Text = "MM:SS"
                        ElseIf SetupInfoTemp.MCT4RampUnit = 2 Then
                            TimeLbl.Text = "Units/Min"
                        ElseIf SetupInfoTemp.MCT4RampUnit = 3 Then
                            TimeLbl.Text = "Units/Hr"
                        End If
                    End If
                    If modbusProcessor.DataModel.ProgramOperationalStatus = "Soak" Then
                        If SetupInfoTemp.MCT4DwellUnit = 0 Then
                            TimeLbl.Text = "HH:MM"
                        ElseIf SetupInfoTemp.MCT4DwellUnit = 1 Then
                            TimeLbl.Text = "MM:SS"
                        End If
                    End If
                End If

            Case "Loop2OperationalStatusRegister"
                If MainStartup.DataGridView1.Rows.Count > 0 Then
                    ' This uses the same loop-to-config routing as the PV cases: loop 2 status
                    ' drives the limit panel only for config 0. Exactly "Alarm" turns both labels
                    ' red, and anything else turns them green.
                    If SetupInfoTemp.MCTLimit = True And SetupInfoTemp.MCT4Config = 0 Then
                        Limit.LimitStatusLbl1.Text = modbusProcessor.DataModel.Loop2OperationalStatus
                        LimitStatus1.Text = modbusProcessor.DataModel.Loop2OperationalStatus
                        If Limit.LimitStatusLbl1.Text = "Alarm" Then
                            Limit.LimitStatusLbl1.BackColor = Color.Red
                            LimitStatus1.BackColor = Color.Red
                        Else
                            Limit.LimitStatusLbl1.BackColor = Color.Green
                            LimitStatus1.BackColor = Color.Green
                        End If
                    End If
                End If
            Case "Loop3OperationalStatusRegister"
                If MainStartup.DataGridView1.Rows.Count > 0 Then
                    ' Loop 3 status drives the limit panel for configs 1 and 2, with the same
                    ' red-for-"Alarm", green-otherwise rule.
                    If SetupInfoTemp.MCTLimit = True And (SetupInfoTemp.MCT4Config = 1 Or SetupInfoTemp.MCT4Config = 2) Then 'Since these two limit controllers are in loop #3 on the MCT-4
                        Limit.LimitStatusLbl1.Text = modbusProcessor.DataModel.Loop3OperationalStatus
                        LimitStatus1.Text = modbusProcessor.DataModel.Loop3OperationalStatus
                        If Limit.LimitStatusLbl1.Text = "Alarm" Then
                            Limit.LimitStatusLbl1.BackColor = Color.Red
                            LimitStatus1.BackColor = Color.Red
                        Else
                            Limit.LimitStatusLbl1.BackColor = Color.Green
                            LimitStatus1.BackColor = Color.Green
                        End If
                    End If
                End If

            Case "AlarmStatus"
                If MainStartup.DataGridView1.Rows.Count > 0 Then
                    ' The cell text is always white. Only the exact text "Safe" gives a green
                    ' background, and every other status, including empty, gives red.
                    MainStartup.DataGridView1.Rows(SetupInfoTemp.F4TRowNumber).Cells("AlarmState").Value = modbusProcessor.DataModel.AlarmStatus
                    'Hardcoding these values here because since a color is involved you don't have a buildlocation anymore
                    MainStartup.DataGridView1.Rows(SetupInfoTemp.F4TRowNumber).Cells("AlarmState").Style.ForeColor = Color.White
                    If modbusProcessor.DataModel.AlarmStatus = "Safe" Then
                        MainStartup.DataGridView1.Rows(SetupInfoTemp.F4TRowNumber).Cells("AlarmState").Style.BackColor = Color.Green
                    Else
                        MainStartup.DataGridView1.Rows(SetupInfoTemp.F4TRowNumber).Cells("AlarmState").Style.BackColor = Color.Red
                    End If
                End If
            Case "Alarm1SetpointFormatted"

            Case "Alarm2Setpoint"

            Case "Alarm8SetpointFormatted" 'EMO 5.0.2.1
                Dim temp2 As String = modbusProcessor.DataModel.Alarm8Setpoint
            Case "ManualStatusRegister"
                ' The raw manual-status register is copied into ManualStatus for use elsewhere in
                ' the class.
                ManualStatus = modbusProcessor.DataModel.ManualStatusRegister

                'Below here I am assigning the unit entry in setup
            Case "Loop1InputUnits"
                SetupInfoTemp.Unit1 = modbusProcessor.DataModel.Loop1InputUnits
            Case "Loop2InputUnits"
                SetupInfoTemp.Unit2 = modbusProcessor.DataModel.Loop2InputUnits
            Case "Loop3InputUnits"
                ' In limit mode the third unit slot takes loop 1's units, consistent with the loop
                ' 3 limit display appending zone 1's suffix.
                If SetupInfoTemp.MCTLimit = True Then
                    SetupInfoTemp.Unit3 = modbusProcessor.DataModel.Loop1InputUnits
                Else
                    SetupInfoTemp.Unit3 = modbusProcessor.DataModel.Loop3InputUnits
                End If
            Case "Loop4InputUnits"
                SetupInfoTemp.Unit4 = modbusProcessor.DataModel.Loop4InputUnits
            Case "Loop5InputUnits"
                SetupInfoTemp.Unit5 = modbusProcessor.DataModel.Loop5InputUnits
            Case "Loop6InputUnits"
                SetupInfoTemp.Unit6 = modbusProcessor.DataModel.Loop6InputUnits
            Case "Loop7InputUnits"
                SetupInfoTemp.Unit7 = modbusProcessor.DataModel.Loop7InputUnits
            Case "Loop8InputUnits"
                SetupInfoTemp.Unit8 = modbusProcessor.DataModel.Loop8InputUnits

            Case "Loop1PercentOutputFormatted"

                ' The model value is divided by 100 and shown with general formatting. For
                ' example, 4550 gives "45.5%" and 4500 gives "45%".
                Dim tempdouble As Double = modbusProcessor.DataModel.Loop1PercentOutput / 100
                PIDHeatValue1.Text = tempdouble.ToString & "%"

            Case "Loop1TargetSetpointFormatted"
                ' These setpoint cells copy the current label and value text, so the labels must
                ' already be up to date when these notifications fire.
                MainStartup.WebGridView2.Rows(SetupInfoTemp.F4TRowNumber).Cells("TSP1").Value = TargetSPLbl1.Text & "=" & SPValue1.Text
            Case "Loop2TargetSetpointFormatted"
                MainStartup.WebGridView2.Rows(SetupInfoTemp.F4TRowNumber).Cells("TSP2").Value = TargetSPLbl2.Text & "=" & SPValue2.Text
            Case "Loop1SetpointFormatted"
                MainStartup.WebGridView2.Rows(SetupInfoTemp.F4TRowNumber).Cells("SP1").Value = SPLbl1.Text & "=" & SPValue1.Text
            Case "Loop2SetpointFormatted"
                MainStartup.WebGridView2.Rows(SetupInfoTemp.F4TRowNumber).Cells("SP2").Value = SPLbl2.Text & "=" & SPValue2.Text
        End Select
    End Sub

    ''' <summary>
    ''' Writes regCount values from values(0) up to values(regCount - 1), starting at register
    ''' startReg on the device at SetupInfoTemp.NetworkAddr. The result is True only when the preset
    ''' call succeeds and the later communication check also reports success.
    ''' </summary>
    Private Function WriteRegisters(ByVal startReg As Integer, ByVal regCount As Short, ByVal values() As Short) As Boolean

        ' The preset request is made first. If it returns False, the method returns False without
        ' touching the register buffer or sending anything.
        If ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, startReg, regCount, 25) Then

            ' The values array must hold at least regCount entries. A regCount of 0 skips the copy
            ' and still sends the update.
            For i As Integer = 0 To regCount - 1
                ComPort.Register(0, CShort(i)) = values(i)
            Next

            ' UpdateOnce runs only after every value has been placed in the buffer. The F4CommOK
            ' result then becomes the method's return value.
            Call ComPort.UpdateOnce(0)
            Return WaitFor.F4CommOK(ComPort)

        Else
            Return False

        End If

    End Function


End Class
