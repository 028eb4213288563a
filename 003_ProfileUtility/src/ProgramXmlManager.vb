''' <summary>
''' Manager class for loading and downloading programs from XML files
''' Integrates the program builder with the downloader
''' </summary>
Public Class ProgramXmlManager
    ''' <summary>
    ''' Every downloader this class creates shares this client. The constructor guarantees it is
    ''' never Nothing.
    ''' </summary>
    Private ReadOnly _modbusClient As IModbusClient

    ''' <summary>
    ''' Initialize manager with a modbus client
    ''' </summary>
    Public Sub New(modbusClient As IModbusClient)
        ' A missing client fails here, at construction, rather than at the first download.
        If modbusClient Is Nothing Then
            Throw New ArgumentNullException(NameOf(modbusClient))
        End If

        _modbusClient = modbusClient
    End Sub

    ''' <summary>
    ''' Load a program from XML and prepare it for download
    ''' </summary>
    Public Function LoadProgramFromXml(xmlFilePath As String) As AutomaticProgram
        ' Use the converter to load the program
        Return MCT4ProgramXmlConverter.LoadProgramFromXml(xmlFilePath)
    End Function

    ''' <summary>
    ''' Display program summary information
    ''' </summary>
    Public Sub DisplayProgramSummary(program As AutomaticProgram)
        Console.WriteLine($"Program: {program.ProgramName}")
        Console.WriteLine($"Total Steps: {program.TotalSteps}")
        Console.WriteLine($"Time Units: Ramp={program.RampUnits}, Dwell={program.DwellUnits}")
        Console.WriteLine($"Holdback Limits: Loop1={program.HoldbackLimitLoop1}, Loop2={program.HoldbackLimitLoop2}")
        Console.WriteLine("Steps:")

        For Each [step] In program.Steps
            ' Print step information based on type
            Select Case [step].StepType
                Case StepType.Ramp
                    Console.WriteLine($"  Step {[step].StepNumber}: Ramp to {[step].RampTargetSetpointLoop1}/{[step].RampTargetSetpointLoop2} in {[step].RampTime}")
                Case StepType.Soak
                    Console.WriteLine($"  Step {[step].StepNumber}: Soak for {[step].DwellTime}")
                Case StepType.Jump
                    Console.WriteLine($"  Step {[step].StepNumber}: Jump to step {[step].JumpStep}, {[step].JumpCycles} cycles")
                Case StepType.EndStep
                    Console.WriteLine($"  Step {[step].StepNumber}: End at {[step].FinalSetpointLoop1}/{[step].FinalSetpointLoop2}")
            End Select

            ' Show events
            Dim events As New List(Of String)
            If [step].Event1 Then events.Add("1")
            If [step].Event2 Then events.Add("2")
            If [step].Event3 Then events.Add("3")
            If [step].Event4 Then events.Add("4")
            If [step].Event5 Then events.Add("5")
            If [step].Event6 Then events.Add("6")
            If [step].Event7 Then events.Add("7")
            If [step].Event8 Then events.Add("8")
            If [step].Event9 Then events.Add("9")

            ' The line is left out when no event is set.
            If events.Count > 0 Then
                Console.WriteLine($"    Events: {String.Join(", ", events)}")
            End If
        Next
    End Sub

    ''' <summary>
    ''' Handle download progress events
    ''' </summary>
    Private Sub OnDownloadProgress(stepNumber As Integer, totalSteps As Integer, message As String)
        ' Example output: "Progress [3/10]: message".
        Console.WriteLine($"Progress [{stepNumber}/{totalSteps}]: {message}")
    End Sub

    ''' <summary>
    ''' Handle download completion events
    ''' </summary>
    Private Sub OnDownloadCompleted(success As Boolean, message As String)
        Console.WriteLine($"Download {If(success, "completed successfully", "failed")}: {message}")
    End Sub

    ''' <summary>
    ''' Complete workflow: load XML file and download it to the controller
    ''' </summary>
    Public Async Function LoadAndDownloadProgramAsync(xmlFilePath As String) As Task(Of Boolean)
        ' Any exception from loading, validating or downloading is printed and turned into False.
        ' Callers only ever see a Boolean.
        Try
            ' Load the program from XML
            Dim program As AutomaticProgram = MCT4ProgramXmlConverter.LoadProgramFromXml(xmlFilePath)

            ' Validate before downloading
            Dim validationErrors As List(Of String) = program.Validate()
            ' When validation reports any error, every message is printed and nothing is sent to
            ' the controller.
            If validationErrors.Count > 0 Then
                Console.WriteLine("Program validation failed:")
                For Each ve In validationErrors
                    Console.WriteLine($"  - {ve}")
                Next
                Return False
            End If

            ' Display program summary
            DisplayProgramSummary(program)

            ' Create downloader and set up events
            Dim downloader As New MCT4ProgramDownloader(_modbusClient)
            ' A new downloader is made on each call, so these handlers never pile up across calls.
            AddHandler downloader.DownloadProgress, AddressOf OnDownloadProgress
            AddHandler downloader.DownloadCompleted, AddressOf OnDownloadCompleted

            ' Download the program
            Return Await downloader.DownloadProgramAsync(program)

        Catch ex As Exception
            Console.WriteLine($"Error loading and downloading program: {ex.Message}")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Complete workflow: load F4 XML file and download it to the controller
    ''' </summary>
    Public Async Function LoadAndDownloadF4ProgramAsync(xmlFilePath As String) As Task(Of Boolean)
        ' Same flow as LoadAndDownloadProgramAsync, but a failure also prints the stack trace.
        Try
            ' Load the program from F4 XML
            Console.WriteLine("Loading F4 XML program...")
            Dim program As AutomaticProgram = F4ProgramXmlConverter.LoadProgramFromF4Xml(xmlFilePath)

            ' Validate before downloading
            Dim validationErrors As List(Of String) = program.Validate()
            If validationErrors.Count > 0 Then
                Console.WriteLine("Program validation failed:")
                For Each ve In validationErrors
                    Console.WriteLine($"  - {ve}")
                Next
                Return False
            End If

            ' Display program summary
            DisplayProgramSummary(program)

            ' Create downloader and set up events
            Dim downloader As New MCT4ProgramDownloader(_modbusClient)
            AddHandler downloader.DownloadProgress, AddressOf OnDownloadProgress
            AddHandler downloader.DownloadCompleted, AddressOf OnDownloadCompleted

            ' Download the program
            Return Await downloader.DownloadProgramAsync(program)

        Catch ex As Exception
            Console.WriteLine("Error loading and downloading F4 program: " & ex.Message)
            Console.WriteLine("Stack trace: " & ex.StackTrace)
            Return False
        End Try
    End Function
End Class
