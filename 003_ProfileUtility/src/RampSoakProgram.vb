''' <summary>
''' Represents a single step in a ramp/soak program
''' </summary>
Public Class ProgramStep
	''' <summary>1-based step number</summary>
	Public Property StepNumber As Integer

	''' <summary>Type of step (Program, Ramp Soak, etc.)</summary>
	Public Property StepType As StepType

	''' <summary>Target setpoint for ramp steps (Loop 1)</summary>
	Public Property RampTargetSetpointLoop1 As Integer = 0

	''' <summary>Ramp time in specified units</summary>
	Public Property RampTime As Integer = 0

	' Event outputs 1-3 (controller)
	Public Property Event1 As Boolean = False
	Public Property Event2 As Boolean = False
	Public Property Event3 As Boolean = False

	' Event outputs 4-6 (master VME board)
	Public Property Event4 As Boolean = False
	Public Property Event5 As Boolean = False
	Public Property Event6 As Boolean = False

	' Event outputs 7-9 (slave VME board)
	Public Property Event7 As Boolean = False
	Public Property Event8 As Boolean = False
	Public Property Event9 As Boolean = False

	''' <summary>Loop 1 holdback type</summary>
	Public Property HoldbackLoop1 As HoldbackType = HoldbackType.Disabled

	''' <summary>Loop 2 holdback type (optional)</summary>
	Public Property HoldbackLoop2 As HoldbackType = HoldbackType.Disabled

	''' <summary>Loop 3 holdback type (slave VME)</summary>
	Public Property HoldbackLoop3 As HoldbackType = HoldbackType.Disabled

	''' <summary>Dwell time for soak steps</summary>
	Public Property DwellTime As Integer = 0

	' System jump parameters (1-based on screen, stored 0-based in controller)
	''' <summary>Step to jump to (1-based)</summary>
	Public Property JumpStep As Integer = 0

	''' <summary>Number of times to execute jump</summary>
	Public Property JumpCycles As Integer = 1

	''' <summary>Final setpoint at end of ramp (Loop 1)</summary>
	Public Property FinalSetpointLoop1 As Integer = 0

	''' <summary>Ramp target setpoint for Loop 2</summary>
	Public Property RampTargetSetpointLoop2 As Integer = 0

	''' <summary>Final setpoint for Loop 2</summary>
	Public Property FinalSetpointLoop2 As Integer = 0

	' Loop 3 parameters (slave VME board)
	''' <summary>Ramp target setpoint for Loop 3</summary>
	Public Property RampTargetSetpointLoop3 As Integer = 0

	''' <summary>Final setpoint for Loop 3</summary>
	Public Property FinalSetpointLoop3 As Integer = 0

	' Wait-for conditions
	''' <summary>Bitmask for WhileOutIsOn wait</summary>
	Public Property WaitSelections As Integer = 0

	''' <summary>Temperature limit for WhileOutIsOn wait</summary>
	Public Property WaitSetpoint As Integer = 0

	''' <summary>
	''' Converts the step to register values for Modbus communication
	''' </summary>
	''' <returns>Array of 20 16-bit register values</returns>
	Public Function ToRegisters() As Integer()
		Dim registers(19) As Integer

		' Build event masks for different board groups
		' Controller Events (1-3) -> Ram Step Coil 1
		Dim eventMaskControllerEvents = 0
		' In each group, bit 0 is the group's first event and bit 2 its third. For example, Event1
		' plus Event3 gives 5.
		If Event1 Then eventMaskControllerEvents = eventMaskControllerEvents Or &H1
		If Event2 Then eventMaskControllerEvents = eventMaskControllerEvents Or &H2
		If Event3 Then eventMaskControllerEvents = eventMaskControllerEvents Or &H4

		' Master VME Events (4-6) -> Ram Step Coil 2
		Dim eventMaskMasterVMEEvents = 0
		If Event4 Then eventMaskMasterVMEEvents = eventMaskMasterVMEEvents Or &H1
		If Event5 Then eventMaskMasterVMEEvents = eventMaskMasterVMEEvents Or &H2
		If Event6 Then eventMaskMasterVMEEvents = eventMaskMasterVMEEvents Or &H4

		' Slave VME Events (7-9) -> Ram Step Coil 3
		Dim eventMaskSlaveVMEEvents = 0
		If Event7 Then eventMaskSlaveVMEEvents = eventMaskSlaveVMEEvents Or &H1
		If Event8 Then eventMaskSlaveVMEEvents = eventMaskSlaveVMEEvents Or &H2
		If Event9 Then eventMaskSlaveVMEEvents = eventMaskSlaveVMEEvents Or &H4

		' Assign values to registers
		registers(0) = StepNumber - 1          ' Step Number (0-based)
		' This stores the enum's numeric value, and the checks below compare against raw numbers,
		' so renumbering StepType changes which fields get cleared.
		registers(1) = StepType                ' Step Type (1-based)
		registers(2) = RampTargetSetpointLoop1 ' Ramp Target Setpoint Loop 1
		registers(3) = RampTime                ' Ramp Time (hh.mm, mm.ss, etc.)

		registers(4) = eventMaskControllerEvents     ' controller events
		registers(5) = HoldbackLoop1           ' Holdback Loop 1 (1-6)
		registers(6) = DwellTime               ' Dwell Time (hh.mm, mm.ss)
		' JumpStep is 1-based and converted to 0-based like StepNumber. Validate accepts 0 to Count,
		' for example 0-5 for a five-step program; 0 is sent as the first step.
		registers(7) = Math.Max(JumpStep - 1, 0) ' System Jump Step (0-based)
		registers(8) = JumpCycles              ' System Jump Cycles (1-9999)
		registers(9) = FinalSetpointLoop1      ' Final Setpoint Loop 1

		registers(10) = RampTargetSetpointLoop2 ' Ramp Target Setpoint Loop 2
		registers(11) = eventMaskMasterVMEEvents     ' master vme events
		registers(12) = HoldbackLoop2          ' Holdback Loop 2 (1-6)
		registers(13) = FinalSetpointLoop2     ' Final Setpoint Loop 2
		registers(14) = RampTargetSetpointLoop3 ' Ramp Target Setpoint Loop 3
		registers(15) = eventMaskSlaveVMEEvents     ' slave vme events
		registers(16) = HoldbackLoop3          ' Holdback Loop 3 (1-6)
		registers(17) = FinalSetpointLoop3     ' Final Setpoint Loop 3
		registers(18) = WaitSelections         ' Wait For Selections (bit mask)
		registers(19) = WaitSetpoint           ' Wait For Setpoint

		' For step type value 3, the ramp time, dwell and the ramp targets of all three loops are
		' cleared after the copy, so those properties are never sent. Final setpoints, holdbacks
		' and events are kept.
		If registers(1) = 3 Then
			registers(2) = 0
			registers(3) = 0
			registers(6) = 0

			registers(10) = 0
			registers(14) = 0
		End If

		' Step type value 1 clears only the loop 1 and loop 2 ramp targets. The loop 3 ramp target
		' is still sent.
		If registers(1) = 1 Then
			registers(2) = 0
			registers(10) = 0
		End If

		Return registers
	End Function
End Class

''' <summary>
''' Represents a complete automatic program
''' </summary>
Public Class AutomaticProgram
	''' <summary>Name of the program (max 14 characters)</summary>
	Public Property ProgramName As String = ""

	''' <summary>Loop 1 holdback limit</summary>
	Public Property HoldbackLimitLoop1 As Integer = 0

	''' <summary>Loop 2 holdback limit</summary>
	Public Property HoldbackLimitLoop2 As Integer = 0

	''' <summary>Loop 3 holdback limit (slave VME)</summary>
	Public Property HoldbackLimitLoop3 As Integer = 0

	''' <summary>Ramp time units (hh.mm, mm.ss, etc.)</summary>
	Public Property RampUnits As RampUnits = RampUnits.HoursMinutes

	''' <summary>Dwell time units (hh.mm, mm.ss)</summary>
	Public Property DwellUnits As DwellUnits = DwellUnits.HoursMinutes

	''' <summary>List of program steps</summary>
	Public Property Steps As New List(Of ProgramStep)

	''' <summary>Gets the total number of steps</summary>
	Public ReadOnly Property TotalSteps As Integer
		Get
			' This count becomes header register 7, so it must match the number of step blocks
			' sent.
			Return Steps.Count
		End Get
	End Property

	''' <summary>
	''' Gets the initial setup registers (start address 2624 in automatic setpoint program mode)
	''' </summary>
	''' <returns>Array of 20 16-bit register values</returns>
	Public Function GetInitialRegisters() As Integer()
		' Any exception, including a ProgramName of Nothing reaching PadRight, makes this return
		' Nothing, so callers must check for it.
		Try
			Dim setupRegs(19) As Integer

			' Register 1: HBSP Limit Loop 1
			setupRegs(0) = HoldbackLimitLoop1

			' Register 2: Internal Process Flag
			setupRegs(1) = 0

			' Register 3: Ramp Units (1-based)
			setupRegs(2) = CInt(RampUnits)

			' Register 4: Dwell Units (1-based)
			setupRegs(3) = CInt(DwellUnits)

			' Register 5: HBSP Limit Loop 2
			setupRegs(4) = HoldbackLimitLoop2

			' Register 6: Program Index
			setupRegs(5) = 0

			' Register 7: Total Number Ramp/Soak Steps
			setupRegs(6) = TotalSteps

			' Registers 8-15: Program Name (16 characters, 2 per register)
			Dim nameBytes = System.Text.Encoding.ASCII.GetBytes(ProgramName.PadRight(16).Substring(0, 16))
			' The name is padded or cut to exactly 16 characters. A 14-character name therefore
			' ends in two spaces.
			For i = 0 To 7
				' Little-endian: first byte is LSB, second byte is MSB
				Dim lowByte = If(i * 2 < nameBytes.Length, nameBytes(i * 2), CByte(32)) ' pad with space
				Dim highByte = If(i * 2 + 1 < nameBytes.Length, nameBytes(i * 2 + 1), CByte(32))
				' Example: "AB" packs as 0x42 << 8 Or 0x41 = 0x4241.
				setupRegs(7 + i) = (CInt(highByte) << 8) Or CInt(lowByte)
			Next

			' Register 17: HBSP Limit Loop 3
			setupRegs(16) = HoldbackLimitLoop3

			' Indices 15, 17, 18 and 19 are left at 0.
			Return setupRegs
		Catch ex As Exception
			' Return Nothing on failure
			Return Nothing
		End Try
	End Function

	''' <summary>
	''' Adds a new step to the program
	''' </summary>
	''' <param name="programStep">The program step to add</param>
	Public Sub AddStep(programStep As ProgramStep)
		' The number is the list position at the time of adding. Steps added straight to Steps
		' keep whatever StepNumber they already have.
		programStep.StepNumber = Steps.Count + 1
		Steps.Add(programStep)
	End Sub

	''' <summary>
	''' Validates the program according to specification rules
	''' </summary>
	''' <returns>List of validation errors, empty if valid</returns>
	Public Function Validate() As List(Of String)
		Dim errors As New List(Of String)

		' Check name length
		If String.IsNullOrWhiteSpace(ProgramName) Then
			errors.Add("Program name is required")
		End If

		' A name of Nothing gets the error above and then throws here on Length.
		If ProgramName.Length > 14 Then
			errors.Add("Program name cannot exceed 14 characters")
		End If

		' Check step count
		If Steps.Count = 0 Then
			errors.Add("Program must have at least one step")
		End If

		If Steps.Count > 64 Then
			errors.Add("Program cannot exceed 64 steps")
		End If

		' Last step should typically be End
		If Steps.Count > 0 AndAlso Steps.Last().StepType <> StepType.EndStep Then
			errors.Add("Last step must be an End step")
		End If

		' Validate each step's jump target
		For Each step_ In Steps.Where(Function(s) s.StepType = StepType.Jump)
			' Only Jump steps are checked, against the 1-based range of the property. 0 is taken
			' as well, as DataTableProgramConverter accepts it.
			If step_.JumpStep < 0 OrElse step_.JumpStep > Steps.Count Then
				errors.Add($"Step {step_.StepNumber}: Invalid jump target step {step_.JumpStep}")
			End If
		Next

		Return errors
	End Function
End Class
