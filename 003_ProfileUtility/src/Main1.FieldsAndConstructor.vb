' Holds the working state of the Main1 user control and builds the control in its constructor. The
' state includes flags, counters, running extremes, buffers, fixed-size arrays for profile steps,
' forty profile tables and a large set of integer address values. Almost every field is Friend, so
' the other parts of this partial class, and any other code in the assembly, read and write the
' same instances directly. The declarations add no locking around them. Every field initializer
' runs when a Main1 is constructed and finishes before the constructor calls InitializeComponent,
' so no initializer can rely on a designer-created control.
Imports System.IO.Ports
Imports System.Windows.Forms.DataVisualization.Charting
Imports AxMBAXPLib

Partial Public Class Main1
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' These four plain Object instances hold no data. Their only use is by reference identity, for
    ''' example as SyncLock targets. Each one is a separate instance, so locking on one never blocks
    ''' code that locks on another.
    ''' </summary>
    Friend locObj As Object = New Object()
    Friend locObj2 As Object = New Object()
    Friend locObj3 As Object = New Object()
    Friend locObj4 As Object = New Object()
    ''' <summary>
    ''' String.Empty gives a zero-length string rather than Nothing, so members such as Length can
    ''' be read without a null check.
    ''' </summary>
    Friend NoString As String = String.Empty
    Friend ProgramTrackBar As Boolean = False
    Friend ReportGoFlag As Boolean = False
    Friend TestFlag As Boolean = False
    Friend PleaseWaitFlag As Boolean = False
    ''' <summary>
    ''' This counter-like value is kept as text, starting at "0". Any arithmetic on it needs a
    ''' conversion first.
    ''' </summary>
    Friend SecondTime As String = "0"
    Friend MinusFlag As Boolean = False
    ''' <summary>
    ''' A VB array declared with upper bound 99 has 100 Integer slots, indexed 0 through 99. An
    ''' index of 100 throws IndexOutOfRangeException.
    ''' </summary>
    Friend MCT4Data(99) As Integer
    ''' <summary>
    ''' A single processor instance is created when the control is constructed and shared by every
    ''' part of the class that uses this field.
    ''' </summary>
    Friend modbusProcessor As New MCT4ModbusProcessor()
    Friend HeaderCnt As Integer = 0
    Friend manualZoomMode As Boolean = False
    ''' <summary>
    ''' Three pairs of current and previous maxima all start at 0, so the first comparison of a new
    ''' value with its "old" partner sees no change only if that value is also 0.
    ''' </summary>
    Friend MaxTimeOld As Double = 0
    Friend MaxTime As Double = 0
    Friend MaxTimeOld2 As Double = 0
    Friend MaxTime2 As Double = 0
    Friend MaxTimeOld3 As Double = 0
    Friend MaxTime3 As Double = 0
    ''' <summary>
    ''' These interval-like integers start at 5000 here, 100 for DataPointInterval, 500 for
    ''' ChartInterval and 4000 for ChartSampleRate. Their units come from the code that applies
    ''' them.
    ''' </summary>
    Friend DataTimerInterval As Integer = 5000
    Friend lastProcessedRowCount As Integer = 0
    Friend IsChartFrozen As Boolean = False
    Friend IsChartStopped As Boolean = False
    ''' <summary>
    ''' DateTime.MinValue is the earliest representable time, so DateTime.Now minus this value spans
    ''' nearly the whole calendar range. Any "has enough time passed since the last log" test
    ''' against it succeeds on its first evaluation.
    ''' </summary>
    Friend lastLogTime As DateTime = DateTime.MinValue
    Friend MCT4RampUnit As Integer = 0
    Friend MCT4DwellUnit As Integer = 0
    Friend InitialPV1 As String = ""
    Friend InitialPV2 As String = ""
    ''' <summary>
    ''' Stopwatch.StartNew creates a running stopwatch, so StopWatch1, 2, 3 and 7 begin counting at
    ''' construction time, not when first used.
    ''' </summary>
    Friend StopWatch1 As Stopwatch = Stopwatch.StartNew()
    Friend StopWatch2 As Stopwatch = Stopwatch.StartNew()
    Friend StopWatch3 As Stopwatch = Stopwatch.StartNew()
    ''' <summary>
    ''' Unlike its neighbours, StopWatch4 is created stopped. Its Elapsed stays zero until Start or
    ''' Restart is called on it.
    ''' </summary>
    Friend StopWatch4 As New Stopwatch()
    Friend StopWatch7 As Stopwatch = Stopwatch.StartNew()
    ''' <summary>
    ''' This table starts with no columns and no rows. Columns must be added before rows can carry
    ''' values.
    ''' </summary>
    Friend DataBuffer As New DataTable()
    Friend IsDragging As Boolean = False
    Friend isProcessingMouseMove As Boolean = False
    Friend OldDataRow As String = ""
    Friend isHandlingCommunications As Boolean = False
    Friend ErrorFlag As Boolean = False
    Friend Time1 As Integer = 0
    Friend FrmCount As Integer = 1
    Friend MainCount As Integer = 1
    Friend PlotCount As Double = 0
    Friend StoreDataTable As New DataTable()
    Friend DTest1 As Integer = 0
    Friend EvenFlag As Boolean = False
    Friend AutoSaveElapsedTime As Double = 0
    Friend SummarySaveFlag As Boolean = False
    Friend PausedFlag As Boolean = False
    Friend TempValue As String = ""
    ''' <summary>
    ''' Upper bound 7 gives eight slots, indexed 0 through 7, in both arrays. That matches the
    ''' eight-member alarm flag, silence, maximum, minimum and address groups numbered 1 through 8
    ''' further down.
    ''' </summary>
    Friend AlarmName(7) As String
    Friend AlarmTypes(7) As Boolean
    Friend HB1 As Double = 0
    Friend HB2 As Double = 0
    Friend LB1 As Double = 0
    Friend LB2 As Double = 0
    Friend PV1 As Double = 0
    Friend PV2 As Double = 0
    Friend Setpoint As String = ""
    Friend RunState As Integer = 0
    Friend LastRunState As Integer = 0
    Friend GraphStopFlag As Boolean = True
    Friend RemoteStopFlag As Boolean = False
    Friend RemotePauseFlag As Boolean = False
    Friend StopStartFlag As Boolean = False
    Friend FirstTimeFlag As Boolean = False
    Friend OneTimeFlag As Boolean = False
    Friend ShowGraphPopupFlag As Boolean = False
    Friend DiagnosticCode As Integer = 0
    Friend DiagnosticCode2 As Integer = 0
    ''' <summary>
    ''' Starts empty, not Nothing, so Count and For Each work before anything is added.
    ''' </summary>
    Friend JoinedProfiles As New List(Of String)()
    Friend IsChartPaused As Boolean = False
    ''' <summary>
    ''' This field is Private while nearly every other field here is Friend. Only code inside Main1,
    ''' across all of its partial files, can reach this list.
    ''' </summary>
    Private BufferedDataPoints As New List(Of BufferedDataPoint)()
    Friend RunEndTime As String = ""
    Friend RunStartTime As String = ""
    Friend ProfileCompleted As Integer = 0
    Friend ProfileName As String = ""
    Friend DataFile As String = ""
    Friend ProfileModified As String = ""
    Friend OperatorName As String = ""
    Friend Batch As String = ""
    Friend Product1 As String = ""
    Friend Product2 As String = ""
    Friend ProfileDate As String = ""
    Friend OldProfileDate As String = ""
    Friend ChangeFlag As Boolean = False
    Friend LogResetFlag As Boolean = False
    Friend GraphMode As Integer = 0
    Friend ReportFlag As Boolean = False
    Friend OneTime As Integer = 0
    Friend MaxReached As Integer = 0
    Friend MaxYAxisValue As Double = 0
    Friend MinYAxisValue As Double = 0
    Friend OldMaxy As Double = 0
    Friend OldMiny As Double = 0
    Friend OldMaxx As Double = 0
    Friend OldMinx As Double = 0
    Friend FileReadError As Integer = 0
    Friend NetworkError As Boolean = False
    Friend CommError As Boolean = False
    Friend HeaderRow As String = "Date,Time"
    ''' <summary>
    ''' The row text is built once, when the field initializes during construction. It holds the
    ''' month, day and four-digit year with no separators, a comma, then 24-hour time from the VB
    ''' TimeOfDay property. It does not refresh by itself, so it shows the construction moment until
    ''' it is reassigned.
    ''' </summary>
    Friend DataRow As String = DateTime.Now.ToString("MMddyyyy") & "," & TimeOfDay.ToString("HH:mm:ss")
    ''' <summary>
    ''' Chr maps its code through the system's ANSI code page, so the character placed before "C"
    ''' depends on that setting. Both unit strings start with the same text.
    ''' </summary>
    Friend Units0 As String = Chr(176) & "C"
    Friend Units As String = Chr(176) & "C"
    Friend PauseFlg As Boolean = False
    Friend BatchOverideFlg As Boolean = False
    Friend BatchRowCount As Integer = 0
    Friend CommErrorCount As Integer = 0
    ''' <summary>
    ''' The four values advance by a fixed stride of 160 (2768, 2928, 3088, 3248). The same 160
    ''' stride recurs in most of the four-member address groups below, so channel n sits at the
    ''' channel-1 value plus 160 × (n − 1).
    ''' </summary>
    Friend OpenLoopAddr1 As Integer = 2768
    Friend OpenLoopAddr2 As Integer = 2928
    Friend OpenLoopAddr3 As Integer = 3088
    Friend OpenLoopAddr4 As Integer = 3248
    Friend OpenLoopAlarm1 As Boolean = False
    Friend OpenLoopAlarm2 As Boolean = False
    Friend OpenLoopAlarm3 As Boolean = False
    Friend OpenLoopAlarm4 As Boolean = False
    Friend OpenLoopAlarmEnable1 As Boolean = False
    Friend OpenLoopAlarmEnable2 As Boolean = False
    Friend OpenLoopAlarmEnable3 As Boolean = False
    Friend OpenLoopAlarmEnable4 As Boolean = False
    Friend ProfileUsed As Boolean = False
    Friend SetpointTemperature As String = ""
    Friend SetpointTemperature2 As String = ""
    Friend Length10 As String = ""
    Friend TempHeatPwr As String = ""
    Friend Length11 As String = ""
    Friend TempCoolPwr As String = ""
    Friend Length12 As String = ""
    Friend HumHeatPwr As String = ""
    Friend Length13 As String = ""
    Friend HumCoolPwr As String = ""
    Friend Length14 As String = ""
    Friend Limit1 As String = ""
    Friend Length15 As String = ""
    Friend Limit2 As String = ""
    Friend Pwr3 As String = ""
    Friend CoolPwr3 As String = ""
    Friend Pwr4 As String = ""
    Friend CoolPwr4 As String = ""
    Friend Setpoint1 As String = ""
    Friend Setpoint2 As String = ""
    Friend Setpoint3 As String = ""
    Friend Setpoint4 As String = ""
    Friend CurrentSP1 As String = ""
    Friend CurrentSP2 As String = ""
    Friend CurrentSP3 As String = ""
    Friend CurrentSP4 As String = ""
    ''' <summary>
    ''' The band widths start at 1 rather than 0, so a band computed from them before reassignment
    ''' is one unit wide on each side.
    ''' </summary>
    Friend BandHigh As Double = 1
    Friend BandLow As Double = 1
    Friend TempSPTemp As Double = 0
    Friend BandHighTxt As String = ""
    Friend BandLowTxt As String = ""
    Friend MaxXAxisIndex As Integer = 0
    Friend MinXAxisIndex As Integer = 0
    Friend BandHigh2 As Double = 1
    Friend BandLow2 As Double = 1
    Friend TempSPTemp2 As Double = 0
    Friend BandHighTxt2 As String = ""
    Friend BandLowTxt2 As String = ""
    Friend Cascade1Used As Boolean = False
    Friend Cascade2Used As Boolean = False
    Friend AinValue11 As Double = 0
    Friend AinValue12 As Double = 0
    Friend AinValue13 As Double = 0
    Friend AinValue14 As Double = 0
    Friend AinValue21 As Double = 0
    Friend AinValue22 As Double = 0
    Friend AinValue23 As Double = 0
    Friend AinValue24 As Double = 0
    Friend AinValue31 As Double = 0
    Friend AinValue32 As Double = 0
    Friend AinValue33 As Double = 0
    Friend AinValue34 As Double = 0
    Friend AinValue41 As Double = 0
    Friend AinValue42 As Double = 0
    Friend AinValue43 As Double = 0
    Friend AinValue44 As Double = 0
    Friend AinValue51 As Double = 0
    Friend AinValue52 As Double = 0
    Friend AinValue53 As Double = 0
    Friend AinValue54 As Double = 0
    Friend AinValue61 As Double = 0
    Friend AinValue62 As Double = 0
    Friend AinValue63 As Double = 0
    Friend AinValue64 As Double = 0
    Friend AutoSaveFlag As Boolean = False
    Friend DataPointInterval As Integer = 100
    ''' <summary>
    ''' MaxPoints is a Single, unlike most counts here. Comparing it with an Integer count widens
    ''' the Integer to Single, and 50000 is exactly representable.
    ''' </summary>
    Friend MaxPoints As Single = 50000
    ''' <summary>
    ''' The high-clear, low-clear, high-log and low-log groups each have eight members numbered 1 to
    ''' 8, one per alarm. All of them start False.
    ''' </summary>
    Friend HighAlarmClearFlg1 As Boolean = False
    Friend HighAlarmClearFlg2 As Boolean = False
    Friend HighAlarmClearFlg3 As Boolean = False
    Friend HighAlarmClearFlg4 As Boolean = False
    Friend HighAlarmClearFlg5 As Boolean = False
    Friend HighAlarmClearFlg6 As Boolean = False
    Friend HighAlarmClearFlg7 As Boolean = False
    Friend HighAlarmClearFlg8 As Boolean = False
    Friend LowAlarmClearFlg1 As Boolean = False
    Friend LowAlarmClearFlg2 As Boolean = False
    Friend LowAlarmClearFlg3 As Boolean = False
    Friend LowAlarmClearFlg4 As Boolean = False
    Friend LowAlarmClearFlg5 As Boolean = False
    Friend LowAlarmClearFlg6 As Boolean = False
    Friend LowAlarmClearFlg7 As Boolean = False
    Friend LowAlarmClearFlg8 As Boolean = False
    Friend LogHighAlarmFlg1 As Boolean = False
    Friend LogHighAlarmFlg2 As Boolean = False
    Friend LogHighAlarmFlg3 As Boolean = False
    Friend LogHighAlarmFlg4 As Boolean = False
    Friend LogHighAlarmFlg5 As Boolean = False
    Friend LogHighAlarmFlg6 As Boolean = False
    Friend LogHighAlarmFlg7 As Boolean = False
    Friend LogHighAlarmFlg8 As Boolean = False
    Friend LogLowAlarmFlg1 As Boolean = False
    Friend LogLowAlarmFlg2 As Boolean = False
    Friend LogLowAlarmFlg3 As Boolean = False
    Friend LogLowAlarmFlg4 As Boolean = False
    Friend LogLowAlarmFlg5 As Boolean = False
    Friend LogLowAlarmFlg6 As Boolean = False
    Friend LogLowAlarmFlg7 As Boolean = False
    Friend LogLowAlarmFlg8 As Boolean = False
    Friend AlarmSilence1 As Boolean = False
    Friend AlarmSilence2 As Boolean = False
    Friend AlarmSilence3 As Boolean = False
    Friend AlarmSilence4 As Boolean = False
    Friend AlarmSilence5 As Boolean = False
    Friend AlarmSilence6 As Boolean = False
    Friend AlarmSilence7 As Boolean = False
    Friend AlarmSilence8 As Boolean = False
    Friend ChartInterval As Integer = 500
    Friend JoinProfileStart As Boolean = False
    Friend NextProfile As String = ""
    Friend Filename As String = ""
    ''' <summary>
    ''' Both paths are fixed at construction to the executable's folder from
    ''' Application.StartupPath. A backslash joins the folder and the file name, so the folder must
    ''' not already end in one.
    ''' </summary>
    Friend strFileToEncrypt As String = Application.StartupPath & "\DataLog1.csv"
    Friend strFileToDecrypt As String = Application.StartupPath & "\DataLog1_csv.encrypt"
    Friend DataLogFile As String = ""
    Friend DataLogFileAuto As String = ""
    Friend UserValueFlag As Boolean = False
    Friend FolderPath As String = ""
    Friend FileName2 As String = ""
    Friend FullPath As String = ""
    Friend BackupPath As String = ""
    ''' <summary>
    ''' Running maxima start at -100000 and minima at 1000000. Any reading between those bounds
    ''' replaces them on its first comparison. A reading outside them, such as -150000 as a maximum,
    ''' would leave the start value in place.
    ''' </summary>
    Friend PVMax1 As Double = -100000
    Friend PVMax2 As Double = -100000
    Friend PVMax3 As Double = -100000
    Friend PVMax4 As Double = -100000
    Friend PVMax5 As Double = -100000
    Friend PVMax6 As Double = -100000
    Friend PVMax7 As Double = -100000
    Friend PVMax8 As Double = -100000
    Friend PVMin1 As Double = 1000000
    Friend PVMin2 As Double = 1000000
    Friend PVMin3 As Double = 1000000
    Friend PVMin4 As Double = 1000000
    Friend PVMin5 As Double = 1000000
    Friend PVMin6 As Double = 1000000
    Friend PVMin7 As Double = 1000000
    Friend PVMin8 As Double = 1000000
    Friend StepAvgDataError As Double = 0
    Friend StepStdDevError As Double = 0
    Friend PVStdDevError As Double = 0
    ''' <summary>
    ''' The per-step extremes use ±100000 as their start values. The minima here start at 100000,
    ''' not at the 1000000 used for PVMin1–8, so a reading above 100000 would never become a step
    ''' minimum.
    ''' </summary>
    Friend StepMaxOutPVError As Double = -100000
    Friend StepMinOutPVError As Double = 100000
    Friend StepMaxInPVError As Double = -100000
    Friend StepMinInPVError As Double = 100000
    Friend StepMaxPVOuter As Double = -100000
    Friend StepMinPVOuter As Double = 100000
    Friend StepMaxPVInner As Double = -100000
    Friend StepMinPVInner As Double = 100000
    Friend StepAvgDataError2 As Double = 0
    Friend StepStdDevError2 As Double = 0
    Friend PVStdDevError2 As Double = 0
    Friend StepMaxOutPVError2 As Double = -100000
    Friend StepMinOutPVError2 As Double = 100000
    Friend StepMaxInPVError2 As Double = -100000
    Friend StepMinInPVError2 As Double = 100000
    Friend StepMaxPVOuter2 As Double = -100000
    Friend StepMinPVOuter2 As Double = 100000
    Friend StepMaxPVInner2 As Double = -100000
    Friend StepMinPVInner2 As Double = 100000
    Friend TempStep As String = "0"
    Friend EventFlag As Boolean = False
    Friend TimeFlag As Boolean = False
    Friend LastStep As Boolean = False
    Friend ResetFlag As Boolean = False
    Friend ResetFlag2 As Boolean = False
    Friend FalseStepCount As Integer = 0
    Friend AxisRecalcFlag As Boolean = False
    ''' <summary>
    ''' Whole-run outer and inner extremes for both zones use the same ±100000 starting bounds as
    ''' the per-step values.
    ''' </summary>
    Friend MaxPVOuter As Double = -100000
    Friend MinPVOuter As Double = 100000
    Friend MaxPVInner As Double = -100000
    Friend MinPVInner As Double = 100000
    Friend MaxPVOuter2 As Double = -100000
    Friend MinPVOuter2 As Double = 100000
    Friend MaxPVInner2 As Double = -100000
    Friend MinPVInner2 As Double = 100000
    ''' <summary>
    ''' Another empty DataTable with no columns. It must get its schema before any step summary row
    ''' is added.
    ''' </summary>
    Friend SummaryStepData As New DataTable()
    Friend StepDataPts As Integer = 0
    Friend StepCurrentNum As String = "1"
    Friend StepCurrentType As String = ""
    Friend StepEventTrigger As Integer = 0
    Friend ToleranceUsed As Boolean = False
    Friend ToleranceAlarm As Integer = 0
    Friend ToleranceAlarm2 As Integer = 0
    Friend ToleranceAlmHigh1 As Double = 0
    Friend ToleranceAlmLow1 As Double = 0
    Friend ToleranceAlmHigh2 As Double = 0
    Friend ToleranceAlmLow2 As Double = 0
    Friend ProfileStartFlag As Boolean = False
    Friend ProfileRunFlag As Boolean = False
    Friend BatchTrendFlag As Boolean = False
    Friend AutoStartStep As Boolean = False
    ''' <summary>
    ''' In VB, each bound is inclusive, so StepsEvent is 51 × 17 strings, StepsEvent2 is 51 × 19,
    ''' StepsRate is 51 × 11 doubles and StepsTime is 51 × 13. All four share rows 0 through 50, so
    ''' one step index addresses the same row in each.
    ''' </summary>
    Friend StepsEvent(50, 16) As String
    Friend StepsEvent2(50, 18) As String
    Friend StepsRate(50, 10) As Double
    Friend StepsTime(50, 12) As String
    ''' <summary>
    ''' The two step numbers start from different bases, 1 and 0. Code that moves values between
    ''' them has to account for the offset.
    ''' </summary>
    Friend ProfileStepNumber As Integer = 1
    Friend ProfileStepNumber2 As Integer = 0
    Friend ProfileCount As Integer = 1
    ''' <summary>
    ''' ProfileCount starts at 1 and ProfileEndCount at 100. That gives a span of 99 steps from one
    ''' to the other before any reassignment.
    ''' </summary>
    Friend ProfileEndCount As Integer = 100
    Friend FillArrayFlag As Boolean = False
    Friend StepFilledFlag As Boolean = False
    Friend FillArrayFlag2 As Boolean = False
    Friend StepFilledFlag2 As Boolean = False
    Friend ShowGraphFlag As Boolean = False
    Friend ShowGraphFlag2 As Boolean = False
    Friend ShowGraphFlag3 As Boolean = False
    Friend ActiveProfile As Integer = 0
    Friend ActiveStepNum As Integer = 0
    Friend ProfileStepCount As Integer = 0
    Friend LastTempRead As Double = 0
    Friend LastTempRead2 As Double = 0
    Friend F4LastTempRead As Double = 0
    Friend F4LastTempRead2 As Double = 0
    Friend ActiveProfileName As String = ""
    Friend F4Channels As Integer = 0
    Friend ControlMode1 As String = ""
    Friend ControlMode2 As String = ""
    Friend ControlMode3 As String = ""
    Friend ControlMode4 As String = ""
    Friend SingleSP1 As Boolean = False
    Friend SingleSP2 As Boolean = False
    ''' <summary>
    ''' F4StepsAll holds 51 × 64 = 3264 strings and PMStepsAll holds 40 × 22 = 880. The 40 rows of
    ''' PMStepsAll line up with the 40 entries of ProfileNameArray and the forty ProfileTable
    ''' fields.
    ''' </summary>
    Friend F4StepsAll(50, 63) As String
    Friend PMStepsAll(39, 21) As String
    Friend PMProfileError As Boolean = False
    Friend PMProfileNumber As Integer = 0
    Friend DataLogHaltFlag As Boolean = False
    ''' <summary>
    ''' Upper bound 39 gives 40 entries, indexed 0–39. The matching ProfileTable and ProfileNameAddr
    ''' fields are numbered 1–40, so entry i lines up with number i + 1.
    ''' </summary>
    Friend ProfileNameArray(39) As String
    Friend F4ProfileIsZero As Boolean = False
    Friend F4ProfileLoaded As Boolean = False
    Friend OperaterID As String = ""
    Friend ProductID As String = ""
    Friend ProductID2 As String = ""
    Friend BatchID As String = ""
    Friend UserNotes As String = ""
    Friend UserNotes2 As String = ""
    Friend ProfileID As String = ""
    Friend UnloadID As String = ""
    Friend Parameter0 As String = ""
    Friend Parameter1 As String = ""
    Friend Parameter2 As String = ""
    Friend Parameter3 As String = ""
    Friend Parameter4 As String = ""
    Friend Parameter5 As String = ""
    Friend ProductMapFlag As Boolean = False
    ''' <summary>
    ''' Tolerances are kept as numeric text starting at "0". They need parsing before any comparison
    ''' with the Double readings.
    ''' </summary>
    Friend HighTol1 As String = "0"
    Friend LowTol1 As String = "0"
    Friend HighTol2 As String = "0"
    Friend LowTol2 As String = "0"
    Friend LowToleranceAlarm1 As Boolean = False
    Friend HighToleranceAlarm1 As Boolean = False
    Friend LowToleranceAlarm2 As Boolean = False
    Friend HighToleranceAlarm2 As Boolean = False
    Friend LowToleranceMsg1 As String = ""
    Friend HighToleranceMsg1 As String = ""
    Friend LowToleranceMsg2 As String = ""
    Friend HighToleranceMsg2 As String = ""
    Friend ZoneLabel1 As String = ""
    Friend ZoneLabel2 As String = ""
    ''' <summary>
    ''' The divisors start at 1, the value that leaves a number unchanged when dividing by it. This
    ''' also avoids a DivideByZeroException in integer division before real values are assigned.
    ''' </summary>
    Friend F4Divisor1 As Integer = 1
    Friend F4Divisor2 As Integer = 1
    Friend F4Divisor3 As Integer = 1
    Friend F4AlarmDivisor1 As Integer = 1
    Friend F4AlarmDivisor2 As Integer = 1
    Friend F4Alarm1Source As Integer = 0
    Friend F4Alarm2Source As Integer = 0
    Friend SQLFlag As Boolean = False
    Friend SingleSetpointEnabled1 As Boolean = False
    Friend SingleSetpointEnabled2 As Boolean = False
    Friend RampEnabled1 As Boolean = False
    Friend RampEnabled2 As Boolean = False
    Friend RampEnabled3 As Boolean = False
    Friend RampEnabled4 As Boolean = False
    ''' <summary>
    ''' This flag starts True, unlike most flags here, so the "not found" state holds until
    ''' something sets it False.
    ''' </summary>
    Friend EventNotFound As Boolean = True
    Friend SQLDataTable As New DataTable()
    Friend MCT4Config As Integer = 0
    ''' <summary>
    ''' Each of the forty fields makes its own call to CreateProfile.DataTable during construction,
    ''' before InitializeComponent runs. CType performs a reference conversion here, so a result
    ''' that is not a DataTable throws InvalidCastException and construction fails. Changing the
    ''' number of tables means keeping the forty-entry arrays and the ProfileNameAddr fields in
    ''' step.
    ''' </summary>
    Friend ProfileTable1 As DataTable = CType(CreateProfile.DataTable(), DataTable)
    Friend ProfileTable2 As DataTable = CType(CreateProfile.DataTable(), DataTable)
    Friend ProfileTable3 As DataTable = CType(CreateProfile.DataTable(), DataTable)
    Friend ProfileTable4 As DataTable = CType(CreateProfile.DataTable(), DataTable)
    Friend ProfileTable5 As DataTable = CType(CreateProfile.DataTable(), DataTable)
    Friend ProfileTable6 As DataTable = CType(CreateProfile.DataTable(), DataTable)
    Friend ProfileTable7 As DataTable = CType(CreateProfile.DataTable(), DataTable)
    Friend ProfileTable8 As DataTable = CType(CreateProfile.DataTable(), DataTable)
    Friend ProfileTable9 As DataTable = CType(CreateProfile.DataTable(), DataTable)
    Friend ProfileTable10 As DataTable = CType(CreateProfile.DataTable(), DataTable)
    Friend ProfileTable11 As DataTable = CType(CreateProfile.DataTable(), DataTable)
    Friend ProfileTable12 As DataTable = CType(CreateProfile.DataTable(), DataTable)
    Friend ProfileTable13 As DataTable = CType(CreateProfile.DataTable(), DataTable)
    Friend ProfileTable14 As DataTable = CType(CreateProfile.DataTable(), DataTable)
    Friend ProfileTable15 As DataTable = CType(CreateProfile.DataTable(), DataTable)
    Friend ProfileTable16 As DataTable = CType(CreateProfile.DataTable(), DataTable)
    Friend ProfileTable17 As DataTable = CType(CreateProfile.DataTable(), DataTable)
    Friend ProfileTable18 As DataTable = CType(CreateProfile.DataTable(), DataTable)
    Friend ProfileTable19 As DataTable = CType(CreateProfile.DataTable(), DataTable)
    Friend ProfileTable20 As DataTable = CType(CreateProfile.DataTable(), DataTable)
    Friend ProfileTable21 As DataTable = CType(CreateProfile.DataTable(), DataTable)
    Friend ProfileTable22 As DataTable = CType(CreateProfile.DataTable(), DataTable)
    Friend ProfileTable23 As DataTable = CType(CreateProfile.DataTable(), DataTable)
    Friend ProfileTable24 As DataTable = CType(CreateProfile.DataTable(), DataTable)
    Friend ProfileTable25 As DataTable = CType(CreateProfile.DataTable(), DataTable)
    Friend ProfileTable26 As DataTable = CType(CreateProfile.DataTable(), DataTable)
    Friend ProfileTable27 As DataTable = CType(CreateProfile.DataTable(), DataTable)
    Friend ProfileTable28 As DataTable = CType(CreateProfile.DataTable(), DataTable)
    Friend ProfileTable29 As DataTable = CType(CreateProfile.DataTable(), DataTable)
    Friend ProfileTable30 As DataTable = CType(CreateProfile.DataTable(), DataTable)
    Friend ProfileTable31 As DataTable = CType(CreateProfile.DataTable(), DataTable)
    Friend ProfileTable32 As DataTable = CType(CreateProfile.DataTable(), DataTable)
    Friend ProfileTable33 As DataTable = CType(CreateProfile.DataTable(), DataTable)
    Friend ProfileTable34 As DataTable = CType(CreateProfile.DataTable(), DataTable)
    Friend ProfileTable35 As DataTable = CType(CreateProfile.DataTable(), DataTable)
    Friend ProfileTable36 As DataTable = CType(CreateProfile.DataTable(), DataTable)
    Friend ProfileTable37 As DataTable = CType(CreateProfile.DataTable(), DataTable)
    Friend ProfileTable38 As DataTable = CType(CreateProfile.DataTable(), DataTable)
    Friend ProfileTable39 As DataTable = CType(CreateProfile.DataTable(), DataTable)
    Friend ProfileTable40 As DataTable = CType(CreateProfile.DataTable(), DataTable)
    ''' <summary>
    ''' The PID set-related values are 2826, 2828, 2836, 2838 and 2870, all even and all between the
    ''' channel-1 and channel-2 address bases (2768 and 2928).
    ''' </summary>
    Friend PIDSetCrsOvrTypeAddr As Integer = 2826
    Friend PIDSetCrsOvrAddr As Integer = 2828
    Friend PIDSetActiveAddr As Integer = 2836
    ''' <summary>
    ''' This holds the same value as IntAddr1 (2736), but as a separate field, so changing one
    ''' leaves the other unchanged.
    ''' </summary>
    Friend Int1Addr As Integer = 2736
    Friend HPB2Addr As Integer = 2838
    Friend PidSetNumAddr As Integer = 2870
    Friend Cascade1InnerAddr As Integer = 4066
    Friend Cascade1OuterAddr As Integer = 4118
    Friend CascadeCrossOvrTypeAddr As Integer = 4116
    Friend CascadePidSetNumAddr As Integer = 4172
    Friend CascadeActiveAddr As Integer = 4202
    ''' <summary>
    ''' Each PID set array holds 20 Doubles, indexed 0–19. The crossover, active-set and total
    ''' arrays hold 4 entries each, indexed 0–3.
    ''' </summary>
    Friend F4TPidSets1(19) As Double
    Friend CrossOvrType1(3) As Integer
    Friend PidSetActive1(3) As Integer
    Friend PIDSetsTotal1(3) As Integer
    Friend PIDSetCrsOverValue1(3) As Double
    Friend F4TPidSets2(19) As Double
    Friend PIDSetCrsOverValue2(3) As Double
    Friend F4TPidSets3(19) As Double
    Friend PIDSetCrsOverValue3(3) As Double
    Friend F4TPidSets4(19) As Double
    Friend PIDSetCrsOverValue4(3) As Double
    ''' <summary>
    ''' The outer cascade array holds 24 Doubles (0–23) and the inner one holds 20 (0–19). The four
    ''' extra slots are only on the outer side.
    ''' </summary>
    Friend CasF4TPidSetsOut1(23) As Double
    Friend CasF4TPidSetsIn1(19) As Double
    ''' <summary>
    ''' In every pair, the B value is the A value plus 50 (500/550, 2500/2550, 2600/2650).
    ''' </summary>
    Friend PB1AAddr1 As Integer = 500
    Friend PB1BAddr1 As Integer = 550
    Friend PB1AAddr2 As Integer = 2500
    Friend PB1BAddr2 As Integer = 2550
    Friend PB1AAddr3 As Integer = 2600
    Friend PB1BAddr3 As Integer = 2650
    ''' <summary>
    ''' PIDF4TUnitsAddr holds the same 1328 as UnitsAddr, stored as an independent field.
    ''' </summary>
    Friend PIDUnitsAddr As Integer = 900
    Friend PIDF4TUnitsAddr As Integer = 1328
    Friend PIDUnits As Integer = 0
    Friend TempUnits As Integer = 0
    ''' <summary>
    ''' "F1" is the .NET fixed-point format specifier with one decimal place. Passed to ToString, it
    ''' turns 23.456 into "23.5".
    ''' </summary>
    Friend DecString1 As String = "F1"
    Friend DecString2 As String = "F1"
    ''' <summary>
    ''' These are thirty eight-slot arrays (0–7), named by set 1–3, by A or B, and by index 1–5.
    ''' Each array is allocated zero-filled at construction.
    ''' </summary>
    Friend PidSet1A1(7) As Integer
    Friend PidSet1A2(7) As Integer
    Friend PidSet1A3(7) As Integer
    Friend PidSet1A4(7) As Integer
    Friend PidSet1A5(7) As Integer
    Friend PidSet1B1(7) As Integer
    Friend PidSet1B2(7) As Integer
    Friend PidSet1B3(7) As Integer
    Friend PidSet1B4(7) As Integer
    Friend PidSet1B5(7) As Integer
    Friend PidSet2A1(7) As Integer
    Friend PidSet2A2(7) As Integer
    Friend PidSet2A3(7) As Integer
    Friend PidSet2A4(7) As Integer
    Friend PidSet2A5(7) As Integer
    Friend PidSet2B1(7) As Integer
    Friend PidSet2B2(7) As Integer
    Friend PidSet2B3(7) As Integer
    Friend PidSet2B4(7) As Integer
    Friend PidSet2B5(7) As Integer
    Friend PidSet3A1(7) As Integer
    Friend PidSet3A2(7) As Integer
    Friend PidSet3A3(7) As Integer
    Friend PidSet3A4(7) As Integer
    Friend PidSet3A5(7) As Integer
    Friend PidSet3B1(7) As Integer
    Friend PidSet3B2(7) As Integer
    Friend PidSet3B3(7) As Integer
    Friend PidSet3B4(7) As Integer
    Friend PidSet3B5(7) As Integer
    Friend ModelNumber As String = ""
    Friend SoftwareRev As String = ""
    Friend SerialNumber As String = ""
    Friend DateofMan As String = ""
    Friend PVSource1 As String = ""
    Friend PVSource2 As String = ""
    Friend PVSource3 As String = ""
    Friend PVSource4 As String = ""
    Friend PVUnits1 As String = ""
    Friend PVUnits2 As String = ""
    Friend PVUnits3 As String = ""
    Friend PVUnits4 As String = ""
    Friend PVType1 As String = ""
    Friend PVType2 As String = ""
    Friend PVType3 As String = ""
    Friend PVType4 As String = ""
    Friend F4InputType1 As String = ""
    Friend F4InputType2 As String = ""
    Friend F4InputType3 As String = ""
    Friend BatchInfo As New DataTable()
    ''' <summary>
    ''' Setpoints step by 160 per channel. Each current-setpoint value is its setpoint value plus
    ''' 98, for example 2782 + 98 = 2880 for channel 1.
    ''' </summary>
    Friend SetPoint1Addr As Integer = 2782
    Friend SetPoint2Addr As Integer = 2942
    Friend SetPoint3Addr As Integer = 3102
    Friend SetPoint4Addr As Integer = 3262
    Friend CurrentSP1Addr As Integer = 2880
    Friend CurrentSP2Addr As Integer = 3040
    Friend CurrentSP3Addr As Integer = 3200
    Friend CurrentSP4Addr As Integer = 3360
    ''' <summary>
    ''' Each manual-power value is the matching setpoint value plus 2 (2782 → 2784).
    ''' </summary>
    Friend ManualPwrAddr1 As Integer = 2784
    Friend ManualPwrAddr2 As Integer = 2944
    Friend ManualPwrAddr3 As Integer = 3104
    Friend ManualPwrAddr4 As Integer = 3264
    ''' <summary>
    ''' Control action values step by 160. The two cascade values, 4014 and 4214, are 200 apart, the
    ''' same spacing used by every cascade pair below.
    ''' </summary>
    Friend ControlActionAddr1 As Integer = 2816
    Friend ControlActionAddr2 As Integer = 2976
    Friend ControlActionAddr3 As Integer = 3136
    Friend ControlActionAddr4 As Integer = 3296
    Friend CascadeControlActionAddr1 As Integer = 4014
    Friend CascadeControlActionAddr2 As Integer = 4214
    ''' <summary>
    ''' Within one channel, the ramp action, scale and rate values are consecutive even numbers
    ''' (2794, 2796, 2798). The channels are 160 apart.
    ''' </summary>
    Friend RampActionAddr1 As Integer = 2794
    Friend RampActionAddr2 As Integer = 2954
    Friend RampActionAddr3 As Integer = 3114
    Friend RampActionAddr4 As Integer = 3274
    Friend RampScaleAddr1 As Integer = 2796
    Friend RampScaleAddr2 As Integer = 2956
    Friend RampScaleAddr3 As Integer = 3116
    Friend RampScaleAddr4 As Integer = 3276
    Friend RampRateAddr1 As Integer = 2798
    Friend RampRateAddr2 As Integer = 2958
    Friend RampRateAddr3 As Integer = 3118
    Friend RampRateAddr4 As Integer = 3278
    Friend RampRatesAddr As Integer = 16760
    ''' <summary>
    ''' The digital values step by 12 and are odd (201, 213, 225, 237), unlike the even values used
    ''' elsewhere.
    ''' </summary>
    Friend DigitalAddr1 As Integer = 201
    Friend DigitalAddr2 As Integer = 213
    Friend DigitalAddr3 As Integer = 225
    Friend DigitalAddr4 As Integer = 237
    ''' <summary>
    ''' Heat and cool power step by 160 per channel. Each cool value is its heat value plus 2.
    ''' </summary>
    Friend HeatPower1Addr As Integer = 2804
    Friend HeatPower2Addr As Integer = 2964
    Friend HeatPower3Addr As Integer = 3124
    Friend HeatPower4Addr As Integer = 3284
    Friend CoolPower1Addr As Integer = 2806
    Friend CoolPower2Addr As Integer = 2966
    Friend CoolPower3Addr As Integer = 3126
    Friend CoolPower4Addr As Integer = 3286
    ''' <summary>
    ''' The mode values step by 160. Each "active" value is its mode value plus 84 (2730 → 2814).
    ''' </summary>
    Friend Mode1Addr As Integer = 2730
    Friend Mode2Addr As Integer = 2890
    Friend Mode3Addr As Integer = 3050
    Friend Mode4Addr As Integer = 3210
    Friend Mode1ActiveAddr As Integer = 2814
    Friend Mode2ActiveAddr As Integer = 2974
    Friend Mode3ActiveAddr As Integer = 3134
    Friend Mode4ActiveAddr As Integer = 3294
    ''' <summary>
    ''' The second limit set currently repeats the first set's values exactly, in separate fields
    ''' that can be changed independently.
    ''' </summary>
    Friend HiLimitTempAddr As Integer = 11546
    Friend LowLimitTempAddr As Integer = 11544
    Friend ClearLimitAddr As Integer = 11566
    Friend LimitStatusAddr As Integer = 11550
    Friend HiLimitTempAddr2 As Integer = 11546
    Friend LowLimitTempAddr2 As Integer = 11544
    Friend ClearLimitAddr2 As Integer = 11566
    Friend LimitStatusAddr2 As Integer = 11550
    ''' <summary>
    ''' The alarm groups step by 100 per alarm. For alarm n, the high value is the status value
    ''' minus 22 and the low value is the high value plus 2, for example 1356, 1334 and 1336.
    ''' </summary>
    Friend AlarmStatus1Addr As Integer = 1356
    Friend AlarmStatus2Addr As Integer = 1456
    Friend AlarmStatus3Addr As Integer = 1556
    Friend AlarmStatus4Addr As Integer = 1656
    Friend AlarmStatus5Addr As Integer = 1756
    Friend AlarmStatus6Addr As Integer = 1856
    Friend AlarmStatus7Addr As Integer = 1956
    Friend AlarmStatus8Addr As Integer = 2056
    Friend LowAlarm1Addr As Integer = 1336
    Friend LowAlarm2Addr As Integer = 1436
    Friend LowAlarm3Addr As Integer = 1536
    Friend LowAlarm4Addr As Integer = 1636
    Friend LowAlarm5Addr As Integer = 1736
    Friend LowAlarm6Addr As Integer = 1836
    Friend LowAlarm7Addr As Integer = 1936
    Friend LowAlarm8Addr As Integer = 2036
    Friend HighAlarm1Addr As Integer = 1334
    Friend HighAlarm2Addr As Integer = 1434
    Friend HighAlarm3Addr As Integer = 1534
    Friend HighAlarm4Addr As Integer = 1634
    Friend HighAlarm5Addr As Integer = 1734
    Friend HighAlarm6Addr As Integer = 1834
    Friend HighAlarm7Addr As Integer = 1934
    Friend HighAlarm8Addr As Integer = 2034
    ''' <summary>
    ''' Events 1–4 run in steps of 2 from 16594, and events 5–8 run in steps of 2 from 16822. The
    ''' two halves are separate runs.
    ''' </summary>
    Friend Event1Addr As Integer = 16594
    Friend Event2Addr As Integer = 16596
    Friend Event3Addr As Integer = 16598
    Friend Event4Addr As Integer = 16600
    Friend Event5Addr As Integer = 16822
    Friend Event6Addr As Integer = 16824
    Friend Event7Addr As Integer = 16826
    Friend Event8Addr As Integer = 16828
    ''' <summary>
    ''' Entries 1–14 step by 120 from 16886. Entries 15–40 step by 40 from 17446, so the two runs
    ''' share some values, such as 17486.
    ''' </summary>
    Friend ProfileNameAddr1 As Integer = 16886
    Friend ProfileNameAddr2 As Integer = 17006
    Friend ProfileNameAddr3 As Integer = 17126
    Friend ProfileNameAddr4 As Integer = 17246
    Friend ProfileNameAddr5 As Integer = 17366
    Friend ProfileNameAddr6 As Integer = 17486
    Friend ProfileNameAddr7 As Integer = 17606
    Friend ProfileNameAddr8 As Integer = 17726
    Friend ProfileNameAddr9 As Integer = 17846
    Friend ProfileNameAddr10 As Integer = 17966
    Friend ProfileNameAddr11 As Integer = 18086
    Friend ProfileNameAddr12 As Integer = 18206
    Friend ProfileNameAddr13 As Integer = 18326
    Friend ProfileNameAddr14 As Integer = 18446
    Friend ProfileNameAddr15 As Integer = 17446
    Friend ProfileNameAddr16 As Integer = 17486
    Friend ProfileNameAddr17 As Integer = 17526
    Friend ProfileNameAddr18 As Integer = 17566
    Friend ProfileNameAddr19 As Integer = 17606
    Friend ProfileNameAddr20 As Integer = 17646
    Friend ProfileNameAddr21 As Integer = 17686
    Friend ProfileNameAddr22 As Integer = 17726
    Friend ProfileNameAddr23 As Integer = 17766
    Friend ProfileNameAddr24 As Integer = 17806
    Friend ProfileNameAddr25 As Integer = 17846
    Friend ProfileNameAddr26 As Integer = 17886
    Friend ProfileNameAddr27 As Integer = 17926
    Friend ProfileNameAddr28 As Integer = 17966
    Friend ProfileNameAddr29 As Integer = 18006
    Friend ProfileNameAddr30 As Integer = 18046
    Friend ProfileNameAddr31 As Integer = 18086
    Friend ProfileNameAddr32 As Integer = 18126
    Friend ProfileNameAddr33 As Integer = 18166
    Friend ProfileNameAddr34 As Integer = 18206
    Friend ProfileNameAddr35 As Integer = 18246
    Friend ProfileNameAddr36 As Integer = 18286
    Friend ProfileNameAddr37 As Integer = 18326
    Friend ProfileNameAddr38 As Integer = 18366
    Friend ProfileNameAddr39 As Integer = 18406
    Friend ProfileNameAddr40 As Integer = 18446
    ''' <summary>
    ''' The numbering starts at 5, and the values step by 30.
    ''' </summary>
    Friend VarAddr5 As Integer = 15938
    Friend VarAddr6 As Integer = 15968
    Friend VarAddr7 As Integer = 15998
    Friend VarAddr8 As Integer = 16028
    Friend VarAddr9 As Integer = 16058
    Friend VarAddr10 As Integer = 16088
    Friend VarAddr11 As Integer = 16118
    Friend VarAddr12 As Integer = 16148
    ''' <summary>
    ''' Entries 1–6 step by 440, and each is 4 below the first analog value of its group (27588 vs
    ''' 27592). Entries 7 and 8 hold the same value as entry 1.
    ''' </summary>
    Friend InputErrorAddr1 As Integer = 27588
    Friend InputErrorAddr2 As Integer = 28028
    Friend InputErrorAddr3 As Integer = 28468
    Friend InputErrorAddr4 As Integer = 28908
    Friend InputErrorAddr5 As Integer = 29348
    Friend InputErrorAddr6 As Integer = 29788
    Friend InputErrorAddr7 As Integer = 27588
    Friend InputErrorAddr8 As Integer = 27588
    Friend CurrentProfileAddr As Integer = 18566
    Friend UnitsAddr As Integer = 1328
    Friend ModbusUnitsAddr As Integer = 6730
    ''' <summary>
    ''' All 24 analog values step evenly by 110. Each group of four therefore spans 440 to the next
    ''' group, for example 27592 → 28032.
    ''' </summary>
    Friend AnalogInAddr11 As Integer = 27592
    Friend AnalogInAddr12 As Integer = 27702
    Friend AnalogInAddr13 As Integer = 27812
    Friend AnalogInAddr14 As Integer = 27922
    Friend AnalogInAddr21 As Integer = 28032
    Friend AnalogInAddr22 As Integer = 28142
    Friend AnalogInAddr23 As Integer = 28252
    Friend AnalogInAddr24 As Integer = 28362
    Friend AnalogInAddr31 As Integer = 28472
    Friend AnalogInAddr32 As Integer = 28582
    Friend AnalogInAddr33 As Integer = 28692
    Friend AnalogInAddr34 As Integer = 28802
    Friend AnalogInAddr41 As Integer = 28912
    Friend AnalogInAddr42 As Integer = 29022
    Friend AnalogInAddr43 As Integer = 29132
    Friend AnalogInAddr44 As Integer = 29242
    Friend AnalogInAddr51 As Integer = 29352
    Friend AnalogInAddr52 As Integer = 29462
    Friend AnalogInAddr53 As Integer = 29572
    Friend AnalogInAddr54 As Integer = 29682
    Friend AnalogInAddr61 As Integer = 29792
    Friend AnalogInAddr62 As Integer = 29902
    Friend AnalogInAddr63 As Integer = 30012
    Friend AnalogInAddr64 As Integer = 30122
    ''' <summary>
    ''' Offsets from IntAddrN are the same on every channel: DerAddr +2, DeadBandAddr +4, HeatPBAddr
    ''' +6, CoolPBAddr +10, AutoAgAddr +14, AutoSPAddr +16, AutotuneAddr +18 and AutoStatusAddr +82.
    ''' Each channel is 160 above the previous one.
    ''' </summary>
    Friend IntAddr1 As Integer = 2736
    Friend IntAddr2 As Integer = 2896
    Friend IntAddr3 As Integer = 3056
    Friend IntAddr4 As Integer = 3216
    Friend DerAddr1 As Integer = 2738
    Friend DerAddr2 As Integer = 2898
    Friend DerAddr3 As Integer = 3058
    Friend DerAddr4 As Integer = 3218
    Friend HeatPBAddr1 As Integer = 2742
    Friend HeatPBAddr2 As Integer = 2902
    Friend HeatPBAddr3 As Integer = 3062
    Friend HeatPBAddr4 As Integer = 3222
    Friend CoolPBAddr1 As Integer = 2746
    Friend CoolPBAddr2 As Integer = 2906
    Friend CoolPBAddr3 As Integer = 3066
    Friend CoolPBAddr4 As Integer = 3226
    Friend DeadBandAddr1 As Integer = 2740
    Friend DeadBandAddr2 As Integer = 2900
    Friend DeadBandAddr3 As Integer = 3060
    Friend DeadBandAddr4 As Integer = 3220
    Friend AutoSPAddr1 As Integer = 2752
    Friend AutoSPAddr2 As Integer = 2912
    Friend AutoSPAddr3 As Integer = 3072
    Friend AutoSPAddr4 As Integer = 3232
    Friend AutoAgAddr1 As Integer = 2750
    Friend AutoAgAddr2 As Integer = 2910
    Friend AutoAgAddr3 As Integer = 3070
    Friend AutoAgAddr4 As Integer = 3230
    Friend AutotuneAddr1 As Integer = 2754
    Friend AutotuneAddr2 As Integer = 2914
    Friend AutotuneAddr3 As Integer = 3074
    Friend AutotuneAddr4 As Integer = 3234
    Friend AutoStatusAddr1 As Integer = 2818
    Friend AutoStatusAddr2 As Integer = 2978
    Friend AutoStatusAddr3 As Integer = 3138
    Friend AutoStatusAddr4 As Integer = 3298
    ''' <summary>
    ''' The outer cascade heat, cool, integral and derivative values are consecutive even numbers
    ''' from 4126, and the dead band is at 4166. Each zone-2 value is its zone-1 value plus 200.
    ''' </summary>
    Friend OuterHeatPBAddr1 As Integer = 4126
    Friend OuterHeatPBAddr2 As Integer = 4326
    Friend OuterCoolPBAddr1 As Integer = 4128
    Friend OuterCoolPBAddr2 As Integer = 4328
    Friend OuterIntAddr1 As Integer = 4130
    Friend OuterIntAddr2 As Integer = 4330
    Friend OuterDerAddr1 As Integer = 4132
    Friend OuterDerAddr2 As Integer = 4332
    Friend OuterDeadBandAddr1 As Integer = 4166
    Friend OuterDeadBandAddr2 As Integer = 4366
    ''' <summary>
    ''' Within each zone, the high range value is 2 above the low range value. Zone 2 is again 200
    ''' above zone 1.
    ''' </summary>
    Friend CascadeRangeHighAddr1 As Integer = 4170
    Friend CascadeRangeLowAddr1 As Integer = 4168
    Friend CascadeRangeHighAddr2 As Integer = 4370
    Friend CascadeRangeLowAddr2 As Integer = 4368
    Friend CascadeFunctionAddr1 As Integer = 4194
    Friend CascadeFunctionAddr2 As Integer = 4394
    Friend CascadeSingleSPAddr1 As Integer = 4200
    Friend CascadeSingleSPAddr2 As Integer = 4400
    ''' <summary>
    ''' Several of these repeat values held elsewhere under other names, such as 4066 in
    ''' Cascade1InnerAddr, 4126 in OuterHeatPBAddr1 and 4166 in OuterDeadBandAddr1. They are
    ''' separate fields, so each must be updated on its own.
    ''' </summary>
    Friend CascadeInnerCtrAddr1 As Integer = 4066
    Friend CascadeOuterCtrAddr1 As Integer = 4126
    Friend CascadeInnerCtrAddr2 As Integer = 4266
    Friend CascadeOuterCtrAddr2 As Integer = 4326
    Friend CascadeInnerDeadBDAddr1 As Integer = 4106
    Friend CascadeInnerDeadBDAddr2 As Integer = 4306
    Friend CascadeOuterDeadBdAddr1 As Integer = 4166
    Friend CascadeOuterDeadBdAddr2 As Integer = 4366
    Friend CascadeControlModeAddr1 As Integer = 4010
    Friend CascadeControlModeAddr2 As Integer = 4210
    Friend CascadeHeatPwrAddr1 As Integer = 4174
    Friend CascadeHeatPwrAddr2 As Integer = 4374
    ''' <summary>
    ''' The outer PV value is 2 below the inner one in each zone (4180/4182), with zone 2 at plus
    ''' 200.
    ''' </summary>
    Friend CascadeInnerAddrPV1 As Integer = 4182
    Friend CascadeOuterAddrPV1 As Integer = 4180
    Friend CascadeInnerAddrPV2 As Integer = 4382
    Friend CascadeOuterAddrPV2 As Integer = 4380
    ''' <summary>
    ''' The step-field values are offsets above 4500: step type 0, target 1 +2, time +4, rate +10,
    ''' event 1 +12, wait process +20, jump step +22, wait instance +28, target 2 +54 and day of
    ''' week +80.
    ''' </summary>
    Friend ProfileStepTypeAddr As Integer = 4500
    Friend ProfileTarget1SPAddr As Integer = 4502
    Friend ProfileTimeAddr As Integer = 4504
    Friend ProfileRateAddr As Integer = 4510
    Friend ProfileEvent1Addr As Integer = 4512
    Friend ProfileWaitProcessAddr As Integer = 4520
    Friend ProfileWaitProcessInstAddr As Integer = 4528
    Friend ProfileJumpStepAddr As Integer = 4522
    Friend ProfileTargetSP2Addr As Integer = 4554
    Friend ProfileDayOfWeekAddr As Integer = 4580
    Friend ProfileStartAddr As Integer = 4340
    Friend GuarSoakEnable As Integer = 4350
    Friend GuarSoakDeviationAddr1 As Integer = 4352
    Friend GuarSoakDeviationAddr2 As Integer = 4420
    ''' <summary>
    ''' The first four values here duplicate the next four (19094, 19106, 19138, 19162) under
    ''' different names.
    ''' </summary>
    Friend ProfileStepTimeDataAddr As Integer = 19094
    Friend ProfileStepRateTempAddr As Integer = 19106
    Friend ProfileStepEventAddr As Integer = 19138
    Friend ProfileStepEventAddr2 As Integer = 19162
    Friend ProfileTimeAddr1 As Integer = 19094
    Friend ProfileRateAddr1 As Integer = 19106
    Friend ProfileEventAddr1 As Integer = 19138
    Friend ProfileEventAddr2 As Integer = 19162
    Friend ProfileEditNumber As Integer = 18888
    Friend ProfileStepCountAddr As Integer = 18920
    ''' <summary>
    ''' Target setpoints 1–4 and current setpoints 1–4 form eight consecutive even values, from
    ''' 16602 to 16616.
    ''' </summary>
    Friend TargetSetpointAddr As Integer = 16602
    Friend TargetSetpointAddr2 As Integer = 16604
    Friend TargetSetpointAddr3 As Integer = 16606
    Friend TargetSetpointAddr4 As Integer = 16608
    Friend CurrentSetpointAddr As Integer = 16610
    Friend CurrentSetpointAddr2 As Integer = 16612
    Friend CurrentSetpointAddr3 As Integer = 16614
    Friend CurrentSetpointAddr4 As Integer = 16616
    Friend ProfileStatusAddr As Integer = 16568
    Friend StepTypeAddr As Integer = 16592
    Friend StepNumberAddr As Integer = 16590
    ''' <summary>
    ''' Step time is laid out seconds, minutes, hours in rising order (16622, 16624, 16626). Total
    ''' time follows the same pattern with minutes at 16570 and hours at 16572.
    ''' </summary>
    Friend StepTimeHrAddr As Integer = 16626
    Friend StepTimeMinAddr As Integer = 16624
    Friend StepTimeSecAddr As Integer = 16622
    Friend TotalTimeHrAddr As Integer = 16572
    Friend TotalTimeMinAddr As Integer = 16570
    Friend NumberFileStepsAddr As Integer = 16820
    Friend ActiveProfileAddr As Integer = 16588
    Friend MathSourceEAddr As Integer = 3038
    ''' <summary>
    ''' Unlike most values above, F4ProfileDataAddr (4001) is odd. The divisor values step by 10,
    ''' while the two alarm-divisor values are 17 apart.
    ''' </summary>
    Friend F4ProfileNumberAddr As Integer = 4100
    Friend F4ProfileDataAddr As Integer = 4001
    Friend F4DivisorAddr1 As Integer = 606
    Friend F4DivisorAddr2 As Integer = 616
    Friend F4DivisorAddr3 As Integer = 626
    Friend F4AlarmDivAddr1 As Integer = 716
    Friend F4AlarmDivAddr2 As Integer = 733
    Friend F4WaitAddr As Integer = 4104
    Friend StartAddr1 As Integer = 1
    Friend EOPTrendRunFlag As Boolean = False
    Friend ControllerName As String = ""
    Friend Isloaded As Boolean = False
    Friend InputEvent1Status As Integer = 0
    Friend InputEvent2Status As Integer = 0
    Friend InputEvent3Status As Integer = 0
    Friend InputEvent4Status As Integer = 0
    Friend PrintReportGraph As Boolean = False
    Friend ToleranceAlarmFlag1 As Boolean = False
    Friend ToleranceAlarmFlag2 As Boolean = False
    ''' <summary>
    ''' The Resize helper instance is created during construction, before InitializeComponent has
    ''' created any controls.
    ''' </summary>
    Friend rs As New Resize()
    Friend FirstTimeLoad As Boolean = False
    Friend DataLogInit As Boolean = False
    Friend IsUserDragging As Boolean = False
    Friend IsSliderBlocked As Boolean = False
    ''' <summary>
    ''' The point index starts at 0, and the time list starts empty rather than Nothing.
    ''' </summary>
    Friend DataPointIndex As Integer = 0
    Friend DataPointTimes As New List(Of DateTime)()
    Friend MaxDisplayPoints As Integer = 450
    Friend ChartSampleRate As Integer = 4000
    ''' <summary>
    ''' Starts True, so the first-tick state holds until code clears it.
    ''' </summary>
    Friend isFirstTick As Boolean = True

    ''' <summary>
    ''' VB runs the base constructor, then every field initializer above, then this body. So the
    ''' address values, tables, stopwatches and arrays all exist before InitializeComponent creates
    ''' the designer controls, and none of those initializers can refer to a control.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

End Class
