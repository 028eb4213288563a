' Reads an F4 profile XML file and builds an AutomaticProgram from it, turning each
' ProfileDataTable element, in document order, into one ProgramStep. LoadProgramFromF4Xml sets the
' program-wide fields (name from the first table, MinutesSeconds units, zero holdback limits),
' hands each table to LoadStepFromF4ProfileTable, then appends an End step when the last step is
' not one. The step loader relies on three ByRef helpers that each parse one child element and
' leave the target untouched when the element is missing or unparsable, so a later read overrides
' an earlier one only when its element is present. TestAndDisplayF4Program runs the load and
' prints a per-step breakdown, and every stage logs to the console.
Imports System.IO
Imports System.Xml.Linq
Imports System.Windows.Forms
Imports System.Linq

''' <summary>
''' Holds only Shared members and keeps no state between calls, so each load starts from a fresh
''' AutomaticProgram.
''' </summary>
Public Class F4ProgramXmlConverter

    ' Convert F4 XML file to AutomaticProgram
    Public Shared Function LoadProgramFromF4Xml(xmlFilePath As String) As AutomaticProgram
        ' Throws FileNotFoundException for a missing path and InvalidDataException when no
        ' ProfileDataTable exists; XML parse errors raised by XDocument.Load pass straight through
        ' to the caller.
        Console.WriteLine("=== F4 XML CONVERTER DEBUG ===")
        Console.WriteLine("Loading F4 XML file: " & xmlFilePath)

        If Not File.Exists(xmlFilePath) Then
            Throw New FileNotFoundException("XML file not found: " & xmlFilePath)
        End If

        Dim doc = XDocument.Load(xmlFilePath)
        Console.WriteLine("XML document loaded successfully. Root element: " & doc.Root.Name.LocalName)
        Dim program As New AutomaticProgram()

        ' Log all ProfileDataTable elements found
        Dim profileTables = doc.Descendants("ProfileDataTable").ToList()
        ' Descendants searches the whole tree, so ProfileDataTable elements are found at any
        ' depth, not only directly under the root.
        Console.WriteLine("Found " & profileTables.Count.ToString & " ProfileDataTable elements")

        ' This check must come before First() below, which would throw on an empty list.
        If profileTables.Count = 0 Then
            Throw New InvalidDataException("No ProfileDataTable elements found in XML")
        End If

        ' Load program name from first profile table
        Dim firstTable = profileTables.First()
        ' Only the first table's ProfileName is used and names in later tables are ignored; an
        ' empty ProfileName element gives an empty name, not the default.
        Dim profileNameElement = firstTable.Element("ProfileName")
        If profileNameElement IsNot Nothing Then
            program.ProgramName = profileNameElement.Value
            Console.WriteLine("Program name set to: '" & program.ProgramName & "'")
        Else
            program.ProgramName = "F4 Program"
            Console.WriteLine("No ProfileName found, using default: 'F4 Program'")
        End If

        ' Set time units for F4 programs (typically MinutesSeconds)
        program.RampUnits = RampUnits.MinutesSeconds
        program.DwellUnits = DwellUnits.MinutesSeconds
        Console.WriteLine("Set time units - Ramp: " & program.RampUnits.ToString() & ", Dwell: " & program.DwellUnits.ToString())

        ' Set default holdback limit (F4 doesn't typically have this in edm.xml)
        program.HoldbackLimitLoop1 = 0
        program.HoldbackLimitLoop2 = 0
        Console.WriteLine("Set holdback limits - Loop1: " & program.HoldbackLimitLoop1.ToString() & ", Loop2: " & program.HoldbackLimitLoop2.ToString())

        ' Process each ProfileDataTable as a step
        Console.WriteLine("Processing " & profileTables.Count.ToString & " profile tables as steps...")
        ' stepIndex is 1-based and only feeds the log messages; steps are added in document order,
        ' so step numbers follow the order of the tables in the file.
        Dim stepIndex As Integer = 1
        For Each profileTable In profileTables
            Console.WriteLine("--- Processing Profile Table " & stepIndex.ToString() & " ---")
            Dim step_ = LoadStepFromF4ProfileTable(profileTable)
            If step_ IsNot Nothing Then
                program.AddStep(step_)
                Console.WriteLine("Step " & stepIndex.ToString() & " added successfully: " & step_.StepType.ToString())
            Else
                Console.WriteLine("Step " & stepIndex.ToString() & " was null - not added")
            End If
            stepIndex += 1
        Next

        Console.WriteLine("Total steps added to program: " & program.Steps.Count.ToString())

        ' F4 programs typically end with an End step, so ensure we have one
        If program.Steps.Count > 0 AndAlso program.Steps.Last().StepType <> StepType.EndStep Then
            ' Runs only when at least one step exists: tables typed Ramp then Soak give three
            ' steps (Ramp, Soak, and this EndStep with both final setpoints 0), while a list
            ' already ending in "End" gets nothing extra.
            Console.WriteLine("Last step is not an End step, adding End step...")
            ' Add an End step if the last step isn't already an End step
            Dim endStep As New ProgramStep()
            endStep.StepType = StepType.EndStep
            endStep.FinalSetpointLoop1 = 0
            endStep.FinalSetpointLoop2 = 0
            program.AddStep(endStep)
            Console.WriteLine("End step added")
        Else
            Console.WriteLine("Last step is already an End step")
        End If

        Console.WriteLine("=== FINAL PROGRAM SUMMARY ===")
        Console.WriteLine("Program Name: " & program.ProgramName)
        Console.WriteLine("Total Steps: " & program.TotalSteps.ToString())
        Console.WriteLine("Ramp Units: " & program.RampUnits.ToString())
        Console.WriteLine("Dwell Units: " & program.DwellUnits.ToString())
        Console.WriteLine("=== END F4 XML CONVERTER DEBUG ===")
        Return program
    End Function

    ' Load individual step from F4 ProfileDataTable element
    Private Shared Function LoadStepFromF4ProfileTable(profileTable As XElement) As ProgramStep
        ' Each call returns a new ProgramStep; any field whose element is absent keeps the value
        ' ProgramStep started with.
        Console.WriteLine("  Loading step from ProfileDataTable...")
        Dim step_ As New ProgramStep()

        ' Load step type
        Dim stepTypeElement = profileTable.Element("StepType")
        If stepTypeElement IsNot Nothing Then
            ' The value is lowercased before matching, so "Ramp Time", "RAMP" and "ramp" all give
            ' Ramp; surrounding spaces are not trimmed, so " Soak" falls through to the default.
            Console.WriteLine("  Raw StepType: '" & stepTypeElement.Value & "'")
            ' F4 uses step types like "Ramp Time", "Soak", "Jump", "End" - convert to our enum
            Select Case stepTypeElement.Value.ToLower()
                Case "ramp time", "ramp"
                    step_.StepType = StepType.Ramp
                    Console.WriteLine("  Converted to: Ramp")
                Case "soak"
                    step_.StepType = StepType.Soak
                    Console.WriteLine("  Converted to: Soak")
                Case "jump"
                    step_.StepType = StepType.Jump
                    Console.WriteLine("  Converted to: Jump")
                Case "end"
                    step_.StepType = StepType.EndStep
                    Console.WriteLine("  Converted to: EndStep")
                ' Unknown types become Ramp, so they also receive a RampTime below.
                Case Else
                    step_.StepType = StepType.Ramp ' Default
                    Console.WriteLine("  Unknown step type '" & stepTypeElement.Value & "', defaulting to: Ramp")
            End Select
        Else
            Console.WriteLine("  No StepType element found, defaulting to: Ramp")
            step_.StepType = StepType.Ramp ' Default
        End If

        ' Load target setpoints (TargetSP1, TargetSP2) - these are used for both Ramp Time and Soak steps
        LoadF4DoubleProperty(profileTable, "TargetSP1", step_.RampTargetSetpointLoop1)
        ' These values are parsed as Double and rounded to Integer by CInt, which rounds halves to
        ' even: 72.5 becomes 72 and 73.5 becomes 74.
        LoadF4DoubleProperty(profileTable, "TargetSP2", step_.RampTargetSetpointLoop2)
        LoadF4DoubleProperty(profileTable, "FinalSP1", step_.FinalSetpointLoop1)
        LoadF4DoubleProperty(profileTable, "FinalSP2", step_.FinalSetpointLoop2)
        Console.WriteLine("  Target setpoints - Loop1: " & step_.RampTargetSetpointLoop1.ToString() & ", Loop2: " & step_.RampTargetSetpointLoop2.ToString())

        ' Load timing information (Hours, Minutes, Seconds) - used for both Ramp Time and Soak steps
        Dim hours As Integer = 0
        Dim minutes As Integer = 0
        Dim seconds As Integer = 0
        ' A missing or non-integer element leaves its component at 0, so a table holding only
        ' Minutes=5 yields 5 minutes.
        LoadF4IntProperty(profileTable, "Hours", hours)
        LoadF4IntProperty(profileTable, "Minutes", minutes)
        LoadF4IntProperty(profileTable, "Seconds", seconds)
        Console.WriteLine("  Time values - Hours: " & hours.ToString() & ", Minutes: " & minutes.ToString() & ", Seconds: " & seconds.ToString())

        ' Set ramp time for Ramp Time steps (both finite and indefinite)
        ' Indefinite ramp steps will just ignore the ramp time value
        If step_.StepType = StepType.Ramp Then
            ' seconds / 60 is floating-point division, and CInt rounds the total to whole minutes:
            ' 1 h 30 min 45 s gives 60 + 30 + 0.75 = 90.75, stored as 91, while 0 h 0 min 20 s
            ' gives 0.33, stored as 0.
            step_.RampTime = CInt(hours * 60 + minutes + seconds / 60)
            Console.WriteLine("  Ramp time set to: " & step_.RampTime.ToString() & " minutes")
        End If

        ' Set dwell time for Soak steps
        If step_.StepType = StepType.Soak Then
            ' The conversion is the same as for RampTime; Jump and EndStep steps get neither time.
            step_.DwellTime = CInt(hours * 60 + minutes + seconds / 60)
            Console.WriteLine("  Soak time (from Hours/Minutes/Seconds): " & step_.DwellTime.ToString() & " minutes")
        End If

        ' Load jump properties (JumpStep, JumpCount)
        LoadF4IntProperty(profileTable, "JumpStep", step_.JumpStep)
        ' Read for every step type, not only Jump, so any table carrying JumpStep or JumpCount
        ' sets these fields.
        LoadF4IntProperty(profileTable, "JumpCount", step_.JumpCycles)
        If step_.JumpStep > 0 Or step_.JumpCycles > 0 Then
            Console.WriteLine("  Jump properties - Step: " & step_.JumpStep.ToString() & ", Cycles: " & step_.JumpCycles.ToString())
        End If

        ' Load event outputs (these are "On"/"Off" strings in F4)
        LoadF4BoolProperty(profileTable, "EventOut1", step_.Event1)
        LoadF4BoolProperty(profileTable, "EventOut2", step_.Event2)
        LoadF4BoolProperty(profileTable, "EventOut3", step_.Event3)
        LoadF4BoolProperty(profileTable, "EventOut4", step_.Event4)
        LoadF4BoolProperty(profileTable, "EventOut5", step_.Event5)
        LoadF4BoolProperty(profileTable, "EventOut6", step_.Event6)

        ' Log which events are active
        Dim activeEvents As New List(Of String)()
        ' Builds the log line only; the event fields were already set by the calls above.
        If step_.Event1 Then activeEvents.Add("1")
        If step_.Event2 Then activeEvents.Add("2")
        If step_.Event3 Then activeEvents.Add("3")
        If step_.Event4 Then activeEvents.Add("4")
        If step_.Event5 Then activeEvents.Add("5")
        If step_.Event6 Then activeEvents.Add("6")
        If activeEvents.Count > 0 Then
            Console.WriteLine("  Active events: " & String.Join(", ", activeEvents.ToArray()))
        Else
            Console.WriteLine("  No active events")
        End If

        ' Load end setpoints if this is an end step (these would be in a different field)
        LoadF4IntProperty(profileTable, "EndF4SP1", step_.FinalSetpointLoop1)
        ' EndF4SP1 and EndF4SP2 are read after FinalSP1 and FinalSP2, so when present and parsable
        ' as integers they override those values for any step type; a decimal such as "25.0" fails
        ' Integer.TryParse and leaves the FinalSP value in place.
        LoadF4IntProperty(profileTable, "EndF4SP2", step_.FinalSetpointLoop2)
        ' The end setpoints are logged only for EndStep, though the override above applies to all
        ' step types.
        If step_.StepType = StepType.EndStep Then
            Console.WriteLine("  End setpoints - Loop1: " & step_.FinalSetpointLoop1.ToString() & ", Loop2: " & step_.FinalSetpointLoop2.ToString())
        End If

        Console.WriteLine("  Step loading complete: " & step_.StepType.ToString())
        Return step_
    End Function

    ' Helper method to load integer properties from F4 XML
    Private Shared Sub LoadF4IntProperty(element As XElement, propertyName As String, ByRef propertyValue As Integer)
        ' ByRef lets the caller name the field to fill; on a missing element or a failed parse the
        ' value is left as it was, so any default must be set before the call. Parsing uses the
        ' current culture's number format.
        Dim propertyElement = element.Element(propertyName)
        If propertyElement IsNot Nothing Then
            Dim parsedValue As Integer
            If Integer.TryParse(propertyElement.Value, parsedValue) Then
                propertyValue = parsedValue
                Console.WriteLine("    " & propertyName & ": " & parsedValue.ToString())
            Else
                Console.WriteLine("    " & propertyName & ": Failed to parse '" & propertyElement.Value & "' as integer")
            End If
        Else
            Console.WriteLine("    " & propertyName & ": Element not found")
        End If
    End Sub

    ' Helper method to load double properties from F4 XML
    Private Shared Sub LoadF4DoubleProperty(element As XElement, propertyName As String, ByRef propertyValue As Integer)
        ' Parses as Double but stores into an Integer, so fractions are rounded by CInt, and a
        ' value outside Integer range makes CInt throw OverflowException.
        Dim propertyElement = element.Element(propertyName)
        If propertyElement IsNot Nothing Then
            Dim parsedValue As Double
            If Double.TryParse(propertyElement.Value, parsedValue) Then
                propertyValue = CInt(parsedValue)
                Console.WriteLine("    " & propertyName & ": " & parsedValue.ToString() & " -> " & propertyValue.ToString())
            Else
                Console.WriteLine("    " & propertyName & ": Failed to parse '" & propertyElement.Value & "' as double")
            End If
        Else
            Console.WriteLine("    " & propertyName & ": Element not found")
        End If
    End Sub

    ' Helper method to load boolean properties from F4 XML (handles "On"/"Off" strings)
    Private Shared Sub LoadF4BoolProperty(element As XElement, propertyName As String, ByRef propertyValue As Boolean)
        ' Accepts on/true/1 and off/false/0 in any letter case; any other text, including an empty
        ' element, leaves the field as it was.
        Dim propertyElement = element.Element(propertyName)
        If propertyElement IsNot Nothing Then
            ' F4 uses "On"/"Off" strings for boolean values
            Select Case propertyElement.Value.ToLower()
                Case "on", "true", "1"
                    propertyValue = True
                    Console.WriteLine("    " & propertyName & ": '" & propertyElement.Value & "' -> True")
                Case "off", "false", "0"
                    propertyValue = False
                    Console.WriteLine("    " & propertyName & ": '" & propertyElement.Value & "' -> False")
                Case Else
                    Console.WriteLine("    " & propertyName & ": Unknown value '" & propertyElement.Value & "', defaulting to False")
            End Select
        Else
            Console.WriteLine("    " & propertyName & ": Element not found")
        End If
    End Sub

    ' Test method to verify F4 program loading and display results
    Public Shared Sub TestAndDisplayF4Program(xmlFilePath As String)
        ' Every exception from loading, including a missing file or no tables, is caught and
        ' printed rather than rethrown, so callers get no failure signal from this method.
        Try
            Console.WriteLine("=== F4 PROGRAM TEST ===")

            ' Load the program
            Dim program = LoadProgramFromF4Xml(xmlFilePath)

            Console.WriteLine()
            Console.WriteLine("=== DETAILED PROGRAM BREAKDOWN ===")
            Console.WriteLine("Program Name: " & program.ProgramName)
            Console.WriteLine("Total Steps: " & program.TotalSteps.ToString())
            Console.WriteLine("Ramp Units: " & program.RampUnits.ToString())
            Console.WriteLine("Dwell Units: " & program.DwellUnits.ToString())
            Console.WriteLine("Holdback Limit Loop1: " & program.HoldbackLimitLoop1.ToString())
            Console.WriteLine("Holdback Limit Loop2: " & program.HoldbackLimitLoop2.ToString())
            Console.WriteLine()

            ' Display each step
            Console.WriteLine("=== STEP-BY-STEP BREAKDOWN ===")
            ' Steps are printed from 1, and only the fields relevant to each step type are shown,
            ' so, for example, a Ramp step's final setpoints are not printed.
            For i As Integer = 0 To program.Steps.Count - 1
                Dim step_ = program.Steps(i)
                Console.WriteLine("Step " & (i + 1).ToString() & ": " & step_.StepType.ToString())

                Select Case step_.StepType
                    Case StepType.Ramp
                        Console.WriteLine("  Ramp Target SP1: " & step_.RampTargetSetpointLoop1.ToString())
                        Console.WriteLine("  Ramp Target SP2: " & step_.RampTargetSetpointLoop2.ToString())
                        Console.WriteLine("  Ramp Time: " & step_.RampTime.ToString() & " minutes")

                    Case StepType.Soak
                        Console.WriteLine("  Dwell Time: " & step_.DwellTime.ToString() & " minutes")

                    Case StepType.Jump
                        Console.WriteLine("  Jump to Step: " & step_.JumpStep.ToString())
                        Console.WriteLine("  Jump Cycles: " & step_.JumpCycles.ToString())

                    Case StepType.EndStep
                        Console.WriteLine("  Final SP1: " & step_.FinalSetpointLoop1.ToString())
                        Console.WriteLine("  Final SP2: " & step_.FinalSetpointLoop2.ToString())
                End Select

                ' Uses full names such as "Event1", unlike the bare digits logged during loading.
                Dim activeEvents As New List(Of String)()
                If step_.Event1 Then activeEvents.Add("Event1")
                If step_.Event2 Then activeEvents.Add("Event2")
                If step_.Event3 Then activeEvents.Add("Event3")
                If step_.Event4 Then activeEvents.Add("Event4")
                If step_.Event5 Then activeEvents.Add("Event5")
                If step_.Event6 Then activeEvents.Add("Event6")
                If activeEvents.Count > 0 Then
                    Console.WriteLine("  Active Events: " & String.Join(", ", activeEvents.ToArray()))
                Else
                    Console.WriteLine("  Active Events: None")
                End If
                Console.WriteLine()
            Next

            Console.WriteLine("=== END F4 PROGRAM TEST ===")

        Catch ex As Exception
            Console.WriteLine("ERROR in F4 program test: " & ex.Message)
            Console.WriteLine("Stack trace: " & ex.StackTrace)
        End Try
    End Sub
End Class
