''' <summary>
''' Holds the Modbus register addresses used against the controllers, grouped by function. The
''' groups are per-loop setpoints, power, tuning and autotune settings; alarm and limit registers;
''' events; profile names; profile step and status registers; and cascade settings. These are Public
''' Shared fields, not Const, so any code can reassign one and every later use sees the new value.
''' All shown values are below &amp;H8000, so they stay positive in a Short. Numbered sets follow
''' fixed strides, which lets a new address be checked against its neighbours.
''' </summary>
Public Class Address      ' Modbus Address Constants
    ''' <summary>
    ''' Loops 1 to 4 sit &amp;HA0 (160) registers apart: &amp;HADE, &amp;HB7E, &amp;HC1E, &amp;HCBE.
    ''' The CurrentSP, ManualPwr, ControlAction, Ramp, HeatPower, CoolPower and Mode sets below use
    ''' the same spacing.
    ''' </summary>
    Public Shared SetPoint1Addr As Short = &HADE
    Public Shared SetPoint2Addr As Short = &HB7E
    Public Shared SetPoint3Addr As Short = &HC1E
    Public Shared SetPoint4Addr As Short = &HCBE
    Public Shared CurrentSP1Addr As Short = &HB40
    Public Shared CurrentSP2Addr As Short = &HBE0
    Public Shared CurrentSP3Addr As Short = &HC80
    Public Shared CurrentSP4Addr As Short = &HD20
    Public Shared ManualPwrAddr1 As Short = &HAE0
    Public Shared ManualPwrAddr2 As Short = &HB80
    Public Shared ManualPwrAddr3 As Short = &HC20
    Public Shared ManualPwrAddr4 As Short = &HCC0
    Public Shared ControlActionAddr1 As Short = &HB00
    Public Shared ControlActionAddr2 As Short = &HBA0
    Public Shared ControlActionAddr3 As Short = &HC40
    Public Shared ControlActionAddr4 As Short = &HCE0
    ''' <summary>
    ''' The two cascade loops are &amp;HC8 (200) apart, at &amp;HFAE and &amp;H1076. Every
    ''' Addr1/Addr2 pair in the Outer and Cascade blocks below uses this same gap.
    ''' </summary>
    Public Shared CascadeControlActionAddr1 As Short = &HFAE
    Public Shared CascadeControlActionAddr2 As Short = &H1076
    Public Shared RampActionAddr1 As Short = &HAEA
    Public Shared RampActionAddr2 As Short = &HB8A
    Public Shared RampActionAddr3 As Short = &HC2A
    Public Shared RampActionAddr4 As Short = &HCCA
    Public Shared HeatPower1Addr As Short = &HAF4
    Public Shared HeatPower2Addr As Short = &HB94
    Public Shared HeatPower3Addr As Short = &HC34
    Public Shared HeatPower4Addr As Short = &HCD4
    Public Shared CoolPower1Addr As Short = &HAF6
    Public Shared CoolPower2Addr As Short = &HB96
    Public Shared CoolPower3Addr As Short = &HC36
    Public Shared CoolPower4Addr As Short = &HCD6
    Public Shared Mode1Addr As Short = &HAAA
    Public Shared Mode2Addr As Short = &HB4A
    Public Shared Mode3Addr As Short = &HBEA
    Public Shared Mode4Addr As Short = &HC8A
    ''' <summary>
    ''' The limit registers are &amp;H2D18 (low), &amp;H2D1A (high), &amp;H2D1E (status) and
    ''' &amp;H2D2E (clear). LimitTempAddr holds the same value as ZoneTempAddr2, &amp;H6D7A.
    ''' </summary>
    Public Shared LimitTempAddr As Short = &H6D7A
    Public Shared HiLimitTempAddr As Short = &H2D1A
    Public Shared LowLimitTempAddr As Short = &H2D18
    Public Shared ClearLimitAddr As Short = &H2D2E
    Public Shared LimitStatusAddr As Short = &H2D1E
    ''' <summary>
    ''' This second set repeats all five values of the first, so either name reaches the same
    ''' registers.
    ''' </summary>
    Public Shared LimitTempAddr2 As Short = &H6D7A
    Public Shared HiLimitTempAddr2 As Short = &H2D1A
    Public Shared LowLimitTempAddr2 As Short = &H2D18
    Public Shared ClearLimitAddr2 As Short = &H2D2E
    Public Shared LimitStatusAddr2 As Short = &H2D1E
    ''' <summary>
    ''' Alarms 1 to 8 step by &amp;H64 (100). Within one alarm, the high register is 2 below the low
    ''' one and the status register is &amp;H14 (20) above it; for alarm 1 that is &amp;H536,
    ''' &amp;H538 and &amp;H54C.
    ''' </summary>
    Public Shared AlarmStatus1Addr As Short = &H54C
    Public Shared AlarmStatus2Addr As Short = &H5B0
    Public Shared AlarmStatus3Addr As Short = &H614
    Public Shared AlarmStatus4Addr As Short = &H678
    Public Shared AlarmStatus5Addr As Short = &H6DC
    Public Shared AlarmStatus6Addr As Short = &H740
    Public Shared AlarmStatus7Addr As Short = &H7A4
    Public Shared AlarmStatus8Addr As Short = &H808
    Public Shared LowAlarm1Addr As Short = &H538
    Public Shared LowAlarm2Addr As Short = &H59C
    Public Shared LowAlarm3Addr As Short = &H600
    Public Shared LowAlarm4Addr As Short = &H664
    Public Shared LowAlarm5Addr As Short = &H6C8
    Public Shared LowAlarm6Addr As Short = &H72C
    Public Shared LowAlarm7Addr As Short = &H790
    Public Shared LowAlarm8Addr As Short = &H7F4
    Public Shared HighAlarm1Addr As Short = &H536
    Public Shared HighAlarm2Addr As Short = &H59A
    Public Shared HighAlarm3Addr As Short = &H5FE
    Public Shared HighAlarm4Addr As Short = &H662
    Public Shared HighAlarm5Addr As Short = &H6C6
    Public Shared HighAlarm6Addr As Short = &H72A
    Public Shared HighAlarm7Addr As Short = &H78E
    Public Shared HighAlarm8Addr As Short = &H7F2
    ''' <summary>
    ''' Events 1 to 4 and 5 to 8 form two runs of registers two apart: &amp;H40D2 to &amp;H40D8, and
    ''' &amp;H41B6 to &amp;H41BC.
    ''' </summary>
    Public Shared Event1Addr As Short = &H40D2
    Public Shared Event2Addr As Short = &H40D4
    Public Shared Event3Addr As Short = &H40D6
    Public Shared Event4Addr As Short = &H40D8
    Public Shared Event5Addr As Short = &H41B6
    Public Shared Event6Addr As Short = &H41B8
    Public Shared Event7Addr As Short = &H41BA
    Public Shared Event8Addr As Short = &H41BC
    ''' <summary>
    ''' Profile names 1 to 14 step by &amp;H78 (120) from &amp;H41F6. From name 15 the step is
    ''' &amp;H28 (40), starting at &amp;H4426.
    ''' </summary>
    Public Shared ProfileNameAddr1 As Short = &H41F6
    Public Shared ProfileNameAddr2 As Short = &H426E
    Public Shared ProfileNameAddr3 As Short = &H42E6
    Public Shared ProfileNameAddr4 As Short = &H435E
    Public Shared ProfileNameAddr5 As Short = &H43D6
    Public Shared ProfileNameAddr6 As Short = &H444E
    Public Shared ProfileNameAddr7 As Short = &H44C6
    Public Shared ProfileNameAddr8 As Short = &H453E
    Public Shared ProfileNameAddr9 As Short = &H45B6
    Public Shared ProfileNameAddr10 As Short = &H462E
    Public Shared ProfileNameAddr11 As Short = &H46A6
    Public Shared ProfileNameAddr12 As Short = &H471E
    Public Shared ProfileNameAddr13 As Short = &H4796
    Public Shared ProfileNameAddr14 As Short = &H480E
    Public Shared ProfileNameAddr15 As Short = &H4426
    Public Shared ProfileNameAddr16 As Short = &H444E
    Public Shared ProfileNameAddr17 As Short = &H4476
    Public Shared ProfileNameAddr18 As Short = &H449E
    Public Shared ProfileNameAddr19 As Short = &H44C6
    Public Shared ProfileNameAddr20 As Short = &H44EE
    Public Shared ProfileNameAddr21 As Short = &H4516
    Public Shared ProfileNameAddr22 As Short = &H453E
    Public Shared ProfileNameAddr23 As Short = &H4566
    Public Shared ProfileNameAddr24 As Short = &H458E
    Public Shared ProfileNameAddr25 As Short = &H45B6
    Public Shared ProfileNameAddr26 As Short = &H45DE
    Public Shared ProfileNameAddr27 As Short = &H4606
    Public Shared ProfileNameAddr28 As Short = &H462E
    Public Shared ProfileNameAddr29 As Short = &H4656
    Public Shared ProfileNameAddr30 As Short = &H467E
    Public Shared ProfileNameAddr31 As Short = &H46A6
    Public Shared ProfileNameAddr32 As Short = &H46CE
    Public Shared ProfileNameAddr33 As Short = &H46F6
    Public Shared ProfileNameAddr34 As Short = &H471E
    Public Shared ProfileNameAddr35 As Short = &H4746
    Public Shared ProfileNameAddr36 As Short = &H476E
    Public Shared ProfileNameAddr37 As Short = &H4796
    Public Shared ProfileNameAddr38 As Short = &H47BE
    Public Shared ProfileNameAddr39 As Short = &H47E6
    Public Shared ProfileNameAddr40 As Short = &H480E
    ''' <summary>
    ''' VarAddr9 to VarAddr12 step by &amp;H1E (30) from &amp;H3EBA.
    ''' </summary>
    Public Shared VarAddr9 As Short = &H3EBA
    Public Shared VarAddr10 As Short = &H3ED8
    Public Shared VarAddr11 As Short = &H3EF6
    Public Shared VarAddr12 As Short = &H3F14
    Public Shared CurrentProfileAddr As Short = &H4886
    Public Shared UnitsAddr As Short = &H530
    Public Shared ModbusUnitsAddr As Short = &H1A4A
    ''' <summary>
    ''' Zone 1 sits inside the loop 1 block at &amp;HB04. Zones 2 to 8 run from &amp;H6D7A in steps
    ''' of &amp;H1B8 (440).
    ''' </summary>
    Public Shared ZoneTempAddr1 As Short = &HB04
    Public Shared ZoneTempAddr2 As Short = &H6D7A
    Public Shared ZoneTempAddr3 As Short = &H6F32
    Public Shared ZoneTempAddr4 As Short = &H70EA
    Public Shared ZoneTempAddr5 As Short = &H72A2
    Public Shared ZoneTempAddr6 As Short = &H745A
    Public Shared ZoneTempAddr7 As Short = &H7612
    Public Shared ZoneTempAddr8 As Short = &H77CA
    ''' <summary>
    ''' The Int, Der, DeadBand, HeatPB, CoolPB, AutoAg, AutoSP, Autotune and AutoStatus sets also
    ''' step by &amp;HA0 per loop. Each set's loop 1 address lies between &amp;HAB0 and &amp;HB02.
    ''' </summary>
    Public Shared IntAddr1 As Short = &HAB0
    Public Shared IntAddr2 As Short = &HB50
    Public Shared IntAddr3 As Short = &HBF0
    Public Shared IntAddr4 As Short = &HC90
    Public Shared DerAddr1 As Short = &HAB2
    Public Shared DerAddr2 As Short = &HB52
    Public Shared DerAddr3 As Short = &HBF2
    Public Shared DerAddr4 As Short = &HC92
    Public Shared HeatPBAddr1 As Short = &HAB6
    Public Shared HeatPBAddr2 As Short = &HB56
    Public Shared HeatPBAddr3 As Short = &HBF6
    Public Shared HeatPBAddr4 As Short = &HC96
    Public Shared CoolPBAddr1 As Short = &HABA
    Public Shared CoolPBAddr2 As Short = &HB5A
    Public Shared CoolPBAddr3 As Short = &HBFA
    Public Shared CoolPBAddr4 As Short = &HC9A
    Public Shared DeadBandAddr1 As Short = &HAB4
    Public Shared DeadBandAddr2 As Short = &HB54
    Public Shared DeadBandAddr3 As Short = &HBF4
    Public Shared DeadBandAddr4 As Short = &HC94
    Public Shared AutoSPAddr1 As Short = &HAC0
    Public Shared AutoSPAddr2 As Short = &HB60
    Public Shared AutoSPAddr3 As Short = &HC00
    Public Shared AutoSPAddr4 As Short = &HCA0
    Public Shared AutoAgAddr1 As Short = &HABE
    Public Shared AutoAgAddr2 As Short = &HB5E
    Public Shared AutoAgAddr3 As Short = &HBFE
    Public Shared AutoAgAddr4 As Short = &HC9E
    Public Shared AutotuneAddr1 As Short = &HAC2
    Public Shared AutotuneAddr2 As Short = &HB62
    Public Shared AutotuneAddr3 As Short = &HC02
    Public Shared AutotuneAddr4 As Short = &HCA2
    Public Shared AutoStatusAddr1 As Short = &HB02
    Public Shared AutoStatusAddr2 As Short = &HBA2
    Public Shared AutoStatusAddr3 As Short = &HC42
    Public Shared AutoStatusAddr4 As Short = &HCE2
    ''' <summary>
    ''' The Outer set shares values with the Cascade set. CascadeOuterCtrAddr1 and 2 equal
    ''' OuterHeatPBAddr1 and 2, and the CascadeOuterDeadBd pair equals the OuterDeadBand pair.
    ''' </summary>
    Public Shared OuterHeatPBAddr1 As Short = &H101E
    Public Shared OuterHeatPBAddr2 As Short = &H10E6
    Public Shared OuterCoolPBAddr1 As Short = &H1020
    Public Shared OuterCoolPBAddr2 As Short = &H10E8
    Public Shared OuterIntAddr1 As Short = &H1022
    Public Shared OuterIntAddr2 As Short = &H10EA
    Public Shared OuterDerAddr1 As Short = &H1024
    Public Shared OuterDerAddr2 As Short = &H10EC
    Public Shared OuterDeadBandAddr1 As Short = &H1046
    Public Shared OuterDeadBandAddr2 As Short = &H110E
    ''' <summary>
    ''' In each range pair, the high register is 2 above the low one.
    ''' </summary>
    Public Shared CascadeRangeHighAddr1 As Short = &H104A
    Public Shared CascadeRangeLowAddr1 As Short = &H1048
    Public Shared CascadeRangeHighAddr2 As Short = &H1112
    Public Shared CascadeRangeLowAddr2 As Short = &H1110
    Public Shared CascadeFunctionAddr1 As Short = &H1062
    Public Shared CascadeFunctionAddr2 As Short = &H112A
    Public Shared CascadeSingleSPAddr1 As Short = &H1068
    Public Shared CascadeSingleSPAddr2 As Short = &H1130
    Public Shared CascadeInnerCtrAddr1 As Short = &HFE2
    Public Shared CascadeOuterCtrAddr1 As Short = &H101E
    Public Shared CascadeInnerCtrAddr2 As Short = &H10AA
    Public Shared CascadeOuterCtrAddr2 As Short = &H10E6
    Public Shared CascadeInnerDeadBDAddr1 As Short = &H100A
    Public Shared CascadeInnerDeadBDAddr2 As Short = &H10D2
    Public Shared CascadeOuterDeadBdAddr1 As Short = &H1046
    Public Shared CascadeOuterDeadBdAddr2 As Short = &H110E
    Public Shared CascadeControlModeAddr1 As Short = &HFAA
    Public Shared CascadeControlModeAddr2 As Short = &H1072
    Public Shared CascadeHeatPwrAddr1 As Short = &H104E
    Public Shared CascadeHeatPwrAddr2 As Short = &H1116
    ''' <summary>
    ''' These four hold the same values as ProfileTimeAddr1, ProfileRateAddr1 and the two
    ''' ProfileEventAddr fields, so either name reads the same register.
    ''' </summary>
    Public Shared ProfileStepTimeDataAddr As Short = &H4A96
    Public Shared ProfileStepRateTempAddr As Short = &H4AA2
    Public Shared ProfileStepEventAddr As Short = &H4AC2
    Public Shared ProfileStepEventAddr2 As Short = &H4ADA
    Public Shared ProfileTimeAddr1 As Short = &H4A96
    Public Shared ProfileRateAddr1 As Short = &H4AA2
    Public Shared ProfileEventAddr1 As Short = &H4AC2
    Public Shared ProfileEventAddr2 As Short = &H4ADA
    Public Shared ProfileEditNumber As Short = &H49C8
    Public Shared ProfileStepCountAddr As Short = &H49E8
    ''' <summary>
    ''' Target and current setpoints each come as a pair two apart: &amp;H40DA/&amp;H40DC and
    ''' &amp;H40E2/&amp;H40E4.
    ''' </summary>
    Public Shared TargetSetpointAddr As Short = &H40DA
    Public Shared TargetSetpointAddr2 As Short = &H40DC
    Public Shared CurrentSetpointAddr As Short = &H40E2
    Public Shared CurrentSetpoint2Addr As Short = &H40E4
    Public Shared ProfileStatusAddr As Short = &H40B8
    Public Shared StepTypeAddr As Short = &H40D0
    Public Shared StepNumberAddr As Short = &H40CE
    ''' <summary>
    ''' Step time runs down from hours at &amp;H40F2 to seconds at &amp;H40EE, two registers per
    ''' unit. The total time pair does the same, with hours at &amp;H40BC and minutes at &amp;H40BA.
    ''' </summary>
    Public Shared StepTimeHrAddr As Short = &H40F2
    Public Shared StepTimeMinAddr As Short = &H40F0
    Public Shared StepTimeSecAddr As Short = &H40EE
    Public Shared TotalTimeHrAddr As Short = &H40BC
    Public Shared TotalTimeMinAddr As Short = &H40BA
    Public Shared NumberFileStepsAddr As Short = &H41B4
    Public Shared ActiveProfileAddr As Short = &H40CC
    ''' <summary>
    ''' The last four sit outside the strides above. &amp;H4B9 and &amp;H4BA are adjacent single
    ''' registers.
    ''' </summary>
    Public Shared F4ProfileNumberAddr As Short = &H1004
    Public Shared F4TerminateAddr As Short = &H4C1
    Public Shared F4HoldAddr As Short = &H4BA
    Public Shared F4ResumeAddr As Short = &H4B9
End Class
