' Opens this control's own software-alarms window, and polls alarms on a timer. The menu handler
' picks one of fifty alarm forms by matching the control's Name. The timer handler takes locObj4
' without waiting, moves the work onto the UI thread when needed, and then runs
' SafeAlarmTimerTick. That method refreshes shared setup state through SelectForm.Used, runs
' either the F4T zone checks or the numbered-zone checks, and then runs the open-loop alarm
' checks. Exceptions are caught and dropped at every level, so a failing check never reaches the
' timer.
Imports System.Drawing.Printing
Imports System.Threading
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Button


Partial Public Class Main1
    Inherits System.Windows.Forms.UserControl
#Region "VARIABLES"

#End Region
#Region "SOFTWARE ALARMS"
    ''' <summary>
    ''' Each instance of this control is expected to be named ControlMain1 through ControlMain50,
    ''' and the number picks the matching ISoftAlarms form. For example, "ControlMain7" titles
    ''' ISoftAlarms7 as "Software Alarms 7" and shows it. A name outside that set falls through the
    ''' Select and shows nothing, so a new instance needs both a new case and a new form.
    ''' </summary>
    Private Sub SoftwareAlarmsMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SoftwareAlarmsMenuItem.Click
        Select Case Me.Name
            Case "ControlMain1"
                ISoftAlarms1.Text = "Software Alarms 1"
                ISoftAlarms1.Show()
            Case "ControlMain2"
                ISoftAlarms2.Text = "Software Alarms 2"
                ISoftAlarms2.Show()
            Case "ControlMain3"
                ISoftAlarms3.Text = "Software Alarms 3"
                ISoftAlarms3.Show()
            Case "ControlMain4"
                ISoftAlarms4.Text = "Software Alarms 4"
                ISoftAlarms4.Show()
            Case "ControlMain5"
                ISoftAlarms5.Text = "Software Alarms 5"
                ISoftAlarms5.Show()
            Case "ControlMain6"
                ISoftAlarms6.Text = "Software Alarms 6"
                ISoftAlarms6.Show()
            Case "ControlMain7"
                ISoftAlarms7.Text = "Software Alarms 7"
                ISoftAlarms7.Show()
            Case "ControlMain8"
                ISoftAlarms8.Text = "Software Alarms 8"
                ISoftAlarms8.Show()
            Case "ControlMain9"
                ISoftAlarms9.Text = "Software Alarms 9"
                ISoftAlarms9.Show()
            Case "ControlMain10"
                ISoftAlarms10.Text = "Software Alarms 10"
                ISoftAlarms10.Show()
            Case "ControlMain11"
                ISoftAlarms11.Text = "Software Alarms 11"
                ISoftAlarms11.Show()
            Case "ControlMain12"
                ISoftAlarms12.Text = "Software Alarms 12"
                ISoftAlarms12.Show()
            Case "ControlMain13"
                ISoftAlarms13.Text = "Software Alarms 13"
                ISoftAlarms13.Show()
            Case "ControlMain14"
                ISoftAlarms14.Text = "Software Alarms 14"
                ISoftAlarms14.Show()
            Case "ControlMain15"
                ISoftAlarms15.Text = "Software Alarms 15"
                ISoftAlarms15.Show()
            Case "ControlMain16"
                ISoftAlarms16.Text = "Software Alarms 16"
                ISoftAlarms16.Show()
            Case "ControlMain17"
                ISoftAlarms17.Text = "Software Alarms 17"
                ISoftAlarms17.Show()
            Case "ControlMain18"
                ISoftAlarms18.Text = "Software Alarms 18"
                ISoftAlarms18.Show()
            Case "ControlMain19"
                ISoftAlarms19.Text = "Software Alarms 19"
                ISoftAlarms19.Show()
            Case "ControlMain20"
                ISoftAlarms20.Text = "Software Alarms 20"
                ISoftAlarms20.Show()
            Case "ControlMain21"
                ISoftAlarms21.Text = "Software Alarms 21"
                ISoftAlarms21.Show()
            Case "ControlMain22"
                ISoftAlarms22.Text = "Software Alarms 22"
                ISoftAlarms22.Show()
            Case "ControlMain23"
                ISoftAlarms23.Text = "Software Alarms 23"
                ISoftAlarms23.Show()
            Case "ControlMain24"
                ISoftAlarms24.Text = "Software Alarms 24"
                ISoftAlarms24.Show()
            Case "ControlMain25"
                ISoftAlarms25.Text = "Software Alarms 25"
                ISoftAlarms25.Show()
            Case "ControlMain26"
                ISoftAlarms26.Text = "Software Alarms 26"
                ISoftAlarms26.Show()
            Case "ControlMain27"
                ISoftAlarms27.Text = "Software Alarms 27"
                ISoftAlarms27.Show()
            Case "ControlMain28"
                ISoftAlarms28.Text = "Software Alarms 28"
                ISoftAlarms28.Show()
            Case "ControlMain29"
                ISoftAlarms29.Text = "Software Alarms 29"
                ISoftAlarms29.Show()
            Case "ControlMain30"
                ISoftAlarms30.Text = "Software Alarms 30"
                ISoftAlarms30.Show()
            Case "ControlMain31"
                ISoftAlarms31.Text = "Software Alarms 31"
                ISoftAlarms31.Show()
            Case "ControlMain32"
                ISoftAlarms32.Text = "Software Alarms 32"
                ISoftAlarms32.Show()
            Case "ControlMain33"
                ISoftAlarms33.Text = "Software Alarms 33"
                ISoftAlarms33.Show()
            Case "ControlMain34"
                ISoftAlarms34.Text = "Software Alarms 34"
                ISoftAlarms34.Show()
            Case "ControlMain35"
                ISoftAlarms35.Text = "Software Alarms 35"
                ISoftAlarms35.Show()
            Case "ControlMain36"
                ISoftAlarms36.Text = "Software Alarms 36"
                ISoftAlarms36.Show()
            Case "ControlMain37"
                ISoftAlarms37.Text = "Software Alarms 37"
                ISoftAlarms37.Show()
            Case "ControlMain38"
                ISoftAlarms38.Text = "Software Alarms 38"
                ISoftAlarms38.Show()
            Case "ControlMain39"
                ISoftAlarms39.Text = "Software Alarms 39"
                ISoftAlarms39.Show()
            Case "ControlMain40"
                ISoftAlarms40.Text = "Software Alarms 40"
                ISoftAlarms40.Show()
            Case "ControlMain41"
                ISoftAlarms41.Text = "Software Alarms 41"
                ISoftAlarms41.Show()
            Case "ControlMain42"
                ISoftAlarms42.Text = "Software Alarms 42"
                ISoftAlarms42.Show()
            Case "ControlMain43"
                ISoftAlarms43.Text = "Software Alarms 43"
                ISoftAlarms43.Show()
            Case "ControlMain44"
                ISoftAlarms44.Text = "Software Alarms 44"
                ISoftAlarms44.Show()
            Case "ControlMain45"
                ISoftAlarms45.Text = "Software Alarms 45"
                ISoftAlarms45.Show()
            Case "ControlMain46"
                ISoftAlarms46.Text = "Software Alarms 46"
                ISoftAlarms46.Show()
            Case "ControlMain47"
                ISoftAlarms47.Text = "Software Alarms 47"
                ISoftAlarms47.Show()
            Case "ControlMain48"
                ISoftAlarms48.Text = "Software Alarms 48"
                ISoftAlarms48.Show()
            Case "ControlMain49"
                ISoftAlarms49.Text = "Software Alarms 49"
                ISoftAlarms49.Show()
            Case "ControlMain50"
                ISoftAlarms50.Text = "Software Alarms 50"
                ISoftAlarms50.Show()
        End Select
    End Sub
#End Region
#Region "ALARM TIMER"
    ''' <summary>
    ''' Monitor.TryEnter returns False at once if locObj4 is already held, so a tick that overlaps a
    ''' running one is dropped rather than queued.
    ''' </summary>
    Private Sub AlarmTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlarmTimer.Tick
        If Monitor.TryEnter(locObj4) Then
            Try
                ' When called from a thread other than the UI thread, the work is posted with
                ' BeginInvoke and this call returns without waiting. The Finally block therefore
                ' releases locObj4 before the posted SafeAlarmTimerTick has run.
                If Me.InvokeRequired Then
                    BeginInvoke(New MethodInvoker(AddressOf SafeAlarmTimerTick))
                    Return
                End If
                ' On the UI thread the work runs in place, so here locObj4 stays held for the
                ' whole tick.
                SafeAlarmTimerTick()
            Catch ex As Exception
            Finally
                ' Exit is only reached inside the successful TryEnter branch, so every Exit
                ' matches an Enter, including on the early Return path.
                Monitor.Exit(locObj4)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Runs one alarm pass. Any exception thrown here is dropped, and that pass is skipped.
    ''' </summary>
    Private Sub SafeAlarmTimerTick()
        Try
            ' SelectForm.Used is called with this control's Name and its full set of setup and
            ' state objects before anything reads SetupInfoTemp. If it throws, the zone checks and
            ' the open-loop checks are all skipped for this tick.
            SelectForm.Used(Me.Name, Me, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, Filename, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)

            ' A channel number of 0 selects the F4T path. Any other value, including negatives,
            ' uses the eight numbered zones instead.
            If SetupInfoTemp.F4ChannelNumber = 0 Then 'Is F4T
                ProcessF4TAlarms()
            Else
                ProcessZoneAlarms()
            End If
            ' Both zone methods catch their own exceptions, so the open-loop checks run after
            ' either branch once SelectForm.Used has succeeded.
            ProcessOpenLoopAlarms()
        Catch ex As Exception
        End Try
    End Sub
#End Region
#Region "PROCESS ALARMS"
    ''' <summary>
    ''' The single-character F4TConfig code decides how many zone checks run. The checks always
    ''' start at zone 1 and run in order with no gaps. "1" through "4" run that many zones, "6" runs
    ''' 2, "7" runs 3, "8" and "A" run 4, "9" and "B" run 5, and "C" runs 6. For example, "B" runs
    ''' CheckZoneAlarm1 through CheckZoneAlarm5. "5", an empty code, or any unlisted code runs no
    ''' checks.
    ''' </summary>
    Private Sub ProcessF4TAlarms()
        '........Set F4 Zones..................................................
        Try
            Select Case SetupInfoTemp.F4TConfig
                Case "1"
                    CheckZoneAlarm1()
                Case "2"
                    CheckZoneAlarm1()
                    CheckZoneAlarm2()
                Case "3"
                    CheckZoneAlarm1()
                    CheckZoneAlarm2()
                    CheckZoneAlarm3()
                Case "4"
                    CheckZoneAlarm1()
                    CheckZoneAlarm2()
                    CheckZoneAlarm3()
                    CheckZoneAlarm4()
                Case "6"
                    CheckZoneAlarm1()
                    CheckZoneAlarm2()
                Case "7"
                    CheckZoneAlarm1()
                    CheckZoneAlarm2()
                    CheckZoneAlarm3()
                Case "8"
                    CheckZoneAlarm1()
                    CheckZoneAlarm2()
                    CheckZoneAlarm3()
                    CheckZoneAlarm4()
                Case "9"
                    CheckZoneAlarm1()
                    CheckZoneAlarm2()
                    CheckZoneAlarm3()
                    CheckZoneAlarm4()
                    CheckZoneAlarm5()
                Case "A"
                    CheckZoneAlarm1()
                    CheckZoneAlarm2()
                    CheckZoneAlarm3()
                    CheckZoneAlarm4()
                Case "B"
                    CheckZoneAlarm1()
                    CheckZoneAlarm2()
                    CheckZoneAlarm3()
                    CheckZoneAlarm4()
                    CheckZoneAlarm5()
                Case "C"
                    CheckZoneAlarm1()
                    CheckZoneAlarm2()
                    CheckZoneAlarm3()
                    CheckZoneAlarm4()
                    CheckZoneAlarm5()
                    CheckZoneAlarm6()
            End Select
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ProcessZoneAlarms()
        '........Set Zones..................................................
        Try
            ' Zones 1 to 8 are checked in ascending order. Because the Try wraps the whole loop,
            ' an exception in one zone's ProcessZoneAlarm ends the loop, and higher-numbered zones
            ' are not processed on that tick.
            For i = 1 To 8
                ' A zone is processed only when its setup flag reads enabled. Disabled zones are
                ' skipped silently rather than cleared.
                If IsZoneEnabled(i) Then
                    ProcessZoneAlarm(i)
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Maps a zone number to its ZoneButton setting and reports True only when that setting is
    ''' exactly "YES". Numbers outside 1 to 8 return False.
    ''' </summary>
    Private Function IsZoneEnabled(zoneNumber As Integer) As Boolean
        Try
            Select Case zoneNumber
                Case 1
                    ' A ZoneButton value of Nothing compares unequal to "YES" under Visual Basic
                    ' string comparison, so an unset zone counts as disabled.
                    Return SetupInfoTemp.ZoneButton1 = "YES"
                Case 2
                    Return SetupInfoTemp.ZoneButton2 = "YES"
                Case 3
                    Return SetupInfoTemp.ZoneButton3 = "YES"
                Case 4
                    Return SetupInfoTemp.ZoneButton4 = "YES"
                Case 5
                    Return SetupInfoTemp.ZoneButton5 = "YES"
                Case 6
                    Return SetupInfoTemp.ZoneButton6 = "YES"
                Case 7
                    Return SetupInfoTemp.ZoneButton7 = "YES"
                Case 8
                    Return SetupInfoTemp.ZoneButton8 = "YES"
                ' Zone 0, zone 9 and negative numbers land here, so the caller's loop bounds are
                ' the only thing limiting which zones can ever be processed.
                Case Else
                    Return False
            End Select
        Catch ex As Exception
            ' If SetupInfoTemp is Nothing, reading its fields throws. That error is caught here,
            ' and the zone is treated as disabled rather than stopping the loop in
            ' ProcessZoneAlarms.
            Return False
        End Try
    End Function
#End Region
End Class
