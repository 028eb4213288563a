Imports System.IO

''' <summary>
''' Builds an AutomaticProgram from a DataTable in which each row is one step and program-level
''' settings come from the first row only.
''' </summary>
Public Class DataTableProgramConverter
    ' Convert DataTable program to AutomaticProgram object
    Public Shared Function LoadProgramFromDataTable(dataTable As DataTable) As AutomaticProgram
        ' An empty table is rejected here, so every later path has at least one row and the first
        ' row always exists.
        If dataTable.Rows.Count = 0 Then
            Throw New InvalidDataException("DataTable is empty")
        End If

        Dim program As New AutomaticProgram()

        ' Setup program properties
        Dim firstRow As DataRow = dataTable.Rows(0)

        ' Load program name from data if possible
        If dataTable.Columns.Contains("ProfileName") AndAlso Not firstRow("ProfileName") Is DBNull.Value Then
            program.ProgramName = firstRow("ProfileName").ToString()
        Else
            program.ProgramName = "DataTable Program"
        End If

        ' Determine unit types from the data (if available)
        If dataTable.Columns.Contains("RampUnits") AndAlso Not firstRow("RampUnits") Is DBNull.Value Then
            ' Unit text is compared case-insensitively, so "hh:mm" matches. Unrecognized text
            ' and a missing or null column both fall back to
            ' HoursMinutes.
            Dim rampUnitsText As String = firstRow("RampUnits").ToString().ToUpper()
            If rampUnitsText = "HH:MM" Then
                program.RampUnits = RampUnits.HoursMinutes
            ElseIf rampUnitsText = "MM:SS" Then
                program.RampUnits = RampUnits.MinutesSeconds
            Else
                program.RampUnits = RampUnits.HoursMinutes ' Default
            End If
        Else
            program.RampUnits = RampUnits.HoursMinutes ' Default
        End If

        If dataTable.Columns.Contains("DwellUnits") AndAlso Not firstRow("DwellUnits") Is DBNull.Value Then
            Dim dwellUnitsText As String = firstRow("DwellUnits").ToString().ToUpper()
            If dwellUnitsText = "HH:MM" Then
                program.DwellUnits = DwellUnits.HoursMinutes
            ElseIf dwellUnitsText = "MM:SS" Then
                program.DwellUnits = DwellUnits.MinutesSeconds
            Else
                program.DwellUnits = DwellUnits.HoursMinutes ' Default
            End If
        Else
            program.DwellUnits = DwellUnits.HoursMinutes ' Default
        End If

        ' Load program-level settings that may have been captured during import
        If dataTable.Columns.Contains("HoldBackLimitLoop1") AndAlso Not firstRow("HoldBackLimitLoop1") Is DBNull.Value Then
            Dim holdbackStr As String = firstRow("HoldBackLimitLoop1").ToString()
            ' A missing, null or unparseable holdback value all end up as 0.
            If Not Double.TryParse(holdbackStr, program.HoldbackLimitLoop1) Then
                program.HoldbackLimitLoop1 = 0
            End If
        Else
            program.HoldbackLimitLoop1 = 0
        End If

        If dataTable.Columns.Contains("HoldBackLimitLoop2") AndAlso Not firstRow("HoldBackLimitLoop2") Is DBNull.Value Then
            Dim holdbackStr As String = firstRow("HoldBackLimitLoop2").ToString()
            If Not Double.TryParse(holdbackStr, program.HoldbackLimitLoop2) Then
                program.HoldbackLimitLoop2 = 0
            End If
        Else
            program.HoldbackLimitLoop2 = 0
        End If

        If dataTable.Columns.Contains("HoldBackLimitLoop3") AndAlso Not firstRow("HoldBackLimitLoop3") Is DBNull.Value Then
            Dim holdbackStr As String = firstRow("HoldBackLimitLoop3").ToString()
            If Not Double.TryParse(holdbackStr, program.HoldbackLimitLoop3) Then
                program.HoldbackLimitLoop3 = 0
            End If
        Else
            program.HoldbackLimitLoop3 = 0
        End If

        ' Process each row as a step
        Dim stepNumber As Integer = 1
        ' LoadStepFromDataRow always returns a step, so every row becomes exactly one step in
        ' table order.
        For Each row As DataRow In dataTable.Rows
            Dim [step] As ProgramStep = LoadStepFromDataRow(row)
            If [step] IsNot Nothing Then
                program.AddStep([step])
            End If
            stepNumber += 1
        Next

        ' Add end step if not present and there are steps
        If program.Steps.Count > 0 Then
            ' The last step is forced to be an End step. One is appended with both final setpoints
            ' at 0 unless the last row already produced one.
            If program.Steps.Item(program.Steps.Count - 1).StepType <> StepType.EndStep Then
                Dim endStep As ProgramStep = New ProgramStep()
                endStep.StepType = StepType.EndStep
                endStep.FinalSetpointLoop1 = 0
                endStep.FinalSetpointLoop2 = 0
                program.AddStep(endStep)
            End If
        End If

        Return program
    End Function

    ' Convert a DataTable row to a ProgramStep
    Private Shared Function LoadStepFromDataRow(row As DataRow) As ProgramStep
        ' Reads each column only if it exists and is non-null. Absent or unparseable values leave
        ' the ProgramStep defaults in place.
        Dim [step] As New ProgramStep()

        ' Determine step type
        If row.Table.Columns.Contains("StepType") AndAlso Not row("StepType") Is DBNull.Value Then
            ' Matching is case-insensitive. "ramp time" and "ramp" both map to Ramp, and any other
            ' text also becomes Ramp.
            Dim stepTypeText As String = row("StepType").ToString().ToLower()
            If stepTypeText = "ramp time" Or stepTypeText = "ramp" Then
                [step].StepType = StepType.Ramp
            ElseIf stepTypeText = "soak" Then
                [step].StepType = StepType.Soak
            ElseIf stepTypeText = "jump" Then
                [step].StepType = StepType.Jump
            ElseIf stepTypeText = "end" Then
                [step].StepType = StepType.EndStep
            Else
                [step].StepType = StepType.Ramp ' Default
            End If
        Else
            [step].StepType = StepType.Ramp ' Default
        End If

        ' Extract setpoints
        LoadDataTableDoubleProperty(row, "TargetSP1", [step].RampTargetSetpointLoop1)
        ' These pass properties ByRef, so VB writes the helper's value back into the property
        ' after the call.
        LoadDataTableDoubleProperty(row, "TargetSP2", [step].RampTargetSetpointLoop2)
        LoadDataTableDoubleProperty(row, "FinalSP1", [step].FinalSetpointLoop1)
        LoadDataTableDoubleProperty(row, "FinalSP2", [step].FinalSetpointLoop2)

        ' Handle time values
        Dim hours As Integer = 0
        Dim minutes As Integer = 0
        Dim seconds As Integer = 0

        ' Time parts start at 0, so a missing column contributes nothing to the packed value.
        LoadDataTableIntProperty(row, "Hours", hours)
        LoadDataTableIntProperty(row, "Minutes", minutes)
        LoadDataTableIntProperty(row, "Seconds", seconds)

        ' Set appropriate time fields based on step type and units
        If [step].StepType = StepType.Ramp Then
            ' For ramp steps, use integer values (not scaled by 100)
            If row.Table.Columns.Contains("RampUnits") AndAlso Not row("RampUnits") Is DBNull.Value Then
                ' Each row's own RampUnits column decides the packing, not the program-level
                ' RampUnits read from the first row.
                Dim rampUnitsText As String = row("RampUnits").ToString().ToUpper()
                If rampUnitsText = "HH:MM" Then
                    ' MCT4 format expects HHMM as integer (e.g., 120 for 1:20)
                    [step].RampTime = hours * 100 + minutes
                ElseIf rampUnitsText = "MM:SS" Then
                    ' MCT4 format expects MMSS as integer (e.g., 130 for 1:30)
                    [step].RampTime = minutes * 100 + seconds
                Else
                    ' Default to hours:minutes - MCT4 integer format
                    [step].RampTime = hours * 100 + minutes
                End If
            Else
                ' Default - MCT4 integer format
                [step].RampTime = hours * 100 + minutes
            End If
        End If

        ' The same packing applies to dwell time. Example: 2 minutes 5 seconds under "MM:SS" gives
        ' 2*100+5 = 205. Each part is assumed to be 0-59 so the two digit pairs stay separate.
        If [step].StepType = StepType.Soak Then
            ' For dwell steps, convert to integer time value based on units
            If row.Table.Columns.Contains("DwellUnits") AndAlso Not row("DwellUnits") Is DBNull.Value Then
                Dim dwellUnitsText As String = row("DwellUnits").ToString().ToUpper()
                If dwellUnitsText = "HH:MM" Then
                    ' MCT4 format expects HHMM as integer (e.g., 120 for 1:20)
                    [step].DwellTime = hours * 100 + minutes
                ElseIf dwellUnitsText = "MM:SS" Then
                    ' MCT4 format expects MMSS as integer (e.g., 130 for 1:30)
                    [step].DwellTime = minutes * 100 + seconds
                Else
                    ' Default to hours:minutes - MCT4 integer format
                    [step].DwellTime = hours * 100 + minutes
                End If
            Else
                ' Default - MCT4 integer format
                [step].DwellTime = hours * 100 + minutes
            End If
        End If

        If [step].StepType = StepType.Jump Then
            ' JumpCount feeds JumpCycles. Both keep their defaults when the columns are absent.
            LoadDataTableIntProperty(row, "JumpStep", [step].JumpStep)
            LoadDataTableIntProperty(row, "JumpCount", [step].JumpCycles)

            ' Some programs use JumpStep=0 to indicate an infinite loop style jump
            ' We will accept 0 and treat it normally (no validation error)
            Dim hasJumpSettings As Boolean = [step].JumpStep > 0 Or [step].JumpCycles > 0
        End If

        ' Extract events - now with 9 event flags
        LoadDataTableBoolProperty(row, "EventOut1", [step].Event1)
        ' Event columns are only read, never required. A value other than on/off/true/false/1/0
        ' leaves the flag unchanged.
        LoadDataTableBoolProperty(row, "EventOut2", [step].Event2)
        LoadDataTableBoolProperty(row, "EventOut3", [step].Event3)
        LoadDataTableBoolProperty(row, "EventOut4", [step].Event4)
        LoadDataTableBoolProperty(row, "EventOut5", [step].Event5)
        LoadDataTableBoolProperty(row, "EventOut6", [step].Event6)
        LoadDataTableBoolProperty(row, "EventOut7", [step].Event7)
        LoadDataTableBoolProperty(row, "EventOut8", [step].Event8)
        LoadDataTableBoolProperty(row, "EventOut9", [step].Event9)

        ' Create list of events for debugging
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
        Dim eventCount As Integer = events.Count


        ' Special handling for end step
        If [step].StepType = StepType.EndStep Then
            LoadDataTableDoubleProperty(row, "FinalSP1", [step].FinalSetpointLoop1)
            LoadDataTableDoubleProperty(row, "FinalSP2", [step].FinalSetpointLoop2)
        End If

        Return [step]
    End Function

    ' Helper method to load integer property from DataRow
    Private Shared Sub LoadDataTableIntProperty(row As DataRow, columnName As String, ByRef propertyValue As Integer)
        ' Integer.TryParse rejects decimals such as "12.5", which leaves the previous value
        ' untouched rather than truncating.
        If row.Table.Columns.Contains(columnName) AndAlso Not row(columnName) Is DBNull.Value Then
            Dim valueStr As String = row(columnName).ToString()
            Dim valueInt As Integer
            If Integer.TryParse(valueStr, valueInt) Then
                propertyValue = valueInt
            End If
        End If
    End Sub

    ' Helper method to load double property from DataRow
    Private Shared Sub LoadDataTableDoubleProperty(row As DataRow, columnName As String, ByRef propertyValue As Integer)
        ' The target is an Integer, so the parsed double is converted with CInt. CInt rounds half
        ' to even, so 2.5 becomes 2 and 3.5 becomes 4. A value outside the Integer range throws
        ' OverflowException.
        If row.Table.Columns.Contains(columnName) AndAlso Not row(columnName) Is DBNull.Value Then
            Dim valueStr As String = row(columnName).ToString()
            Dim valueDouble As Double
            If Double.TryParse(valueStr, valueDouble) Then
                propertyValue = CInt(valueDouble)
            End If
        End If
    End Sub

    ' Helper method to load boolean property from DataRow
    Private Shared Sub LoadDataTableBoolProperty(row As DataRow, columnName As String, ByRef propertyValue As Boolean)
        If row.Table.Columns.Contains(columnName) AndAlso Not row(columnName) Is DBNull.Value Then
            Dim valueStr As String = row(columnName).ToString().ToLower()
            ' The comparison is done after ToLower, so "ON" and "True" are both recognized.
            If valueStr = "on" Or valueStr = "true" Or valueStr = "1" Then
                propertyValue = True
            ElseIf valueStr = "off" Or valueStr = "false" Or valueStr = "0" Then
                propertyValue = False
            End If
        End If
    End Sub

    ' Test method to verify importing works correctly
    Public Shared Sub TestAndDisplayDataTableProgram(dataTable As DataTable)
        ' Any exception from loading is swallowed, so this never throws to the caller.
        Try
            Dim program As AutomaticProgram = LoadProgramFromDataTable(dataTable)

            For i As Integer = 0 To program.Steps.Count - 1
                Dim [step] As ProgramStep = program.Steps.Item(i)

                Select Case [step].StepType
                    Case StepType.Ramp
                    Case StepType.Soak
                    Case StepType.Jump
                    Case Else
                        Dim otherStepType As StepType = [step].StepType
                End Select

                ' Check events
                Dim events As New List(Of String)
                If [step].Event1 Then events.Add("Event1")
                If [step].Event2 Then events.Add("Event2")
                If [step].Event3 Then events.Add("Event3")
                If [step].Event4 Then events.Add("Event4")
                If [step].Event5 Then events.Add("Event5")
                If [step].Event6 Then events.Add("Event6")
                Dim eventCount As Integer = events.Count
            Next

        Catch ex As Exception
        End Try
    End Sub
End Class
