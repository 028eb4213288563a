''' <summary>
''' Console walkthroughs of the XML program workflow: each method loads or builds a program and
''' reports its contents or outcome as text. DisplayXMLProgramSummary and ValidateXMLProgram both
''' read a file through MCT4ProgramXmlConverter.LoadProgramFromXml and print any exception as a
''' message instead of letting it escape. RunXMLExample builds and saves a sample program with
''' ProgramBuilder, then passes the same file path to ProgramXmlManager to load and download over
''' the IModbusClient, so the save has to finish before the download starts. The methods share no
''' state; the file path is their only link.
''' </summary>
Public Class ExampleXMLUsage

    ' Example of how to load and display XML program information
    Public Shared Sub DisplayXMLProgramSummary(xmlFilePath As String)
        Try
            ' Loading happens before any output, so a file that fails to load prints only the
            ' error line from the Catch below, with no partial header.
            Dim program = MCT4ProgramXmlConverter.LoadProgramFromXml(xmlFilePath)

            Console.WriteLine("=== Program Summary ===")
            Console.WriteLine($"Name: {program.ProgramName}")
            Console.WriteLine($"Total Steps: {program.TotalSteps}")
            Console.WriteLine($"Ramp Units: {program.RampUnits}")
            Console.WriteLine($"Dwell Units: {program.DwellUnits}")
            Console.WriteLine($"Holdback Limits: Loop1={program.HoldbackLimitLoop1}, Loop2={program.HoldbackLimitLoop2}")

            Console.WriteLine("Steps:")
            For Each [step] In program.Steps
                Console.WriteLine($"  Step {[step].StepNumber}: {[step].StepType}")

                ' Each step type prints a different subset of its fields, and step types not
                ' listed here print only the step number and type line above.
                Select Case [step].StepType
                    Case StepType.Ramp
                        ' Only loop 1's setpoint is shown, and the °F and minute labels are fixed
                        ' text that does not depend on the RampUnits printed earlier.
                        Console.WriteLine($"    Target: {[step].RampTargetSetpointLoop1}°F, Time: {[step].RampTime} min")
                    Case StepType.Soak
                        Console.WriteLine($"    Dwell Time: {[step].DwellTime} min")
                    Case StepType.Jump
                        Console.WriteLine($"    Jump to Step: {[step].JumpStep}, Cycles: {[step].JumpCycles}")
                    Case StepType.EndStep
                        Console.WriteLine($"    Final Setpoint: {[step].FinalSetpointLoop1}°F")
                End Select

                ' Show event flags
                Dim activeEvents = New List(Of String)()
                ' Only enabled events are collected, by their number; for example, Event1 and
                ' Event4 set gives "Active Events: 1, 4".
                If [step].Event1 Then activeEvents.Add("1")
                If [step].Event2 Then activeEvents.Add("2")
                If [step].Event3 Then activeEvents.Add("3")
                If [step].Event4 Then activeEvents.Add("4")
                If [step].Event5 Then activeEvents.Add("5")
                If [step].Event6 Then activeEvents.Add("6")

                ' When no event is enabled, the line is left out entirely.
                If activeEvents.Count > 0 Then
                    Console.WriteLine($"    Active Events: {String.Join(", ", activeEvents)}")
                End If
            Next

        Catch ex As Exception
            Console.WriteLine($"Error displaying program summary: {ex.Message}")
        End Try
    End Sub

    ' Example of validating XML program before downloading
    Public Shared Function ValidateXMLProgram(xmlFilePath As String) As Boolean
        Try
            Dim program = MCT4ProgramXmlConverter.LoadProgramFromXml(xmlFilePath)
            ' Validate returns a list of messages, and only an empty list counts as a pass.
            Dim validationErrors = program.Validate()

            If validationErrors.Count = 0 Then
                Console.WriteLine("Program validation: PASSED")
                Return True
            Else
                Console.WriteLine("Program validation: FAILED")
                For Each errorMsg In validationErrors
                    Console.WriteLine($"  - {errorMsg}")
                Next
                Return False
            End If

        Catch ex As Exception
            Console.WriteLine($"Error validating program: {ex.Message}")
            ' Load or validation exceptions also return False, so the return value alone cannot
            ' tell an unreadable file from an invalid program.
            Return False
        End Try
    End Function

    ' Main example of complete workflow
    Public Shared Async Function RunXMLExample() As Task
        ' Initialize your modbus client
        Dim modbusClient As IModbusClient = New AxMbaxpModbusClient(Nothing) ' Replace with your actual client

        ' Initialize XML manager
        Dim xmlManager As New ProgramXmlManager(modbusClient)

        ' Create and save a sample program (for demonstration)
        Try
            ' The relative file name resolves against the process's current directory, both for
            ' this save and for the load below.
            Await CreateAndSaveSampleProgram("sample_program.xml")
        Catch ex As Exception
            Console.WriteLine("Failed to load and download program.")
            Return
        End Try

        ' Now load and download it
        Dim success = Await xmlManager.LoadAndDownloadProgramAsync("sample_program.xml")

        ' CreateAndSaveSampleProgram prints and rethrows its errors, so a failed save ends the
        ' example above and the download runs only after a successful save.
        If success Then
            Console.WriteLine("Program loaded and downloaded successfully!")
        Else
            Console.WriteLine("Failed to load and download program.")
        End If
    End Function

    ' Helper to create a sample program for testing
    Private Shared Async Function CreateAndSaveSampleProgram(xmlFilePath As String) As Task
        Try
            ' Create a test program using your ProgramBuilder
            Dim program = New ProgramBuilder() _
                .SetName("XML Test Program") _
                .SetTimeUnits(RampUnits.HoursMinutes, DwellUnits.HoursMinutes) _
                .SetHoldbackLimits(30, 30, 30) _
                .AddRampStep(800, 20) _
                .WithEventSettings(True, False, False) _
                .AddSoakStep(45) _
                .AddRampStep(1200, 30) _
                .WithEventSettings(True, True, False) _
                .AddSoakStep(90) _
                .AddRampStep(600, 40) _
                .WithEventSettings(False, False, False) _
                .AddEndStep(100) _
                .Build()

            ' Save to XML
            MCT4ProgramXmlConverter.SaveProgramToXml(program, xmlFilePath)
            ' These lines run only after SaveProgramToXml returned without throwing.
            Console.WriteLine($"Sample program saved to: {xmlFilePath}")
            Console.WriteLine($"Program: {program.ProgramName}")
            Console.WriteLine($"Total Steps: {program.TotalSteps}")

        Catch ex As Exception
            Console.WriteLine($"Error creating sample program: {ex.Message}")
            ' A bare Throw keeps the original stack trace, so RunXMLExample's Catch receives the
            ' same exception after it has been printed here.
            Throw
        End Try
    End Function
End Class
