''' <summary>
''' Sends an automatic program to a controller as Modbus holding-register writes, and switches the
''' controller between run, hold and stop. DownloadProgramAsync validates the program and writes a
''' header block at register 1100. It then writes one block per step at 1120 + 20 × index, pausing
''' between writes, and polls register 0 until it reads 0. StartProgram, StopProgram and HoldProgram
''' each write a command code to register 15; StartProgram first writes the start step to register
''' 14. Progress and outcome are reported through the two events, and failures come back as False
''' instead of exceptions.
''' </summary>
Public Class MCT4ProgramDownloader
    Private ReadOnly _modbusClient As IModbusClient
    ''' <summary>
    ''' Pause in milliseconds after the header write and between step writes.
    ''' </summary>
    Private ReadOnly _downloadDelay As Integer = 1500
    ''' <summary>
    ''' Longer pause in milliseconds after the last step write, before readiness polling begins.
    ''' </summary>
    Private ReadOnly _downloadDelay2 As Integer = 20000
    Public Event DownloadProgress(stepNumber As Integer, totalSteps As Integer, message As String)
    Public Event DownloadCompleted(success As Boolean, message As String)

    Public Sub New(modbusClient As IModbusClient)
        If modbusClient Is Nothing Then
            Throw New ArgumentNullException("modbusClient")
        End If

        _modbusClient = modbusClient
    End Sub

    Public Function StartProgram(Optional startStep As Integer = 1) As Boolean
        Try
            ' The start step goes to register 14 before run code 0 goes to register 15, so if the
            ' first write fails the run command is never sent.
            If Not _modbusClient.WriteMultipleRegisters(14, New Integer() {startStep}) Then
                Return False
            End If

            Return _modbusClient.WriteMultipleRegisters(15, New Integer(0) {0})
        Catch
            Return False
        End Try
    End Function

    Public Function StopProgram() As Boolean
        Try
            ' Register 15 takes a command code: StartProgram writes 0, HoldProgram writes 1 and
            ' this writes 2.
            Return _modbusClient.WriteMultipleRegisters(15, New Integer() {2})
        Catch
            Return False
        End Try
    End Function

    Public Function HoldProgram() As Boolean
        Try
            Return _modbusClient.WriteMultipleRegisters(15, New Integer() {1})
        Catch
            Return False
        End Try
    End Function

    Public Async Function DownloadProgramAsync(program As AutomaticProgram) As Task(Of Boolean)
        Try
            Dim validationErrors As List(Of String) = program.Validate()
            If validationErrors.Count > 0 Then
                RaiseEvent DownloadCompleted(False, "Validation failed: " & String.Join(", ", validationErrors))
                Return False
            End If

            ' The progress total is TotalSteps + 1: the header reports as step 0, each loop entry
            ' as i + 1, and the final wait as the total itself.
            RaiseEvent DownloadProgress(0, program.TotalSteps + 1, "Starting program download...")

            Dim initialRegisters As Integer() = program.GetInitialRegisters()
            If Not _modbusClient.WriteMultipleRegisters(1100, initialRegisters) Then
                RaiseEvent DownloadCompleted(False, "Failed to write initial program registers")
                Return False
            End If

            RaiseEvent DownloadProgress(0, program.TotalSteps + 1, "Program setup sent, waiting...")
            Await Task.Delay(_downloadDelay)

            For i = 0 To program.Steps.Count - 1
                Dim step_ As ProgramStep = program.Steps(i)
                Dim stepRegisters As Integer() = step_.ToRegisters()
                ' Each step takes a 20-register slot, so index 0 starts at 1120 and index 2 at
                ' 1160.
                Dim stepAddress As Integer = 1120 + (i * 20)

                RaiseEvent DownloadProgress(i + 1, program.TotalSteps + 1, $"Sending step {step_.StepNumber} ({step_.StepType})...")

                If Not _modbusClient.WriteMultipleRegisters(stepAddress, stepRegisters) Then
                    RaiseEvent DownloadCompleted(False, $"Failed to write step {step_.StepNumber} registers")
                    Return False
                End If

                ' The pause is skipped after the last step because the longer _downloadDelay2 wait
                ' follows.
                If i < program.Steps.Count - 1 Then
                    Await Task.Delay(_downloadDelay)
                End If
            Next

            RaiseEvent DownloadProgress(program.TotalSteps + 1, program.TotalSteps + 1, "Waiting for controller to process program...")
            Await Task.Delay(_downloadDelay2)

            ' Worst case with N steps, the download takes about 1.5 s × N, plus 20 s, plus up to
            ' 30 s of polling.
            Dim controllerReady As Boolean = Await WaitForControllerReadyAsync()

            If Not controllerReady Then
                RaiseEvent DownloadCompleted(False, "Controller did not become ready after program download")
                Return False
            End If

            RaiseEvent DownloadCompleted(True, "Program downloaded successfully")
            Return True

        Catch ex As Exception
            RaiseEvent DownloadCompleted(False, $"Download failed with exception: {ex.Message}")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Polls register 0 about once a second and succeeds as soon as it reads 0; it gives up once
    ''' maxWaitTimeMs of wall-clock time has passed.
    ''' </summary>
    Private Async Function WaitForControllerReadyAsync(Optional maxWaitTimeMs As Integer = 30000) As Task(Of Boolean)
        Dim startTime As DateTime = DateTime.Now

        While (DateTime.Now - startTime).TotalMilliseconds < maxWaitTimeMs
            Try
                Dim statusRegisters = _modbusClient.ReadHoldingRegisters(0, 1)
                If statusRegisters IsNot Nothing AndAlso statusRegisters.Length > 0 Then
                    Dim autoStatus = statusRegisters(0)
                    If autoStatus = 0 Then
                        Return True
                    End If
                End If

                Await Task.Delay(1000)
            Catch
                ' After a read exception this blocks the thread for a second instead of awaiting,
                ' then retries until the time limit.
                Task.Delay(1000).Wait()
            End Try
        End While

        Return False
    End Function

End Class
