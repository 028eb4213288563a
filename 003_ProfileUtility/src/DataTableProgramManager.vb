''' <summary>
''' Wraps conversion, validation, download and run control for a single Modbus client.
''' </summary>
Public Class DataTableProgramManager
    Private _modbusClient As IModbusClient

    Public Sub New(modbusClient As IModbusClient)
        ' The client is required because every download and run command goes through it.
        If modbusClient Is Nothing Then
            Throw New ArgumentNullException("modbusClient")
        End If
        _modbusClient = modbusClient
    End Sub

    ' Load program from DataTable
    Public Function LoadProgramFromDataTable(dataTable As DataTable) As AutomaticProgram
        Try
            Return DataTableProgramConverter.LoadProgramFromDataTable(dataTable)
        Catch ex As Exception
            ' Rethrows unchanged. Callers see the converter's InvalidDataException for an empty
            ' table.
            Throw
        End Try
    End Function

    ' Validate program in DataTable
    Public Function ValidateDataTableProgram(dataTable As DataTable) As List(Of String)
        Try
            ' Conversion failures are turned into a one-item error list. A table that cannot be
            ' loaded therefore reports as invalid instead of throwing.
            Dim program As AutomaticProgram = DataTableProgramConverter.LoadProgramFromDataTable(dataTable)
            Dim validationErrors As List(Of String) = program.Validate()

            Dim errorCount As Integer = validationErrors.Count

            Return validationErrors
        Catch ex As Exception
            Return New List(Of String) From {ex.Message}
        End Try
    End Function

    ' Start program execution
    Public Function StartProgram(Optional startStep As Integer = 1) As Boolean
        Try
            ' Each command uses a new downloader over the shared client, and any exception is
            ' reported as False.
            Dim downloader As New MCT4ProgramDownloader(_modbusClient)
            Return downloader.StartProgram(startStep)
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function StopProgram() As Boolean
        Try
            Dim downloader As New MCT4ProgramDownloader(_modbusClient)
            Return downloader.StopProgram()
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function HoldProgram() As Boolean
        Try
            Dim downloader As New MCT4ProgramDownloader(_modbusClient)
            Return downloader.HoldProgram()
        Catch ex As Exception
            Return False
        End Try
    End Function

    ' Display program summary - useful for debugging
    Public Sub DisplayProgramSummary(program As AutomaticProgram)
        For Each s In program.Steps
            Select Case s.StepType
                Case StepType.Ramp
                Case StepType.Soak
                Case StepType.Jump
                Case Else
                    Dim otherStepType As StepType = s.StepType
            End Select

            Dim events As New List(Of String)
            If s.Event1 Then events.Add("1")
            If s.Event2 Then events.Add("2")
            If s.Event3 Then events.Add("3")
            If s.Event4 Then events.Add("4")
            If s.Event5 Then events.Add("5")
            If s.Event6 Then events.Add("6")
            Dim eventCount As Integer = events.Count
        Next
    End Sub

    ' Handle download progress
    Private Sub OnDownloadProgress(stepNumber As Integer, totalSteps As Integer, message As String)
        ' Can update UI here or log progress
    End Sub

    ' Handle download completed
    Private Sub OnDownloadCompleted(success As Boolean, message As String)
        ' Can update UI here or log completion
    End Sub

    ' Test communication
    Public Function TestCommunication() As Boolean
        Try
            ' Check if we have an AxMbaxpModbusClient and can test communication
            If TypeOf _modbusClient Is AxMbaxpModbusClient Then
                Return CType(_modbusClient, AxMbaxpModbusClient).TestCommunication()
            End If
            ' For other client types, we'll assume communication is working
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ' New method to load and download a program from a DataTable
    Public Async Function LoadAndDownloadDataTableProgramAsync(dataTable As DataTable) As Task(Of Boolean)
        Try
            ' 1. Load program from DataTable
            Dim program As AutomaticProgram = DataTableProgramConverter.LoadProgramFromDataTable(dataTable)

            ' 2. Validate program
            Dim errors As List(Of String) = program.Validate()
            ' Validation runs again here, so this method refuses invalid programs even when called
            ' directly.
            If errors.Count > 0 Then
                For Each item In errors
                Next
                Return False
            End If

            ' 3. Display the program summary
            DisplayProgramSummary(program)

            ' 4. Download program
            Dim downloader As New MCT4ProgramDownloader(_modbusClient)

            ' Set up event handlers for progress reporting
            AddHandler downloader.DownloadProgress, AddressOf OnDownloadProgress
            ' The handlers are attached to this per-call downloader only, so they need no removal
            ' afterwards.
            AddHandler downloader.DownloadCompleted, AddressOf OnDownloadCompleted

            ' Download the program - downloads always start from step 1
            Dim success As Boolean = Await downloader.DownloadProgramAsync(program)

            Return success
        Catch ex As Exception
            Return False
        End Try
    End Function

    ' Method to process a DataTable program and execute it
    Public Async Function ProcessDataTableProgram(dataTable As DataTable, Optional startAfterDownload As Boolean = False, Optional startStep As Integer = 1) As Task(Of Boolean)
        ' The table is converted twice: once to validate it, and once more inside the download.
        Try
            ' Validate program first
            Dim validationErrors As List(Of String) = ValidateDataTableProgram(dataTable)
            If validationErrors.Count > 0 Then
                Return False
            End If

            ' Download the program - always start from step 1
            Dim downloadSuccess As Boolean = Await LoadAndDownloadDataTableProgramAsync(dataTable)
            If Not downloadSuccess Then
                Return False
            End If

            ' Start the program if requested - allow starting from a specific step
            If startAfterDownload Then
                ' The result reflects only the start command, because the download has already
                ' succeeded by this point.
                Return StartProgram(startStep)
            End If

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
