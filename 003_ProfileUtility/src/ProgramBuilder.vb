''' <summary>
''' Builds an AutomaticProgram through chained calls. Each Add method creates a ProgramStep of one
''' type and appends it with AddStep. WithEventSettings changes whichever step was added last, so it
''' must come straight after the step it is meant for. Build returns the builder's own program
''' instance. ExampleUsage builds a seven-step sample, downloads it with MCT4ProgramDownloader and
''' starts it only if the download succeeds.
''' </summary>
Public Class ProgramBuilder
    Private _program As New AutomaticProgram()

    Public Function SetName(name As String) As ProgramBuilder
        _program.ProgramName = name
        Return Me
    End Function

    Public Function SetTimeUnits(rampUnits As RampUnits, dwellUnits As DwellUnits) As ProgramBuilder
        _program.RampUnits = rampUnits
        _program.DwellUnits = dwellUnits
        Return Me
    End Function

    Public Function SetHoldbackLimits(loop1Limit As Integer, loop2Limit As Integer, Loop3Limit As Integer) As ProgramBuilder
        _program.HoldbackLimitLoop1 = loop1Limit
        _program.HoldbackLimitLoop2 = loop2Limit
        _program.HoldbackLimitLoop3 = Loop3Limit
        Return Me
    End Function

    ''' <summary>
    ''' Only the loop 1 target is set, and the time is stored in RampTime without conversion.
    ''' </summary>
    Public Function AddRampStep(targetSetpoint As Integer, timeMinutes As Integer) As ProgramBuilder
        Dim step_ As New ProgramStep() With {
            .StepType = StepType.Ramp,
            .RampTargetSetpointLoop1 = targetSetpoint,
            .RampTime = timeMinutes
        }
        _program.AddStep(step_)
        Return Me
    End Function

    Public Function AddSoakStep(timeMinutes As Integer) As ProgramBuilder
        Dim step_ As New ProgramStep() With {
            .StepType = StepType.Soak,
            .DwellTime = timeMinutes
        }
        _program.AddStep(step_)
        Return Me
    End Function

    Public Function AddJumpStep(jumpToStep As Integer, cycles As Integer) As ProgramBuilder
        Dim step_ As New ProgramStep() With {
            .StepType = StepType.Jump,
            .JumpStep = jumpToStep,
            .JumpCycles = cycles
        }
        _program.AddStep(step_)
        Return Me
    End Function

    ''' <summary>
    ''' The ramp target and ramp time are set to 0 explicitly, and the final setpoint defaults to 0.
    ''' </summary>
    Public Function AddEndStep(Optional finalSetpoint As Integer = 0) As ProgramBuilder
        Dim step_ As New ProgramStep() With {
            .StepType = StepType.EndStep,
            .FinalSetpointLoop1 = finalSetpoint,
            .RampTargetSetpointLoop1 = 0,
            .RampTime = 0
        }
        _program.AddStep(step_)
        Return Me
    End Function

    Public Function WithEventSettings(event1 As Boolean, Optional event2 As Boolean = False, Optional event3 As Boolean = False) As ProgramBuilder
        ' If no step has been added yet, the event flags are dropped without error.
        If _program.Steps.Count > 0 Then
            Dim lastStep = _program.Steps.Last()
            lastStep.Event1 = event1
            lastStep.Event2 = event2
            lastStep.Event3 = event3
        End If
        Return Me
    End Function

    Public Function Build() As AutomaticProgram
        ' No validation happens here; DownloadProgramAsync calls Validate. More builder calls
        ' after Build still change the returned program.
        Return _program
    End Function
End Class

Public Class ExampleUsage
    ''' <summary>
    ''' The sample ramps to 1000, soaks for 60, ramps to 1500, soaks for 120, ramps to 750 and ends
    ''' at 200, with event flags set on each ramp.
    ''' </summary>
    Public Shared Function CreateSampleProgram() As AutomaticProgram
        Return New ProgramBuilder() _
            .SetName("Heat Treatment") _
            .SetTimeUnits(RampUnits.HoursMinutes, DwellUnits.HoursMinutes) _
            .SetHoldbackLimits(50, 50, 50) _
            .AddRampStep(1000, 30) _
            .WithEventSettings(True, False, False) _
            .AddSoakStep(60) _
            .AddRampStep(1500, 45) _
            .WithEventSettings(True, True, False) _
            .AddSoakStep(120) _
            .AddRampStep(750, 60) _
            .WithEventSettings(False, False, False) _
            .AddEndStep(200) _
            .Build()
    End Function

    Public Shared Async Function DownloadSampleProgram(modbusClient As IModbusClient) As Task
        Dim program As AutomaticProgram = CreateSampleProgram()
        Dim downloader As New MCT4ProgramDownloader(modbusClient)

        ' The handlers are attached before the download starts so that every progress and
        ' completion event is printed.
        AddHandler downloader.DownloadProgress, Sub(stepNum, total, msg)
                                                    Console.WriteLine($"Progress: {stepNum}/{total} - {msg}")
                                                End Sub

        AddHandler downloader.DownloadCompleted, Sub(downloadSuccess, msg)
                                                     Console.WriteLine($"Download completed: {downloadSuccess} - {msg}")
                                                 End Sub

        Dim success = Await downloader.DownloadProgramAsync(program)
        If success Then
            ' Runs from step 1, the default, and only after DownloadProgramAsync has reported
            ' success.
            Dim startSuccess = downloader.StartProgram()
            Console.WriteLine($"Program start: {startSuccess}")
        End If
    End Function
End Class
