''' <summary>
''' Software alarm screen: a high and a low limit, an audible flag, silence and reset for each of
''' the eight zones. The limits live in SetupInfoTemp (AlarmHighN, AlarmLowN, AlarmHighCkBxN,
''' AlarmLowCkBxN, AudibleCkBxN); ControlMain checks them on every poll and keeps the alarm state
''' (HighAlarmClearFlgN, LowAlarmClearFlgN, LogHigh/LowAlarmFlgN, AlarmSilenceN). Button1 and
''' Button2 are the silence and reset buttons of zone 3.
''' </summary>
Partial Public Class SoftAlarms

    ''' <summary>
    ''' Fills the eight zone panels from SetupInfoTemp through late-bound CallByName reads, so each
    ''' property name is built as a string, such as "AlarmHigh" &amp; 3 = "AlarmHigh3", and a
    ''' misspelt name fails only at run time. The empty Catch means any exception ends loading at
    ''' that point without a message. Later zones then keep their designer values, and
    ''' ShowAlarmState does not run.
    ''' </summary>
    Private Sub SoftAlarms_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' SetupInfoTemp and ControlMain, which the loop and ShowAlarmState read next, are
            ' among the fields handed to this call, and this call comes before both.
            SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, UnitSoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
            For n = 1 To 8
                ' A blank stored name keeps the group box's designer title. CStr of a Nothing
                ' result also compares equal to "" in VB, so an unset name is treated the same
                ' way. The property is read a second time for the assignment.
                If CStr(CallByName(SetupInfoTemp, "ZoneName" & n, CallType.Get)) <> "" Then Zone(n).Text = CallByName(SetupInfoTemp, "ZoneName" & n, CallType.Get)
                ' Checked and Text take the Object returned by CallByName through late-bound
                ' conversion. A stored value that does not convert to Boolean throws, and through
                ' the Catch it stops the rest of the load.
                HighCkBx(n).Checked = CallByName(SetupInfoTemp, "AlarmHighCkBx" & n, CallType.Get)
                LowCkBx(n).Checked = CallByName(SetupInfoTemp, "AlarmLowCkBx" & n, CallType.Get)
                ' Limits are shown as the stored values converted to text, with no formatting.
                ' AlarmSettingsBtn_Click writes the text back only if it parses as a number.
                HighValue(n).Text = CallByName(SetupInfoTemp, "AlarmHigh" & n, CallType.Get)
                LowValue(n).Text = CallByName(SetupInfoTemp, "AlarmLow" & n, CallType.Get)
                AudibleCkBx(n).Checked = CallByName(SetupInfoTemp, "AudibleCkBx" & n, CallType.Get)
            Next
            ' This runs last, so the High and Low labels match ControlMain's flags when the screen
            ' opens.
            ShowAlarmState()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Closing does not save. Edits on screen reach SetupInfoTemp only through
    ''' AlarmSettingsBtn_Click.
    ''' </summary>
    Private Sub ReturnBtn_Click(sender As Object, e As EventArgs) Handles ReturnBtn.Click
        Close()
    End Sub

    ''' <summary>
    ''' Copies the limits and flags on the screen into SetupInfoTemp and saves the setup file. A
    ''' limit that is not a number is refused and leaves the stored value as it was.
    ''' </summary>
    Private Sub AlarmSettingsBtn_Click(sender As Object, e As EventArgs) Handles AlarmSettingsBtn.Click
        ' Value only receives TryParse's result and is then discarded. The setting stores the text
        ' as typed, so "12.50" stays "12.50".
        Dim Value As Double
        For n = 1 To 8
            ' The three check boxes are copied before the limit tests, so they are stored even
            ' when a limit in the same zone is refused.
            CallByName(SetupInfoTemp, "AlarmHighCkBx" & n, CallType.Let, HighCkBx(n).Checked)
            CallByName(SetupInfoTemp, "AlarmLowCkBx" & n, CallType.Let, LowCkBx(n).Checked)
            CallByName(SetupInfoTemp, "AudibleCkBx" & n, CallType.Let, AudibleCkBx(n).Checked)
            ' TryParse follows the current culture's number format. For example, if zone 2's group
            ' box is titled "Oven" and its high limit reads "abc", the message is "Oven: High
            ' Alarm is not a valid number" and AlarmHigh2 keeps its old value. The loop then goes
            ' on, so several bad fields give several messages.
            If Double.TryParse(HighValue(n).Text, Value) Then CallByName(SetupInfoTemp, "AlarmHigh" & n, CallType.Let, HighValue(n).Text) Else MessageBox.Show(Zone(n).Text & ": High Alarm is not a valid number")
            If Double.TryParse(LowValue(n).Text, Value) Then CallByName(SetupInfoTemp, "AlarmLow" & n, CallType.Let, LowValue(n).Text) Else MessageBox.Show(Zone(n).Text & ": Low Alarm is not a valid number")
        Next
        ' As an example, FileName "Oven.xml" gives
        ' <CommonApplicationData>\ProcessView\Settings\Oven.xml.
        Dim SettingsPath As String = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")
        ' With an empty FileName, AndAlso skips SaveXML and no message appears, so the edits stay
        ' only in SetupInfoTemp. The save still runs after a refused limit and writes the old
        ' value for that field.
        If FileName <> "" AndAlso Not XmlFileHelper.SaveXML(System.IO.Path.Combine(SettingsPath, FileName), SetupInfoTemp, GetType(SetupInfo)) Then
            MessageBox.Show("Save Error!")
        End If
    End Sub

    ''' <summary>
    ''' Clears the high and low alarm of one zone on ControlMain, with its log flags and its
    ''' silence, and hides the zone's alarm labels. A zone still past its limit alarms again on the
    ''' next poll.
    ''' </summary>
    Friend Sub ResetAlarm(n As Integer)
        ' Without ControlMain there are no flags to clear, and the label refresh is skipped too.
        If ControlMain Is Nothing Then Return
        ' A zone number outside 1 to 8 matches no Case and changes no flag, though ShowAlarmState
        ' still runs.
        Select Case n
            ' All five flags of the zone go False together, so the zone's silence does not carry
            ' over past the reset.
            Case 1 : ControlMain.HighAlarmClearFlg1 = False : ControlMain.LowAlarmClearFlg1 = False : ControlMain.LogHighAlarmFlg1 = False : ControlMain.LogLowAlarmFlg1 = False : ControlMain.AlarmSilence1 = False
            Case 2 : ControlMain.HighAlarmClearFlg2 = False : ControlMain.LowAlarmClearFlg2 = False : ControlMain.LogHighAlarmFlg2 = False : ControlMain.LogLowAlarmFlg2 = False : ControlMain.AlarmSilence2 = False
            Case 3 : ControlMain.HighAlarmClearFlg3 = False : ControlMain.LowAlarmClearFlg3 = False : ControlMain.LogHighAlarmFlg3 = False : ControlMain.LogLowAlarmFlg3 = False : ControlMain.AlarmSilence3 = False
            Case 4 : ControlMain.HighAlarmClearFlg4 = False : ControlMain.LowAlarmClearFlg4 = False : ControlMain.LogHighAlarmFlg4 = False : ControlMain.LogLowAlarmFlg4 = False : ControlMain.AlarmSilence4 = False
            Case 5 : ControlMain.HighAlarmClearFlg5 = False : ControlMain.LowAlarmClearFlg5 = False : ControlMain.LogHighAlarmFlg5 = False : ControlMain.LogLowAlarmFlg5 = False : ControlMain.AlarmSilence5 = False
            Case 6 : ControlMain.HighAlarmClearFlg6 = False : ControlMain.LowAlarmClearFlg6 = False : ControlMain.LogHighAlarmFlg6 = False : ControlMain.LogLowAlarmFlg6 = False : ControlMain.AlarmSilence6 = False
            Case 7 : ControlMain.HighAlarmClearFlg7 = False : ControlMain.LowAlarmClearFlg7 = False : ControlMain.LogHighAlarmFlg7 = False : ControlMain.LogLowAlarmFlg7 = False : ControlMain.AlarmSilence7 = False
            Case 8 : ControlMain.HighAlarmClearFlg8 = False : ControlMain.LowAlarmClearFlg8 = False : ControlMain.LogHighAlarmFlg8 = False : ControlMain.LogLowAlarmFlg8 = False : ControlMain.AlarmSilence8 = False
        End Select
        ' The zone's two labels are hidden now, because ShowAlarmState reads the flags just
        ' cleared. The other zones' labels are refreshed from ControlMain at the same time.
        ShowAlarmState()
    End Sub

    ''' <summary>
    ''' Stops the beep of one zone while its alarm lasts. ControlMain clears the silence itself
    ''' once the value is back inside the limit.
    ''' </summary>
    Friend Sub SilenceAlarm(n As Integer)
        ' Only the silence flag changes. The labels follow the HighAlarmClearFlg and
        ' LowAlarmClearFlg values alone, so they need no refresh here.
        If ControlMain Is Nothing Then Return
        ' An out-of-range zone matches no Case and is ignored.
        Select Case n
            Case 1 : ControlMain.AlarmSilence1 = True
            Case 2 : ControlMain.AlarmSilence2 = True
            Case 3 : ControlMain.AlarmSilence3 = True
            Case 4 : ControlMain.AlarmSilence4 = True
            Case 5 : ControlMain.AlarmSilence5 = True
            Case 6 : ControlMain.AlarmSilence6 = True
            Case 7 : ControlMain.AlarmSilence7 = True
            Case 8 : ControlMain.AlarmSilence8 = True
        End Select
    End Sub

    ''' <summary>
    ''' Shows each zone's High Alarm and Low Alarm label only while ControlMain holds that alarm.
    ''' </summary>
    Private Sub ShowAlarmState()
        ' With no ControlMain, the labels keep whatever visibility they already had.
        If ControlMain Is Nothing Then Return
        ' Index 0 holds an unused False so that High(n) and Low(n) line up with zone n. The flags
        ' are copied once, so the labels show a snapshot. In this file the method runs only from
        ' Load and ResetAlarm.
        Dim High() As Boolean = {False, ControlMain.HighAlarmClearFlg1, ControlMain.HighAlarmClearFlg2, ControlMain.HighAlarmClearFlg3, ControlMain.HighAlarmClearFlg4, ControlMain.HighAlarmClearFlg5, ControlMain.HighAlarmClearFlg6, ControlMain.HighAlarmClearFlg7, ControlMain.HighAlarmClearFlg8}
        Dim Low() As Boolean = {False, ControlMain.LowAlarmClearFlg1, ControlMain.LowAlarmClearFlg2, ControlMain.LowAlarmClearFlg3, ControlMain.LowAlarmClearFlg4, ControlMain.LowAlarmClearFlg5, ControlMain.LowAlarmClearFlg6, ControlMain.LowAlarmClearFlg7, ControlMain.LowAlarmClearFlg8}
        For n = 1 To 8
            ' A label is visible exactly while its flag is True. For example, HighAlarmClearFlg3 =
            ' True shows HighAlmLbl3.
            HighLbl(n).Visible = High(n)
            LowLbl(n).Visible = Low(n)
        Next
    End Sub

    ''' <summary>
    ''' Index n - 1 maps zones 1 to 8 onto the controls, so n = 3 returns AlarmGrpBx3, and n outside
    ''' 1 to 8 throws IndexOutOfRangeException. The array is built anew on each call, and the
    ''' accessors below follow the same pattern.
    ''' </summary>
    Private Function Zone(n As Integer) As GroupBox
        Return {AlarmGrpBx1, AlarmGrpBx2, AlarmGrpBx3, AlarmGrpBx4, AlarmGrpBx5, AlarmGrpBx6, AlarmGrpBx7, AlarmGrpBx8}(n - 1)
    End Function
    Private Function HighCkBx(n As Integer) As CheckBox
        Return {HighAlarmCkBx1, HighAlarmCkBx2, HighAlarmCkBx3, HighAlarmCkBx4, HighAlarmCkBx5, HighAlarmCkBx6, HighAlarmCkBx7, HighAlarmCkBx8}(n - 1)
    End Function
    Private Function LowCkBx(n As Integer) As CheckBox
        Return {LowAlarmCkBx1, LowAlarmCkBx2, LowAlarmCkBx3, LowAlarmCkBx4, LowAlarmCkBx5, LowAlarmCkBx6, LowAlarmCkBx7, LowAlarmCkBx8}(n - 1)
    End Function
    Private Function AudibleCkBx(n As Integer) As CheckBox
        Return {AudibleCkBx1, AudibleCkBx2, AudibleCkBx3, AudibleCkBx4, AudibleCkBx5, AudibleCkBx6, AudibleCkBx7, AudibleCkBx8}(n - 1)
    End Function
    Private Function HighValue(n As Integer) As TextBox
        Return {HighAlmValue1, HighAlmValue2, HighAlmValue3, HighAlmValue4, HighAlmValue5, HighAlmValue6, HighAlmValue7, HighAlmValue8}(n - 1)
    End Function
    Private Function LowValue(n As Integer) As TextBox
        Return {LowAlmValue1, LowAlmValue2, LowAlmValue3, LowAlmValue4, LowAlmValue5, LowAlmValue6, LowAlmValue7, LowAlmValue8}(n - 1)
    End Function
    Private Function HighLbl(n As Integer) As Label
        Return {HighAlmLbl1, HighAlmLbl2, HighAlmLbl3, HighAlmLbl4, HighAlmLbl5, HighAlmLbl6, HighAlmLbl7, HighAlmLbl8}(n - 1)
    End Function
    Private Function LowLbl(n As Integer) As Label
        Return {LowAlmLbl1, LowAlmLbl2, LowAlmLbl3, LowAlmLbl4, LowAlmLbl5, LowAlmLbl6, LowAlmLbl7, LowAlmLbl8}(n - 1)
    End Function

    ''' <summary>
    ''' Each reset and silence button passes its own zone number, and the zone logic lives in
    ''' ResetAlarm and SilenceAlarm.
    ''' </summary>
    Private Sub AlmResetBtn1_Click(sender As Object, e As EventArgs) Handles AlmResetBtn1.Click
        ResetAlarm(1)
    End Sub
    Private Sub AlmResetBtn2_Click(sender As Object, e As EventArgs) Handles AlmResetBtn2.Click
        ResetAlarm(2)
    End Sub
    ''' <summary>
    ''' Button2's Click is bound here too, so it resets zone 3 exactly as AlmResetBtn3 does.
    ''' </summary>
    Private Sub AlmResetBtn3_Click(sender As Object, e As EventArgs) Handles AlmResetBtn3.Click, Button2.Click
        ResetAlarm(3)
    End Sub
    Private Sub AlmResetBtn4_Click(sender As Object, e As EventArgs) Handles AlmResetBtn4.Click
        ResetAlarm(4)
    End Sub
    Private Sub AlmResetBtn5_Click(sender As Object, e As EventArgs) Handles AlmResetBtn5.Click
        ResetAlarm(5)
    End Sub
    Private Sub AlmResetBtn6_Click(sender As Object, e As EventArgs) Handles AlmResetBtn6.Click
        ResetAlarm(6)
    End Sub
    Private Sub AlmResetBtn7_Click(sender As Object, e As EventArgs) Handles AlmResetBtn7.Click
        ResetAlarm(7)
    End Sub
    Private Sub AlmResetBtn8_Click(sender As Object, e As EventArgs) Handles AlmResetBtn8.Click
        ResetAlarm(8)
    End Sub
    Private Sub AlmSilBtn1_Click(sender As Object, e As EventArgs) Handles AlmSilBtn1.Click
        SilenceAlarm(1)
    End Sub
    Private Sub AlmSilBtn2_Click(sender As Object, e As EventArgs) Handles AlmSilBtn2.Click
        SilenceAlarm(2)
    End Sub
    ''' <summary>
    ''' Button1's Click is bound here as well, so it silences zone 3.
    ''' </summary>
    Private Sub AlmSilBtn3_Click(sender As Object, e As EventArgs) Handles AlmSilBtn3.Click, Button1.Click
        SilenceAlarm(3)
    End Sub
    Private Sub AlmSilBtn4_Click(sender As Object, e As EventArgs) Handles AlmSilBtn4.Click
        SilenceAlarm(4)
    End Sub
    Private Sub AlmSilBtn5_Click(sender As Object, e As EventArgs) Handles AlmSilBtn5.Click
        SilenceAlarm(5)
    End Sub
    Private Sub AlmSilBtn6_Click(sender As Object, e As EventArgs) Handles AlmSilBtn6.Click
        SilenceAlarm(6)
    End Sub
    Private Sub AlmSilBtn7_Click(sender As Object, e As EventArgs) Handles AlmSilBtn7.Click
        SilenceAlarm(7)
    End Sub
    Private Sub AlmSilBtn8_Click(sender As Object, e As EventArgs) Handles AlmSilBtn8.Click
        SilenceAlarm(8)
    End Sub

End Class
