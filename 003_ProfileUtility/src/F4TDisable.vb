Imports AxMBAXPLib
Imports MBAXPLib

''' <summary>
''' F4TDisable turns off the reading of parameter indices on the Modbus control, so that polling
''' skips what the configured controller does not use.
''' </summary>
Public Class F4TDisable

	''' <summary>
	''' Each UpdateDisable call names one parameter index on ComPort. The loop section depends on
	''' F4TConfig and the LoopN flags. The cascade, limit and slot sections depend on PV3Number,
	''' PV4Number, F4ChannelNumber and the slot check boxes. The lists of extras and service
	''' parameters are sent on every call that gets that far. Nothing here enables an index again.
	''' </summary>
	Public Shared Sub Comms(ByVal SetupInfoTemp As SetupInfo, ByVal ComPort As AxMBAXPLib.AxMbaxp)
		' An exception from any call ends the sub at that call and is passed on to the caller.
		' Every disable after it is then skipped, including the always-off lists at
		' the end.
		Try
			' Only "1" to "4", "6" to "9" and "A" to "C" are handled. Any other value, such as
			' "5", disables no loop parameters, but the cascade, limit, slot and service sections
			' still run.
			Select Case SetupInfoTemp.F4TConfig
				Case "1"
					' A loop flag counts only when it equals the string "YES". Each flag is tested
					' on its own, so loop 2 can be disabled while loop 1 is not.
					If SetupInfoTemp.Loop1 = "YES" Then
						ComPort.UpdateDisable(1)   'Channel power
						ComPort.UpdateDisable(12)  'Flow
						ComPort.UpdateDisable(29)  'Select Ktype
						ComPort.UpdateDisable(25)  'Independent Mode
						ComPort.UpdateDisable(27)  'Proportion Band
						ComPort.UpdateDisable(92)  'Integral Time
						ComPort.UpdateDisable(122) 'Derivative Time
						ComPort.UpdateDisable(88) 'Downset
						ComPort.UpdateDisable(84) 'Upset
					End If
				' Configs "2" to "4" repeat the loop 1 set and add one loop per step. Loop 2 uses
				' the same parameters at indices one higher: 30 for 29, 26 for 25, 93 for 92, 123
				' for 122.
				Case "2"
					If SetupInfoTemp.Loop1 = "YES" Then
						ComPort.UpdateDisable(1)   'Channel power
						ComPort.UpdateDisable(12)  'Flow
						ComPort.UpdateDisable(29)  'Select Ktype
						ComPort.UpdateDisable(25)  'Independent Mode
						ComPort.UpdateDisable(27)  'Proportion Band
						ComPort.UpdateDisable(92)  'Integral Time
						ComPort.UpdateDisable(122) 'Derivative Time
						ComPort.UpdateDisable(88) 'Downset
						ComPort.UpdateDisable(84) 'Upset
					End If
					' Loop 2 has no Flow entry; index 12 is disabled only under the Loop1 flag.
					If SetupInfoTemp.Loop2 = "YES" Then
						ComPort.UpdateDisable(2)   'Channel power
						ComPort.UpdateDisable(30)  'Select Ktype
						ComPort.UpdateDisable(26)  'Independent Mode
						ComPort.UpdateDisable(28)  'Proportion Band
						ComPort.UpdateDisable(93)  'Integral Time
						ComPort.UpdateDisable(123) 'Derivative Time
						ComPort.UpdateDisable(89) 'Downset
						ComPort.UpdateDisable(85) 'Upset
					End If
				Case "3"
					If SetupInfoTemp.Loop1 = "YES" Then
						ComPort.UpdateDisable(1)   'Channel power
						ComPort.UpdateDisable(12)  'Flow
						ComPort.UpdateDisable(29)  'Select Ktype
						ComPort.UpdateDisable(25)  'Independent Mode
						ComPort.UpdateDisable(27)  'Proportion Band
						ComPort.UpdateDisable(92)  'Integral Time
						ComPort.UpdateDisable(122) 'Derivative Time
						ComPort.UpdateDisable(88) 'Downset
						ComPort.UpdateDisable(84) 'Upset
					End If
					If SetupInfoTemp.Loop2 = "YES" Then
						ComPort.UpdateDisable(2)   'Channel power
						ComPort.UpdateDisable(30)  'Select Ktype
						ComPort.UpdateDisable(26)  'Independent Mode
						ComPort.UpdateDisable(28)  'Proportion Band
						ComPort.UpdateDisable(93)  'Integral Time
						ComPort.UpdateDisable(123) 'Derivative Time
						ComPort.UpdateDisable(89) 'Downset
						ComPort.UpdateDisable(85) 'Upset
					End If
					' The third loop uses its own index range (107, 109, 111) and adds Sct1 at
					' 140.
					If SetupInfoTemp.Loop3 = "YES" Then
						ComPort.UpdateDisable(3)   'Channel power
						ComPort.UpdateDisable(107)  'Select Ktype
						ComPort.UpdateDisable(109)  'Independent Mode
						ComPort.UpdateDisable(111)  'Proportion Band
						ComPort.UpdateDisable(94)  'Integral Time
						ComPort.UpdateDisable(124) 'Derivative Time
						ComPort.UpdateDisable(140) 'Sct1
						ComPort.UpdateDisable(90) 'Downset
						ComPort.UpdateDisable(86) 'Upset
					End If
				Case "4"
					If SetupInfoTemp.Loop1 = "YES" Then
						ComPort.UpdateDisable(1)   'Channel power
						ComPort.UpdateDisable(12)  'Flow
						ComPort.UpdateDisable(29)  'Select Ktype
						ComPort.UpdateDisable(25)  'Independent Mode
						ComPort.UpdateDisable(27)  'Proportion Band
						ComPort.UpdateDisable(92)  'Integral Time
						ComPort.UpdateDisable(122) 'Derivative Time
						ComPort.UpdateDisable(88) 'Downset
						ComPort.UpdateDisable(84) 'Upset
					End If
					If SetupInfoTemp.Loop2 = "YES" Then
						ComPort.UpdateDisable(2)   'Channel power
						ComPort.UpdateDisable(30)  'Select Ktype
						ComPort.UpdateDisable(26)  'Independent Mode
						ComPort.UpdateDisable(28)  'Proportion Band
						ComPort.UpdateDisable(93)  'Integral Time
						ComPort.UpdateDisable(123) 'Derivative Time
						ComPort.UpdateDisable(89) 'Downset
						ComPort.UpdateDisable(85) 'Upset
					End If
					If SetupInfoTemp.Loop3 = "YES" Then
						ComPort.UpdateDisable(3)   'Channel power
						ComPort.UpdateDisable(107)  'Select Ktype
						ComPort.UpdateDisable(109)  'Independent Mode
						ComPort.UpdateDisable(111)  'Proportion Band
						ComPort.UpdateDisable(94)  'Integral Time
						ComPort.UpdateDisable(124) 'Derivative Time
						ComPort.UpdateDisable(140) 'Sct1
						ComPort.UpdateDisable(90) 'Downset
						ComPort.UpdateDisable(86) 'Upset
					End If
					' The fourth loop adds OLC at 141, next to loop 3's Sct1 at 140.
					If SetupInfoTemp.Loop4 = "YES" Then
						ComPort.UpdateDisable(113)  'Select Ktype
						ComPort.UpdateDisable(108)  'Independent Mode
						ComPort.UpdateDisable(110)  'Proportion Band
						ComPort.UpdateDisable(112)  'Integral Time
						ComPort.UpdateDisable(95)  'Derivative Time
						ComPort.UpdateDisable(125) 'Downset
						ComPort.UpdateDisable(141) 'OLC
						ComPort.UpdateDisable(91) 'Downset
						ComPort.UpdateDisable(87) 'Upset
					End If
				' From config "6" on, the loop 1 block uses Cycle Time 158, Derivative Time 126,
				' ProcessHi 127, ProcessLo 154 and Ramp Range 156 in place of Proportion Band 27
				' and Derivative Time 122. It also disables channel power 2, so those channel 2
				' parameters go off under the Loop1 flag, not Loop2.
				Case "6"
					If SetupInfoTemp.Loop1 = "YES" Then
						ComPort.UpdateDisable(1)   'Channel power
						ComPort.UpdateDisable(12)  'Flow
						ComPort.UpdateDisable(29)  'Select Ktype
						ComPort.UpdateDisable(25)  'Independent Mode
						ComPort.UpdateDisable(158) 'Cycle Time
						ComPort.UpdateDisable(92)  'Integral Time
						ComPort.UpdateDisable(126) 'Derivative Time
						ComPort.UpdateDisable(127) 'ProcessHi
						ComPort.UpdateDisable(154) 'ProcessLo
						ComPort.UpdateDisable(156) 'Ramp Range
						ComPort.UpdateDisable(138) 'Off pulse
						ComPort.UpdateDisable(88) 'Downset
						ComPort.UpdateDisable(84) 'Upset
						ComPort.UpdateDisable(2)   'Channel power
						ComPort.UpdateDisable(29)  'Select Ktype
						ComPort.UpdateDisable(25)  'Independent Mode
						ComPort.UpdateDisable(92)  'Integral Time
						ComPort.UpdateDisable(126) 'Derivative Time
						ComPort.UpdateDisable(127) 'ProcessHi
						ComPort.UpdateDisable(154) 'ProcessLo
						ComPort.UpdateDisable(156) 'Ramp Range
						ComPort.UpdateDisable(88) 'Downset
						ComPort.UpdateDisable(84) 'Upset
					End If
				Case "7"
					If SetupInfoTemp.Loop1 = "YES" Then
						ComPort.UpdateDisable(1)   'Channel power
						ComPort.UpdateDisable(12)  'Flow
						ComPort.UpdateDisable(29)  'Select Ktype
						ComPort.UpdateDisable(25)  'Independent Mode
						ComPort.UpdateDisable(158) 'Cycle Time
						ComPort.UpdateDisable(92)  'Integral Time
						ComPort.UpdateDisable(126) 'Derivative Time
						ComPort.UpdateDisable(127) 'ProcessHi
						ComPort.UpdateDisable(154) 'ProcessLo
						ComPort.UpdateDisable(156) 'Ramp Range
						ComPort.UpdateDisable(138) 'Off pulse
						ComPort.UpdateDisable(88) 'Downset
						ComPort.UpdateDisable(84) 'Upset
						ComPort.UpdateDisable(2)   'Channel power
						ComPort.UpdateDisable(29)  'Select Ktype
						ComPort.UpdateDisable(25)  'Independent Mode
						ComPort.UpdateDisable(92)  'Integral Time
						ComPort.UpdateDisable(126) 'Derivative Time
						ComPort.UpdateDisable(127) 'ProcessHi
						ComPort.UpdateDisable(154) 'ProcessLo
						ComPort.UpdateDisable(156) 'Ramp Range
						ComPort.UpdateDisable(88) 'Downset
						ComPort.UpdateDisable(84) 'Upset
					End If
					If SetupInfoTemp.Loop2 = "YES" Then
						ComPort.UpdateDisable(3)   'Channel power
						ComPort.UpdateDisable(30)  'Select Ktype
						ComPort.UpdateDisable(26)  'Independent Mode
						ComPort.UpdateDisable(28)  'Proportion Band
						ComPort.UpdateDisable(93)  'Integral Time
						ComPort.UpdateDisable(89) 'Downset
						ComPort.UpdateDisable(85) 'Upset
					End If
				Case "8"
					If SetupInfoTemp.Loop1 = "YES" Then
						ComPort.UpdateDisable(1)   'Channel power
						ComPort.UpdateDisable(12)  'Flow
						ComPort.UpdateDisable(29)  'Select Ktype
						ComPort.UpdateDisable(25)  'Independent Mode
						ComPort.UpdateDisable(158) 'Cycle Time
						ComPort.UpdateDisable(92)  'Integral Time
						ComPort.UpdateDisable(126) 'Derivative Time
						ComPort.UpdateDisable(127) 'ProcessHi
						ComPort.UpdateDisable(154) 'ProcessLo
						ComPort.UpdateDisable(156) 'Ramp Range
						ComPort.UpdateDisable(138) 'Off pulse
						ComPort.UpdateDisable(88) 'Downset
						ComPort.UpdateDisable(84) 'Upset
						ComPort.UpdateDisable(2)   'Channel power
						ComPort.UpdateDisable(29)  'Select Ktype
						ComPort.UpdateDisable(25)  'Independent Mode
						ComPort.UpdateDisable(92)  'Integral Time
						ComPort.UpdateDisable(126) 'Derivative Time
						ComPort.UpdateDisable(127) 'ProcessHi
						ComPort.UpdateDisable(154) 'ProcessLo
						ComPort.UpdateDisable(156) 'Ramp Range
						ComPort.UpdateDisable(88) 'Downset
						ComPort.UpdateDisable(84) 'Upset
					End If
					If SetupInfoTemp.Loop2 = "YES" Then
						ComPort.UpdateDisable(3)   'Channel power
						ComPort.UpdateDisable(30)  'Select Ktype
						ComPort.UpdateDisable(26)  'Independent Mode
						ComPort.UpdateDisable(28)  'Proportion Band
						ComPort.UpdateDisable(93)  'Integral Time
						ComPort.UpdateDisable(89) 'Downset
						ComPort.UpdateDisable(85) 'Upset
					End If
					If SetupInfoTemp.Loop3 = "YES" Then
						ComPort.UpdateDisable(3)   'Channel power
						ComPort.UpdateDisable(107)  'Select Ktype
						ComPort.UpdateDisable(109)  'Independent Mode
						ComPort.UpdateDisable(111)  'Proportion Band
						ComPort.UpdateDisable(94)  'Integral Time
						ComPort.UpdateDisable(124) 'Derivative Time
						ComPort.UpdateDisable(140) 'Sct1
						ComPort.UpdateDisable(90) 'Downset
						ComPort.UpdateDisable(86) 'Upset
						ComPort.UpdateDisable(113)
					End If
				Case "9"
					If SetupInfoTemp.Loop1 = "YES" Then
						ComPort.UpdateDisable(1)   'Channel power
						ComPort.UpdateDisable(12)  'Flow
						ComPort.UpdateDisable(29)  'Select Ktype
						ComPort.UpdateDisable(25)  'Independent Mode
						ComPort.UpdateDisable(158) 'Cycle Time
						ComPort.UpdateDisable(92)  'Integral Time
						ComPort.UpdateDisable(126) 'Derivative Time
						ComPort.UpdateDisable(127) 'ProcessHi
						ComPort.UpdateDisable(154) 'ProcessLo
						ComPort.UpdateDisable(156) 'Ramp Range
						ComPort.UpdateDisable(138) 'Off pulse
						ComPort.UpdateDisable(88) 'Downset
						ComPort.UpdateDisable(84) 'Upset
						ComPort.UpdateDisable(2)   'Channel power
						ComPort.UpdateDisable(29)  'Select Ktype
						ComPort.UpdateDisable(25)  'Independent Mode
						ComPort.UpdateDisable(92)  'Integral Time
						ComPort.UpdateDisable(126) 'Derivative Time
						ComPort.UpdateDisable(127) 'ProcessHi
						ComPort.UpdateDisable(154) 'ProcessLo
						ComPort.UpdateDisable(156) 'Ramp Range
						ComPort.UpdateDisable(88) 'Downset
						ComPort.UpdateDisable(84) 'Upset
					End If
					If SetupInfoTemp.Loop2 = "YES" Then
						ComPort.UpdateDisable(3)   'Channel power
						ComPort.UpdateDisable(30)  'Select Ktype
						ComPort.UpdateDisable(26)  'Independent Mode
						ComPort.UpdateDisable(28)  'Proportion Band
						ComPort.UpdateDisable(93)  'Integral Time
						ComPort.UpdateDisable(89) 'Downset
						ComPort.UpdateDisable(85) 'Upset
					End If
					If SetupInfoTemp.Loop3 = "YES" Then
						ComPort.UpdateDisable(3)   'Channel power
						ComPort.UpdateDisable(107)  'Select Ktype
						ComPort.UpdateDisable(109)  'Independent Mode
						ComPort.UpdateDisable(111)  'Proportion Band
						ComPort.UpdateDisable(94)  'Integral Time
						ComPort.UpdateDisable(124) 'Derivative Time
						ComPort.UpdateDisable(140) 'Sct1
						ComPort.UpdateDisable(90) 'Downset
						ComPort.UpdateDisable(86) 'Upset
						ComPort.UpdateDisable(113)
					End If
					If SetupInfoTemp.Loop4 = "YES" Then
						ComPort.UpdateDisable(114)
						ComPort.UpdateDisable(108)  'Independent Mode
						ComPort.UpdateDisable(110)  'Proportion Band
						ComPort.UpdateDisable(112)  'Integral Time
						ComPort.UpdateDisable(95)  'Derivative Time
						ComPort.UpdateDisable(125) 'Downset
						ComPort.UpdateDisable(141) 'OLC
						ComPort.UpdateDisable(91) 'Downset
						ComPort.UpdateDisable(87) 'Upset
					End If
				' Configs "A" to "C" give loop 2 its own Proportion Band 159 and ProcessLo 157.
				' They disable channel power 3 and 2 together under the Loop2 flag.
				Case "A"
					If SetupInfoTemp.Loop1 = "YES" Then
						ComPort.UpdateDisable(1)   'Channel power
						ComPort.UpdateDisable(12)  'Flow
						ComPort.UpdateDisable(29)  'Select Ktype
						ComPort.UpdateDisable(25)  'Independent Mode
						ComPort.UpdateDisable(158) 'Cycle Time
						ComPort.UpdateDisable(92)  'Integral Time
						ComPort.UpdateDisable(126) 'Derivative Time
						ComPort.UpdateDisable(127) 'ProcessHi
						ComPort.UpdateDisable(154) 'ProcessLo
						ComPort.UpdateDisable(156) 'Ramp Range
						ComPort.UpdateDisable(138) 'Off pulse
						ComPort.UpdateDisable(88) 'Downset
						ComPort.UpdateDisable(84) 'Upset
						ComPort.UpdateDisable(2)   'Channel power
						ComPort.UpdateDisable(29)  'Select Ktype
						ComPort.UpdateDisable(25)  'Independent Mode
						ComPort.UpdateDisable(92)  'Integral Time
						ComPort.UpdateDisable(126) 'Derivative Time
						ComPort.UpdateDisable(127) 'ProcessHi
						ComPort.UpdateDisable(154) 'ProcessLo
						ComPort.UpdateDisable(156) 'Ramp Range
						ComPort.UpdateDisable(88) 'Downset
						ComPort.UpdateDisable(84) 'Upset
					End If
					If SetupInfoTemp.Loop2 = "YES" Then
						ComPort.UpdateDisable(3)   'Channel power
						ComPort.UpdateDisable(30)  'Select Ktype
						ComPort.UpdateDisable(26)  'Independent Mode
						ComPort.UpdateDisable(159)  'Proportion Band
						ComPort.UpdateDisable(93)  'Integral Time
						ComPort.UpdateDisable(126) 'Derivative Time
						ComPort.UpdateDisable(127) 'ProcessHi
						ComPort.UpdateDisable(157) 'ProcessLo
						ComPort.UpdateDisable(89) 'Downset
						ComPort.UpdateDisable(85) 'Upset
						ComPort.UpdateDisable(2)   'Channel power
						ComPort.UpdateDisable(30)  'Select Ktype
						ComPort.UpdateDisable(26)  'Independent Mode
						ComPort.UpdateDisable(93)  'Integral Time
						ComPort.UpdateDisable(130) 'OLC
						ComPort.UpdateDisable(89) 'Downset
						ComPort.UpdateDisable(85) 'Upset
					End If
				Case "B"
					If SetupInfoTemp.Loop1 = "YES" Then
						ComPort.UpdateDisable(1)   'Channel power
						ComPort.UpdateDisable(12)  'Flow
						ComPort.UpdateDisable(29)  'Select Ktype
						ComPort.UpdateDisable(25)  'Independent Mode
						ComPort.UpdateDisable(158) 'Cycle Time
						ComPort.UpdateDisable(92)  'Integral Time
						ComPort.UpdateDisable(126) 'Derivative Time
						ComPort.UpdateDisable(127) 'ProcessHi
						ComPort.UpdateDisable(154) 'ProcessLo
						ComPort.UpdateDisable(156) 'Ramp Range
						ComPort.UpdateDisable(138) 'Off pulse
						ComPort.UpdateDisable(88) 'Downset
						ComPort.UpdateDisable(84) 'Upset
						ComPort.UpdateDisable(2)   'Channel power
						ComPort.UpdateDisable(29)  'Select Ktype
						ComPort.UpdateDisable(25)  'Independent Mode
						ComPort.UpdateDisable(92)  'Integral Time
						ComPort.UpdateDisable(126) 'Derivative Time
						ComPort.UpdateDisable(127) 'ProcessHi
						ComPort.UpdateDisable(154) 'ProcessLo
						ComPort.UpdateDisable(156) 'Ramp Range
						ComPort.UpdateDisable(88) 'Downset
						ComPort.UpdateDisable(84) 'Upset
					End If
					If SetupInfoTemp.Loop2 = "YES" Then
						ComPort.UpdateDisable(3)   'Channel power
						ComPort.UpdateDisable(30)  'Select Ktype
						ComPort.UpdateDisable(26)  'Independent Mode
						ComPort.UpdateDisable(159)  'Proportion Band
						ComPort.UpdateDisable(93)  'Integral Time
						ComPort.UpdateDisable(126) 'Derivative Time
						ComPort.UpdateDisable(127) 'ProcessHi
						ComPort.UpdateDisable(157) 'ProcessLo
						ComPort.UpdateDisable(89) 'Downset
						ComPort.UpdateDisable(85) 'Upset
						ComPort.UpdateDisable(2)   'Channel power
						ComPort.UpdateDisable(30)  'Select Ktype
						ComPort.UpdateDisable(26)  'Independent Mode
						ComPort.UpdateDisable(93)  'Integral Time
						ComPort.UpdateDisable(123) 'Derivative Time
						ComPort.UpdateDisable(89) 'Downset
						ComPort.UpdateDisable(85) 'Upset
					End If
					If SetupInfoTemp.Loop3 = "YES" Then
						ComPort.UpdateDisable(107)  'Select Ktype
						ComPort.UpdateDisable(109)  'Independent Mode
						ComPort.UpdateDisable(111)  'Proportion Band
						ComPort.UpdateDisable(94)  'Integral Time
						ComPort.UpdateDisable(140) 'Sct1
						ComPort.UpdateDisable(90) 'Downset
						ComPort.UpdateDisable(86) 'Upset
						ComPort.UpdateDisable(114)
					End If
				Case "C"
					If SetupInfoTemp.Loop1 = "YES" Then
						ComPort.UpdateDisable(1)   'Channel power
						ComPort.UpdateDisable(12)  'Flow
						ComPort.UpdateDisable(29)  'Select Ktype
						ComPort.UpdateDisable(25)  'Independent Mode
						ComPort.UpdateDisable(158) 'Cycle Time
						ComPort.UpdateDisable(92)  'Integral Time
						ComPort.UpdateDisable(126) 'Derivative Time
						ComPort.UpdateDisable(127) 'ProcessHi
						ComPort.UpdateDisable(154) 'ProcessLo
						ComPort.UpdateDisable(156) 'Ramp Range
						ComPort.UpdateDisable(138) 'Off pulse
						ComPort.UpdateDisable(88) 'Downset
						ComPort.UpdateDisable(84) 'Upset
						ComPort.UpdateDisable(2)   'Channel power
						ComPort.UpdateDisable(29)  'Select Ktype
						ComPort.UpdateDisable(25)  'Independent Mode
						ComPort.UpdateDisable(92)  'Integral Time
						ComPort.UpdateDisable(126) 'Derivative Time
						ComPort.UpdateDisable(127) 'ProcessHi
						ComPort.UpdateDisable(154) 'ProcessLo
						ComPort.UpdateDisable(156) 'Ramp Range
						ComPort.UpdateDisable(88) 'Downset
						ComPort.UpdateDisable(84) 'Upset
					End If
					If SetupInfoTemp.Loop2 = "YES" Then
						ComPort.UpdateDisable(3)   'Channel power
						ComPort.UpdateDisable(30)  'Select Ktype
						ComPort.UpdateDisable(26)  'Independent Mode
						ComPort.UpdateDisable(159)  'Proportion Band
						ComPort.UpdateDisable(93)  'Integral Time
						ComPort.UpdateDisable(126) 'Derivative Time
						ComPort.UpdateDisable(127) 'ProcessHi
						ComPort.UpdateDisable(157) 'ProcessLo
						ComPort.UpdateDisable(89) 'Downset
						ComPort.UpdateDisable(85) 'Upset
						ComPort.UpdateDisable(2)   'Channel power
						ComPort.UpdateDisable(30)  'Select Ktype
						ComPort.UpdateDisable(26)  'Independent Mode
						ComPort.UpdateDisable(93)  'Integral Time
						ComPort.UpdateDisable(89) 'Downset
						ComPort.UpdateDisable(85) 'Upset
						ComPort.UpdateDisable(113)
					End If
					If SetupInfoTemp.Loop3 = "YES" Then
						ComPort.UpdateDisable(107)  'Select Ktype
						ComPort.UpdateDisable(109)  'Independent Mode
						ComPort.UpdateDisable(111)  'Proportion Band
						ComPort.UpdateDisable(94)  'Integral Time
						ComPort.UpdateDisable(140) 'Sct1
						ComPort.UpdateDisable(90) 'Downset
						ComPort.UpdateDisable(86) 'Upset
						ComPort.UpdateDisable(114)
					End If
					If SetupInfoTemp.Loop4 = "YES" Then
						ComPort.UpdateDisable(108)  'Independent Mode
						ComPort.UpdateDisable(110)  'Proportion Band
						ComPort.UpdateDisable(112)  'Integral Time
						ComPort.UpdateDisable(95)  'Derivative Time
						ComPort.UpdateDisable(91) 'Downset
						ComPort.UpdateDisable(87) 'Upset
						ComPort.UpdateDisable(115)
					End If
			End Select
			' Cascade multiplier/divider and ratio are disabled when PV3Number or PV4Number is
			' non-zero. Or does not short-circuit, so both numbers are always read.
			If SetupInfoTemp.PV3Number <> 0 Or SetupInfoTemp.PV4Number <> 0 Then
				ComPort.UpdateDisable(116) 'Cascade Multiplier/divider
				ComPort.UpdateDisable(117) 'Cascade Ratio
			End If
			' Limit parameters are handled only for channel number 0 or a value strictly between 9
			' and 11, which for a whole number means 10 alone.
			If SetupInfoTemp.F4ChannelNumber = 0 Or (SetupInfoTemp.F4ChannelNumber > 9 And SetupInfoTemp.F4ChannelNumber < 11) Then
				' Limit 1 uses indices 31 to 33 and limit 2 uses 118 to 120, each in the order
				' SPD, SPL, SPR.
				If SetupInfoTemp.LimitButton1 = "YES" Then
					ComPort.UpdateDisable(31) 'SPD
					ComPort.UpdateDisable(32) 'SPL
					ComPort.UpdateDisable(33) 'SPR
				End If
				If SetupInfoTemp.LimitButton2 = "YES" Then
					ComPort.UpdateDisable(118) 'SPD
					ComPort.UpdateDisable(119) 'SPL
					ComPort.UpdateDisable(120) 'SPR
				End If
			End If
			'*************************These are extras disables you don't want setup
			ComPort.UpdateDisable(98)  'DI6 Select type
			' Indices 98 to 106 are sent on every call whatever the configuration or channel
			' number. They come in groups of three, one group per digital input select type,
			' starting at 98, 101 and 104.
			ComPort.UpdateDisable(99)  'DI6 on Time
			ComPort.UpdateDisable(100)  'DI6 off time
			ComPort.UpdateDisable(101)  'DI7 Select type
			ComPort.UpdateDisable(102)  'DI6 on Time
			ComPort.UpdateDisable(103)  'DI6 off time
			ComPort.UpdateDisable(104)  'DI8 Select type
			ComPort.UpdateDisable(105)  'DI6 on Time
			ComPort.UpdateDisable(106)  'DI6 off time
			'*************************************************
			If SetupInfoTemp.F4ChannelNumber = 0 Then
				' Slot check boxes are read only when the channel number is 0. They map in order
				' onto 200 to 223: slot XY gives 200 + 4*(X-1) + (Y-1). For example, slot 32 gives
				' 200 + 8 + 1 = 209, and slot 64 gives 200 + 20 + 3 = 223.
				If SetupInfoTemp.SlotCkBx11 = True Then
					ComPort.UpdateDisable(200)  'Slot 11 select type
				End If
				If SetupInfoTemp.SlotCkBx12 = True Then
					ComPort.UpdateDisable(201)
				End If
				If SetupInfoTemp.SlotCkBx13 = True Then
					ComPort.UpdateDisable(202)
				End If
				If SetupInfoTemp.SlotCkBx14 = True Then
					ComPort.UpdateDisable(203)  'Last one Slot 14 select type
				End If
				If SetupInfoTemp.SlotCkBx21 = True Then
					ComPort.UpdateDisable(204)  'First Slot 21 select type
				End If
				If SetupInfoTemp.SlotCkBx22 = True Then
					ComPort.UpdateDisable(205)
				End If
				If SetupInfoTemp.SlotCkBx23 = True Then
					ComPort.UpdateDisable(206)
				End If
				If SetupInfoTemp.SlotCkBx24 = True Then
					ComPort.UpdateDisable(207) 'Last Slot 24 select type
				End If
				If SetupInfoTemp.SlotCkBx31 = True Then
					ComPort.UpdateDisable(208)  'First Slot 31 select type
				End If
				If SetupInfoTemp.SlotCkBx32 = True Then
					ComPort.UpdateDisable(209)
				End If
				If SetupInfoTemp.SlotCkBx33 = True Then
					ComPort.UpdateDisable(210)
				End If
				If SetupInfoTemp.SlotCkBx34 = True Then
					ComPort.UpdateDisable(211) 'Last Slot 34 select type
				End If
				If SetupInfoTemp.SlotCkBx41 = True Then
					ComPort.UpdateDisable(212)  'First Slot 41 select type
				End If
				If SetupInfoTemp.SlotCkBx42 = True Then
					ComPort.UpdateDisable(213)
				End If
				If SetupInfoTemp.SlotCkBx43 = True Then
					ComPort.UpdateDisable(214)
				End If
				If SetupInfoTemp.SlotCkBx44 = True Then
					ComPort.UpdateDisable(215) 'Last Slot 44 select type
				End If
				If SetupInfoTemp.SlotCkBx51 = True Then
					ComPort.UpdateDisable(216)  'First Slot 51 select type
				End If
				If SetupInfoTemp.SlotCkBx52 = True Then
					ComPort.UpdateDisable(217)
				End If
				If SetupInfoTemp.SlotCkBx53 = True Then
					ComPort.UpdateDisable(218)
				End If
				If SetupInfoTemp.SlotCkBx54 = True Then
					ComPort.UpdateDisable(219) 'Last Slot 54 select type
				End If
				If SetupInfoTemp.SlotCkBx61 = True Then
					ComPort.UpdateDisable(220)  'First Slot 61 select type
				End If
				If SetupInfoTemp.SlotCkBx62 = True Then
					ComPort.UpdateDisable(221)
				End If
				If SetupInfoTemp.SlotCkBx63 = True Then
					ComPort.UpdateDisable(222)
				End If
				If SetupInfoTemp.SlotCkBx64 = True Then
					ComPort.UpdateDisable(223) 'Last Slot 64 select type
				End If
				' Index 232 is disabled only on the channel number 0 path, and only when the
				' control's Connection differs from the enum member whose value is 0.
				If ComPort.Connection <> CType(0, enumConnection) Then
					ComPort.UpdateDisable(232)
				End If
			End If
			' These eight service parameters come last and are disabled on every call that reaches
			' here, regardless of configuration, loops or channel number.
			ComPort.UpdateDisable(14) 'Software Update
			ComPort.UpdateDisable(11) 'Usersetup?
			ComPort.UpdateDisable(8) 'Setup AI1?
			ComPort.UpdateDisable(6) 'AO Scaling?
			ComPort.UpdateDisable(13) 'setup AI2?
			ComPort.UpdateDisable(24) 'Ramp time 1?
			ComPort.UpdateDisable(15) 'Scaling AI1
			ComPort.UpdateDisable(7) 'Offsets
		Catch ex As Exception
			Throw

		End Try
	End Sub

End Class
