Partial Public Class SetupGraph
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Picks a pen colour: the button shows it, the chart series takes it and the setup stores it
    ''' (ColorN for the pens as StartGraph applies them, AInColorNN for the analog pens).
    ''' </summary>
    Private Sub PenColorBtn_Click(sender As Object, e As EventArgs) Handles PenColorBtn1.Click, PenColorBtn2.Click, PenColorBtn3.Click, PenColorBtn4.Click, PenColorBtn5.Click, PenColorBtn6.Click, PenColorBtn9.Click, PenColorBtn10.Click, PenColorBtn11.Click, PenColorBtn12.Click, PenColorBtn13.Click, PenColorBtn14.Click, PenColorBtn15.Click, PenColorBtn16.Click, PenColorBtn18.Click, PenColorBtn19.Click, PenColorBtn20.Click, PenColorBtn21.Click, PenColorBtn22.Click, PenColorBtn23.Click, CurSPColorBtn1.Click, CurSPColorBtn2.Click, CurSPBtn1.Click, CurSPBtn2.Click, CurSPBtn3.Click, CurSPBtn4.Click, AInBtn11.Click, AinBtn12.Click, AinBtn13.Click, AInBtn14.Click, AInBtn21.Click, AInBtn22.Click, AInBtn23.Click, AInBtn24.Click, AInBtn31.Click, AInBtn32.Click, AInBtn33.Click, AInBtn34.Click, AInBtn41.Click, AInBtn42.Click, AInBtn43.Click, AInBtn44.Click, AInBtn51.Click, AInBtn52.Click, AInBtn53.Click, AInBtn54.Click, AInBtn61.Click, AInBtn62.Click, AInBtn63.Click, AInBtn64.Click
        ' IsLoaded stays False from the start of Load until Shown, so a click before then, or any
        ' event raised while Load fills the controls, falls through without touching the chart or
        ' the setup.
        If IsLoaded = True Then
            ' The handler acts only when the window title is neither "Setup Graph" nor empty. With
            ' any other title the click changes nothing.
            If Me.Text <> "Setup Graph" And Me.Text <> "" Then
                ' Called before any of the shared objects passed to it is read below, as in most
                ' handlers of this class.
                SelectForm.Used(Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, Me, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                Dim Btn As Button = CType(sender, Button)
                ' Element 0 is the chart series name and element 1 is the setup property name. For
                ' example, PenColorBtn20 gives "PID 1 Setpoint" and "Color20".
                Dim Names As String() = PenNames(Btn)
                ' Cancelling the dialog leaves the button, the series and the stored colour all
                ' unchanged.
                If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    Btn.BackColor = ColorDialog1.Color
                    ControlMain.Chart1.Series(Names(0)).Color = ColorDialog1.Color
                    ' CallByName sets the property whose name is in the string at run time, so the
                    ' name from PenNames must match a property of SetupInfoTemp exactly. The
                    ' colour is stored as a string, which Load turns back into a colour with
                    ' ConvertStringToColor.
                    CallByName(SetupInfoTemp, Names(1), CallType.Let, ColorToString.Convert(ColorDialog1.Color))
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The chart series a pen colour button draws and the setup property that stores its colour.
    ''' </summary>
    Private Function PenNames(Btn As Button) As String()
        ' Takes the trailing run of digits in the button name: AInBtn24 gives 24 and
        ' CurSPColorBtn2 gives 2. Every button routed here ends in digits. A name without them
        ' would give an empty match, and CInt would fail on it.
        Dim Number As Integer = CInt(System.Text.RegularExpressions.Regex.Match(Btn.Name, "\d+$").Value)
        Dim SeriesName As String
        Dim ColorName As String
        If Btn.Name.StartsWith("PenColorBtn") Then
            ' Each PenColorBtn maps straight to the setup property of the same number, such as
            ' PenColorBtn9 to Color9. Numbers 7, 8 and 17 have no PenColorBtn among the handled
            ' buttons.
            ColorName = "Color" & Number
            Select Case Number
                Case 1 To 6
                    SeriesName = "Zone " & Number
                ' Integer division pairs the numbers and the odd or even test picks heat or cool.
                ' For example, 16 gives (16 - 7) \ 2 = 4 and is even, so the series is "PID 4 Cool
                ' PWR".
                Case 9 To 16
                    ' 9/10 are PID 1 heat/cool power, 11/12 PID 2, and so on.
                    SeriesName = "PID " & ((Number - 7) \ 2) & If(Number Mod 2 = 1, " Heat PWR", " Cool PWR")
                ' 18 gives "Limit 1" and 19 gives "Limit 2".
                Case 18, 19
                    SeriesName = "Limit " & (Number - 17)
                ' Among the handled PenColorBtn buttons only 20 to 23 reach here, giving "PID 1
                ' Setpoint" to "PID 4 Setpoint". PIDSetpointCkBx_CheckedChanged uses the same
                ' Number - 19 offset for these series.
                Case Else
                    SeriesName = "PID " & (Number - 19) & " Setpoint"
            End Select
        ElseIf Btn Is CurSPColorBtn1 Then
            SeriesName = "Current Setpoint"
            ColorName = "Color17"
        ElseIf Btn Is CurSPColorBtn2 Then
            SeriesName = "Current Setpoint 2"
            ColorName = "Color24"
        ElseIf Btn.Name.StartsWith("CurSPBtn") Then
            SeriesName = "PID " & Number & " Current SP"
            ' CurSPBtn1 to CurSPBtn4 store in Color25 to Color28. For example, CurSPBtn3 gives 24
            ' + 3 = Color27 and the series "PID 3 Current SP".
            ColorName = "Color" & (24 + Number)
        Else
            ' Every remaining button is taken as an analog pen, whatever the case of its "AIn" or
            ' "Ain" prefix. For example, AinBtn12 gives "Analog 12" and "AInColor12".
            SeriesName = "Analog " & Number
            ColorName = "AInColor" & Number
        End If
        ' Load reads back element 1 of this same array to colour each button. The click handler
        ' uses both elements, so the series name and the property name stay paired in one place.
        Return {SeriesName, ColorName}
    End Function

    ''' <summary>
    ''' Shows or hides the analog input pen "Analog NN" and stores it as AinPenCkBxNN.
    ''' </summary>
    Private Sub AinCkBx_CheckedChanged(sender As Object, e As EventArgs) Handles AinCkBx11.CheckedChanged, AinCkBx12.CheckedChanged, AinCkBx13.CheckedChanged, AinCkBx14.CheckedChanged, AinCkBx21.CheckedChanged, AinCkBx22.CheckedChanged, AinCkBx23.CheckedChanged, AinCkBx24.CheckedChanged, AinCkBx31.CheckedChanged, AinCkBx32.CheckedChanged, AinCkBx33.CheckedChanged, AinCkBx34.CheckedChanged, AinCkBx41.CheckedChanged, AinCkBx42.CheckedChanged, AinCkBx43.CheckedChanged, AinCkBx44.CheckedChanged, AinCkBx51.CheckedChanged, AinCkBx52.CheckedChanged, AinCkBx53.CheckedChanged, AinCkBx54.CheckedChanged, AinCkBx61.CheckedChanged, AinCkBx62.CheckedChanged, AinCkBx63.CheckedChanged, AinCkBx64.CheckedChanged
        If IsLoaded = True Then
            If Me.Text <> "Setup Graph" And Me.Text <> "" Then
                SelectForm.Used(Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, Me, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                Dim Box As CheckBox = CType(sender, CheckBox)
                ' The number is kept as text after the fixed "AinCkBx" prefix. AinCkBx34 gives
                ' "34", so the series is "Analog 34" and the property is "AinPenCkBx34". The box
                ' names must keep that exact prefix.
                Dim Number As String = Box.Name.Substring("AinCkBx".Length)
                ControlMain.Chart1.Series("Analog " & Number).Enabled = Box.Checked
                ' The caption mirrors the state, so an unchecked box reads "Off".
                Box.Text = If(Box.Checked, "On", "Off")
                CallByName(SetupInfoTemp, "AinPenCkBx" & Number, CallType.Let, Box.Checked)
            End If
        End If
    End Sub

    ''' <summary>
    ''' PenChkBx20-23 show the PID 1-4 setpoint pens (PenCkBx20-23); CurSPCkBx1-4 show the PID 1-4
    ''' current SP pens (PIDCurSPCkBx1-4).
    ''' </summary>
    Private Sub PIDSetpointCkBx_CheckedChanged(sender As Object, e As EventArgs) Handles PenChkBx20.CheckedChanged, PenChkBx21.CheckedChanged, PenChkBx22.CheckedChanged, PenChkBx23.CheckedChanged, CurSPCkBx1.CheckedChanged, CurSPCkBx2.CheckedChanged, CurSPCkBx3.CheckedChanged, CurSPCkBx4.CheckedChanged
        If IsLoaded = True Then
            If Me.Text <> "Setup Graph" And Me.Text <> "" Then
                SelectForm.Used(Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, Me, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                Dim Box As CheckBox = CType(sender, CheckBox)
                ' Trailing digits again: PenChkBx22 gives 22 and CurSPCkBx3 gives 3.
                Dim Number As Integer = CInt(System.Text.RegularExpressions.Regex.Match(Box.Name, "\d+$").Value)
                Box.Text = If(Box.Checked, "On", "Off")
                If Box.Name.StartsWith("PenChkBx") Then
                    ' PenChkBx20 shows or hides "PID 1 Setpoint", and so on up to PenChkBx23 for
                    ' PID 4. Here the stored value is the CheckState, while the current SP branch
                    ' below stores a Boolean.
                    ControlMain.Chart1.Series("PID " & (Number - 19) & " Setpoint").Enabled = Box.Checked
                    CallByName(SetupInfoTemp, "PenCkBx" & Number, CallType.Let, Box.CheckState)
                Else
                    ' CurSPCkBx1 to CurSPCkBx4 map directly to PID 1 to 4, with no offset.
                    ControlMain.Chart1.Series("PID " & Number & " Current SP").Enabled = Box.Checked
                    CallByName(SetupInfoTemp, "PIDCurSPCkBx" & Number, CallType.Let, Box.Checked)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Like CurrentSPCkBx1 (CurrentSPCkBx1_CheckedChanged), for the second current setpoint; stored as
    ''' PenCkBx24.
    ''' </summary>
    Private Sub CurrentSPCkBx2_CheckedChanged(sender As Object, e As EventArgs) Handles CurrentSPCkBx2.CheckedChanged
        If IsLoaded = True Then
            If Me.Text <> "Setup Graph" And Me.Text <> "" Then
                SelectForm.Used(Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, Me, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                ' These steps show or hide only the second current setpoint series.
                ControlMain.Chart1.Series("Current Setpoint 2").Enabled = CurrentSPCkBx2.Checked
                CurrentSPCkBx2.Text = If(CurrentSPCkBx2.Checked, "On", "Off")
                ' Checking the box re-shows a band pen when its tolerance flag in the setup is
                ' set. Unchecking it leaves "High Band 2" and "Low Band 2" as they are in this
                ' handler.
                If CurrentSPCkBx2.Checked = True And SetupInfoTemp.HighBandTolCkBx2 = True Then ControlMain.Chart1.Series("High Band 2").Enabled = True
                If CurrentSPCkBx2.Checked = True And SetupInfoTemp.LowBandTolCkBx2 = True Then ControlMain.Chart1.Series("Low Band 2").Enabled = True
                ' Stored as the CheckState, like the PID setpoint pens.
                SetupInfoTemp.PenCkBx24 = CurrentSPCkBx2.CheckState
            End If
        End If
    End Sub

    ''' <summary>
    ''' A band pen is shown only with its current setpoint pen, as UpdateGraph.Settings does.
    ''' </summary>
    Private Sub BandChkBx_CheckedChanged(sender As Object, e As EventArgs) Handles HighBandChkBx.CheckedChanged, LowBandChkBx.CheckedChanged, HighBandChkBx2.CheckedChanged, LowBandChkBx2.CheckedChanged
        If IsLoaded = True Then
            If Me.Text <> "Setup Graph" And Me.Text <> "" Then
                SelectForm.Used(Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, Me, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                Dim Box As CheckBox = CType(sender, CheckBox)
                Box.Text = If(Box.Checked, "On", "Off")
                ' Select Case True runs the first Case whose expression is True, so each Case
                ' compares the sender by identity.
                Select Case True
                    Case Box Is HighBandChkBx
                        ' Both boxes must be checked for the band to show. For example, with
                        ' HighBandChkBx checked and CurrentSPCkBx1 off, the series stays hidden,
                        ' yet BandHighCkBx is still stored as True.
                        ControlMain.Chart1.Series("High Band").Enabled = Box.Checked And CurrentSPCkBx1.Checked
                        SetupInfoTemp.BandHighCkBx = Box.Checked
                    Case Box Is LowBandChkBx
                        ControlMain.Chart1.Series("Low Band").Enabled = Box.Checked And CurrentSPCkBx1.Checked
                        SetupInfoTemp.BandLowCkBx = Box.Checked
                    Case Box Is HighBandChkBx2
                        ControlMain.Chart1.Series("High Band 2").Enabled = Box.Checked And CurrentSPCkBx2.Checked
                        SetupInfoTemp.BandHighCkBx2 = Box.Checked
                    ' Only LowBandChkBx2 is left among the handled senders.
                    Case Else
                        ControlMain.Chart1.Series("Low Band 2").Enabled = Box.Checked And CurrentSPCkBx2.Checked
                        SetupInfoTemp.BandLowCkBx2 = Box.Checked
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same as the zone 2 handler, for zone 1 and its loop's setpoint pens (ZoneLoopComboBox1).
    ''' The zone 1 band lines follow AxisCmboBx9.
    ''' </summary>
    Private Sub AxisComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles AxisComboBox1.SelectedIndexChanged
        ' Unlike the click handlers, this one has no title check. Any exception inside the Try is
        ' caught and dropped, so a failure part-way leaves the earlier steps applied with no
        ' message.
        If IsLoaded = True Then
            Try
                SelectForm.Used(Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, Me, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                If ControlMain Is Nothing = False Then
                    ' Index 0 puts zone 1 on the left (primary) axis. Any other index, including
                    ' -1, puts it on the right (secondary) axis.
                    Dim Axis As DataVisualization.Charting.AxisType = If(AxisComboBox1.SelectedIndex = 0, DataVisualization.Charting.AxisType.Primary, DataVisualization.Charting.AxisType.Secondary)
                    ControlMain.Chart1.Series("Zone 1").YAxisType = Axis
                    Dim PID As Integer = 0
                    ' Maps the loop choice for zone 1 to a PID number. Indexes 0, 4 and 5 give PID
                    ' 1; 1, 6 and 7 give PID 2; 2 gives PID 3; 3 gives PID 4. Any other value
                    ' leaves PID at 0, and then no setpoint pens move.
                    Select Case SetupInfoTemp.ZoneLoopComboBox1
                        Case 0, 4, 5
                            PID = 1
                        Case 1, 6, 7
                            PID = 2
                        Case 2
                            PID = 3
                        Case 3
                            PID = 4
                    End Select
                    If PID <> 0 Then
                        ' With loop index 5, for example, "PID 1 Setpoint" and "PID 1 Current SP"
                        ' move to the same axis as "Zone 1".
                        ControlMain.Chart1.Series("PID " & PID & " Setpoint").YAxisType = Axis
                        ControlMain.Chart1.Series("PID " & PID & " Current SP").YAxisType = Axis
                    End If
                    ' Choosing the right axis shows the right-scale controls. Choosing the left
                    ' axis does not hide them here.
                    If Axis = DataVisualization.Charting.AxisType.Secondary Then
                        RightScaleCkBx.Visible = True
                        YRHmaxBtn.Visible = True
                        YRHminBtn.Visible = True
                        ' Auto lets the chart show the right axis when a series is attached to it.
                        ControlMain.Chart1.ChartAreas(0).AxisY2.Enabled = DataVisualization.Charting.AxisEnabled.Auto
                        ControlMain.RAutoScaleLbl.Visible = True
                    End If
                    ' The index is stored only after the chart has been updated, so an exception
                    ' above leaves AxisSelect1 unchanged.
                    SetupInfoTemp.AxisSelect1 = AxisComboBox1.SelectedIndex
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Graph area back colour and grid line colour, applied as SaveSettings sets their defaults.
    ''' </summary>
    Private Sub BackColorBtn_Click(sender As Object, e As EventArgs) Handles BackColorBtn.Click, GridLineBtn.Click
        If IsLoaded = True Then
            If Me.Text <> "Setup Graph" And Me.Text <> "" Then
                SelectForm.Used(Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, Me, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' The pressed button takes the chosen colour, so it shows what is stored.
                    CType(sender, Button).BackColor = ColorDialog1.Color
                    With ControlMain.Chart1.ChartAreas(0)
                        If sender Is BackColorBtn Then
                            .BackColor = ColorDialog1.Color
                            SetupInfoTemp.GraphBackColor = ColorToString.Convert(ColorDialog1.Color)
                        Else
                            ' A single chosen colour goes to five grid lines: the Y minor, X
                            ' major, Y major, Y2 major and Y2 minor grids. It is stored once as
                            ' GridLineColor.
                            .AxisY.MinorGrid.LineColor = ColorDialog1.Color
                            .AxisX.MajorGrid.LineColor = ColorDialog1.Color
                            .AxisY.MajorGrid.LineColor = ColorDialog1.Color
                            .AxisY2.MajorGrid.LineColor = ColorDialog1.Color
                            .AxisY2.MinorGrid.LineColor = ColorDialog1.Color
                            SetupInfoTemp.GridLineColor = ColorToString.Convert(ColorDialog1.Color)
                        End If
                    End With
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies each edit of the left or right axis name into that axis title and into AxisTitleL or
    ''' AxisTitleR, one keystroke at a time. When Load sets these boxes, IsLoaded is False, so
    ''' nothing is written back.
    ''' </summary>
    Private Sub AxisNameTxBx_TextChanged(sender As Object, e As EventArgs) Handles LeftAxisNameTxBx.TextChanged, RightAxisNameTxBx.TextChanged
        If IsLoaded = True Then
            If Me.Text <> "Setup Graph" And Me.Text <> "" Then
                SelectForm.Used(Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, Me, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                If sender Is LeftAxisNameTxBx Then
                    ControlMain.Chart1.ChartAreas(0).AxisY.Title = LeftAxisNameTxBx.Text
                    SetupInfoTemp.AxisTitleL = LeftAxisNameTxBx.Text
                Else
                    ControlMain.Chart1.ChartAreas(0).AxisY2.Title = RightAxisNameTxBx.Text
                    SetupInfoTemp.AxisTitleR = RightAxisNameTxBx.Text
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fixed Y axis limits from the keypad, like SetupMonitorGraph's Y and R buttons: a maximum
    ''' must lie above the axis minimum and a minimum below the maximum, and a fixed limit turns
    ''' that side's auto scale off.
    ''' </summary>
    Private Sub YLimitBtn_Click(sender As Object, e As EventArgs) Handles YmaxBtn.Click, YminBtn.Click, YRHmaxBtn.Click, YRHminBtn.Click
        ' This handler needs only IsLoaded, not the title check.
        If IsLoaded = False Then Exit Sub
        SelectForm.Used(Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, Me, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
        ' The display is cleared first, so empty text after the dialog means nothing was entered
        ' and nothing changes.
        Keyboard1.Display1.Text = ""
        Keyboard1.ShowDialog()
        If Keyboard1.Display1.Text <> "" Then
            ' Ymax and Ymin work on the left axis (AxisY); YRHmax and YRHmin work on the right
            ' axis (AxisY2).
            Dim Left As Boolean = sender Is YmaxBtn Or sender Is YminBtn
            Dim IsMax As Boolean = sender Is YmaxBtn Or sender Is YRHmaxBtn
            Dim Axis As DataVisualization.Charting.Axis = If(Left, ControlMain.Chart1.ChartAreas(0).AxisY, ControlMain.Chart1.ChartAreas(0).AxisY2)
            Dim Value As Double = Convert.ToDouble(Keyboard1.Display1.Text)
            ' A maximum is checked against the axis minimum and a minimum against the axis
            ' maximum. With the axis at 0 to 100, a maximum of 150 is taken, while a maximum of -5
            ' falls to the message below.
            If (IsMax And Value > Axis.Minimum) Or (Not IsMax And Value < Axis.Maximum) Then
                If IsMax Then Axis.Maximum = Value Else Axis.Minimum = Value
                If Left Then
                    ' The setup keeps the text exactly as typed, not the parsed Double.
                    If IsMax Then SetupInfoTemp.YaxisMaxL = Keyboard1.Display1.Text Else SetupInfoTemp.YaxisMinL = Keyboard1.Display1.Text
                    ControlMain.LAutoScaleLbl.ForeColor = Color.Black
                    LeftScaleCkBx.Checked = False
                Else
                    If IsMax Then SetupInfoTemp.YaxisMaxR = Keyboard1.Display1.Text Else SetupInfoTemp.YaxisMinR = Keyboard1.Display1.Text
                    ControlMain.RAutoScaleLbl.ForeColor = Color.Black
                    RightScaleCkBx.Checked = False
                End If
            ElseIf IsMax Then
                MessageBox.Show(" Enter a value above the minimum axis value on the chart")
            Else
                MessageBox.Show(" Enter a value below the maximum axis value on the chart")
            End If
        End If
        ' The keypad is disposed after every use, whether or not a value was taken.
        Keyboard1.Dispose()
    End Sub

    ''' <summary>
    ''' The box is checked to freeze the trend, so the stored run flag is its inverse (as in
    ''' UpdateGraph.Settings).
    ''' </summary>
    Private Sub TrendRunCkBx_Validated(sender As Object, e As EventArgs) Handles TrendRunCkBx.Validated
        ' Runs when focus leaves the box, not on each check change. It has no IsLoaded guard, so
        ' it is guarded only against a setup that has not been assigned.
        If SetupInfoTemp IsNot Nothing Then SetupInfoTemp.TrendRunFlag = Not TrendRunCkBx.Checked
    End Sub

    ''' <summary>
    ''' Keeps the unit label in step with the box on every index change, including the one Load
    ''' makes. This keeps the label right from the moment the form opens.
    ''' </summary>
    Private Sub UnitsCmboBx_SelectedIndexChanged(sender As Object, e As EventArgs) Handles UnitsCmboBx.SelectedIndexChanged
        UnitLbl.Text = UnitsCmboBx.Text
    End Sub

    ''' <summary>
    ''' A unit picked by the user is stored as the sample rate unit (0 Sec, 1 Min, 2 Hours).
    ''' </summary>
    Private Sub UnitsCmboBx_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles UnitsCmboBx.SelectionChangeCommitted
        ' SelectionChangeCommitted is raised only by a user's choice, not when Load sets
        ' SelectedIndex. The IsLoaded guard still applies.
        If IsLoaded = True Then
            SelectForm.Used(Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, Me, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
            ' The index itself is stored: 0 Sec, 1 Min, 2 Hours.
            SetupInfoTemp.GraphSampleRate = UnitsCmboBx.SelectedIndex
            ' The flag is only raised here; this class never clears it.
            TimeChangeFlag = True
        End If
    End Sub

    ''' <summary>
    ''' The panel fills the boxes from its setup right after the first Show (StartGraph.Trending);
    ''' Shown comes after that, so only the user's own changes reach the chart and the setup.
    ''' </summary>
    Private Sub SetupGraph_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' From here on, every guarded handler in the class acts on the chart and the setup.
        IsLoaded = True
    End Sub

    ''' <summary>
    ''' The panel closes its start-up window (Main1.PerformFinalUIUpdates) and Return closes it too,
    ''' so the window its menu opens is a new instance: its pens are set from the station's setup,
    ''' as StartGraph.Trending does for the first one, and so is every other choice the handlers
    ''' above save (IsLoaded, shared by all the windows, stays down until Shown so none acts).
    ''' </summary>
    Private Sub SetupGraph_Load(sender As Object, e As EventArgs) Handles Me.Load
        SelectForm.Used(Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, Me, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
        ' Without a main window, the controls keep their designer values and IsLoaded is left as
        ' it was.
        If ControlMain IsNot Nothing Then
            ' Cleared before any control is set, because every assignment below raises a change
            ' event. Those handlers return at their guards.
            IsLoaded = False
            SetPen.Values(SetupInfoTemp, ControlMain, Me)
            ' Each stored index must be valid for its box or -1. Setting SelectedIndex outside the
            ' list's range throws.
            AxisComboBox1.SelectedIndex = SetupInfoTemp.AxisSelect1 : AxisComboBox2.SelectedIndex = SetupInfoTemp.AxisSelect2 : AxisComboBox3.SelectedIndex = SetupInfoTemp.AxisSelect3
            AxisComboBox4.SelectedIndex = SetupInfoTemp.AxisSelect4 : AxisComboBox5.SelectedIndex = SetupInfoTemp.AxisSelect5 : AxisComboBox6.SelectedIndex = SetupInfoTemp.AxisSelect6
            AxisCmboBx9.SelectedIndex = SetupInfoTemp.AxisSelect9 : AxisCmboBx10.SelectedIndex = SetupInfoTemp.AxisSelect10
            LeftAxisNameTxBx.Text = SetupInfoTemp.AxisTitleL : RightAxisNameTxBx.Text = SetupInfoTemp.AxisTitleR
            LeftScaleCkBx.Checked = SetupInfoTemp.LAutoScale : RightScaleCkBx.Checked = SetupInfoTemp.RAutoScale
            ' This fires UnitsCmboBx_SelectedIndexChanged, which sets the label, but not the
            ' committed handler, so GraphSampleRate and TimeChangeFlag stay as they are.
            UnitsCmboBx.SelectedIndex = SetupInfoTemp.GraphSampleRate : SamRateValue.Text = SetupInfoTemp.SampleRateValue
            BackColorBtn.BackColor = ConvertStringToColor.Convert(SetupInfoTemp.GraphBackColor) : GridLineBtn.BackColor = ConvertStringToColor.Convert(SetupInfoTemp.GridLineColor)
            ' The same buttons as PenColorBtn_Click handles. Each one gets the colour stored in
            ' the property PenNames names for it; for example, AInBtn21 reads AInColor21.
            For Each Btn As Button In {PenColorBtn1, PenColorBtn2, PenColorBtn3, PenColorBtn4, PenColorBtn5, PenColorBtn6, PenColorBtn9, PenColorBtn10, PenColorBtn11, PenColorBtn12, PenColorBtn13, PenColorBtn14, PenColorBtn15, PenColorBtn16, PenColorBtn18, PenColorBtn19, PenColorBtn20, PenColorBtn21, PenColorBtn22, PenColorBtn23, CurSPColorBtn1, CurSPColorBtn2, CurSPBtn1, CurSPBtn2, CurSPBtn3, CurSPBtn4, AInBtn11, AinBtn12, AinBtn13, AInBtn14, AInBtn21, AInBtn22, AInBtn23, AInBtn24, AInBtn31, AInBtn32, AInBtn33, AInBtn34, AInBtn41, AInBtn42, AInBtn43, AInBtn44, AInBtn51, AInBtn52, AInBtn53, AInBtn54, AInBtn61, AInBtn62, AInBtn63, AInBtn64}
                Btn.BackColor = ConvertStringToColor.Convert(CallByName(SetupInfoTemp, PenNames(Btn)(1), CallType.Get))
            Next
            ' Its handler acts on the chart whenever the panel is loaded, so it is off while set.
            RemoveHandler TrendRunCkBx.CheckedChanged, AddressOf TrendRunCkBx_CheckedChanged
            ' The box shows the inverse of the run flag, matching TrendRunCkBx_Validated.
            TrendRunCkBx.Checked = Not SetupInfoTemp.TrendRunFlag
            AddHandler TrendRunCkBx.CheckedChanged, AddressOf TrendRunCkBx_CheckedChanged
        End If
    End Sub

    ''' <summary>
    ''' Applies the form's choices to the trend chart, saves the setup and closes the form.
    ''' </summary>
    Private Sub ReturnBtn_Click(sender As Object, e As EventArgs) Handles ReturnBtn.Click
        SelectForm.Used(Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, Me, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
        If ControlMain IsNot Nothing Then
            ' The chart is updated from the form and the setup first, so the saves below hold what
            ' the chart shows.
            UpdateGraph.Settings(SetupInfoTemp, Me, ControlMain)
            ' The chart takes the mouse again once a pen is on (it is disabled while all are off).
            SetupEditExit.CheckChartEnabled(SetupInfoTemp, ControlMain)
            ' Saved under the setup's own F4tNumber.
            StoreSetupInfo.SaveValues(SetupInfoTemp, SetupInfoTemp.F4tNumber)
            ' Also written as XML to ProcessView\Settings under the common application data
            ' folder, in the file named by FileName.
            XmlFileHelper.SaveXML(System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings", FileName), SetupInfoTemp, GetType(SetupInfo))
        End If
        ' The form closes even when there is no main window and nothing was saved.
        Me.Close()
    End Sub
End Class
