Imports System.ComponentModel
Imports System.IO

''' <summary>
''' The range track bar, the MCT4 status decoding, the live value display, the MCT4 program files,
''' the batch entry and the data-log trailer: the rules these jobs rest on.
''' </summary>
Public Class FormsBTests

    ' ---- DoubleTrackBar: the chart range picker of Main1 and FastChart ----

    <Fact>
    Public Sub TrackBarKeepsLeftAtOrBelowRight()
        ' Right is set before left, so it is the left thumb that crosses. Setting it to 350 passes
        ' 300 and carries the right thumb to 350.
        Dim Bar As New DoubleTrackBar With {.Minimum = 0, .Maximum = 450}
        Bar.ValueRight = 300
        Bar.ValueLeft = 350
        ' Moving the left thumb past the right one pushes the right one along.
        Assert.Equal(350, Bar.ValueLeft)
        Assert.Equal(350, Bar.ValueRight)
        ' The reverse also holds: setting right to 100, below left's 350, pulls the left thumb
        ' down to 100.
        Bar.ValueRight = 100
        Assert.Equal(100, Bar.ValueLeft)
        Assert.Equal(100, Bar.ValueRight)
    End Sub

    <Fact>
    Public Sub TrackBarKeepsValuesWithinMinimumAndMaximum()
        Dim Bar As New DoubleTrackBar With {.Minimum = 1, .Maximum = 600}
        Bar.ValueLeft = 150
        Bar.ValueRight = 600
        ' The pattern FastChart and Main1 use after a reset: the range shrinks back to 0..450.
        Bar.Minimum = 0
        Bar.ValueLeft = 1
        ' At this point ValueRight is still 600, above the new Maximum of 450. Minimum is lowered
        ' before the left value is set and Maximum before the right one, and 450 is expected at
        ' the end.
        Bar.Maximum = 450
        Bar.ValueRight = 450
        Assert.Equal(1, Bar.ValueLeft)
        Assert.Equal(450, Bar.ValueRight)
        ' Values outside the range are clamped rather than refused: 10000 becomes 450 and -5
        ' becomes 0.
        Bar.ValueRight = 10000
        Bar.ValueLeft = -5
        Assert.Equal(450, Bar.ValueRight)
        Assert.Equal(0, Bar.ValueLeft)
    End Sub

    <Fact>
    Public Sub TrackBarRaisesAnEventOnlyForTheValueThatChanged()
        ' The initializer sets 10 and 90 before the handlers are attached, so those changes are
        ' not counted.
        Dim Bar As New DoubleTrackBar With {.Minimum = 0, .Maximum = 100, .ValueLeft = 10, .ValueRight = 90}
        Dim Left As Integer = 0, Right As Integer = 0
        AddHandler Bar.LeftValueChanged, Sub() Left += 1
        AddHandler Bar.RightValueChanged, Sub() Right += 1
        Bar.ValueLeft = 20
        ' Setting the same value again raises nothing, so Left stays at 1.
        Bar.ValueLeft = 20
        Assert.Equal(1, Left)
        Assert.Equal(0, Right)
        ' Lowering Maximum to 50, below ValueRight's 90, moves the right thumb and raises
        ' RightValueChanged once. Left stays at 20 and raises nothing.
        Bar.Maximum = 50
        Assert.Equal(1, Right)
        Assert.Equal(50, Bar.ValueRight)
    End Sub

    ' ---- MCT4ModbusProcessor: slot 180 block into the data model ----

    Private Shared Function Block() As Integer()
        ' The 100-register block stays zero except for the indexes set below, which the decoding
        ' test reads back.
        Dim Data(99) As Integer
        Data(3) = 128          ' ramping
        Data(5) = 4            ' alarm 3 active
        Data(11) = 3 : Data(12) = 7
        Data(15) = 1           ' hold
        ' Two characters are packed into each register with the first in the low byte, so
        ' registers 20 and 21 together spell "Oven".
        Data(20) = Asc("O"c) Or (Asc("v"c) << 8)
        Data(21) = Asc("e"c) Or (Asc("n"c) << 8)
        ' Registers 30, 31 and 33 hold the raw integers the test reads as loop 1's process value,
        ' setpoint and percent output.
        Data(30) = 1234 : Data(31) = 1200 : Data(33) = 4567
        Data(71) = 0           ' loop 1 in degrees C
        Return Data
    End Function

    <Fact>
    Public Sub MCT4BlockIsDecodedWithTheDecimalPrecision()
        Dim Processor As New MCT4ModbusProcessor()
        ' With precision 1 the expected texts are the raw values divided by ten: 1234 gives 123.4,
        ' 1200 gives 120.0 and 4567 gives 45.7%.
        Processor.TemperatureDecimalPrecision = 1
        Processor.PercentDecimalPrecision = 1
        Processor.ProcessModbusData(Block())
        Dim Model = Processor.DataModel
        Assert.Equal("123.4 " & Chr(176) & "C", Model.Loop1ProcessVariableFormatted)
        Assert.Equal("120.0 " & Chr(176) & "C", Model.Loop1SetpointFormatted)
        Assert.Equal("45.7%", Model.Loop1PercentOutputFormatted)
        Assert.Equal("Paused", Model.ProgramStatus)
        Assert.Equal("Ramp", Model.ProgramOperationalStatus)
        Assert.Equal("Oven", Model.ProgramName)
        ' Register 11 holds 3, and CurrentStep is expected to be 3.
        Assert.Equal(3, Model.CurrentStep)
        Assert.Equal("Alarm", Model.AlarmStatus)
        Assert.Equal("Alarm", Model.Alarm3Active)
        ' Only alarm 3 is raised, so alarm 1 is expected to read Safe while the overall status
        ' reads Alarm.
        Assert.Equal("Safe", Model.Alarm1Active)
        ' Precision 2 re-formats the same reading.
        Processor.TemperatureDecimalPrecision = 2
        ' The precision changes after processing, and the same reading is expected in the new form
        ' without a second pass: 1234 becomes 12.34.
        Assert.Equal("12.34 " & Chr(176) & "C", Model.Loop1ProcessVariableFormatted)
    End Sub

    <Fact>
    Public Sub MCT4UnchangedBlockRaisesNoNotification()
        Dim Processor As New MCT4ModbusProcessor()
        ' The first block fills the model before the handler is attached, so only changes made by
        ' later blocks are counted.
        Processor.ProcessModbusData(Block())
        Dim Changes As Integer = 0
        AddHandler Processor.DataModel.PropertyChanged, Sub(s As Object, e As PropertyChangedEventArgs) Changes += 1
        ' Passing the same block again is expected to raise no PropertyChanged at all.
        Processor.ProcessModbusData(Block())
        Assert.Equal(0, Changes)
        Dim Data = Block()
        ' Only the hold register changes, from 1 to 0. The status is then expected to read
        ' Running, with at least one notification.
        Data(15) = 0
        Processor.ProcessModbusData(Data)
        Assert.Equal("Running", Processor.DataModel.ProgramStatus)
        Assert.True(Changes > 0)
    End Sub

    ' ---- UpdateGUI: a polled handle onto the panel ----

    <Fact>
    Public Sub UpdateGUIShowsAScaledZoneValueOnThePanel()
        Dim Panel As New Main1()
        ' A divisor of 10 turns the raw 1234 in slot 1, register 0, into 123.4, and the unit
        ' follows after a space.
        Panel.F4Divisor1 = 10
        Dim Setup As New SetupInfo With {.F4ChannelNumber = 1, .Unit1 = Chr(176) & "F"}
        Dim Port As New AxMBAXPLib.AxMbaxp()
        Port.Register(1, 0) = 1234
        Dim Finished As Integer = 0
        ' Windows this slot does not touch are passed as Nothing. Finished must be a ByRef
        ' parameter, since the test sees this variable go from 0 to 1.
        UpdateGUI.UpdateDisplays(Port, 1, Setup, Panel, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, 0, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Finished)
        Assert.Equal("123.4", Panel.ZonePV1)
        Assert.Equal("123.4 " & Chr(176) & "F", Panel.ZoneValue1.Text)
        ' The cycle marker counts one finished pass for the round-robin.
        UpdateGUI.UpdateDisplays(Port, 232, Setup, Panel, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, 0, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Finished)
        Assert.Equal(1, Finished)
    End Sub

    <Fact>
    Public Sub UpdateGUICopiesTheMCT4BlockForTheProcessor()
        Dim Panel As New Main1()
        ' Channel number 20 is the setting under which slot 180 is copied. Register 30 is expected
        ' at index 30 of MCT4Data, unscaled.
        Dim Setup As New SetupInfo With {.F4ChannelNumber = 20}
        Dim Port As New AxMBAXPLib.AxMbaxp()
        Port.Register(180, 30) = 777
        UpdateGUI.UpdateDisplays(Port, 180, Setup, Panel, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, 0, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, 0)
        Assert.Equal(777, Panel.MCT4Data(30))
    End Sub

    ' ---- MCT4ProgramXmlConverter: program files ----

    <Fact>
    Public Sub MCT4ProgramSurvivesSaveAndLoad()
        ' Only the fields set here are checked after the round trip: the holdback limit on the
        ' program, and the ramp values and event on the step.
        Dim Program As New AutomaticProgram With {.ProgramName = "Cure 1", .HoldbackLimitLoop1 = 15}
        Program.AddStep(New ProgramStep With {.StepType = StepType.Ramp, .RampTargetSetpointLoop1 = 350, .RampTime = 30, .Event2 = True})
        Program.AddStep(New ProgramStep With {.StepType = StepType.EndStep, .FinalSetpointLoop1 = 70})
        Dim FilePath = Path.Combine(Path.GetTempPath(), "formsb_program.xml")
        MCT4ProgramXmlConverter.SaveProgramToXml(Program, FilePath)
        Dim Loaded = MCT4ProgramXmlConverter.LoadProgramFromXml(FilePath)
        Assert.Equal("Cure 1", Loaded.ProgramName)
        Assert.Equal(15, Loaded.HoldbackLimitLoop1)
        Assert.Equal(2, Loaded.TotalSteps)
        Assert.Equal(350, Loaded.Steps(0).RampTargetSetpointLoop1)
        Assert.True(Loaded.Steps(0).Event2)
        ' The second step added is expected back numbered 2, so step numbers count from 1 in the
        ' order the steps were added.
        Assert.Equal(2, Loaded.Steps(1).StepNumber)
        File.Delete(FilePath)
    End Sub

    ''' <summary>A jump target is entered 1-based and reaches the controller 0-based, like the step number.</summary>
    <Fact>
    Public Sub MCT4JumpToTheLastStepIsSentAsItsZeroBasedIndex()
        Dim Program As New AutomaticProgram With {.ProgramName = "Cure 1"}
        Program.AddStep(New ProgramStep With {.StepType = StepType.Ramp, .RampTargetSetpointLoop1 = 350, .RampTime = 30})
        Program.AddStep(New ProgramStep With {.StepType = StepType.Jump, .JumpStep = 3, .JumpCycles = 2})
        Program.AddStep(New ProgramStep With {.StepType = StepType.EndStep, .FinalSetpointLoop1 = 70})
        ' An empty Validate result means a jump to step 3 is accepted, since step 3 is the end
        ' step and exists.
        Assert.Empty(Program.Validate())
        Dim Registers() As Integer = Program.Steps(1).ToRegisters()
        ' Register 0 is expected to carry the second step's number as 1 and register 7 the jump
        ' target as 2, each one below the number entered.
        Assert.Equal(1, Registers(0))
        Assert.Equal(2, Registers(7))
    End Sub

    ' ---- MCT4 Edit Setup's exit (SetupExit2.MC4TInitEdit) ----

    <Fact>
    Public Sub MCT4EditCascadeKeepsTheLoopNameOnTheProfileLabels()
        Dim Forms = Global.Profile.Utility.My.MyProject.Forms
        ' ProfileUsed is on, and the test expects loop 1's profile label to be set by the exit.
        Dim Info As New SetupInfo With {.F4tNumber = 1, .PV1Name = "Oven", .ProfileUsed = True, .OutButton1 = "Not Used", .OutButton2 = "Not Used",
            .OutButton3 = "Not Used", .OutButton4 = "Not Used", .OutButton5 = "Not Used", .OutButton6 = "Not Used", .OutButton7 = "Not Used", .OutButton8 = "Not Used"}
        Dim Panel = MainStartup.ControlMain1
        Using Edit As New MCT4SetupEdit
            Edit.CtrlTypeCmBx.SelectedIndex = 1 ' Cascade
            ' Loop 1 is named "Oven" and loop 2 "Air". The exit is expected to keep "Oven" as
            ' PV1Name and to put it on the line above "Profile Target SP".
            Edit.CntrlTxBx1.Text = "Oven" : Edit.CntrlTxBx2.Text = "Air"
            ' The exit runs inside the Using block, so the edit window is not yet disposed while
            ' the exit reads its boxes.
            SetupExit2.MC4TInitEdit(Info, Panel, Edit, Forms.IControl1, Forms.IDataLogSetup1, MainStartup.DataLogSettings1)
        End Using
        Assert.Equal("Oven", Info.PV1Name)
        Assert.Equal("Oven" & vbCrLf & "Profile Target SP", Panel.TargetSPLbl1.Text)
    End Sub

End Class
