' Holds the raw values of three control loops, a running program, eight alarms and eight events,
' and turns them into display text, status labels and colors for data binding through
' INotifyPropertyChanged. Outside code writes the stored properties, and each write goes through
' SetProperty, which raises PropertyChanged only when the value actually differs. The derived
' properties are recomputed from the backing fields and the three precision settings on every
' read. Their sources' setters do not announce them, so they are re-announced together by
' RefreshComputedProperties, which the precision setters call. Alarm and event flags are stored as
' Booleans but bound as strings, and the Friend SetAlarmNActive and SetEventNActive methods set a
' flag and announce its dependent colors in one step.
Imports System.ComponentModel
Imports System.Runtime.CompilerServices

Public Class MCT4DataModel
    Implements INotifyPropertyChanged

    ' Event for property changes
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    ' Helper method to raise property changed event
    Protected Sub OnPropertyChanged(<CallerMemberName> Optional propertyName As String = "")
        ' Raises the event synchronously on the calling thread, so bound handlers run inside the
        ' caller's call. When a property accessor calls this with no argument, CallerMemberName
        ' supplies that accessor's property name. Every notification in the class passes through
        ' here, whether it comes from SetProperty, RefreshComputedProperties or the
        ' SetAlarmNActive and SetEventNActive methods.
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
    End Sub

    ' Helper method to set property value and raise notification
    Protected Function SetProperty(Of T)(ByRef field As T, value As T, <CallerMemberName> Optional propertyName As String = "") As Boolean
        ' Uses the type's default equality: Integer and Boolean compare by value and strings
        ' compare their text ordinally. Assigning the value already held leaves the field
        ' untouched and raises nothing, so repeated writes of an unchanged reading stay silent.
        If EqualityComparer(Of T).Default.Equals(field, value) Then
            Return False
        End If
        ' The field is written before the event is raised, so a handler that reads the property
        ' back sees the new value and not the old one.
        field = value
        OnPropertyChanged(propertyName)
        ' True tells the caller that a change was stored and announced. The SetAlarmNActive and
        ' SetEventNActive methods rely on this to decide whether to announce their dependent color
        ' properties as well.
        Return True
    End Function

    ' Program Operation (System Settings)
    Public _temperatureDecimalPrecision As Integer = 0
    ''' <summary>
    ''' The backing field above is Public, so code that writes it directly skips this setter's 0 to
    ''' 3 range check and raises no notification. Going through this property keeps both.
    ''' </summary>
    Public Property TemperatureDecimalPrecision As Integer
        Get
            Return _temperatureDecimalPrecision
        End Get
        Set(value As Integer)
            ' Values outside 0 to 3 are dropped silently: no exception is thrown, no event is
            ' raised, and the old precision stays. The precision is the number of implied decimal
            ' places in the raw integers, so a precision of 2 turns a raw 1234 into 12.34.
            If value >= 0 AndAlso value <= 3 Then
                SetProperty(_temperatureDecimalPrecision, value)
                ' Runs for every in-range assignment, even when SetProperty found no change. The
                ' formatted temperature and setpoint texts depend on this precision, and nothing
                ' else re-announces them when it changes.
                RefreshComputedProperties()
            End If
        End Set
    End Property

    Private _processDecimalPrecision As Integer = 0
    ''' <summary>
    ''' Number of decimal places used by both temperature formatting helpers when a loop's units
    ''' text is "PROCESS" in any letter case. Every other units text uses
    ''' TemperatureDecimalPrecision instead.
    ''' </summary>
    Public Property ProcessDecimalPrecision As Integer
        Get
            Return _processDecimalPrecision
        End Get
        Set(value As Integer)
            ' Follows the same 0 to 3 rule as the temperature precision: out-of-range values are
            ' ignored without notice.
            If value >= 0 AndAlso value <= 3 Then
                SetProperty(_processDecimalPrecision, value)
                RefreshComputedProperties()
            End If
        End Set
    End Property

    Private _percentDecimalPrecision As Integer = 2
    ''' <summary>
    ''' The default of 2 sets how many digits FormatPercentValue prints after the point. It does not
    ''' change the fixed division by 100 there, so a raw 4567 shows as 45.67% at precision 2 and as
    ''' 46% at precision 0.
    ''' </summary>
    Public Property PercentDecimalPrecision As Integer
        Get
            Return _percentDecimalPrecision
        End Get
        Set(value As Integer)
            ' An in-range value triggers the full refresh below whether or not it differs from the
            ' current precision.
            If value >= 0 AndAlso value <= 3 Then
                SetProperty(_percentDecimalPrecision, value)
                RefreshComputedProperties()
            End If
        End Set
    End Property

    Private _systemStatus As String = "Unknown"
    ''' <summary>
    ''' String properties use the same SetProperty path, so re-assigning identical text raises
    ''' nothing. Different text, including Nothing, is stored as given without any check.
    ''' </summary>
    Public Property SystemStatus As String
        Get
            Return _systemStatus
        End Get
        Set(value As String)
            SetProperty(_systemStatus, value)
        End Set
    End Property

    Private _alarmResetStatus As Integer = 0
    ''' <summary>
    ''' Stored as given. This class does not interpret the value.
    ''' </summary>
    Public Property AlarmResetStatus As Integer
        Get
            Return _alarmResetStatus
        End Get
        Set(value As Integer)
            SetProperty(_alarmResetStatus, value)
        End Set
    End Property
    Private _programOutOfSyncAlarm As Boolean = False
    ''' <summary>
    ''' Plain Boolean flag. Unlike the eight numbered alarms, it has no string facade and no colors,
    ''' and ActiveAlarmsCount does not count it.
    ''' </summary>
    Public Property ProgramOutOfSyncAlarm As Boolean
        Get
            Return _programOutOfSyncAlarm
        End Get
        Set(value As Boolean)
            SetProperty(_programOutOfSyncAlarm, value)
        End Set
    End Property
    Private _programoperationalStatusRegister As Integer = 0
    ''' <summary>
    ''' Raw bit register decoded by ProgramOperationalStatus. This setter announces only the
    ''' register itself, so a bound label shows the new decoded text only after
    ''' RefreshComputedProperties runs.
    ''' </summary>
    Public Property ProgramOperationalStatusRegister As Integer
        Get
            Return _programoperationalStatusRegister
        End Get
        Set(value As Integer)
            SetProperty(_programoperationalStatusRegister, value)
        End Set
    End Property


    Private _loop2operationalStatusRegister As Integer = 0
    ''' <summary>
    ''' Only bit 0 of this register is read, by Loop2OperationalStatus. RefreshComputedProperties
    ''' re-announces both the register and its decoded text.
    ''' </summary>
    Public Property Loop2OperationalStatusRegister As Integer
        Get
            Return _loop2operationalStatusRegister
        End Get
        Set(value As Integer)
            SetProperty(_loop2operationalStatusRegister, value)
        End Set
    End Property

    Private _loop3operationalStatusRegister As Integer = 0
    ''' <summary>
    ''' Loop 3 counterpart of the loop 2 register: Loop3OperationalStatus reads only bit 0.
    ''' </summary>
    Public Property Loop3OperationalStatusRegister As Integer
        Get
            Return _loop3operationalStatusRegister
        End Get
        Set(value As Integer)
            SetProperty(_loop3operationalStatusRegister, value)
        End Set
    End Property


    Private _alarmStatusRegister5 As Integer = 0
    ''' <summary>
    ''' Any nonzero value here makes AlarmStatus read "Alarm", whichever bits are set.
    ''' </summary>
    Public Property AlarmStatusRegister5 As Integer
        Get
            Return _alarmStatusRegister5
        End Get
        Set(value As Integer)
            SetProperty(_alarmStatusRegister5, value)
        End Set
    End Property

    Private _alarmStatusRegister6 As Integer = 0
    ''' <summary>
    ''' Only bits 0 to 2 of this register count toward AlarmStatus. A value of 8 therefore reads as
    ''' no alarm, while 5 reads as an alarm.
    ''' </summary>
    Public Property AlarmStatusRegister6 As Integer
        Get
            Return _alarmStatusRegister6
        End Get
        Set(value As Integer)
            SetProperty(_alarmStatusRegister6, value)
        End Set
    End Property

    Private _loop1CommError As Boolean = False
    ''' <summary>
    ''' When set, Loop1StatusText adds "CommError" as its last item. The text changes on the next
    ''' read but is announced only by RefreshComputedProperties.
    ''' </summary>
    Public Property Loop1CommError As Boolean
        Get
            Return _loop1CommError
        End Get
        Set(value As Boolean)
            SetProperty(_loop1CommError, value)
        End Set
    End Property

    Private _loop2CommError As Boolean = False
    ''' <summary>
    ''' Feeds Loop2StatusText the same way the loop 1 flag feeds Loop1StatusText.
    ''' </summary>
    Public Property Loop2CommError As Boolean
        Get
            Return _loop2CommError
        End Get
        Set(value As Boolean)
            SetProperty(_loop2CommError, value)
        End Set
    End Property

    Private _loop3CommError As Boolean = False
    Public Property Loop3CommError As Boolean
        Get
            Return _loop3CommError
        End Get
        Set(value As Boolean)
            SetProperty(_loop3CommError, value)
        End Set
    End Property

    Private _programStatus As String = "Unknown"
    ''' <summary>
    ''' Free text with no validation. It is separate from ProgramOperationalStatus, which is decoded
    ''' from the bit register instead.
    ''' </summary>
    Public Property ProgramStatus As String
        Get
            Return _programStatus
        End Get
        Set(value As String)
            SetProperty(_programStatus, value)
        End Set
    End Property

    Private _programName As String = ""
    ''' <summary>
    ''' Also re-announced by RefreshComputedProperties, so bindings re-read it even when this setter
    ''' saw no change.
    ''' </summary>
    Public Property ProgramName As String
        Get
            Return _programName
        End Get
        Set(value As String)
            SetProperty(_programName, value)
        End Set
    End Property

    Private _currentStep As Integer = 0
    ''' <summary>
    ''' CurrentStep and TotalSteps are independent integers. Nothing here keeps CurrentStep between
    ''' 0 and TotalSteps.
    ''' </summary>
    Public Property CurrentStep As Integer
        Get
            Return _currentStep
        End Get
        Set(value As Integer)
            SetProperty(_currentStep, value)
        End Set
    End Property

    Private _totalSteps As Integer = 0
    Public Property TotalSteps As Integer
        Get
            Return _totalSteps
        End Get
        Set(value As Integer)
            SetProperty(_totalSteps, value)
        End Set
    End Property

    Private _timeRemaining As String = "00:00"
    ''' <summary>
    ''' Held as ready-made text with a default of "00:00". This class neither parses it nor counts
    ''' it down, so the writer decides its format.
    ''' </summary>
    Public Property TimeRemaining As String
        Get
            Return _timeRemaining
        End Get
        Set(value As String)
            SetProperty(_timeRemaining, value)
        End Set
    End Property
    Private _steptimeRemaining As String = "00:00"
    Public Property StepTimeRemaining As String
        Get
            Return _steptimeRemaining
        End Get
        Set(value As String)
            SetProperty(_steptimeRemaining, value)
        End Set
    End Property

    Private _cyclesRemaining As Integer = 0
    ''' <summary>
    ''' Stored as given. Zero and negative counts are not treated specially.
    ''' </summary>
    Public Property CyclesRemaining As Integer
        Get
            Return _cyclesRemaining
        End Get
        Set(value As Integer)
            SetProperty(_cyclesRemaining, value)
        End Set
    End Property


    ' Actual Temperature and Setpoints
    Private _loop1ProcessVariable As Integer = 0
    ''' <summary>
    ''' Raw integer whose decimal point is implied by the precision settings. The Formatted
    ''' properties turn it into text: for example, 2345 with temperature precision 1 and units "°F"
    ''' becomes "234.5 °F".
    ''' </summary>
    Public Property Loop1ProcessVariable As Integer
        Get
            Return _loop1ProcessVariable
        End Get
        Set(value As Integer)
            SetProperty(_loop1ProcessVariable, value)
        End Set
    End Property
    Private _zonePV1 As String = ""
    ''' <summary>
    ''' ZonePV1Formatted does not read this stored text; it formats Loop1ProcessVariable instead.
    ''' Writing this string therefore does not change the formatted zone value.
    ''' </summary>
    Public Property ZonePV1 As String
        Get
            Return _zonePV1
        End Get
        Set(value As String)
            SetProperty(_zonePV1, value)
        End Set
    End Property

    Private _zonePV2 As String = ""
    Public Property ZonePV2 As String
        Get
            Return _zonePV2
        End Get
        Set(value As String)
            SetProperty(_zonePV2, value)
        End Set
    End Property

    Private _zonePV3 As String = ""
    Public Property ZonePV3 As String
        Get
            Return _zonePV3
        End Get
        Set(value As String)
            SetProperty(_zonePV3, value)
        End Set
    End Property
    Private _loop1Setpoint As Integer = 0
    ''' <summary>
    ''' Raw setpoint that Loop1SetpointFormatted scales with the loop 1 units and precision, exactly
    ''' as the process variable is scaled.
    ''' </summary>
    Public Property Loop1Setpoint As Integer
        Get
            Return _loop1Setpoint
        End Get
        Set(value As Integer)
            SetProperty(_loop1Setpoint, value)
        End Set
    End Property
    Private _loop1TargetSetpoint As Integer = 0
    ''' <summary>
    ''' Loop1TargetSetpointFormatted formats this value with the same loop 1 units and precision.
    ''' </summary>
    Public Property Loop1TargetSetpoint As Integer
        Get
            Return _loop1TargetSetpoint
        End Get
        Set(value As Integer)
            SetProperty(_loop1TargetSetpoint, value)
        End Set
    End Property

    Private _loop1PercentOutput As Integer = 0
    ''' <summary>
    ''' Raw output held as hundredths of a percent, the convention FormatPercentValue applies: 7550
    ''' reads as 75.50% at the default precision of 2.
    ''' </summary>
    Public Property Loop1PercentOutput As Integer
        Get
            Return _loop1PercentOutput
        End Get
        Set(value As Integer)
            SetProperty(_loop1PercentOutput, value)
        End Set
    End Property

    Private _manualStatusRegister As Integer = 0
    Public Property ManualStatusRegister As Integer
        Get
            ' The setter stores and compares the full value, while this getter masks it. So a
            ' stored 13 (binary 1101) reads back as 5, and a later write of 5 still counts as a
            ' change and raises an event even though the value read stays 5.
            Return _manualStatusRegister And &H7 ' Mask lowest 3 bits
        End Get
        Set(value As Integer)
            SetProperty(_manualStatusRegister, value)
        End Set
    End Property

    Private _loop1ManualMode As Boolean = False
    ''' <summary>
    ''' Independent flag. Nothing in this class derives it from ManualStatusRegister, so the two are
    ''' set separately.
    ''' </summary>
    Public Property Loop1ManualMode As Boolean
        Get
            Return _loop1ManualMode
        End Get
        Set(value As Boolean)
            SetProperty(_loop1ManualMode, value)
        End Set
    End Property

    Private _loop1AutoTune As Boolean = False
    Public Property Loop1AutoTune As Boolean
        Get
            Return _loop1AutoTune
        End Get
        Set(value As Boolean)
            SetProperty(_loop1AutoTune, value)
        End Set
    End Property

    Private _loop1ErrorCode As Integer = 0
    ''' <summary>
    ''' Any nonzero code, negative ones included, appears in Loop1StatusText as Error(code). Zero
    ''' means no error is shown.
    ''' </summary>
    Public Property Loop1ErrorCode As Integer
        Get
            Return _loop1ErrorCode
        End Get
        Set(value As Integer)
            SetProperty(_loop1ErrorCode, value)
        End Set
    End Property

    Private _loop2ProcessVariable As Integer = 0
    ''' <summary>
    ''' Formatted by both Loop2ProcessVariableFormatted and ZonePV2Formatted, which produce the same
    ''' text.
    ''' </summary>
    Public Property Loop2ProcessVariable As Integer
        Get
            Return _loop2ProcessVariable
        End Get
        Set(value As Integer)
            SetProperty(_loop2ProcessVariable, value)
        End Set
    End Property
    Private _loop2Setpoint As Integer = 0
    Public Property Loop2Setpoint As Integer
        Get
            Return _loop2Setpoint
        End Get
        Set(value As Integer)
            SetProperty(_loop2Setpoint, value)
        End Set
    End Property
    Private _loop2TargetSetpoint As Integer = 0
    Public Property Loop2TargetSetpoint As Integer
        Get
            Return _loop2TargetSetpoint
        End Get
        Set(value As Integer)
            SetProperty(_loop2TargetSetpoint, value)
        End Set
    End Property
    Private _loop2PercentOutput As Integer = 0
    Public Property Loop2PercentOutput As Integer
        Get
            Return _loop2PercentOutput
        End Get
        Set(value As Integer)
            SetProperty(_loop2PercentOutput, value)
        End Set
    End Property

    Private _loop2ManualMode As Boolean = False
    Public Property Loop2ManualMode As Boolean
        Get
            Return _loop2ManualMode
        End Get
        Set(value As Boolean)
            SetProperty(_loop2ManualMode, value)
        End Set
    End Property

    Private _loop2AutoTune As Boolean = False
    Public Property Loop2AutoTune As Boolean
        Get
            Return _loop2AutoTune
        End Get
        Set(value As Boolean)
            SetProperty(_loop2AutoTune, value)
        End Set
    End Property

    Private _loop2ErrorCode As Integer = 0
    Public Property Loop2ErrorCode As Integer
        Get
            Return _loop2ErrorCode
        End Get
        Set(value As Integer)
            SetProperty(_loop2ErrorCode, value)
        End Set
    End Property

    Private _loop3ProcessVariable As Integer = 0
    ''' <summary>
    ''' Loop3ProcessVariableFormatted scales this raw value by the precision. ZonePV3Formatted
    ''' instead prints the unscaled integer with that many trailing decimal places.
    ''' </summary>
    Public Property Loop3ProcessVariable As Integer
        Get
            Return _loop3ProcessVariable
        End Get
        Set(value As Integer)
            SetProperty(_loop3ProcessVariable, value)
        End Set
    End Property
    Private _loop3Setpoint As Integer = 0
    Public Property Loop3Setpoint As Integer
        Get
            Return _loop3Setpoint
        End Get
        Set(value As Integer)
            SetProperty(_loop3Setpoint, value)
        End Set
    End Property
    Private _loop3PercentOutput As Integer = 0
    Public Property Loop3PercentOutput As Integer
        Get
            Return _loop3PercentOutput
        End Get
        Set(value As Integer)
            SetProperty(_loop3PercentOutput, value)
        End Set
    End Property

    Private _loop3ManualMode As Boolean = False
    Public Property Loop3ManualMode As Boolean
        Get
            Return _loop3ManualMode
        End Get
        Set(value As Boolean)
            SetProperty(_loop3ManualMode, value)
        End Set
    End Property

    Private _loop3AutoTune As Boolean = False
    Public Property Loop3AutoTune As Boolean
        Get
            Return _loop3AutoTune
        End Get
        Set(value As Boolean)
            SetProperty(_loop3AutoTune, value)
        End Set
    End Property
    Private _loop3ErrorCode As Integer = 0
    Public Property Loop3ErrorCode As Integer
        Get
            Return _loop3ErrorCode
        End Get
        Set(value As Integer)
            SetProperty(_loop3ErrorCode, value)
        End Set
    End Property


    ' Temperature Units
    Private _loop1InputUnits As String = "Unknown"
    ''' <summary>
    ''' This units text selects the precision for every loop 1 value and is appended after the
    ''' number. It must not be Nothing, because the formatting helpers call ToUpper on it.
    ''' </summary>
    Public Property Loop1InputUnits As String
        Get
            Return _loop1InputUnits
        End Get
        Set(value As String)
            SetProperty(_loop1InputUnits, value)
        End Set
    End Property

    Private _loop2InputUnits As String = "Unknown"
    Public Property Loop2InputUnits As String
        Get
            Return _loop2InputUnits
        End Get
        Set(value As String)
            SetProperty(_loop2InputUnits, value)
        End Set
    End Property

    Private _loop3InputUnits As String = "Unknown"
    Public Property Loop3InputUnits As String
        Get
            Return _loop3InputUnits
        End Get
        Set(value As String)
            SetProperty(_loop3InputUnits, value)
        End Set
    End Property
    Private _loop4InputUnits As String = "Unknown"
    Public Property Loop4InputUnits As String
        Get
            Return _loop4InputUnits
        End Get
        Set(value As String)
            SetProperty(_loop4InputUnits, value)
        End Set
    End Property
    Private _loop5InputUnits As String = "Unknown"
    Public Property Loop5InputUnits As String
        Get
            Return _loop5InputUnits
        End Get
        Set(value As String)
            SetProperty(_loop5InputUnits, value)
        End Set
    End Property
    Private _loop6InputUnits As String = "Unknown"
    Public Property Loop6InputUnits As String
        Get
            Return _loop6InputUnits
        End Get
        Set(value As String)
            SetProperty(_loop6InputUnits, value)
        End Set
    End Property

    Private _loop7InputUnits As String = "Unknown"
    Public Property Loop7InputUnits As String
        Get
            Return _loop7InputUnits
        End Get
        Set(value As String)
            SetProperty(_loop7InputUnits, value)
        End Set
    End Property

    Private _loop8InputUnits As String = "Unknown"
    Public Property Loop8InputUnits As String
        Get
            Return _loop8InputUnits
        End Get
        Set(value As String)
            SetProperty(_loop8InputUnits, value)
        End Set
    End Property

    Private _loop9InputUnits As String = "Unknown"
    Public Property Loop9InputUnits As String
        Get
            Return _loop9InputUnits
        End Get
        Set(value As String)
            SetProperty(_loop9InputUnits, value)
        End Set
    End Property

    Private _loop10InputUnits As String = "Unknown"
    Public Property Loop10InputUnits As String
        Get
            Return _loop10InputUnits
        End Get
        Set(value As String)
            SetProperty(_loop10InputUnits, value)
        End Set
    End Property

    Private _loop11InputUnits As String = "Unknown"
    Public Property Loop11InputUnits As String
        Get
            Return _loop11InputUnits
        End Get
        Set(value As String)
            SetProperty(_loop11InputUnits, value)
        End Set
    End Property


    ' Alarm Setpoints

    Private _alarm1Setpoint As Integer = 0
    ''' <summary>
    ''' Alarm setpoints 1 to 5 are formatted with the loop 1 units, alarm 6 with the loop 2 units,
    ''' and alarms 7 and 8 with the loop 3 units. Each raw integer is scaled like the process
    ''' values.
    ''' </summary>
    Public Property Alarm1Setpoint As Integer
        Get
            Return _alarm1Setpoint
        End Get
        Set(value As Integer)
            SetProperty(_alarm1Setpoint, value)
        End Set
    End Property

    Private _alarm2Setpoint As Integer = 0
    Public Property Alarm2Setpoint As Integer
        Get
            Return _alarm2Setpoint
        End Get
        Set(value As Integer)
            SetProperty(_alarm2Setpoint, value)
        End Set
    End Property
    Private _alarm3Setpoint As Integer = 0
    Public Property Alarm3Setpoint As Integer
        Get
            Return _alarm3Setpoint
        End Get
        Set(value As Integer)
            SetProperty(_alarm3Setpoint, value)
        End Set
    End Property

    Private _alarm4Setpoint As Integer = 0
    Public Property Alarm4Setpoint As Integer
        Get
            Return _alarm4Setpoint
        End Get
        Set(value As Integer)
            SetProperty(_alarm4Setpoint, value)
        End Set
    End Property
    Private _alarm5Setpoint As Integer = 0
    Public Property Alarm5Setpoint As Integer
        Get
            Return _alarm5Setpoint
        End Get
        Set(value As Integer)
            SetProperty(_alarm5Setpoint, value)
        End Set
    End Property
    Private _alarm6Setpoint As Integer = 0
    Public Property Alarm6Setpoint As Integer
        Get
            Return _alarm6Setpoint
        End Get
        Set(value As Integer)
            SetProperty(_alarm6Setpoint, value)
        End Set
    End Property
    Private _alarm7Setpoint As Integer = 0
    Public Property Alarm7Setpoint As Integer
        Get
            Return _alarm7Setpoint
        End Get
        Set(value As Integer)
            SetProperty(_alarm7Setpoint, value)
        End Set
    End Property
    Private _alarm8Setpoint As Integer = 0
    Public Property Alarm8Setpoint As Integer
        Get
            Return _alarm8Setpoint
        End Get
        Set(value As Integer)
            SetProperty(_alarm8Setpoint, value)
        End Set
    End Property

    ' Event and Alarm Flags
    Private _alarm1Active As Boolean = False
    ''' <summary>
    ''' Bound as text but stored as a Boolean. The getter returns only "Alarm" or "Safe", so any
    ''' other text written in is not kept.
    ''' </summary>
    Public Property Alarm1Active As String
        Get
            Return If(_alarm1Active, "Alarm", "Safe")
        End Get
        Set(value As String)
            ' Only text equal to "Alarm" under VB's = comparison sets the flag; "Safe", Nothing or
            ' any other text clears it. This setter announces Alarm1Active alone. The color
            ' properties are announced by SetAlarm1Active or RefreshComputedProperties.
            SetProperty(_alarm1Active, value = "Alarm")
        End Set
    End Property
    ' Computed property for LED background color based on Alarm1Active state
    Public ReadOnly Property Alarm1BackgroundColor As Color
        Get
            ' Red while the flag is set and green otherwise. The value is read straight from the
            ' field, so it follows SetAlarm1Active immediately.
            Return If(_alarm1Active, Color.Red, Color.Green)
        End Get
    End Property

    ' Computed property for LED text color
    Public ReadOnly Property Alarm1ForeColor As Color
        Get
            ' Always white, whatever the flag. SetAlarm1Active still announces it together with
            ' the background color.
            Return Color.White
        End Get
    End Property

    Private _alarm2Active As Boolean = False
    ''' <summary>
    ''' Same string facade as Alarm1Active: it reads "Alarm" or "Safe" from the Boolean field.
    ''' </summary>
    Public Property Alarm2Active As String
        Get
            Return If(_alarm2Active, "Alarm", "Safe")
        End Get
        Set(value As String)
            SetProperty(_alarm2Active, value = "Alarm")
        End Set
    End Property

    ' Computed property for LED background color based on Alarm2Active state
    Public ReadOnly Property Alarm2BackgroundColor As Color
        Get
            Return If(_alarm2Active, Color.Red, Color.Green)
        End Get
    End Property

    ' Computed property for LED text color
    Public ReadOnly Property Alarm2ForeColor As Color
        Get
            Return Color.White
        End Get
    End Property


    Private _alarm3Active As Boolean = False
    Public Property Alarm3Active As String
        Get
            Return If(_alarm3Active, "Alarm", "Safe")
        End Get
        Set(value As String)
            SetProperty(_alarm3Active, value = "Alarm")
        End Set
    End Property
    ' Computed property for LED background color based on Alarm3Active state
    Public ReadOnly Property Alarm3BackgroundColor As Color
        Get
            Return If(_alarm3Active, Color.Red, Color.Green)
        End Get
    End Property

    ' Computed property for LED text color
    Public ReadOnly Property Alarm3ForeColor As Color
        Get
            Return Color.White
        End Get
    End Property

    Private _alarm4Active As Boolean = False
    ''' <summary>
    ''' Alarms 4 to 8 repeat the alarm 1 pattern: a string facade over a Boolean field plus a red or
    ''' green background and a constant white text color.
    ''' </summary>
    Public Property Alarm4Active As String
        Get
            Return If(_alarm4Active, "Alarm", "Safe")
        End Get
        Set(value As String)
            SetProperty(_alarm4Active, value = "Alarm")
        End Set
    End Property
    ' Computed property for LED background color based on Alarm4Active state
    Public ReadOnly Property Alarm4BackgroundColor As Color
        Get
            Return If(_alarm4Active, Color.Red, Color.Green)
        End Get
    End Property

    ' Computed property for LED text color
    Public ReadOnly Property Alarm4ForeColor As Color
        Get
            Return Color.White
        End Get
    End Property

    Private _alarm5Active As Boolean = False
    Public Property Alarm5Active As String
        Get
            Return If(_alarm5Active, "Alarm", "Safe")
        End Get
        Set(value As String)
            SetProperty(_alarm5Active, value = "Alarm")
        End Set
    End Property
    ' Computed property for LED background color based on Alarm5Active state
    Public ReadOnly Property Alarm5BackgroundColor As Color
        Get
            Return If(_alarm5Active, Color.Red, Color.Green)
        End Get
    End Property

    ' Computed property for LED text color
    Public ReadOnly Property Alarm5ForeColor As Color
        Get
            Return Color.White
        End Get
    End Property


    Private _alarm6Active As Boolean = False
    Public Property Alarm6Active As String
        Get
            Return If(_alarm6Active, "Alarm", "Safe")
        End Get
        Set(value As String)
            SetProperty(_alarm6Active, value = "Alarm")
        End Set
    End Property
    ' Computed property for LED background color based on Alarm6Active state
    Public ReadOnly Property Alarm6BackgroundColor As Color
        Get
            Return If(_alarm6Active, Color.Red, Color.Green)
        End Get
    End Property

    ' Computed property for LED text color
    Public ReadOnly Property Alarm6ForeColor As Color
        Get
            Return Color.White
        End Get
    End Property

    Private _alarm7Active As Boolean = False
    Public Property Alarm7Active As String
        Get
            Return If(_alarm7Active, "Alarm", "Safe")
        End Get
        Set(value As String)
            SetProperty(_alarm7Active, value = "Alarm")
        End Set
    End Property
    ' Computed property for LED background color based on Alarm7Active state
    Public ReadOnly Property Alarm7BackgroundColor As Color
        Get
            Return If(_alarm7Active, Color.Red, Color.Green)
        End Get
    End Property

    ' Computed property for LED text color
    Public ReadOnly Property Alarm7ForeColor As Color
        Get
            Return Color.White
        End Get
    End Property

    Private _alarm8Active As Boolean = False
    Public Property Alarm8Active As String
        Get
            Return If(_alarm8Active, "Alarm", "Safe")
        End Get
        Set(value As String)
            SetProperty(_alarm8Active, value = "Alarm")
        End Set
    End Property
    ' Computed property for LED background color based on Alarm8Active state
    Public ReadOnly Property Alarm8BackgroundColor As Color
        Get
            Return If(_alarm8Active, Color.Red, Color.Green)
        End Get
    End Property

    ' Computed property for LED text color
    Public ReadOnly Property Alarm8ForeColor As Color
        Get
            Return Color.White
        End Get
    End Property

    Private _event1Active As Boolean = False
    ''' <summary>
    ''' Events use "ON" and "OFF" instead of "Alarm" and "Safe". Under VB's default binary string
    ''' comparison only "ON" sets the flag, so "on" or "1" clears it.
    ''' </summary>
    Public Property Event1Active As String
        Get
            Return If(_event1Active, "ON", "OFF")
        End Get
        Set(value As String)
            ' Like the alarm setters, this announces only Event1Active; the text color follows
            ' through SetEvent1Active or RefreshComputedProperties.
            SetProperty(_event1Active, value = "ON")
        End Set
    End Property

    Public ReadOnly Property Event1ForeColor As Color
        Get
            ' Green text while the event is on and black while it is off. Events have no
            ' background color.
            Return If(_event1Active, Color.Green, Color.Black)
        End Get
    End Property
    Private _event2Active As Boolean = False
    Public Property Event2Active As String
        Get
            Return If(_event2Active, "ON", "OFF")
        End Get
        Set(value As String)
            SetProperty(_event2Active, value = "ON")
        End Set
    End Property
    Public ReadOnly Property Event2ForeColor As Color
        Get
            Return If(_event2Active, Color.Green, Color.Black)
        End Get
    End Property
    Private _event3Active As Boolean = False
    Public Property Event3Active As String
        Get
            Return If(_event3Active, "ON", "OFF")
        End Get
        Set(value As String)
            SetProperty(_event3Active, value = "ON")
        End Set
    End Property
    Public ReadOnly Property Event3ForeColor As Color
        Get
            Return If(_event3Active, Color.Green, Color.Black)
        End Get
    End Property
    Private _event4Active As Boolean = False
    Public Property Event4Active As String
        Get
            Return If(_event4Active, "ON", "OFF")
        End Get
        Set(value As String)
            SetProperty(_event4Active, value = "ON")
        End Set
    End Property
    Public ReadOnly Property Event4ForeColor As Color
        Get
            Return If(_event4Active, Color.Green, Color.Black)
        End Get
    End Property
    Private _event5Active As Boolean = False
    Public Property Event5Active As String
        Get
            Return If(_event5Active, "ON", "OFF")
        End Get
        Set(value As String)
            SetProperty(_event5Active, value = "ON")
        End Set
    End Property
    Public ReadOnly Property Event5ForeColor As Color
        Get
            Return If(_event5Active, Color.Green, Color.Black)
        End Get
    End Property
    Private _event6Active As Boolean = False
    Public Property Event6Active As String
        Get
            Return If(_event6Active, "ON", "OFF")
        End Get
        Set(value As String)
            SetProperty(_event6Active, value = "ON")
        End Set
    End Property
    Public ReadOnly Property Event6ForeColor As Color
        Get
            Return If(_event6Active, Color.Green, Color.Black)
        End Get
    End Property
    Private _event7Active As Boolean = False
    Public Property Event7Active As String
        Get
            Return If(_event7Active, "ON", "OFF")
        End Get
        Set(value As String)
            SetProperty(_event7Active, value = "ON")
        End Set
    End Property
    Public ReadOnly Property Event7ForeColor As Color
        Get
            Return If(_event7Active, Color.Green, Color.Black)
        End Get
    End Property
    Private _event8Active As Boolean = False
    Public Property Event8Active As String
        Get
            Return If(_event8Active, "ON", "OFF")
        End Get
        Set(value As String)
            SetProperty(_event8Active, value = "ON")
        End Set
    End Property
    Public ReadOnly Property Event8ForeColor As Color
        Get
            Return If(_event8Active, Color.Green, Color.Black)
        End Get
    End Property

    ''' <summary>
    ''' Tests the bits in a fixed order, so Soak wins when several bits are set. A register of 640
    ''' (512 + 128) reads "Soak", and 384 (128 + 256) reads "Ramp". A register of 0, or one holding
    ''' only other bits such as 1024, reads "Idle".
    ''' </summary>
    Public ReadOnly Property ProgramOperationalStatus As String
        Get
            ' Soak is bit value 512, ramping is bit value 128 or 256
            If (ProgramOperationalStatusRegister And 512) <> 0 Then ' Bit 512 for Soak
                Return "Soak"
            ElseIf (ProgramOperationalStatusRegister And 128) <> 0 Then ' Bit 128 for Ramp
                Return "Ramp"
            ElseIf (ProgramOperationalStatusRegister And 256) <> 0 Then ' Bit 256 for Ramp
                Return "Ramp"
            Else
                Return "Idle"
            End If
        End Get
    End Property
    ''' <summary>
    ''' Reads only bit 0, so a register of 3 reads "Safe" and 2 reads "Alarm". The default register
    ''' of 0 therefore reads "Alarm" until a value with bit 0 set is written.
    ''' </summary>
    Public ReadOnly Property Loop2OperationalStatus As String
        Get
            ' Assuming bit 0 indicates Control Safe/Alarm state (1 = Safe, 0 = Alarm)
            Return If((Loop2OperationalStatusRegister And 1) <> 0, "Safe", "Alarm")
        End Get
    End Property

    ''' <summary>
    ''' Applies the same bit 0 test to the loop 3 register.
    ''' </summary>
    Public ReadOnly Property Loop3OperationalStatus As String
        Get
            ' Assuming bit 0 refers to Control Unit state
            Return If((Loop3OperationalStatusRegister And 1) <> 0, "Safe", "Alarm")
        End Get
    End Property

    ''' <summary>
    ''' OrElse skips register 6 whenever register 5 is nonzero. With register 5 at 0, a register 6
    ''' value of 8 gives "Safe" because 8 And 7 is 0, while 9 gives "Alarm".
    ''' </summary>
    Public ReadOnly Property AlarmStatus As String
        Get
            ' Check the status across different channels
            ' Any bit in register 5 or the lowest 3 bits in register 6 mean "Alarm"
            Return If(AlarmStatusRegister5 <> 0 OrElse (AlarmStatusRegister6 And 7) <> 0, "Alarm", "Safe")
        End Get
    End Property


    ' Computed Property to derive status text from flags
    Public ReadOnly Property Loop1StatusText As String
        Get
            ' Builds the text from four independent conditions, always in the order Manual,
            ' AutoTune, Error(code), CommError, and joins whichever are true with a comma and a
            ' space.
            Dim statusList As New List(Of String)

            If Loop1ManualMode Then statusList.Add("Manual")
            If Loop1AutoTune Then statusList.Add("AutoTune")

            If Loop1ErrorCode <> 0 Then
                ' The code is printed as a plain integer, so an error code of -2 shows as
                ' Error(-2).
                statusList.Add($"Error({Loop1ErrorCode})") ' Include the error code in the status text
            End If

            If Loop1CommError Then statusList.Add("CommError")

            ' When no condition is true the loop reads "Auto". Manual mode with error code 7 gives
            ' "Manual, Error(7)", and all four conditions give "Manual, AutoTune, Error(7),
            ' CommError".
            Return If(statusList.Count > 0, String.Join(", ", statusList), "Auto")
        End Get
    End Property

    Public ReadOnly Property Loop2StatusText As String
        Get
            ' Same rules as Loop1StatusText, applied to the loop 2 flags and error code.
            Dim statusList As New List(Of String)

            If Loop2ManualMode Then statusList.Add("Manual")
            If Loop2AutoTune Then statusList.Add("AutoTune")

            If Loop2ErrorCode <> 0 Then
                statusList.Add($"Error({Loop2ErrorCode})") ' Include the error code in the status text
            End If

            If Loop2CommError Then statusList.Add("CommError")

            Return If(statusList.Count > 0, String.Join(", ", statusList), "Auto")
        End Get
    End Property

    Public ReadOnly Property Loop3StatusText As String
        Get
            ' Same rules as Loop1StatusText, applied to the loop 3 flags and error code.
            Dim statusList As New List(Of String)

            If Loop3ManualMode Then statusList.Add("Manual")
            If Loop3AutoTune Then statusList.Add("AutoTune")

            If Loop3ErrorCode <> 0 Then
                statusList.Add($"Error({Loop3ErrorCode})") ' Include the error code in the status text
            End If

            If Loop3CommError Then statusList.Add("CommError")

            Return If(statusList.Count > 0, String.Join(", ", statusList), "Auto")
        End Get
    End Property

    Public ReadOnly Property ActiveAlarmsCount As Integer
        Get
            ' Counts the eight Boolean alarm fields directly, so the result is always 0 to 8. It
            ' does not look at the alarm status registers.
            Dim count As Integer = 0
            If _alarm1Active Then count += 1
            If _alarm2Active Then count += 1
            If _alarm3Active Then count += 1
            If _alarm4Active Then count += 1
            If _alarm5Active Then count += 1
            If _alarm6Active Then count += 1
            If _alarm7Active Then count += 1
            If _alarm8Active Then count += 1
            Return count
        End Get
    End Property
    Public ReadOnly Property Loop1ProcessVariableFormatted As String
        Get
            ' Loop1ProcessVariableFormatted and ZonePV1Formatted produce identical text from the
            ' same two inputs.
            Return FormatTemperatureValue(Loop1ProcessVariable, Loop1InputUnits)
        End Get
    End Property
    Public ReadOnly Property ZonePV1Formatted As String
        Get
            Return FormatTemperatureValue(Loop1ProcessVariable, Loop1InputUnits)
        End Get
    End Property

    Public ReadOnly Property ZonePV2Formatted As String
        Get
            ' Gives the same text as Loop2ProcessVariableFormatted.
            Return FormatTemperatureValue(Loop2ProcessVariable, Loop2InputUnits)
        End Get
    End Property

    Public ReadOnly Property ZonePV3Formatted As String
        Get
            ' Unlike the other zone texts, this uses FormatTemperatureValueLimit, which does not
            ' divide by the precision. With precision 1, a raw 250 reads "250.0 °C" here but "25.0
            ' °C" in Loop3ProcessVariableFormatted.
            Return FormatTemperatureValueLimit(Loop3ProcessVariable, Loop3InputUnits)
        End Get
    End Property

    ' Computed property to format Loop1Setpoint
    Public ReadOnly Property Loop1SetpointFormatted As String
        Get
            Return FormatTemperatureValue(Loop1Setpoint, Loop1InputUnits)
        End Get
    End Property

    Public ReadOnly Property Loop1TargetSetpointFormatted As String
        Get
            Return FormatTemperatureValue(Loop1TargetSetpoint, Loop1InputUnits)
        End Get
    End Property


    ' Computed property to format Loop1PercentOutput
    Public ReadOnly Property Loop1PercentOutputFormatted As String
        Get
            ' Percent outputs ignore the loop units and depend only on PercentDecimalPrecision.
            Return FormatPercentValue(Loop1PercentOutput)
        End Get
    End Property


    Public ReadOnly Property Loop2ProcessVariableFormatted As String
        Get
            Return FormatTemperatureValue(Loop2ProcessVariable, Loop2InputUnits)
        End Get
    End Property
    ' Computed property to format Loop2Setpoint
    Public ReadOnly Property Loop2SetpointFormatted As String
        Get
            Return FormatTemperatureValue(Loop2Setpoint, Loop2InputUnits)
        End Get
    End Property

    Public ReadOnly Property Loop2TargetSetpointFormatted As String
        Get
            Return FormatTemperatureValue(Loop2TargetSetpoint, Loop2InputUnits)
        End Get
    End Property

    ' Computed property to format Loop2PercentOutput
    Public ReadOnly Property Loop2PercentOutputFormatted As String
        Get
            Return FormatPercentValue(Loop2PercentOutput)
        End Get
    End Property

    Public ReadOnly Property Loop3ProcessVariableFormatted As String
        Get
            Return FormatTemperatureValue(Loop3ProcessVariable, Loop3InputUnits)
        End Get
    End Property

    ' Computed property to format Loop3Setpoint
    Public ReadOnly Property Loop3SetpointFormatted As String
        Get
            Return FormatTemperatureValue(Loop3Setpoint, Loop3InputUnits)
        End Get
    End Property

    ' Computed property to format Loop3PercentOutput
    Public ReadOnly Property Loop3PercentOutputFormatted As String
        Get
            Return FormatPercentValue(Loop3PercentOutput)
        End Get
    End Property

    ' Helper function to format temperature values
    Private Function FormatTemperatureValue(rawValue As Integer, units As String) As String
        ' Turns a raw integer with implied decimals into text. The precision chosen from the units
        ' both divides the value by 10 to that power and fixes how many digits are shown.
        Dim decimalPosition As Integer

        ' Determine the decimal precision based on the temperature units
        Select Case units.ToUpper()
            ' ToUpper lets "centigrade" or "Fahrenheit" match as well. A units value of Nothing
            ' would throw here before any formatting is done.
            Case "°C", "°F", "CENTIGRADE", "FAHRENHEIT"
                decimalPosition = TemperatureDecimalPrecision
            Case "PROCESS"
                decimalPosition = ProcessDecimalPrecision
            ' Unrecognised units, including the default "Unknown", fall back to the temperature
            ' precision. So only "PROCESS" ever selects ProcessDecimalPrecision.
            Case Else
                decimalPosition = TemperatureDecimalPrecision
        End Select

        ' Precision 0 gives a multiplier of 1 and leaves the value whole. Precision 3 gives 1000,
        ' so a raw -1234 becomes -1.234.
        Dim multiplier As Double = Math.Pow(10, decimalPosition)
        Dim value As Double = rawValue / multiplier
        ' The F format rounds to the chosen digits using the current culture's decimal separator,
        ' and the units text follows after one space. For example, 1234 with precision 1 and units
        ' "°C" yields "123.4 °C".
        Return value.ToString($"F{decimalPosition}") & " " & units
    End Function

    ''' <summary>
    ''' Chooses the precision from the units exactly as FormatTemperatureValue does, but leaves the
    ''' raw integer unscaled; the precision only sets how many zero decimals are printed.
    ''' </summary>
    Private Function FormatTemperatureValueLimit(rawValue As Integer, units As String) As String
        Dim decimalPosition As Integer

        ' Determine the decimal precision based on the temperature units
        Select Case units.ToUpper()
            Case "°C", "°F", "CENTIGRADE", "FAHRENHEIT"
                decimalPosition = TemperatureDecimalPrecision
            Case "PROCESS"
                decimalPosition = ProcessDecimalPrecision
            Case Else
                decimalPosition = TemperatureDecimalPrecision
        End Select

        Dim multiplier As Double = Math.Pow(10, decimalPosition)
        ' Formatting an Integer with F2 pads it with zeros, so a raw 75 with precision 2 becomes
        ' "75.00" followed by the units.
        Dim value As Integer = rawValue
        Return value.ToString($"F{decimalPosition}") & " " & units
    End Function


    ' Helper function to format percent values
    Private Function FormatPercentValue(rawValue As Integer) As String
        Dim multiplier As Double = Math.Pow(10, PercentDecimalPrecision)
        ' The divisor is fixed at 100 whatever the precision, so the precision changes only the
        ' digits shown. A raw 1234 gives "12.34%" at 2, "12.340%" at 3 and "12%" at 0.
        Dim value As Double = rawValue / 100 ' Assuming percent values are stored as x100
        ' The percent sign follows the number with no space, unlike the units text in the
        ' temperature helpers.
        Return value.ToString($"F{PercentDecimalPrecision}") & "%"
    End Function
    ' Computed properties for displaying alarm setpoints with formatted units
    Public ReadOnly Property Alarm1SetpointFormatted As String
        Get
            ' Formatted exactly like Loop1SetpointFormatted. A change to Loop1InputUnits or to the
            ' temperature precision alters these alarm texts too, once RefreshComputedProperties
            ' re-announces them.
            Return FormatTemperatureValue(Alarm1Setpoint, Loop1InputUnits)
        End Get
    End Property

    Public ReadOnly Property Alarm2SetpointFormatted As String
        Get
            Return FormatTemperatureValue(Alarm2Setpoint, Loop1InputUnits)
        End Get
    End Property

    Public ReadOnly Property Alarm3SetpointFormatted As String
        Get
            Return FormatTemperatureValue(Alarm3Setpoint, Loop1InputUnits)
        End Get
    End Property

    Public ReadOnly Property Alarm4SetpointFormatted As String
        Get
            Return FormatTemperatureValue(Alarm4Setpoint, Loop1InputUnits)
        End Get
    End Property

    Public ReadOnly Property Alarm5SetpointFormatted As String
        Get
            Return FormatTemperatureValue(Alarm5Setpoint, Loop1InputUnits)
        End Get
    End Property
    Public ReadOnly Property Alarm6SetpointFormatted As String
        Get
            ' Alarm 6 takes its units and precision from loop 2.
            Return FormatTemperatureValue(Alarm6Setpoint, Loop2InputUnits)
        End Get
    End Property
    Public ReadOnly Property Alarm7SetpointFormatted As String
        Get
            ' Alarms 7 and 8 take their units and precision from loop 3.
            Return FormatTemperatureValue(Alarm7Setpoint, Loop3InputUnits)
        End Get
    End Property
    Public ReadOnly Property Alarm8SetpointFormatted As String
        Get
            Return FormatTemperatureValue(Alarm8Setpoint, Loop3InputUnits)
        End Get
    End Property


    ' Method to update all computed properties
    Friend Sub RefreshComputedProperties()
        ' Program Operation (System Settings)
        OnPropertyChanged(NameOf(ProgramOperationalStatus))
        ' Raises PropertyChanged once for each listed name, unconditionally and in this order,
        ' without recomputing anything; bindings then pull fresh values from the getters. Raw
        ' registers and units are listed alongside the derived texts, so their bindings re-read
        ' them even when their own setters saw no change. Being Friend, it can be called from
        ' anywhere in the assembly as well as from the precision setters.
        OnPropertyChanged(NameOf(Loop2OperationalStatusRegister))
        OnPropertyChanged(NameOf(Loop3OperationalStatusRegister))
        OnPropertyChanged(NameOf(Loop2OperationalStatus))
        OnPropertyChanged(NameOf(Loop3OperationalStatus))
        OnPropertyChanged(NameOf(AlarmStatus))
        OnPropertyChanged(NameOf(Loop1StatusText))
        OnPropertyChanged(NameOf(Loop2StatusText))
        OnPropertyChanged(NameOf(Loop3StatusText))
        OnPropertyChanged(NameOf(ActiveAlarmsCount))

        ' Actual Temperature and Setpoints
        OnPropertyChanged(NameOf(Loop1InputUnits))
        OnPropertyChanged(NameOf(Loop2InputUnits))
        OnPropertyChanged(NameOf(Loop3InputUnits))
        ' Every formatted temperature text depends on the precision settings and the loop units,
        ' so a precision change has to reach each of these names.
        OnPropertyChanged(NameOf(Loop1ProcessVariableFormatted))
        OnPropertyChanged(NameOf(Loop1SetpointFormatted))
        OnPropertyChanged(NameOf(Loop1TargetSetpointFormatted))
        OnPropertyChanged(NameOf(Loop1PercentOutputFormatted))
        OnPropertyChanged(NameOf(Loop2ProcessVariableFormatted))
        OnPropertyChanged(NameOf(Loop2SetpointFormatted))
        OnPropertyChanged(NameOf(Loop2TargetSetpointFormatted))
        OnPropertyChanged(NameOf(Loop2PercentOutputFormatted))
        OnPropertyChanged(NameOf(Loop3ProcessVariableFormatted))
        OnPropertyChanged(NameOf(Loop3SetpointFormatted))
        OnPropertyChanged(NameOf(Loop3PercentOutputFormatted))
        ' The zone texts read the loop process variables, not the stored ZonePV strings, so they
        ' need re-announcing whenever those loop values or the precision change.
        OnPropertyChanged(NameOf(ZonePV1Formatted))
        OnPropertyChanged(NameOf(ZonePV2Formatted))
        OnPropertyChanged(NameOf(ZonePV3Formatted))


        ' ProgramName and CurrentStep are stored values; listing them here makes their bindings
        ' re-read them along with everything else.
        OnPropertyChanged(NameOf(ProgramName))
        OnPropertyChanged(NameOf(CurrentStep))

        ' Alarm Setpoints
        OnPropertyChanged(NameOf(Alarm1SetpointFormatted))
        ' These alarm setpoint texts follow the units of the loop each alarm is tied to.
        OnPropertyChanged(NameOf(Alarm2SetpointFormatted))
        OnPropertyChanged(NameOf(Alarm3SetpointFormatted))
        OnPropertyChanged(NameOf(Alarm4SetpointFormatted))
        OnPropertyChanged(NameOf(Alarm5SetpointFormatted))

        OnPropertyChanged(NameOf(Alarm6SetpointFormatted))
        OnPropertyChanged(NameOf(Alarm7SetpointFormatted))
        OnPropertyChanged(NameOf(Alarm8SetpointFormatted))
        ' Event and Alarm Flags
        OnPropertyChanged(NameOf(Alarm1Active))
        ' The background and text colors are announced right after each alarm's string so that a
        ' binding to any of the three re-reads in step.
        OnPropertyChanged(NameOf(Alarm1BackgroundColor))
        OnPropertyChanged(NameOf(Alarm1ForeColor))
        OnPropertyChanged(NameOf(Alarm2Active))
        OnPropertyChanged(NameOf(Alarm2BackgroundColor))
        OnPropertyChanged(NameOf(Alarm2ForeColor))

        OnPropertyChanged(NameOf(Alarm3Active))
        OnPropertyChanged(NameOf(Alarm3BackgroundColor))
        OnPropertyChanged(NameOf(Alarm3ForeColor))
        OnPropertyChanged(NameOf(Alarm4Active))
        OnPropertyChanged(NameOf(Alarm4BackgroundColor))
        OnPropertyChanged(NameOf(Alarm4ForeColor))
        OnPropertyChanged(NameOf(Alarm5Active))
        OnPropertyChanged(NameOf(Alarm5BackgroundColor))
        OnPropertyChanged(NameOf(Alarm5ForeColor))

        OnPropertyChanged(NameOf(Alarm6Active))
        OnPropertyChanged(NameOf(Alarm6BackgroundColor))
        OnPropertyChanged(NameOf(Alarm6ForeColor))
        OnPropertyChanged(NameOf(Alarm7Active))
        OnPropertyChanged(NameOf(Alarm7BackgroundColor))
        OnPropertyChanged(NameOf(Alarm7ForeColor))
        OnPropertyChanged(NameOf(Alarm8Active))
        OnPropertyChanged(NameOf(Alarm8BackgroundColor))
        OnPropertyChanged(NameOf(Alarm8ForeColor))
        ' Each event is announced together with its text color, the only value derived from it.
        OnPropertyChanged(NameOf(Event1Active))
        OnPropertyChanged(NameOf(Event1ForeColor))
        OnPropertyChanged(NameOf(Event2Active))
        OnPropertyChanged(NameOf(Event2ForeColor))
        OnPropertyChanged(NameOf(Event3Active))
        OnPropertyChanged(NameOf(Event3ForeColor))
        OnPropertyChanged(NameOf(Event4Active))
        OnPropertyChanged(NameOf(Event4ForeColor))
        OnPropertyChanged(NameOf(Event5Active))
        OnPropertyChanged(NameOf(Event5ForeColor))
        OnPropertyChanged(NameOf(Event6Active))
        OnPropertyChanged(NameOf(Event6ForeColor))
        OnPropertyChanged(NameOf(Event7Active))
        OnPropertyChanged(NameOf(Event7ForeColor))
        OnPropertyChanged(NameOf(Event8Active))
        OnPropertyChanged(NameOf(Event8ForeColor))
    End Sub
    ''' <summary>
    ''' Boolean entry point for the alarm flag. It stores the value through SetProperty under the
    ''' Alarm1Active name. Only when the value changed does it announce the two color properties, so
    ''' an unchanged value raises no events at all.
    ''' </summary>
    Friend Sub SetAlarm1Active(value As Boolean)
        If SetProperty(_alarm1Active, value, NameOf(Alarm1Active)) Then
            OnPropertyChanged(NameOf(Alarm1BackgroundColor))
            OnPropertyChanged(NameOf(Alarm1ForeColor))
        End If
    End Sub

    ''' <summary>
    ''' Same change-only pattern for alarm 2.
    ''' </summary>
    Friend Sub SetAlarm2Active(value As Boolean)
        If SetProperty(_alarm2Active, value, NameOf(Alarm2Active)) Then
            OnPropertyChanged(NameOf(Alarm2BackgroundColor))
            OnPropertyChanged(NameOf(Alarm2ForeColor))
        End If
    End Sub
    Friend Sub SetAlarm3Active(value As Boolean)
        If SetProperty(_alarm3Active, value, NameOf(Alarm3Active)) Then
            OnPropertyChanged(NameOf(Alarm3BackgroundColor))
            OnPropertyChanged(NameOf(Alarm3ForeColor))
        End If
    End Sub
    ''' <summary>
    ''' Same change-only pattern for alarm 4.
    ''' </summary>
    Friend Sub SetAlarm4Active(value As Boolean)
        If SetProperty(_alarm4Active, value, NameOf(Alarm4Active)) Then
            OnPropertyChanged(NameOf(Alarm4BackgroundColor))
            OnPropertyChanged(NameOf(Alarm4ForeColor))
        End If
    End Sub

    Friend Sub SetAlarm5Active(value As Boolean)
        If SetProperty(_alarm5Active, value, NameOf(Alarm5Active)) Then
            OnPropertyChanged(NameOf(Alarm5BackgroundColor))
            OnPropertyChanged(NameOf(Alarm5ForeColor))
        End If
    End Sub

    ''' <summary>
    ''' Same change-only pattern for alarm 6.
    ''' </summary>
    Friend Sub SetAlarm6Active(value As Boolean)
        If SetProperty(_alarm6Active, value, NameOf(Alarm6Active)) Then
            OnPropertyChanged(NameOf(Alarm6BackgroundColor))
            OnPropertyChanged(NameOf(Alarm6ForeColor))
        End If
    End Sub

    Friend Sub SetAlarm7Active(value As Boolean)
        If SetProperty(_alarm7Active, value, NameOf(Alarm7Active)) Then
            OnPropertyChanged(NameOf(Alarm7BackgroundColor))
            OnPropertyChanged(NameOf(Alarm7ForeColor))
        End If
    End Sub

    ''' <summary>
    ''' Same change-only pattern for alarm 8, the last of the alarm setters.
    ''' </summary>
    Friend Sub SetAlarm8Active(value As Boolean)
        If SetProperty(_alarm8Active, value, NameOf(Alarm8Active)) Then
            OnPropertyChanged(NameOf(Alarm8BackgroundColor))
            OnPropertyChanged(NameOf(Alarm8ForeColor))
        End If
    End Sub
    ''' <summary>
    ''' Event counterpart of SetAlarm1Active. On a change it announces Event1Active and then its
    ''' text color; there is no background color to announce.
    ''' </summary>
    Friend Sub SetEvent1Active(value As Boolean)
        If SetProperty(_event1Active, value, NameOf(Event1Active)) Then
            OnPropertyChanged(NameOf(Event1ForeColor))
        End If
    End Sub

    Friend Sub SetEvent2Active(value As Boolean)
        If SetProperty(_event2Active, value, NameOf(Event2Active)) Then
            OnPropertyChanged(NameOf(Event2ForeColor))
        End If
    End Sub
    Friend Sub SetEvent3Active(value As Boolean)
        If SetProperty(_event3Active, value, NameOf(Event3Active)) Then
            OnPropertyChanged(NameOf(Event3ForeColor))
        End If
    End Sub
    ''' <summary>
    ''' Same change-only pattern for event 4.
    ''' </summary>
    Friend Sub SetEvent4Active(value As Boolean)
        If SetProperty(_event4Active, value, NameOf(Event4Active)) Then
            OnPropertyChanged(NameOf(Event4ForeColor))
        End If
    End Sub

    Friend Sub SetEvent5Active(value As Boolean)
        If SetProperty(_event5Active, value, NameOf(Event5Active)) Then
            OnPropertyChanged(NameOf(Event5ForeColor))
        End If
    End Sub

    Friend Sub SetEvent6Active(value As Boolean)
        If SetProperty(_event6Active, value, NameOf(Event6Active)) Then
            OnPropertyChanged(NameOf(Event6ForeColor))
        End If
    End Sub

    Friend Sub SetEvent7Active(value As Boolean)
        If SetProperty(_event7Active, value, NameOf(Event7Active)) Then
            OnPropertyChanged(NameOf(Event7ForeColor))
        End If
    End Sub

    ''' <summary>
    ''' Last of the event setters. The same rule holds: the text color is announced only when the
    ''' stored flag actually changed.
    ''' </summary>
    Friend Sub SetEvent8Active(value As Boolean)
        If SetProperty(_event8Active, value, NameOf(Event8Active)) Then
            OnPropertyChanged(NameOf(Event8ForeColor))
        End If
    End Sub
End Class
