' Declares the state of a Windows Forms user control: designer-made menu items, timers, labels and
' text boxes, references to other form and settings objects, and many fields holding readings,
' setpoints, report values and chart accumulators. Besides one kernel32 function, no methods
' appear here. Most fields are Public, so other parts of the partial class and outside callers
' read and write this shared state directly. Many readings are kept as strings, and many arrays
' and object references start as Nothing, so code that uses them must assign or convert them
' first.
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.IO
Imports System.Threading
Imports System.Timers
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Xml.Serialization
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Main1
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Container that designer-created components can be added to.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets handlers attach through Handles clauses; assigning a new object to such a
    ''' field detaches handlers from the old one and attaches them to the new one.
    ''' </summary>
    Friend WithEvents DiagMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FastGraphMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A Windows Forms timer raises Tick on the UI thread, so its handlers may touch controls
    ''' directly.
    ''' </summary>
    Friend WithEvents SecondTimer As System.Windows.Forms.Timer
    Friend WithEvents DBLogInPxBx As System.Windows.Forms.PictureBox
    Friend WithEvents ControlModeTxBx1 As System.Windows.Forms.TextBox
    Friend WithEvents ControlModeTxBx2 As System.Windows.Forms.TextBox
    Friend WithEvents ControlModeTxBx3 As System.Windows.Forms.TextBox
    Friend WithEvents ControlModeTxBx4 As System.Windows.Forms.TextBox
    Friend WithEvents ToleranceMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TrendModeLbl As System.Windows.Forms.Label
    Friend WithEvents DurationLabel As System.Windows.Forms.Label
    Friend WithEvents TimeLbl As System.Windows.Forms.Label
    Friend WithEvents JumpLbl As System.Windows.Forms.Label
    Friend WithEvents SoakTimerMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddSoakTimerMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SoakTimerSetupMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZoneValue3 As System.Windows.Forms.Label
    Friend WithEvents btnPopOut As System.Windows.Forms.Button
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip

    Private ReportTemp As Report
    Public CommsDataTable As System.Data.DataTable
    Public ManualStatus As Integer
    Private lngStart As Long
    Private lngFinish As Long
    Private lngCounterOne As Long
    Private lngCounterTwo As Long
    Private StartPoint As Point
    Private CurrentPoint As Point
    Private lastMousePosition As Point
    ''' <summary>
    ''' Nullable, so Nothing means no drag rectangle is recorded; check HasValue before reading
    ''' Value.
    ''' </summary>
    Private lastDragRect As Rectangle?
    Private ErrorCode As Short
    Private ComPort As AxMBAXPLib.AxMbaxp
    ''' <summary>
    ''' Nothing until a chart point is assigned.
    ''' </summary>
    Public SelectedDataPoint As DataPoint
    ''' <summary>
    ''' Starts False, since Boolean fields default to False.
    ''' </summary>
    Private NotFirstShow As Boolean
    Private HalfDP As DataPoint
    ''' <summary>
    ''' Typed as this same class, so it can refer to another instance of the control or to this one.
    ''' </summary>
    Private ControlMain As Main1
    Public AutoSaveStart As String

#Region "Variables"

    ''' <summary>
    ''' Dim at class level declares Private fields, so these references are visible only inside this
    ''' class.
    ''' </summary>
    Dim Control As Control1
    Dim Alarm11 As Alarm1
    Dim Alarm22 As Alarm2
    Dim SetupGraph As SetupGraph
    Dim Tune As Tune
    Dim DataLogSetup As DataLogSetup
    Dim Limit As Limit
    Dim ViewData As ViewData
    Dim Profile1 As Profile1
    Dim SetupEdit As SetupEdit
    Dim F4SetupEdit As F4SetupEdit
    Dim SoftAlarms As SoftAlarms
    Dim ProfileEditor As ProfileEditor
    Dim PMSetupEdit As PMSetupEdit
    Public SetupInfoTemp As SetupInfo
    Public DataLogSettingsTemp As DataLogSettings
    Private Variables As Variables
    Private PidSets As PidSets
    Private Tolerance As Tolerance
    Private Analog As Analog
    Private Database As Database
    Private ReportSettings As ReportMgr
    Private ReportSettingsTemp As ReportMgr
    Public MinHourTimer As DateTime
    Public UnloadNameOp As String
    Public StartTime As String
    Public StopTime As String
    ''' <summary>
    ''' Both axis bounds default to DateTime.MinValue, so they are equal until set and give a
    ''' zero-width range.
    ''' </summary>
    Public MaxXAxisValue As DateTime
    Public MinXAxisValue As DateTime
    Public ProfileInput1Number As Integer
    Public ProfileInput2Number As Integer
    Public ProductTable As System.Data.DataTable
    ''' <summary>
    ''' Readings are held as String, so numeric use needs a conversion that can fail on empty or
    ''' non-numeric text.
    ''' </summary>
    Public ZonePV1 As String
    Public ZonePV2 As String
    Public ZonePV3 As String
    Public ZonePV4 As String
    Public ZonePV5 As String
    Public ZonePV6 As String
    Public ZonePV7 As String
    Public ZonePV8 As String
    Public AlarmStat1 As String
    Public AlarmStat2 As String
    Public AlarmStat3 As String
    Public AlarmStat4 As String
    Public AlarmStat5 As String
    Public AlarmStat6 As String
    Public AlarmStat7 As String
    Public AlarmStat8 As String
    Public AlarmHigh1 As String
    Public AlarmHigh2 As String
    Public AlarmHigh3 As String
    Public AlarmHigh4 As String
    Public AlarmHigh5 As String
    Public AlarmHigh6 As String
    Public AlarmHigh7 As String
    Public AlarmHigh8 As String
    Public AlarmLow1 As String
    Public AlarmLow2 As String
    Public AlarmLow3 As String
    Public AlarmLow4 As String
    Public AlarmLow5 As String
    Public AlarmLow6 As String
    Public AlarmLow7 As String
    Public AlarmLow8 As String
    ''' <summary>
    ''' These default to 0, so building a date from them before they are set fails: New DateTime(0,
    ''' 0, 0) throws because month and day must be at least 1.
    ''' </summary>
    Public RTCDay As Integer
    Public RTCMonth As Integer
    Public RTCYear As Integer
    Public RTCHour As Integer
    Public RTCMinute As Integer
    Public RTCSecond As Integer
    Public LimitHigh1 As String
    Public LimitHigh2 As String
    Public LimitLow1 As String
    Public LimitLow2 As String
    Public ControlInner1 As String
    Public ControlInner2 As String
    Public ControlOuter1 As String
    Public ControlOuter2 As String
    Public ControlSP1 As String
    Public ControlSP2 As String
    Public ControlSP3 As String
    Public ControlSP4 As String

#End Region

#Region "Variables"

    Public strOutputEncrypt As String
    Public strOutputDecrypt As String
    ''' <summary>
    ''' As fields, these streams outlive any single call, so whichever code opens one is responsible
    ''' for closing it.
    ''' </summary>
    Public fsInput As FileStream
    Public fsOutput As FileStream
    Public DataLogTable As System.Data.DataTable

    'Report File Locations

    'Calibration Step Reporting Values

    Public StepStartTime As Date
    Public StepEndTime As Date
    Public PVError As Double
    Public PVOuterValue As Double
    Public PVError2 As Double
    Public PVOuterValue2 As Double

    'Batch Reporting Values - current set point and a PV value at the time of setpoint change
    Public PVData As Double
    Public PVData2 As Double
    Public TargetSP As Double
    Public TargetSP2 As Double
    Public ProfilePV1 As Double
    Public ProfilePV2 As Double
    Public TargetSetpoint3 As String
    Public TargetSetpoint4 As String
    Public CurrentSetpoint3 As String
    Public CurrentSetpoint4 As String

    'Max and Min PV values for each step for MCT Step report

    'Tolerance Reporting Values

    Public StepRawData() As Double
    Public StepRawData2() As Double
    Public PVRawData() As Double
    Public PVRawData2() As Double
    Public PVAvg As Double
    Public PVAvg2 As Double

    Public PV1Number As Integer
    Public PV2Number As Integer
    Public PV3Number As Integer
    Public PV4Number As Integer
    Public PV1Title As String
    Public PV2Title As String
    Public PV3Title As String
    Public PV4Title As String
    Public PV1SourceInstance As Integer
    Public PV2SourceInstance As Integer
    Public RampTimeUnits1 As String
    Public RampTimeUnits2 As String
    Public ProfileUnits1 As String
    Public ProfileUnits2 As String
    Public ProfileUnits3 As String
    Public ProfileUnits4 As String

    'F4T Variables
    Public CascadeSecInput1 As String
    Public CascadePriInput1 As String
    Public CascadeSecInput2 As String
    Public CascadePriInput2 As String

    Public ControlLoopName1 As String
    Public ControlLoopName2 As String
    Public ControlLoopName3 As String
    Public ControlLoopName4 As String


    Public LocalDBPassword As String
    Public LocalDBUserName As String
    Public CasCrossOvrType1 As Integer
    Public CasPidSetActive1 As Integer
    Public CasPIDSetsTotal1 As Integer

    Public LimitTempAddr As Integer     'Current Temp
    Public LimitTempAddr2 As Integer     'Current Temp
    ''' <summary>
    ''' The first four zone fields get these starting values when the control is constructed; the
    ''' fields for zones 5 to 8 stay 0 until assigned.
    ''' </summary>
    Public ZoneTempAddr1 As Integer = 2820
    Public ZoneTempAddr2 As Integer = 2980
    Public ZoneTempAddr3 As Integer = 3140
    Public ZoneTempAddr4 As Integer = 3300
    Public ZoneTempAddr5 As Integer
    Public ZoneTempAddr6 As Integer
    Public ZoneTempAddr7 As Integer
    Public ZoneTempAddr8 As Integer

#End Region

    'Input Events - 0=Normal, 1=Input Event Now Active, 2=Waiting for Input Event Off
    '3=Profile Input Event is Now Active, 4=Error

    Private PreviousLeftValue As Integer
    Private PreviousRightValue As Integer
    Private StartTime1 As DateTime
    ''' <summary>
    ''' Nullable, so it has no value until the first time is stored.
    ''' </summary>
    Private LastSampleTime As DateTime?

    ''' <summary>
    ''' Shared, so all instances of this control use one timer. System.Timers.Timer raises Elapsed
    ''' on a thread-pool thread, so handlers must marshal to the UI thread before touching controls.
    ''' </summary>
    Private Shared ChartTimer2 As System.Timers.Timer
    Public ovenController As OvenController

#Region "Chart Info - Variables"
    ''' <summary>
    ''' These start at 0.0 and only change when code adds to them.
    ''' </summary>
    Public Chart3Accumulator As Double
    Public Chart2Accumulator As Double
    Public Chart1Accumulator As Double
    Public Time As DateTime

#End Region

    ''' <summary>
    ''' Long can hold any UInteger tick value plus an offset without overflowing.
    ''' </summary>
    Private nextTickTime As Long

    ''' <summary>
    ''' Returns milliseconds since system start as UInteger. The count wraps to 0 after
    ''' 4,294,967,295 ms, about 49.7 days, so comparisons against a stored deadline need care across
    ''' the wrap.
    ''' </summary>
    Private Declare Function GetTickCount Lib "kernel32" () As UInteger

End Class
