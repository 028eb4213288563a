''' <summary>
''' Reads and writes MCT4 programs (AutomaticProgram with its steps) as XML files. The file holds
''' the program as XmlSerializer writes it: name, holdback limits, time units and one ProgramStep
''' element per step. F4 profile files have their own reader, F4ProgramXmlConverter.
''' </summary>
Public Class MCT4ProgramXmlConverter

    ''' <summary>
    ''' Loads a program saved by SaveProgramToXml. Steps are renumbered 1..n in file order.
    ''' </summary>
    Public Shared Function LoadProgramFromXml(xmlFilePath As String) As AutomaticProgram
        ' Checked before parsing so a missing path gives FileNotFoundException, as the F4 reader does.
        If Not File.Exists(xmlFilePath) Then
            Throw New FileNotFoundException("XML file not found: " & xmlFilePath)
        End If

        Dim program As AutomaticProgram
        Dim serializer As New System.Xml.Serialization.XmlSerializer(GetType(AutomaticProgram))
        Using reader As New StreamReader(xmlFilePath)
            program = CType(serializer.Deserialize(reader), AutomaticProgram)
        End Using

        If program Is Nothing OrElse program.Steps.Count = 0 Then
            Throw New InvalidDataException("No program steps found in XML")
        End If
        For i As Integer = 0 To program.Steps.Count - 1
            program.Steps(i).StepNumber = i + 1
        Next
        Return program
    End Function

    ''' <summary>
    ''' Writes the program to the file, replacing it if it exists.
    ''' </summary>
    Public Shared Sub SaveProgramToXml(program As AutomaticProgram, xmlFilePath As String)
        Dim serializer As New System.Xml.Serialization.XmlSerializer(GetType(AutomaticProgram))
        Using writer As New StreamWriter(xmlFilePath, False)
            serializer.Serialize(writer, program)
        End Using
    End Sub

End Class
