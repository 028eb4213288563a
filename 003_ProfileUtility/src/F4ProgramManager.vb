''' <summary>
''' Runs an F4-format program file through a fixed pipeline toward an MCT4 controller: display,
''' load, validate, download, then start. ProgramDownloadManager is built with one IModbusClient and
''' shares it with its ProgramXmlManager and with the MCT4ProgramDownloader created for the start
''' step, so all controller traffic goes through that client. ProcessF4Program returns True only
''' when the download succeeds. A failed start is reported but does not change the result, and any
''' exception gives False.
''' </summary>
Public Class F4ProgramManager
    Public Class ProgramDownloadManager
        Private _modbusClient As IModbusClient
        Private _xmlManager As ProgramXmlManager

        Public Sub New(modbusClient As IModbusClient)
            _modbusClient = modbusClient
            _xmlManager = New ProgramXmlManager(modbusClient)
        End Sub

        ' MAIN F4 PROGRAM PROCESSING FUNCTION
        Public Async Function ProcessF4Program(xmlFilePath As String) As Task(Of Boolean)
            Try
                Console.WriteLine("=== F4 PROGRAM PROCESSING STARTED ===")

                ' STEP 1: Test XML reading first
                Console.WriteLine("Step 1: Testing F4 XML file...")
                ' The test display runs before loading, so if it throws, the Catch ends processing
                ' before any load or download.
                F4ProgramXmlConverter.TestAndDisplayF4Program(xmlFilePath)

                ' STEP 2: Load and validate the F4 program
                Console.WriteLine("Step 2: Loading F4 program...")
                Dim program As AutomaticProgram = F4ProgramXmlConverter.LoadProgramFromF4Xml(xmlFilePath)

                ' STEP 3: Validate the program structure
                Console.WriteLine("Step 3: Validating program...")
                Dim validationErrors As List(Of String) = program.Validate()
                If validationErrors.Count > 0 Then
                    Console.WriteLine("VALIDATION FAILED:")
                    For Each errorMsg In validationErrors
                        Console.WriteLine("  ❌ " & errorMsg)
                    Next
                    Return False
                Else
                    Console.WriteLine("✅ Program validation passed!")
                End If

                ' STEP 4: Download program to MCT4 controller
                Console.WriteLine("Step 4: Downloading to MCT4 controller...")
                ' The manager reads the file again from its path and does not receive the program
                ' object validated above.
                Dim downloadSuccess As Boolean = Await _xmlManager.LoadAndDownloadF4ProgramAsync(xmlFilePath)

                If downloadSuccess Then
                    Console.WriteLine("✅ Program downloaded successfully!")

                    ' STEP 5: Start the program
                    Console.WriteLine("Step 5: Starting program...")
                    Dim downloader As New MCT4ProgramDownloader(_modbusClient)
                    ' Program 1 is started, and its result changes only the printed message, not
                    ' the value returned below.
                    Dim startSuccess As Boolean = downloader.StartProgram(1)

                    If startSuccess Then
                        Console.WriteLine("✅ Program started successfully!")
                    Else
                        Console.WriteLine("❌ Failed to start program")
                    End If
                Else
                    Console.WriteLine("❌ Program download failed!")
                End If

                Console.WriteLine("=== F4 PROGRAM PROCESSING COMPLETED ===")
                Return downloadSuccess

            Catch ex As Exception
                Console.WriteLine("❌ Error processing F4 program: " & ex.Message)
                Return False
            End Try
        End Function

    End Class
End Class
