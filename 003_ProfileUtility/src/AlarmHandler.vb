' Raises and clears high and low alarms per zone and shows them on the form. Each zone's value,
' limits, flags, group box and labels live in a ZoneState looked up by zone index. A check
' compares the value with a limit and either raises the alarm or, when the clear flag is set,
' undoes it. Raising sets the log flag, beeps unless silenced, tints the group, and shows the
' label and the shared graphic. ProcessAlarms takes its lock without waiting.
Imports System.Threading
Partial Public Class AlarmHandler

    Private ReadOnly _alarmGraphic As PictureBox
    Private ReadOnly _lockObject As New Object()
    Private ReadOnly _setupInfo As SetupInfo
    Private ReadOnly _softAlarms As SoftAlarms
    Private ReadOnly _maxZones As Integer = 8
    Private ReadOnly _zoneStates As New Dictionary(Of Integer, ZoneState)()

    Public Sub New(setupInfo As SetupInfo, softAlarms As SoftAlarms, alarmGraphic As PictureBox)
        _setupInfo = setupInfo
        _softAlarms = softAlarms
        _alarmGraphic = alarmGraphic
    End Sub

    Public Sub ProcessAlarms()
        ' Use a lock to avoid locking up the GUI
        If Monitor.TryEnter(_lockObject) Then
            Try

            Finally
                ' Release the lock
                Monitor.Exit(_lockObject)
            End Try
        End If
    End Sub

    Private Sub ProcessZoneAlarms(zoneIndex As Integer)
        ' The zone must already be in the dictionary; a missing index throws KeyNotFoundException.
        Dim zoneState As ZoneState = _zoneStates(zoneIndex)

        If zoneState.IsHighAlarmEnabled Then
            CheckHighAlarm(zoneState)
        End If

        If zoneState.IsLowAlarmEnabled Then
            CheckLowAlarm(zoneState)
        End If
    End Sub

    Private Sub CheckHighAlarm(zone As ZoneState)
        ' The test is strict, so a value equal to the limit does not raise. Clearing needs the
        ' value at or below the limit and HighAlarmClearFlag True. Both raising and clearing set
        ' that flag False here.
        If zone.ProcessValue > zone.HighAlarm Then
            HandleAlarmCondition(zone, True)
        ElseIf zone.HighAlarmClearFlag Then
            ClearAlarmCondition(zone, True)
        End If
    End Sub

    Private Sub CheckLowAlarm(zone As ZoneState)
        ' This mirrors the high check: a value below the limit raises, and clearing needs
        ' LowAlarmClearFlag.
        If zone.ProcessValue < zone.LowAlarm Then
            HandleAlarmCondition(zone, False)
        ElseIf zone.LowAlarmClearFlag Then
            ClearAlarmCondition(zone, False)
        End If
    End Sub

    Private Sub HandleAlarmCondition(zone As ZoneState, isHighAlarm As Boolean)
        ' Set Alarm Trigger Flag
        If isHighAlarm Then
            zone.HighAlarmClearFlag = False
            zone.LogHighAlarmFlag = True
        Else
            zone.LowAlarmClearFlag = False
            zone.LogLowAlarmFlag = True
        End If

        ' Ring bell if audible is enabled and the alarm has not been silenced
        If zone.IsAudibleEnabled AndAlso Not zone.IsSilenced Then
            ' The beep repeats on every check that finds the alarm active until the zone is
            ' silenced. Clearing resets IsSilenced, so the next alarm beeps again.
            Console.Beep()
        End If

        ' Change Zone background colors
        zone.AlarmGroup.BackColor = Color.MistyRose

        If isHighAlarm Then
            zone.HighAlarmLabel.Visible = True
        Else
            zone.LowAlarmLabel.Visible = True
        End If

        ' One picture box serves all zones, so raising any zone shows it and clearing any zone
        ' hides it.
        _alarmGraphic.Visible = True

        LogAlarm(zone.ZoneName, isHighAlarm)
    End Sub

    Private Sub LogAlarm(zoneName As String, isHighAlarm As String)
        ' isHighAlarm is a String parameter, so the Boolean passed in arrives as text and CBool
        ' turns it back.
        Dim alarmType As String = If(CBool(isHighAlarm), "High", "Low")
        Dim msg As String = $"{zoneName} {alarmType} Alarm - {DateTime.Now}"
    End Sub

    Private Sub ClearAlarmCondition(zone As ZoneState, isHighAlarm As Boolean)
        ' Reset Alarm Trigger Flag
        If isHighAlarm Then
            zone.HighAlarmClearFlag = False
            zone.LogHighAlarmFlag = False
            zone.HighAlarmLabel.Visible = False
        Else
            zone.LowAlarmClearFlag = False
            zone.LogLowAlarmFlag = False
            zone.LowAlarmLabel.Visible = False
        End If

        ' Change Zone background colors
        zone.AlarmGroup.BackColor = SystemColors.Control

        _alarmGraphic.Visible = False
        zone.IsSilenced = False

        LogAlarmClear(zone.ZoneName, isHighAlarm)
    End Sub

    Private Sub LogAlarmClear(zoneName As String, isHighAlarm As Boolean)
        Dim alarmType As String = If(isHighAlarm, "High", "Low")
        Dim msg As String = $"{zoneName} {alarmType} Alarm Cleared - {DateTime.Now}"
    End Sub

    Private Class ZoneState
        Public Property ZoneName As String
        Public Property ProcessValue As Double
        Public Property HighAlarm As Double
        Public Property LowAlarm As Double
        Public Property IsAudibleEnabled As Boolean
        Public Property IsSilenced As Boolean
        Public Property AlarmGroup As GroupBox
        Public Property HighAlarmLabel As Label
        Public Property LowAlarmLabel As Label
        Public Property IsHighAlarmEnabled As Boolean
        Public Property IsLowAlarmEnabled As Boolean
        Public Property HighAlarmClearFlag As Boolean
        Public Property LowAlarmClearFlag As Boolean
        Public Property LogHighAlarmFlag As Boolean
        Public Property LogLowAlarmFlag As Boolean
    End Class

End Class
