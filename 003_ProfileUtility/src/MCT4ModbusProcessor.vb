''' <summary>
''' Decodes the MCT4 status block into Main1's MCT4DataModel. Slot 180 reads 100 holding registers
''' from address 0 (ReadAllParameters, GetProfileValues); UpdateGUI copies them into
''' Main1.MCT4Data and CommOK then calls ProcessModbusData. The panel's labels are bound to the
''' model (Main1.SetupDataBinding) and follow its PropertyChanged notifications.
''' Register layout of the block (index = register address):
'''   0 system status (0 = ready, as MCT4ProgramDownloader waits for), 1 alarm reset status,
'''   2 program out-of-sync alarm, 3 program operational status bits (128/256 ramp, 512 soak),
'''   4 manual mode bits (bit 0..2 = loop 1..3), 5 alarm bits (bit 0..7 = alarm 1..8),
'''   6 loop communication error bits (bit 0..2 = loop 1..3), 7/8 loop 2/3 operational status,
'''   9 event output bits (bit 0..7 = event 1..8), 10 autotune bits (bit 0..2 = loop 1..3),
'''   11 current step, 12 total steps, 13 cycles remaining, 14 start step (written only),
'''   15 program state as written by MCT4ProgramDownloader (0 run, 1 hold, 2 stop),
'''   16/17 time remaining hours/minutes, 18/19 step time remaining (two fields),
'''   20..27 program name (two ASCII characters per register, low byte first, as
'''   AutomaticProgram.GetInitialRegisters packs it),
'''   30..34 loop 1 PV, working setpoint, target setpoint, % output (x100), error code,
'''   40..44 loop 2 the same, 50 loop 3 PV, 51 setpoint, 53 % output, 54 error code,
'''   60..67 alarm 1..8 setpoints, 71..81 loop 1..11 input units (0 °C, 1 °F, 2 process, as
'''   MCT4Setup reads registers 71..73).
''' </summary>
Public Class MCT4ModbusProcessor

    Public ReadOnly Property DataModel As New MCT4DataModel

    ' The block decoded last time; an unchanged block is not decoded again.
    Private LastData() As Integer

    ''' <summary>
    ''' Decimal places for temperatures (0 to 3), passed to the data model. Main1 sets it from
    ''' SetupInfo.InputScale.
    ''' </summary>
    Public Property TemperatureDecimalPrecision As Integer
        Get
            Return DataModel.TemperatureDecimalPrecision
        End Get
        Set(value As Integer)
            DataModel.TemperatureDecimalPrecision = value
        End Set
    End Property

    Public Property ProcessDecimalPrecision As Integer
        Get
            Return DataModel.ProcessDecimalPrecision
        End Get
        Set(value As Integer)
            DataModel.ProcessDecimalPrecision = value
        End Set
    End Property

    Public Property PercentDecimalPrecision As Integer
        Get
            Return DataModel.PercentDecimalPrecision
        End Get
        Set(value As Integer)
            DataModel.PercentDecimalPrecision = value
        End Set
    End Property

    ''' <summary>
    ''' Decodes the register block (at least 100 values) into the data model, then re-announces
    ''' the derived values so bound controls refresh. A block equal to the last one changes nothing.
    ''' </summary>
    Public Sub ProcessModbusData(data() As Integer)
        If data Is Nothing OrElse data.Length < 100 Then Exit Sub
        If LastData IsNot Nothing AndAlso data.SequenceEqual(LastData) Then Exit Sub
        LastData = CType(data.Clone(), Integer())

        With DataModel
            .SystemStatus = If(data(0) = 0, "Ready", "Busy")
            .AlarmResetStatus = data(1)
            .ProgramOutOfSyncAlarm = data(2) <> 0
            .ProgramOperationalStatusRegister = data(3)
            .ManualStatusRegister = data(4)
            .Loop1ManualMode = (data(4) And 1) <> 0
            .Loop2ManualMode = (data(4) And 2) <> 0
            .Loop3ManualMode = (data(4) And 4) <> 0
            .AlarmStatusRegister5 = data(5)
            .AlarmStatusRegister6 = data(6)
            .SetAlarm1Active((data(5) And 1) <> 0)
            .SetAlarm2Active((data(5) And 2) <> 0)
            .SetAlarm3Active((data(5) And 4) <> 0)
            .SetAlarm4Active((data(5) And 8) <> 0)
            .SetAlarm5Active((data(5) And 16) <> 0)
            .SetAlarm6Active((data(5) And 32) <> 0)
            .SetAlarm7Active((data(5) And 64) <> 0)
            .SetAlarm8Active((data(5) And 128) <> 0)
            .Loop1CommError = (data(6) And 1) <> 0
            .Loop2CommError = (data(6) And 2) <> 0
            .Loop3CommError = (data(6) And 4) <> 0
            .Loop2OperationalStatusRegister = data(7)
            .Loop3OperationalStatusRegister = data(8)
            .SetEvent1Active((data(9) And 1) <> 0)
            .SetEvent2Active((data(9) And 2) <> 0)
            .SetEvent3Active((data(9) And 4) <> 0)
            .SetEvent4Active((data(9) And 8) <> 0)
            .SetEvent5Active((data(9) And 16) <> 0)
            .SetEvent6Active((data(9) And 32) <> 0)
            .SetEvent7Active((data(9) And 64) <> 0)
            .SetEvent8Active((data(9) And 128) <> 0)
            .Loop1AutoTune = (data(10) And 1) <> 0
            .Loop2AutoTune = (data(10) And 2) <> 0
            .Loop3AutoTune = (data(10) And 4) <> 0
            .CurrentStep = data(11)
            .TotalSteps = data(12)
            .CyclesRemaining = data(13)
            Select Case data(15)
                Case 0
                    .ProgramStatus = "Running"
                Case 1
                    .ProgramStatus = "Paused"
                Case 2
                    .ProgramStatus = "Completed"
                Case Else
                    .ProgramStatus = "Unknown"
            End Select
            .TimeRemaining = String.Format("{0:00}:{1:00}", data(16), data(17))
            .StepTimeRemaining = String.Format("{0:00}:{1:00}", data(18), data(19))
            .ProgramName = RegistersToText(data, 20, 8)

            .Loop1ProcessVariable = data(30)
            .Loop1Setpoint = data(31)
            .Loop1TargetSetpoint = data(32)
            .Loop1PercentOutput = data(33)
            .Loop1ErrorCode = data(34)
            .Loop2ProcessVariable = data(40)
            .Loop2Setpoint = data(41)
            .Loop2TargetSetpoint = data(42)
            .Loop2PercentOutput = data(43)
            .Loop2ErrorCode = data(44)
            .Loop3ProcessVariable = data(50)
            .Loop3Setpoint = data(51)
            .Loop3PercentOutput = data(53)
            .Loop3ErrorCode = data(54)

            .Alarm1Setpoint = data(60)
            .Alarm2Setpoint = data(61)
            .Alarm3Setpoint = data(62)
            .Alarm4Setpoint = data(63)
            .Alarm5Setpoint = data(64)
            .Alarm6Setpoint = data(65)
            .Alarm7Setpoint = data(66)
            .Alarm8Setpoint = data(67)

            .Loop1InputUnits = UnitsText(data(71))
            .Loop2InputUnits = UnitsText(data(72))
            .Loop3InputUnits = UnitsText(data(73))
            .Loop4InputUnits = UnitsText(data(74))
            .Loop5InputUnits = UnitsText(data(75))
            .Loop6InputUnits = UnitsText(data(76))
            .Loop7InputUnits = UnitsText(data(77))
            .Loop8InputUnits = UnitsText(data(78))
            .Loop9InputUnits = UnitsText(data(79))
            .Loop10InputUnits = UnitsText(data(80))
            .Loop11InputUnits = UnitsText(data(81))

            .ZonePV1 = .ZonePV1Formatted
            .ZonePV2 = .ZonePV2Formatted
            .ZonePV3 = .ZonePV3Formatted
            .RefreshComputedProperties()
        End With
    End Sub

    ' 0 and 1 are the degree units and 2 a process input, the codes MCT4Setup shows as °C, °F and
    ' PRC. The model formats "PROCESS" with the process precision.
    Private Shared Function UnitsText(code As Integer) As String
        Select Case code
            Case 0
                Return Chr(176) & "C"
            Case 1
                Return Chr(176) & "F"
            Case 2
                Return "Process"
            Case Else
                Return "Unknown"
        End Select
    End Function

    Private Shared Function RegistersToText(data() As Integer, start As Integer, count As Integer) As String
        Dim sb As New System.Text.StringBuilder
        For i As Integer = start To start + count - 1
            Dim lo As Integer = data(i) And &HFF
            Dim hi As Integer = (data(i) >> 8) And &HFF
            If lo = 0 Then Exit For
            sb.Append(Chr(lo))
            If hi = 0 Then Exit For
            sb.Append(Chr(hi))
        Next
        Return sb.ToString.Trim
    End Function

End Class
