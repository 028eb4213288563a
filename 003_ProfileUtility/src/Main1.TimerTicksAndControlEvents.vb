Partial Public Class Main1
    Inherits System.Windows.Forms.UserControl

#Region "Menu items"

    ''' <summary>
    ''' Opens the tuning window that belongs to this panel ("ControlMain7" shows Itune7).
    ''' </summary>
    Private Sub TuningMenuItem_Click(sender As Object, e As EventArgs) Handles TuningMenuItem.Click
        ' The control's Name picks the tuning window, so a panel named "ControlMain1" through
        ' "ControlMain50" opens the matching Itune form titled "Tuning N". Any other name matches
        ' no case, and the click does nothing.
        Select Case Name
            Case "ControlMain1"
                Itune1.Text = "Tuning 1"
                Itune1.Show()
            Case "ControlMain2"
                Itune2.Text = "Tuning 2"
                Itune2.Show()
            Case "ControlMain3"
                Itune3.Text = "Tuning 3"
                Itune3.Show()
            Case "ControlMain4"
                Itune4.Text = "Tuning 4"
                Itune4.Show()
            Case "ControlMain5"
                Itune5.Text = "Tuning 5"
                Itune5.Show()
            Case "ControlMain6"
                Itune6.Text = "Tuning 6"
                Itune6.Show()
            Case "ControlMain7"
                Itune7.Text = "Tuning 7"
                Itune7.Show()
            Case "ControlMain8"
                Itune8.Text = "Tuning 8"
                Itune8.Show()
            Case "ControlMain9"
                Itune9.Text = "Tuning 9"
                Itune9.Show()
            Case "ControlMain10"
                Itune10.Text = "Tuning 10"
                Itune10.Show()
            Case "ControlMain11"
                Itune11.Text = "Tuning 11"
                Itune11.Show()
            Case "ControlMain12"
                Itune12.Text = "Tuning 12"
                Itune12.Show()
            Case "ControlMain13"
                Itune13.Text = "Tuning 13"
                Itune13.Show()
            Case "ControlMain14"
                Itune14.Text = "Tuning 14"
                Itune14.Show()
            Case "ControlMain15"
                Itune15.Text = "Tuning 15"
                Itune15.Show()
            Case "ControlMain16"
                Itune16.Text = "Tuning 16"
                Itune16.Show()
            Case "ControlMain17"
                Itune17.Text = "Tuning 17"
                Itune17.Show()
            Case "ControlMain18"
                Itune18.Text = "Tuning 18"
                Itune18.Show()
            Case "ControlMain19"
                Itune19.Text = "Tuning 19"
                Itune19.Show()
            Case "ControlMain20"
                Itune20.Text = "Tuning 20"
                Itune20.Show()
            Case "ControlMain21"
                Itune21.Text = "Tuning 21"
                Itune21.Show()
            Case "ControlMain22"
                Itune22.Text = "Tuning 22"
                Itune22.Show()
            Case "ControlMain23"
                Itune23.Text = "Tuning 23"
                Itune23.Show()
            Case "ControlMain24"
                Itune24.Text = "Tuning 24"
                Itune24.Show()
            Case "ControlMain25"
                Itune25.Text = "Tuning 25"
                Itune25.Show()
            Case "ControlMain26"
                Itune26.Text = "Tuning 26"
                Itune26.Show()
            Case "ControlMain27"
                Itune27.Text = "Tuning 27"
                Itune27.Show()
            Case "ControlMain28"
                Itune28.Text = "Tuning 28"
                Itune28.Show()
            Case "ControlMain29"
                Itune29.Text = "Tuning 29"
                Itune29.Show()
            Case "ControlMain30"
                Itune30.Text = "Tuning 30"
                Itune30.Show()
            Case "ControlMain31"
                Itune31.Text = "Tuning 31"
                Itune31.Show()
            Case "ControlMain32"
                Itune32.Text = "Tuning 32"
                Itune32.Show()
            Case "ControlMain33"
                Itune33.Text = "Tuning 33"
                Itune33.Show()
            Case "ControlMain34"
                Itune34.Text = "Tuning 34"
                Itune34.Show()
            Case "ControlMain35"
                Itune35.Text = "Tuning 35"
                Itune35.Show()
            Case "ControlMain36"
                Itune36.Text = "Tuning 36"
                Itune36.Show()
            Case "ControlMain37"
                Itune37.Text = "Tuning 37"
                Itune37.Show()
            Case "ControlMain38"
                Itune38.Text = "Tuning 38"
                Itune38.Show()
            Case "ControlMain39"
                Itune39.Text = "Tuning 39"
                Itune39.Show()
            Case "ControlMain40"
                Itune40.Text = "Tuning 40"
                Itune40.Show()
            Case "ControlMain41"
                Itune41.Text = "Tuning 41"
                Itune41.Show()
            Case "ControlMain42"
                Itune42.Text = "Tuning 42"
                Itune42.Show()
            Case "ControlMain43"
                Itune43.Text = "Tuning 43"
                Itune43.Show()
            Case "ControlMain44"
                Itune44.Text = "Tuning 44"
                Itune44.Show()
            Case "ControlMain45"
                Itune45.Text = "Tuning 45"
                Itune45.Show()
            Case "ControlMain46"
                Itune46.Text = "Tuning 46"
                Itune46.Show()
            Case "ControlMain47"
                Itune47.Text = "Tuning 47"
                Itune47.Show()
            Case "ControlMain48"
                Itune48.Text = "Tuning 48"
                Itune48.Show()
            Case "ControlMain49"
                Itune49.Text = "Tuning 49"
                Itune49.Show()
            Case "ControlMain50"
                Itune50.Text = "Tuning 50"
                Itune50.Show()
        End Select
    End Sub

    ''' <summary>
    ''' Soak timer setup: setpoint, deviation, audible alarm and the process value to watch.
    ''' </summary>
    Private Sub SoakTimerSetupMenuItem_Click(sender As Object, e As EventArgs) Handles SoakTimerSetupMenuItem.Click
        ' The same SelectForm.Used call, with the same arguments, comes before the work in the
        ' timers, the alarm and limit handlers, the event buttons, zoom-out and view shifting.
        SelectForm.Used(Me.Name, Me, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, Filename, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
        ' SecondTimer_Tick does nothing while ovenController is Nothing. The controller is created
        ' here on first use and kept, so later openings of the setup hand the same instance to
        ' SetupForm.
        If ovenController Is Nothing Then ovenController = New OvenController()
        ' ShowDialog is modal, so this handler waits until the setup window closes. The Using
        ' block then disposes the form.
        Using setup As New SetupForm(ovenController, Me, SetupInfoTemp)
            setup.ShowDialog()
        End Using
    End Sub

#End Region

#Region "Timers"

    ''' <summary>
    ''' While a profile viewer asks for a profile (FillArrayFlag), reads one step per tick.
    ''' </summary>
    Private Sub ArrayTimer_Tick(sender As Object, e As EventArgs) Handles ArrayTimer.Tick
        ' The timer may keep ticking, but no request is sent to the controller unless the flag is
        ' set.
        If Not FillArrayFlag Then Exit Sub
        ' Exceptions are swallowed, so a failed read only leaves this tick empty and the next tick
        ' tries again.
        Try
            SelectForm.Used(Me.Name, Me, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, Filename, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
            ' The channel number picks the reader. 0 uses F4TData, and exactly 10 (greater than 9
            ' and less than 11) uses PMData. Any other value below 4 uses F4Data. Values from 4 to
            ' 9 and above 10 read nothing.
            If SetupInfoTemp.F4ChannelNumber = 0 Then
                GetF4Profile.F4TData(Me, ComPort, SetupInfoTemp, Profile1)
            ElseIf SetupInfoTemp.F4ChannelNumber > 9 And SetupInfoTemp.F4ChannelNumber < 11 Then
                GetF4Profile.PMData(Me, ComPort, SetupInfoTemp, Profile1)
            ElseIf SetupInfoTemp.F4ChannelNumber < 4 Then
                GetF4Profile.F4Data(Me, ComPort, SetupInfoTemp, Profile1, ProfileEditor)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' One data-log row per tick: Build.DataRow reads the panel, WriteData appends the row to the
    ''' log (the plain copy in %TEMP%\DataLogTemp when the log is encrypted) and to the viewer. During
    ''' a profile run, with the report's summary wanted, the row is added to its step's summary.
    ''' </summary>
    Private Sub DataTimer_Tick(sender As Object, e As EventArgs) Handles DataTimer.Tick
        Try
            SelectForm.Used(Me.Name, Me, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, Filename, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
            ' Only a result of 0 from Build.DataRow leads to a write. Any other result skips the
            ' whole tick.
            If Build.DataRow(Me, DataLogSettingsTemp, SetupInfoTemp, Limit, Analog) = 0 Then
                ' With encryption the row goes to a plain copy under the temp folder. For example,
                ' DataLogFile "C:\Logs\run.csv" gives FullPath "%TEMP%\DataLogTemp\run.csv".
                ' FolderPath, FullPath and FileName2 are fields, so they keep the last values
                ' after the tick ends.
                If DataLogSettingsTemp.EncryptCkBx Then
                    FolderPath = Path.GetFullPath(Path.Combine(Path.GetTempPath(), "DataLogTemp"))
                    FullPath = Path.Combine(FolderPath, Path.GetFileName(DataLogFile))
                Else
                    ' Without encryption the log file itself is the target, and FolderPath is its
                    ' directory.
                    FullPath = Path.GetFullPath(DataLogFile)
                    FolderPath = Path.GetDirectoryName(FullPath)
                End If
                FileName2 = Path.GetFileName(DataLogFile)
                WriteData.CreateCSVfile(BackupPath, FullPath, HeaderRow, DataRow, DataLogSettingsTemp, StoreDataTable, ViewData, True, True, Nothing)
                ' The viewer grid is refreshed from StoreDataTable after the row has been written.
                ReadData.CopyToDGV(StoreDataTable, ViewData)
                ' Step summaries are collected only while a profile runs and the report's summary
                ' box is checked.
                If ReportSettingsTemp.SummaryDataCkBx = True AndAlso ProfileRunFlag Then AddStepData()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Each second the soak timer's controller gets the reading of the process value chosen in
    ''' the soak timer setup.
    ''' </summary>
    Private Sub SecondTimer_Tick(sender As Object, e As EventArgs) Handles SecondTimer.Tick
        ' Both objects are needed below: the controller receives the reading and SetupInfoTemp
        ' names the process value.
        If ovenController Is Nothing OrElse SetupInfoTemp Is Nothing Then Exit Sub
        ' names and values are parallel arrays, so names(i) captions values(i). Their order sets
        ' priority: the first caption equal to MonitorPV wins.
        Dim names() As Label = {Zone1Lbl, CascadeInner1, Zone2Lbl, CascadeInner2, Zone3Lbl, Zone4Lbl}
        Dim values() As Label = {ZoneValue1, CascadeInnerValueLbl1, ZoneValue2, CascadeInnerValueLbl2, ZoneValue3, ZoneValue4}
        For i As Integer = 0 To names.Length - 1
            Dim reading As Double
            ' The regex keeps only digits, dots and minus signs before parsing, so "123.4 °F"
            ' becomes 123.4. When a caption matches but its value does not parse, the loop goes on
            ' to later labels.
            If names(i).Text = CStr(SetupInfoTemp.MonitorPV) AndAlso Double.TryParse(System.Text.RegularExpressions.Regex.Replace(values(i).Text, "[^\d.-]", ""), reading) Then
                ovenController.CurrentTemperature = reading
                Exit For
            End If
        Next
    End Sub

#End Region

#Region "Panel displays"

    ''' <summary>
    ''' Alarms 4..8 are noted in the data log like alarms 1 and 2.
    ''' </summary>
    Private Sub AlarmStatus4_TextChanged(sender As Object, e As EventArgs) Handles AlarmStatus4.TextChanged, AlarmStatus5.TextChanged, AlarmStatus6.TextChanged, AlarmStatus7.TextChanged, AlarmStatus8.TextChanged
        Call SelectForm.Used(Me.Name, Me, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, Filename, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
        ' One handler serves AlarmStatus4 to AlarmStatus8, so the sender tells which one changed.
        Dim status As Label = CType(sender, Label)
        Try
            ' The label name's suffix builds the property name by late binding, so "AlarmStatus5"
            ' reads SetupInfoTemp.AlarmText5, with line feeds dropped. A missing property throws,
            ' and the empty Catch then skips the rest.
            Dim alarmText As String = CStr(CallByName(SetupInfoTemp, "AlarmText" & status.Name.Substring("AlarmStatus".Length), CallType.Get)).Replace(ControlChars.Lf, "")
            ' Only these three texts count as an alarm. "Alarm " must match exactly, including its
            ' trailing space.
            If status.Text = "High Process" Or status.Text = "Low Process" Or status.Text = "Alarm " Then
                ' In this single-line If both statements after Then are conditional. AlarmNumber
                ' is the grid row plus one, so row 0 gives 1.
                If Cell1.AlarmButton.Text = "Text Alarm ON" Then GlobalVariables.SMSFlag = 1 : MainStartup.AlarmNumber = SetupInfoTemp.F4TRowNumber + 1
                ' Alarm notes are written only while logging is running.
                If DataTimer.Enabled Then
                    ' A plain "Alarm " note is just the alarm text. The process alarms add the
                    ' status, as in "<text> High Process Alarm".
                    If status.Text = "Alarm " Then
                        Call AddUser.Note(alarmText, Me, ViewData, DataLogSetup, DataLogSettingsTemp)
                    Else
                        Call AddUser.Note(alarmText & " " & status.Text & " Alarm", Me, ViewData, DataLogSetup, DataLogSettingsTemp)
                    End If
                    BatchGrpBx.Visible = False
                End If
            ElseIf status.Text = "Safe" And DataTimer.Enabled Then
                Call AddUser.Note(alarmText & " " & status.Text, Me, ViewData, DataLogSetup, DataLogSettingsTemp)
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' A limit leaving or returning to Safe is noted in the data log.
    ''' </summary>
    Private Sub LimitStatus1_TextChanged(sender As Object, e As EventArgs) Handles LimitStatus1.TextChanged, LimitStatus2.TextChanged
        Call SelectForm.Used(Me.Name, Me, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, Filename, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
        Dim status As Label = CType(sender, Label)
        Try
            ' An empty or "Off" status, and any change while logging is stopped, writes nothing.
            If Not DataTimer.Enabled OrElse status.Text = "" OrElse status.Text = "Off" Then Exit Sub
            ' LimitStatus1 uses LimitName1, and LimitStatus2 uses LimitName2.
            Dim limitName As String = If(status Is LimitStatus1, CStr(SetupInfoTemp.LimitName1), CStr(SetupInfoTemp.LimitName2))
            If status.Text = "Safe" Then
                Call AddUser.Note(limitName & " Safe", Me, ViewData, DataLogSetup, DataLogSettingsTemp)
            Else
                ' Only limit 1 raises the text alarm, with flag 5 rather than the 1 used for
                ' process alarms. Both assignments depend on the condition.
                If Cell1.AlarmButton.Text = "Text Alarm ON" And status Is LimitStatus1 Then GlobalVariables.SMSFlag = 5 : MainStartup.AlarmNumber = SetupInfoTemp.F4TRowNumber + 1
                ' The note reads "<limit name> <status> Limit Alarm".
                Call AddUser.Note(limitName & " " & status.Text & " Limit Alarm", Me, ViewData, DataLogSetup, DataLogSettingsTemp)
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' The control mode of loops 1..4 (Auto/Manual/Off) decides which value is plotted as the
    ''' loop's setpoint.
    ''' </summary>
    Private Sub ControlModeTxBx1_TextChanged(sender As Object, e As EventArgs) Handles ControlModeTxBx1.TextChanged, ControlModeTxBx2.TextChanged, ControlModeTxBx3.TextChanged, ControlModeTxBx4.TextChanged
        ' The latest mode text is copied into the ControlMode1..4 fields, so other code can read
        ' them without touching the text boxes.
        If sender Is ControlModeTxBx1 Then ControlMode1 = ControlModeTxBx1.Text
        If sender Is ControlModeTxBx2 Then ControlMode2 = ControlModeTxBx2.Text
        If sender Is ControlModeTxBx3 Then ControlMode3 = ControlModeTxBx3.Text
        If sender Is ControlModeTxBx4 Then ControlMode4 = ControlModeTxBx4.Text
    End Sub

    Private Sub StepTypeValue1_TextChanged(sender As Object, e As EventArgs) Handles StepTypeValue1.TextChanged
        ' The wait label is shown only for the exact step type "Wait For" and hidden for every
        ' other value.
        WaitEventLbl.Visible = (StepTypeValue1.Text = "Wait For")
    End Sub

    ''' <summary>
    ''' The trend state changed (Trending, Paused, Profile End...): the trackbar labels and the
    ''' visible duration follow it.
    ''' </summary>
    Private Sub GraphStatLbl_TextChanged(sender As Object, e As EventArgs) Handles GraphStatLbl.TextChanged
        ' Text changes that come before Isloaded is set are ignored.
        If Not Isloaded Then Exit Sub
        Try
            ' A visible trackbar gets its labels refreshed. Otherwise only the duration display is
            ' updated.
            If DoubleTrackBar1.Visible Then UpdateTrackbarLabelsForCurrentState() Else UpdateDurationDisplay()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' The profile shown (picked by hand or by polling) goes to this controller's row of the main
    ''' grid.
    ''' </summary>
    Private Sub ProfileCmBx_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ProfileCmBx.SelectedIndexChanged
        ' SelectedIndex is -1 when the combo box is cleared, and that is not written to the grid.
        If Not Isloaded OrElse ProfileCmBx.SelectedIndex = -1 Then Exit Sub
        Try
            ' F4TRowNumber is this controller's row in the main grid. A row that is out of range
            ' throws, and the empty Catch swallows it.
            MainStartup.DataGridView1.Rows(SetupInfoTemp.F4TRowNumber).Cells("ActiveProfile").Value = ProfileCmBx.SelectedItem.ToString()
        Catch
        End Try
    End Sub

    Private Sub Main1_MouseLeave(sender As Object, e As EventArgs) Handles Me.MouseLeave
        ' This hides the readouts that Chart1_MouseMove shows over a hovered data point.
        MouseValueX.Visible = False
        MouseValueY.Visible = False
    End Sub

#End Region

#Region "Buttons"

    ''' <summary>
    ''' Events 2..8 work as event 1: note and audit, then 62/63 (F4T, PM) or 0/1 to the event's
    ''' register, one retry on result 10.
    ''' </summary>
    Private Sub EventBtn2_Click(sender As Object, e As EventArgs) Handles EventBtn2.Click, EventBtn3.Click, EventBtn4.Click, EventBtn5.Click, EventBtn6.Click, EventBtn7.Click, EventBtn8.Click
        SelectForm.Used(Me.Name, Me, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, Filename, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
        Dim button As Button = CType(sender, Button)
        ' The event number comes from the button name, so "EventBtn5" gives 5.
        Dim n As Integer = CInt(button.Name.Substring("EventBtn".Length))
        ' The leading 0 fills index 0, so n indexes the array directly: EventBtn2 maps to
        ' Event2Addr.
        Dim eventAddr As Integer = {0, Event1Addr, Event2Addr, Event3Addr, Event4Addr, Event5Addr, Event6Addr, Event7Addr, Event8Addr}(n)
        ' The write goes ahead only when the event's ReadOnly property is False, or the channel is
        ' 20.
        If CallByName(SetupInfoTemp, "ReadOnly" & n, CallType.Get) = False Or SetupInfoTemp.F4ChannelNumber = 20 Then
            If DataTimer.Enabled = True Then
                ' Unlike alarm notes, line feeds in the event text become spaces here.
                AddUser.Note(CStr(CallByName(SetupInfoTemp, "EventText" & n, CallType.Get)).Replace(vbLf, " ") + " Changed by User", Me, ViewData, DataLogSetup, DataLogSettingsTemp)
            End If
            ' The audit uses the button text before it flips, so an "ON" caption records "Set On".
            AddAudit.Controller(Me, "NA", "NA", "Event " & n & If(button.Text = "ON", " Set On", " Set Off"), SetupInfoTemp, DataLogSettingsTemp)
            ' This is the same channel test as in ArrayTimer_Tick. Channel 0 or 10 adds RuiOffset
            ' to the address and uses values 62/63. Other channels use the plain address with 0/1.
            Dim F4TorPM As Boolean = SetupInfoTemp.F4ChannelNumber = 0 Or (SetupInfoTemp.F4ChannelNumber > 9 And SetupInfoTemp.F4ChannelNumber < 11)
            Dim writeAddr As Integer = If(F4TorPM, eventAddr + SetupInfoTemp.RuiOffset, eventAddr)
            ' The order here is PresetSingleRegister, then set_Register on register 0, then
            ' UpdateOnce(0) sends.
            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, writeAddr, MainStartup.UpdateRate0)
            ' The caption names the action of the click: "ON" writes 62 or 0 and then shows "OFF"
            ' in black. The caption and colour change before the send, whatever its outcome.
            If button.Text = "ON" Then
                ComPort.set_Register(0, 0, If(F4TorPM, 62, 0))
                button.Text = "OFF"
                button.ForeColor = Color.Black
            Else
                ComPort.set_Register(0, 0, If(F4TorPM, 63, 1))
                button.Text = "ON"
                button.ForeColor = Color.ForestGreen
            End If
            ComPort.UpdateOnce(0)
            ' AndAlso reads GetResult only after a failure. The retry repeats the preset and send
            ' once, and its F4CommOK result is not used.
            If Not WaitFor.F4CommOK(ComPort) AndAlso ComPort.GetResult(0) = 10 Then 'If it failed, try once more
                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, writeAddr, MainStartup.UpdateRate0)
                ComPort.UpdateOnce(0)
                WaitFor.F4CommOK(ComPort)
            End If
        End If
    End Sub

    Private Sub ZoomOutBtn_Click(sender As Object, e As EventArgs) Handles ZoomOutBtn.Click
        SelectForm.Used(Me.Name, Me, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, Filename, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
        ' The zoom is reset first, so the duration display shows the full view.
        ResetToFullView()
        UpdateDurationDisplay()
    End Sub

    ''' <summary>
    ''' Paused or ended trend: moves the visible window 100 samples later / earlier.
    ''' </summary>
    Private Sub ForwardButton_Click(sender As Object, e As EventArgs) Handles ForwardButton.Click
        ShiftXAxisView(100)
    End Sub
    Private Sub RewindButton_Click(sender As Object, e As EventArgs) Handles RewindButton.Click
        ShiftXAxisView(-100)
    End Sub
    Private Sub ShiftXAxisView(offset As Integer)
        If Not Isloaded Then Exit Sub
        Try
            SelectForm.Used(Me.Name, Me, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, Filename, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
            With Chart1.ChartAreas(0).AxisX
                ' NaN means the axis is on automatic. The window is then taken as the last 450
                ' samples, ending two past DataPointIndex. For example, DataPointIndex 1000 gives
                ' 550 to 1002, and a rewind moves it to 450 to 902.
                Dim xMin As Double = If(Double.IsNaN(.Minimum), Math.Max(0, DataPointIndex - 450), .Minimum)
                Dim xMax As Double = If(Double.IsNaN(.Maximum), DataPointIndex + 2, .Maximum)
                ' A rewind at the start shows the message and leaves the view unchanged.
                If offset < 0 AndAlso xMin <= 0 Then
                    MessageBox.Show("Start of Chart Reached!")
                    Exit Sub
                End If
                ' Forward stops only once xMax has reached DataPointIndex + 2. A window ending at
                ' 950 still moves 100 samples, to end at 1050.
                If offset > 0 AndAlso xMax >= DataPointIndex + 2 Then Exit Sub
                ' The start is clamped at 0 and the width is kept. A window of 30 to 430 rewound
                ' by 100 becomes 0 to 400.
                .Minimum = Math.Max(0, xMin + offset)
                .Maximum = .Minimum + (xMax - xMin)
            End With
            ' The trackbar is synced after the axis moves, so it shows the new window.
            SyncTrackbarWithCurrentZoom()
            UpdateDurationDisplay()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Moves this panel out of its tab into its own window; closing that window puts it back.
    ''' </summary>
    Private Sub btnPopOut_Click(sender As Object, e As EventArgs) Handles btnPopOut.Click
        ' Only a panel sitting in a TabPage can pop out. Once floating, its parent is no TabPage,
        ' and the click does nothing.
        Dim tab As TabPage = TryCast(Me.Parent, TabPage)
        If tab Is Nothing Then Exit Sub
        ' The floating window gets the tab so the panel can be put back there. TryCast passes
        ' Nothing when the top form is not MainStartup.
        Dim floating As New FloatingForm(Me, tab, TryCast(Me.FindForm(), MainStartup))
        tab.Controls.Remove(Me)
        floating.Controls.Add(Me)
        ' The panel fills the new window instead of keeping its tab layout.
        Me.Dock = DockStyle.Fill
        floating.Show()
    End Sub

#End Region

#Region "Chart mouse"

    ''' <summary>
    ''' Left drag draws a zoom rectangle (applied on release); right click or double click resets
    ''' the zoom.
    ''' </summary>
    Private Sub Chart1_MouseDown(sender As Object, e As MouseEventArgs) Handles Chart1.MouseDown
        If e.Button = MouseButtons.Left Then
            ' A new drag starts with no rectangle, so Paint draws nothing until the mouse moves.
            IsDragging = True
            StartPoint = e.Location
            CurrentPoint = e.Location
            lastDragRect = Nothing
        ElseIf e.Button = MouseButtons.Right Then
            ' A right click resets the zoom without UpdateDurationDisplay, unlike a double click
            ' and ZoomOutBtn.
            ResetToFullView()
        End If
    End Sub

    Private Sub Chart1_MouseMove(sender As Object, e As MouseEventArgs) Handles Chart1.MouseMove
        If IsDragging Then
            CurrentPoint = e.Location
            ' The rectangle is normalised for any drag direction. Dragging from (200,150) to
            ' (120,90) gives X 120, Y 90, width 80, height 60.
            lastDragRect = New Rectangle(Math.Min(StartPoint.X, e.X), Math.Min(StartPoint.Y, e.Y), Math.Abs(e.X - StartPoint.X), Math.Abs(e.Y - StartPoint.Y))
            ' Invalidate makes Chart1_Paint draw the rectangle. Exit Sub skips the hover readout
            ' during a drag.
            Chart1.Invalidate()
            Exit Sub
        End If
        ' The flag stops re-entry while a hit test runs. Finally clears it even when an exception
        ' occurs.
        If isProcessingMouseMove Then Exit Sub
        isProcessingMouseMove = True
        Try
            Dim ht As DataVisualization.Charting.HitTestResult = Chart1.HitTest(e.X, e.Y)
            ' Only a hit on a data point updates the readouts. Elsewhere the previous text stays
            ' shown.
            If ht IsNot Nothing AndAlso ht.ChartElementType = DataVisualization.Charting.ChartElementType.DataPoint Then
                SelectedDataPoint = ht.Series.Points(ht.PointIndex)
                MouseValueX.Text = "Time: " & GetTimeDisplayForIndex(ht.PointIndex)
                ' Legend text is preferred over the series name. "{0:n1}" rounds to one decimal
                ' place with group separators, so 1234.56 becomes "1,234.6" under en-US
                ' formatting.
                MouseValueY.Text = If(ht.Series.LegendText <> "", ht.Series.LegendText, ht.Series.Name) & ":  " & String.Format("{0:n1}", SelectedDataPoint.YValues(0))
                ' The value readout takes the series colour so it can be matched to its line.
                MouseValueY.ForeColor = ht.Series.Color
                MouseValueX.Visible = True
                MouseValueY.Visible = True
                MouseValueX.BringToFront()
                MouseValueY.BringToFront()
            End If
        Catch
        Finally
            isProcessingMouseMove = False
        End Try
    End Sub

    Private Sub Chart1_MouseUp(sender As Object, e As MouseEventArgs) Handles Chart1.MouseUp
        ' Only a left-button release ends a drag. Other buttons leave IsDragging unchanged.
        If Not IsDragging OrElse e.Button <> MouseButtons.Left Then Exit Sub
        IsDragging = False
        Try
            ' A drag of 10 pixels or less in either direction counts as a click and does not zoom.
            ' Paint draws from 6 pixels up, so drags of 6 to 10 pixels are drawn but not applied.
            If lastDragRect.HasValue AndAlso lastDragRect.Value.Width > 10 AndAlso lastDragRect.Value.Height > 10 Then
                Dim r As Rectangle = lastDragRect.Value
                With Chart1.ChartAreas(0)
                    ' Pixel rows grow downward, so the rectangle's bottom gives the lower Y value
                    ' and its top the higher.
                    Dim xMin As Double = .AxisX.PixelPositionToValue(r.Left)
                    Dim xMax As Double = .AxisX.PixelPositionToValue(r.Right)
                    Dim yMin As Double = .AxisY.PixelPositionToValue(r.Bottom)
                    Dim yMax As Double = .AxisY.PixelPositionToValue(r.Top)
                    If xMax > xMin AndAlso yMax > yMin Then
                        ' When both stored values are 0, the Y view range is saved before the
                        ' first zoom.
                        If MaxYAxisValue = 0 And MinYAxisValue = 0 Then
                            MaxYAxisValue = .AxisY.ScaleView.ViewMaximum
                            MinYAxisValue = .AxisY.ScaleView.ViewMinimum
                        End If
                        ' Both axes are made zoomable before Zoom is called on them.
                        .AxisX.ScaleView.Zoomable = True
                        .AxisY.ScaleView.Zoomable = True
                        .AxisX.ScaleView.Zoom(xMin, xMax)
                        .AxisY.ScaleView.Zoom(yMin, yMax)
                    End If
                End With
                UpdateDurationDisplay()
            End If
        Catch
        End Try
        ' The rectangle is cleared in every case, so the next paint no longer shows it.
        lastDragRect = Nothing
        Chart1.Invalidate()
    End Sub

    Private Sub Chart1_Paint(sender As Object, e As PaintEventArgs) Handles Chart1.Paint
        ' The rectangle is drawn only during a drag and once it is wider and taller than 5 pixels.
        If IsDragging AndAlso lastDragRect.HasValue AndAlso lastDragRect.Value.Width > 5 AndAlso lastDragRect.Value.Height > 5 Then
            Using pen As New Pen(Color.Blue, 1)
                pen.DashStyle = Drawing2D.DashStyle.Dash
                e.Graphics.DrawRectangle(pen, lastDragRect.Value)
            End Using
            ' Alpha 50 gives a translucent fill, so the chart stays visible under the selection.
            Using brush As New SolidBrush(Color.FromArgb(50, Color.LightBlue))
                e.Graphics.FillRectangle(brush, lastDragRect.Value)
            End Using
        End If
    End Sub

    Private Sub Chart1_DoubleClick(sender As Object, e As EventArgs) Handles Chart1.DoubleClick
        ResetToFullView()
        UpdateDurationDisplay()
    End Sub

    Private Sub Chart1_Resize(sender As Object, e As EventArgs) Handles Chart1.Resize
        ' After a resize the chart is redrawn, and the paint handler runs again.
        Chart1.Invalidate()
    End Sub

#End Region

End Class
